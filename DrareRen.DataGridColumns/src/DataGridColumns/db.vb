Namespace DataGridColumns
''' <summary>
''' The type of Localization.Database; nothing in the library calls a member of it.
''' </summary>
Public Class db
End Class
End Namespace

Namespace DrareRen.DataGridColumns
''' <summary>
''' The push button of the memo editor and the find dialog.
''' </summary>
Public Class XPButton
    Inherits Button
End Class
End Namespace

Namespace DrareRen.DataGridColumns
''' <summary>
''' Wraps one NumericTextBox docked to fill the whole control.
''' </summary>
Public Class NumericBox

    Private boxText As String
    Private boxFlag As Boolean

End Class

End Namespace

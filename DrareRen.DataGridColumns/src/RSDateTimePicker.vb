' Date picker that stores the WParam of each key message it gets, without running the base key
' handling.
Imports System.Windows.Forms

Namespace DrareRen.DataGridColumns
Public Class RSDateTimePicker
    Inherits DateTimePicker
    Public PreProcessKey As Integer
    Protected Overrides Function ProcessKeyMessage(ByRef m As Message) As Boolean
        ' Each key message overwrites this, so it holds only the latest key or character code.
        PreProcessKey = m.WParam.ToInt32
        Return False
    End Function
End Class

End Namespace

' Rich text box that stores the raw parameter of the latest key message it processes in a public
' field.
Imports System.Windows.Forms, System.ComponentModel, System.Drawing
Namespace DrareRen.DataGridColumns
Public Class TextEdit : Inherits RichTextBox
    Public PreProcessKey As Integer
    Public Property notEmptyOnly() As Boolean
    Public Property ProblemColor As Color

    Protected Overrides Function ProcessKeyMessage(ByRef m As System.Windows.Forms.Message) As Boolean
        ' Each key message overwrites the last; WParam holds the character code for character
        ' messages and the key code for key-down messages.
        PreProcessKey = m.WParam.ToInt32
    End Function
End Class
End Namespace

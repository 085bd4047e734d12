' A ComboBox that stores the WParam of each key message in PreProcessKey instead of running base
' key processing, and keeps message 257 from the base window procedure.
Imports System.Windows.Forms

Namespace DrareRen.DataGridColumns

Public Class RSCombo
    Inherits System.Windows.Forms.ComboBox

    Public PreProcessKey As Integer

    Protected Overloads Overrides Function ProcessKeyMessage(ByRef m As System.Windows.Forms.Message) As Boolean
        ' The function returns Boolean's default, False.
        PreProcessKey = m.WParam.ToInt32()
    End Function

    Protected Overloads Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg <> 257 Then
            MyBase.WndProc(m)
        End If
    End Sub

End Class

End Namespace

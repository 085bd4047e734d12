Option Strict On
Imports System.Security.Permissions
Imports System.Windows.Forms

Namespace DrareRen.DataGridColumns

    Public Class RSPicture
        Inherits PictureBox

        Public PreProcessKey As Integer

        Protected Overrides Function ProcessKeyMessage(ByRef m As Message) As Boolean
            ' Overwritten by every key message, so only the latest is kept.
            PreProcessKey = m.WParam.ToInt32()
            Dim e As Boolean
            ' Unset Boolean is False, so normal key handling continues.
            Return e
        End Function

    End Class

End Namespace

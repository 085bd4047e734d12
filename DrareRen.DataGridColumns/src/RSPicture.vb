' A PictureBox that stores the WParam of each key message it processes in a public field and does
' not consume the message.
Option Strict On
Imports System.Security.Permissions
Imports System.Windows.Forms

Namespace DrareRen.DataGridColumns

    Public Class RSPicture
        Inherits PictureBox

        ''' <summary>
        ''' Overwritten by every key message, so it holds only the latest one, such as a virtual-key
        ''' code or a character code; it stays zero until the first arrives.
        ''' </summary>
        Public PreProcessKey As Integer

        Protected Overrides Function ProcessKeyMessage(ByRef m As Message) As Boolean
            PreProcessKey = m.WParam.ToInt32()
            ' False lets normal key handling continue.
            Return False
        End Function

    End Class

End Namespace

Namespace DrareRen.DataGridColumns
Partial Class frmFind
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnFind As XPButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chbUp As System.Windows.Forms.CheckBox
    Friend WithEvents chbMatch As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As XPButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnReplaceAll As XPButton
    Friend WithEvents cbxFind As System.Windows.Forms.ComboBox
    Friend WithEvents cbxReplace As System.Windows.Forms.ComboBox
    Friend WithEvents btnReplace As XPButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace

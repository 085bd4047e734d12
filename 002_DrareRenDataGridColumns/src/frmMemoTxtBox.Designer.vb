Namespace DrareRen.DataGridColumns
Partial Class frmMemoTxtBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnFont As System.Windows.Forms.PictureBox
    Friend WithEvents btnReplace As System.Windows.Forms.PictureBox
    Friend WithEvents btnFind As System.Windows.Forms.PictureBox
    Friend WithEvents btnUndo As System.Windows.Forms.PictureBox
    Friend WithEvents btnPaste As System.Windows.Forms.PictureBox
    Friend WithEvents btnCopy As System.Windows.Forms.PictureBox
    Private WithEvents menuEdit As System.Windows.Forms.ContextMenu
    Friend WithEvents btnCut As System.Windows.Forms.PictureBox
    Friend WithEvents btnOk As DrareRen.DataGridColumns.XPButton
    Friend WithEvents btnCancel As DrareRen.DataGridColumns.XPButton
    Friend WithEvents BtnTips As System.Windows.Forms.ToolTip
    Friend WithEvents dlgFont As System.Windows.Forms.FontDialog
    Friend WithEvents MenuEditSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEdit_4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditFont As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEdit_3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItemEdit As System.Windows.Forms.MenuItem
    Friend WithEvents rchtbMemo As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuEditReplace As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditUndo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEdit_1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditCut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditFindNext As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditPaste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEdit_2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditFind As System.Windows.Forms.MenuItem

End Class
End Namespace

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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rchtbMemo = New System.Windows.Forms.RichTextBox()
        Me.btnUndo = New System.Windows.Forms.PictureBox()
        Me.btnCut = New System.Windows.Forms.PictureBox()
        Me.btnCopy = New System.Windows.Forms.PictureBox()
        Me.btnPaste = New System.Windows.Forms.PictureBox()
        Me.btnFind = New System.Windows.Forms.PictureBox()
        Me.btnReplace = New System.Windows.Forms.PictureBox()
        Me.btnFont = New System.Windows.Forms.PictureBox()
        Me.btnOk = New DrareRen.DataGridColumns.XPButton()
        Me.btnCancel = New DrareRen.DataGridColumns.XPButton()
        Me.BtnTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.MenuItemEdit = New System.Windows.Forms.MenuItem()
        Me.MenuEditUndo = New System.Windows.Forms.MenuItem()
        Me.MenuEdit_1 = New System.Windows.Forms.MenuItem()
        Me.MenuEditCut = New System.Windows.Forms.MenuItem()
        Me.MenuEditCopy = New System.Windows.Forms.MenuItem()
        Me.MenuEditPaste = New System.Windows.Forms.MenuItem()
        Me.MenuEdit_2 = New System.Windows.Forms.MenuItem()
        Me.MenuEditSelectAll = New System.Windows.Forms.MenuItem()
        Me.MenuEdit_3 = New System.Windows.Forms.MenuItem()
        Me.MenuEditFind = New System.Windows.Forms.MenuItem()
        Me.MenuEditFindNext = New System.Windows.Forms.MenuItem()
        Me.MenuEditReplace = New System.Windows.Forms.MenuItem()
        Me.MenuEdit_4 = New System.Windows.Forms.MenuItem()
        Me.MenuEditFont = New System.Windows.Forms.MenuItem()
        Me.menuEdit = New System.Windows.Forms.ContextMenu()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuItemEdit
        '
        Me.MenuItemEdit.Text = "&Edit"
        Me.MenuItemEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuEditUndo, Me.MenuEdit_1, Me.MenuEditCut, Me.MenuEditCopy, Me.MenuEditPaste, Me.MenuEdit_2, Me.MenuEditSelectAll, Me.MenuEdit_3, Me.MenuEditFind, Me.MenuEditFindNext, Me.MenuEditReplace, Me.MenuEdit_4, Me.MenuEditFont})
        Me.MenuEditUndo.Text = "&Undo"
        Me.MenuEdit_1.Text = "-"
        Me.MenuEditCut.Text = "Cu&t"
        Me.MenuEditCopy.Text = "&Copy"
        Me.MenuEditPaste.Text = "&Paste"
        Me.MenuEdit_2.Text = "-"
        Me.MenuEditSelectAll.Text = "Select &All"
        Me.MenuEdit_3.Text = "-"
        Me.MenuEditFind.Text = "&Find..."
        Me.MenuEditFindNext.Text = "Find &Next"
        Me.MenuEditFindNext.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.MenuEditReplace.Text = "&Replace..."
        Me.MenuEdit_4.Text = "-"
        Me.MenuEditFont.Text = "F&ont..."
        '
        'menuEdit: the same items for the memo's context menu
        '
        Me.menuEdit.MergeMenu(Me.MenuItemEdit)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rchtbMemo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(392, 242)
        '
        'rchtbMemo
        '
        Me.rchtbMemo.ContextMenu = Me.menuEdit
        Me.rchtbMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rchtbMemo.TabIndex = 0
        '
        'toolbar
        '
        Dim x As Integer = 4
        For Each btn As System.Windows.Forms.PictureBox In New System.Windows.Forms.PictureBox() {Me.btnUndo, Me.btnCut, Me.btnCopy, Me.btnPaste, Me.btnFind, Me.btnReplace, Me.btnFont}
            btn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            btn.Location = New System.Drawing.Point(x, 245)
            btn.Size = New System.Drawing.Size(24, 24)
            x += 28
        Next
        Me.BtnTips.SetToolTip(Me.btnUndo, "Undo")
        Me.BtnTips.SetToolTip(Me.btnCut, "Cut")
        Me.BtnTips.SetToolTip(Me.btnCopy, "Copy")
        Me.BtnTips.SetToolTip(Me.btnPaste, "Paste")
        Me.BtnTips.SetToolTip(Me.btnFind, "Find")
        Me.BtnTips.SetToolTip(Me.btnReplace, "Replace")
        Me.BtnTips.SetToolTip(Me.btnFont, "Font")
        '
        'btnOk
        '
        Me.btnOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnOk.Location = New System.Drawing.Point(232, 245)
        Me.btnOk.Size = New System.Drawing.Size(75, 24)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnCancel.Location = New System.Drawing.Point(312, 245)
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'frmMemoTxtBox
        '
        Me.ClientSize = New System.Drawing.Size(392, 273)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.btnUndo, Me.btnCut, Me.btnCopy, Me.btnPaste, Me.btnFind, Me.btnReplace, Me.btnFont, Me.btnOk, Me.btnCancel})
        Me.Menu = New System.Windows.Forms.MainMenu(New System.Windows.Forms.MenuItem() {Me.MenuItemEdit})
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Memo"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace

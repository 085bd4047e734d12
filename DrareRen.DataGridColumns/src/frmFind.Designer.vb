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

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxFind = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxReplace = New System.Windows.Forms.ComboBox()
        Me.chbMatch = New System.Windows.Forms.CheckBox()
        Me.chbUp = New System.Windows.Forms.CheckBox()
        Me.btnFind = New XPButton()
        Me.btnReplace = New XPButton()
        Me.btnReplaceAll = New XPButton()
        Me.btnClose = New XPButton()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.Text = "Find what:"
        '
        'cbxFind
        '
        Me.cbxFind.Location = New System.Drawing.Point(92, 8)
        Me.cbxFind.Size = New System.Drawing.Size(200, 21)
        Me.cbxFind.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.Text = "Replace with:"
        '
        'cbxReplace
        '
        Me.cbxReplace.Location = New System.Drawing.Point(92, 36)
        Me.cbxReplace.Size = New System.Drawing.Size(200, 21)
        Me.cbxReplace.TabIndex = 1
        '
        'chbMatch
        '
        Me.chbMatch.Location = New System.Drawing.Point(8, 68)
        Me.chbMatch.Size = New System.Drawing.Size(120, 20)
        Me.chbMatch.TabIndex = 2
        Me.chbMatch.Text = "Match case"
        '
        'chbUp
        '
        Me.chbUp.Location = New System.Drawing.Point(136, 68)
        Me.chbUp.Size = New System.Drawing.Size(120, 20)
        Me.chbUp.TabIndex = 3
        Me.chbUp.Text = "Search up"
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(304, 7)
        Me.btnFind.Size = New System.Drawing.Size(90, 23)
        Me.btnFind.TabIndex = 4
        Me.btnFind.Text = "Find Next"
        '
        'btnReplace
        '
        Me.btnReplace.Location = New System.Drawing.Point(304, 35)
        Me.btnReplace.Size = New System.Drawing.Size(90, 23)
        Me.btnReplace.TabIndex = 5
        Me.btnReplace.Text = "Replace"
        '
        'btnReplaceAll
        '
        Me.btnReplaceAll.Location = New System.Drawing.Point(304, 63)
        Me.btnReplaceAll.Size = New System.Drawing.Size(90, 23)
        Me.btnReplaceAll.TabIndex = 6
        Me.btnReplaceAll.Text = "Replace All"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(304, 91)
        Me.btnClose.Size = New System.Drawing.Size(90, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Close"
        '
        'frmFind
        '
        Me.ClientSize = New System.Drawing.Size(402, 122)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cbxFind, Me.Label2, Me.cbxReplace, Me.chbMatch, Me.chbUp, Me.btnFind, Me.btnReplace, Me.btnReplaceAll, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace

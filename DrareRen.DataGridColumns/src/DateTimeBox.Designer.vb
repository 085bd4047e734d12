Namespace DrareRen.DataGridColumns
Partial Class DateTimeBox

    Public WithEvents box As DateTimeTextBox
    Public WithEvents AMPM As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        box = New DateTimeTextBox
        AMPM = New System.Windows.Forms.Label
        Me.Controls.AddRange(New System.Windows.Forms.Control() {box, AMPM})
        Me.SuspendLayout()
        '
        'box
        '
        box.Dock = System.Windows.Forms.DockStyle.Fill
        box.Visible = True
        '
        'AMPM
        '
        AMPM.Dock = System.Windows.Forms.DockStyle.Right
        AMPM.Width = 22
        AMPM.Text = "AM"
        AMPM.Visible = False

        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace

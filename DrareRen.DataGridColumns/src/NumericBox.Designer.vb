Namespace DrareRen.DataGridColumns
Partial Class NumericBox
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Public WithEvents box As NumericTextBox

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.box = New NumericTextBox()
        Me.Controls.AddRange(New Control() {Me.box})
        Me.SuspendLayout()
        '
        'box
        '
        Me.box.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box.Visible = True
        '
        'NumericBox
        '
        Me.ResumeLayout(False)

    End Sub

End Class

End Namespace

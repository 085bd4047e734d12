Namespace DrareRen.DataGridColumns
Partial Public Class FractionBox
    Inherits System.Windows.Forms.UserControl

	'UserControl overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

    'Private object member variable
    Public WithEvents box As FractionTextBox

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        box = New FractionTextBox()
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.box})
        Me.SuspendLayout()
        '
        'box
        '
        Me.box.Dock = System.Windows.Forms.DockStyle.Fill
        Me.box.Visible = True
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace

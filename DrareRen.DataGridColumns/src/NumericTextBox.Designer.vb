Namespace DrareRen.DataGridColumns
Partial Class NumericTextBox
    Inherits TextBox

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        ToolTip1 = New System.Windows.Forms.ToolTip(components)
        '
        'NumericTextBox
        '
        Me.ResumeLayout()
    End Sub

#End Region
    Dim ToolTip1 As ToolTip
    Dim components As System.ComponentModel.Container

End Class

End Namespace

' Builds the control, running the base constructor before InitializeComponent.
Namespace DrareRen.DataGridColumns
Public Class NumericBox

    Private boxText As String
    Private boxFlag As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class

End Namespace

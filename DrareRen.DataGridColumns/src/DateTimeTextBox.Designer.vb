Namespace DrareRen.DataGridColumns
	Partial Public Class DateTimeTextBox

    Private components As System.ComponentModel.Container

    Public Sub New()
        MyBase.New()
        SetupToolTip()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Clean up any resources being used.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace

' A DomainUpDown whose key preview always reports keys as unhandled.
Namespace DrareRen.DataGridColumns
Public Class RSDomainUpDown
    Inherits DomainUpDown
    Protected Overrides Function ProcessKeyPreview(ByRef m As System.Windows.Forms.Message) As Boolean

        ' Skipping the base call stops parent controls previewing these keys.
        ProcessKeyPreview = False

    End Function

End Class
End Namespace

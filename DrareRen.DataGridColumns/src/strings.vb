Namespace DrareRen.DataGridColumns
''' <summary>
''' Texts that the dialogs compare against.
''' </summary>
Friend NotInheritable Class strings
    ''' <summary>
    ''' The find dialog's caption for find without replace, as frmMemoTxtBox passes it.
    ''' </summary>
    Public Const FindReplaceText As String = "Find"
End Class
End Namespace

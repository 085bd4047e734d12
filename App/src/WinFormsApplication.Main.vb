Partial Friend Class WinFormsApplication

    <STAThread()>
    Shared Sub Main(ByVal args As String())
        ' Run raises Startup before OnCreateMainForm makes MainWindow the main form.
        Call New WinFormsApplication().Run(args)
    End Sub

End Class

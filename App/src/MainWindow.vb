''' <summary>
''' The program's main window, opened by WinFormsApplication.OnCreateMainForm.
''' </summary>
Public Class MainWindow
    Inherits Form
End Class

Imports Microsoft.VisualBasic.ApplicationServices

Partial Friend Class WinFormsApplication
    Inherits WindowsFormsApplicationBase

    Public Sub New()
        MyBase.New(AuthenticationMode.Windows)
        Me.IsSingleInstance = False
        Me.EnableVisualStyles = True
        Me.SaveMySettingsOnExit = True
        Me.ShutdownStyle = ShutdownMode.AfterMainFormCloses
    End Sub

    Protected Overrides Sub OnCreateMainForm()
        Me.MainForm = My.Forms.MainWindow
    End Sub

    Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup

        'Check and Kill (if necessary) another instance of the application.

        Try

            Dim IAmRunning As Process
            Dim ProcessArray As Process()

            'Get the processes running under the application's name.
            ProcessArray = Process.GetProcessesByName(Application.ProductName)

            'Test if the result array contains more than one process,  
            'a single process is running, or no processes are present - error condition.
            If ProcessArray.GetUpperBound(0) > 0 Then
                'Get the current process.
                IAmRunning = Process.GetCurrentProcess()
                'Terminate whichever instance is not the current process.
                If Not (IAmRunning.Id = ProcessArray(0).Id) Then
                    ' Only the first two matching processes are compared.
                    ProcessArray(0).Kill()
                Else
                    ProcessArray(1).Kill()
                End If
            End If
        Catch ex As Exception

        End Try

        'Check command line args for nosplash key.
        'If true nosplash will not be shown.
        Dim ComLineArgs As String = String.Empty
        Dim ComLineArgIndex As Integer
        ' Ends only when indexing past the last argument throws; with no arguments the first read
        ' throws and the string stays empty.
        Do While True
            Try
                ' The no-splash switch is dropped only as the first argument; elsewhere it is
                ' kept.
                If Not (ComLineArgIndex = 0 And e.CommandLine(ComLineArgIndex) = My.Resources.NoSplash) Then
                    ComLineArgs = ComLineArgs + e.CommandLine(ComLineArgIndex) & " "
                End If
                ComLineArgIndex = ComLineArgIndex + 1
            Catch ex As Exception
                Exit Do
            End Try
        Loop
        ' Matches the hide switch as a whole argument anywhere in the joined string, e.g.
        ' arguments "a" and "/hide" give "a /hide ", so part of a longer argument does not count.
        If (InStr(" " & ComLineArgs, " " & My.Resources.Hide & " ")) > 0 Then FeatureFlags.DebugMode = True
        If FeatureFlags.DebugMode Then
            My.Forms.MainWindow.WindowState = FormWindowState.Minimized
        End If


    End Sub
End Class

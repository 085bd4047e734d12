Imports System.IO

''' <summary>
''' Jobs P1-P3: the start-up of WinFormsApplication, run as Sub Main runs it.
''' </summary>
Public Class ProgramTests

    ''' <summary>
    ''' Runs the program with args until its main window is shown, then closes the window.
    ''' </summary>
    Private Shared Function RunUntilShown(ByVal ParamArray args As String()) As FormWindowState
        FeatureFlags.DebugMode = False
        Dim state As FormWindowState = -1
        AddHandler My.Forms.MainWindow.Shown,
            Sub(s, e)
                state = My.Forms.MainWindow.WindowState
                My.Forms.MainWindow.Close()
            End Sub
        Call New WinFormsApplication().Run(args)
        Return state
    End Function

    <Theory>
    <InlineData(False)>
    <InlineData(False, "b", "/nosplash")>
    <InlineData(True, "a", "/hide")>
    <InlineData(True, "/nosplash", "/hide")>
    <InlineData(False, "x/hidey")>
    Public Sub StartOpensMainWindowMinimizedOnlyWithHide(ByVal hidden As Boolean, ByVal ParamArray args As String())
        Dim state = RunUntilShown(args)

        Assert.Equal(If(hidden, FormWindowState.Minimized, FormWindowState.Normal), state)
        Assert.Equal(hidden, FeatureFlags.DebugMode)
    End Sub

    <Fact>
    Public Sub SecondStartEndsTheFirst()
        ' Under Mono a process is named after its executable, so App.exe runs in a copy of the
        ' runtime named App, as the README starts it.
        Dim dir = Path.GetDirectoryName(GetType(WinFormsApplication).Assembly.Location)
        Dim launcher = Path.Combine(dir, "App")
        Process.Start("cp", "-L /proc/" & Process.GetCurrentProcess().Id & "/exe " & launcher).WaitForExit()
        Dim info As New ProcessStartInfo(launcher, "App.exe") With {.WorkingDirectory = dir, .UseShellExecute = False}
        Dim first = Process.Start(info)
        Dim second As Process = Nothing
        Try
            Threading.Thread.Sleep(5000)
            Assert.False(first.HasExited)
            second = Process.Start(info)

            Assert.True(first.WaitForExit(20000))
            Assert.False(second.HasExited)
        Finally
            If Not first.HasExited Then first.Kill()
            If second IsNot Nothing AndAlso Not second.HasExited Then second.Kill()
        End Try
    End Sub

End Class

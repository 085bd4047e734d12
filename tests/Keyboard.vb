Imports System.Reflection

''' <summary>
''' Presses keys on the focused control, and clicks: the messages are posted to Mono's message
''' queue, so the message loop pre-processes them, makes the WM_CHAR of a key that types one, and
''' dispatches them, as for a real keyboard and mouse.
''' </summary>
Friend Module Keyboard
    Private ReadOnly Xplat As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
    Private ReadOnly MsgType As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.Msg")
    Private ReadOnly Post As MethodInfo = Xplat.GetMethod("PostMessage", BindingFlags.Static Or BindingFlags.NonPublic, Nothing, {GetType(IntPtr), MsgType, GetType(IntPtr), GetType(IntPtr)}, Nothing)
    Private ReadOnly GetFocus As MethodInfo = Xplat.GetMethod("GetFocus", BindingFlags.Static Or BindingFlags.NonPublic)

    Private Sub Send(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        Post.Invoke(Nothing, {hwnd, [Enum].ToObject(MsgType, msg), New IntPtr(wParam), New IntPtr(lParam)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Key messages first go through the focused control's pre-processing (command and dialog
    ''' keys), as in the message loop; what that leaves is dispatched.
    ''' </summary>
    Public Sub Press(ByVal ParamArray keys As Keys())
        For Each key In keys
            For Each msg In {&H100, &H101}
                Dim hwnd = CType(GetFocus.Invoke(Nothing, Nothing), IntPtr)
                Dim m = Message.Create(hwnd, msg, New IntPtr(key), IntPtr.Zero)
                Dim c = Control.FromChildHandle(hwnd)
                If c Is Nothing OrElse c.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then Send(hwnd, msg, key, 0)
                Application.DoEvents()
            Next
        Next
    End Sub

    ''' <summary>Types digits, lower-case letters, "-", "/" and ".".</summary>
    Public Sub Type(ByVal text As String)
        For Each ch As Char In text
            Press(If(Char.IsLetterOrDigit(ch), CType(AscW(Char.ToUpperInvariant(ch)), Keys), If(ch = "-"c, Keys.OemMinus, If(ch = "/"c, Keys.OemQuestion, Keys.OemPeriod))))
        Next
    End Sub

    ''' <summary>Clicks the left mouse button at (x, 2) in the control.</summary>
    Public Sub Click(ByVal c As Control, Optional ByVal x As Integer = 2)
        Send(c.Handle, &H201, 1, &H20000 Or x)
        Send(c.Handle, &H202, 0, &H20000 Or x)
    End Sub
End Module

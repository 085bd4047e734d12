Imports System.Reflection

''' <summary>
''' The host's part: a shown form with a DataGrid over 30 rows of three text columns, with the
''' editor placed inside the grid, as a program puts a cell editor there.
''' </summary>
Friend Class GridHost
    Implements IDisposable

    Public ReadOnly Form As New Form With {.Size = New Size(500, 400)}
    Public ReadOnly Grid As New DataGrid With {.Dock = DockStyle.Fill}

    Public Sub New(ByVal editor As Control)
        Dim table As New DataTable("cells")
        table.Columns.Add("a") : table.Columns.Add("b") : table.Columns.Add("c")
        For i = 0 To 29 : table.Rows.Add("a" & i, "b" & i, "c" & i) : Next
        Grid.DataSource = table.DefaultView
        Form.Controls.Add(Grid)
        Grid.Controls.Add(editor)
        editor.SetBounds(60, 40, 120, 20)
        Form.Show()
        Form.Activate()
        Settle()
    End Sub

    ''' <summary>Lets the window manager and queued messages (such as SendKeys') catch up.</summary>
    Public Shared Sub Settle()
        For i = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(10) : Next
    End Sub

    ''' <summary>Gives the control the focus, as a click into it does.</summary>
    Public Shared Sub Focus(ByVal c As Control)
        c.Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>Moves the focus to the grid, so the editor loses it.</summary>
    Public Sub Leave()
        Focus(Grid)
    End Sub

    ''' <summary>The text of the tooltip held in a control's private field.</summary>
    Public Shared Function Tip(ByVal c As Control, ByVal field As String) As String
        Dim t = CType(c.GetType().GetField(field, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(c), ToolTip)
        Return t.GetToolTip(c)
    End Function

    ''' <summary>
    ''' Runs action once on the first visible modal form of type T (and typeName), a dialog that the
    ''' code under test opens and waits on.
    ''' </summary>
    Public Shared Function OnDialog(Of T As Form)(ByVal action As Action(Of T), Optional ByVal typeName As String = Nothing) As Timer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If TypeOf f Is T AndAlso f.Visible AndAlso f.Modal AndAlso (typeName Is Nothing OrElse f.GetType().Name = typeName) Then
                        timer.Stop()
                        action(CType(f, T))
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Return timer
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        Application.DoEvents()
    End Sub
End Class

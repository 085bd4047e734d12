' Turns navigation keys pressed in a DataGrid cell editor into moves to another cell.
' ProcessKeyPreview watches key-up messages and records the requested move in _dir. For Left,
' Right, Home and End it uses _atEdge so that the first press at the caret's edge only arms the
' move and a later press makes it. When the control loses focus, the LostFocus handler reads _dir,
' sends Tab or Shift+Tab or sets the grid's CurrentCell, and then clears _dir.
Namespace DrareRen.DataGridColumns
Public Class DateTimeBox : Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Pending move, set on key up and used on the next LostFocus; an empty string means no move.
    ''' </summary>
    Private _dir As String
    ''' <summary>
    ''' Armed when the caret is seen at the edge of the text, so the next matching key leaves the
    ''' cell; Left and Right disarm it again after that second press.
    ''' </summary>
    Private _atEdge As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub AMPM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AMPM.Click
        ' Any text other than "AM", including an empty one, becomes "AM".
        AMPM.Text = IIf(AMPM.Text = "AM", "PM", "AM")
    End Sub

    ''' <summary>
    ''' A key moves on its key up message, which comes after the preview of its key down set
    ''' forNavigation; its character message carries a character code, not a key.
    ''' </summary>
    Protected Overrides Function ProcessKeyPreview(ByRef m As System.Windows.Forms.Message) As Boolean
        Try
            ' Keys are acted on only while box.forNavigation is already True; because it is set at
            ' the end of every preview, a message that arrives while it is False is skipped.
            If (box.forNavigation) AndAlso m.Msg = &H101 Then 'WM_KEYUP
                Select Case m.WParam.ToInt32
                    Case Keys.Enter
                        MyBase.Finalize()
                        Dim dg As DataGrid = Parent
                        ' Enter moves right unless this is the last visible column; for example,
                        ' column 2 with 3 visible columns gives 2 + 1 = 3, so the move goes down.
                        If dg.CurrentCell.ColumnNumber + 1 <> dg.VisibleColumnCount Then
                            _dir = "RIGHT"
                        Else
                            _dir = "DOWN"
                        End If
                    Case Keys.Escape
                        MyBase.Finalize()
                        _dir = ""
                    Case Keys.PageUp
                        Dim dg As DataGrid = Parent
                        ' PageUp and Up record a move only below the first row.
                        If dg.CurrentRowIndex > 0 Then
                            MyBase.Finalize()
                            _dir = "PGUP"
                        End If
                    Case Keys.PageDown
                        MyBase.Finalize()
                        _dir = "PGDN"
                    Case Keys.End
                        If _atEdge Then
                            Dim dg As DataGrid = Parent
                            ' On an armed press, End leaves the cell only if it is not in the last
                            ' visible column and the caret is at or past the end of the text.
                            If Not (dg.CurrentCell.ColumnNumber + 1 = dg.VisibleColumnCount) And box.SelectionStart >= box.TextLength Then
                                MyBase.Finalize()
                                _dir = "END"
                            End If
                        Else
                            If box.SelectionStart = 0 Then
                                _atEdge = True
                            End If
                        End If
                    Case Keys.Home
                        If _atEdge Then
                            Dim dg As DataGrid = Parent
                            If dg.CurrentCell.ColumnNumber > 0 And box.SelectionStart = 0 Then
                                MyBase.Finalize()
                                _dir = "HOME"
                            End If
                        Else
                            If box.SelectionStart = 0 Then
                                _atEdge = True
                            End If
                        End If
                    Case Keys.Left
                        If _atEdge Then
                            Dim dg As DataGrid = Parent
                            ' Leaves the cell only from a column after the first and with the
                            ' caret at 0; _atEdge is cleared either way.
                            If dg.CurrentCell.ColumnNumber > 0 And box.SelectionStart = 0 Then
                                MyBase.Finalize()
                                _dir = "LEFT"
                            End If
                            _atEdge = False
                        Else
                            If box.SelectionStart = 0 Then
                                _atEdge = True
                            End If
                        End If
                    Case Keys.Up
                        Dim dg As DataGrid = Parent
                        If dg.CurrentRowIndex > 0 Then
                            MyBase.Finalize()
                            _dir = "UP"
                        End If
                    Case Keys.Right
                        If _atEdge Then
                            ' Right needs the caret at the end of the text on both presses and has
                            ' no column check, because the move is sent as a Tab.
                            If box.SelectionStart >= box.TextLength Then
                                MyBase.Finalize()
                                _dir = "RIGHT"
                            End If
                            _atEdge = False
                        Else
                            If box.SelectionStart >= box.TextLength Then
                                _atEdge = True
                            End If
                        End If
                    Case Keys.Down
                        MyBase.Finalize()
                        _dir = "DOWN"
                End Select
            End If
            box.forNavigation = True
        Catch ex As System.Exception
        End Try
        ' Returning False lets normal key handling go on, so the box still moves its caret.
        Return False
    End Function

    Private Sub MyBase_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        Try
            If _dir <> "" Then
                Dim dg As DataGrid = Parent
                Dim i As Integer = dg.CurrentRowIndex
                Dim c As Integer = dg.CurrentCell.ColumnNumber
                Select Case _dir
                    Case "PGUP"
                        ' The page moves shift by VisibleRowCount; for example, row 12 with 10
                        ' visible rows goes to row 2.
                        i = dg.CurrentRowIndex - dg.VisibleRowCount
                    Case "PGDN"
                        i = dg.CurrentRowIndex + dg.VisibleRowCount
                    Case "END"
                        c = dg.VisibleColumnCount - 1
                    Case "HOME"
                        c = 0
                    Case "LEFT"
                        ' Left and Right send keystrokes instead of setting CurrentCell, so they
                        ' clear _dir and return early.
                        SendKeys.Send("+{TAB}")
                        _dir = ""
                        Exit Sub
                    Case "UP"
                        i = dg.CurrentRowIndex - 1
                    Case "RIGHT"
                        SendKeys.Send("{TAB}")
                        _dir = ""
                        Exit Sub
                    Case "DOWN"
                        i = dg.CurrentRowIndex + 1
                End Select
                ' The other moves set the cell from the computed row i and column c, where c keeps
                ' its current value unless the move was End or Home.
                dg.CurrentCell = New DataGridCell(i, c)
                dg.Refresh()
                _dir = ""
            End If
        Catch ex As System.Exception
            ' Any failure, such as a Parent that is not a DataGrid or a cell out of range, drops
            ' the pending move so it is not replayed on a later focus loss.
            _dir = ""
        End Try
    End Sub
End Class
End Namespace

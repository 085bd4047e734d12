Imports DrareRen.DataGridColumns

Namespace DrareRen.DataGridColumns
Partial Public Class FractionBox

    Private m_runOnceCellControl As String

    Private m_runOnceCellControlTab As Boolean

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

    ''' <summary>
    ''' Records the move that the hosted box's key down then makes, before the box sees the key.
    ''' </summary>
    Protected Overrides Function ProcessKeyPreview(ByRef m As System.Windows.Forms.Message) As Boolean
        If m.Msg = &H100 Then 'WM_KEYDOWN
            Select Case m.WParam.ToInt32
                Case Keys.PageUp : m_runOnceCellControl = "PAGE UP"
                Case Keys.PageDown : m_runOnceCellControl = "PAGE DOWN"
                Case Keys.End : m_runOnceCellControl = "END"
                Case Keys.Home : m_runOnceCellControl = "HOME"
                Case Keys.Enter : m_runOnceCellControl = "ENTER"
                Case Keys.Up : m_runOnceCellControl = "UP"
                Case Keys.Tab : m_runOnceCellControl = "TAB"
                Case Keys.Down : m_runOnceCellControl = "DOWN"
            End Select
        End If
        ' Like DateTimeBox, never consumes the key, so the box's key down handles it.
        Return False
    End Function

    Private Sub box_KeyDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles box.KeyDown

        Try
            'physically move the cell. 
            If m_runOnceCellControl <> "" Then
                Dim dataGrid As DataGrid = CType(Me.Parent, DataGrid)
                Dim row As Integer = dataGrid.CurrentRowIndex
                Dim column As Integer = dataGrid.CurrentCell.ColumnNumber
                Select Case m_runOnceCellControl
                    Case "PAGE UP"
                        ' The new row is not range-checked before it is assigned to CurrentCell.
                        row = row - dataGrid.VisibleRowCount
                    Case "PAGE DOWN"
                        row = row + dataGrid.VisibleRowCount
                    Case "END"
                        ' Moves to the last visible column index, so five visible columns gives
                        ' column 4.
                        column = dataGrid.VisibleColumnCount - 1
                    Case "HOME"
                        column = 0
                    Case "ENTER"
                        ' Enter and Tab are passed back to the grid as keystrokes, and the cell
                        ' move below is skipped.
                        SendKeys.Send("{ENTER}")
                        m_runOnceCellControl = ""
                        Exit Try
                    Case "UP"
                        row = row - 1
                    Case "TAB"
                        SendKeys.Send("{TAB}")
                        m_runOnceCellControl = ""
                        Exit Try
                    Case "DOWN"
                        row = row + 1
                End Select
                dataGrid.CurrentCell = New DataGridCell(row, column)
                dataGrid.Refresh()
                ' Clearing the key makes each move run only once. If an earlier line throws, the
                ' key stays set and the empty catch hides the error.
                m_runOnceCellControl = ""
            End If
        Catch ex As Exception
            'do nothing
        End Try

    End Sub
End Class
End Namespace

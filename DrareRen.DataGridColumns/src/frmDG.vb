Namespace DrareRen.DataGridColumns
''' <summary>
''' Dictionary dialog of DataGridComboBox: a grid over Tbl that opens on StartRow. Enter or a
''' double-click picks the current row (ReturnRow, an index in Tbl.Rows) and closes; Esc closes
''' with ReturnRow = StartRow. Unless DGReadOnly, rows can be added and edited, and a new row's
''' ValueMember takes the next AutoincrementLastValue.
''' </summary>
Public Class frmDG
    Inherits Form

    Public Tbl As DataTable
    Public StartRow As Integer
    Public ReturnRow As Integer
    Public DisplayMember As String
    Public ValueMember As String
    Public ChildFields As String()
    Public allDictionaryColumns As Integer
    Public AutoincrementLastValue As Long

    Public DGColumns As GridColumnStylesCollection
    Public DGHeight As Integer
    Public DGWidth As Integer
    Public DGBackgroundColor As Color
    Public DGForeColor As Color
    Public DGCaptionVisible As Boolean
    Public DGCaptionText As String
    Public DGCaptionBackColor As Color
    Public DGCaptionFont As Font
    Public DGCaptionForeColor As Color
    Public DGAllowSorting As Boolean
    Public DGBorderStyle As BorderStyle
    Public DGColumnHeadersVisible As Boolean
    Public DGRowHeadersVisible As Boolean
    Public DGGridLineStyle As DataGridLineStyle
    Public DGHeaderFont As Font
    Public DGFont As Font
    Public DGEnabled As Boolean
    Public DGReadOnly As Boolean
    Public DGSelectionBackColor As Color
    Public DGSelectionForeColor As Color
    Public DGParentRowsBackColor As Color
    Public DGParentRowsForeColor As Color
    Public DGRowsBackColor As Color
    Public DGRowsForeColor As Color
    Public DGGridLineColor As Color
    Public DGColumnsHeaderBackColor As Color
    Public DGColumnsHeaderForeColor As Color
    Public DGAlternatingBackColor As Color
    Public DGRowHeaderWidth As Integer

    Friend WithEvents Grid As DataGrid

    Public Sub New()
        MyBase.New()
        Grid = New DataGrid
        Grid.Dock = DockStyle.Fill
        Controls.Add(Grid)
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
    End Sub

    Private Sub frmDG_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ReturnRow = StartRow
        If DGHeight > 0 Then Height = DGHeight
        If allDictionaryColumns <> 0 AndAlso DGWidth > 0 Then Width = DGWidth
        ' An empty colour, a missing font or a zero size keeps the grid's own default.
        If Not DGBackgroundColor.IsEmpty Then Grid.BackgroundColor = DGBackgroundColor
        If Not DGForeColor.IsEmpty Then Grid.ForeColor = DGForeColor
        If Not DGRowsBackColor.IsEmpty Then Grid.BackColor = DGRowsBackColor
        If Not DGRowsForeColor.IsEmpty Then Grid.ForeColor = DGRowsForeColor
        If Not DGCaptionBackColor.IsEmpty Then Grid.CaptionBackColor = DGCaptionBackColor
        If Not DGCaptionForeColor.IsEmpty Then Grid.CaptionForeColor = DGCaptionForeColor
        If Not DGSelectionBackColor.IsEmpty Then Grid.SelectionBackColor = DGSelectionBackColor
        If Not DGSelectionForeColor.IsEmpty Then Grid.SelectionForeColor = DGSelectionForeColor
        If Not DGParentRowsBackColor.IsEmpty Then Grid.ParentRowsBackColor = DGParentRowsBackColor
        If Not DGParentRowsForeColor.IsEmpty Then Grid.ParentRowsForeColor = DGParentRowsForeColor
        If Not DGGridLineColor.IsEmpty Then Grid.GridLineColor = DGGridLineColor
        If Not DGColumnsHeaderBackColor.IsEmpty Then Grid.HeaderBackColor = DGColumnsHeaderBackColor
        If Not DGColumnsHeaderForeColor.IsEmpty Then Grid.HeaderForeColor = DGColumnsHeaderForeColor
        If Not DGAlternatingBackColor.IsEmpty Then Grid.AlternatingBackColor = DGAlternatingBackColor
        If DGCaptionFont IsNot Nothing Then Grid.CaptionFont = DGCaptionFont
        If DGHeaderFont IsNot Nothing Then Grid.HeaderFont = DGHeaderFont
        If DGFont IsNot Nothing Then Grid.Font = DGFont
        If DGRowHeaderWidth > 0 Then Grid.RowHeaderWidth = DGRowHeaderWidth
        Grid.CaptionVisible = DGCaptionVisible
        Grid.CaptionText = DGCaptionText
        Grid.AllowSorting = DGAllowSorting
        Grid.BorderStyle = DGBorderStyle
        Grid.ColumnHeadersVisible = DGColumnHeadersVisible
        Grid.RowHeadersVisible = DGRowHeadersVisible
        Grid.GridLineStyle = DGGridLineStyle
        Grid.Enabled = DGEnabled
        Grid.ReadOnly = DGReadOnly

        ' The caller's column styles, else DisplayMember alone, or every column but the link
        ' fields.
        Dim ts As New DataGridTableStyle
        ts.MappingName = Tbl.TableName
        If DGColumns IsNot Nothing AndAlso DGColumns.Count > 0 Then
            Dim styles(DGColumns.Count - 1) As DataGridColumnStyle
            DGColumns.CopyTo(styles, 0)
            ts.GridColumnStyles.AddRange(styles)
        Else
            For Each col As DataColumn In Tbl.Columns
                If IIf(allDictionaryColumns = 0, col.ColumnName = DisplayMember, ChildFields Is Nothing OrElse Array.IndexOf(ChildFields, col.ColumnName) < 0) Then
                    Dim gc As New DataGridTextBoxColumn
                    gc.MappingName = col.ColumnName
                    gc.HeaderText = col.ColumnName
                    ts.GridColumnStyles.Add(gc)
                End If
            Next
        End If
        Grid.TableStyles.Add(ts)
        ' A view of its own, so sorting here leaves the order of the caller's list alone.
        Grid.DataSource = New DataView(Tbl)
        If StartRow >= 0 AndAlso StartRow < Tbl.Rows.Count Then Grid.CurrentRowIndex = StartRow
        AddHandler Tbl.TableNewRow, AddressOf Tbl_TableNewRow
    End Sub

    Private Sub frmDG_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        RemoveHandler Tbl.TableNewRow, AddressOf Tbl_TableNewRow
    End Sub

    ''' <summary>
    ''' A row added in the grid takes the next counter value as its ValueMember.
    ''' </summary>
    Private Sub Tbl_TableNewRow(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs)
        AutoincrementLastValue += 1
        e.Row(ValueMember) = AutoincrementLastValue
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                PickCurrentRow()
                Return True
            Case Keys.Escape
                ReturnRow = StartRow
                Close()
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub Grid_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles Grid.DoubleClick
        PickCurrentRow()
    End Sub

    ''' <summary>
    ''' Commits the cell being edited and ends the row's edit, then returns the current row's
    ''' index in Tbl.Rows (the grid's own order differs after sorting) and closes.
    ''' </summary>
    Private Sub PickCurrentRow()
        Dim cm As CurrencyManager = BindingContext(Grid.DataSource)
        Grid.EndEdit(Grid.TableStyles(0).GridColumnStyles(Grid.CurrentCell.ColumnNumber), Grid.CurrentCell.RowNumber, False)
        cm.EndCurrentEdit()
        If cm.Position >= 0 Then ReturnRow = Tbl.Rows.IndexOf(CType(cm.Current, DataRowView).Row)
        Close()
    End Sub

End Class
End Namespace

''' <summary>
''' The host's part: a DataGrid over a small table with the library's editors placed inside it,
''' and buttons that open the library's dialogs.
''' </summary>
Public Class ExampleForm
    Inherits Form

    Private ReadOnly grid As New DataGrid With {.Dock = DockStyle.Fill, .ReadOnly = True}
    Private ReadOnly editors As Control()

    <STAThread()>
    Shared Sub Main()
        Application.Run(New ExampleForm)
    End Sub

    Public Sub New()
        Text = "DrareRen.DataGridColumns example"
        Size = New Size(720, 420)

        Dim rows As New DataTable("rows")
        rows.Columns.Add("amount") : rows.Columns.Add("date") : rows.Columns.Add("code") : rows.Columns.Add("city") : rows.Columns.Add("country")
        rows.Rows.Add("12.50", "31/12/2024", "123-ab", "Paris", "FR")
        rows.Rows.Add("7", "01/02/2025", "456-cd", "Rome", "IT")
        rows.Rows.Add("3.25", "15/06/2025", "789-ef", "Oslo", "NO")
        grid.DataSource = rows.DefaultView
        Controls.Add(grid)

        Dim cities As New DataTable("cities")
        cities.Columns.Add("id", GetType(Long)) : cities.Columns.Add("name") : cities.Columns.Add("country")
        For Each cityName In {"Berlin", "Bern", "Paris", "Rome", "Oslo"}
            cities.Rows.Add(cities.Rows.Count + 1, cityName, "")
        Next

        Dim amount As New NumericBox
        amount.box.ErrMessageVisible = True
        amount.box.DecimalLength = 2
        Dim day As New DateTimeBox
        day.box.ErrMessageVisible = True
        day.box.Stencil = DateTimeTextBox.Stencils.DDMMYYYY
        Dim code As New FractionBox
        code.box.ErrMessageVisible = True
        ' A row a segment, at most five; the first row without a length ends the list.
        code.box.FractionsCode = New Object(4, 1) {{"N", 3}, {"L", 2}, {"", 0}, {"", 0}, {"", 0}}
        code.box.DelimiterChar = "-"
        Dim city As New DataGridComboBox With {.SearchInList = True, .HotKey = Keys.F2, .ButtonColor = Color.LightBlue,
            .ChildFields = {"country", ""}, .MasterFields = {"country", ""}, .AutoincrementLastValue = 5,
            .DictionaryGridEnabled = True, .DictionaryGridColumnHeadersVisible = True, .DictionaryGridAllowSorting = True}
        city.DataSource = cities
        city.DisplayMember = "name"
        city.ValueMember = "id"

        editors = {amount, day, code, city}

        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        buttons.Controls.Add(NewButton("Memo...", AddressOf ShowMemo))
        buttons.Controls.Add(NewButton("Find...", Sub() Call New frmFind With {.Text = "Replace"}.ShowDialog(Me)))
        buttons.Controls.Add(NewButton("Notice...", Sub() Call New frmVistaEvaluation With {.curAppName = "Example"}.ShowDialog(Me)))
        ' The combo's HotKey does not reach it, so the host opens the dictionary: the focus first, as
        ' the combo's Enter handler reads its table.
        buttons.Controls.Add(NewButton("Dictionary...",
            Sub()
                city.Focus()
                city.DataGridComboBoxCallDictionary(city)
            End Sub))
        Controls.Add(buttons)
    End Sub

    ''' <summary>
    ''' Places each editor inside the grid, over its column's cell of the first row and in front of
    ''' the grid's own cell text box.
    ''' </summary>
    Private Sub ExampleForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        For column = 0 To editors.Length - 1
            grid.Controls.Add(editors(column))
            editors(column).Bounds = grid.GetCellBounds(0, column)
            editors(column).BringToFront()
        Next
    End Sub

    Private Shared Function NewButton(ByVal text As String, ByVal click As EventHandler) As Button
        Dim b As New Button With {.Text = text, .Width = 100}
        AddHandler b.Click, click
        Return b
    End Function

    Private Sub ShowMemo(ByVal sender As Object, ByVal e As EventArgs)
        Dim memo As New frmMemoTxtBox With {.showCancel = True}
        memo.ShowDialog(Me)
        MessageBox.Show("Changed: " & memo.Changed, Text)
    End Sub

End Class

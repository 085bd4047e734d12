''' <summary>
''' Job L4: the dictionary combo and its dialog frmDG, over a table of five cities whose
''' "country" link field is copied from column "c" of the grid's current row.
''' </summary>
Public Class DataGridComboBoxTests

    ''' <summary>
    ''' The constructor fills this table with ids 1 to 5 in insertion order: berlin, Bern, Paris,
    ''' Rome, Oslo. It then calls AcceptChanges, so every starting row is Unchanged, and the add
    ''' test can check the row state of the new row alone.
    ''' </summary>
    Private ReadOnly cities As New DataTable("cities")
    ''' <summary>
    ''' AutoincrementLastValue starts at 5, the highest id. The add test expects the new row to get
    ''' id 6 and the property to step to 6.
    ''' </summary>
    Private ReadOnly cb As New DataGridComboBox With {.SearchInList = True, .HotKey = Keys.F2, .ButtonColor = Color.LightBlue, .AutoincrementLastValue = 5, .DictionaryGridEnabled = True}

    Public Sub New()
        cities.Columns.Add("id", GetType(Long)) : cities.Columns.Add("name") : cities.Columns.Add("country")
        For Each n In {"berlin", "Bern", "Paris", "Rome", "Oslo"} : cities.Rows.Add(cities.Rows.Count + 1, n, "") : Next
        cities.AcceptChanges()
        cb.DataSource = cities : cb.DisplayMember = "name" : cb.ValueMember = "id"
        ' The first entries of ChildFields and MasterFields pair the table's "country" column with
        ' the grid's column "c". The add test checks this link through the value "c7".
        cb.ChildFields = {"country", ""}
        cb.MasterFields = {"c", ""}
    End Sub

    ''' <summary>Opens the dictionary on the combo's entry and lets dialog act in it.</summary>
    Private Function CallDictionary(ByVal h As GridHost, ByVal dialog As Action(Of frmDG)) As frmDG
        ' The combo takes the focus first, so the dictionary is opened from its entry.
        GridHost.Focus(cb)
        ' The call below waits on the modal dialog, so the lambda runs from OnDialog's timer.
        ' Disposing the timer stops it if no dialog ever showed.
        Using GridHost.OnDialog(Of frmDG)(
            Sub(d)
                ' Press and Type act on the focused control, so the dialog's grid must hold the
                ' focus before the keys go in.
                GridHost.Focus(d.Grid)
                dialog(d)
            End Sub)
            cb.DataGridComboBoxCallDictionary(cb)
        End Using
        Return cb.DictionaryDataGridForm
    End Function

    <Fact>
    Public Sub DictionaryPicksAnotherEntry()
        Using h As New GridHost(cb)
            ' Index 1 is "Bern". Down then Enter moves the dialog's cursor one row, to Paris at
            ' index 2, so StartRow is 1 and ReturnRow is 2.
            cb.SelectedIndex = 1
            Dim d = CallDictionary(h, Sub(dlg) Press(Keys.Down, Keys.Enter))

            Assert.Equal(1, d.StartRow)
            Assert.Equal(2, d.ReturnRow)
            Assert.Equal("Paris", cb.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(False, "be", "berlin")>
    <InlineData(False, "bern", "Bern")>
    <InlineData(False, "pax", "Paris")>
    <InlineData(True, "bern", "berlin")>
    <InlineData(True, "ro", "")>
    Public Sub TypingCompletesToTheFirstEntryWithThePrefix(ByVal caseSensitive As Boolean, ByVal typed As String, ByVal expected As String)
        ' Worked cases: without case, "be" stops on the first match, berlin, and "bern" skips
        ' berlin for Bern. In "pax" the x matches nothing and is refused, so Paris stays. With
        ' case, the n of "bern" is refused after berlin, and a lower-case "r" matches no city.
        cb.CaseSensitiveSearch = caseSensitive
        Using h As New GridHost(cb)
            cb.SelectedIndex = -1
            GridHost.Focus(cb)
            Type(typed)

            Assert.Equal(expected, cb.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReturnRowIndexesTheTableAfterSorting()
        Using h As New GridHost(cb)
            cb.SelectedIndex = 0
            Dim d = CallDictionary(h,
                Sub(dlg)
                    ' The descending sort puts Rome at the head of the view. The picked row is
                    ' reported by its index in the table, 3, not by its place in the view.
                    CType(dlg.Grid.DataSource, DataView).Sort = "name DESC"
                    Press(Keys.Enter)
                End Sub)

            Assert.Equal(3, d.ReturnRow)
            Assert.Equal("Rome", cb.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EscapeKeepsTheEntry()
        Using h As New GridHost(cb)
            cb.SelectedIndex = 3
            ' Escape after a Down keeps the start row: ReturnRow stays 3 and the text stays Rome.
            Dim d = CallDictionary(h, Sub(dlg) Press(Keys.Down, Keys.Escape))

            Assert.Equal(3, d.ReturnRow)
            Assert.Equal("Rome", cb.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ARowAddedInTheDialogIsNumberedAndLinkedToTheMasterRow()
        Using h As New GridHost(cb)
            ' Row 7 of the host grid has "c7" in column "c", and the new city row is expected to
            ' carry that value.
            h.Grid.CurrentCell = New DataGridCell(7, 0)
            cb.SelectedIndex = 0
            CallDictionary(h,
                Sub(dlg)
                    ' Five Downs from berlin at row 0 go past Oslo at row 4 onto the grid's
                    ' new-row line, where "lyon" is typed.
                    Press(Keys.Down, Keys.Down, Keys.Down, Keys.Down, Keys.Down)
                    Type("lyon")
                    Press(Keys.Enter)
                End Sub)

            ' The added row is the sixth, at index 5. Its id is 6: AutoincrementLastValue 5 plus
            ' one.
            Dim added = cities.Rows(5)
            Assert.Equal({6L, "lyon", "c7"}, added.ItemArray)
            Assert.Equal(6, cb.AutoincrementLastValue)
            Assert.Equal("lyon", cb.Text)
            Assert.Equal(DataRowState.Unchanged, added.RowState)
        End Using
    End Sub

End Class

Imports Stencils = DrareRen.DataGridColumns.DateTimeTextBox.Stencils

''' <summary>
''' Job L2: the date/time editor.
''' </summary>
Public Class DateTimeBoxTests

    ''' <summary>
    ''' ErrMessageVisible is turned on so the warning tests can read the message from the box's
    ''' private tooltip field "tt".
    ''' </summary>
    Private Shared Function NewBox(ByVal stencil As Stencils) As DateTimeBox
        Dim db As New DateTimeBox
        db.box.Stencil = stencil
        db.box.ErrMessageVisible = True
        Return db
    End Function

    <Fact>
    Public Sub TypingADateAddsTheDelimiters()
        Dim db = NewBox(Stencils.DDMMYYYY)
        Using h As New GridHost(db)
            GridHost.Focus(db.box)
            ' Only digits are typed. The "/" delimiters are expected to be inserted after the day
            ' and the month.
            Type("31122024")
            h.Leave()

            Assert.Equal("31/12/2024", db.box.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(Stencils.DDMMYYYY, "31/12/20245", "31/12/2024")>
    <InlineData(Stencils.MMDDYY, "1/2311", "12/31/1")>
    <InlineData(Stencils.YYYYMMDD, "20240229", "2024/02/29")>
    <InlineData(Stencils.HHMM24, "23595", "23:59")>
    <InlineData(Stencils.HHMMSS24, "235958", "23:59:58")>
    Public Sub KeysTakeDigitsAndDelimitersOnTheirPlaces(ByVal stencil As Stencils, ByVal typed As String, ByVal expected As String)
        ' Worked cases: a fifth year digit or a fifth time digit is refused once the stencil is
        ' full. In MMDDYY a "/" after the single month digit is refused, so the digits 1, 2, 3, 1,
        ' 1 fill "12/31/1". A leap day in 2024 is taken as typed.
        Dim db = NewBox(stencil)
        Using h As New GridHost(db)
            GridHost.Focus(db.box)
            Type(typed)

            Assert.Equal(expected, db.box.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(Stencils.DDMMYYYY, "3a", "3", "Only digits and /!")>
    <InlineData(Stencils.DDMMYYYY, "30022023", "30/02/2023", "Make sure this month has that day: 30!")>
    <InlineData(Stencils.MMDDYYYY, "13012024", "13/01/2024", "Not more than 12!")>
    <InlineData(Stencils.HHMM24, "2460", "24:60", "Not more than 59 minutes!")>
    <InlineData(Stencils.HHMM12, "1300", "13:00", "Not more than 12!")>
    Public Sub BadInputWarns(ByVal stencil As Stencils, ByVal typed As String, ByVal expected As String, ByVal warning As String)
        ' Worked cases: a letter is refused with the digit warning. A wrong day, month or minute
        ' is kept in the text but warned of: day 30 in February, month 13, minute 60. In HHMM12
        ' the hour 13 is over 12.
        Dim db = NewBox(stencil)
        Using h As New GridHost(db)
            GridHost.Focus(db.box)
            Type(typed)

            Assert.Equal(expected, db.box.Text)
            Assert.Equal(warning, GridHost.Tip(db.box, "tt"))
        End Using
    End Sub

    <Theory>
    <InlineData(Stencils.DDMMYYYY, "30022023", "01/01/2001")>
    <InlineData(Stencils.DDMMYYYY, "2902", "01/01/2001")>
    <InlineData(Stencils.DDMMYY, "290224", "29/02/24")>
    <InlineData(Stencils.HHMM24, "2460", "01/01/2001")>
    <InlineData(Stencils.HHMMSS12, "125960", "01/01/2001")>
    <InlineData(Stencils.YYYYMMDD, "20240229", "2024/02/29")>
    Public Sub FocusLossRestoresAnInvalidValue(ByVal stencil As Stencils, ByVal typed As String, ByVal expected As String)
        ' The start text "01/01/2001" is put back whenever the typed value is incomplete or
        ' invalid, whatever the stencil. Examples are "2902", February 30, 24:60 and 60 seconds.
        ' "29/02/24" is kept because the two-digit year 24 counts as a leap year.
        Dim db = NewBox(stencil)
        db.box.Text = "01/01/2001"
        Using h As New GridHost(db)
            GridHost.Focus(db.box)
            ' SelectAll makes the typed digits replace the whole start text instead of being
            ' inserted into it.
            db.box.SelectAll()
            Type(typed)
            h.Leave()

            Assert.Equal(expected, db.box.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(2, 29, 2024, True)>
    <InlineData(2, 29, 1900, False)>
    <InlineData(2, 29, 2000, True)>
    <InlineData(2, 29, 24, True)>
    <InlineData(2, 29, 23, False)>
    <InlineData(4, 31, 2024, False)>
    <InlineData(12, 31, 2024, True)>
    <InlineData(13, 1, 2024, False)>
    <InlineData(1, 0, 2024, False)>
    Public Sub ValidMonthDay(ByVal mon As Integer, ByVal day As Integer, ByVal yr As Integer, ByVal valid As Boolean)
        ' Worked cases: 1900 is no leap year but 2000 is. For February 29, the two-digit years 24
        ' and 23 give true and false. April 31, month 13 and day 0 are all invalid.
        Assert.Equal(valid, New DateTimeTextBox().ValidMonthDay(mon, day, yr))
    End Sub

    <Fact>
    Public Sub TwelveHourStencilShowsAmPmThatAClickToggles()
        Dim db = NewBox(Stencils.HHMM12)
        Using h As New GridHost(db)
            ' The AM/PM control stays hidden until the box takes the focus.
            Assert.False(db.AMPM.Visible)
            GridHost.Focus(db.box)
            Assert.True(db.AMPM.Visible)

            ' Each click toggles the control, starting from AM: the first click gives PM and the
            ' second gives AM again.
            Click(db.AMPM)
            Assert.Equal("PM", db.AMPM.Text)
            Click(db.AMPM)
            Assert.Equal("AM", db.AMPM.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A navigation key is recorded; the grid's cell moves when the editor loses the focus, as
    ''' when its host gives the focus to it again.
    ''' </summary>
    <Theory>
    <InlineData(Keys.Down, 6, 1)>
    <InlineData(Keys.Up, 4, 1)>
    <InlineData(Keys.PageUp, 0, 1)>
    <InlineData(Keys.Home, 5, 0)>
    <InlineData(Keys.End, 5, 2)>
    <InlineData(Keys.F5, 5, 1)>
    Public Sub NavigationKeysMoveTheGridCell(ByVal key As Keys, ByVal row As Integer, ByVal column As Integer)
        Dim db = NewBox(Stencils.DDMMYYYY)
        Using h As New GridHost(db)
            h.Grid.CurrentCell = New DataGridCell(5, 1)
            GridHost.Focus(db.box)
            ' Each key is pressed twice, yet Down ends on row 6 and Up on row 4, so the cell moves
            ' only once, when the focus returns to db. PageUp from row 5 stops at row 0. Home and
            ' End go to the first and last of the three columns. F5 moves nothing.
            Press(key, key)
            GridHost.Focus(db)

            Assert.Equal(New DataGridCell(row, column), h.Grid.CurrentCell)
        End Using
    End Sub

    ''' <summary>
    ''' "(" has the code of the Down key; typed on the real keyboard, it moves no cell.
    ''' </summary>
    <Fact>
    Public Sub ATypedCharacterMovesNoCell()
        Dim db = NewBox(Stencils.DDMMYYYY)
        Using h As New GridHost(db)
            h.Grid.CurrentCell = New DataGridCell(5, 1)
            GridHost.Focus(db.box)
            ' xdotool types "(" through the X server, so a real character message arrives, unlike
            ' with Press. Settle lets that message be handled before the focus moves.
            Process.Start("xdotool", "type (").WaitForExit()
            GridHost.Settle()
            GridHost.Focus(db)

            Assert.Equal("Only digits and /!", GridHost.Tip(db.box, "tt"))
            Assert.Equal(New DataGridCell(5, 1), h.Grid.CurrentCell)
        End Using
    End Sub

    <Fact>
    Public Sub PageDownMovesAScreenOfRows()
        Dim db = NewBox(Stencils.DDMMYYYY)
        Using h As New GridHost(db)
            h.Grid.CurrentCell = New DataGridCell(5, 1)
            ' The screen height is read before the key is pressed. The expected row is 5 plus one
            ' screen, capped at 29, the last of the host's 30 rows.
            Dim screen = h.Grid.VisibleRowCount
            GridHost.Focus(db.box)
            Press(Keys.PageDown)
            GridHost.Focus(db)

            Assert.Equal(Math.Min(5 + screen, 29), h.Grid.CurrentRowIndex)
        End Using
    End Sub

End Class

''' <summary>
''' Job L3: the fraction-mask editor, with three digits and two letters. FractionsCode has a row a
''' segment, at most five; a row with no length ends the list.
''' </summary>
Public Class FractionBoxTests

    Private Shared Function NewBox() As FractionBox
        Dim fb As New FractionBox
        ' The mask is three "N" places, the "-" delimiter, then two "L" places. The tests show
        ' that "N" takes digits and "L" takes letters.
        fb.box.FractionsCode = New Object(4, 1) {{"N", 3}, {"L", 2}, {"", 0}, {"", 0}, {"", 0}}
        fb.box.DelimiterChar = "-"
        fb.box.ErrMessageVisible = True
        Return fb
    End Function

    <Fact>
    Public Sub TypingInsertsTheDelimiterAndRaisesTheBoxEvents()
        Dim fb = NewBox()
        Dim events As String = ""
        ' The expected "123ab|" shows that the inserted "-" raises no KeyPress on the box, and
        ' that LostFocus comes after all the keys.
        AddHandler fb.box.KeyPress, Sub(s, e) events &= e.KeyChar
        AddHandler fb.box.LostFocus, Sub(s, e) events &= "|"
        Using h As New GridHost(fb)
            GridHost.Focus(fb.box)
            Type("123ab")
            h.Leave()

            Assert.Equal("123-ab", fb.box.Text)
            Assert.Equal("123ab|", events)
        End Using
    End Sub

    <Fact>
    Public Sub FiveFullSegmentsAreKeptOnFocusLoss()
        Dim fb = NewBox()
        ' All five rows have a length here, so no empty row ends the list. "12a456" fills the
        ' lengths 1, 1, 1, 1, 2 as "1-2-a-4-56".
        fb.box.FractionsCode = New Object(4, 1) {{"N", 1}, {"N", 1}, {"L", 1}, {"N", 1}, {"N", 2}}
        Using h As New GridHost(fb)
            GridHost.Focus(fb.box)
            Type("12a456")
            h.Leave()

            Assert.Equal("1-2-a-4-56", fb.box.Text)
        End Using
    End Sub

    <Theory>
    <InlineData("12a", "12", "Please enter numbers and '-' only")>
    <InlineData("123a1", "123-a", "Please enter letters and '-' only")>
    <InlineData("123abc", "123-ab", "")>
    Public Sub KeysOutsideTheSegmentClassOrLengthAreRefused(ByVal typed As String, ByVal expected As String, ByVal warning As String)
        ' Worked cases: in "12a" the letter in the digit segment is refused with the numbers
        ' warning. In "123a1" the digit in the letter segment gets the letters warning. In
        ' "123abc" the c past the last segment is dropped silently, leaving the tooltip empty.
        Dim fb = NewBox()
        Using h As New GridHost(fb)
            GridHost.Focus(fb.box)
            Type(typed)

            Assert.Equal(expected, fb.box.Text)
            Assert.Equal(warning, GridHost.Tip(fb.box, "ttpMessage"))
        End Using
    End Sub

    <Fact>
    Public Sub KeyUpWarnsOfAWrongClassInAFullText()
        Dim fb = NewBox()
        Using h As New GridHost(fb)
            GridHost.Focus(fb.box)
            ' Setting Text skips the key checks. The key-up of Right then checks the whole text
            ' and names the first segment, which holds the letter.
            fb.box.Text = "12a-ab"
            Press(Keys.Right)

            Assert.Equal("Please enter numbers and '-' only! 1st fraction", GridHost.Tip(fb.box, "ttpMessage"))
        End Using
    End Sub

    <Theory>
    <InlineData(False, "12", "999-zz")>
    <InlineData(False, "12a-ab", "999-zz")>
    <InlineData(False, "", "")>
    <InlineData(True, "", "999-zz")>
    <InlineData(False, "123-ab", "123-ab")>
    Public Sub FocusLossRestoresAnIncompleteOrWrongText(ByVal notEmpty As Boolean, ByVal left As String, ByVal expected As String)
        ' Worked cases: "999-zz" comes back when the text left is incomplete ("12") or of the
        ' wrong class ("12a-ab"). An empty text is kept unless notEmptyOnly is set. A complete,
        ' valid text is kept.
        Dim fb = NewBox()
        fb.box.notEmptyOnly = notEmpty
        fb.box.Text = "999-zz"
        Using h As New GridHost(fb)
            GridHost.Focus(fb.box)
            fb.box.Text = left
            h.Leave()

            Assert.Equal(expected, fb.box.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(Keys.Down, 6, 1)>
    <InlineData(Keys.Up, 4, 1)>
    <InlineData(Keys.Home, 5, 0)>
    <InlineData(Keys.End, 5, 2)>
    Public Sub NavigationKeysMoveTheGridCell(ByVal key As Keys, ByVal row As Integer, ByVal column As Integer)
        Dim fb = NewBox()
        Using h As New GridHost(fb)
            h.Grid.CurrentCell = New DataGridCell(5, 1)
            GridHost.Focus(fb.box)
            ' One press moves the cell at once, with no later focus change, unlike the date box.
            Press(key)

            Assert.Equal(New DataGridCell(row, column), h.Grid.CurrentCell)
        End Using
    End Sub

    <Fact>
    Public Sub PageDownMovesAScreenOfRows()
        Dim fb = NewBox()
        Using h As New GridHost(fb)
            h.Grid.CurrentCell = New DataGridCell(5, 1)
            ' The same cap as in the date test: 5 plus one screen, at most row 29.
            Dim screen = h.Grid.VisibleRowCount
            GridHost.Focus(fb.box)
            Press(Keys.PageDown)

            Assert.Equal(Math.Min(5 + screen, 29), h.Grid.CurrentRowIndex)
        End Using
    End Sub

End Class

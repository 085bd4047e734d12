''' <summary>
''' Job L1: the numeric editor.
''' </summary>
Public Class NumericBoxTests

    <Fact>
    Public Sub TypingKeepsDigitsAndOneDelimiterAndWarnsOfTheRest()
        Dim nb As New NumericBox
        nb.box.ErrMessageVisible = True
        Using h As New GridHost(nb)
            GridHost.Focus(nb.box)
            ' In "12.5.6a" the second "." is refused, and the "a" is refused with the warning,
            ' leaving "12.56".
            Type("12.5.6a")

            Assert.Equal("12.56", nb.box.Text)
            Assert.Equal("Допустим ввод только цифр и символа ..", GridHost.Tip(nb.box, "ToolTip1"))
        End Using
    End Sub

    <Theory>
    <InlineData(False, False, 0, "-5-", "-5")>
    <InlineData(True, False, 0, "1.5", "15")>
    <InlineData(False, True, 0, "-5", "5")>
    <InlineData(False, False, 2, "1.234", "1.23")>
    Public Sub KeyRules(ByVal integerOnly As Boolean, ByVal positiveOnly As Boolean, ByVal decimals As Integer, ByVal typed As String, ByVal expected As String)
        ' Worked cases: a "-" is taken only at the start ("-5-" gives "-5"). IntegerOnly drops the
        ' ".". PositiveOnly drops the "-". DecimalLength 2 drops the third decimal digit.
        Dim nb As New NumericBox
        nb.box.IntegerOnly = integerOnly
        nb.box.PositiveOnly = positiveOnly
        nb.box.DecimalLength = decimals
        Using h As New GridHost(nb)
            GridHost.Focus(nb.box)
            Type(typed)

            Assert.Equal(expected, nb.box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AFullFractionRefusesADigitTypedRightAfterTheDelimiter()
        Dim nb As New NumericBox
        nb.box.DecimalLength = 2
        Using h As New GridHost(nb)
            GridHost.Focus(nb.box)
            Type("1.23")
            ' In "1.23", char index 2 is the "2", so the click puts the caret right after the
            ' delimiter. The fraction already has two digits, so "4" is refused there.
            Click(nb.box, nb.box.GetPositionFromCharIndex(2).X)
            Type("4")

            Assert.Equal("1.23", nb.box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub KeyUpRevertsAKeyThatPassesMaxValue()
        Dim nb As New NumericBox
        nb.box.MaxValue = 100
        nb.box.ErrMessageVisible = True
        Using h As New GridHost(nb)
            GridHost.Focus(nb.box)
            ' The last "0" makes 1000, which is over MaxValue 100. Key-up reverts it to "100" and
            ' shows the maximum in the tooltip.
            Type("1000")

            Assert.Equal("100", nb.box.Text)
            Assert.Equal(".: Maximal value =  100", GridHost.Tip(nb.box, "ToolTip1"))
        End Using
    End Sub

    <Theory>
    <InlineData(10, 0, 0, False, "5", "50")>
    <InlineData(0, 100, 0, False, "500", "50")>
    <InlineData(0, 0, 2, False, "1.2345", "1.23")>
    <InlineData(0, 0, 0, True, "0", "50")>
    <InlineData(10, 100, 0, False, "70", "70")>
    Public Sub FocusLossChecksLimits(ByVal min As Double, ByVal max As Double, ByVal decimals As Integer, ByVal notEmpty As Boolean, ByVal left As String, ByVal expected As String)
        ' Worked cases: "5" below MinValue 10 and "500" above MaxValue 100 bring back "50".
        ' "1.2345" leaves as "1.23". With notEmptyOnly, "0" also brings back "50". Rows with
        ' MaxValue 0 keep values above 0.
        Dim nb As New NumericBox
        nb.box.Text = "50"
        nb.box.DelimiterChar = "."
        nb.box.MinValue = min
        nb.box.MaxValue = max
        nb.box.DecimalLength = decimals
        nb.box.notEmptyOnly = notEmpty
        Using h As New GridHost(nb)
            GridHost.Focus(nb.box)
            nb.box.Text = left
            h.Leave()

            Assert.Equal(expected, nb.box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FocusLossBeforeAnyKeyKeepsAWholeNumber()
        Dim nb As New NumericBox
        nb.box.DecimalLength = 2
        ' The text is set before any key is pressed. The test expects leaving the box to keep this
        ' whole number, even with DecimalLength 2.
        nb.box.Text = "123456"
        Using h As New GridHost(nb)
            GridHost.Focus(nb.box)
            h.Leave()

            Assert.Equal("123456", nb.box.Text)
        End Using
    End Sub

End Class

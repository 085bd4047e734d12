''' <summary>
''' Jobs L5 and L6: the memo editor and its find dialog. Cut, copy and paste go through SendKeys,
''' which reaches only a window that a window manager made active.
''' </summary>
Public Class MemoEditorTests
    Implements IDisposable

    ''' <summary>
    ''' showCancel is set for every test; CancelClosesWithoutChanged presses btnCancel.
    ''' </summary>
    Private ReadOnly memo As New frmMemoTxtBox With {.showCancel = True}

    Private Sub Open(ByVal text As String)
        ' The text is set before the form is shown. The caret is put back at 0, so searches
        ' without an explicit caret start at the beginning.
        memo.rchtbMemo.Text = text
        memo.Show()
        memo.Activate()
        ' Settle after Activate lets the window manager make the form active before the memo takes
        ' the focus.
        GridHost.Settle()
        GridHost.Focus(memo.rchtbMemo)
        memo.rchtbMemo.Select(0, 0)
    End Sub

    ''' <summary>Answers the find dialog that menu opens, pressing the button that press picks.</summary>
    Private Sub Answer(ByVal menu As MenuItem, ByVal find As String, ByVal press As Func(Of frmFind, Button), Optional ByVal replace As String = "", Optional ByVal matchCase As Boolean = False, Optional ByVal up As Boolean = False)
        ' menu.PerformClick waits on the modal find dialog, so the dialog is filled from
        ' OnDialog's timer. The chosen button then closes it.
        Using GridHost.OnDialog(Of frmFind)(
            Sub(d)
                d.cbxFind.Text = find
                d.cbxReplace.Text = replace
                ' The check boxes are clicked through the message queue instead of being set. One
                ' click is made for each option that a test asks for.
                If matchCase Then Click(d.chbMatch)
                If up Then Click(d.chbUp)
                press(d).PerformClick()
            End Sub)
            menu.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub FindSelectsTheFirstMatchAndF3TheNextOkKeepsTheEdit()
        Open("one two one")
        ' The first "one" starts at 0 and has length 3.
        Answer(memo.MenuEditFind, "one", Function(d) d.btnFind)
        Assert.Equal(0, memo.rchtbMemo.SelectionStart)
        Assert.Equal(3, memo.rchtbMemo.SelectionLength)

        ' Back in the memo (under Mono the closed dialog leaves no control focused).
        GridHost.Focus(memo.rchtbMemo)
        ' F3 repeats the last search from the current selection and finds the second "one" at 8.
        Press(Keys.F3)
        Assert.Equal(8, memo.rchtbMemo.SelectionStart)

        ' Ok is expected to set Changed and hide the memo.
        memo.btnOk.PerformClick()
        Assert.True(memo.Changed)
        Assert.False(memo.Visible)
    End Sub

    <Theory>
    <InlineData(0, "one", False, False, 0)>
    <InlineData(0, "one", True, False, 8)>
    <InlineData(15, "two", False, True, 12)>
    <InlineData(12, "two", False, True, 4)>
    <InlineData(9, "One", True, True, 0)>
    Public Sub FindGoesDownOrUpFromTheCaretWithOrWithoutCase(ByVal caret As Integer, ByVal find As String, ByVal matchCase As Boolean, ByVal up As Boolean, ByVal found As Integer)
        ' Positions in "One two one two": One 0, two 4, one 8, two 12. Upward from 15, "two" is
        ' found at 12. Upward from 12, the match at 12 is passed over for 4. Matching case from 0
        ' skips "One" for 8. Matching case upward from 9 finds "One" at 0.
        Open("One two one two")
        memo.rchtbMemo.Select(caret, 0)
        Answer(memo.MenuEditFind, find, Function(d) d.btnFind, matchCase:=matchCase, up:=up)

        Assert.Equal(found, memo.rchtbMemo.SelectionStart)
        Assert.Equal(3, memo.rchtbMemo.SelectionLength)
    End Sub

    <Fact>
    Public Sub NothingFoundIsSaid()
        Open("one two one")
        Dim said As String = Nothing
        ' The timer picks the message box by its type name. The test expects its caption to equal
        ' the memo's caption and the selection to stay empty.
        Using GridHost.OnDialog(Of Form)(
            Sub(box)
                said = box.Text
                box.Close()
            End Sub, "MessageBoxForm")
            Answer(memo.MenuEditFind, "three", Function(d) d.btnFind)
        End Using

        Assert.Equal(memo.Text, said)
        Assert.Equal(0, memo.rchtbMemo.SelectionLength)
    End Sub

    <Fact>
    Public Sub ReplaceThenReplaceAllThenUndo()
        Open("one two one")
        ' Replace changes the first "one" to "1" and then selects the next match, at 6 with length
        ' 3.
        Answer(memo.MenuEditReplace, "one", Function(d) d.btnReplace, "1")
        Assert.Equal("1 two one", memo.rchtbMemo.Text)
        Assert.Equal(6, memo.rchtbMemo.SelectionStart)
        Assert.Equal(3, memo.rchtbMemo.SelectionLength)

        ' Replace all changes the remaining "one". A single Undo after it brings back "1 two one",
        ' so the whole replace-all is undone as one step.
        Answer(memo.MenuEditReplace, "one", Function(d) d.btnReplaceAll, "1")
        Assert.Equal("1 two 1", memo.rchtbMemo.Text)

        memo.MenuEditUndo.PerformClick()
        Assert.Equal("1 two one", memo.rchtbMemo.Text)
    End Sub

    <Fact>
    Public Sub CutCopyAndPasteThroughToolbarAndMenus()
        ' The clipboard starts as "x", so the copy must overwrite it. The fourth context-menu item
        ' is expected to copy the selection.
        Clipboard.SetText("x")
        Open("one two")
        memo.MenuEditSelectAll.PerformClick()
        GridHost.Settle()
        memo.rchtbMemo.ContextMenu.MenuItems(3).PerformClick()
        GridHost.Settle()
        Assert.StartsWith("one two", Clipboard.GetText())

        memo.rchtbMemo.Select(0, 0)
        GridHost.Settle()
        ' With the caret at 0, the paste puts the copied "one two" before the existing text,
        ' giving "one twoone two".
        Click(memo.btnPaste)
        GridHost.Settle()
        Assert.StartsWith("one twoone two", memo.rchtbMemo.Text)

        memo.MenuEditSelectAll.PerformClick()
        GridHost.Settle()
        Click(memo.btnCut)
        GridHost.Settle()
        Assert.Equal("", memo.rchtbMemo.Text)
    End Sub

    <Fact>
    Public Sub SelectingTextEnablesCutAndCopyWithAnEmptyClipboard()
        ' The clipboard is cleared so that any enabling comes from the selection alone. Both
        ' buttons are expected to carry Tag "1".
        Clipboard.Clear()
        Open("hello world")
        memo.MenuEditSelectAll.PerformClick()
        GridHost.Settle()

        Assert.Equal("1", memo.btnCut.Tag)
        Assert.Equal("1", memo.btnCopy.Tag)
    End Sub

    <Fact>
    Public Sub FontDialogSetsTheMemoFont()
        Open("one")
        Using GridHost.OnDialog(Of Form)(
            Sub(dialog)
                ' The lambda sets dlgFont.Font and closes the dialog. The memo is expected to take
                ' the 14-point size from dlgFont.
                memo.dlgFont.Font = New Font(FontFamily.GenericSerif, 14)
                dialog.Close()
            End Sub)
            memo.MenuEditFont.PerformClick()
        End Using

        Assert.Equal(14, memo.rchtbMemo.Font.Size)
    End Sub

    <Fact>
    Public Sub FontDialogOpensBeforeTheMemoIsShown()
        Dim font As Font
        Using GridHost.OnDialog(Of Form)(
            Sub(dialog)
                memo.dlgFont.Font = New Font(FontFamily.GenericSerif, 14)
                dialog.Close()
            End Sub)
            ' FontClick is called on a memo that was never shown and returns the chosen font.
            font = memo.FontClick()
        End Using

        Assert.Equal(14, font.Size)
    End Sub

    <Fact>
    Public Sub CancelClosesWithoutChanged()
        Open("one")
        ' Cancel hides the memo and leaves Changed false.
        memo.btnCancel.PerformClick()

        Assert.False(memo.Changed)
        Assert.False(memo.Visible)
    End Sub

    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    <InlineData(2)>
    Public Sub FindDialogReturnsItsStringsAndTheModeOfItsButton(ByVal mode As Integer)
        ' The caption "Replace" shows the replace box. The button's index in the list below is
        ' expected as FindMode_ (0, 1 or 2). FindReplaceString_ stays Nothing in mode 0.
        Dim d As New frmFind With {.Text = "Replace"}
        Using GridHost.OnDialog(Of frmFind)(
            Sub(dlg)
                dlg.cbxFind.Text = "a"
                dlg.cbxReplace.Text = "b"
                Dim buttons = {dlg.btnFind, dlg.btnReplace, dlg.btnReplaceAll}
                buttons(mode).PerformClick()
            End Sub)
            d.ShowDialog()
        End Using

        Assert.True(d.Result)
        Assert.Equal(mode, d.FindMode_)
        Assert.Equal("a", d.FindString_)
        Assert.Equal(If(mode = 0, Nothing, "b"), d.FindReplaceString_)
    End Sub

    <Fact>
    Public Sub FindDialogStaysOpenWithoutAFindText()
        ' The caption "Find" hides the replace box. With no find text, btnFind leaves the dialog
        ' open, and btnClose then gives Result False.
        Dim d As New frmFind With {.Text = "Find"}
        Dim openAfterFind As Boolean
        Using GridHost.OnDialog(Of frmFind)(
            Sub(dlg)
                dlg.btnFind.PerformClick()
                Application.DoEvents()
                openAfterFind = dlg.Visible
                Assert.False(dlg.cbxReplace.Visible)
                dlg.btnClose.PerformClick()
            End Sub)
            d.ShowDialog()
        End Using

        Assert.True(openAfterFind)
        Assert.False(d.Result)
    End Sub

    <Fact>
    Public Sub FindDialogShowsBothCheckBoxesInFindMode()
        ' The dialog is shown without a modal wait, so the layout of both check boxes can be
        ' checked against the client area.
        Using d As New frmFind With {.Text = "Find"}
            d.Show()
            Application.DoEvents()

            Assert.True(d.ClientRectangle.Contains(d.chbUp.Bounds))
            Assert.True(d.ClientRectangle.Contains(d.chbMatch.Bounds))
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit makes a new instance for each test and disposes it, so each test's memo is closed
        ' here.
        memo.Close()
        Application.DoEvents()
    End Sub

End Class

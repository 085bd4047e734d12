' Memo editing dialog built around a RichTextBox, with an Edit menu, a context menu and a row of
' picture-box buttons for undo, cut, copy, paste, find, replace and font. Each button's Tag is its
' enabled flag, where "1" means active; the selection, clipboard and text-change handlers set it
' together with a normal, hover or greyed image from images. Menu items read the same Tags when
' they pop up, so buttons and menus stay in step. Search settings live in the Find fields, are
' copied into a modal frmFind and back, and MenuEditFindNext then runs the search on the memo. The
' caller sets showCancel before the form loads and reads Changed after it closes.
Namespace DrareRen.DataGridColumns
Public Class frmMemoTxtBox
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by the OK button; Cancel or closing the window leaves it as the caller set it.
    ''' </summary>
    Public Changed As Boolean
    Public showCancel As Boolean

    Private images As images

    ''' <summary>
    ''' Two-step undo history. TextChanged moves the newer snapshot (2) into the older slot (1) and
    ''' stores the current text as the newer one, so undo goes back one change event: typing "a"
    ''' then "b" leaves 1 = "a" and 2 = "ab", and undo restores "a".
    ''' </summary>
    Private UndoString1, UndoString2 As String
    Private UndoSelStart1, UndoSelStart2 As Integer
    ''' <summary>
    ''' Search state kept between dialog runs. FindClick hands it to frmFind and takes it back, and
    ''' FindMode_ picks find (0), replace one (1) or replace all (2) in MenuEditFindNext.
    ''' </summary>
    Private FindString_ As String
    Private FindReplaceString_ As String
    Private FindTop_ As Integer
    Private FindLeft_ As Integer
    Private F3pres_ As Boolean
    Private FindLast_ As Integer
    Private FindCase_ As Boolean
    Private FindUp_ As Boolean
    Private FindFound_ As Boolean
    Private FindMode_ As Integer

    ''' <summary>
    ''' Last chosen font, kept as text. The size is rounded to whole points, so a memo at 8.25 pt
    ''' reopens the dialog at 8 pt.
    ''' </summary>
    Private MemoFontName As String
    Private MemoFontStyle As String
    Private MemoFontSize As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        images = New images
    End Sub

    Private Sub frmMemoTxtBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Buttons sit 55 pixels above the form's bottom edge; SizeChanged keeps them there.
        btnUndo.Top = Me.Height - 55
        btnPaste.Top = Me.Height - 55
        btnCopy.Top = Me.Height - 55
        btnCut.Top = Me.Height - 55
        btnReplace.Top = Me.Height - 55
        btnFind.Top = Me.Height - 55
        btnFont.Top = Me.Height - 55
        ' Cut, copy, paste and undo start disabled until a selection, clipboard check or edit
        ' enables them; nothing else changes the Tags of find, replace and font.
        btnCut.Tag = ""
        btnCopy.Tag = ""
        btnPaste.Tag = ""
        btnUndo.Tag = ""
        btnFind.Tag = "1"
        btnReplace.Tag = "1"
        btnFont.Tag = "1"

        ' showCancel only takes effect if it is set before the form loads.
        btnCancel.Visible = showCancel

        ' Both snapshots start at the loaded text, so an undo after the first edit returns to it.
        UndoString1 = rchtbMemo.Text
        UndoString2 = rchtbMemo.Text
        UndoSelStart1 = 1
        UndoSelStart2 = 1
        ' FontClick presets the font dialog from these.
        MemoFontName = rchtbMemo.Font.Name
        MemoFontStyle = rchtbMemo.Font.Style.ToString
        MemoFontSize = CStr(CInt(rchtbMemo.Font.Size))
    End Sub

    Private Sub rchtbMemo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rchtbMemo.TextChanged
        ' Any change, including one made by undo or replace-all, enables undo; btnUndo_Click
        ' clears it again right after its own text assignment.
        btnUndo.Image = images.StringImage(images.gifUndo)
        btnUndo.Tag = "1"
        UndoString1 = UndoString2
        UndoSelStart1 = UndoSelStart2
        UndoString2 = rchtbMemo.Text
        UndoSelStart2 = rchtbMemo.SelectionStart
    End Sub

    Private Sub frmMemoTxtBox_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Skipped while hidden, so on first show only Load places the buttons, and the panel keeps
        ' its designer height until a resize.
        If Me.Visible Then
            Panel1.Height = Me.Height - 58
            btnUndo.Top = Me.Height - 55
            btnPaste.Top = Me.Height - 55
            btnCopy.Top = Me.Height - 55
            btnCut.Top = Me.Height - 55
            btnReplace.Top = Me.Height - 55
            btnFind.Top = Me.Height - 55
            btnFont.Top = Me.Height - 55
        End If
    End Sub

    Private Sub MenuEditUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditUndo.Click
        btnUndo_Click()
    End Sub

    Private Sub MenuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditCut.Click
        ' SendKeys delivers the shortcut to the focused control, so these rely on the memo having
        ' focus, as the button MouseEnter handlers arrange.
        SendKeys.Send("^X")
    End Sub

    Private Sub MenuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditCopy.Click
        SendKeys.Send("^C")
    End Sub

    Private Sub MenuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditPaste.Click
        SendKeys.Send("^V")
    End Sub

    ''' <summary>
    ''' Shows frmFind modally with a copy of the search state, using Str as its title. The state
    ''' comes back only when the dialog reports Result, and then the search runs at once through the
    ''' Find Next menu item; a dismissed dialog leaves the fields untouched.
    ''' </summary>
    Private Sub FindClick(ByVal Str As String)
        Dim Fnd As frmFind
        Fnd = New frmFind
        With Fnd
            .Text = Str
            .FindString_ = FindString_
            .FindReplaceString_ = FindReplaceString_
            .FindTop_ = FindTop_
            .FindLeft_ = FindLeft_
            .F3pres_ = F3pres_
            .FindLast_ = FindLast_
            .FindCase_ = FindCase_
            .FindUp_ = FindUp_
            .FindFound_ = FindFound_
            .FindMode_ = FindMode_
            .ShowDialog()
            ' Recorded whether or not the dialog was confirmed; FindLast_ is never read back from
            ' the dialog.
            FindLast_ = rchtbMemo.SelectionStart
            If .Result Then
                FindString_ = .FindString_
                FindReplaceString_ = .FindReplaceString_
                FindTop_ = .FindTop_
                FindLeft_ = .FindLeft_
                F3pres_ = .F3pres_
                FindCase_ = .FindCase_
                FindUp_ = .FindUp_
                FindFound_ = .FindFound_
                FindMode_ = .FindMode_
                MenuEditFindNext.PerformClick()
            End If
        End With
        ' A form shown with ShowDialog is not disposed when it closes, so this releases it.
        Fnd.Dispose()
    End Sub

    Private Sub MenuEditFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditFind.Click
        FindClick("Find")
    End Sub

    Private Sub MenuEditReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditReplace.Click
        FindClick("Replace")
    End Sub

    ''' <summary>
    ''' Runs the search last asked for in the find dialog, or opens the dialog when none was asked.
    ''' Mode 0 selects the next match from the caret (upwards with FindUp_), mode 1 replaces the
    ''' selected match (first finding one when none is selected) and selects the next, and mode 2
    ''' replaces every match.
    ''' </summary>
    Private Sub MenuEditFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditFindNext.Click
        ' F3pres_ changes only through the dialog copy-back, so Find Next before any confirmed
        ' dialog opens the dialog instead.
        If Not F3pres_ Then
            FindClick("Find")
            Exit Sub
        End If
        ' Ordinal comparison when matching case, otherwise ordinal ignoring case; the same choice
        ' goes to FindNextMatch.
        Dim cmp As StringComparison = IIf(FindCase_, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        With rchtbMemo
            If FindMode_ = 2 Then
                ' The IndexOf test only decides whether to report a miss. Replace then rewrites
                ' the whole text in one assignment, so a single undo restores the text from before
                ' the replacement.
                FindFound_ = .Text.IndexOf(FindString_, cmp) >= 0
                If FindFound_ Then .Text = Replace(.Text, FindString_, FindReplaceString_, 1, -1, IIf(FindCase_, CompareMethod.Binary, CompareMethod.Text))
            Else
                If FindMode_ = 1 Then
                    ' A selection that already equals the search text is replaced in place;
                    ' otherwise the next match is found and selected first, and replaced only if
                    ' found.
                    FindFound_ = String.Equals(.SelectedText, FindString_, cmp)
                    If Not FindFound_ Then FindNextMatch(cmp)
                    If FindFound_ Then .SelectedText = FindReplaceString_
                End If
                ' After a replacement the caret sits after the inserted text, so this selects the
                ' following match. Example: "a-a", find "a", replace "b", no selection: index 0 is
                ' selected and replaced, giving "b-a", then index 2 is selected.
                If FindMode_ = 0 OrElse FindFound_ Then FindNextMatch(cmp)
            End If
        End With
        If Not FindFound_ Then MessageBox.Show("Cannot find """ & FindString_ & """.", Me.Text)
    End Sub

    ''' <summary>
    ''' Selects the next match after the selection, or with FindUp_ the last one before it.
    ''' </summary>
    Private Sub FindNextMatch(ByVal cmp As StringComparison)
        Dim pos As Integer = -1
        With rchtbMemo
            If Not FindUp_ Then
                ' Starting after the selection skips the match that is currently selected.
                pos = .Text.IndexOf(FindString_, .SelectionStart + .SelectionLength, cmp)
            ' At index 0 nothing lies before the caret, so pos stays -1 and the search reports a
            ' miss.
            ElseIf .SelectionStart > 0 Then
                ' LastIndexOf returns only matches that end at or before the start index, so a
                ' match must start before the selection. Example: selection at 5 and "abc" give
                ' start index 6, allowing matches starting at 4 or lower; Math.Min keeps the index
                ' inside the text.
                pos = .Text.LastIndexOf(FindString_, Math.Min(.SelectionStart + FindString_.Length - 2, .TextLength - 1), cmp)
            End If
            FindFound_ = pos >= 0
            If FindFound_ Then
                .Select(pos, FindString_.Length)
                FindLast_ = pos
            End If
        End With
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Changed = True
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Enables each item of the Edit menu or the context menu as its toolbar button's Tag says.
    ''' </summary>
    Private Sub menu_Popup(ByVal menu As Menu)
        ' One entry per item, in the menu's order; Nothing for separators and Select All.
        Dim buttons() As PictureBox = {btnUndo, Nothing, btnCut, btnCopy, btnPaste, Nothing, Nothing, Nothing, btnFind, btnFind, btnReplace, Nothing, btnFont}
        For i As Integer = 0 To menu.MenuItems.Count - 1
            If buttons(i) IsNot Nothing Then menu.MenuItems(i).Enabled = (buttons(i).Tag = "1")
        Next
    End Sub

    ''' <summary>
    ''' The FontStyle that FontStyle.ToString wrote, as "Bold, Italic".
    ''' </summary>
    Private Function FontValue(ByVal text As String) As FontStyle
        ' Enum.Parse accepts comma-separated names, so combined styles round-trip; an unknown name
        ' throws, which FontClick catches.
        Return [Enum].Parse(GetType(FontStyle), text)
    End Function

    Private Sub MenuEditFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditFont.Click
        ' When FontClick fails it returns Nothing, and assigning Nothing to a control's Font makes
        ' it follow its parent's font.
        rchtbMemo.Font = FontClick()
    End Sub

    Private Sub MenuEditSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditSelectAll.Click
        ' SelectAll also runs directly, so the memo is selected even if the keystroke reaches
        ' another control.
        SendKeys.Send("^A")
        rchtbMemo.SelectAll()
    End Sub

    Private Sub menuEdit_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuEdit.Popup
        menu_Popup(menuEdit)
    End Sub

    Private Sub MenuItemEdit_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemEdit.Popup
        menu_Popup(MenuItemEdit)
    End Sub

    Public Function FontClick() As Font
        Try
            ' Before Load stores the name, size and style, the dialog starts from the memo's font.
            ' If a stored one is invalid, this throws. FontClick then returns Nothing.
            dlgFont.Font = If(MemoFontName Is Nothing, rchtbMemo.Font, New Font(MemoFontName, CInt(MemoFontSize), FontValue(MemoFontStyle)))
            ' The dialog result is ignored: after Cancel the dialog's Font is still the preset
            ' one, so that font is stored and returned.
            dlgFont.ShowDialog()
            MemoFontName = dlgFont.Font.Name
            MemoFontStyle = dlgFont.Font.Style.ToString
            MemoFontSize = CStr(CInt(dlgFont.Font.Size))
            FontClick = dlgFont.Font
        Catch ex As Exception
        End Try
    End Function

    Private Sub btnCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCut.Click
        ' sender is the button itself, read late-bound; the Tag check keeps a disabled button
        ' inert.
        If sender.Tag = "1" Then SendKeys.Send("^X")
        If btnCut.Tag = "1" Then btnCut.Image = images.StringImage(images.gifCut)
    End Sub

    Private Sub btnCut_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCut.MouseEnter
        ' Hover image; focus then returns to the memo so a clicked shortcut reaches it with its
        ' selection intact.
        If btnCut.Tag = "1" Then btnCut.Image = images.StringImage(images.gifCut1)
        rchtbMemo.Focus()
    End Sub

    Private Sub btnCut_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCut.MouseLeave
        If btnCut.Tag = "1" Then btnCut.Image = images.StringImage(images.gifCut)
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        If sender.Tag = "1" Then SendKeys.Send("^C")
    End Sub

    Private Sub btnCopy_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.MouseEnter
        If btnCopy.Tag = "1" Then btnCopy.Image = images.StringImage(images.gifCopy1)
        rchtbMemo.Focus()
    End Sub

    Private Sub btnCopy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.MouseLeave
        If btnCopy.Tag = "1" Then btnCopy.Image = images.StringImage(images.gifCopy)
    End Sub

    Private Sub btnPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        If sender.Tag = "1" Then SendKeys.Send("^V")
    End Sub

    Private Sub btnPaste_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaste.MouseEnter
        If btnPaste.Tag = "1" Then btnPaste.Image = images.StringImage(images.gifPaste1)
        rchtbMemo.Focus()
    End Sub

    Private Sub btnPaste_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPaste.MouseLeave
        If btnPaste.Tag = "1" Then btnPaste.Image = images.StringImage(images.gifPaste)
    End Sub

    Private Sub btnUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        If sender.Tag = "1" Then btnUndo_Click()
    End Sub

    ''' <summary>
    ''' Assigning Text raises TextChanged, which re-enables undo and shifts the snapshots so
    ''' UndoString1 holds the text from before the undo. Clearing the Tag afterwards keeps undo
    ''' disabled until the next edit, giving a single undo step.
    ''' </summary>
    Private Sub btnUndo_Click()
        With rchtbMemo
            .Text = UndoString1
            ' The caret returns to where it was when the older snapshot was taken.
            .SelectionStart = UndoSelStart1
        End With
        btnUndo.Image = images.StringImage(images.gifUndo0)
        btnUndo.Tag = ""
    End Sub

    Private Sub btnUndo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUndo.MouseEnter
        If btnUndo.Tag = "1" Then btnUndo.Image = images.StringImage(images.gifUndo1)
        rchtbMemo.Focus()
    End Sub

    Private Sub btnUndo_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUndo.MouseLeave
        If btnUndo.Tag = "1" Then btnUndo.Image = images.StringImage(images.gifUndo)
    End Sub

    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' The image is reset to normal whether or not the dialog ran.
        rchtbMemo.Focus()
        If sender.Tag = "1" Then
            FindClick("Find")
        End If
        btnFind.Image = images.StringImage(images.gifFind)
    End Sub

    Private Sub btnFind_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind.MouseEnter
        If btnFind.Tag = "1" Then btnFind.Image = images.StringImage(images.gifFind1)
    End Sub

    Private Sub btnFind_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFind.MouseLeave
        If btnFind.Tag = "1" Then btnFind.Image = images.StringImage(images.gifFind)
    End Sub

    Private Sub btnReplace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        rchtbMemo.Focus()
        If sender.Tag = "1" Then
            FindClick("Replace")
        End If
        btnReplace.Image = images.StringImage(images.gifReplace)
    End Sub

    Private Sub btnReplace_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReplace.MouseEnter
        If btnReplace.Tag = "1" Then btnReplace.Image = images.StringImage(images.gifReplace1)
    End Sub

    Private Sub btnReplace_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReplace.MouseLeave
        If btnReplace.Tag = "1" Then btnReplace.Image = images.StringImage(images.gifReplace)
    End Sub

    Private Sub btnFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFont.Click
        rchtbMemo.Focus()
        ' A failed FontClick assigns Nothing, as in MenuEditFont_Click.
        If sender.Tag = "1" Then rchtbMemo.Font = FontClick()
        btnFont.Image = images.StringImage(images.gifFont)
    End Sub

    Private Sub btnFont_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFont.MouseEnter
        If btnFont.Tag = "1" Then btnFont.Image = images.StringImage(images.gifFont1)
    End Sub

    Private Sub btnFont_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFont.MouseLeave
        If btnFont.Tag = "1" Then btnFont.Image = images.StringImage(images.gifFont)
    End Sub


    Private Sub rchtbMemo_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rchtbMemo.SelectionChanged
        ' Any exception, such as from clipboard access, is dropped and the buttons keep their
        ' previous state.
        Try
            With rchtbMemo
                ' Paste state is refreshed only here, so text copied elsewhere enables Paste at
                ' the memo's next selection change.
                If Clipboard.ContainsData(DataFormats.Text) Then
                    btnPaste.Image = images.StringImage(images.gifPaste)
                    btnPaste.Tag = "1"
                Else
                    btnPaste.Image = images.StringImage(images.gifPaste0)
                    btnPaste.Tag = ""
                End If
                ' Cut and copy need a non-empty selection.
                If .SelectionLength > 0 Then
                    btnCut.Image = images.StringImage(images.gifCut)
                    btnCut.Tag = "1"
                    btnCopy.Image = images.StringImage(images.gifCopy)
                    btnCopy.Tag = "1"
                Else
                    btnCut.Image = images.StringImage(images.gifCut0)
                    btnCut.Tag = ""
                    btnCopy.Image = images.StringImage(images.gifCopy0)
                    btnCopy.Tag = ""
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace

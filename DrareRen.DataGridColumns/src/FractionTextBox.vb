' Provides a TextBox for codes made of up to five fixed-length segments joined by a delimiter,
' each segment limited to one character class set in FractionsCode. Entering the control sums the
' segment lengths into the full text length. OnKeyPress filters each typed character by the class
' of the current segment and appends delimiters as segments fill. OnKeyUp recomputes which segment
' the caret is in and, once the text reaches full length, forces delimiters into place and reports
' bad segments through a tooltip. Gaining focus snapshots the text, and losing focus restores that
' snapshot when the text is too short or a segment fails its class.
Namespace DrareRen.DataGridColumns

    Public Class FractionTextBox
        Inherits TextBox

        ''' <summary>
        ''' Only Value drives the logic. In SegmentLength it is the character count in the current
        ''' segment, and in SegmentIndex the zero-based segment index.
        ''' </summary>
        Private Structure CT
            ''' <summary>
            ''' Sets only Value; OnKeyUp fills the remaining fields of SegmentIndex later.
            ''' </summary>
            Sub New(ByVal value As Int32)
                Me.Value = value
            End Sub

            Dim Value As Int32
            Dim ColorBackColor As Color
            Dim ColorForeColor As Color
            Dim Enabled As Boolean
            Dim Width As Int32
            Dim Height As Int32
            Dim ReadOnly1 As Boolean
        End Structure

        Dim SegmentLength As CT
        Dim SegmentIndex As CT
        ''' <summary>
        ''' Full text length, segments plus delimiters, computed on Enter and compared against in
        ''' OnLostFocus, OnKeyUp and OnKeyPress; it stays zero until the control is first entered.
        ''' </summary>
        Dim MaxLength_ As Integer
        Public forNavigation As Boolean
        ''' <summary>
        ''' StartString is the text at focus gain, restored by OnLostFocus on bad input;
        ''' DelimiterChar_ falls back to "-" on the first key press if it is still empty.
        ''' </summary>
        Dim StartString, DelimiterChar_ As String
        ''' <summary>
        ''' When non-empty, this replaces every generated validation message passed to
        ''' DisplayMessage.
        ''' </summary>
        Public ErrMessage As String
        Public Property DelimiterChar() As String
            Get
                Return DelimiterChar_
            End Get
            Set(ByVal Value As String)
                DelimiterChar_ = Value
            End Set
        End Property
        Dim ErrMessageVisible_ As Boolean
        ''' <summary>
        ''' When False, DisplayMessage clears the tooltip instead of showing a message.
        ''' </summary>
        Public Property ErrMessageVisible() As Boolean
            Get
                Return ErrMessageVisible_
            End Get
            Set(ByVal Value As Boolean)
                ErrMessageVisible_ = Value
            End Set
        End Property
        Dim notEmptyOnly_ As Boolean
        ''' <summary>
        ''' When True, OnLostFocus also reverts an empty box to its starting text; when False, an
        ''' empty box is kept.
        ''' </summary>
        Public Property notEmptyOnly() As Boolean
            Get
                Return notEmptyOnly_
            End Get
            Set(ByVal Value As Boolean)
                notEmptyOnly_ = Value
            End Set
        End Property
        Dim ProblemColor_ As Color
        Public Property ProblemColor() As Color
            Get
                Return ProblemColor_
            End Get
            Set(ByVal Value As Color)
                ProblemColor_ = Value
            End Set
        End Property
        ''' <summary>
        ''' One row per segment. Column 0 holds a type code whose first letter selects the class: N
        ''' for digits, L for letters, A for letters or digits, P for punctuation, S for white
        ''' space, and anything else for no limit. Column 1 holds the segment length. At most five
        ''' rows are read, and the first row after the current one whose length is Nothing ends the
        ''' list.
        ''' </summary>
        Public FractionsCode(,) As Object

        Public Sub New()
            MyBase.New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Recomputes MaxLength_ on every entry, so FractionsCode changes made between visits take
        ''' effect; an exception leaves whatever sum was reached, which is zero if the array is
        ''' missing.
        ''' </summary>
        Private Sub FractionTextBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
            Try
                Dim I As Integer

                MaxLength_ = 0
                For I = 1 To 5
                    ' MaxLength_ is each segment's length plus one delimiter, minus the trailing
                    ' delimiter after the last segment, the fifth or the one before a row with no
                    ' length. For example, lengths 3 and 2 give 4 + 3 - 1 = 6, as in "abc-de".
                    MaxLength_ = MaxLength_ + (FractionsCode(I - 1, 1) + 1)
                    If I = 5 OrElse FractionsCode(I, 1) = Nothing Then
                        MaxLength_ = MaxLength_ - 1
                        Exit Sub
                    Else

                    End If
                Next
            Catch e1 As Exception

            End Try
        End Sub
        Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
            ' Snapshot that OnLostFocus uses to undo an edit that fails validation.
            StartString = Me.Text
            MyBase.OnGotFocus(e)
        End Sub
        Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)

            Try

                ' VB And binds tighter than Or, so a partly filled text is always reverted, and an
                ' empty one only when notEmptyOnly_ is set. Exit Sub still runs the Finally, so
                ' the base LostFocus is raised.
                If Me.Text.Length < MaxLength_ And (Me.Text.Length > 0 Or notEmptyOnly_ And Me.Text.Length = 0) Then
                    Text = StartString
                    Exit Sub
                End If
                Dim I, SPI, FracLength As Integer
                Dim Fraction As String
                Dim OK As Boolean = False

                ' Each pass reads one segment at offset FracLength, which then advances by the
                ' segment length plus one to skip the delimiter; with lengths 3 and 2, segments
                ' start at 0 and 4.
                SPI = 0 : FracLength = 0
                For I = 1 To 5
                    Fraction = Me.Text.Substring(FracLength, FractionsCode(I - 1, 1))


                    ' Only the first letter of the type code counts, and case is ignored, so "Num"
                    ' and "n" both select digits.
                    Select Case UCase(Mid(FractionsCode(I - 1, 0), 1, 1))
                        Case "N"
                            ' Stops at the first character outside the class, leaving OK False.
                            For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                OK = Char.IsDigit(Fraction, SPI)
                                If OK = False Then Exit For
                            Next
                        Case "L"
                            For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                OK = Char.IsLetter(Fraction, SPI)
                                If OK = False Then Exit For
                            Next
                        Case "A"
                            For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                OK = Char.IsLetterOrDigit(Fraction, SPI)
                                If OK = False Then Exit For
                            Next
                        Case "P"
                            For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                OK = Char.IsPunctuation(Fraction, SPI)
                                If OK = False Then Exit For
                            Next
                        Case "S"
                            For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                OK = Char.IsWhiteSpace(Fraction, SPI)
                                If OK = False Then Exit For
                            Next
                        Case Else
                            OK = True
                    End Select

                    ' The first failing segment reverts the whole text, and later segments are not
                    ' checked.
                    If OK = False Then
                        Text = StartString
                        Exit Sub
                    End If
                    ' A row with no length after the current one marks this as the last segment.
                    If FractionsCode(I, 1) = Nothing Then Exit For
                    FracLength = FracLength + (FractionsCode(I - 1, 1) + 1)
                Next
            Catch teg As Exception

            Finally
                ' Runs on every path, including the early Exit Sub and a swallowed exception such
                ' as a Substring running past the end of the text.
                MyBase.OnLostFocus(e)
            End Try

        End Sub
        Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
            ' Runs the class's own handling before the base raises KeyUp, so subscribers see the
            ' updated segment state and text.
            Me.FractionTextBox_KeyUp(Me, e)
            MyBase.OnKeyUp(e)
        End Sub
        ''' <summary>
        ''' Recomputes the caret's segment position after each key, replacing the running counts
        ''' that OnKeyPress kept. Then, when the text is exactly MaxLength_ long, it puts delimiters
        ''' in place and reports any segment that breaks its class.
        ''' </summary>
        Private Sub FractionTextBox_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs)

            forNavigation = False
            Try
                Dim I, I1 As Integer, ss As String
                ' Counts the characters between the last delimiter before the caret and the caret.
                ' With "abc-de" and the caret at 5, Mid gives "abc-d" and LastIndexOf gives 3, so
                ' 5 - 3 - 1 = 1. With no delimiter before the caret, it equals SelectionStart.
                SegmentLength.Value = SelectionStart - Mid(Text, 1, SelectionStart).LastIndexOf(DelimiterChar_) - 1
                SegmentIndex.Value = 0 : SegmentIndex.ColorBackColor = BackColor : SegmentIndex.ColorForeColor = ForeColor : SegmentIndex.Enabled = True
                SegmentIndex.Width = Width : SegmentIndex.Height = Height : SegmentIndex.ReadOnly1 = True

                ss = Mid(Text, 1, SelectionStart)
                I = 1 : I1 = 0
                While True
                    ' Counts the delimiters before the caret, so SegmentIndex.Value becomes the
                    ' zero-based index of the segment being edited. OnKeyPress reads this to pick
                    ' the character class.
                    I1 = InStr(Mid(ss, I), DelimiterChar_)
                    If I1 > 0 Then
                        SegmentIndex.Value = SegmentIndex.Value + 1
                        I = I + I1
                    Else
                        Exit While
                    End If
                End While
            Catch e1 As Exception

            End Try
            Try

                ' Checks run only on a full-length text and start by clearing any earlier message,
                ' so only current failures show.
                If Text.Length = MaxLength_ Then
                    ttpMessage.SetToolTip(Me, "")
                    Dim I, SPI, FracLength As Integer
                    Dim Fraction As String
                    Dim OK As Boolean = False
                    Dim Declaration(2) As String 'Fraction type and number in order of keying in the element (0 - Fraction Type, 1 - Number)

                    FracLength = 0
                    For I = 1 To 5
                        ' Skipped for the last segment, where the position after it is at or past
                        ' the end of the text.
                        If FracLength + FractionsCode(I - 1, 1) < MaxLength_ Then
                            If Text.Substring(FracLength + FractionsCode(I - 1, 1), 1) <> DelimiterChar_ Then
                                ' Overwrites the character after the segment instead of inserting,
                                ' so the length stays MaxLength_: "abcxde" with lengths 3 and 2
                                ' becomes "abc-de".
                                Text = Text.Substring(0, FracLength + FractionsCode(I - 1, 1)) & DelimiterChar_ & Text.Substring(FracLength + FractionsCode(I - 1, 1) + 1)

                            End If
                        End If
                        ' Read after the delimiter correction, so the segment is taken from the
                        ' corrected text.
                        Fraction = Text.Substring(FracLength, FractionsCode(I - 1, 1))


                        Select Case UCase(Mid(FractionsCode(I - 1, 0), 1, 1))
                            Case "N"
                                For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                    OK = Char.IsDigit(Fraction, SPI)
                                    If OK = False Then Exit For
                                Next
                                Declaration(0) = "numbers"
                            Case "L"
                                For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                    OK = Char.IsLetter(Fraction, SPI)
                                    If OK = False Then Exit For
                                Next
                                Declaration(0) = "letters"
                            Case "A"
                                For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                    OK = Char.IsLetterOrDigit(Fraction, SPI)
                                    If OK = False Then Exit For
                                Next
                                Declaration(0) = "letters, numbers"
                            Case "P"
                                For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                    OK = Char.IsPunctuation(Fraction, SPI)
                                    If OK = False Then Exit For
                                Next
                                Declaration(0) = "punctuation signs"
                            Case "S"
                                For SPI = 0 To FractionsCode(I - 1, 1) - 1
                                    OK = Char.IsWhiteSpace(Fraction, SPI)
                                    If OK = False Then Exit For
                                Next
                                Declaration(0) = "spaces"
                            Case Else
                                OK = True
                        End Select
                        ' Ordinal label for the message, such as "2nd fraction" for I = 2; 4 and 5
                        ' get "th".
                        Declaration(1) = CStr(I) + IIf(I = 1, "st", IIf(I = 2, "nd", IIf(I = 3, "rd", "th"))) + " fraction"

                        ' Unlike OnLostFocus, every segment is checked. Each failure replaces the
                        ' tooltip text, so the last failing segment's message is the one left.
                        If OK = False Then
                            DisplayMessage(IIf(ErrMessage = "", "Please enter " & Declaration(0) & " and '" & DelimiterChar_ & "' only! " & Declaration(1), ErrMessage))
                        End If
                        If FractionsCode(I, 1) = Nothing Then Exit For
                        FracLength = FracLength + (FractionsCode(I - 1, 1) + 1)
                    Next
                End If
            Catch e1 As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Disposing the container also disposes the ToolTip created in InitializeComponent.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub
        Private components As System.ComponentModel.Container
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container
            Me.ttpMessage = New System.Windows.Forms.ToolTip(Me.components)
            Me.ResumeLayout()

        End Sub

        ''' <summary>
        ''' Calls the base first, so KeyPress subscribers run before the filter. The filter then
        ''' sets e.Handled from the class of segment SegmentIndex.Value and, when typing at the end,
        ''' caps segment lengths and appends delimiters itself.
        ''' </summary>
        Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If DelimiterChar_ = "" Then DelimiterChar_ = "-"
            Dim Len1, LastDelimiterIndex As Integer, strTyp As String, OK As Boolean
            ' LastDelimiterIndex is the last delimiter in the whole text, not the last one before
            ' the caret.
            Len1 = Me.Text.Length : LastDelimiterIndex = Me.Text.LastIndexOf(DelimiterChar_)
            OK = False : strTyp = "any characters"
            ' Typing over a full selection starts again as segment 0 with nothing typed; an empty
            ' text also matches here, since both strings are empty.
            If SelectedText = Text Then LastDelimiterIndex = -1 : SegmentLength.Value = 0 : SegmentIndex.Value = 0 : Len1 = 0

            Try
                ' An index past the last row, or a missing array, throws, and the Catch then
                ' accepts any character.
                Select Case UCase(Mid(FractionsCode(SegmentIndex.Value, 0), 1, 1))
                    Case "N"
                        OK = Char.IsDigit(e.KeyChar)
                        strTyp = "numbers"
                    Case "L"
                        OK = Char.IsLetter(e.KeyChar)
                        strTyp = "letters"
                    Case "A"
                        OK = Char.IsLetterOrDigit(e.KeyChar)
                        strTyp = "letters, numbers"
                    Case "P"
                        OK = Char.IsPunctuation(e.KeyChar)
                        strTyp = "punctuation signs"
                    Case "S"
                        OK = Char.IsWhiteSpace(e.KeyChar)
                        strTyp = "spaces"
                    Case Else
                        OK = True
                End Select
            Catch de As Exception
                OK = True
            End Try

            ' The delimiter and backspace pass even when the segment's class rejects them.
            If OK Or e.KeyChar = DelimiterChar_ Or e.KeyChar = ControlChars.Back Then

                If e.KeyChar <> ControlChars.Back Then
                    ttpMessage.SetToolTip(Me, "")
                    If e.KeyChar <> DelimiterChar_ Then
                        ' A full-length text takes no more ordinary characters unless all of it is
                        ' selected for replacement.
                        If Len1 >= MaxLength_ And SelectedText <> Text Then e.Handled = True : Exit Sub
                        ' Counts the characters after the last delimiter, including the new one:
                        ' "abc-d" has Len1 5 and index 3, giving 2. Without a delimiter after
                        ' position 0, the running count just grows by one.
                        If LastDelimiterIndex > 0 Then
                            SegmentLength.Value = Len1 - LastDelimiterIndex
                        Else
                            SegmentLength.Value = SegmentLength.Value + 1
                        End If
                    End If
                    ' Length caps and automatic delimiters apply only when appending at the end;
                    ' typing in the middle is filtered by class alone.
                    If SelectionStart = Len1 Then
                        ' Single-segment layout: block characters once the first segment would
                        ' exceed its length.
                        If FractionsCode(1, 1) = Nothing Then
                            If SegmentLength.Value > FractionsCode(0, 1) And SegmentIndex.Value = 0 Then
                                e.Handled = True
                            End If
                        Else
                            ' With lengths 3 and 2, the third key in "ab" makes SegmentLength 3,
                            ' so the character and a delimiter are appended here, giving "abc-".
                            ' The key is marked handled so the TextBox does not add it again, and
                            ' SegmentIndex moves to 1.
                            If SegmentLength.Value = FractionsCode(0, 1) And SegmentIndex.Value = 0 Then
                                If e.KeyChar <> DelimiterChar_ Then
                                    AppendText(e.KeyChar.ToString())
                                    AppendText(DelimiterChar_)
                                    e.Handled = True
                                    SegmentIndex.Value = SegmentIndex.Value + 1
                                End If
                            End If
                            If FractionsCode(2, 1) = Nothing Then
                                If SegmentLength.Value > FractionsCode(1, 1) And SegmentIndex.Value = 1 Then
                                    e.Handled = True
                                End If
                            Else

                                ' From the second segment on, auto-insertion needs a delimiter
                                ' already present in the text, and a key inserts only once.
                                If LastDelimiterIndex > -1 And SegmentLength.Value = FractionsCode(1, 1) And SegmentIndex.Value = 1 And Not e.Handled Then
                                    If e.KeyChar <> DelimiterChar_ Then
                                        AppendText(e.KeyChar.ToString())
                                        AppendText(DelimiterChar_)
                                        e.Handled = True
                                        SegmentIndex.Value = SegmentIndex.Value + 1
                                    End If
                                End If
                                If FractionsCode(3, 1) = Nothing Then
                                    If SegmentLength.Value > FractionsCode(2, 1) And SegmentIndex.Value = 2 Then
                                        e.Handled = True
                                    End If
                                Else

                                    If LastDelimiterIndex > -1 And SegmentLength.Value = FractionsCode(2, 1) And SegmentIndex.Value = 2 And Not e.Handled Then
                                        If e.KeyChar <> DelimiterChar_ Then
                                            AppendText(e.KeyChar.ToString())
                                            AppendText(DelimiterChar_)
                                            e.Handled = True
                                            SegmentIndex.Value = SegmentIndex.Value + 1
                                        End If
                                    End If
                                    If FractionsCode(4, 1) = Nothing Then
                                        If SegmentLength.Value > FractionsCode(3, 1) And SegmentIndex.Value = 3 Then
                                            e.Handled = True
                                        End If
                                    Else

                                        If LastDelimiterIndex > -1 And SegmentLength.Value = FractionsCode(3, 1) And SegmentIndex.Value = 3 And Not e.Handled Then
                                            If e.KeyChar <> DelimiterChar_ Then
                                                AppendText(e.KeyChar.ToString())
                                                AppendText(DelimiterChar_)
                                                e.Handled = True
                                                SegmentIndex.Value = SegmentIndex.Value + 1
                                            End If
                                        End If

                                        ' The fifth segment is always the last one, so it needs
                                        ' only the length cap.
                                        If SegmentLength.Value > FractionsCode(4, 1) And SegmentIndex.Value = 4 Then
                                            e.Handled = True
                                        End If

                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Backspace always reaches the TextBox. The counts below only estimate the new
                    ' position, and OnKeyUp recomputes them after the key.
                    e.Handled = False
                    ' The last character is a delimiter, so deleting it steps back to the previous
                    ' segment.
                    If Len1 - LastDelimiterIndex = 1 Then
                        SegmentIndex.Value = SegmentIndex.Value - 1
                        If LastDelimiterIndex > -1 Then
                            SegmentLength.Value = Len1 - LastDelimiterIndex
                        Else
                            SegmentLength.Value = SegmentLength.Value - 1
                        End If
                    Else
                        If LastDelimiterIndex > -1 Then
                            ' Characters after the last delimiter, counted before the deletion:
                            ' "abc-de" gives 6 - 3 - 1 = 2.
                            SegmentLength.Value = Len1 - LastDelimiterIndex - 1
                        Else
                            SegmentLength.Value = Len1 - 1
                        End If
                    End If
                End If
            Else

                ' Rejected key: it is suppressed, and a message names the allowed class, for
                ' example "Please enter numbers and '-' only".
                e.Handled = True
                DisplayMessage(IIf(ErrMessage = "", "Please enter " & strTyp & " and '" & DelimiterChar_ & "' only", ErrMessage))

            End If
            ' Repaints invalidated areas immediately, so appended text shows at once.
            Me.Update()
        End Sub
        Dim ttpMessage As ToolTip

        ''' <summary>
        ''' Shows str as the control's tooltip, which the ToolTip displays only while the pointer
        ''' hovers over the control.
        ''' </summary>
        Private Sub DisplayMessage(ByVal str As String)

            If ErrMessageVisible_ Then
                ttpMessage.SetToolTip(Me, str)

                ' Moves the mouse pointer onto the control's left edge at mid-height, so the
                ' tooltip can appear without the user moving the mouse.
                Cursor.Position = Me.PointToScreen(New System.Drawing.Point(1, Me.Height / 2))
            Else
                ' Clearing stops an older message from reappearing on hover.
                ttpMessage.SetToolTip(Me, "")
            End If
        End Sub

    End Class

End Namespace

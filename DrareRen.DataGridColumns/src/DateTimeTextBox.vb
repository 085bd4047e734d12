' Restricts a TextBox to one fixed date or time layout chosen by Stencil, putting the delimiters
' in while the user types and rejecting bad values when focus leaves. The Enter handler sets
' maxLen for the stencil. OnKeyPress then lets in only digits and delimiters up to that length.
' OnKeyUp checks a complete entry and explains any problem in a tooltip through ErrStatus.
' OnLostFocus puts back the text saved in OnGotFocus when the entry is partial or out of range,
' and ValidMonthDay is the day-of-month check that both the key-up and lost-focus paths use. Enter
' has to run before typing starts, because maxLen governs every later step.
#Region "	Using	"

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Text

#End Region

Namespace DrareRen.DataGridColumns
	Partial Public Class DateTimeTextBox
		Inherits TextBox


#Region "Module Variables"

		''' <summary>
		''' Public flag that TextBox_KeyUp resets to False on every key release.
		''' </summary>
		Public forNavigation As Boolean
    #Region " Localizable "
	''' <summary>
	''' Value holder with an Integer String1 plus two colours, a size and two flags; StringField
	''' below has the same layout with a String String1.
	''' </summary>
	Private Structure Field
		Dim String1 As Integer
		Dim String6 As Color
		Dim String7 As Color
		Dim String8 As Boolean
		Dim String0 As Integer
		Dim String3 As Integer
		Dim String9 As Boolean
        Sub New(ByVal String1 As Integer)
            Me.String1 = String1
        End Sub
    End Structure

	Private Structure StringField
		Dim String1 As String
		Dim String6 As Color
		Dim String7 As Color
		Dim String8 As Boolean
		Dim String0 As Integer
		Dim String3 As Integer
		Dim String9 As Boolean
        Sub New(ByVal String1 As String)
            Me.String1 = String1
        End Sub
    End Structure
#End Region

    Private m_field1 As Field
    Private m_field2 As Field
    Private txtLast As String

#End Region

    ''' <summary>
    ''' Backing store for Stencil; left unset it holds 0, which is Stencils.MMDDYYYY.
    ''' </summary>
    Private _stencil As Stencils
    Public Property Stencil() As Stencils
        Get
            Return _stencil
        End Get
        Set(ByVal Value As Stencils)
            _stencil = Value
        End Set
    End Property

    ''' <summary>
    ''' On the first key press, an empty or Nothing value is replaced by "/" for date stencils or
    ''' ":" for time stencils (see OnKeyPress).
    ''' </summary>
    Private _DelimiterChar As String
    Public Property DelimiterChar() As String
        Get
            Return _DelimiterChar
        End Get
        Set(ByVal Value As String)
            _DelimiterChar = Value
        End Set
    End Property

    Private _DefaultValue As Object
    Public Property DefaultValue() As Object
        Get
            Return _DefaultValue
        End Get
        Set(ByVal Value As Object)
            _DefaultValue = Value
        End Set
    End Property

    ''' <summary>
    ''' When False, ErrStatus clears the tooltip instead of showing a message.
    ''' </summary>
    Private _ErrMessageVisible As Boolean
    Public Property ErrMessageVisible() As Boolean
        Get
            Return _ErrMessageVisible
        End Get
        Set(ByVal Value As Boolean)
            _ErrMessageVisible = Value
        End Set
    End Property

    ''' <summary>
    ''' The error strings below replace the built-in message of the matching check when they are not
    ''' empty; the seconds check reuses ErrMessageMaxMinutes.
    ''' </summary>
    Public ErrMessageNumericOnly As String
    Public ErrMessageMaxMonths As String
    Public ErrMessageMaxMinutes As String
    Public ErrMessageMaxHours As String
    Public ErrMessageRightDay As String
    Public ErrMessageYearsStart As String

    ''' <summary>
    ''' When True, OnLostFocus also restores the previous text if the box has been emptied; when
    ''' False, an empty box is kept.
    ''' </summary>
    Private _notEmptyOnly As Boolean
    Public Property notEmptyOnly() As Boolean
        Get
            Return _notEmptyOnly
        End Get
        Set(ByVal Value As Boolean)
            _notEmptyOnly = Value
        End Set
    End Property

    Private _ProblemColor As Color
    Public Property ProblemColor() As Color
        Get
            Return _ProblemColor
        End Get
        Set(ByVal Value As Color)
            _ProblemColor = Value
        End Set
    End Property

    'sets the expected text length for the current stencil
    Private Sub DateTimeTextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Enter
        Try

            If Me.Stencil = Stencils.DDMMYYYY OrElse _
                Me.Stencil = Stencils.MMDDYYYY OrElse _
                Me.Stencil = Stencils.YYYYMMDD Then

                ' Dates with a four-digit year, e.g. "31/12/2024", are 10 characters. The Else
                ' gives 8 for "dd/mm/yy" and, for the moment, for time stencils, which the block
                ' below sets again.
                maxLen = 10

            Else

                maxLen = 8

            End If

            If Me.Stencil = Stencils.HHMM12 OrElse _
                Me.Stencil = Stencils.HHMMSS12 Then

                ' A Parent that is not a DateTimeBox makes this cast throw, and the empty Catch
                ' then ends the handler, so the time lengths below are not applied and maxLen
                ' stays 8.
                With CType(Me.Parent, DateTimeBox)
                    .AMPM.Visible = True
                End With

            End If

            If Stencil = Stencils.HHMMSS24 OrElse _
                Stencil = Stencils.HHMMSS12 Then

                ' "hh:mm:ss" is 8 characters and "hh:mm" is 5.
                maxLen = 8

            ElseIf Stencil = Stencils.HHMM24 OrElse _
                Stencil = Stencils.HHMM12 Then

                maxLen = 5

            End If

        Catch ex As Exception

		End Try

    End Sub

    ''' <summary>
    ''' The text as it was when focus arrived; OnLostFocus writes it back to undo an incomplete or
    ''' invalid entry.
    ''' </summary>
    Private txtWas As String

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        txtWas = Me.Text
        MyBase.OnGotFocus(e)
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        Try

            ' AndAlso binds tighter than OrElse, so any partial text is undone, while an empty box
            ' is undone only when notEmptyOnly is set. For example, HHMM24 with "12:" (3 < 5) goes
            ' back to txtWas. An empty box that gets past this test makes the Substring calls
            ' below throw, and the general Catch leaves it empty.
            If Me.Text.Length < maxLen AndAlso _
                (Me.Text.Length > 0 OrElse notEmptyOnly AndAlso Me.Text.Length = 0) Then
                Me.Text = txtWas

                ' Exit Sub still goes through Finally, so the base handler runs here and on every
                ' other early exit below.
                Exit Sub

            End If
            'check time
            If Stencil = Stencils.HHMM12 OrElse Stencil = Stencils.HHMM24 OrElse _
                Stencil = Stencils.HHMMSS12 OrElse Stencil = Stencils.HHMMSS24 Then

                ' Hours sit at positions 0-1. The limit is 12 for 12-hour stencils and 23
                ' otherwise; the limit itself passes.
                If CInt(Me.Text.Substring(0, 2)) > CInt(IIf(Stencil = Stencils.HHMM12 OrElse _
                    Stencil = Stencils.HHMMSS12, 12, 23)) Then

                    Me.Text = txtWas
                    Exit Sub

                ElseIf CInt(Me.Text.Substring(3, 2)) > 59 Then

                    ' Minutes sit at positions 3-4; e.g. "10:75" is undone.
                    Me.Text = txtWas
                    Exit Sub

                End If

            End If

            If Stencil = Stencils.HHMMSS24 OrElse Stencil = Stencils.HHMMSS12 Then

                ' Seconds sit at positions 6-7, after the second delimiter.
                If CInt(Me.Text.Substring(6, 2)) > 59 Then

                    Me.Text = txtWas
                    Exit Sub

                End If


            End If

            'check monthday if it is right
            If Stencil = Stencils.DDMMYY OrElse Stencil = Stencils.DDMMYYYY OrElse _
                Stencil = Stencils.MMDDYY OrElse Stencil = Stencils.MMDDYYYY OrElse _
                Stencil = Stencils.YYYYMMDD Then

                ' Each layout keeps the month in a different place: positions 0-1 for MM/DD, 3-4
                ' for DD/MM and 5-6 for YYYY/MM/DD. For example, DDMMYYYY "31/13/2024" reads 13
                ' and is undone.
                If Stencil = Stencils.MMDDYY OrElse Stencil = Stencils.MMDDYYYY Then

                    If CInt(Me.Text.Substring(0, 2)) > 12 Then

                        Me.Text = txtWas
                        Exit Sub

                    End If

                ElseIf Stencil = Stencils.DDMMYY OrElse Stencil = Stencils.DDMMYYYY Then

                    If CInt(Me.Text.Substring(3, 2)) > 12 Then

                        Me.Text = txtWas
                        Exit Sub

                    End If

                ElseIf Stencil = Stencils.YYYYMMDD Then

                    If CInt(Me.Text.Substring(5, 2)) > 12 Then

                        Me.Text = txtWas
                        Exit Sub

                    End If

                End If

                'day                
                Dim mon, day, yr As Integer

                If Stencil = Stencils.MMDDYY OrElse Stencil = Stencils.MMDDYYYY Then

                    mon = CInt(Me.Text.Substring(0, 2))
                    day = CInt(Me.Text.Substring(3, 2))
                    ' The year is everything from position 6, so it has two digits for the YY
                    ' stencils and four for the YYYY ones; ValidMonthDay widens two-digit years
                    ' itself.
                    yr = CInt(Me.Text.Substring(6))

                ElseIf Stencil = Stencils.DDMMYY OrElse Stencil = Stencils.DDMMYYYY Then

                    mon = CInt(Me.Text.Substring(3, 2))
                    day = CInt(Me.Text.Substring(0, 2))
                    yr = CInt(Me.Text.Substring(6))

                ElseIf Stencil = Stencils.YYYYMMDD Then

                    mon = CInt(Me.Text.Substring(5, 2))
                    day = CInt(Me.Text.Substring(8, 2))
                    yr = CInt(Me.Text.Substring(0, 4))

                End If

                ' Month 0 also fails here, because ValidMonthDay accepts only months 1 to 12. For
                ' example, DDMMYYYY "31/04/2024" gives mon 4 and day 31, and is undone.
                If Not ValidMonthDay(mon, day, yr) Then

                    Me.Text = txtWas
                    Exit Sub

                End If

            End If

        Catch ep As InvalidCastException
            ' A full-length text with other characters than digits, as pasted.
            Me.Text = txtWas
        Catch ep As Exception

        Finally
            ' Runs after any restore above, so the base LostFocus handling sees the final text.
            MyBase.OnLostFocus(e)
        End Try

    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Runs the full-entry check before the base call raises KeyUp for other handlers.
        Me.TextBox_KeyUp(Me, e)
        MyBase.OnKeyUp(e)
    End Sub

    ''' <summary>
    ''' Length of a complete entry, set by the Enter handler. Until Enter has run it is 0, and
    ''' CheckDigitsAndDelimiters then refuses every key except Backspace.
    ''' </summary>
    Private maxLen As Integer

    'completes delimiters and validates the entered value
    Private Sub TextBox_KeyUp(ByVal sender As Object, ByVal e As EventArgs)
        forNavigation = False

        Try

            ' Nothing is checked until the text reaches maxLen, and a tooltip left from an earlier
            ' check is cleared first. Problems found here only set a tooltip; the text itself is
            ' undone later by OnLostFocus.
            If Me.Text.Length = maxLen Then
                tt.SetToolTip(Me, "")

                'time
                If Stencil = Stencils.HHMM12 OrElse Stencil = Stencils.HHMM24 OrElse _
                    Stencil = Stencils.HHMMSS12 OrElse Stencil = Stencils.HHMMSS24 Then

                    ' This overwrites rather than inserts: the character at position 2 is replaced
                    ' by the delimiter and the length stays at maxLen, e.g. "12x45" becomes
                    ' "12:45".
                    If Me.Text.Substring(2, 1) <> DelimiterChar Then

                        Me.Text = Me.Text.Substring(0, 2) & DelimiterChar & _
                            Me.Text.Substring(3)
                    End If

                End If

                If Stencil = Stencils.HHMMSS12 OrElse Stencil = Stencils.HHMMSS24 Then

                    If Me.Text.Substring(5, 1) <> DelimiterChar Then

                        Me.Text = Me.Text.Substring(0, 5) & DelimiterChar & _
                            Me.Text.Substring(6)

                    End If

                End If

                If Stencil = Stencils.HHMM12 OrElse Stencil = Stencils.HHMM24 OrElse _
                    Stencil = Stencils.HHMMSS12 OrElse Stencil = Stencils.HHMMSS24 Then

                    ' The hour, minute and second checks do not stop one another, so when several
                    ' fail, the tooltip keeps the text of the last ErrStatus call.
                    If CInt(Me.Text.Substring(0, 2)) > _
                        CInt(IIf(Stencil = Stencils.HHMM12 OrElse _
                        Stencil = Stencils.HHMMSS12, 12, 23)) Then

                        ErrStatus( _
                            IIf(ErrMessageMaxHours = "", "Not more than " & _
                            IIf(Stencil = Stencils.HHMM12 OrElse _
                            Stencil = Stencils.HHMMSS12, "12", "23") & "!", ErrMessageMaxHours))

                    End If

                    If CInt(Me.Text.Substring(3, 2)) > 59 Then

                        ErrStatus(IIf(ErrMessageMaxMinutes = "", "Not more than 59 minutes!", ErrMessageMaxMinutes))

                    End If

                End If

                If Stencil = Stencils.HHMMSS24 OrElse Stencil = Stencils.HHMMSS12 Then

                    If CInt(Me.Text.Substring(6, 2)) > 59 Then

                        ErrStatus(IIf(ErrMessageMaxMinutes = "", "Not more than 59 seconds!", ErrMessageMaxMinutes))

                    End If

                End If

                'monthday
                If Stencil = Stencils.DDMMYY OrElse Stencil = Stencils.DDMMYYYY OrElse _
                    Stencil = Stencils.MMDDYY OrElse Stencil = Stencils.MMDDYYYY OrElse _
                    Stencil = Stencils.YYYYMMDD Then

                    'delimiter
                    If Stencil = Stencils.DDMMYY OrElse Stencil = Stencils.DDMMYYYY OrElse _
                        Stencil = Stencils.MMDDYY OrElse Stencil = Stencils.MMDDYYYY Then

                        ' The same overwrite as for times: the MM/DD and DD/MM layouts have
                        ' delimiters at 2 and 5, and YYYY/MM/DD has them at 4 and 7.
                        If Me.Text.Substring(2, 1) <> DelimiterChar Then
                            Me.Text = Me.Text.Substring(0, 2) & DelimiterChar & _
                                Me.Text.Substring(3)
                        End If

                    ElseIf Stencil = Stencils.YYYYMMDD Then

                        If Me.Text.Substring(4, 1) <> DelimiterChar Then
                            Me.Text = Me.Text.Substring(0, 4) & DelimiterChar & _
                                Me.Text.Substring(5)
                        End If

                    End If

                    If Stencil = Stencils.DDMMYY OrElse Stencil = Stencils.DDMMYYYY OrElse _
                        Stencil = Stencils.MMDDYY OrElse Stencil = Stencils.MMDDYYYY Then

                        If Me.Text.Substring(5, 1) <> DelimiterChar Then
                            Me.Text = Me.Text.Substring(0, 5) & DelimiterChar & _
                                Me.Text.Substring(6)
                        End If

                    ElseIf Stencil = Stencils.YYYYMMDD Then

                        If Me.Text.Substring(7, 1) <> DelimiterChar Then
                            Me.Text = Me.Text.Substring(0, 7) & DelimiterChar & _
                                Me.Text.Substring(8)
                        End If

                    End If

                    'check month
                    If Stencil = Stencils.MMDDYY OrElse Stencil = Stencils.MMDDYYYY Then

                        If CInt(Me.Text.Substring(0, 2)) > 12 Then

                            ErrStatus( _
                                IIf(ErrMessageMaxMonths = "", "Not more than 12!", ErrMessageMaxMonths))

                            ' Leaving here skips the day check, so a bad month shows only the
                            ' month message.
                            Exit Sub

                        End If

                    ElseIf Stencil = Stencils.DDMMYY OrElse Stencil = Stencils.DDMMYYYY Then

                        If CInt(Me.Text.Substring(3, 2)) > 12 Then

                            ErrStatus( _
                                IIf(ErrMessageMaxMonths = "", "Not more than 12!", ErrMessageMaxMonths))

                            Exit Sub

                        End If

                    ElseIf Stencil = Stencils.YYYYMMDD Then

                        If CInt(Me.Text.Substring(5, 2)) > 12 Then

                            ErrStatus( _
                                IIf(ErrMessageMaxMonths = "", "Not more than 12!", ErrMessageMaxMonths))

                            Exit Sub

                        End If

                    End If

                    'day                
                    Dim mon, day, yr As Integer

                    If Stencil = Stencils.MMDDYY OrElse Stencil = Stencils.MMDDYYYY Then

                        mon = CInt(Me.Text.Substring(0, 2))
                        day = CInt(Me.Text.Substring(3, 2))
                        yr = CInt(Me.Text.Substring(6))

                    ElseIf Stencil = Stencils.DDMMYY OrElse Stencil = Stencils.DDMMYYYY Then

                        mon = CInt(Me.Text.Substring(3, 2))
                        day = CInt(Me.Text.Substring(0, 2))
                        yr = CInt(Me.Text.Substring(6))

                    ElseIf Stencil = Stencils.YYYYMMDD Then

                        mon = CInt(Me.Text.Substring(5, 2))
                        day = CInt(Me.Text.Substring(8, 2))
                        yr = CInt(Me.Text.Substring(0, 4))

                    End If

                    If Not ValidMonthDay(mon, day, yr) Then

                        ' A custom message, if set, replaces the whole text, including the day
                        ' number.
                        ErrStatus( _
                            IIf(ErrMessageRightDay = "", "Make sure this month has that day: " & _
                            CStr(day) & "!", ErrMessageRightDay))

                        Exit Sub

                    End If

                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

#Region " ToolTip "

    Private tt As ToolTip
    ''' <summary>
    ''' tt is Nothing until this runs. Before that, tooltip calls throw, and the Catch blocks in the
    ''' key handlers drop the rest of their checks.
    ''' </summary>
    Private Sub SetupToolTip()
        components = New System.ComponentModel.Container
        tt = New ToolTip(components)

        Me.ResumeLayout()
    End Sub

#End Region


    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        ' The base handler runs first, so KeyPress subscribers see the key before this filter sets
        ' e.Handled.
        MyBase.OnKeyPress(e)
        Try

            If Stencil = Stencils.DDMMYY OrElse Stencil = Stencils.DDMMYYYY OrElse _
               Stencil = Stencils.MMDDYY OrElse Stencil = Stencils.MMDDYYYY OrElse _
               Stencil = Stencils.YYYYMMDD Then

                ' In Visual Basic string comparison, Nothing also equals "", so an unset delimiter
                ' gets this default too.
                If DelimiterChar = "" Then
                    DelimiterChar = "/"
                End If

                If Stencil = Stencils.YYYYMMDD Then
                    CheckForMonthsYears(e)
                Else
                    CheckEnteredValue(e)
                End If

            End If
            If Stencil = Stencils.HHMM12 OrElse Stencil = Stencils.HHMM24 OrElse _
                Stencil = Stencils.HHMMSS12 OrElse Stencil = Stencils.HHMMSS24 Then

                If DelimiterChar = "" Then
                    DelimiterChar = ":"
                End If

                CheckEnteredTimeValue(e)

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Per-key check of the MM/DD and DD/MM stencils: delimiters after the day and the month.
    ''' </summary>
    Private Sub CheckEnteredValue(ByVal e As KeyPressEventArgs)
        CheckDigitsAndDelimiters(e, 2, 5)
    End Sub

    ''' <summary>
    ''' Per-key check of the YYYYMMDD stencil: delimiters after the year and the month.
    ''' </summary>
    Private Sub CheckForMonthsYears(ByVal e As KeyPressEventArgs)
        CheckDigitsAndDelimiters(e, 4, 7)
    End Sub

    ''' <summary>
    ''' Per-key check of the time stencils: delimiters after the hours and the minutes.
    ''' </summary>
    Private Sub CheckEnteredTimeValue(ByVal e As KeyPressEventArgs)
        CheckDigitsAndDelimiters(e, 2, 5)
    End Sub

    ''' <summary>
    ''' Backspace passes. A digit goes in while the text is shorter than maxLen; typed at the end
    ''' on a delimiter position (pos1 or pos2), the delimiter is added before it. The delimiter
    ''' itself is taken only on those positions. Every other key is refused with a warning.
    ''' </summary>
    Private Sub CheckDigitsAndDelimiters(ByVal e As KeyPressEventArgs, ByVal pos1 As Integer, ByVal pos2 As Integer)
        If e.KeyChar = ChrW(Keys.Back) Then Exit Sub
        Dim pos As Integer = Me.SelectionStart
        ' A full box refuses every key except Backspace unless a selection will be replaced. With
        ' maxLen 10, ten characters and two of them selected, 10 - 2 = 8 lets the key through.
        If Me.TextLength - Me.SelectionLength >= maxLen Then
            e.Handled = True
        ElseIf Char.IsDigit(e.KeyChar) Then
            ' For example, DDMMYYYY with "12" and the caret at the end (pos 2 = pos1): "/" is
            ' appended first and the typed digit lands after it, giving "12/3". A digit typed
            ' inside the text at a delimiter position gets no delimiter.
            If (pos = pos1 OrElse pos = pos2) AndAlso pos = Me.TextLength Then Me.AppendText(DelimiterChar)
        ElseIf Not (e.KeyChar = DelimiterChar AndAlso (pos = pos1 OrElse pos = pos2)) Then
            ' Every other character is refused, including control characters other than Backspace.
            e.Handled = True
            ErrStatus(IIf(ErrMessageNumericOnly = "", "Only digits and " & DelimiterChar & "!", ErrMessageNumericOnly))
        End If
    End Sub

	''' <summary>
	''' Packs the given text together with the box's current back and fore colours, width and height
	''' into a StringField, with String8 and String9 both True.
	''' </summary>
	Private Function dt(ByVal String1 As String) As StringField
		Dim x As New StringField(String1)
		With x
			.String1 = String1
			.String6 = MyBase.BackColor
			.String7 = MyBase.ForeColor
			.String8 = True
			.String0 = MyBase.Width
			.String3 = MyBase.Height
			.String9 = True
		End With
		Return x
	End Function

    ''' <summary>
    ''' Returns False for day 0 and for any month outside 1 to 12; otherwise it checks the day
    ''' against that month's length. yr defaults to -1, meaning the current year.
    ''' </summary>
    Public Function ValidMonthDay(ByVal mon As Integer, ByVal day As Integer, _
        Optional ByVal yr As Integer = -1) As Boolean

        Try

            If day = 0 Then
                Return False
            End If
            Select Case mon
                'Jan, Mar, May, July, Aug, Oct, Dec have a max of 31
                Case 1, 3, 5, 7, 8, 10, 12
                    If day > 31 Then
                        Return False
                    End If

                    'Feb
                Case 2
                    'Leap year: divisible by 4 but not by 100, unless divisible by 400
                    If yr < 100 Then
                        ' Years below 100 are widened: -1 becomes the current year, 30-99 become
                        ' 19xx and 0-29 become 20xx. For example, 24 gives "20" & "24", which
                        ' converts back to 2024, and 45 gives 1945.
                        If yr = -1 Then
                            yr = Date.Now.Year
                        Else
                            yr = IIf(yr > 29, "19", "20") & Format(yr, "00")
                        End If

                    End If

                    ' CInt(x) - x = 0 holds only when x is whole, so this is the divisibility
                    ' test: 2024 gives 29, 1900 (divisible by 100 but not by 400) gives 28, and
                    ' 2000 (divisible by 400) gives 29.
                    Dim fl As Integer = IIf(CInt(yr / 4) - yr / 4 = 0 And _
                        (CInt(yr / 100) - yr / 100 <> 0 Or _
                        CInt(yr / 400) - yr / 400 = 0), 29, 28)
                    If day > fl Then Return False

                    'Apr, Jun, Sep, Nov have a max of 30
                Case 4, 6, 9, 11
                    If day > 30 Then
                        Return False
                    End If

                Case Else
                    Return False
            End Select
            Return True

        Catch ex As Exception

            ' Any exception during the check counts as a valid date.
            Return True

        End Try

    End Function

    ''' <summary>
    ''' Shows capt as the tooltip and moves the mouse pointer onto the box, 1 pixel in from the left
    ''' and half way down, converted to screen coordinates. When messages are off, it clears the
    ''' tooltip so an earlier message does not stay.
    ''' </summary>
    Private Sub ErrStatus(ByVal capt As String)

        If _ErrMessageVisible Then
            tt.SetToolTip(Me, capt)
            System.Windows.Forms.Cursor.Position = _
                Me.PointToScreen(New Point(1, Me.Height / 2))
        Else
            tt.SetToolTip(Me, "")

        End If

    End Sub

    ''' <summary>
    ''' The digit layouts the box accepts. The 24 and 12 suffixes set the hour limit (23 or 12), and
    ''' the 12-hour stencils also show the parent's AMPM control.
    ''' </summary>
    Public Enum Stencils As Integer
        MMDDYYYY = 0
        MMDDYY = 1
        DDMMYYYY = 2
        DDMMYY = 3
        YYYYMMDD = 4
        HHMMSS24 = 5
        HHMMSS12 = 6
        HHMM24 = 7
        HHMM12 = 8
    End Enum

End Class
End Namespace

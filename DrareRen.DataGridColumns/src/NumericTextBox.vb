' Restricts a text box to numeric input through its key and focus handlers. OnKeyPress filters
' each typed character: digits, one leading minus, and one delimiter. It refuses delimiters in
' integer-only mode, minus signs in positive-only mode, and fraction digits beyond DecimalLength.
' OnKeyUp checks the resulting value against MinValue and MaxValue, rolling an over-maximum entry
' back to TextSaveKey, the text saved before the key. OnLostFocus restores TextSave, the text
' saved on focus, or trims extra fraction digits. Every refusal with a message goes through
' ComputeError, and a zero MinValue, MaxValue or DecimalLength turns that check off.
Namespace DrareRen.DataGridColumns
Public Class NumericTextBox
    ''' <summary>
    ''' Custom messages for ComputeError; when one is empty, its check falls back to a built-in
    ''' text.
    ''' </summary>
    Public ErrMessageNumericOnly As String
    Public ErrMessageDigits As String
    Public ErrMessageMinValue As String
    Public ErrMessageMaxValue As String
    Public ErrMessageIntegerOnly As String
    Public ErrMessagePositiveOnly As String
    ''' <summary>
    ''' The decimal separator; OnKeyPress sets it to "." if it is still empty, and the range checks
    ''' replace it by "." before calling CDbl.
    ''' </summary>
    Property DelimiterChar() As String
        Get
            Return Me.DelimiterChars
        End Get
        Set(ByVal Value As String)
            Me.DelimiterChars = Value
        End Set
    End Property
    Property IntegerOnly() As Boolean
        Get
            Return Me.IntegerOnlys
        End Get
        Set(ByVal Value As Boolean)
            Me.IntegerOnlys = Value
        End Set
    End Property
    Property PositiveOnly() As Boolean
        Get
            Return Me.PositiveOnlys
        End Get
        Set(ByVal Value As Boolean)
            Me.PositiveOnlys = Value
        End Set
    End Property
    Property notEmptyOnly() As Boolean
        Get
            Return Me.notEmptyOnlys
        End Get
        Set(ByVal Value As Boolean)
            Me.notEmptyOnlys = Value
        End Set
    End Property
    Property ProblemColor() As System.Drawing.Color
        Get
            Return Me.ProblemColors
        End Get
        Set(ByVal Value As System.Drawing.Color)
            Me.ProblemColors = Value
        End Set
    End Property
    Property DefaultValue() As Double
        Get
            Return Me.DefaultValues
        End Get
        Set(ByVal Value As Double)
            Me.DefaultValues = Value
        End Set
    End Property
    ''' <summary>
    ''' Zero means no upper bound in every check that uses it.
    ''' </summary>
    Property MaxValue() As Double
        Get
            Return Me.MaxValues
        End Get
        Set(ByVal Value As Double)
            Me.MaxValues = Value
        End Set
    End Property
    ''' <summary>
    ''' Zero means no lower bound in every check that uses it.
    ''' </summary>
    Property MinValue() As Double
        Get
            Return Me.MinValues
        End Get
        Set(ByVal Value As Double)
            Me.MinValues = Value
        End Set
    End Property

    ''' <summary>
    ''' Maximum number of digits after the delimiter; zero means no limit.
    ''' </summary>
    Property DecimalLength() As Integer
        Get
            Return Me.DecimalLengths
        End Get
        Set(ByVal Value As Integer)
            Me.DecimalLengths = Value
        End Set
    End Property
    ''' <summary>
    ''' When False, ComputeError clears the tooltip instead of showing the message.
    ''' </summary>
    Property ErrMessageVisible() As Boolean
        Get
            Return Me.ErrMessageVisibles
        End Get
        Set(ByVal Value As Boolean)
            Me.ErrMessageVisibles = Value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the text from entry so OnLostFocus can put it back.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        TextSave = Me.Text
        MyBase.OnGotFocus(e)
    End Sub
    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        Try
            ' If the text can't be converted, for example when it is empty or only "-", CDbl
            ' throws and the empty Catch leaves the text as typed. With MinValue 10, leaving "5"
            ' restores the saved text.
            If Me.MinValues <> 0 AndAlso CDbl(IIf(DelimiterChars = ".", Me.Text, Replace(Me.Text, DelimiterChars, "."))) < Me.MinValues Then
                Me.Text = TextSave
            ElseIf Me.MaxValues <> 0 AndAlso CDbl(IIf(DelimiterChars = ".", Me.Text, Replace(Me.Text, DelimiterChars, "."))) > Me.MaxValues Then
                Me.Text = TextSave
            Else
                If Me.DecimalLength <> 0 Then
                    Dim delimiterAt As Integer
                    ' Before the first key press sets it, the delimiter is the "." that it
                    ' defaults to.
                    delimiterAt = InStr(Me.Text, IIf(DelimiterChars = "", ".", DelimiterChars))
                    If delimiterAt > 0 Then
                        If Me.Text.Length - delimiterAt > Me.DecimalLength Then
                            ' InStr is 1-based, so this keeps the delimiter plus DecimalLength
                            ' digits: "12.3456" with 2 gives delimiterAt = 3 and "12.34".
                            Me.Text = Me.Text.Substring(0, delimiterAt + Me.DecimalLength)
                            ' Skips the notEmptyOnly test, while Finally still calls the base
                            ' handler.
                            Exit Sub
                        End If
                    End If
                End If
                ' With notEmptyOnly, a zero value such as "0" or "0.00" restores the text saved on
                ' focus.
                If Me.notEmptyOnlys AndAlso CDbl(Me.Text) = 0 Then
                    Me.Text = TextSave
                End If
            End If
        Catch ex As Exception
        Finally
            MyBase.OnLostFocus(e)
        End Try
    End Sub


    Protected Overrides Sub OnKeyUp(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Runs after the key has already changed the text, so the range checks see the new value.
        NumericTextBox_KeyUp(Me, e)
        MyBase.OnKeyUp(e)

    End Sub

    Private Sub NumericTextBox_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The length test holds back the minimum warning until the text is as long as the
            ' minimum's string form. With MinValue 100, "5" and "99" raise nothing, while "050"
            ' warns; the text itself is never reverted here.
            If Me.MinValues <> 0 AndAlso (CDbl(IIf(DelimiterChars = ".", Me.Text, Replace(Me.Text, DelimiterChars, "."))) < Me.MinValues And Len(Me.Text) >= Len(CStr(Me.MinValues))) Then
                ComputeError(IIf(Me.ErrMessageMinValue = "", ".: Minimal value =  " & Me.MinValues, Me.ErrMessageMinValue))
            End If
            If Me.MaxValues <> 0 AndAlso CDbl(IIf(DelimiterChars = ".", Me.Text, Replace(Me.Text, DelimiterChars, "."))) > Me.MaxValues Then
                ' TextSaveKey was captured in OnKeyPress before this key's character was added.
                Me.Text = TextSaveKey
                ComputeError(IIf(Me.ErrMessageMaxValue = "", ".: Maximal value =  " & Me.MaxValues, Me.ErrMessageMaxValue))
            End If
        Catch ex As Exception
        End Try
        forNavigation = False
    End Sub
    Private Structure CharData
        Public Value As Integer
        Public Color1 As System.Drawing.Color
        Public Color2 As System.Drawing.Color
        Public Flag1 As Boolean
        Public Index1 As Integer
        Public Index2 As Integer
        Public Flag2 As Boolean
        Public Sub New(ByVal value As Integer)
            Me.Value = value
        End Sub
    End Structure
    ''' <summary>
    ''' Both are recomputed on each key press: the digits after the delimiter, and the delimiter's
    ''' 1-based index, which is 0 when there is none.
    ''' </summary>
    Dim FractionLength As CharData
    Dim DelimiterPosition As CharData
    Public forNavigation As Boolean

    ''' <summary>
    ''' TextSave is taken on focus; TextSaveKey is taken before each key press, but only when a
    ''' bound is set.
    ''' </summary>
    Dim TextSave As String
    Dim TextSaveKey As String
    Dim IntegerOnlys As Boolean
    Dim PositiveOnlys As Boolean
    Dim notEmptyOnlys As Boolean
    Dim DelimiterChars As String
    Dim ProblemColors As System.Drawing.Color
    Dim DefaultValues As Double
    Dim MaxValues As Double
    Dim MinValues As Double
    Dim DecimalLengths As Integer
    Dim ErrMessageVisibles As Boolean

    Private Sub ShowToolTip(ByVal obj As Object, ByVal Args As EventArgs)
        ' Clears the tooltip, as OnKeyPress does at the start of each key.
        ToolTip1.SetToolTip(Me, "")                     ' Изменение уведомления
    End Sub
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' The base handler runs first, and the checks below then decide e.Handled.
        MyBase.OnKeyPress(e)
        Try
            ToolTip1.SetToolTip(Me, "")                     ' Изменение уведомления
            ' Backspace always passes, ahead of every other check.
            If e.KeyChar = ChrW(Keys.Back) Then e.Handled = False : Exit Sub
            If DelimiterChars = "" Then DelimiterChars = "." ' Инициализация  разделителя целой и дробной части 
            FractionLength.Value = 0                        'Обнуление  длины дробной части
            DelimiterPosition.Value = -1                       'Обновление  переменной, содержащей индекс разделителя целой и дробной части 
            Try
                ' Counts the digits after the last delimiter left of the caret. For "12.34" with
                ' the caret at 5, 5 - 2 - 1 = 2. The 1-based InStr is the caret position right
                ' after the delimiter.
                FractionLength.Value = Me.TextLength - Mid(Me.Text, 1, Me.SelectionStart).LastIndexOf(DelimiterChars) - 1
                DelimiterPosition.Value = InStr(Me.Text, DelimiterChars)
            Catch Exp As Exception
                ' If computing these throws, DelimiterPosition becomes 0, so the fraction limit
                ' below can't block the key.
                FractionLength.Value = -1
                DelimiterPosition.Value = 0
            End Try

            ' The delimiter is refused in integer-only mode.
            If Me.IntegerOnlys = True And e.KeyChar = DelimiterChars Then ' если выбрана опция "только целое" 
                e.Handled = True                 ' Текущий символ не брать
                ComputeError(IIf(ErrMessageIntegerOnly = "", "Для ввода значений допустимо использование только целых чисел.", ErrMessageIntegerOnly))
                Exit Sub
            End If
            If Me.PositiveOnlys = True And e.KeyChar = "-" Then  ' если выбрана опция  "только положительные значения"
                e.Handled = True                 ' Текущий символ не брать 
                ComputeError(IIf(ErrMessagePositiveOnly = "", "Для ввода значений допустимо использование только положительных чисел.", ErrMessagePositiveOnly))
                Exit Sub
            End If

            ' Lets OnKeyUp roll back to the text as it was before this key.
            If Me.MinValues <> 0 Or Me.MaxValues <> 0 Then TextSaveKey = Me.Text
            If e.KeyChar <> DelimiterChars Then
                ' A further character is refused when the fraction already holds DecimalLength
                ' digits and the caret is at or right of the delimiter. With "1.25", limit 2 and
                ' the caret at 4, FractionLength is 4 - 1 - 1 = 2, so it is blocked; with the
                ' caret at 0, it passes.
                If Me.DecimalLength <> 0 And DelimiterPosition.Value > 0 Then
                    If (FractionLength.Value) >= Me.DecimalLength And Me.SelectionStart >= DelimiterPosition.Value Then
                        e.Handled = True                 ' Текущий символ не бутем брать 
                        ComputeError(IIf(ErrMessageDigits = "", "Вы достигли предела допустимой длины числа после запятой = " & CStr(Me.DecimalLength) & ".", ErrMessageDigits))
                        Exit Sub
                    End If
                End If
                ' Despite its name, it becomes True whenever the text does not already start with
                ' "-", including when the text is empty.
                Dim TextNotEmpty As Boolean = False
                Try
                    If Me.Text = "" Then
                        TextNotEmpty = True
                    ElseIf Me.Text <> "" And Not (Me.Text.Substring(0, 1) = "-") Then
                        TextNotEmpty = True
                    Else

                        TextNotEmpty = False
                    End If
                Catch Exp As Exception : TextNotEmpty = True : End Try
                ' Only digits pass, plus a "-" typed at the start when no minus is there yet: "-"
                ' before "12" gives "-12", and a second one is refused.
                If Char.IsDigit(e.KeyChar) Or (e.KeyChar = "-" And Me.SelectionStart = 0 And TextNotEmpty) Then
                    e.Handled = False
                Else
                    e.Handled = True
                    ComputeError(IIf(ErrMessageNumericOnly = "", "Допустим ввод только цифр и символа " & DelimiterChars & ".", ErrMessageNumericOnly))
                End If

            Else

                ' A delimiter is accepted only if the text has none yet.
                If InStr(Me.Text, DelimiterChars) = 0 Then
                    If DecimalLength <> 0 Then
                        ' It is refused if more than DecimalLength characters would follow it:
                        ' "12345" with limit 2 and the caret at 2 leaves 3 after it, so it is
                        ' refused.
                        If (Me.TextLength - Me.SelectionStart) > DecimalLength Then
                            e.Handled = True                 ' Текущий символ не бутем брать 
                            ComputeError(IIf(ErrMessageDigits = "", "Вы не можете вводить больше " & CStr(Me.DecimalLength) & " цифр.", ErrMessageDigits))
                            Exit Sub
                        End If
                    End If
                    e.Handled = False
                Else
                    ' A second delimiter is refused with no message.
                    e.Handled = True                 ' Текущий символ не бутем брать 
                End If
            End If
        Catch Exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the message as this box's tooltip and moves the mouse pointer onto the box, one pixel
    ''' in from its left edge at half its height. When messages are hidden, it only clears the
    ''' tooltip.
    ''' </summary>
    Private Sub ComputeError(ByVal ErrMessage As String)
        If Me.ErrMessageVisibles Then
            ToolTip1.SetToolTip(Me, ErrMessage)
            Windows.Forms.Cursor.Position = Me.PointToScreen(New Point(1, Me.Height / 2))
        Else
            ToolTip1.SetToolTip(Me, "")
        End If
    End Sub
End Class

End Namespace

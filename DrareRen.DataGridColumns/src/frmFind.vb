' A find and replace dialog that trades its state with the caller through the public
' underscore-suffixed properties. The caller sets the find and replace text, the case and
' direction flags and the screen position, then shows the form and reads Result, FindMode_ and the
' updated values after it closes. On load the controls are filled from those fields. Find, Replace
' and Replace All copy the boxes back, push the previous text into the drop-down history, and
' close the form only when the find text is non-empty.
Namespace DrareRen.DataGridColumns
Public Class frmFind

    Dim appImages As images
    ''' <summary>
    ''' Set to False at the start of each Find, Replace or Replace All click, and set to True only
    ''' when the find text is non-empty.
    ''' </summary>
    Public Result As Boolean

    Dim m_findString As String
    Dim m_findReplaceString As String
    Dim m_findTop As Integer
    Dim m_findLeft As Integer
    Dim m_f3pres As Boolean
    Dim m_findLast As Integer
    Dim m_findCase As Boolean
    Dim m_findUp As Boolean
    ''' <summary>
    ''' Reset to False whenever the typed find text differs from the stored one; nothing in this
    ''' form sets it to True.
    ''' </summary>
    Dim m_findFound As Boolean
    ''' <summary>
    ''' Find sets this to 0 and Replace All sets it to 2; Replace sets it to 1 after delegating to
    ''' Replace All.
    ''' </summary>
    Dim m_findMode As Integer
    Dim savedFindString As String
    Dim savedReplaceString As String

    Public Property FindString_() As String
        Get
            Return m_findString
        End Get
        Set(ByVal Value As String)
            m_findString = Value
        End Set
    End Property
    Public Property FindReplaceString_() As String
        Get
            Return m_findReplaceString
        End Get
        Set(ByVal Value As String)
            m_findReplaceString = Value
        End Set
    End Property
    Public Property FindTop_() As Integer
        Get
            Return m_findTop
        End Get
        Set(ByVal Value As Integer)
            m_findTop = Value
        End Set
    End Property
    Public Property FindLeft_() As Integer
        Get
            Return m_findLeft
        End Get
        Set(ByVal Value As Integer)
            m_findLeft = Value
        End Set
    End Property
    Public Property F3pres_() As Boolean
        Get
            Return m_f3pres
        End Get
        Set(ByVal Value As Boolean)
            m_f3pres = Value
        End Set
    End Property
    Public Property FindLast_() As Integer
        Get
            Return m_findLast
        End Get
        Set(ByVal Value As Integer)
            m_findLast = Value
        End Set
    End Property
    Public Property FindCase_() As Boolean
        Get
            Return m_findCase
        End Get
        Set(ByVal Value As Boolean)
            m_findCase = Value
        End Set
    End Property
    Public Property FindUp_() As Boolean
        Get
            Return m_findUp
        End Get
        Set(ByVal Value As Boolean)
            m_findUp = Value
        End Set
    End Property
    Public Property FindFound_() As Boolean
        Get
            Return m_findFound
        End Get
        Set(ByVal Value As Boolean)
            m_findFound = Value
        End Set
    End Property
    Public Property FindMode_() As Integer
        Get
            Return m_findMode
        End Get
        Set(ByVal Value As Integer)
            m_findMode = Value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        appImages = New images
    End Sub

    ''' <summary>
    ''' Keeps a previous find string in the find box's list.
    ''' </summary>
    Private Sub FindString(ByVal s As String)
        ' Only a repeat of the last saved string is skipped, so "a", "b", "a" adds "a" to the list
        ' twice.
        If s <> "" AndAlso s <> savedFindString Then cbxFind.Items.Add(s)
        savedFindString = s
    End Sub

    ''' <summary>
    ''' Keeps a previous replace string in the replace box's list.
    ''' </summary>
    Private Sub FindReplaceString(ByVal s As String)
        If s <> "" AndAlso s <> savedReplaceString Then cbxReplace.Items.Add(s)
        savedReplaceString = s
    End Sub

    Private Sub frmFind_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Passing "" makes the saved strings empty without adding a list item, so the first
            ' real string always enters the history.
            FindString("")
            FindReplaceString("")
            cbxFind.Text = m_findString
            cbxReplace.Text = m_findReplaceString
            chbMatch.Checked = m_findCase
            chbUp.Checked = m_findUp
            Me.Top = m_findTop
            Me.Left = m_findLeft
            ' When the caption equals strings.FindReplaceText, the replace box, its label and
            ' Replace All are hidden, Replace gets another image and Close moves under it. The
            ' height then ends 7 pixels below the last visible button, plus the caption and two 3D
            ' borders. For example, a button Top of 100, Height of 23, caption of 18 and border of
            ' 2 give 100+23+7+18+4 = 152.
            If Me.Text = strings.FindReplaceText Then
                Me.Height = (btnReplaceAll.Top + btnReplaceAll.Height + 7 + SystemInformation.CaptionHeight) + (SystemInformation.Border3DSize.Height * 2)
                Label2.Visible = False
                cbxReplace.Visible = False
                btnReplace.Image = appImages.StringImage(appImages.ReplGif)
                btnReplaceAll.Visible = False
                btnClose.Top = btnReplace.Top + btnReplace.Height + 7
            Else
                Me.Height = (btnClose.Top + btnClose.Height + 7 + SystemInformation.CaptionHeight) + (SystemInformation.Border3DSize.Height * 2)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceAll.Click
        Try
            ' The replace text is copied back here too, so the caller gets both strings for either
            ' replace mode.
            m_findMode = 2
            ' Change the find object by user
            If m_findString <> cbxFind.Text Then
                FindString(m_findString)                                  ' Preserv the user's current find string
                ' A changed search term clears any earlier match state held in FindFound_.
                m_findFound = False
            End If
            m_findString = cbxFind.Text
            If m_findReplaceString <> cbxReplace.Text Then
                FindReplaceString(m_findReplaceString)                    ' Preserv the user's current replace string
            End If
            m_findReplaceString = cbxReplace.Text
            m_findTop = Me.Top
            m_findLeft = Me.Left
            Result = False
            ' Empty find text leaves the dialog open with Result False. m_f3pres is still set True
            ' in both cases, because Close does not leave the method.
            If m_findString <> String.Empty Then
                Result = True
                Close()
            End If
            m_f3pres = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        ' As Replace All, but in mode 1: the caller replaces one match at a time.
        btnReplaceAll_Click(sender, e)
        ' This runs after the Replace All handler has already called Close, so FindMode_ reads 1
        ' rather than 2 afterwards.
        m_findMode = 1
    End Sub

    Public Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Try
            m_findMode = 0
            If m_findString <> cbxFind.Text Then
                FindString(m_findString)                                      ' Preserv the user's current find string
                m_findFound = False
            End If
            m_findString = cbxFind.Text
            m_findTop = Me.Top
            m_findLeft = Me.Left
            Result = False
            If m_findString <> String.Empty Then
                Result = True
                Close()
            End If
            m_f3pres = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cbxFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbxFind.KeyDown
        Try
            ' Enter in the find box always runs Find (mode 0), whichever layout the load step
            ' chose.
            If e.KeyCode = Keys.Enter Then
                btnFind.PerformClick()
            End If
            If e.KeyCode = Keys.Escape Then
                btnClose.PerformClick()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cbxReplace_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbxReplace.KeyDown
        Try
            ' Enter in the replace box runs Replace, so it yields mode 1 and not Replace All.
            If e.KeyCode = Keys.Enter Then
                btnReplace.PerformClick()
            End If
            If e.KeyCode = Keys.Escape Then
                btnClose.PerformClick()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chbMatch_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbMatch.CheckStateChanged
        ' The field follows every toggle at once, so the caller sees the last box state even when
        ' the dialog is dismissed with Close.
        m_findCase = chbMatch.Checked
    End Sub

    Private Sub chbUp_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chbUp.CheckStateChanged
        m_findUp = chbUp.Checked
    End Sub

End Class
End Namespace

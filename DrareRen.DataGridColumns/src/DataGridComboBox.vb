' Extends RSCombo into a grid-column combo box that works on the DataTable bound as its
' DataSource. Init captures that table when the control is first entered, so Init must run before
' any searching or dictionary call. While the user types, CustomTextChanged selects the first row
' whose display text starts with what lies before the caret. The hot key, through CustomKeyUp, or
' a direct call opens a modal frmDG over the table, set up from the Dictionary fields; it may copy
' master values from the parent DataGrid into child columns, then selects the returned row.
' WndProc paints its own drop-down button over the base paint, and most handlers swallow their
' exceptions.
Imports System.Drawing.Drawing2D

Namespace DrareRen.DataGridColumns

Public Class DataGridComboBox
    Inherits RSCombo

    ''' <summary>
    ''' When False, CustomTextChanged returns at once and typing does no list search.
    ''' </summary>
    Public SearchInList As Boolean
    ''' <summary>
    ''' True compares prefixes exactly; False compares them after UCase on both sides.
    ''' </summary>
    Public CaseSensitiveSearch As Boolean
    Public CallDictionary As Boolean
    ''' <summary>
    ''' Passed to the dialog; when 0, the dialog is made 15 pixels wider than the combo.
    ''' </summary>
    Public allDictionaryColumns As Integer
    ''' <summary>
    ''' Parallel to MasterFields: entry iZ names the combo-table column that receives
    ''' MasterFields(iZ) from the parent grid's current row. The list ends at the first empty entry,
    ''' and ChildFields(0) must be non-empty for the copy to run.
    ''' </summary>
    Public ChildFields As String()
    Public MasterFields As String()
    ''' <summary>
    ''' A new form is created on each dictionary call, and its ReturnRow and AutoincrementLastValue
    ''' are read after it closes.
    ''' </summary>
    Public DictionaryDataGridForm As frmDG
    ''' <summary>
    ''' Each of these DictionaryGrid fields is copied to the matching DG property of frmDG just
    ''' before the dialog is shown.
    ''' </summary>
    Public DictionaryGridColumns As GridColumnStylesCollection
    Public DictionaryGridWidth As Integer
    Public DictionaryGridHeight As Integer
    Public DictionaryGridBackgroundColor As Color
    Public DictionaryGridForeColor As Color
    Public DictionaryGridCaptionVisible As Boolean
    Public DictionaryGridCaptionText As String
    Public DictionaryGridCaptionBackColor As Color
    Public DictionaryGridCaptionFont As Font
    Public DictionaryGridCaptionForeColor As Color
    Public DictionaryGridAllowSorting As Boolean
    Public DictionaryGridBorderStyle As BorderStyle
    Public DictionaryGridColumnHeadersVisible As Boolean
    Public DictionaryGridRowHeadersVisible As Boolean
    Public DictionaryGridGridLineStyle As DataGridLineStyle
    Public DictionaryGridHeaderFont As Font
    Public DictionaryGridFont As Font
    Public DictionaryGridEnabled As Boolean
    Public DictionaryGridReadOnly As Boolean
    Public DictionaryGridSelectionBackColor As Color
    Public DictionaryGridSelectionForeColor As Color
    Public DictionaryGridParentRowsBackColor As Color
    Public DictionaryGridParentRowsForeColor As Color
    Public DictionaryGridRowsBackColor As Color
    Public DictionaryGridRowsForeColor As Color
    Public DictionaryGridGridLineColor As Color
    Public DictionaryGridColumnsHeaderBackColor As Color
    Public DictionaryGridColumnsHeaderForeColor As Color
    Public DictionaryGridAlternatingBackColor As Color
    Public DictionaryGridRowHeaderWidth As Integer
    ''' <summary>
    ''' Compared with KeyUp codes; it may include Keys.Alt, which is then matched against the Alt
    ''' state.
    ''' </summary>
    Public HotKey As Keys

    Dim bCallDictionaryClicked As Boolean

    'Update 2.5.0 for Grid as combobox
    Private Structure ComboSettings
        Dim Text As String
        Dim BackColor As Color
        Dim ForeColor As Color
        Dim DropDownForm As Boolean
        Dim Width As Integer
        Dim Height As Integer
        Dim ColumnHeadersVisible As Boolean
        Sub New(ByVal text As String)
            Me.Text = text
        End Sub
    End Structure

    Dim oComboSettings As ComboSettings

    Private mvaValue As Object

    ''' <summary>
    ''' Captured once from DataSource, and shared by the search, the dictionary dialog and the
    ''' child-field copy.
    ''' </summary>
    Private dtCombo As DataTable
    ''' <summary>
    ''' Refreshed on every Enter or GotFocus: X holds a full copy with data, Z only the schema.
    ''' </summary>
    Private dtComboX As DataTable
    Private dtComboZ As DataTable
    ''' <summary>
    ''' Guards the one-time capture, so a DataSource assigned later is not picked up by dtCombo.
    ''' </summary>
    Dim bComboBound As Boolean
    'Update 2.5.1 for DefaultCellStyle
    Dim brushDefaultBack As Brush
    Dim brushDefaultFore As Brush
    Dim brushDefaultButton As Brush
    ''' <summary>
    ''' Round-trips through the dialog, so its counter carries over from one dictionary call to the
    ''' next.
    ''' </summary>
    Public AutoincrementLastValue As Long

    ' Data member describing the color used for the button.
    Private m_clrColor As Color
    ''' <summary>
    ''' FixedSingle turns off the custom button painting in WndProc.
    ''' </summary>
    Private m_enmBorderStyle As BorderStyle

    'SearchByFirst
    Private Structure SearchIndex
        Dim Position As Integer
        Dim BackColor As Color
        Dim ForeColor As Color
        Dim DropDownForm As Boolean
        Dim Width As Integer
        Dim Height As Integer
        Dim ColumnHeadersVisible As Boolean
        Sub New(ByVal position As Integer)
            Me.Position = position
        End Sub
    End Structure
    ''' <summary>
    ''' Its Position is reused as the loop counter by both row searches, and after a match it holds
    ''' the matched row index.
    ''' </summary>
    Dim SearchStringIndex As SearchIndex
    Dim bSearchByFirst As Boolean
    'Update
    Dim dgCall As DataGrid
    Dim ds As DataSet
    Dim dtBuff As DataTable
    Dim drRow As DataRow
    ' Data members used for the border.
    Private gp As GraphicsPath
    Private ptfDownLeft As PointF
    Private ptfDownRight As PointF
    Private rectButton As Rectangle

    ''' <summary>
    ''' The setter builds the brush that fills the button and invalidates, so the new colour shows
    ''' on the next paint.
    ''' </summary>
    Public Property ButtonColor() As Color
        Set(ByVal Value As Color)
            m_clrColor = Value
            brushDefaultButton = New SolidBrush(Me.ButtonColor)
            Me.Invalidate()
        End Set
        Get
            Return m_clrColor
        End Get
    End Property

    Public Property BorderStyle() As BorderStyle
        Set(ByVal Value As BorderStyle)
            ' No Invalidate here, so the change only shows when the control next repaints.
            m_enmBorderStyle = Value
        End Set
        Get
            Return m_enmBorderStyle
        End Get
    End Property

    ''' <summary>
    ''' Handles both Enter and GotFocus. The DataSource must be a DataTable, and the copy and clone
    ''' are rebuilt each time from the first captured table.
    ''' </summary>
    Private Sub Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, Me.GotFocus
        'Update 2.4.0
        'Updatey
        Dim cbData As System.Windows.Forms.ComboBox
        cbData = sender

        If Not bComboBound Then
            bComboBound = True
            dtCombo = cbData.DataSource
        End If
        dtComboX = dtCombo.Copy
        dtComboZ = dtCombo.Clone
    End Sub

    Private Sub CustomTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        'Update 2.4.0
        Try
            If Not Me.SearchInList Then
                Exit Sub
            End If
        Catch Ex As Exception
        End Try

        Dim cbData As ComboBox

        Dim iCurrentPos As Integer
        Dim iTextString As ComboSettings

        Try
            cbData = sender
            iTextString.Text = cbData.Text
            iCurrentPos = cbData.SelectionStart

            ' The caret position is the prefix length, counted from 1 by Mid; a caret at 0 leaves
            ' the text alone.
            If iCurrentPos <> 0 Then

                bSearchByFirst = False
                ' Rows are scanned in table order, and the first match wins. Setting SelectedIndex
                ' puts the full item text in place, and restoring the caret leaves the typed
                ' prefix before it.
                For SearchStringIndex.Position = 0 To dtCombo.Rows.Count - 1
                    If CBool(IIf(Me.CaseSensitiveSearch, Mid(dtCombo.Rows(SearchStringIndex.Position)(cbData.DisplayMember).ToString, 1, iCurrentPos) = Mid(iTextString.Text, 1, iCurrentPos), UCase(Mid(dtCombo.Rows(SearchStringIndex.Position)(cbData.DisplayMember).ToString, 1, iCurrentPos)) = UCase(Mid(iTextString.Text, 1, iCurrentPos)))) Then
                        cbData.SelectedIndex = SearchStringIndex.Position
                        cbData.SelectionStart = iCurrentPos
                        bSearchByFirst = True
                        Exit For
                    End If
                Next

                If Not bSearchByFirst Then
                    ' With no match, the character just before the caret is removed: for "abx"
                    ' with the caret at 3, this gives "ab" & "" = "ab", and the caret moves to 2.
                    cbData.Text = Mid(iTextString.Text, 1, iCurrentPos - 1) & Mid(iTextString.Text, iCurrentPos + 1)
                    cbData.SelectionStart = iCurrentPos - 1
                End If
            End If
        Catch Ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Public, so it can be called without the hot key. The box passed in is expected to share this
    ''' control's dtCombo, since rows are read from that table by box.DisplayMember.
    ''' </summary>
    Public Sub DataGridComboBoxCallDictionary(ByVal box As System.Windows.Forms.ComboBox)
        'Update
        Dim i As New SearchIndex(0)

        Try
            ' Finds the first row whose display text equals box.Text exactly. With no match,
            ' Position ends at Rows.Count, and that value becomes StartRow.
            While i.Position <= dtCombo.Rows.Count - 1
                'Update 2.5.0 To fix SendKeys
                If dtCombo.Rows(i.Position)(box.DisplayMember).ToString = box.Text Then Exit While
                i.Position += 1
            End While

            ''Update 2.5.0
            ' The dialog height: 250, or half the screen height minus 50 when the screen is under
            ' 550 high, e.g. 480 gives 190.
            Dim DialogHeight As Integer = 250
            If SystemInformation.VirtualScreen.Height < 550 Then DialogHeight = (SystemInformation.VirtualScreen.Height / 2) - 50

            Dim LeftPosition As Integer = box.Location.X
            Dim TopPosition As Integer = box.Location.Y
            Dim BoxWidth As Integer = box.Width

            'Update 2.5.0
            DictionaryDataGridForm = New frmDG

            DictionaryDataGridForm.DGColumns = DictionaryGridColumns
            DictionaryDataGridForm.DGHeight = DictionaryGridHeight
            DictionaryDataGridForm.DGWidth = DictionaryGridWidth
            DictionaryDataGridForm.DGBackgroundColor = DictionaryGridBackgroundColor
            DictionaryDataGridForm.DGForeColor = DictionaryGridForeColor
            DictionaryDataGridForm.DGCaptionVisible = DictionaryGridCaptionVisible
            DictionaryDataGridForm.DGCaptionText = DictionaryGridCaptionText
            DictionaryDataGridForm.DGCaptionBackColor = DictionaryGridCaptionBackColor
            DictionaryDataGridForm.DGCaptionFont = DictionaryGridCaptionFont
            DictionaryDataGridForm.DGCaptionForeColor = DictionaryGridCaptionForeColor
            DictionaryDataGridForm.DGAllowSorting = DictionaryGridAllowSorting
            DictionaryDataGridForm.DGBorderStyle = DictionaryGridBorderStyle
            DictionaryDataGridForm.DGColumnHeadersVisible = DictionaryGridColumnHeadersVisible
            DictionaryDataGridForm.DGRowHeadersVisible = DictionaryGridRowHeadersVisible
            DictionaryDataGridForm.DGGridLineStyle = DictionaryGridGridLineStyle
            DictionaryDataGridForm.DGHeaderFont = DictionaryGridHeaderFont
            DictionaryDataGridForm.DGFont = DictionaryGridFont
            DictionaryDataGridForm.DGEnabled = DictionaryGridEnabled
            DictionaryDataGridForm.DGReadOnly = DictionaryGridReadOnly
            DictionaryDataGridForm.DGSelectionBackColor = DictionaryGridSelectionBackColor
            DictionaryDataGridForm.DGSelectionForeColor = DictionaryGridSelectionForeColor
            DictionaryDataGridForm.DGParentRowsBackColor = DictionaryGridParentRowsBackColor
            DictionaryDataGridForm.DGParentRowsForeColor = DictionaryGridParentRowsForeColor
            DictionaryDataGridForm.DGRowsBackColor = DictionaryGridRowsBackColor
            DictionaryDataGridForm.DGRowsForeColor = DictionaryGridRowsForeColor
            DictionaryDataGridForm.DGGridLineColor = DictionaryGridGridLineColor
            DictionaryDataGridForm.DGColumnsHeaderBackColor = DictionaryGridColumnsHeaderBackColor
            DictionaryDataGridForm.DGColumnsHeaderForeColor = DictionaryGridColumnsHeaderForeColor
            DictionaryDataGridForm.DGAlternatingBackColor = DictionaryGridAlternatingBackColor
            DictionaryDataGridForm.DGRowHeaderWidth = DictionaryGridRowHeaderWidth
            DictionaryDataGridForm.DisplayMember = box.DisplayMember
            DictionaryDataGridForm.ValueMember = box.ValueMember

            'Update 2.6.0
            DictionaryDataGridForm.allDictionaryColumns = Me.allDictionaryColumns

            DictionaryDataGridForm.ChildFields = ChildFields
            DictionaryDataGridForm.AutoincrementLastValue = Me.AutoincrementLastValue

            ' Mapping the box's Location through its own PointToScreen and subtracting Top gives
            ' the box's screen top; adding Height puts the dialog just below it.
            DictionaryDataGridForm.Top = box.PointToScreen(New Point(LeftPosition, TopPosition)).Y - box.Top + box.Height
            ' If no more than DialogHeight is left below, the dialog moves above the box. For
            ' example, on a 768-high screen with the dialog top at 600, 168 ≤ 250, so the dialog
            ' top becomes box top − 250.
            If (SystemInformation.VirtualScreen.Height - DictionaryDataGridForm.Top) <= DialogHeight Then DictionaryDataGridForm.Top = box.PointToScreen(New Point(LeftPosition, TopPosition)).Y - box.Top - DialogHeight
            DictionaryDataGridForm.Left = box.PointToScreen(New Point(LeftPosition, TopPosition)).X - box.Left
            If Me.allDictionaryColumns = 0 Then
                DictionaryDataGridForm.Width = BoxWidth + 15
            End If
            DictionaryDataGridForm.Height = DialogHeight
            DictionaryDataGridForm.Tbl = dtCombo
            DictionaryDataGridForm.StartRow = i.Position
            ' Modal, so the code below runs only after the dialog closes.
            DictionaryDataGridForm.ShowDialog()
            ' Update 2.6.2
            If ChildFields(0) <> "" Then
                Try
                    Dim Chg As DataRowCollection
                    ' GetChanges returns Nothing when the dialog changed no rows; .Rows then
                    ' throws, and the Catch below skips the whole copy.
                    Chg = dtCombo.GetChanges.Rows
                    If Chg.Count > 0 Then
                        ' Accepting first keeps the rows added in the dialog from being treated as
                        ' pending changes.
                        dtCombo.AcceptChanges()
                        dgCall = box.Parent
                        Try

                            ' The parent grid's table is resolved in turn from a DataSet with
                            ' DataMember, then a DataView, then a DataViewManager.
                            ds = dgCall.DataSource
                            dtBuff = ds.Tables(dgCall.DataMember.ToString)
                        Catch oEX As Exception
                            Try
                                Dim dv As System.Data.DataView
                                dv = dgCall.DataSource
                                dtBuff = dv.Table
                            Catch oEX2 As Exception
                                Dim dvm As System.Data.DataViewManager
                                dvm = dgCall.DataSource
                                dtBuff = dvm.DataSet.Tables(dgCall.DataMember.ToString)
                            End Try
                        End Try

                        ' Master values from the grid's current row are written into every combo
                        ' row, not just the changed ones, and the second AcceptChanges then
                        ' commits them.
                        For Each drRow In dtCombo.Rows
                            Dim iZ As Integer
                            ' Needs an empty ChildFields entry after the last name, or 256
                            ' entries. Otherwise the out-of-range index jumps to the Catch and the
                            ' final AcceptChanges is skipped.
                            For iZ = 0 To 255
                                If Me.ChildFields(iZ) <> "" Then
                                    drRow(Me.ChildFields(iZ)) = dtBuff.Rows(dgCall.CurrentRowIndex)(Me.MasterFields(iZ))
                                Else
                                    Exit For
                                End If
                            Next
                        Next
                        dtCombo.AcceptChanges()
                    End If
                Catch ex As Exception
                End Try
            End If
            Dim pickedEntry As New ComboSettings(Me.Text)
            With pickedEntry
                .BackColor = Me.BackColor
                .ForeColor = Me.ForeColor
                .DropDownForm = True
                .Width = Me.Width
                .Height = Me.Height
                .ColumnHeadersVisible = True
                ' Only .Text is read later: it becomes the display text of the row the dialog
                ' returned.
                .Text = dtCombo.Rows(DictionaryDataGridForm.ReturnRow)(box.DisplayMember).ToString
            End With

            'Update 2.5.0

            For SearchStringIndex.Position = 0 To dtCombo.Rows.Count - 1
                ' Selects the first row whose display text equals the picked text, so with
                ' duplicate texts the earliest row is chosen.
                If dtCombo.Rows(SearchStringIndex.Position)(Me.DisplayMember).ToString = pickedEntry.Text Then
                    box.SelectedIndex = SearchStringIndex.Position
                    Exit For
                End If
            Next

            Me.AutoincrementLastValue = DictionaryDataGridForm.AutoincrementLastValue

        Catch Ex As Exception
        End Try

    End Sub

    Private Sub CustomKeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        'Update 2.5.0
        Try

            ' And binds tighter than Or, so a plain HotKey such as F2 matches on KeyCode alone. A
            ' HotKey of Keys.Alt Or Keys.D matches D only while Alt is held, because subtracting
            ' Keys.Alt leaves Keys.D.
            If e.KeyCode = Me.HotKey Or e.Alt And e.KeyCode = Me.HotKey - Keys.Alt Then
                DataGridComboBoxCallDictionary(CType(sender, System.Windows.Forms.ComboBox))
            End If

        Catch Ex As Exception
        End Try
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base paints first, and the custom drawing here covers it.
        MyBase.WndProc(m)

        ' If the combo box is flat then don't modify it
        If Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle Then Return

        Select Case m.Msg
            Case 15 'win_msg. Paint
                Dim g As Graphics
                g = Me.CreateGraphics()
                brushDefaultBack = New SolidBrush(Me.BackColor)
                ' The whole client area is refilled with BackColor on each paint.
                g.FillRectangle(brushDefaultBack, Me.ClientRectangle)
                ' ButtonColor reads LightBlue until one is set; the button is filled with the
                ' brush of the last ButtonColor set.
                If m_clrColor.IsEmpty Then m_clrColor = Color.LightBlue
                'Update 2.5.1 - Appearance of button on combobox
                rectButton = New Rectangle(Me.Width - 15, 3, 12, Me.Height - 6)
                g.FillRectangle(brushDefaultButton, rectButton)

                gp = New GraphicsPath
                ' The arrow points, for Width 100 and Height 21, are (87, 8), (94, 8) and (91,
                ' 11.5); FillPath closes the triangle.
                ptfDownLeft = New PointF(Me.Width - 13, (Me.Height - 5) / 2)
                ptfDownRight = New PointF(Me.Width - 6, (Me.Height - 5) / 2)
                Dim ptfDownMiddle As PointF = New PointF(Me.Width - 9, (Me.Height + 2) / 2)

                gp.AddLine(ptfDownLeft, ptfDownRight)
                gp.AddLine(ptfDownRight, ptfDownMiddle)

                g.SmoothingMode = SmoothingMode.AntiAlias

                If Me.DroppedDown Then
                    brushDefaultFore = New SolidBrush(SystemColors.HighlightText)
                Else
                    brushDefaultFore = New SolidBrush(SystemColors.ControlText)
                End If

                g.FillPath(brushDefaultFore, gp)
                ' Only the per-paint brushes are disposed; brushDefaultButton belongs to
                ' ButtonColor and is reused.
                brushDefaultFore.Dispose()
                brushDefaultBack.Dispose()
                gp.Dispose()
                g.Dispose()
            Case Else

        End Select

    End Sub

End Class

End Namespace

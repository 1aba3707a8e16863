' Handles the sales form's grid, date-picker and toolbar events. DataGridView2's column widths are
' kept aligned with DataGridView1's, and LineTextBox4 mirrors DateTimePicker1's date as text. A
' record lookup fills Settings2.Slot24 through a RecordBrowserForm opened from TextBox1. Each
' toolbar action first passes the same CheckCondition permission test, usually asks for
' confirmation, and then reloads the grid through ConfigureGridColumns and LoadGridData. Shared
' state is the _isInitialized and _editingActive flags, the _context SessionState and the
' Settings2 slots. ApplyTimeFilter saves a header TimingState built from the text boxes and grid
' totals, then one ReportHeader for each grid row except the last.
Imports App.Dialogs2
Imports App.Reporting
Imports App.Timing
Imports App.Timing3
Imports bi
Imports AppCore
Imports dd
Imports Dialogs
Imports Localization
Imports RecordBrowser

Namespace Sales
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Runs when DataGridView1's selection changes. If the first selected row is the grid's
        ''' last row, the selection is cleared so that row does not stay highlighted.
        ''' ApplyTimeFilter's loops also leave this row out. Any exception, such as one from an
        ''' empty selection, is swallowed and the selection is left as it is.
        ''' </summary>
        Private Sub OnFormLoad2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
            Try
                Dim isLastRow As Boolean = GetBandIndex(GetSelectedRowAt(GetSelectedRows(GetDataGridView1(Me)), 0)) = GetRowsCount(GetGridRows(GetDataGridView1(Me))) - 1

                If isLastRow Then
                    ClearGridSelection(GetDataGridView1(Me))
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Fires after any column of DataGridView1 is resized, so DataGridView2 is realigned after
        ''' every width change.
        ''' </summary>
        Private Sub OnColumnHeaderClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
            RecalculateTotals()
        End Sub

        ''' <summary>
        ''' Copies DataGridView1's visible column widths onto the same-index columns of
        ''' DataGridView2 and stretches the final column to fill the remaining width. Columns are
        ''' matched only by index. An index missing from DataGridView2 raises an exception that the
        ''' catch swallows, ending the pass early.
        ''' </summary>
        Private Sub RecalculateTotals()
            Dim wasInitialized As Boolean
            Dim usedWidth As Double
            Dim i As Integer
            Dim visible As Boolean
            Dim notLast As Boolean

            ' _isInitialized doubles as a guard: while it is False, whether before setup finishes
            ' or during a running pass, the method does nothing.
            wasInitialized = _isInitialized
            If Not wasInitialized Then Exit Sub

            ' Cleared during the pass so width changes made below cannot start a nested pass. It
            ' is set back after the Try, so an exception cannot leave it False.
            _isInitialized = False
            usedWidth = 0
            Try
                Dim lastIndex As Integer = GetCollectionCount(GetGridColumns(GetDataGridView1(Me))) - 1

                For i = 0 To lastIndex
                    visible = IsColumnVisible(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), i))
                    If visible Then
                        ' Only the column at the very last index is the filler. If that column is
                        ' hidden, no column in DataGridView2 is stretched.
                        notLast = Not (i = GetCollectionCount(GetGridColumns(GetDataGridView1(Me))) - 1)
                        If notLast Then
                            ' usedWidth sums only the visible columns before the last one, since
                            ' hidden columns take no space.
                            usedWidth += GetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), i))
                            SetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView2(Me)), i), GetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), i)))
                        Else
                            ' Filler width is DataGridView2's width minus the widths already used
                            ' minus its row header width; for example, 600 - 400 - 40 gives 160.
                            SetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView2(Me)), i), CInt(RoundToWhole(GetControlWidth(GetDataGridView2(Me)) - usedWidth - GetRowHeadersWidth(GetDataGridView2(Me)))))
                        End If
                    End If
                Next
            Catch ex As Exception
            End Try
            _isInitialized = True
        End Sub

        ''' <summary>
        ''' A click on LineTextBox4 while the picker's drop-down is closed moves focus to the picker
        ''' and sends it the keystrokes held in resource 50482.
        ''' </summary>
        Private Sub ShowContextMenu(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyLineTextBox4.MouseClick
            Dim int_Columns As Integer = 0
            Dim notEditing As Boolean

            ' _editingActive is True only between the picker's DropDown and CloseUp events, so a
            ' click while the calendar is open is ignored.
            notEditing = Not _editingActive
            If Not notEditing Then Exit Sub

            FocusControl(GetDatePicker1(Me))
            SendKeyStrokes(GetKeyboard(GetDefaultSetting()), ResourceStrings.GetString(50482))
        End Sub

        Private Sub OnEditingEntered(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.DropDown
            _editingActive = True
        End Sub

        Private Sub OnEditingLeft(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp
            _editingActive = False
        End Sub

        ''' <summary>
        ''' Keeps LineTextBox4 showing the picker's date in the format from resource 50408.
        ''' ApplyTimeFilter later parses this text back, so that format must stay parseable.
        ''' </summary>
        Private Sub RefreshCaption(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
            SetTextBoxText(GetLineTextBox4(Me), FormatText(GetPickerDate(GetDatePicker1(Me)), ResourceStrings.GetString(50408)))
        End Sub

        ''' <summary>
        ''' Looks up a record from the trimmed TextBox1 text. After the permission check,
        ''' Settings2.Slot24 is replaced with a fresh AppState, the browser is shown modally, and
        ''' the result is read back from Slot24 once the dialog closes.
        ''' </summary>
        Private Sub LoadSettings()
            Dim browser As RecordBrowserForm
            Dim allowed As Boolean
            Dim deniedMessage As TitleDragForm
            Dim found As Boolean
            Dim belowOne As Boolean

            ' Same permission test as every toolbar action here: resource 4364 is checked against
            ' gwk and gwi of the AppSettings in Settings2.Slot09. On failure the 4242 message is
            ' shown and the method stops.
            allowed = CheckCondition(ResourceStrings.GetString(4364), DirectCast(Settings2.Slot09, AppSettings).gwk, DirectCast(Settings2.Slot09, AppSettings).gwi)
            If Not allowed Then
                deniedMessage = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowDialogResult(deniedMessage)
                Exit Sub
            End If

            ' Reset before the dialog so a choice left from an earlier lookup is not taken as this
            ' one's.
            Settings2.Slot24 = New AppState()
            browser = New RecordBrowserForm(CStr(TrimText(GetSourceItem(GetTextBox1(Me)))))
            ShowDialogResult(browser)

            ' An empty nzh after the dialog means nothing was chosen, so nothing is loaded.
            found = CompareStrings(DirectCast(Settings2.Slot24, AppState).nzh, "", False) <> 0
            If Not found Then Exit Sub

            ' nzs is clamped to a 0/1 flag before loading: 0 or any negative value becomes 0, and
            ' 1 or more (5, for example) becomes 1.
            belowOne = DirectCast(Settings2.Slot24, AppState).nzs < 1
            If belowOne Then
                DirectCast(Settings2.Slot24, AppState).nzs = 0
            Else
                DirectCast(Settings2.Slot24, AppState).nzs = 1
            End If

            ' After loading, TextBox1 is focused and cleared, ready for the next lookup.
            LoadRecord(DirectCast(Settings2.Slot24, AppState))
            FocusControl(GetTextBox1(Me))
            SetTextBoxText(GetTextBox1(Me), "")
        End Sub

        ''' <summary>
        ''' Enter is marked handled so the key goes no further, and a lookup runs only when the
        ''' trimmed text is not empty. Other keys pass through untouched.
        ''' </summary>
        Private Sub OnGridKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox1.KeyPress
            Dim bln_enter As Boolean
            Dim mbln_KeyPress As Boolean

            bln_enter = GetKeyChar(e) = ChrW(Keys.Enter)
            If Not bln_enter Then Exit Sub

            SetKeyHandled(e, True)

            mbln_KeyPress = CompareStrings(TrimText(GetSourceItem(GetTextBox1(Me))), "", False) <> 0
            If mbln_KeyPress Then
                LoadSettings()
            End If
        End Sub

        ''' <summary>
        ''' The button runs the lookup without the empty-text check that the Enter key applies.
        ''' </summary>
        Private Sub OnGridMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick
            LoadSettings()
        End Sub

        ''' <summary>
        ''' After permission and confirmation, reloads the grid columns and data and puts
        ''' GetHelperValue's result in LineTextBox3. It then refreshes the date text, clears
        ''' LineTextBox2 and LineTextBox1, and replaces _context with a new SessionState whose Label
        ''' is shown in Label11.
        ''' </summary>
        Private Sub OpenEditDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
            Dim confirmDlg As ConfirmDialog
            Dim allowed As Boolean
            Dim deniedMessage As TitleDragForm
            Dim confirmed As Boolean

            allowed = CheckCondition(ResourceStrings.GetString(4364), DirectCast(Settings2.Slot09, AppSettings).gwk, DirectCast(Settings2.Slot09, AppSettings).gwi)
            If Not allowed Then
                deniedMessage = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowDialogResult(deniedMessage)
                Exit Sub
            End If

            confirmDlg = New ConfirmDialog(ResourceStrings.GetString(50500), ResourceStrings.GetString(12512))
            confirmed = ShowDialogResult(confirmDlg) = System.Windows.Forms.DialogResult.OK

            If confirmed Then
                ConfigureGridColumns()
                LoadGridData()
                SetTextBoxText(GetLineTextBox3(Me), GetHelperValue())
                SetTextBoxText(GetLineTextBox4(Me), FormatText(GetPickerDate(GetDatePicker1(Me)), ResourceStrings.GetString(50408)))
                SetTextBoxText(GetLineTextBox2(Me), "")
                SetTextBoxText(GetLineTextBox1(Me), "")
                _context = New SessionState()
                SetLabelText(GetLabel11(Me), DirectCast(_context, SessionState).Label)
            End If
        End Sub

        ''' <summary>
        ''' Acts on the record whose key is in LineTextBox3, after permission and a confirmation
        ''' that quotes that key. The record is refused when 供应商 is empty or when 配货方式 already
        ''' equals resource 81486. Otherwise the form reloads as in OpenEditDialog, except that
        ''' Label11 is not updated.
        ''' </summary>
        Private Sub OnEditRecord(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
            Dim confirmDlg As ConfirmDialog
            Dim allowed As Boolean
            Dim deniedMessage As TitleDragForm
            Dim confirmed As Boolean
            Dim current As TimingState
            Dim doneMessage As TitleDragForm
            Dim noNumber As Boolean
            Dim noNumberMessage As TitleDragForm
            Dim alreadyDone As Boolean
            Dim alreadyDoneMessage As TitleDragForm

            allowed = CheckCondition(ResourceStrings.GetString(4364), DirectCast(Settings2.Slot09, AppSettings).gwk, DirectCast(Settings2.Slot09, AppSettings).gwi)
            If Not allowed Then
                deniedMessage = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowDialogResult(deniedMessage)
                Exit Sub
            End If

            confirmDlg = New ConfirmDialog(CStr(ConcatText(ResourceStrings.GetString(81464), GetTextBoxText(GetLineTextBox3(Me)))), ResourceStrings.GetString(12512))
            confirmed = ShowDialogResult(confirmDlg) = System.Windows.Forms.DialogResult.OK
            If Not confirmed Then Exit Sub

            current = New TimingState()
            ' The TimingState built on the line above is replaced by the lookup result, and only
            ' the returned object is used.
            current = DirectCast(ProcessHelperValue(GetTextBoxText(GetLineTextBox3(Me))), TimingState)

            noNumber = CompareStrings(current.供应商, "", False) = 0
            If noNumber Then
                noNumberMessage = New TitleDragForm(ResourceStrings.GetString(50556), ResourceStrings.GetString(4188))
                ShowDialogResult(noNumberMessage)
                Exit Sub
            End If

            alreadyDone = CompareStrings(current.配货方式, ResourceStrings.GetString(81486), False) = 0
            If alreadyDone Then
                alreadyDoneMessage = New TitleDragForm(ResourceStrings.GetString(81496), ResourceStrings.GetString(4188))
                ShowDialogResult(alreadyDoneMessage)
                Exit Sub
            End If

            ' Both calls take the key text rather than the fetched record, and they run in this
            ' order.
            CheckStateFlag(GetTextBoxText(GetLineTextBox3(Me)))
            CheckHelperFlag(GetTextBoxText(GetLineTextBox3(Me)))

            doneMessage = New TitleDragForm(ResourceStrings.GetString(50616), ResourceStrings.GetString(4188))
            ShowDialogResult(doneMessage)

            ' The refresh follows the same order as OpenEditDialog's confirmed branch: columns,
            ' data, new key, date text, then a fresh _context.
            ConfigureGridColumns()
            LoadGridData()
            SetTextBoxText(GetLineTextBox3(Me), GetHelperValue())
            SetTextBoxText(GetLineTextBox4(Me), FormatText(GetPickerDate(GetDatePicker1(Me)), ResourceStrings.GetString(50408)))
            _context = New SessionState()
        End Sub

        ''' <summary>
        ''' After permission and confirmation, reloads the grid columns and data. Any result other
        ''' than OK leaves the form unchanged.
        ''' </summary>
        Private Sub OnDeleteRecord(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
            Dim confirmDlg As ConfirmDialog
            Dim allowed As Boolean
            Dim deniedMessage As TitleDragForm
            Dim confirmed As Boolean

            allowed = CheckCondition(ResourceStrings.GetString(4364), DirectCast(Settings2.Slot09, AppSettings).gwk, DirectCast(Settings2.Slot09, AppSettings).gwi)
            If Not allowed Then
                deniedMessage = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowDialogResult(deniedMessage)
                Exit Sub
            End If

            confirmDlg = New ConfirmDialog(ResourceStrings.GetString(50682), ResourceStrings.GetString(12512))
            confirmed = ShowDialogResult(confirmDlg) = System.Windows.Forms.DialogResult.OK

            If confirmed Then
                ConfigureGridColumns()
                LoadGridData()
            End If
        End Sub

        ''' <summary>
        ''' Saves the grid as one header record plus one record per data row. The steps are:
        ''' permission check, at least one data row, and a refusal when the key's record already has
        ''' 配货方式 equal to resource 81486. Then come the totals, the timestamp, the header save,
        ''' CheckStateFlag, the row saves, and a final message.
        ''' </summary>
        Private Sub ApplyTimeFilter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
            Dim current As TimingState
            Dim totalQuantity As Long
            Dim totalAmount As Double
            Dim record As TimingState
            Dim picker As DateTimePicker
            Dim savedMessage As TitleDragForm
            Dim allowed As Boolean
            Dim deniedMessage As TitleDragForm
            Dim noRows As Boolean
            Dim noRowsMessage As TitleDragForm
            Dim alreadyDone As Boolean
            Dim alreadyDoneMessage As TitleDragForm
            Dim lastIndex As Integer
            Dim i As Integer
            Dim item As ReportHeader
            Dim isNew As Boolean
            Dim lastRowIndex As Integer
            Dim j As Integer
            Dim header As ReportHeader

            allowed = CheckCondition(ResourceStrings.GetString(4364), DirectCast(Settings2.Slot09, AppSettings).gwk, DirectCast(Settings2.Slot09, AppSettings).gwi)
            If Not allowed Then
                deniedMessage = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowDialogResult(deniedMessage)
                Exit Sub
            End If

            ' RowCount includes the last row, which is never saved, so 1 or fewer means there are
            ' no data rows.
            noRows = GetRowCount(GetDataGridView1(Me)) <= 1
            If noRows Then
                noRowsMessage = New TitleDragForm(ResourceStrings.GetString(81522), ResourceStrings.GetString(4188))
                ShowDialogResult(noRowsMessage)
                Exit Sub
            End If

            current = New TimingState()
            current = DirectCast(ProcessHelperValue(GetTextBoxText(GetLineTextBox3(Me))), TimingState)

            alreadyDone = CompareStrings(current.配货方式, ResourceStrings.GetString(81486), False) = 0
            If alreadyDone Then
                alreadyDoneMessage = New TitleDragForm(ResourceStrings.GetString(81544), ResourceStrings.GetString(4188))
                ShowDialogResult(alreadyDoneMessage)
                Exit Sub
            End If

            totalQuantity = 0
            totalAmount = 0
            ' Stops at RowCount - 2 to leave out the last row; with 4 rows, indexes 0 to 2 are
            ' summed.
            lastIndex = GetRowCount(GetDataGridView1(Me)) - 2
            For i = 0 To lastIndex
                item = New ReportHeader()
                item = BuildRecord(i)
                ' Quantity is rounded to a whole number after each addition and kept as Long; rows
                ' of 2 and 3 give 5. The amount keeps its fractions until RoundValue below.
                totalQuantity = CLng(RoundToWhole(totalQuantity + item.acyo))
                totalAmount += item.acyr
            Next

            record = New TimingState()
            picker = New DateTimePicker()
            Dim currentTime As Date = GetCurrentTime()
            ' A throw-away picker combines the date text in LineTextBox4 with the current hour,
            ' minute and second, joined by the separators from resources 7978 and 50676.
            SetPickerDate(picker, ParseDate(ConcatLines(New String() {CStr(GetTextBoxText(GetLineTextBox4(Me))), ResourceStrings.GetString(7978), currentTime.Hour.ToString(), ResourceStrings.GetString(50676), currentTime.Minute.ToString(), ResourceStrings.GetString(50676), currentTime.Second.ToString()})))

            ' The picker's value is formatted with resource 4084 and parsed back, and the same
            ' expression stamps every row record, so the header and the rows share one timestamp.
            record.开单日期 = ParseDate(FormatText(GetPickerDate(picker), ResourceStrings.GetString(4084)))
            record.供应商 = GetTextBoxText(GetLineTextBox3(Me))
            record.区域 = GetTextBoxText(GetLineTextBox2(Me))
            ' 单据编号 and 款号 both take gwf from the settings in Slot09, as do acya and acyt on each
            ' row record.
            record.单据编号 = DirectCast(Settings2.Slot09, AppSettings).gwf
            record.数量 = totalQuantity
            ' The summed amount is passed to RoundValue together with _currentRow.
            record.配货数量 = RoundValue(totalAmount, _currentRow)
            record.款号 = DirectCast(Settings2.Slot09, AppSettings).gwf
            record.Note = GetTextBoxText(GetLineTextBox1(Me))
            ' Set to resource 72058, while the checks at the start of this method and of
            ' OnEditRecord compare 配货方式 with resource 81486.
            record.配货方式 = ResourceStrings.GetString(72058)

            ' IsHelperReady on the key decides whether the header goes to IsHelperEmpty or to
            ' IsHelperValid.
            isNew = IsHelperReady(GetTextBoxText(GetLineTextBox3(Me)))
            If isNew Then
                IsHelperEmpty(record)
            Else
                IsHelperValid(record)
            End If

            ' Runs after the header is written and before any row record is written.
            CheckStateFlag(GetTextBoxText(GetLineTextBox3(Me)))

            ' Each row is rebuilt with BuildRecord, as in the totals loop, then stamped with the
            ' header's timestamp, key, gwf values and note before IsStateActive receives it.
            lastRowIndex = GetRowCount(GetDataGridView1(Me)) - 2
            For j = 0 To lastRowIndex
                header = New ReportHeader()
                header = BuildRecord(j)
                header.Timestamp = ParseDate(FormatText(GetPickerDate(picker), ResourceStrings.GetString(4084)))
                header.Label = GetTextBoxText(GetLineTextBox3(Me))
                header.acya = DirectCast(Settings2.Slot09, AppSettings).gwf
                header.acyt = DirectCast(Settings2.Slot09, AppSettings).gwf
                header.acyb = GetTextBoxText(GetLineTextBox1(Me))
                IsStateActive(header)
            Next

            ' Focus is handled before the final message is shown.
            TryFocusControl(Me)
            savedMessage = New TitleDragForm(ResourceStrings.GetString(20634), ResourceStrings.GetString(4188))
            ShowDialogResult(savedMessage)
        End Sub

    End Class
End Namespace

' Toolbar handlers on this form each check an access rule first, then act on the key in
' MyLineTextBox3: changing its stored session, committing grid rows under a new session, resetting
' the view, or starting a background worker. ReloadData puts a fresh DataTable in _dataTable,
' disables the form and starts the worker. ImportTableRows turns each row of a DataTable into a
' TimeStamps record and always ends by re-enabling the form. ToExportRecord and
' ToExportRecordFromSource map two different source types onto the same AppState fields.
Imports AppCore
Imports bi
Imports Dialogs
Imports App.Dialogs2
Imports App.Timing2
Imports App.Timestamps
Imports App.Entities
Imports Startup
Imports dd
Imports ho

Namespace App.Records2
    Partial Class MainForm
        Inherits Form

        ''' <summary>
        ''' Gets a new, empty DataTable each time ReloadData starts the worker, and is otherwise not
        ''' touched here. It is typed as Object, so any user must cast it.
        ''' </summary>
        Private _dataTable As Object

#Region "明细"
        ''' <summary>
        ''' Builds one TimeStamps record per row by fixed column position 0 to 19 and hands each one
        ''' to AddEntry. Column 1 is read as a date, columns 11 and 13 to 16 as doubles, and the
        ''' rest as strings. The table's column order must match this mapping exactly.
        ''' </summary>
        Private Sub ImportTableRows(ByVal table As DataTable, ByVal e As EventArgs)
            Dim rowIndex As Integer
            Dim record As App.Timestamps.TimeStamps
            Try
                ' For an empty table lastRow is -1, so the loop body never runs and no entries are
                ' added.
                Dim lastRow As Integer = GetRowCount(GetTableRows(table)) - 1
                For rowIndex = 0 To lastRow
                    record = New App.Timestamps.TimeStamps()
                    ' The rows collection and the row are fetched again for every cell, and each
                    ' cell is read by its ordinal, not by its column name.
                    record.Prefix = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 0))
                    record.CurrentTime = ToDateValue(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 1))
                    record.Suffix = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 2))
                    record.Title = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 3))
                    record.Caption = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 4))
                    record.Header = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 5))
                    record.Footer = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 6))
                    record.Note = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 7))
                    record.Tag = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 8))
                    record.Comment = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 9))
                    record.Description = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 10))
                    record.Ratio = ConvertToDouble(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 11))
                    record.Source = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 12))
                    record.Offset = ConvertToDouble(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 13))
                    record.Scale = ConvertToDouble(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 14))
                    record.Weight = ConvertToDouble(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 15))
                    record.Bias = ConvertToDouble(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 16))
                    record.Summary = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 17))
                    record.DisplayText = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 18))
                    record.Marker = ConvertToString(GetRowItem(GetRowAt(GetTableRows(table), rowIndex), 19))
                    ' A conversion failure on a later row leaves the earlier records added,
                    ' because the exception only stops the loop and nothing is undone.
                    AddEntry(record)
                Next
            Catch ex As Exception
                ' Any exception, including a bad value in a single cell, stops the import and
                ' shows the exception's message.
                Dim errorMessage As New TitleDragForm(ex.Message, ResourceStrings.GetString(4188))
                ShowFormDialog(errorMessage)
            End Try
            ' Sits outside the Try, so it runs after both success and failure. It reverses the
            ' SetControlEnabled2(Me, False) call that ReloadData makes before starting the worker.
            SetControlEnabled2(Me, True)
        End Sub
#End Region

        ''' <summary>
        ''' After the access check and a confirmation that shows the current key, looks up the key's
        ''' SessionInfo. It refuses when the Label is empty or the Title equals resource string
        ''' 50580, and otherwise makes the two flag calls and resets the view.
        ''' </summary>
        Private Sub EditSelectedEntry(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click
            Dim allowed As Boolean = CheckAccessRule(ResourceStrings.GetString(4412), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
            If allowed Then
                Dim confirm As New ConfirmDialog(CStr(ConcatTwoStrings(ResourceStrings.GetString(50534), GetTextBoxText(GetMyLineTextBox3(Me)))), ResourceStrings.GetString(12512))
                If ShowFormDialog(confirm) = System.Windows.Forms.DialogResult.OK Then
                    Dim session As New SessionInfo()
                    session = CType(ReadFieldValue(GetTextBoxText(GetMyLineTextBox3(Me))), SessionInfo)
                    ' CompareStrings returning 0 against "" means the session has no Label. This
                    ' branch and the next one only show a message and change nothing.
                    If CompareStrings(session.Label, "", False) = 0 Then
                        Dim emptyMessage As New TitleDragForm(ResourceStrings.GetString(50556), ResourceStrings.GetString(4188))
                        ShowFormDialog(emptyMessage)
                    ElseIf CompareStrings(session.Title, ResourceStrings.GetString(50580), False) = 0 Then
                        Dim lockedMessage As New TitleDragForm(ResourceStrings.GetString(50590), ResourceStrings.GetString(4188))
                        ShowFormDialog(lockedMessage)
                    Else
                        ' Both flag calls get the key text, and their Boolean results are
                        ' discarded.
                        IsRecordFlagSet(GetTextBoxText(GetMyLineTextBox3(Me)))
                        IsFieldFlagSet(GetTextBoxText(GetMyLineTextBox3(Me)))
                        Dim doneMessage As New TitleDragForm(ResourceStrings.GetString(50616), ResourceStrings.GetString(4188))
                        ShowFormDialog(doneMessage)
                        ' These four steps reset the columns and entries, reload the key box from
                        ' GetDataContext and fill the second box with the picker date formatted by
                        ' resource 50408. They are the same refill that ShowInitialPrompt does.
                        ConfigureColumns()
                        ResetEntries()
                        SetTextBoxText(GetMyLineTextBox3(Me), GetDataContext())
                        SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(GetDatePickerValue(GetDateTimePicker1(Me)), ResourceStrings.GetString(50408)))
                    End If
                End If
            Else
                Dim deniedMessage As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedMessage)
            End If
        End Sub

        Private Sub RefreshTimePicker(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton4.Click
            Dim allowed As Boolean = CheckAccessRule(ResourceStrings.GetString(4412), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
            If Not allowed Then
                Dim deniedMessage As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedMessage)
                Exit Sub
            End If

            ' A count of 1 or less stops here. The loop further down stops at count minus 2, so
            ' the grid's last row is never treated as data.
            If GetGridRowCount(GetDataGridView1(Me)) <= 1 Then
                Dim emptyMessage As New TitleDragForm(ResourceStrings.GetString(50628), ResourceStrings.GetString(4188))
                ShowFormDialog(emptyMessage)
                Exit Sub
            End If

            Dim current As New SessionInfo()
            current = CType(ReadFieldValue(GetTextBoxText(GetMyLineTextBox3(Me))), SessionInfo)
            ' A session whose Title matches resource string 50580 blocks the commit, the same test
            ' EditSelectedEntry and ReloadData use.
            If CompareStrings(current.Title, ResourceStrings.GetString(50580), False) = 0 Then
                Dim lockedMessage As New TitleDragForm(ResourceStrings.GetString(50650), ResourceStrings.GetString(4188))
                ShowFormDialog(lockedMessage)
                Exit Sub
            End If

            Dim totals As New App.Timestamps.TimeStamps()
            ' The new instance made on the line above is replaced at once. The sums' Offset, Scale
            ' and Weight become the session's Rate, Amount and Total.
            totals = SumRecords()
            Dim session As New SessionInfo()
            Dim picker As New DateTimePicker()

            ' The timestamp joins the date text from MyLineTextBox4 with the current clock time in
            ' the order date, 7978, hour, 50676, minute, 50676, second. At 9:07:03 the time pieces
            ' are "9", "7" and "3", with no zero padding, so ParseDate must accept single-digit
            ' parts.
            Dim currentTime As Date = GetCurrentTime()
            Dim parts(6) As String
            parts(0) = CStr(GetTextBoxText(GetMyLineTextBox4(Me)))
            parts(1) = ResourceStrings.GetString(7978)
            parts(2) = currentTime.Hour.ToString()
            parts(3) = ResourceStrings.GetString(50676)
            parts(4) = currentTime.Minute.ToString()
            parts(5) = ResourceStrings.GetString(50676)
            parts(6) = currentTime.Second.ToString()
            ' A local picker that is never shown holds the parsed value, so it can be read back
            ' through GetDatePickerValue.
            SetPickerValue(picker, ParseDate(ConcatStringArray(parts)))

            ' Formatting with resource 4084 and parsing the result again gives the value that the
            ' session and every row below share.
            session.Timestamp = ParseDate(FormatValue(GetDatePickerValue(picker), ResourceStrings.GetString(4084)))
            session.Label = GetTextBoxText(GetMyLineTextBox3(Me))
            session.Note = GetTextBoxText(GetMyLineTextBox2(Me))
            session.Description = CType(Settings2.Slot09, AppSettings).gwf
            session.Rate = totals.Offset
            session.Amount = totals.Scale
            session.Total = totals.Weight
            session.Title = ResourceStrings.GetString(46490)

            ' The result of IsFieldKeySet on the key chooses which call gets the session:
            ' IsFieldNameSet when it is True, IsFieldMarked when it is False.
            If IsFieldKeySet(GetTextBoxText(GetMyLineTextBox3(Me))) Then
                IsFieldNameSet(session)
            Else
                IsFieldMarked(session)
            End If
            ' Called with the key after the session is written and before any row is written.
            IsRecordFlagSet(GetTextBoxText(GetMyLineTextBox3(Me)))

            ' With 3 grid rows lastIndex is 1, so rows 0 and 1 are written and the trailing row is
            ' skipped.
            Dim lastIndex As Integer = GetGridRowCount(GetDataGridView1(Me)) - 2
            Dim index As Integer
            Dim entry As App.Timestamps.TimeStamps
            For index = 0 To lastIndex
                entry = New App.Timestamps.TimeStamps()
                ' ReadRecord's result replaces the new instance. Each row then gets the shared
                ' timestamp, the key as Prefix, gwf as Marker and the same 46490 string used for
                ' the session Title before it goes to IsRecordMarked.
                entry = ReadRecord(index)
                entry.CurrentTime = ParseDate(FormatValue(GetDatePickerValue(picker), ResourceStrings.GetString(4084)))
                entry.Prefix = GetTextBoxText(GetMyLineTextBox3(Me))
                entry.Marker = CType(Settings2.Slot09, AppSettings).gwf
                entry.DisplayText = ResourceStrings.GetString(46490)
                IsRecordMarked(entry)
            Next

            ' The completion message comes only after every row has been passed to IsRecordMarked.
            FocusControl2(Me)
            Dim doneMessage As New TitleDragForm(ResourceStrings.GetString(20634), ResourceStrings.GetString(4188))
            ShowFormDialog(doneMessage)
        End Sub

        ''' <summary>
        ''' After confirmation it only resets the columns and entries, and nothing is written from
        ''' this handler.
        ''' </summary>
        Private Sub PromptAndSave(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton5.Click
            Dim allowed As Boolean = CheckAccessRule(ResourceStrings.GetString(4412), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
            If allowed Then
                Dim confirm As New ConfirmDialog(ResourceStrings.GetString(50682), ResourceStrings.GetString(12512))
                If ShowFormDialog(confirm) = System.Windows.Forms.DialogResult.OK Then
                    ConfigureColumns()
                    ResetEntries()
                End If
            Else
                Dim deniedMessage As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedMessage)
            End If
        End Sub

        ''' <summary>
        ''' Refills both text boxes with no confirmation, using the same two calls that end
        ''' EditSelectedEntry.
        ''' </summary>
        Private Sub ShowInitialPrompt(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton6.Click
            Dim allowed As Boolean = CheckAccessRule(ResourceStrings.GetString(4412), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
            If allowed Then
                SetTextBoxText(GetMyLineTextBox3(Me), GetDataContext())
                SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(GetDatePickerValue(GetDateTimePicker1(Me)), ResourceStrings.GetString(50408)))
            Else
                Dim deniedMessage As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedMessage)
            End If
        End Sub

        ''' <summary>
        ''' Uses the same guards as RefreshTimePicker, each with its own message, then asks for a
        ''' confirmation that names the key before starting the background worker.
        ''' </summary>
        Private Sub ReloadData(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton7.Click
            Dim allowed As Boolean = CheckAccessRule(ResourceStrings.GetString(4412), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
            If Not allowed Then
                Dim deniedMessage As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedMessage)
                Exit Sub
            End If

            If GetGridRowCount(GetDataGridView1(Me)) <= 1 Then
                Dim emptyMessage As New TitleDragForm(ResourceStrings.GetString(50706), ResourceStrings.GetString(4188))
                ShowFormDialog(emptyMessage)
                Exit Sub
            End If

            Dim session As New SessionInfo()
            session = CType(ReadFieldValue(GetTextBoxText(GetMyLineTextBox3(Me))), SessionInfo)
            If CompareStrings(session.Title, ResourceStrings.GetString(50580), False) = 0 Then
                Dim lockedMessage As New TitleDragForm(ResourceStrings.GetString(50728), ResourceStrings.GetString(4188))
                ShowFormDialog(lockedMessage)
                Exit Sub
            End If

            Dim confirm As New ConfirmDialog(CStr(ConcatThreeStrings(ResourceStrings.GetString(50746), GetTextBoxText(GetMyLineTextBox3(Me)), ResourceStrings.GetString(50768))), ResourceStrings.GetString(12512))
            If ShowFormDialog(confirm) <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            ' Progress reporting and cancellation are switched on each time, before the busy
            ' check.
            SetWorkerReportsProgress(InvokeFormMethod(Me), True)
            SetWorkerSupportsCancellation(InvokeFormMethod(Me), True)
            ' If the worker is already busy, nothing happens: no message is shown, the form stays
            ' enabled and _dataTable keeps its current table.
            If Not IsWorkerBusy(InvokeFormMethod(Me)) Then
                ' The table is replaced and the form is disabled before StartWorker, so the worker
                ' starts with an empty table and the form cannot be edited.
                _dataTable = New DataTable()
                SetControlEnabled2(Me, False)
                StartWorker(InvokeFormMethod(Me))
            End If
        End Sub

        ''' <summary>
        ''' Copies mostly from the TimeStamps source. nzk, nzu, nzw and nzv come from the
        ''' StartupState that GetDataValue returns, and nzn is the Title of the Record that
        ''' ResolveIndex returns for Footer.
        ''' </summary>
        Private Function ToExportRecord(ByVal source As App.Timestamps.TimeStamps) As AppState
            Dim state As New StartupState()
            state = CType(GetDataValue(source), StartupState)
            Dim result As New AppState()
            result.nzh = source.Title
            result.nzi = source.Caption
            ' nzj is ExecuteSteps run on the trimmed Title with argument 2, then converted to a
            ' string.
            result.nzj = ConvertToString(Settings2.ExecuteSteps(TrimString(source.Title), 2L))
            result.nzk = state.Footer
            result.nzl = source.Header
            result.nzm = source.Footer
            ' The CType to Record means ResolveIndex must return a Record for this Footer value,
            ' or the cast fails.
            result.nzn = CType(ResolveIndex(source.Footer), Record).Title
            result.nzo = source.Note
            result.nzp = source.Tag
            result.nzq = source.Comment
            result.nzr = source.Description
            result.nzs = source.Scale
            result.nzt = source.Source
            result.nzu = state.Offset
            result.nzx = source.Ratio
            result.nzw = state.Width
            result.nzv = state.Tag
            Return result
        End Function

        ''' <summary>
        ''' Fills the same AppState fields as ToExportRecord, but from a StartupState: Subtitle
        ''' takes Title's place, Prefix takes Footer's place and Height takes Ratio's place. The
        ''' extra state comes from GetDataRecord, not GetDataValue.
        ''' </summary>
        Private Function ToExportRecordFromSource(ByVal source As StartupState) As AppState
            Dim state As New StartupState()
            state = CType(GetDataRecord(source), StartupState)
            Dim result As New AppState()
            result.nzh = source.Subtitle
            result.nzi = source.Summary
            result.nzj = ConvertToString(Settings2.ExecuteSteps(TrimString(source.Subtitle), 2L))
            result.nzk = state.Footer
            result.nzl = source.Title
            result.nzm = source.Prefix
            result.nzn = CType(ResolveIndex(source.Prefix), Record).Title
            result.nzo = source.Separator
            result.nzp = source.Header
            result.nzq = source.Tooltip
            result.nzr = source.Hint
            ' The source type gives no value for nzs, so it is always 0.0 on this path, while
            ' ToExportRecord copies Scale into it.
            result.nzs = 0.0
            result.nzt = source.Caption
            result.nzu = state.Offset
            result.nzx = source.Height
            result.nzw = state.Width
            result.nzv = state.Tag
            Return result
        End Function
    End Class
End Namespace

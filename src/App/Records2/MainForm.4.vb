' Loads a data table in the background, merges its rows into DataGridView1, and handles in-grid
' editing and export of that grid. BackgroundWorker2's DoWork hands its result to StoreLoadedTable
' through the control's invoke, and StoreLoadedTable puts it in _dataTable. OnLoadCompleted then
' reads _dataTable row by row and appends rows that IsSameRecord does not find. It stamps each row
' with a shared time and the MyLineTextBox3 text, passes a session built from SumRecords totals,
' walks the grid rows, and resets the input boxes. While a cell is edited, FilterKeyPress limits
' keys and UpdateTimestamps keeps grid column 11 equal to column 10 minus column 9, the same
' relation SyncRecord applies when it bumps a matching row.
Namespace App.Records2
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies an AppState into a new TimeStamps: the eight string fields nzh to nzr go to Title
    ''' through Description, nzx goes to Ratio, and nzt goes to Source. Offset and Scale both
    ''' receive nzs, Weight and Bias start at zero, and Summary is a fixed resource string.
    ''' </summary>
    Private Function BuildRecord(ByVal state As dd.AppState) As App.Timestamps.TimeStamps
        Dim record As New App.Timestamps.TimeStamps
        record.Title = state.nzh
        record.Caption = state.nzi
        record.Header = state.nzl
        record.Footer = state.nzm
        record.Note = state.nzo
        record.Tag = state.nzp
        record.Comment = state.nzq
        record.Description = state.nzr
        record.Ratio = state.nzx
        record.Source = state.nzt
        record.Offset = state.nzs
        record.Scale = state.nzs
        record.Weight = 0
        record.Bias = 0
        record.Summary = Localization.ResourceStrings.GetString(50786)
        Return record
    End Function

    ''' <summary>
    ''' Stores the table in _dataTable, which OnLoadCompleted reads; the event argument is ignored.
    ''' </summary>
    Private Sub StoreLoadedTable(ByVal table As System.Data.DataTable, ByVal e As System.EventArgs)
        _dataTable = table
    End Sub

    Private Sub OnLoadDoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' DoWork runs off the UI thread, so the form's state is handed to StoreLoadedTable
        ' through the control's invoke.
        InvokeOnControl(Me, New System.EventHandler(AddressOf StoreLoadedTable), New Object() {CreateState(), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the load finishes. It merges _dataTable into the grid, records
    ''' each loaded row and a session, re-examines every grid row, and then restores the form for
    ''' the next entry. The text boxes are read before they are reset at the end, so that reset must
    ''' stay last.
    ''' </summary>
    Private Sub OnLoadCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Dim timePicker As System.Windows.Forms.DateTimePicker
        Dim totals As App.Timestamps.TimeStamps
        Dim session As App.Timing2.SessionInfo
        Dim dialog As Global.Dialogs.TitleDragForm
        Dim rowIndex As Integer
        Dim record As dd.AppState
        Dim recordStamps As App.Timestamps.TimeStamps
        Dim isNewRecord As Boolean
        Dim hasKey As Boolean
        Dim gridRow As Integer
        Dim rowStamps As App.Timestamps.TimeStamps
        Dim rowState As dd.AppState
        Dim hasCode As Boolean
        Dim isReady As Boolean
        Dim isActive As Boolean
        ' The picker is never added to the form; it only holds the combined date and time that
        ' every stamp below reuses.
        timePicker = New System.Windows.Forms.DateTimePicker
        Dim currentTime As Date = GetCurrentTime()
        ' Joins the date text from MyLineTextBox4 with the current hour, minute and second,
        ' separated by resource strings. For example, at 14:05:09 the parts are "14", "5" and "9"
        ' with no zero padding, so ParseDate must accept single-digit parts.
        SetPickerValue(timePicker, ParseDate(ConcatStringArray(New String() {GetTextBoxText(GetMyLineTextBox4(Me)), Localization.ResourceStrings.GetString(7978), currentTime.Hour.ToString(), Localization.ResourceStrings.GetString(50676), currentTime.Minute.ToString(), Localization.ResourceStrings.GetString(50676), currentTime.Second.ToString()})))
        totals = New App.Timestamps.TimeStamps
        ' The totals come from SumRecords before any row is appended; their Offset, Scale and
        ' Weight later fill the session's Rate, Amount and Total.
        totals = SumRecords()
        session = New App.Timing2.SessionInfo
        Try
            ' Reads columns 0 to 10 of each table row in order; columns 8 and 10 are converted to
            ' Double and all others to String.
            For rowIndex = 0 To GetRowCount(GetTableRows(_dataTable)) - 1
                ProcessPendingEvents()
                record = New dd.AppState
                record.nzh = ConvertToString(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 0))
                record.nzi = ConvertToString(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 1))
                record.nzl = ConvertToString(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 2))
                record.nzm = ConvertToString(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 3))
                record.nzo = ConvertToString(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 4))
                record.nzp = ConvertToString(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 5))
                record.nzq = ConvertToString(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 6))
                record.nzr = ConvertToString(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 7))
                record.nzs = ConvertToDouble(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 8))
                record.nzt = ConvertToString(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 9))
                record.nzx = ConvertToDouble(GetRowItem(GetRowAt(GetTableRows(_dataTable), rowIndex), 10))
                ' A row is appended only when no grid row already matches it, so reloading the
                ' same data does not duplicate rows. The stamp below is recorded either way.
                isNewRecord = Not IsSameRecord(record)
                If isNewRecord Then
                    AppendRecord(record)
                End If
                recordStamps = New App.Timestamps.TimeStamps
                recordStamps = BuildRecord(record)
                ' Formats the picker value with a resource format and parses it back, so the
                ' stored time has whatever precision that format keeps.
                recordStamps.CurrentTime = ParseDate(FormatValue(GetDatePickerValue(timePicker), Localization.ResourceStrings.GetString(4084)))
                recordStamps.Prefix = ConcatTwoStrings(GetTextBoxText(GetMyLineTextBox3(Me)), Localization.ResourceStrings.GetString(50798))
                recordStamps.Marker = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
                recordStamps.DisplayText = Localization.ResourceStrings.GetString(50580)
                ' The returned Boolean is not used; the call is made for its effect on the stamp.
                IsRecordMarked(recordStamps)
            Next
            ' Replaces the consumed table with an empty one, so a later completion does not
            ' process the same rows again.
            _dataTable = New System.Data.DataTable
        Catch ex As Exception
            ' On any error the message is shown, the form is re-enabled and the handler ends. The
            ' session, the grid pass and the input reset are skipped, and _dataTable keeps the
            ' rows it had.
            dialog = New Global.Dialogs.TitleDragForm(ex.Message, Localization.ResourceStrings.GetString(4188))
            ShowFormDialog(dialog)
            SetControlEnabled2(Me, True)
            Exit Sub
        End Try
        ' The session is first filled with the suffixed label and a fixed resource Note, which
        ' overwrites the MyLineTextBox2 text set two lines below, and is then passed to
        ' IsFieldMarked.
        session.Timestamp = ParseDate(FormatValue(GetDatePickerValue(timePicker), Localization.ResourceStrings.GetString(4084)))
        session.Label = ConcatTwoStrings(GetTextBoxText(GetMyLineTextBox3(Me)), Localization.ResourceStrings.GetString(50798))
        session.Note = GetTextBoxText(GetMyLineTextBox2(Me))
        session.Description = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
        session.Rate = totals.Offset
        session.Amount = totals.Scale
        session.Total = totals.Weight
        session.Title = Localization.ResourceStrings.GetString(50580)
        session.Note = Localization.ResourceStrings.GetString(50786)
        IsFieldMarked(session)
        ' The same session object is refilled with the plain MyLineTextBox3 label and the
        ' MyLineTextBox2 note. Whether IsFieldKeySet accepts that text then decides between
        ' IsFieldNameSet and IsFieldMarked.
        session.Timestamp = ParseDate(FormatValue(GetDatePickerValue(timePicker), Localization.ResourceStrings.GetString(4084)))
        session.Label = GetTextBoxText(GetMyLineTextBox3(Me))
        session.Note = GetTextBoxText(GetMyLineTextBox2(Me))
        session.Description = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
        session.Rate = totals.Offset
        session.Amount = totals.Scale
        session.Total = totals.Weight
        session.Title = Localization.ResourceStrings.GetString(50580)
        hasKey = IsFieldKeySet(GetTextBoxText(GetMyLineTextBox3(Me)))
        If hasKey Then
            IsFieldNameSet(session)
        Else
            IsFieldMarked(session)
        End If
        IsRecordFlagSet(GetTextBoxText(GetMyLineTextBox3(Me)))
        ' Stops at count minus 2, so the grid's last row is never read, as in IsSameRecord and
        ' SyncRecord. With a single grid row the loop does not run.
        For gridRow = 0 To GetGridRowCount(GetDataGridView1(Me)) - 2
            ProcessPendingEvents()
            rowStamps = New App.Timestamps.TimeStamps
            rowStamps = ReadRecord(gridRow)
            rowStamps.CurrentTime = ParseDate(FormatValue(GetDatePickerValue(timePicker), Localization.ResourceStrings.GetString(4084)))
            rowStamps.Prefix = GetTextBoxText(GetMyLineTextBox3(Me))
            rowStamps.Marker = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
            rowStamps.DisplayText = Localization.ResourceStrings.GetString(50580)
            rowState = New dd.AppState
            rowState = GetStateValue(rowStamps)
            ' A non-empty nzh sends the row through IsStateReady, with nzs first taken from the
            ' stamp's Scale. Otherwise the row goes through ToExportRecord and IsStateActive.
            ' Either check gates IsRecordMarked.
            hasCode = CompareStrings(rowState.nzh, "", False) <> 0
            If hasCode Then
                rowState.nzs = rowStamps.Scale
                isReady = IsStateReady(rowState)
                If isReady Then
                    IsRecordMarked(rowStamps)
                End If
            Else
                rowState = ToExportRecord(rowStamps)
                isActive = IsStateActive(rowState)
                If isActive Then
                    IsRecordMarked(rowStamps)
                End If
            End If
        Next
        ' Resets the form for the next entry: MyLineTextBox3 gets GetDataContext, MyLineTextBox4
        ' gets DateTimePicker1's formatted date, and MyLineTextBox2 is cleared before the form is
        ' enabled and focused.
        ConfigureColumns()
        ResetEntries()
        SetTextBoxText(GetMyLineTextBox3(Me), GetDataContext())
        SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(GetDatePickerValue(GetDateTimePicker1(Me)), Localization.ResourceStrings.GetString(50408)))
        SetTextBoxText(GetMyLineTextBox2(Me), "")
        SetControlEnabled2(Me, True)
        FocusControl2(Me)
        dialog = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(50806), Localization.ResourceStrings.GetString(4188))
        ShowFormDialog(dialog)
    End Sub

    ''' <summary>
    ''' Returns True at the first grid row, excluding the last, whose cells 0 to 7 and 12 match nzh
    ''' to nzr and nzt. The numeric fields nzs and nzx are not compared. With only one grid row it
    ''' returns False.
    ''' </summary>
    Private Function IsSameRecord(ByVal record As dd.AppState) As Boolean
        Dim found As Boolean
        Dim row As Integer
        Dim matches As Boolean
        For row = 0 To GetGridRowCount(GetDataGridView1(Me)) - 2
            ' The nine comparisons are nested through AndObjects and converted to Boolean once, so
            ' every cell of the row is read even after an earlier mismatch.
            matches = ToBooleanValue(AndObjects(AndObjects(AndObjects(AndObjects(AndObjects(AndObjects(AndObjects(AndObjects(CompareObjects(record.nzh, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 0)), False), CompareObjects(record.nzi, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 1)), False)), CompareObjects(record.nzl, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 2)), False)), CompareObjects(record.nzm, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 3)), False)), CompareObjects(record.nzo, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 4)), False)), CompareObjects(record.nzp, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 5)), False)), CompareObjects(record.nzq, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 6)), False)), CompareObjects(record.nzr, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 7)), False)), CompareObjects(record.nzt, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 12)), False)))
            If matches Then
                found = True
                Return found
            End If
        Next
        found = False
        Return found
    End Function

    ''' <summary>
    ''' Uses the same nine-field match as IsSameRecord, but on a hit it updates the matched row's
    ''' counters and scrolls to it before returning True. It returns False and changes nothing when
    ''' no row matches.
    ''' </summary>
    Private Function SyncRecord(ByVal record As dd.AppState) As Boolean
        Dim found As Boolean
        Dim row As Integer
        Dim matches As Boolean
        For row = 0 To GetGridRowCount(GetDataGridView1(Me)) - 2
            matches = ToBooleanValue(AndObjects(AndObjects(AndObjects(AndObjects(AndObjects(AndObjects(AndObjects(AndObjects(CompareObjects(record.nzh, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 0)), False), CompareObjects(record.nzi, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 1)), False)), CompareObjects(record.nzl, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 2)), False)), CompareObjects(record.nzm, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 3)), False)), CompareObjects(record.nzo, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 4)), False)), CompareObjects(record.nzp, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 5)), False)), CompareObjects(record.nzq, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 6)), False)), CompareObjects(record.nzr, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 7)), False)), CompareObjects(record.nzt, GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 12)), False)))
            If matches Then
                ' Adds one to column 10. Column 11 is then computed from the already-incremented
                ' column 10, so the order matters: with column 9 at 3 and column 10 at 5, column
                ' 10 becomes 6 and column 11 becomes 3.
                SetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 10), ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 10)))) + 1)
                SetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 11), ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 10)))) - ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row)), 9)))))
                ShowRecordDetails()
                ClearGridSelection(GetDataGridView1(Me))
                ' Clears the default current-cell highlight at row 0 so that only the matched row
                ' shows as selected. The row is then made the first displayed row.
                SetGridCellSelected(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), 0)), 0), False)
                SetRowSelected(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), row), True)
                SetGridFirstDisplayedRow(GetDataGridView1(Me), row)
                found = True
                Return found
            End If
        Next
        found = False
        Return found
    End Function

    ''' <summary>
    ''' The editing control is cast with TryCast, so editors that are not TextBoxes arrive here as
    ''' Nothing.
    ''' </summary>
    Private Sub OnEditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        Dim editor As System.Windows.Forms.TextBox
        editor = TryCast(GetEditingControl(e), System.Windows.Forms.TextBox)
        SetControlContextMenu(editor, GetContextMenuStrip1(Me))
        SetShortcutsEnabled(editor, False)
        ' Each handler is removed before it is added. The grid reuses its editing control across
        ' edits, so without the removal every edit would attach one more FilterKeyPress and
        ' UpdateTimestamps subscription.
        UnhookControlKeyPress(editor, New System.Windows.Forms.KeyPressEventHandler(AddressOf FilterKeyPress))
        HookControlKeyPress(editor, New System.Windows.Forms.KeyPressEventHandler(AddressOf FilterKeyPress))
        RemoveTextChangedHandler(editor, New System.EventHandler(AddressOf UpdateTimestamps))
        AddTextChangedHandler(editor, New System.EventHandler(AddressOf UpdateTimestamps))
    End Sub

    Private Sub FilterKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim blocked As Boolean
        ' And binds tighter than Or, so this reads Enter, or (not numeric and not Backspace). With
        ' that rule '7' and Backspace pass, while 'a' and Enter are marked handled and never reach
        ' the cell.
        blocked = GetKeyPressChar(e) = Chr(Keys.Enter) Or IsNumericChar(GetKeyPressChar(e)) = False And GetKeyPressChar(e) <> Chr(Keys.Back)
        If blocked = True Then
            SetKeyPressHandled(e, True)
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the current row on every text change in the cell editor. It reads the editor's
    ''' member named by a resource string through late binding. Any exception, for example from text
    ''' ParseNumber rejects, ends the update silently.
    ''' </summary>
    Private Sub UpdateTimestamps(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim rowIndex As Long
            rowIndex = -1
            rowIndex = GetCellRowIndex(GetCurrentCell(GetDataGridView1(Me)))
            ' Column 11 is computed from the typed value before column 10 is written. Typing 8
            ' with column 9 at 3 gives 5 in column 11 and 8 in column 10, keeping column 11 equal
            ' to column 10 minus column 9.
            SetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 11), ParseNumber(GetObjectCopy(LateGetMember(sender, Nothing, Localization.ResourceStrings.GetString(50818), New Object() {}, Nothing, Nothing, Nothing))) - ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 9)))))
            SetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 10), GetObjectCopy(LateGetMember(sender, Nothing, Localization.ResourceStrings.GetString(50818), New Object() {}, Nothing, Nothing, Nothing)))
            ShowRecordDetails()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Dim allowed As Boolean
        Dim deniedDialog As Global.Dialogs.TitleDragForm
        Dim exported As Boolean
        Dim doneDialog As Global.Dialogs.TitleDragForm
        ' Export runs only if CheckAccessRule allows a resource-named rule for the gwk and gwi
        ' settings; otherwise a denial dialog is shown.
        allowed = CheckAccessRule(Localization.ResourceStrings.GetString(4412), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If allowed = True Then
            ' The confirmation dialog appears only when PromptAndExportGrid returns True; a False
            ' return shows nothing.
            exported = DataExport.DataExporter.PromptAndExportGrid(GetDevValue(GetDataGridView1(Me)), Localization.ResourceStrings.GetString(50830))
            If exported = True Then
                doneDialog = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(25346), Localization.ResourceStrings.GetString(4188))
                ShowFormDialog(doneDialog)
            End If
        Else
            deniedDialog = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
            ShowFormDialog(deniedDialog)
        End If
    End Sub
End Class
End Namespace

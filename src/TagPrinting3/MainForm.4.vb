' Lets the user open a saved session, load its rows into the entry grid on a background worker,
' look up a tag by search text, and commit the grid as a session with summed totals. The handlers
' share state through Settings2 slots. Slot20 holds the SessionRecord read after the export
' dialog, Slot23 holds the StartupState read after the data browser, and Slot09 holds the
' AppSettings used for edit checks and for the gwf value. Loading runs from OnFormLoad to the
' worker's DoWork, then to LoadRowsFromTable, which re-enables the form. ProcessSelectedRecord
' reads every data row twice, first to sum and then to save, and maps each saved row through
' MapToRecord.
Imports AppCore
Imports App.Sessions
Imports App.Entities
Imports App.DataBrowser
Imports App.Dialogs2
Imports Dialogs
Imports Startup
Imports ge
Imports dd
Imports bi
Imports Localization
Imports Reporting2

Namespace TagPrinting3
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Despite its name, this handler runs on ToolStripButton6 clicks. It first checks edit
    ''' permission against two Slot09 values; if the check fails it shows a notice and stops before
    ''' any dialog opens. Otherwise it shows DataExportForm modally and afterwards reads the session
    ''' from Slot20.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton6.Click
        Dim exportForm As DataExportForm
        Dim canEdit As Boolean
        Dim notice As TitleDragForm
        Dim hasLabel As Boolean
        Dim workerIdle As Boolean

        canEdit = CheckEdit(ResourceStrings.GetString(4316), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
        If Not canEdit Then
            notice = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            ShowFormDialog(notice)
            Return
        End If

        exportForm = New DataExportForm()
        ShowFormDialog(exportForm)

        ' An empty Label in Slot20 ends the handler here, so the form fields and grid change only
        ' when a labelled session is present.
        hasLabel = CompareStrings(CType(Settings2.Slot20, SessionRecord).Label, "", False) <> 0
        If Not hasLabel Then
            Return
        End If

        SetTextBoxText(GetLineTextBox4(Me), FormatValue(CType(Settings2.Slot20, SessionRecord).CreatedAt, ResourceStrings.GetString(50408)))
        SetTextBoxText(GetLineTextBox3(Me), CType(Settings2.Slot20, SessionRecord).Label)
        SetComboText(GetComboBox1(Me), CType(Settings2.Slot20, SessionRecord).Notes)
        SetTextBoxText(GetLineTextBox2(Me), CType(Settings2.Slot20, SessionRecord).Owner)
        ' The grid columns are rebuilt and the grid is reset before the worker starts, so
        ' LoadRowsFromTable adds its rows to a freshly prepared grid.
        ConfigureGridColumns()
        ResetEntryGrid()
        SetWorkerReportsProgress(GetFormInstanceValue(Me), True)
        SetWorkerSupportsCancellation(GetFormInstanceValue(Me), True)

        ' If the worker is still running from an earlier click, nothing more happens and the form
        ' stays enabled; no second run is queued.
        workerIdle = Not IsWorkerBusy(GetFormInstanceValue(Me))
        If Not workerIdle Then
            Return
        End If
        ' The form is disabled here and re-enabled only at the end of LoadRowsFromTable, which
        ' runs that step whether the row loop finishes or throws.
        SetControlEnabled2(Me, False)
        StartWorker(GetFormInstanceValue(Me))
    End Sub

    Private Sub BeginBackgroundLoad(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' The table is fetched on the worker thread and passed through InvokeOnControl, with the
        ' form as target, to LoadRowsFromTable.
        InvokeOnControl(Me, New EventHandler(AddressOf LoadRowsFromTable), New Object() {GetDefaultSettings(CType(Settings2.Slot20, SessionRecord).Label), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Builds one OrderRecord per table row by reading columns by position, so the table's column
    ''' order must match this mapping. Column 0 is read as a date, and columns 12, 13 and 15 to 18
    ''' as doubles; the rest are read as strings. Each record is handed to AddRecordRow in table
    ''' order.
    ''' </summary>
    Private Sub LoadRowsFromTable(ByVal table As DataTable, ByVal e As EventArgs)
        Dim rowIndex As Integer
        Dim record As OrderRecord
        Try
            ' An empty table gives lastIndex = -1, so the loop body never runs; with 3 rows,
            ' lastIndex is 2 and rows 0, 1 and 2 are read.
            Dim lastIndex As Integer = GetRowCount(GetTableRows(table)) - 1
            For rowIndex = 0 To lastIndex
                record = New OrderRecord()
                record.LastUpdated = ToDateValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 0))
                record.Title = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 1))
                record.Subtitle = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 2))
                record.Notes = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 3))
                record.Prefix = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 4))
                record.Suffix = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 5))
                record.Header = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 6))
                record.Footer = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 7))
                record.Tag = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 8))
                record.Alias = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 9))
                record.Message = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 10))
                record.Comment = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 11))
                record.Scale = ToDoubleValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 12))
                record.Offset = ToDoubleValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 13))
                record.Description = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 14))
                record.Weight = ToDoubleValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 15))
                record.Rate = ToDoubleValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 16))
                record.Limit = ToDoubleValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 17))
                record.Threshold = ToDoubleValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 18))
                record.Caption = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 19))
                record.Summary = ToStringValue(GetRowValue(GetRowAt(GetTableRows(table), rowIndex), 20))
                AddRecordRow(record)
            Next
        Catch ex As Exception
            ' Any conversion or access error stops the remaining rows, while rows already added
            ' stay in the grid; the exception message is shown to the user.
            Dim errorMessage As New TitleDragForm(ex.Message, ResourceStrings.GetString(4188))
            ShowFormDialog(errorMessage)
        End Try
        ' This runs after both the normal and the error path, undoing the disable done in
        ' OnFormLoad.
        SetControlEnabled2(Me, True)
    End Sub

    ''' <summary>
    ''' Only the Enter character (13) acts. It is marked handled before the text check, so Enter is
    ''' consumed even when the search box is blank.
    ''' </summary>
    Private Sub OnKeyPressEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox3.KeyPress
        Dim isEnter As Boolean
        Dim hasText As Boolean

        isEnter = GetKeyPressChar(e) = ChrW(13)
        If Not isEnter Then
            Return
        End If
        SetKeyPressHandled(e, True)

        ' The parsed text is trimmed first, so text made only of spaces counts as blank and opens
        ' no lookup.
        hasText = CompareStrings(TrimText(GetParsedItem(GetTextBoxThree(Me))), "", False) <> 0
        If Not hasText Then
            Return
        End If
        RefreshSettingsView()
    End Sub

    ''' <summary>
    ''' Unlike the Enter path, a click opens the lookup without checking for blank search text.
    ''' </summary>
    Private Sub OnMouseUpRefresh(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton2.MouseClick
        RefreshSettingsView()
    End Sub

    ''' <summary>
    ''' Slot23 is replaced with a new StartupState before the browser opens, so the Subtitle check
    ''' afterwards reflects only this dialog and never a selection left from an earlier lookup.
    ''' </summary>
    Private Sub RefreshSettingsView()
        Dim browser As DataBrowserForm
        Dim hasSelection As Boolean

        Settings2.Slot23 = New StartupState()
        browser = New DataBrowserForm(CStr(TrimText(GetParsedItem(GetTextBoxThree(Me)))))
        ShowFormDialog(browser)

        hasSelection = CompareStrings(CType(Settings2.Slot23, StartupState).Subtitle, "", False) <> 0
        If Not hasSelection Then
            Return
        End If

        ' Height, Depth and Offset are turned into text with NumberToString; TextBoxFifteen gets a
        ' fixed resource string rather than a value from the selection.
        SetTextBoxText(GetTextBoxOne(Me), CType(Settings2.Slot23, StartupState).Title)
        SetTextBoxText(GetTextBoxTwo(Me), CType(Settings2.Slot23, StartupState).Subtitle)
        SetTextBoxText(GetTextBoxFour(Me), CType(Settings2.Slot23, StartupState).Summary)
        SetComboText(GetComboBoxThree(Me), CType(Settings2.Slot23, StartupState).Separator)
        SetComboText(GetComboBoxNine(Me), CType(Settings2.Slot23, StartupState).Prefix)
        SetComboText(GetComboBoxTwo(Me), CType(Settings2.Slot23, StartupState).Header)
        SetComboText(GetComboBoxFour(Me), CType(Settings2.Slot23, StartupState).Caption)
        SetComboText(GetComboBoxFive(Me), CType(Settings2.Slot23, StartupState).Tooltip)
        SetComboText(GetComboBoxSix(Me), CType(Settings2.Slot23, StartupState).Hint)
        SetTextBoxText(GetTextBoxThirteen(Me), NumberToString(CType(Settings2.Slot23, StartupState).Height))
        SetTextBoxText(GetTextBoxFourteen(Me), NumberToString(CType(Settings2.Slot23, StartupState).Depth))
        SetTextBoxText(GetTextBoxFifteen(Me), ResourceStrings.GetString(4224))
        SetTextBoxText(GetTextBoxSixteen(Me), NumberToString(CType(Settings2.Slot23, StartupState).Offset))
        ' The search box is focused and cleared for the next lookup, then focus moves to
        ' TextBoxFifteen for the next entry.
        FocusControl(GetTextBoxThree(Me))
        SetTextBoxText(GetTextBoxThree(Me), "")
        FocusControl(GetTextBoxFifteen(Me))
    End Sub

    ''' <summary>
    ''' Commits the grid only after four checks in order: edit permission, at least one data row,
    ''' the label not already marked as saved, and user confirmation. Every row is then summed,
    ''' written with a shared timestamp, mapped to a tag, and added to or updated in the stock
    ''' record.
    ''' </summary>
    Private Sub ProcessSelectedRecord(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton3.MouseClick
        Dim existingSession As SessionRecord
        Dim confirm As ConfirmDialog
        Dim totalQuantity As Long
        Dim totalCost As Double
        Dim totalAmount As Double
        Dim session As SessionRecord
        Dim entryPicker As DateTimePicker
        Dim doneNotice As TitleDragForm
        Dim canEdit As Boolean
        Dim denyNotice As TitleDragForm
        Dim isEmptyGrid As Boolean
        Dim emptyNotice As TitleDragForm
        Dim alreadySaved As Boolean
        Dim savedNotice As TitleDragForm
        Dim confirmed As Boolean
        Dim lastSumIndex As Integer
        Dim sumIndex As Integer
        Dim sumItem As OrderRecord
        Dim sessionExists As Boolean
        Dim lastSaveIndex As Integer
        Dim saveIndex As Integer
        Dim item As OrderRecord
        Dim stock As AppState
        Dim hasContent As Boolean
        Dim tag As StartupState
        Dim hasStock As Boolean
        Dim stockUpdated As Boolean
        Dim stockAdded As Boolean
        Dim parts(6) As String

        canEdit = CheckEdit(ResourceStrings.GetString(4316), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
        If Not canEdit Then
            denyNotice = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            ShowFormDialog(denyNotice)
            Return
        End If

        ' The grid count is treated as including one extra non-data row, since the loops below
        ' stop at count - 2. A count of 1 or less therefore means no data rows.
        isEmptyGrid = GetGridRowCount(GetDataGridViewOne(Me)) <= 1
        If isEmptyGrid Then
            emptyNotice = New TitleDragForm(ResourceStrings.GetString(71890), ResourceStrings.GetString(4188))
            ShowFormDialog(emptyNotice)
            Return
        End If

        existingSession = New SessionRecord()
        existingSession = CType(CheckRecordFlagA(GetTextBoxText(GetLineTextBox3(Me))), SessionRecord)
        ' Resource string 71560 is also written to session.Title and to each item's Caption below,
        ' so a label committed here is refused on a later attempt.
        alreadySaved = CompareStrings(existingSession.Title, ResourceStrings.GetString(71560), False) = 0
        If alreadySaved Then
            savedNotice = New TitleDragForm(ResourceStrings.GetString(71912), ResourceStrings.GetString(4188))
            ShowFormDialog(savedNotice)
            Return
        End If

        confirm = New ConfirmDialog(CStr(ConcatThree(ResourceStrings.GetString(71432), GetTextBoxText(GetLineTextBox3(Me)), ResourceStrings.GetString(71928))), ResourceStrings.GetString(12512))
        confirmed = ShowFormDialog(confirm) = DialogResult.OK
        If Not confirmed Then
            Return
        End If

        SetControlEnabled2(Me, False)
        totalQuantity = 0L
        totalCost = 0
        totalAmount = 0
        ' With a grid count of 4, lastSumIndex is 2 and data rows 0 to 2 are summed.
        lastSumIndex = GetGridRowCount(GetDataGridViewOne(Me)) - 2
        For sumIndex = 0 To lastSumIndex
            sumItem = New OrderRecord()
            sumItem = ReadRecord(sumIndex)
            ' RoundValue is applied to the running sum on every row, so rounding happens per step
            ' rather than once at the end. Cost and amount are not rounded: an Offset of 2 with
            ' Rate 3.5 and Scale 5 adds 7 to totalCost and 10 to totalAmount.
            totalQuantity = CLng(RoundValue(totalQuantity + sumItem.Offset))
            totalCost += sumItem.Offset * sumItem.Rate
            totalAmount += sumItem.Offset * sumItem.Scale
        Next

        session = New SessionRecord()
        ' The picker only converts text to a date. The date text from LineTextBox4 is joined with
        ' the current hour, minute and second, using resource-string separators, and then parsed.
        ' The result is reformatted with resource 4084 and parsed again, and every saved row gets
        ' that same value.
        entryPicker = New DateTimePicker()
        Dim currentTime As Date = GetNow()
        parts(0) = CStr(GetTextBoxText(GetLineTextBox4(Me)))
        parts(1) = ResourceStrings.GetString(7978)
        parts(2) = currentTime.Hour.ToString()
        parts(3) = ResourceStrings.GetString(50676)
        parts(4) = currentTime.Minute.ToString()
        parts(5) = ResourceStrings.GetString(50676)
        parts(6) = currentTime.Second.ToString()
        SetPickerValue(entryPicker, ParseDate(ConcatArray(parts)))

        session.CreatedAt = ParseDate(FormatValue(GetDatePickerValue(entryPicker), ResourceStrings.GetString(4084)))
        session.Label = GetTextBoxText(GetLineTextBox3(Me))
        session.Notes = GetComboText(GetComboBox1(Me))
        session.Owner = GetTextBoxText(GetLineTextBox2(Me))
        session.Comment = CType(Settings2.Slot09, AppSettings).gwf
        session.Total = totalQuantity
        session.Average = totalCost
        session.Rate = totalAmount
        session.Title = ResourceStrings.GetString(71560)

        ' The result of IsRecordFlagC for the label chooses between IsRecordLocked and
        ' IsRecordHidden for the session. IsFlagSetA then runs on the label in both cases, before
        ' any row is saved.
        sessionExists = IsRecordFlagC(GetTextBoxText(GetLineTextBox3(Me)))
        If sessionExists Then
            IsRecordLocked(session)
        Else
            IsRecordHidden(session)
        End If
        IsFlagSetA(GetTextBoxText(GetLineTextBox3(Me)))

        ' This covers the same row range as the sum loop. Each row is stamped with the shared
        ' timestamp, the label, the combo text, gwf and the saved marker before it is stored.
        lastSaveIndex = GetGridRowCount(GetDataGridViewOne(Me)) - 2
        For saveIndex = 0 To lastSaveIndex
            item = New OrderRecord()
            item = ReadRecord(saveIndex)
            item.LastUpdated = ParseDate(FormatValue(GetDatePickerValue(entryPicker), ResourceStrings.GetString(4084)))
            item.Title = GetTextBoxText(GetLineTextBox3(Me))
            item.Subtitle = GetComboText(GetComboBox1(Me))
            item.Summary = CType(Settings2.Slot09, AppSettings).gwf
            item.Caption = ResourceStrings.GetString(71560)

            ' Only rows that IsBlankValue does not report as blank are mapped through MapToRecord
            ' and passed to IsNumericValue.
            hasContent = Not IsBlankValue(item)
            If hasContent Then
                tag = New StartupState()
                tag = MapToRecord(item)
                IsNumericValue(tag)
            End If

            ' The stock step runs for every row, blank or not. A non-empty nzh means an existing
            ' entry, which gets the row's Offset added to nzs. Otherwise a new entry is built with
            ' ConvertToRecord. In both branches a True result leads to IsFlagSetB for the item.
            stock = New AppState()
            stock = CType(GetRecordValue(item), AppState)
            hasStock = CompareStrings(stock.nzh, "", False) <> 0
            If hasStock Then
                stock.nzs = stock.nzs + item.Offset
                stockUpdated = IsRecordEmpty(stock)
                If stockUpdated Then
                    IsFlagSetB(item)
                End If
            Else
                stock = ConvertToRecord(item)
                stockAdded = IsRecordValid(stock)
                If stockAdded Then
                    IsFlagSetB(item)
                End If
            End If
        Next

        ' After saving, the form is reset for a new session: the grid is rebuilt, the label box
        ' gets GetSessionState, the date box is formatted with the same resource 50408 as
        ' OnFormLoad, and the owner is cleared. The form is then re-enabled.
        ConfigureGridColumns()
        ResetEntryGrid()
        SetTextBoxText(GetLineTextBox3(Me), GetSessionState())
        SetTextBoxText(GetLineTextBox4(Me), FormatValue(GetDatePickerValue(GetDateTimePicker1(Me)), ResourceStrings.GetString(50408)))
        SetTextBoxText(GetLineTextBox2(Me), "")
        ApplyRecord(New OrderRecord())
        SetTextBoxText(GetTextBoxFour(Me), GetConfigValue())
        SetControlEnabled2(Me, True)
        FocusControlBool(Me)

        doneNotice = New TitleDragForm(ResourceStrings.GetString(71946), ResourceStrings.GetString(4188))
        ShowFormDialog(doneNotice)
    End Sub

    ''' <summary>
    ''' Copies fields from OrderRecord into StartupState under different names. Notes comes from
    ''' ExecuteSteps on the trimmed Suffix with 2, and Suffix is the Title of the record found for
    ''' Footer. Height and Depth keep Scale and Weight, while Scale becomes their product: Scale 2.5
    ''' with Weight 4 gives 10. Width is always 1, Target is resource 20648, and Tag is empty.
    ''' </summary>
    Private Function MapToRecord(ByVal item As OrderRecord) As StartupState
        Dim result As StartupState
        Dim tag As StartupState

        tag = New StartupState()
        tag.Title = item.Header
        tag.Subtitle = item.Suffix
        tag.Notes = ToStringValue(Settings2.ExecuteSteps(TrimText(item.Suffix), 2L))
        tag.Summary = item.Prefix
        tag.Footer = item.Subtitle
        tag.Separator = item.Tag
        tag.Prefix = item.Footer
        tag.Suffix = CType(LookupItemIndex(item.Footer), Record).Title
        tag.Header = item.Alias
        tag.Caption = item.Description
        tag.Tooltip = item.Message
        tag.Hint = item.Comment
        tag.Height = item.Scale
        tag.Depth = item.Weight
        tag.Scale = item.Scale * item.Weight
        tag.Offset = item.Rate
        tag.Width = 1
        tag.Target = ResourceStrings.GetString(20648)
        tag.Tag = ""
        result = tag
        Return result
    End Function
End Class
End Namespace

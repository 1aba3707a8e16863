' Manages sessions on the main form. Selecting a session loads its header fields, then a
' background worker fetches its rows and hands the DataTable back to the UI thread, where each row
' becomes a TimingState in the grid. Pressing Enter in the barcode box, or clicking its button,
' opens a data browser; the browser returns its choice through AppCore.Settings2.Slot23, which
' then fills the item fields. Saving adds up the grid rows, writes a new Session, and then writes
' each row along with a matching AppState. Selecting and saving both start with the same
' CheckAlValues test on Slot09's gwk and gwi, and a denial dialog stops either one.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports System.ComponentModel
Imports System.Text

Namespace TagPrinting2
Partial Class MainForm
    Inherits System.Windows.Forms.Form

#Region "SelectSession_Click"
    Private Sub SelectSession_Click(ByVal e As System.Object, ByVal n As System.EventArgs) Handles ToolStripButton2.Click
        Dim report As go.ReportForm
        Dim deniedForm As Dialogs.TitleDragForm

        ' After ReportForm closes, the chosen Session is read from AppCore.Settings2.Destination.
        ' An empty Prefix means nothing was picked, and the form is left as it was.
        If CheckAlValues(Localization.ResourceStrings.GetString(4340), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            report = New go.ReportForm()
            ShowFormDialog(report)

            If CompareTexts(CType(AppCore.Settings2.Destination, Sessions.Session).Prefix, "", False) <> 0 Then
                SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(CType(AppCore.Settings2.Destination, Sessions.Session).StartedAt, Localization.ResourceStrings.GetString(50408)))
                SetTextBoxText(GetMyLineTextBox3(Me), CType(AppCore.Settings2.Destination, Sessions.Session).Prefix)
                SetComboText(GetMyComboBox1(Me), CType(AppCore.Settings2.Destination, Sessions.Session).Suffix)
                SetTextBoxText(GetMyLineTextBox2(Me), CType(AppCore.Settings2.Destination, Sessions.Session).Description)
                ' The columns and grid are reset before the worker fills them, so rows from an
                ' earlier session do not stay mixed in.
                ConfigureColumns()
                RefreshGrid()
                SetBackgroundWorkerReportsProgress(InvokeFormHook(Me), True)
                SetBackgroundWorkerSupportsCancellation(InvokeFormHook(Me), True)

                ' While a load is still running, no new one starts and the form stays enabled.
                ' Otherwise the form is disabled here, and only LoadRecords enables it again.
                If Not GetBackgroundWorkerIsBusy(InvokeFormHook(Me)) Then
                    SetControlEnabled(Me, False)
                    RunBackgroundWorker(InvokeFormHook(Me))
                End If
            End If
        Else
            deniedForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
            ShowFormDialog(deniedForm)
            Exit Sub
        End If
    End Sub
#End Region

#Region "LoadWorker_DoWork"
    Private Sub LoadWorker_DoWork(ByVal e As System.Object, ByVal n As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' The lookup by session Prefix is evaluated here, on the worker thread, before the invoke.
        ' The resulting DataTable is passed to the UI thread as the sender argument, which is why
        ' LoadRecords takes a DataTable as its first parameter.
        InvokeControl(Me, New System.EventHandler(AddressOf LoadRecords), New Object() {GetGjYriValue(CType(AppCore.Settings2.Destination, Sessions.Session).Prefix), System.EventArgs.Empty})
    End Sub
#End Region

#Region "LoadRecords"
    ''' <summary>
    ''' Maps each row by column position, 0 through 20. Column 0 is read as a date, columns 12, 13
    ''' and 15 to 18 as doubles, and the rest as strings, so the table's column order must match
    ''' these indexes.
    ''' </summary>
    Private Sub LoadRecords(ByVal e As System.Data.DataTable, ByVal n As System.EventArgs)
        Dim i As Int32
        Dim record As Scheduling.TimingState

        ' Any exception stops adding rows, clears the grid and shows the error message.
        ' Re-enabling sits outside the Try, so the form is enabled again in every case.
        Try
            ' A table with zero rows adds nothing, and the grid stays empty from the reset done
            ' before the worker ran.
            For i = 0 To GetDataRowCount(GetDataTableRows(e)) - 1
                record = New Scheduling.TimingState()
                record.LastUpdated = ToDateValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 0))
                record.Title = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 1))
                record.Subtitle = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 2))
                record.Notes = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 3))
                record.Prefix = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 4))
                record.Suffix = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 5))
                record.Header = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 6))
                record.Footer = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 7))
                record.Tag = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 8))
                record.Alias = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 9))
                record.Message = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 10))
                record.Comment = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 11))
                record.Scale = ToDoubleValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 12))
                record.Offset = ToDoubleValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 13))
                record.Description = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 14))
                record.Weight = ToDoubleValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 15))
                record.Rate = ToDoubleValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 16))
                record.Limit = ToDoubleValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 17))
                record.Threshold = ToDoubleValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 18))
                record.Caption = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 19))
                record.Summary = ConvertToStringValue(GetDataRowItem(GetDataRowAt(GetDataTableRows(e), i), 20))

                ' Rows are appended one at a time, so any rows added before an exception are wiped
                ' by the reset in the Catch.
                AddRecordToGrid(record)
            Next
        Catch ex As Exception
            ConfigureColumns()
            RefreshGrid()
            ShowFormDialog(New Dialogs.TitleDragForm(ex.Message, Localization.ResourceStrings.GetString(4188)))
        End Try

        SetControlEnabled(Me, True)
    End Sub
#End Region

#Region "BarcodeTextBox_KeyPress"
    Private Sub BarcodeTextBox_KeyPress(ByVal e As System.Object, ByVal n As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox3.KeyPress
        Dim 按下回车键 As Boolean

        按下回车键 = (GetKeyChar(n) = Chr(13))
        ' Only the Enter character (code 13) goes on; every other key is left for normal typing.
        If Not 按下回车键 Then Exit Sub

        SetKeyHandled(n, True)

        ' Blank or whitespace-only barcode text does not open the browser.
        If CompareTexts(TrimText(GetPageStateUsn(GetMyTextBox3(Me))), "", False) <> 0 Then
            ShowItemBrowser()
        End If
    End Sub
#End Region

#Region "BarcodeTextBox_MouseClick"
    Private Sub BarcodeTextBox_MouseClick(ByVal e As System.Object, ByVal n As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick
        ' Unlike Enter in the barcode box, the button opens the browser even when the box is
        ' empty.
        ShowItemBrowser()
    End Sub
#End Region

#Region "ShowItemBrowser"
    Private Sub ShowItemBrowser()
        Dim browser As App.DataBrowser.DataBrowserForm

        ' Slot23 is replaced with a fresh StartupState before the browser opens, so a selection
        ' from an earlier browse cannot be mistaken for this one.
        AppCore.Settings2.Slot23 = New Startup.StartupState()
        browser = New App.DataBrowser.DataBrowserForm(CStr(TrimText(GetPageStateUsn(GetMyTextBox3(Me)))))
        ShowFormDialog(browser)

        ' An empty Subtitle after the dialog closes is treated as no selection, and none of the
        ' item fields change.
        If CompareTexts(CType(AppCore.Settings2.Slot23, Startup.StartupState).Subtitle, "", False) = 0 Then
            Exit Sub
        End If

        SetTextBoxText(GetMyTextBox1(Me), CType(AppCore.Settings2.Slot23, Startup.StartupState).Title)
        SetTextBoxText(GetMyTextBox2(Me), CType(AppCore.Settings2.Slot23, Startup.StartupState).Subtitle)
        SetTextBoxText(GetMyTextBox4(Me), CType(AppCore.Settings2.Slot23, Startup.StartupState).Summary)
        SetComboText(GetMyComboBox3(Me), CType(AppCore.Settings2.Slot23, Startup.StartupState).Separator)
        SetComboText(GetMyComboBox9(Me), CType(AppCore.Settings2.Slot23, Startup.StartupState).Prefix)
        SetComboText(GetMyComboBox2(Me), CType(AppCore.Settings2.Slot23, Startup.StartupState).Header)
        SetComboText(GetMyComboBox4(Me), CType(AppCore.Settings2.Slot23, Startup.StartupState).Caption)
        SetComboText(GetMyComboBox5(Me), CType(AppCore.Settings2.Slot23, Startup.StartupState).Tooltip)
        SetComboText(GetMyComboBox6(Me), CType(AppCore.Settings2.Slot23, Startup.StartupState).Hint)
        SetTextBoxText(GetMyTextBox13(Me), NumberToText(CType(AppCore.Settings2.Slot23, Startup.StartupState).Height))
        SetTextBoxText(GetMyTextBox14(Me), NumberToText(CType(AppCore.Settings2.Slot23, Startup.StartupState).Depth))
        ' MyTextBox15 gets a fixed resource string, not a value from the selection. The numeric
        ' fields around it are converted with NumberToText.
        SetTextBoxText(GetMyTextBox15(Me), Localization.ResourceStrings.GetString(4224))
        SetTextBoxText(GetMyTextBox16(Me), NumberToText(CType(AppCore.Settings2.Slot23, Startup.StartupState).Offset))
        ' Focus goes to the barcode box before it is cleared, then moves on to MyTextBox15 for the
        ' next entry.
        FocusControl(GetMyTextBox3(Me))
        SetTextBoxText(GetMyTextBox3(Me), "")
        FocusControl(GetMyTextBox15(Me))
    End Sub
#End Region

#Region "SaveSession_MouseClick"
    Private Sub SaveSession_MouseClick(ByVal e As System.Object, ByVal n As System.Windows.Forms.MouseEventArgs) Handles CrystalButton3.MouseClick
        Dim existingSession As Sessions.Session
        Dim confirm As App.Dialogs2.ConfirmDialog
        Dim totalQuantity As Long
        Dim totalAmount As Double
        Dim totalCost As Double
        Dim newSession As Sessions.Session
        Dim picker As System.Windows.Forms.DateTimePicker
        Dim doneForm As Dialogs.TitleDragForm
        Dim deniedForm As Dialogs.TitleDragForm
        Dim emptyForm As Dialogs.TitleDragForm
        Dim usedForm As Dialogs.TitleDragForm
        Dim item As Scheduling.TimingState
        Dim record As Scheduling.TimingState
        Dim appState As dd.AppState
        Dim startupState As Startup.StartupState

        If Not CheckAlValues(Localization.ResourceStrings.GetString(4340), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            deniedForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
            ShowFormDialog(deniedForm)
            Exit Sub
        End If

        ' The last grid row is never counted as data (both loops stop at count minus 2), so a
        ' count of 1 or less means there is nothing to save.
        If GetGridRowCount(GetDataGridView1(Me)) <= 1 Then
            emptyForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(71394), Localization.ResourceStrings.GetString(4188))
            ShowFormDialog(emptyForm)
            Exit Sub
        End If

        existingSession = New Sessions.Session()
        existingSession = CType(GetGlYtnValue(GetTextBoxText(GetMyLineTextBox3(Me))), Sessions.Session)

        ' A session whose Caption already equals resource string 71314, the same caption this
        ' method stamps on what it saves, is refused.
        If CompareTexts(existingSession.Caption, Localization.ResourceStrings.GetString(71314), False) = 0 Then
            usedForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(71416), Localization.ResourceStrings.GetString(4188))
            ShowFormDialog(usedForm)
            Exit Sub
        End If

        confirm = New App.Dialogs2.ConfirmDialog(CStr(ConcatThree(Localization.ResourceStrings.GetString(71432), GetTextBoxText(GetMyLineTextBox3(Me)), Localization.ResourceStrings.GetString(71448))), Localization.ResourceStrings.GetString(12512))
        ' Any result other than OK, including closing the dialog, cancels the save before anything
        ' is written.
        If Not (ShowFormDialog(confirm) = System.Windows.Forms.DialogResult.OK) Then
            Exit Sub
        End If

        SetControlEnabled(Me, False)

        totalQuantity = 0L
        totalAmount = 0.0
        totalCost = 0.0

        ' The first pass only builds totals. totalQuantity is rounded after each addition, so with
        ' nearest rounding, Offsets of 1.4 and 1.4 give 1 and then 2, not the 3 that rounding 2.8
        ' once would give.
        For i As Int32 = 0 To GetGridRowCount(GetDataGridView1(Me)) - 2
            item = New Scheduling.TimingState()
            item = CreateRecord(i)
            totalQuantity = CLng(RoundNumber(totalQuantity + item.Offset))
            ' For a row with Offset 2, Rate 3.5 and Scale 2, this adds 7 to totalAmount and 4 to
            ' totalCost.
            totalAmount += item.Offset * item.Rate
            totalCost += item.Offset * item.Scale
        Next

        newSession = New Sessions.Session()
        ' An off-screen picker combines the date text from MyLineTextBox4 with the current hour,
        ' minute and second, joined by resource strings. The same picker value then stamps the
        ' session and every record, so all of them share one timestamp.
        picker = New System.Windows.Forms.DateTimePicker()
        Dim currentTime As Date = GetNow()
        SetPickerValue(picker, ParseDate(ConcatArray(New String() {GetTextBoxText(GetMyLineTextBox4(Me)), Localization.ResourceStrings.GetString(7978), currentTime.Hour.ToString(), Localization.ResourceStrings.GetString(50676), currentTime.Minute.ToString(), Localization.ResourceStrings.GetString(50676), currentTime.Second.ToString()})))

        newSession.StartedAt = ParseDate(FormatValue(GetDateTimePickerValue(picker), Localization.ResourceStrings.GetString(4084)))
        newSession.Prefix = GetTextBoxText(GetMyLineTextBox3(Me))
        newSession.Suffix = GetComboText(GetMyComboBox1(Me))
        newSession.Description = GetTextBoxText(GetMyLineTextBox2(Me))
        newSession.Note = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
        ' The totals are stored under differently named fields: quantity goes to Weight, amount to
        ' Scale, and cost to Offset.
        newSession.Weight = totalQuantity
        newSession.Scale = totalAmount
        newSession.Offset = totalCost
        newSession.Caption = Localization.ResourceStrings.GetString(71314)

        ' IsGlYtmValid on the prefix text decides whether the session goes to IsGlYtpValid or to
        ' IsGlYtoValid. Neither return value is checked.
        If IsGlYtmValid(GetTextBoxText(GetMyLineTextBox3(Me))) Then
            IsGlYtpValid(newSession)
        Else
            IsGlYtoValid(newSession)
        End If

        ' This call on the prefix runs once, before any record for the session is written.
        IsGjYrpValid(GetTextBoxText(GetMyLineTextBox3(Me)))

        ' The second pass rebuilds each grid row and overwrites its date, title, subtitle, summary
        ' and caption with the session's values.
        For j As Int32 = 0 To GetGridRowCount(GetDataGridView1(Me)) - 2
            record = New Scheduling.TimingState()
            record = CreateRecord(j)
            record.LastUpdated = ParseDate(FormatValue(GetDateTimePickerValue(picker), Localization.ResourceStrings.GetString(4084)))
            record.Title = GetTextBoxText(GetMyLineTextBox3(Me))
            record.Subtitle = GetComboText(GetMyComboBox1(Me))
            record.Summary = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
            record.Caption = Localization.ResourceStrings.GetString(71314)

            ' Only when IsBeGdoValid returns False is the record converted by ToStartupState and
            ' passed to IsBeGduValid.
            If Not IsBeGdoValid(record) Then
                startupState = New Startup.StartupState()
                startupState = ToStartupState(record)
                IsBeGduValid(startupState)
            End If

            appState = New dd.AppState()
            appState = CType(GetNbOauValue(record), dd.AppState)

            ' A non-empty nzj means a matching AppState was found, and the record's Offset is
            ' added to its nzs (nzs 5 plus Offset 2 gives 7). Otherwise BuildRow creates a new
            ' one. In both branches, IsGjYrnValid runs only if that write returns True.
            If CompareTexts(appState.nzj, "", False) <> 0 Then
                appState.nzs = appState.nzs + record.Offset
                If IsNbObbValid(appState) Then
                    IsGjYrnValid(record)
                End If
            Else
                appState = BuildRow(record)
                If IsNbOayValid(appState) Then
                    IsGjYrnValid(record)
                End If
            End If
        Next

        ' After writing, the form is reset for a new session. The prefix comes from LoadYtrValue,
        ' the date is formatted with the same resource as when a session is selected, and the
        ' description is cleared.
        ConfigureColumns()
        RefreshGrid()
        SetTextBoxText(GetMyLineTextBox3(Me), LoadYtrValue())
        SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(GetDateTimePickerValue(GetDateTimePicker1(Me)), Localization.ResourceStrings.GetString(50408)))
        SetTextBoxText(GetMyLineTextBox2(Me), "")
        ApplySettings(New Scheduling.TimingState())
        SetTextBoxText(GetMyTextBox4(Me), GetCbValue())
        ' The form is enabled again before the completion dialog, so it is usable once that dialog
        ' closes.
        SetControlEnabled(Me, True)
        FocusControlBool(Me)

        doneForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(71466), Localization.ResourceStrings.GetString(4188))
        ShowFormDialog(doneForm)
    End Sub
#End Region

#Region "ToStartupState"
    ''' <summary>
    ''' Copies TimingState fields into StartupState fields under different names. Notes comes from
    ''' ExecuteSteps on the trimmed Suffix with 2, and Suffix is the Title of the Record that
    ''' GetIndexValue returns for Footer.
    ''' </summary>
    Private Function ToStartupState(ByVal e As Scheduling.TimingState) As Startup.StartupState
        Dim state As Startup.StartupState

        state = New Startup.StartupState()
        state.Title = e.Header
        state.Subtitle = e.Suffix
        state.Notes = ConvertToStringValue(AppCore.Settings2.ExecuteSteps(TrimText(e.Suffix), 2L))
        state.Summary = e.Prefix
        state.Footer = e.Subtitle
        state.Separator = e.Tag
        state.Prefix = e.Footer
        state.Suffix = CType(GetIndexValue(e.Footer), App.Entities.Record).Title
        state.Header = e.Alias
        state.Caption = e.Description
        state.Tooltip = e.Message
        state.Hint = e.Comment
        state.Height = e.Scale
        state.Depth = e.Weight
        ' Scale is the product of the source Scale and Weight; for example, 2.5 and 4 give 10.
        ' Width is fixed at 1.0 and Tag is left empty.
        state.Scale = e.Scale * e.Weight
        state.Offset = e.Rate
        state.Width = 1.0
        state.Target = Localization.ResourceStrings.GetString(20648)
        state.Tag = ""

        Return state
    End Function
#End Region
End Class
End Namespace

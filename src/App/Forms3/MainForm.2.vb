' Toolbar handlers for a form that edits a header record and its grid of detail rows. Every
' handler first checks EvaluateFlag against the gwk and gwi values of the AppSettings in
' Settings2.Slot09 and stops with a message when it fails. LoadEntryDetails reads the grid through
' ReadEntry, totals the rows into a FileRecord header, then writes each row. RefreshRecord relies
' on the selector form leaving a FileRecord in Settings2.Slot22, which the background worker reads
' before ImportRows refills the grid. Text box 3 holds the record code and text box 4 its date;
' both are shared across the handlers.
Imports System.ComponentModel
Imports AppCore
Imports Dialogs
Imports App.Dialogs2
Imports TimedRecords
Imports GridForms
Imports Localization.ResourceStrings

Namespace App.Forms3
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub ShowEditDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' This is the same permission test that opens every handler. Nothing else in the method
        ' runs unless EvaluateFlag returns True.
        Dim allowed As Boolean = EvaluateFlag(agff(4400), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
        If Not allowed Then
            Dim denied As New TitleDragForm(agff(4242), agff(4188))
            ShowDialogForm(denied)
            Exit Sub
        End If
        ' The prompt is agff(50934) followed by the code currently in text box 3, so the user sees
        ' which record is affected.
        Dim confirm As New ConfirmDialog(agff(50934) & GetTextBoxText(ReadMyLineTextBox3(Me)), agff(12512))
        Dim confirmed As Boolean = ShowDialogForm(confirm) = System.Windows.Forms.DialogResult.OK
        If confirmed Then
            Dim record As New db.FileRecord()
            ' The header is looked up from the code in text box 3. DirectCast throws
            ' InvalidCastException if the result is not a db.FileRecord, so the New instance on
            ' the line above never reaches the checks.
            record = DirectCast(ToDisplayValue(GetTextBoxText(ReadMyLineTextBox3(Me))), db.FileRecord)
            ' An empty Code is treated as no stored document, and nothing is deleted.
            Dim isEmpty As Boolean = record.Code = ""
            If isEmpty Then
                Dim emptyMessage As New TitleDragForm(agff(50556), agff(4188))
                ShowDialogForm(emptyMessage)
                Exit Sub
            End If
            ' A header whose Text1 equals agff(50956) cannot be deleted. Saving sets Text1 to
            ' agff(41220).
            Dim isLocked As Boolean = record.Text1 = agff(50956)
            If isLocked Then
                Dim lockedMessage As New TitleDragForm(agff(50966), agff(4188))
                ShowDialogForm(lockedMessage)
                Exit Sub
            End If
            ' The two calls run only after the empty-code and locked checks have passed, and both
            ' take the same code string.
            IsBlankValue(GetTextBoxText(ReadMyLineTextBox3(Me)))
            IsValidValue(GetTextBoxText(ReadMyLineTextBox3(Me)))
            Dim doneMessage As New TitleDragForm(agff(50616), agff(4188))
            ShowDialogForm(doneMessage)
            ' After the completion message, the form is rebuilt and the two text boxes are reset
            ' exactly as RefreshCaption does. Text box 4 gets the date picker's value formatted
            ' with agff(50408).
            Me.ConfigureColumns()
            Me.pxg()
            SetTextBoxText(ReadMyLineTextBox3(Me), GetStoredValue())
            SetTextBoxText(ReadMyLineTextBox4(Me), FormatValue(GetPickerValue(ReadDateTimePicker1(Me)), agff(50408)))
        End If
    End Sub

    Private Sub ShowConfirmDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Dim allowed As Boolean = EvaluateFlag(agff(4400), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
        If Not allowed Then
            Dim denied As New TitleDragForm(agff(4242), agff(4188))
            ShowDialogForm(denied)
            Exit Sub
        End If
        Dim confirm As New ConfirmDialog(agff(50682), agff(12512))
        Dim confirmed As Boolean = ShowDialogForm(confirm) = System.Windows.Forms.DialogResult.OK
        If confirmed Then
            ' Confirming only rebuilds the form through ConfigureColumns and pxg. No record is
            ' read or written here.
            Me.ConfigureColumns()
            Me.pxg()
        End If
    End Sub

    Private Sub RefreshCaption(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Dim allowed As Boolean = EvaluateFlag(agff(4400), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
        If Not allowed Then
            Dim denied As New TitleDragForm(agff(4242), agff(4188))
            ShowDialogForm(denied)
            Exit Sub
        End If
        SetTextBoxText(ReadMyLineTextBox3(Me), GetStoredValue())
        SetTextBoxText(ReadMyLineTextBox4(Me), FormatValue(GetPickerValue(ReadDateTimePicker1(Me)), agff(50408)))
    End Sub

    Private Sub LoadEntryDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim allowed As Boolean = EvaluateFlag(agff(4400), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
        If Not allowed Then
            Dim denied As New TitleDragForm(agff(4242), agff(4188))
            ShowDialogForm(denied)
            Exit Sub
        End If
        ' The last grid row is never read, because both loops stop at count minus 2. A count of 1
        ' or less therefore leaves nothing to save.
        Dim noRows As Boolean = GetGridRowCount(GetDataGridView1(Me)) <= 1
        If noRows Then
            Dim emptyMessage As New TitleDragForm(agff(50992), agff(4188))
            ShowDialogForm(emptyMessage)
            Exit Sub
        End If
        Dim existing As New db.FileRecord()
        existing = DirectCast(ToDisplayValue(GetTextBoxText(ReadMyLineTextBox3(Me))), db.FileRecord)
        ' The same Text1 lock test as the edit handler, with its own message.
        Dim isLocked As Boolean = existing.Text1 = agff(50956)
        If isLocked Then
            Dim lockedMessage As New TitleDragForm(agff(51014), agff(4188))
            ShowDialogForm(lockedMessage)
            Exit Sub
        End If
        Dim totalWeight As Long = 0
        Dim weightSum As Double = 0
        Dim totalAmount As Double = 0
        For i As Integer = 0 To GetGridRowCount(GetDataGridView1(Me)) - 2
            Dim entry As New TimedRecord()
            entry = ReadEntry(i)
            ' The weights are summed with their fractions and CLng rounds the sum once, half to
            ' even, after the loop. The amount keeps its fractions.
            weightSum += entry.Weight
            totalAmount += entry.Weight * entry.Ratio
        Next
        totalWeight = CLng(weightSum)
        Dim record As New db.FileRecord()
        Dim picker As New DateTimePicker()
        Dim currentTime As Date = GetNow()
        ' The timestamp is built as text: the date in text box 4, then agff(7978), then the
        ' current hour, minute and second joined by agff(50676). CDate parses this string, and it
        ' throws if the text box does not hold a parsable date. Hour and minute are not
        ' zero-padded, so 9:05 becomes 9 and 5.
        SetPickerValue(picker, CDate(GetTextBoxText(ReadMyLineTextBox4(Me)) & agff(7978) & currentTime.Hour.ToString() & agff(50676) & currentTime.Minute.ToString() & agff(50676) & currentTime.Second.ToString()))
        record.RecordDate = CDate(FormatValue(GetPickerValue(picker), agff(4084)))
        record.Code = GetTextBoxText(ReadMyLineTextBox3(Me))
        record.Text2 = GetTextBoxText(ReadMyLineTextBox2(Me))
        record.Text3 = DirectCast(Settings2.Slot09, bi.AppSettings).gwf
        record.Amount1 = totalWeight
        record.Amount2 = totalAmount
        ' Saving sets Text1 to agff(41220), which differs from the lock value that the checks
        ' compare against.
        record.Text1 = agff(41220)
        ' Whether the header goes to IsActiveEntry or to IsLockedEntry depends on IsValidEntry for
        ' the code in text box 3. Exactly one of the two receives it.
        Dim exists As Boolean = IsValidEntry(GetTextBoxText(ReadMyLineTextBox3(Me)))
        If exists Then
            IsActiveEntry(record)
        Else
            IsLockedEntry(record)
        End If
        IsBlankValue(GetTextBoxText(ReadMyLineTextBox3(Me)))
        ' Each grid row is read again and stamped with the header's date, code and gwf value
        ' before IsRequiredValue is called on it.
        For j As Integer = 0 To GetGridRowCount(GetDataGridView1(Me)) - 2
            Dim detail As New TimedRecord()
            detail = ReadEntry(j)
            detail.CreatedAt = CDate(FormatValue(GetPickerValue(picker), agff(4084)))
            detail.Title = GetTextBoxText(ReadMyLineTextBox3(Me))
            detail.Note = DirectCast(Settings2.Slot09, bi.AppSettings).gwf
            IsRequiredValue(detail)
        Next
        FocusBaseControl(Me)
        Dim savedMessage As New TitleDragForm(agff(20634), agff(4188))
        ShowDialogForm(savedMessage)
    End Sub

    ''' <summary>
    ''' Grid columns 0 to 11 map by position onto TimedRecord fields. This order differs from the
    ''' data table order in ImportRows, for example Region is column 0 here but column 4 there. CDbl
    ''' throws on non-numeric text, and that exception reaches the calling handler.
    ''' </summary>
    Private Function ReadEntry(ByVal index As Integer) As TimedRecord
        Dim entry As New TimedRecord()
        entry.Region = CStr(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 0)))
        entry.Owner = CStr(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 1)))
        entry.Channel = CStr(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 2)))
        entry.Reference = CStr(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 3)))
        entry.Remarks = CStr(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 4)))
        entry.Summary = CStr(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 5)))
        entry.Details = CStr(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 6)))
        entry.Source = CStr(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 7)))
        entry.Ratio = CDbl(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 8)))
        entry.Weight = CDbl(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 9)))
        entry.Tag = CStr(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 10)))
        entry.Score = CDbl(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), index)), 11)))
        Return entry
    End Function

    Private Sub RefreshRecord(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim allowed As Boolean = EvaluateFlag(agff(4400), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
        If Not allowed Then
            Dim denied As New TitleDragForm(agff(4242), agff(4188))
            ShowDialogForm(denied)
            Return
        End If
        Dim selector As New ReportGridForm()
        ShowDialogForm(selector)
        ' Slot22 is read after the selector closes. An empty Code means nothing was chosen and the
        ' screen is left as it was.
        Dim hasSelection As Boolean = DirectCast(Settings2.Slot22, db.FileRecord).Code <> ""
        If hasSelection Then
            ' Text box 4 is filled from the selected record's RecordDate with the same agff(50408)
            ' format that RefreshCaption uses.
            SetTextBoxText(ReadMyLineTextBox4(Me), FormatValue(DirectCast(Settings2.Slot22, db.FileRecord).RecordDate, agff(50408)))
            SetTextBoxText(ReadMyLineTextBox3(Me), DirectCast(Settings2.Slot22, db.FileRecord).Code)
            SetTextBoxText(ReadMyLineTextBox2(Me), DirectCast(Settings2.Slot22, db.FileRecord).Text2)
            Me.ConfigureColumns()
            Me.pxg()
            ' Progress reporting and cancellation are switched on each time before the worker is
            ' started.
            SetWorkerReportsProgress(InvokeFormInitializer(Me), True)
            SetWorkerCancellable(InvokeFormInitializer(Me), True)
            ' The worker is started only when it is idle. While a load is running, a new selection
            ' still refills the text boxes and the form, but it starts no second load.
            Dim idle As Boolean = Not IsWorkerBusy(InvokeFormInitializer(Me))
            If idle Then
                ' Controls are disabled before the worker starts and enabled again only at the end
                ' of ImportRows.
                SetControlEnabled2(Me, False)
                StartWorker(InvokeFormInitializer(Me))
            End If
        End If
    End Sub

    Private Sub StartBackgroundLoad(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The worker reads the code from Slot22 again at this point, so Slot22 must still hold the
        ' selection. The value from GetTextValue and EventArgs.Empty are the two arguments handed
        ' to ImportRows through InvokeOnControl.
        InvokeOnControl(Me, New EventHandler(AddressOf ImportRows), New Object() {GetTextValue(DirectCast(Settings2.Slot22, db.FileRecord).Code), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Data table columns 0 to 16 are converted by position into a TimedRecord, and each record is
    ''' passed to pxe in row order. CDate and CDbl throw on values that cannot be converted.
    ''' </summary>
    Private Sub ImportRows(ByVal table As DataTable, ByVal e As System.EventArgs)
        Dim i As Integer
        ' A row that fails conversion ends the loop and shows the error. Rows added before it stay.
        Try
            For i = 0 To GetDataRowCount(GetTableRows(table)) - 1
                Dim row As New TimedRecord()
                row.CreatedAt = CDate(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 0))
                row.Title = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 1))
                row.Category = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 2))
                row.Owner = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 3))
                row.Region = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 4))
                row.Channel = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 5))
                row.Reference = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 6))
                row.Remarks = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 7))
                row.Summary = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 8))
                row.Details = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 9))
                row.Source = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 10))
                row.Ratio = CDbl(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 11))
                row.Weight = CDbl(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 12))
                row.Tag = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 13))
                row.Score = CDbl(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 14))
                row.Payload = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 15))
                row.Note = CStr(GetDataRowValue(GetDataRowAt(GetTableRows(table), i), 16))
                Me.pxe(row)
            Next
        Catch ex As Exception
            Dim errorMessage As New TitleDragForm(ex.Message, agff(4188))
            ShowDialogForm(errorMessage)
        End Try
        ' This runs after the loop whether it finished or failed, because the Catch takes every
        ' Exception. The controls disabled in RefreshRecord are therefore always enabled again.
        SetControlEnabled2(Me, True)
    End Sub

End Class
End Namespace

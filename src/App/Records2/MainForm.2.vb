Imports System.ComponentModel
Imports AppCore
Imports App.DataBrowser
Imports App.Dialogs2
Imports App.Timestamps
Imports App.Timing2
Imports bi
Imports dd
Imports Dialogs
Imports dn
Imports Localization
Imports RecordBrowser
Imports Startup


Namespace App.Records2
Partial Friend Class MainForm
    Inherits Form

    Private _isActive As Boolean

    Private Sub ShowRecordDetails()

        Dim totals As App.Timestamps.TimeStamps
        totals = New App.Timestamps.TimeStamps()
        totals = SumRecords()

        ' Columns 8 to 11 of the summary grid line up with columns 8 to 11 of the sale-line grid,
        ' which ReadRecord reads as Ratio, Offset, Scale and Weight.
        Me.DataGridView2.Columns(8).HeaderText = totals.Ratio.ToString()
        Me.DataGridView2.Columns(9).HeaderText = totals.Offset.ToString()
        Me.DataGridView2.Columns(10).HeaderText = totals.Scale.ToString()
        Me.DataGridView2.Columns(11).HeaderText = totals.Weight.ToString()

        FillGrid()

    End Sub

    Private Function SumRecords() As App.Timestamps.TimeStamps

        Dim total As App.Timestamps.TimeStamps
        total = New App.Timestamps.TimeStamps()

        Dim lastIndex As Integer
        ' The last row is the grid's new-row placeholder, so it is left out of the totals. With 4
        ' rows shown, rows 0 to 2 are summed. With only the placeholder, lastIndex is -1, the loop
        ' never runs and all four totals stay 0.
        lastIndex = Me.DataGridView1.RowCount - 2

        For i As Integer = 0 To lastIndex

            Dim record As App.Timestamps.TimeStamps
            record = New App.Timestamps.TimeStamps()
            record = ReadRecord(i)

            total.Ratio = total.Ratio + record.Ratio
            total.Offset = total.Offset + record.Offset
            total.Scale = total.Scale + record.Scale
            total.Weight = total.Weight + record.Weight

        Next

        Return total

    End Function

    Private Function ReadRecord(ByVal rowIndex As Integer) As App.Timestamps.TimeStamps

        Dim record As App.Timestamps.TimeStamps
        record = New App.Timestamps.TimeStamps()

        record.Title = CStr(Me.DataGridView1.Rows(rowIndex).Cells(0).Value)
        record.Caption = CStr(Me.DataGridView1.Rows(rowIndex).Cells(1).Value)
        record.Header = CStr(Me.DataGridView1.Rows(rowIndex).Cells(2).Value)
        record.Footer = CStr(Me.DataGridView1.Rows(rowIndex).Cells(3).Value)
        record.Note = CStr(Me.DataGridView1.Rows(rowIndex).Cells(4).Value)
        record.Tag = CStr(Me.DataGridView1.Rows(rowIndex).Cells(5).Value)
        record.Comment = CStr(Me.DataGridView1.Rows(rowIndex).Cells(6).Value)
        record.Description = CStr(Me.DataGridView1.Rows(rowIndex).Cells(7).Value)
        ' CDbl turns an empty cell (Nothing) into 0, but text that is not a number throws
        ' InvalidCastException, which stops the whole sum.
        record.Ratio = CDbl(Me.DataGridView1.Rows(rowIndex).Cells(8).Value)
        record.Offset = CDbl(Me.DataGridView1.Rows(rowIndex).Cells(9).Value)
        record.Scale = CDbl(Me.DataGridView1.Rows(rowIndex).Cells(10).Value)
        record.Weight = CDbl(Me.DataGridView1.Rows(rowIndex).Cells(11).Value)
        record.Source = CStr(Me.DataGridView1.Rows(rowIndex).Cells(12).Value)
        record.Summary = CStr(Me.DataGridView1.Rows(rowIndex).Cells(13).Value)

        Return record

    End Function

    Private Sub OnGridRowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded

        Dim lastIndex As Integer
        ' All row headers are renumbered on every add, so numbers stay 1-based and without gaps.
        ' The placeholder row at Count - 1 gets no number.
        lastIndex = Me.DataGridView1.Rows.Count - 2

        For i As Integer = 0 To lastIndex

            Dim rowNumber As Integer
            rowNumber = i + 1
            Me.DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString()

        Next

    End Sub

    Private Sub OnGridRowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved

        Dim lastIndex As Integer
        ' Renumbering after a removal closes the gap. Deleting row 2 of 1, 2, 3 gives 1, 2.
        lastIndex = Me.DataGridView1.Rows.Count - 2

        For i As Integer = 0 To lastIndex

            Dim rowNumber As Integer
            rowNumber = i + 1
            Me.DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString()

        Next

    End Sub

    Private Sub ValidateRowCount(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged

        Try

            Dim isNewRow As Boolean
            ' SelectedRows(0) throws when nothing is selected, and the Catch below ignores that.
            ' Only a selected placeholder row causes the selection to be cleared.
            isNewRow = (Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1)
            If isNewRow Then
                Me.DataGridView1.ClearSelection()
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub HandleMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyLineTextBox4.MouseUp

        Dim notActive As Boolean
        notActive = Not _isActive
        ' _isActive is kept by OnActivated and OnDeactivated, so this runs only for a mouse-up
        ' while the form is not the active one.
        If notActive Then

            Me.DateTimePicker1.Focus()
            My.Computer.Keyboard.SendKeys(ResourceStrings.GetString(50482))

        End If

    End Sub

    Private Sub OnActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.DropDown

        _isActive = True

    End Sub

    Private Sub OnDeactivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp

        _isActive = False

    End Sub

    Private Sub ShowStatusMessage(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

        Me.MyLineTextBox4.Text = Format(Me.DateTimePicker1.Value, ResourceStrings.GetString(50408))

    End Sub

    Private Sub ExportRecords(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Resize, DataGridView1.ColumnWidthChanged

        Try

            Dim onlyNewRow As Boolean
            ' A RowCount of 1 means only the placeholder row exists. That row is stretched to the
            ' grid's height.
            onlyNewRow = (Me.DataGridView1.RowCount = 1)
            If onlyNewRow Then
                Me.DataGridView1.Rows(0).Height = Me.DataGridView1.Height
            End If

        Catch ex As Exception

        End Try

        FillGrid()

    End Sub

    Private Sub SaveChanges()

        Dim allowed As Boolean
        allowed = CheckAccessRule(ResourceStrings.GetString(4412), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)

        If Not allowed Then

            Dim deniedForm As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedForm.ShowDialog()
            Exit Sub

        End If

        Dim byRecord As Boolean
        byRecord = Me.RadioButton1.Checked

        If byRecord Then

            ' The slot is reset before the browser opens, so a key left over from an earlier
            ' lookup is never taken as the new pick. An empty RecordKey means nothing was chosen.
            Settings2.Slot24 = New AppState()

            Dim browser As New RecordBrowserForm(Trim(Me.MyTextBox3.Text))
            browser.ShowDialog()

            Dim hasRecord As Boolean
            hasRecord = (CType(Settings2.Slot24, AppState).nzh <> "")
            If Not hasRecord Then
                Exit Sub
            End If

            Dim notSynced As Boolean
            ' AppendRecord runs only when SyncRecord returns False.
            notSynced = Not SyncRecord(CType(Settings2.Slot24, AppState))
            If notSynced Then
                AppendRecord(CType(Settings2.Slot24, AppState))
            End If

            Me.MyTextBox3.Focus()
            ' The code box is cleared and keeps focus so the next code can be entered right away.
            Me.MyTextBox3.Text = ""
            Exit Sub

        End If

        ' This is reset for the same reason as Slot24. An empty Subtitle means the browser closed
        ' without a pick.
        Settings2.Slot23 = New StartupState()

        Dim dataBrowser As New DataBrowserForm(Trim(Me.MyTextBox3.Text))
        dataBrowser.ShowDialog()

        Dim hasSubtitle As Boolean
        hasSubtitle = (CType(Settings2.Slot23, StartupState).Subtitle <> "")
        If Not hasSubtitle Then
            Exit Sub
        End If

        Dim state As AppState
        state = New AppState()
        state = Global.Data.Access.DatabaseHelper.FetchItemRecord(Settings2.Slot23)

        Dim hasKey As Boolean
        hasKey = (state.nzh <> "")
        If hasKey Then

            Dim keyNotSynced As Boolean
            keyNotSynced = Not SyncRecord(state)
            If keyNotSynced Then
                AppendRecord(state)
            End If

        Else

            ' With no RecordKey, the record is built from the startup state instead.
            state = ToExportRecordFromSource(CType(Settings2.Slot23, StartupState))

            Dim sourceNotSynced As Boolean
            sourceNotSynced = Not SyncRecord(state)
            If sourceNotSynced Then
                AppendRecord(state)
            End If

        End If

        Me.MyTextBox3.Focus()
        Me.MyTextBox3.Text = ""

    End Sub

    Private Sub OnKeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyTextBox3.KeyPress

        Dim isEnter As Boolean
        isEnter = (e.KeyChar = ControlChars.Cr)
        If Not isEnter Then
            Exit Sub
        End If

        ' Marking Enter as handled stops the key from reaching the text box. Blank or all-space
        ' input does nothing.
        e.Handled = True

        Dim hasText As Boolean
        hasText = (Trim(Me.MyTextBox3.Text) <> "")
        If hasText Then
            SaveChanges()
        End If

    End Sub

    Private Sub OnSaveClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick

        SaveChanges()

    End Sub

    Private Sub OpenEditor(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim allowed As Boolean
        ' This uses the same permission rule and denied message as SaveChanges and
        ' RunEditorDialog.
        allowed = CheckAccessRule(ResourceStrings.GetString(4412), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)

        If Not allowed Then

            Dim deniedForm As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedForm.ShowDialog()
            Exit Sub

        End If

        Dim confirm As New ConfirmDialog(ResourceStrings.GetString(50500), ResourceStrings.GetString(12512))

        Dim confirmed As Boolean
        confirmed = (confirm.ShowDialog() = System.Windows.Forms.DialogResult.OK)
        If Not confirmed Then
            Exit Sub
        End If

        ConfigureColumns()
        ResetEntries()

        Me.MyLineTextBox3.Text = GetDataContext()
        Me.MyLineTextBox4.Text = Format(Me.DateTimePicker1.Value, ResourceStrings.GetString(50408))
        Me.MyLineTextBox2.Text = ""

    End Sub

    Private Sub RunEditorDialog(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        Dim allowed As Boolean
        allowed = CheckAccessRule(ResourceStrings.GetString(4412), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)

        If Not allowed Then

            Dim deniedForm As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedForm.ShowDialog()
            Exit Sub

        End If

        Dim session As New EditSession()
        session.ShowDialog()

        Dim hasLabel As Boolean
        ' An empty Label means the edit session dialog was closed without a result. In that case
        ' the fields and columns are left as they were.
        hasLabel = (CType(Settings2.Slot29, SessionInfo).Label <> "")
        If Not hasLabel Then
            Exit Sub
        End If

        Me.MyLineTextBox4.Text = Format(CType(Settings2.Slot29, SessionInfo).Timestamp, ResourceStrings.GetString(50408))
        Me.MyLineTextBox3.Text = CType(Settings2.Slot29, SessionInfo).Label
        Me.MyLineTextBox2.Text = CType(Settings2.Slot29, SessionInfo).Note

        ConfigureColumns()
        ResetEntries()

        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True

        Dim idle As Boolean
        ' RunWorkerAsync throws if the worker is already busy, so a second start is skipped. The
        ' form is disabled only when a run actually starts.
        idle = Not Me.BackgroundWorker1.IsBusy
        If idle Then

            Me.Enabled = False
            Me.BackgroundWorker1.RunWorkerAsync()

        End If

    End Sub

    Private Sub OnDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' ReadRecordValue runs on the worker thread. Only ImportTableRows is marshalled to the
        ' UI thread, which blocks until that handler returns.
        Me.Invoke(New EventHandler(AddressOf ImportTableRows), New Object() {ReadRecordValue(CType(Settings2.Slot29, SessionInfo).Label)})

    End Sub

End Class
End Namespace

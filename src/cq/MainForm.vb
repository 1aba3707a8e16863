' Maintains a list of page records (code, title, URL) shown in DataGridView1, with three text
' boxes for viewing, adding, editing and deleting one record through PageRepository.
' BackgroundWorker1 reloads the grid table after load and after every successful save, update or
' delete, and its completion handler fixes the height of the last row. A grid click loads a record
' into currentPage and the text boxes; the edit, new, cancel and save toolbar handlers toggle
' between a locked view mode and an unlocked edit mode. isNewPage, set by the new or edit handler,
' tells save whether to insert or update.
Imports App.Database2
Imports App.Dialogs2
Imports App.Storage
Imports Dialogs

Namespace cq
Class MainForm

    ''' <summary>
    ''' The record last loaded by a grid click or stored by an update; cancel shows it again, and
    ''' update passes its Code as the key of the row to change, so it must hold the pre-edit code
    ''' while editing.
    ''' </summary>
    Private currentPage As PageRecord = New PageRecord()
    ''' <summary>
    ''' True after the new button and False after the edit button; save reads it to choose SavePage
    ''' or UpdatePage.
    ''' </summary>
    Private isNewPage As Boolean

    Public Sub New()
        ' Both calls run before InitializeComponent, so the designer controls do not exist yet
        ' when they run.
        AppHost2.StartupHelper.aghp()
        mec(Me)
        InitializeComponent()
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        ' The form opens in view mode, with the text boxes read-only until new or edit is clicked.
        LockInputs()
    End Sub

    Private Sub LockInputs()
        MyTextBox1.ReadOnly = True
        MyTextBox2.ReadOnly = True
        MyTextBox3.ReadOnly = True
    End Sub

    Private Sub UnlockInputs()
        MyTextBox1.ReadOnly = False
        MyTextBox2.ReadOnly = False
        MyTextBox3.ReadOnly = False
    End Sub

    Private Function ReadPageFromInputs() As PageRecord
        Dim page As New PageRecord
        page.Code = MyTextBox1.Text
        page.Title = MyTextBox2.Text
        page.Url = MyTextBox3.Text
        Return page
    End Function

    Private Sub ShowPage(ByVal page As PageRecord)
        MyTextBox1.Text = page.Code
        MyTextBox2.Text = page.Title
        MyTextBox3.Text = page.Url
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        ' Every toolbar handler starts with this same al.AccessChecker.edk call using two values
        ' from the settings object in Slot09; when it returns False the handler only shows a
        ' dialog and changes nothing.
        If al.AccessChecker.edk("", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            Dim page As New PageRecord
            page = ReadPageFromInputs()
            ' An empty code means no record is on screen, so nothing is deleted; the text is
            ' compared untrimmed here.
            If page.Code <> "" Then
                Dim confirm As New ConfirmDialog("" & page.Code, "")
                If confirm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The delete key is the code currently in MyTextBox1, which is read-only in
                    ' view mode and so matches the clicked record.
                    If PageRepository.DeletePage(page.Code) Then
                        BackgroundWorker1.WorkerReportsProgress = True
                        BackgroundWorker1.WorkerSupportsCancellation = True
                        ' When the worker is still busy from an earlier load no new load starts,
                        ' and the running one binds the table it already read.
                        If Not BackgroundWorker1.IsBusy Then
                            BackgroundWorker1.RunWorkerAsync()
                        End If
                        ' After a delete both the stored record and the inputs are emptied, so a
                        ' later cancel shows blank fields.
                        currentPage = New PageRecord
                        ShowPage(New PageRecord)
                        Dim deletedForm As New TitleDragForm("", "")
                        deletedForm.ShowDialog()
                    Else
                        Dim failedForm As New TitleDragForm("", "")
                        failedForm.ShowDialog()
                    End If
                End If
            End If
        Else
            Dim deniedForm As New TitleDragForm("", "")
            deniedForm.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLabel2.Click
        If al.AccessChecker.edk("", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            Dim page As New PageRecord
            page = ReadPageFromInputs()
            ' Edit mode is entered only when a record is displayed; currentPage is left as is so
            ' cancel and update still see the pre-edit code.
            If page.Code <> "" Then
                isNewPage = False
                UnlockInputs()
                ' In edit mode only cancel (ToolStripButton1) and save (ToolStripButton3) stay
                ' enabled; every path back to view mode reverses these five flags.
                ToolStripLabel1.Enabled = False
                ToolStripLabel2.Enabled = False
                ToolStripButton2.Enabled = False
                ToolStripButton1.Enabled = True
                ToolStripButton3.Enabled = True
            End If
        Else
            Dim deniedForm As New TitleDragForm("", "")
            deniedForm.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        If al.AccessChecker.edk("", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            LockInputs()
            ToolStripLabel1.Enabled = True
            ToolStripLabel2.Enabled = True
            ToolStripButton2.Enabled = True
            ToolStripButton1.Enabled = False
            ToolStripButton3.Enabled = False
            ' Cancel discards typed changes by showing currentPage again; after a new-record
            ' cancel this is whatever record was loaded before.
            ShowPage(currentPage)
        Else
            Dim deniedForm As New TitleDragForm("", "")
            deniedForm.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLabel1.Click
        If al.AccessChecker.edk("", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            isNewPage = True
            UnlockInputs()
            ToolStripLabel1.Enabled = False
            ToolStripLabel2.Enabled = False
            ToolStripButton2.Enabled = False
            ToolStripButton1.Enabled = True
            ToolStripButton3.Enabled = True
            ' New clears the inputs but keeps currentPage, so cancel returns to the previously
            ' loaded record.
            ShowPage(New PageRecord)
        Else
            Dim deniedForm As New TitleDragForm("", "")
            deniedForm.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click
        If al.AccessChecker.edk("", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            If isNewPage Then
                Dim page As New PageRecord
                page = ReadPageFromInputs()
                ' Emptiness is tested on the trimmed code, so a code of only spaces is rejected
                ' here.
                If page.Code.Trim() = "" Then
                    Dim emptyForm As New TitleDragForm("", "")
                    emptyForm.ShowDialog()
                ElseIf PageRepository.HasPageRow(page.Code) Then
                    Dim existsForm As New TitleDragForm("", "")
                    existsForm.ShowDialog()
                ElseIf PageRepository.SavePage(page) Then
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not BackgroundWorker1.IsBusy Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                    Dim savedForm As New TitleDragForm("", "")
                    savedForm.ShowDialog()
                    LockInputs()
                    ToolStripLabel1.Enabled = True
                    ToolStripLabel2.Enabled = True
                    ToolStripButton2.Enabled = True
                    ToolStripButton1.Enabled = False
                    ToolStripButton3.Enabled = False
                    ' After an insert the inputs are cleared rather than showing the new record,
                    ' and currentPage is left unchanged.
                    ShowPage(New PageRecord)
                Else
                    Dim failedForm As New TitleDragForm("", "")
                    failedForm.ShowDialog()
                End If
            Else
                Dim page As New PageRecord
                page = ReadPageFromInputs()
                If page.Code.Trim() = "" Then
                    Dim emptyForm As New TitleDragForm("", "")
                    emptyForm.ShowDialog()
                ElseIf page.Code <> currentPage.Code AndAlso PageRepository.HasPageRow(page.Code) Then
                    Dim existsForm As New TitleDragForm("", "")
                    existsForm.ShowDialog()
                ElseIf PageRepository.UpdatePage(page, currentPage.Code) Then
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not BackgroundWorker1.IsBusy Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                    Dim updatedForm As New TitleDragForm("", "")
                    updatedForm.ShowDialog()
                    LockInputs()
                    ToolStripLabel1.Enabled = True
                    ToolStripLabel2.Enabled = True
                    ToolStripButton2.Enabled = True
                    ToolStripButton1.Enabled = False
                    ToolStripButton3.Enabled = False
                    ' The edited record becomes the current one, so a later edit or cancel starts
                    ' from the saved values.
                    currentPage = page
                    ShowPage(currentPage)
                Else
                    Dim failedForm As New TitleDragForm("", "")
                    failedForm.ShowDialog()
                End If
            End If
        Else
            Dim deniedForm As New TitleDragForm("", "")
            deniedForm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' This has an EventHandler shape so Control.Invoke can call it; the table arrives as the
    ''' sender, with EventArgs.Empty as e.
    ''' </summary>
    Private Sub BindTable(ByVal table As DataTable, ByVal e As EventArgs)
        DataGridView1.DataSource = table
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' LoadPageTable runs on the worker thread; Invoke then runs BindTable on the UI thread,
        ' since DataSource must be set there. The worker blocks until the binding finishes, so
        ' RunWorkerCompleted sees the new table.
        Me.Invoke(New EventHandler(AddressOf BindTable), New Object() {PageRepository.LoadPageTable(), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim headerHeight As Integer = DataGridView1.ColumnHeadersHeight
        Dim rowHeight As Integer = DataGridView1.RowTemplate.Height
        ' Calls a member of the grid's data source by late binding before the row count is read,
        ' so lastIndex reflects the grid after that call.
        CallByName(CallByName(DataGridView1.DataSource, "", CallType.Get), "", CallType.Method, "")
        Dim lastIndex As Integer = DataGridView1.RowCount - 1
        Try
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                ' Sorting is turned off on every column, so clicking a header cannot reorder rows.
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try
        Try
            ' A single row is stretched to fill the grid below the header, less 2 pixels, and made
            ' read-only.
            If lastIndex = 0 Then
                DataGridView1.Rows(lastIndex).Height = DataGridView1.Height - headerHeight - (DataGridView1.RowCount - 1) * rowHeight - 2
                DataGridView1.Rows(lastIndex).ReadOnly = True
            Else
                ' With more rows the second-to-last row goes back to normal height and becomes
                ' editable again, undoing any stretch from an earlier load; with no rows this
                ' index is negative, throws, and the Catch skips the sizing.
                DataGridView1.Rows(lastIndex - 1).ReadOnly = False
                DataGridView1.Rows(lastIndex - 1).Height = rowHeight
                ' If the rows above the last one overflow the grid, the last row shrinks to 10
                ' pixels; otherwise it fills the gap. Example: Height 200, header 23, rowHeight
                ' 22, RowCount 5 gives 23 + 4*22 = 111, so the last row gets 200 - 23 - 88 - 2 =
                ' 87; with RowCount 10, 23 + 9*22 = 221 > 200, so it gets 10.
                If headerHeight + (DataGridView1.RowCount - 1) * rowHeight > DataGridView1.Height Then
                    DataGridView1.Rows(lastIndex).Height = 10
                    DataGridView1.Rows(lastIndex).ReadOnly = True
                Else
                    DataGridView1.Rows(lastIndex).Height = DataGridView1.Height - headerHeight - (DataGridView1.RowCount - 1) * rowHeight - 2
                    DataGridView1.Rows(lastIndex).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim lastNumbered As Integer = DataGridView1.Rows.Count - 2
        ' Every row except the last gets a 1-based number in its header cell; with 4 rows, rows 0
        ' to 2 show "1" to "3". With one row the loop runs zero times.
        For i As Integer = 0 To lastNumbered
            Dim number As Integer = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = number.ToString()
        Next
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Renumbers after a removal with the same rule as RowsAdded, so the numbers stay
        ' consecutive.
        Dim lastNumbered As Integer = DataGridView1.Rows.Count - 2
        For i As Integer = 0 To lastNumbered
            Dim number As Integer = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = number.ToString()
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Selecting the last row clears the selection, so it never appears selected; when no
            ' row is selected, SelectedRows(0) throws and the Catch ignores it.
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseClick
        Dim page As PageRecord
        Dim key As String
        Try
            Dim rowIndex As Long = -1
            ' With no current cell this throws, and the Catch makes the click do nothing.
            rowIndex = DataGridView1.CurrentCell.RowIndex
            page = New PageRecord
            key = ""
            ' The first column holds the code used as the key for ReadPageRecord.
            key = CStr(DataGridView1.Rows(CInt(rowIndex)).Cells(0).Value)
            page = PageRepository.ReadPageRecord(key)
            ' currentPage is replaced only when the code is not empty, so a click that finds no
            ' record leaves what cancel and update use.
            If page.Code <> "" Then
                currentPage = page
                ShowPage(page)
                LockInputs()
                ' A successful grid click always returns to view mode, even during an edit, and
                ' drops unsaved typing.
                ToolStripLabel1.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton1.Enabled = False
                ToolStripButton3.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace

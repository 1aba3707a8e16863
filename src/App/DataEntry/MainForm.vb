' Runs a single-table data-entry screen. A grid filled on a background thread lists the records, a
' click on a row loads that record into two text boxes, and toolbar items switch between a
' read-only view mode and an editable add or edit mode. Every toolbar handler first checks the
' same permission and shows a dialog when it is denied. The fields isAdding and currentRecord
' carry state between handlers. After each successful change BackgroundWorker1 reloads the grid,
' and its completion handler appends a read-only filler row that the numbering and selection
' handlers treat as outside the data.
Namespace App.DataEntry
Friend Class MainForm

    ''' <summary>
    ''' Holds the last record loaded by a grid click or written by an edit save. Cancel shows it
    ''' again, and an edit save uses its Name to find the row to update and to decide whether a
    ''' uniqueness check is needed.
    ''' </summary>
    Private currentRecord As App.Models3.RecordState = New App.Models3.RecordState
    ''' <summary>
    ''' Add sets this to True and Edit sets it to False. Only the save handler reads it, to choose
    ''' between insert and update.
    ''' </summary>
    Private isAdding As Boolean

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Loads the grid off the UI thread at startup. The IsBusy guard avoids the exception that
        ' RunWorkerAsync throws when the worker is already running.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        ' The form opens in view mode, and the inputs become editable only through Add or Edit.
        LockInputs()

    End Sub

    '文本框只读设置
    Private Sub LockInputs()
        MyTextBox1.ReadOnly = True
        MyTextBox2.ReadOnly = True
    End Sub
    Private Sub UnlockInputs()
        MyTextBox1.ReadOnly = False
        MyTextBox2.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Builds a fresh record from what is currently in the text boxes, so it reflects unsaved
    ''' typing rather than currentRecord.
    ''' </summary>
    Private Function ReadRecord() As App.Models3.RecordState
        Dim record As New App.Models3.RecordState
        record.Name = MyTextBox1.Text
        record.Description = MyTextBox2.Text
        Return record
    End Function

    Private Sub ShowRecord(ByVal skq As App.Models3.RecordState)

        MyTextBox1.Text = skq.Name
        MyTextBox2.Text = skq.Description

    End Sub

#Region "工具栏按钮"
    ''设置添加状态
    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        Dim allowed As Boolean
        Dim alert As Global.Dialogs.TitleDragForm

        ' Add mode clears the inputs but leaves currentRecord untouched, so Cancel can bring back
        ' the record shown before. While editing, only Cancel and Save stay enabled.
        allowed = al.AccessChecker.HasPermission("冲销单权限", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            isAdding = True
            UnlockInputs()
            ToolStripLabel1.Enabled = False
            ToolStripLabel2.Enabled = False
            ToolStripButton2.Enabled = False
            ToolStripButton1.Enabled = True
            ToolStripButton3.Enabled = True
            ShowRecord(New App.Models3.RecordState)
        Else
            alert = New Global.Dialogs.TitleDragForm("您没有此操作的权限！", "提示")
            alert.ShowDialog()
        End If

    End Sub
    '设置编辑状态
    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        Dim s_code As App.Models3.RecordState
        Dim allowed As Boolean
        Dim alert As Global.Dialogs.TitleDragForm

        allowed = al.AccessChecker.HasPermission("冲销单权限", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            ' Edit mode starts only when the Name box holds text. Otherwise nothing happens and no
            ' message is shown.
            s_code = ReadRecord()
            If s_code.Name <> "" Then
                isAdding = False
                UnlockInputs()
                ToolStripLabel1.Enabled = False
                ToolStripLabel2.Enabled = False
                ToolStripButton2.Enabled = False
                ToolStripButton1.Enabled = True
                ToolStripButton3.Enabled = True
            End If
        Else
            alert = New Global.Dialogs.TitleDragForm("您没有此操作的权限！", "提示")
            alert.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim skp As App.Models3.RecordState
        Dim allowed As Boolean
        Dim alert As Global.Dialogs.TitleDragForm
        Dim exec As App.Dialogs2.ConfirmDialog
        Dim ensure As Boolean
        Dim delete As Boolean
        Dim done As Global.Dialogs.TitleDragForm
        Dim failed As Global.Dialogs.TitleDragForm

        allowed = al.AccessChecker.HasPermission("冲销单权限", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If Not allowed Then
            alert = New Global.Dialogs.TitleDragForm("您没有此操作的权限！", "提示")
            alert.ShowDialog()
            Exit Sub
        End If

        ' Voiding needs a name in the text box and an OK on the confirmation. A cancelled
        ' confirmation ends without any message.
        skp = ReadRecord()
        If skp.Name <> "" Then
            exec = New App.Dialogs2.ConfirmDialog("确定要作废：" & skp.Name, "作废确认")
            ensure = exec.ShowDialog() = System.Windows.Forms.DialogResult.OK
            If ensure Then
                ' The Boolean that RecordExists returns for this name is all that decides between
                ' the success path and the failure message.
                delete = App.Data4.OleDbQueries.RecordExists(skp.Name)
                If delete Then
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not BackgroundWorker1.IsBusy Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                    ' On success both the held record and the display are reset to blank records,
                    ' so a later Cancel shows a blank record.
                    currentRecord = New App.Models3.RecordState
                    ShowRecord(New App.Models3.RecordState)
                    done = New Global.Dialogs.TitleDragForm("作废成功！", "提示")
                    done.ShowDialog()
                Else
                    failed = New Global.Dialogs.TitleDragForm("作废失败！", "提示")
                    failed.ShowDialog()
                End If
            End If
        End If

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim allowed As Boolean
        Dim alert As Global.Dialogs.TitleDragForm

        allowed = al.AccessChecker.HasPermission("冲销单权限", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            ' Returns to view mode and redisplays currentRecord, discarding whatever was typed;
            ' nothing is written.
            LockInputs()
            ToolStripLabel1.Enabled = True
            ToolStripLabel2.Enabled = True
            ToolStripButton2.Enabled = True
            ToolStripButton1.Enabled = False
            ToolStripButton3.Enabled = False
            ShowRecord(currentRecord)
        Else
            alert = New Global.Dialogs.TitleDragForm("您没有此操作的权限！", "提示")
            alert.ShowDialog()
        End If

    End Sub


#Region "关闭按钮"

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim allowed As Boolean
        Dim alert As Global.Dialogs.TitleDragForm
        Dim skp As App.Models3.RecordState
        Dim hqyz As Global.Dialogs.TitleDragForm
        Dim exists As Global.Dialogs.TitleDragForm
        Dim insert As Boolean
        Dim done As Global.Dialogs.TitleDragForm
        Dim failed As Global.Dialogs.TitleDragForm
        Dim edited As App.Models3.RecordState
        Dim isValid As Boolean

        allowed = al.AccessChecker.HasPermission("冲销单权限", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If Not allowed Then
            alert = New Global.Dialogs.TitleDragForm("您没有此操作的权限！", "提示")
            alert.ShowDialog()
            Exit Sub
        End If

        ' isAdding chooses the path: an insert for a new record, or otherwise an update keyed on
        ' currentRecord.Name. Both paths reject a name that is blank after trimming before they
        ' reach the database.
        If isAdding Then
            skp = ReadRecord()
            If skp.Name.Trim() = "" Then
                hqyz = New Global.Dialogs.TitleDragForm("请完整输入需要保存的信息!", "提示")
                hqyz.ShowDialog()
                Exit Sub
            End If

            ' A True lookup for the name blocks the insert and shows the already-exists message.
            If App.Data4.OleDbQueries.ExecuteLookup(skp.Name) Then
                exists = New Global.Dialogs.TitleDragForm("该名称已存在！", "提示")
                exists.ShowDialog()
                Exit Sub
            End If

            insert = App.Data4.OleDbQueries.SaveRecord(skp)
            If insert Then
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If Not BackgroundWorker1.IsBusy Then
                    ' If a reload is already running, no new one is started here, so the grid
                    ' shows whatever that earlier run loads.
                    BackgroundWorker1.RunWorkerAsync()
                End If
                done = New Global.Dialogs.TitleDragForm("保存成功！", "提示")
                done.ShowDialog()
                LockInputs()
                ToolStripLabel1.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton1.Enabled = False
                ToolStripButton3.Enabled = False
                ' After an insert the inputs are cleared but currentRecord still holds the earlier
                ' record, so Cancel would show that earlier record and not the one just saved.
                ShowRecord(New App.Models3.RecordState)
            Else
                failed = New Global.Dialogs.TitleDragForm("保存失败！", "提示")
                failed.ShowDialog()
            End If
        Else
            edited = ReadRecord()
            If edited.Name.Trim() = "" Then
                hqyz = New Global.Dialogs.TitleDragForm("请完整输入需要保存的信息!", "提示")
                hqyz.ShowDialog()
                Exit Sub
            End If

            ' The lookup runs only when the name has changed, so only a rename is checked against
            ' existing names. Example: with a held name A, saving as A skips the lookup, while
            ' saving as B is rejected if the lookup finds B.
            If edited.Name <> currentRecord.Name AndAlso App.Data4.OleDbQueries.ExecuteLookup(edited.Name) Then
                exists = New Global.Dialogs.TitleDragForm("该名称已存在！", "提示")
                exists.ShowDialog()
                Exit Sub
            End If

            ' The old name is passed as the key so that a renamed record can still be located.
            isValid = App.Data4.OleDbQueries.UpdateRecord(edited, currentRecord.Name)
            If isValid Then
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If Not BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
                done = New Global.Dialogs.TitleDragForm("修改成功！", "提示")
                done.ShowDialog()
                LockInputs()
                ToolStripLabel1.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton1.Enabled = False
                ToolStripButton3.Enabled = False
                ' The edited record becomes the held one, so a later Cancel or another edit works
                ' from the saved values and the new name.
                currentRecord = edited
                ShowRecord(currentRecord)
            Else
                failed = New Global.Dialogs.TitleDragForm("修改失败！", "提示")
                failed.ShowDialog()
            End If
        End If

    End Sub

#End Region


#End Region
#Region "数据表格"

    '数据表格设定
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The query runs on the worker thread, and Invoke hands the table to the UI thread, where
        ' the grid must be changed. DoWork returns only after Invoke does, so the data source is
        ' already set when RunWorkerCompleted runs.
        Me.Invoke(New EventHandler(AddressOf SetGridSource), New Object() {App.Data4.OleDbQueries.QueryTable(), EventArgs.Empty})
    End Sub

    Private Sub SetGridSource(ByVal dt As DataTable, ByVal e As System.EventArgs)

        Me.DataGridView1.DataSource = dt

    End Sub

    ''' <summary>
    ''' After each reload, this appends a blank filler row and sizes it to take up the empty space
    ''' below the data rows.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim header As Integer
        Dim row As Integer
        Dim lastRow As Integer
        Dim kl As Integer
        Dim overflow As Boolean

        header = Me.DataGridView1.ColumnHeadersHeight
        row = Me.DataGridView1.RowTemplate.Height
        ' Adds the row through the bound table, because a bound grid's rows come from its data
        ' source. The new row becomes the grid's last row.
        Me.DataGridView1.DataSource.Rows.Add("")
        lastRow = Me.DataGridView1.RowCount - 1

        Try
            ' Turning off sorting keeps the filler row last, since a click on a column header
            ' could otherwise move it among the data rows.
            For kl = 0 To Me.DataGridView1.Columns.Count - 1
                Me.DataGridView1.Columns(kl).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try

        Try
            ' A lastRow of 0 means the table had no data rows, so the filler takes the whole
            ' height below the header. Example: with Height 300 and header 25, the height is
            ' 300-25-0-2 = 273.
            If lastRow = 0 Then
                Me.DataGridView1.Rows(lastRow).Height = Me.DataGridView1.Height - header - (Me.DataGridView1.RowCount - 1) * row - 2
                Me.DataGridView1.Rows(lastRow).ReadOnly = True
            Else
                Me.DataGridView1.Rows(lastRow - 1).ReadOnly = False
                Me.DataGridView1.Rows(lastRow - 1).Height = row
                ' Overflow occurs when the header plus every row except the filler is taller than
                ' the grid, and then the filler shrinks to 10. Example: with header 25, row 22,
                ' RowCount 5 and Height 300, 25+88 = 113 is not over 300, so the filler gets
                ' 300-25-88-2 = 185.
                overflow = header + (Me.DataGridView1.RowCount - 1) * row > Me.DataGridView1.Height
                If overflow Then
                    Me.DataGridView1.Rows(lastRow).Height = 10
                    Me.DataGridView1.Rows(lastRow).ReadOnly = True
                Else
                    Me.DataGridView1.Rows(lastRow).Height = Me.DataGridView1.Height - header - (Me.DataGridView1.RowCount - 1) * row - 2
                    Me.DataGridView1.Rows(lastRow).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Numbers the row headers from 1 for every row except the last one, which leaves the filler
    ''' unnumbered. Example: with 4 data rows plus the filler, Rows.Count-2 = 3, so rows 0 to 3 get
    ''' 1 to 4.
    ''' </summary>
    Private Sub rowsadded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim row As Integer
        Dim t_totallength As Integer = 0
        Dim number As Integer

        t_totallength = Me.DataGridView1.Rows.Count - 2

        For row = 0 To t_totallength
            number = row + 1
            Me.DataGridView1.Rows(row).HeaderCell.Value = number.ToString
        Next

    End Sub

    ''' <summary>
    ''' Applies the same renumbering after rows are removed, so the numbers stay consecutive.
    ''' </summary>
    Private Sub rowstoremove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim row As Integer
        Dim t_totallength As Integer = 0
        Dim number As Integer

        t_totallength = Me.DataGridView1.Rows.Count - 2

        For row = 0 To t_totallength
            number = row + 1
            Me.DataGridView1.Rows(row).HeaderCell.Value = number.ToString
        Next

    End Sub

    Private Sub 选择刷新(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Clears the selection when the last (filler) row is selected, so it never shows as
            ' picked. The Catch absorbs the out-of-range error raised when no row is selected.
            If Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1 Then
                Me.DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try

    End Sub

    '选择行显示
    Private Sub 点选(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick
        Dim s_code As App.Models3.RecordState
        Dim title As String
        Dim row As Long
        Dim pc As Boolean

        Try
            row = -1
            ' The first cell of the clicked row is the key passed to ReadPageRecord. Any error,
            ' such as having no current cell, is swallowed and leaves the form unchanged.
            row = (Me.DataGridView1.CurrentCell.RowIndex)

            title = Me.DataGridView1.Rows(CInt(row)).Cells(0).Value
            s_code = App.Data4.OleDbQueries.ReadPageRecord(title)

            pc = s_code.Name <> ""

            ' Replaced only after the Name check, so a click that finds no record leaves what
            ' cancel and edit-save use.
            If pc Then
                ' A hit also leaves add or edit mode and returns to view mode, discarding any
                ' unsaved input.
                currentRecord = s_code
                ShowRecord(s_code)
                LockInputs()
                ToolStripLabel1.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton1.Enabled = False
                ToolStripButton3.Enabled = False
            End If
        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
End Namespace

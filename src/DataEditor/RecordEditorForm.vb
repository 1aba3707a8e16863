' Drives a form that lists records in a grid and lets the user browse, add, edit and remove one
' record's server address and database name through two text boxes. A background worker loads the
' table through DatabaseReader.QueryTable and hands the binding to the UI thread. When the load
' completes, the grid's last row is sized and locked. Each toolbar handler first checks HasAccess,
' then moves the form between a browse state and an edit state by toggling the boxes' read-only
' flags and the buttons' enabled flags. isAdding decides which DatabaseReader call save makes, and
' currentSettings holds the record that cancel restores.
Imports System.ComponentModel
Imports App.Config
Imports DataAccess
Imports Dialogs
Imports App.Dialogs2

Namespace DataEditor
Partial Class RecordEditorForm
    ''' <summary>
    ''' Last record taken from the grid or saved in edit mode. It is declared as Object, so every
    ''' read casts it back to ConnectionSettings.
    ''' </summary>
    Private currentSettings As Object = New ConnectionSettings()
    ''' <summary>
    ''' Set to True by the add button and False by the edit button; only the save handler reads it,
    ''' to pick its branch.
    ''' </summary>
    Private isAdding As Boolean

    Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' Starts the first grid load and puts the inputs into browse mode. The IsBusy check avoids
    ''' calling RunWorkerAsync while a load runs, which would throw InvalidOperationException.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        LockInputs()
    End Sub

    Private Sub LockInputs()
        MyTextBox1.ReadOnly = True
        MyTextBox2.ReadOnly = True
    End Sub

    Private Sub UnlockInputs()
        MyTextBox1.ReadOnly = False
        MyTextBox2.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Builds a new ConnectionSettings from the two boxes; the first box's server address is what
    ''' delete, lookup and existence checks use to identify a record.
    ''' </summary>
    Private Function ReadSettingsFromInputs() As ConnectionSettings
        Dim settings As New ConnectionSettings
        settings.ServerAddress = MyTextBox1.Text
        settings.DatabaseName = MyTextBox2.Text
        Return settings
    End Function

    Private Sub ShowSettings(ByVal settings As ConnectionSettings)
        MyTextBox1.Text = settings.ServerAddress
        MyTextBox2.Text = settings.DatabaseName
    End Sub

    ''' <summary>
    ''' Passes a resource string and two values from AppCore.Settings2.Slot09, cast to
    ''' bi.AppSettings, to al.AccessChecker.CheckAccess; a False result makes every toolbar handler
    ''' show message 4242 instead.
    ''' </summary>
    Private Function HasAccess() As Boolean
        Return al.AccessChecker.CheckAccess(Localization.ResourceStrings.GetString(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
    End Function

    ''' <summary>
    ''' Shows the looked-up text modally with a fixed caption, so the calling handler waits until
    ''' the user closes it.
    ''' </summary>
    Private Sub ShowMessage(ByVal textKey As Integer)
        Dim message As New TitleDragForm(Localization.ResourceStrings.GetString(textKey), Localization.ResourceStrings.GetString(4188))
        message.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same start logic as Form_Load without locking inputs; if a load is already running, this
    ''' request is skipped.
    ''' </summary>
    Private Sub ReloadList()
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Browse state: add, edit and delete are enabled; cancel and save are disabled. SetEditButtons
    ''' is the exact inverse.
    ''' </summary>
    Private Sub SetBrowseButtons()
        ToolStripLabel1.Enabled = True
        ToolStripLabel2.Enabled = True
        ToolStripButton2.Enabled = True
        ToolStripButton1.Enabled = False
        ToolStripButton3.Enabled = False
    End Sub

    Private Sub SetEditButtons()
        ToolStripLabel1.Enabled = False
        ToolStripLabel2.Enabled = False
        ToolStripButton2.Enabled = False
        ToolStripButton1.Enabled = True
        ToolStripButton3.Enabled = True
    End Sub

    '删除数据
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Does nothing when the address box is empty. After a confirmed, successful removal the
        ' list reloads and both currentSettings and the inputs are cleared, so a later cancel
        ' shows blank fields.
        Dim allowed As Boolean = HasAccess()
        If allowed Then
            Dim settings As New ConnectionSettings
            settings = ReadSettingsFromInputs()
            If settings.ServerAddress <> "" Then
                Dim confirm As New ConfirmDialog(Localization.ResourceStrings.GetString(36074) & settings.ServerAddress, Localization.ResourceStrings.GetString(12512))
                If confirm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If DatabaseReader.RemoveRecord(settings.ServerAddress) Then
                        ReloadList()
                        currentSettings = New ConnectionSettings
                        ShowSettings(New ConnectionSettings)
                        ShowMessage(25170)
                    Else
                        ShowMessage(25184)
                    End If
                End If
            End If
        Else
            ShowMessage(4242)
        End If
    End Sub

    '修改数据
    Private Sub ToolStripLabel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        ' Needs a displayed record, meaning a non-empty address. Both boxes are unlocked and then
        ' the first is locked again, so only the database name can change and the address sent on
        ' save stays the same.
        Dim allowed As Boolean = HasAccess()
        If allowed Then
            Dim settings As New ConnectionSettings
            settings = ReadSettingsFromInputs()
            If settings.ServerAddress <> "" Then
                isAdding = False
                UnlockInputs()
                MyTextBox1.ReadOnly = True
                SetEditButtons()
            End If
        Else
            ShowMessage(4242)
        End If
    End Sub

    '取消
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Refills the inputs from currentSettings, which discards typed changes. isAdding keeps
        ' its value until the next add or edit.
        Dim allowed As Boolean = HasAccess()
        If allowed Then
            LockInputs()
            SetBrowseButtons()
            ShowSettings(CType(currentSettings, ConnectionSettings))
        Else
            ShowMessage(4242)
        End If
    End Sub

    '新增数据
    Private Sub ToolStripLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        ' Clears the inputs but leaves currentSettings as it is, so cancel brings the previous
        ' record back.
        Dim allowed As Boolean = HasAccess()
        If allowed Then
            isAdding = True
            UnlockInputs()
            SetEditButtons()
            ShowSettings(New ConnectionSettings)
        Else
            ShowMessage(4242)
        End If
    End Sub

    '保存数据
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim allowed As Boolean = HasAccess()
        If allowed Then
            ' Add branch: both fields must be non-blank, and an address that already exists is
            ' rejected before DatabaseReader.UpdateRecord is called. On success the form returns
            ' to browse mode with empty inputs.
            If isAdding Then
                Dim settings As New ConnectionSettings
                settings = ReadSettingsFromInputs()
                ' Trim makes whitespace count as blank; an address of "   " gives message 36094.
                If settings.DatabaseName.Trim() = "" Or settings.ServerAddress.Trim() = "" Then
                    ShowMessage(36094)
                ElseIf DatabaseReader.CheckRecordExists(settings.ServerAddress) Then
                    ShowMessage(36130)
                ElseIf DatabaseReader.UpdateRecord(settings) Then
                    ReloadList()
                    ShowMessage(25264)
                    LockInputs()
                    SetBrowseButtons()
                    ShowSettings(New ConnectionSettings)
                Else
                    ShowMessage(25278)
                End If
            Else
                ' Edit branch: there is no blank check. The inputs go to
                ' DatabaseReader.InsertRecord, and on success they become currentSettings and stay
                ' displayed.
                Dim edited As New ConnectionSettings
                edited = ReadSettingsFromInputs()
                If DatabaseReader.InsertRecord(edited) Then
                    ReloadList()
                    ShowMessage(25292)
                    LockInputs()
                    SetBrowseButtons()
                    currentSettings = edited
                    ShowSettings(CType(currentSettings, ConnectionSettings))
                Else
                    ShowMessage(25306)
                End If
            End If
        Else
            ShowMessage(4242)
        End If
    End Sub

    ''' <summary>
    ''' Has the (sender, e) shape of EventHandler so DoWork can pass it to Control.Invoke; the
    ''' DataTable arrives in the sender slot.
    ''' </summary>
    Private Sub BindData(ByVal data As DataTable, ByVal e As EventArgs)
        DataGridView1.DataSource = data
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' QueryTable runs on the worker thread while the array is built. Invoke then blocks until
        ' BindData has set DataSource on the UI thread, the only thread allowed to touch the grid.
        Me.Invoke(New EventHandler(AddressOf BindData), New Object() {DatabaseReader.QueryTable(), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim headerHeight As Integer = DataGridView1.ColumnHeadersHeight
        Dim rowHeight As Integer = DataGridView1.RowTemplate.Height
        ' Late-bound call: reads a member named by resource 25320 from the data source and calls a
        ' method named by resource 8066 on it with an empty string.
        CallByName(CallByName(DataGridView1.DataSource, Localization.ResourceStrings.GetString(25320), CallType.Get), Localization.ResourceStrings.GetString(8066), CallType.Method, "")
        ' The final grid row serves as a filler. It is stretched to take up leftover space and
        ' made read-only.
        Dim lastRow As Integer = DataGridView1.RowCount - 1
        Try
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try

        Try
            ' With a single row, the filler takes the whole body: a grid height of 300 and a
            ' header of 30 give 300 - 30 - 0 - 2 = 268.
            If lastRow = 0 Then
                DataGridView1.Rows(lastRow).Height = DataGridView1.Height - headerHeight - (DataGridView1.RowCount - 1) * rowHeight - 2
                DataGridView1.Rows(lastRow).ReadOnly = True
            Else
                ' Resets the row above the filler to template height and makes it editable.
                DataGridView1.Rows(lastRow - 1).ReadOnly = False
                DataGridView1.Rows(lastRow - 1).Height = rowHeight
                ' If the data rows overflow the grid, the filler shrinks to 10 pixels. Otherwise
                ' it takes the leftover: height 300, header 30, 5 rows of 22 give 30 + 88 < 300,
                ' so 300 - 30 - 88 - 2 = 180.
                If headerHeight + (DataGridView1.RowCount - 1) * rowHeight > DataGridView1.Height Then
                    DataGridView1.Rows(lastRow).Height = 10
                    DataGridView1.Rows(lastRow).ReadOnly = True
                Else
                    DataGridView1.Rows(lastRow).Height = DataGridView1.Height - headerHeight - (DataGridView1.RowCount - 1) * rowHeight - 2
                    DataGridView1.Rows(lastRow).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Numbers the row headers from 1 and skips the last row. It runs on every add so the
        ' numbers stay consecutive.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            Dim number As Integer = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = number.ToString()
        Next
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Renumbers after a removal so no gaps remain.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            Dim number As Integer = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = number.ToString()
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Keeps the filler row from staying selected. An empty selection makes SelectedRows(0)
            ' throw, and the Catch swallows that.
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseClick
        Try
            Dim rowIndex As Long = -1
            ' CurrentCell is Nothing when no cell is current; the resulting exception is swallowed
            ' and the form stays as it was.
            rowIndex = DataGridView1.CurrentCell.RowIndex
            Dim settings As New ConnectionSettings
            Dim key As String = ""
            ' The first column's cell value is the key passed to ReadRecord.
            key = CStr(DataGridView1.Rows(CInt(rowIndex)).Cells(0).Value)
            settings = DatabaseReader.ReadRecord(key)
            ' A lookup that returns an empty server address leaves currentSettings, the inputs
            ' and the buttons unchanged.
            If settings.ServerAddress <> "" Then
                currentSettings = settings
                ShowSettings(settings)
                ' Clicking a row locks the inputs and returns to browse mode, which also ends any
                ' unsaved add or edit.
                LockInputs()
                SetBrowseButtons()
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace

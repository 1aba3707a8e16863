' Edits SessionState records through six text boxes and a grid, using RecordAccess to load, save,
' update and remove them. A BackgroundWorker fetches the table with RecordAccess.LoadTable, hands
' it to the UI thread for binding, and on completion styles the grid's last row as a filler.
' Clicking a grid row loads that record into currentRecord and the boxes in read-only browse mode.
' The new and modify commands unlock the boxes and set isAdding, the save button branches on that
' flag, and the cancel button restores currentRecord. Every toolbar handler first calls
' al.AccessChecker.edk and stops with a message when it returns False.
Imports App.Models2
Imports App.Records
Imports Localization


Namespace RecordEditor
Partial Class RecordEditorForm

    ''' <summary>
    ''' Last record loaded from the grid or saved by modify, held as Object and cast back to
    ''' SessionState wherever it is read. Cancel restores it into the boxes, and modify uses its
    ''' Name as the key of the record to replace.
    ''' </summary>
    Private currentRecord As Object = New SessionState()
    ''' <summary>
    ''' Set True by ToolStripLabel1 and False by ToolStripLabel2. ToolStripButton3 reads it to
    ''' choose between SaveRecord and UpdateRecord.
    ''' </summary>
    Private isAdding As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub 不可用Lb()
        MyTextBox1.ReadOnly = True
        MyTextBox2.ReadOnly = True
        MyTextBox3.ReadOnly = True
        MyTextBox4.ReadOnly = True
        MyTextBox5.ReadOnly = True
        MyTextBox6.ReadOnly = True
    End Sub

    Private Sub 可用Lb()
        MyTextBox1.ReadOnly = False
        MyTextBox2.ReadOnly = False
        MyTextBox3.ReadOnly = False
        MyTextBox4.ReadOnly = False
        MyTextBox5.ReadOnly = False
        MyTextBox6.ReadOnly = False
    End Sub

    ''' <summary>
    ''' The box-to-field mapping does not follow box order: box 2 is Path, box 3 Notes, box 4
    ''' Description. 赋值Lb must use the same mapping, or a save after a load would swap fields.
    ''' </summary>
    Private Function 取值Lb() As SessionState
        '从文本框读取内容
        Dim c As New SessionState
        c.Name = MyTextBox1.Text
        c.Description = MyTextBox4.Text
        c.Path = MyTextBox2.Text
        c.Label = MyTextBox5.Text
        c.Comment = MyTextBox6.Text
        c.Notes = MyTextBox3.Text
        Return c
    End Function

    Private Sub 赋值Lb(ByVal c As SessionState)
        '把内容写入文本框
        MyTextBox1.Text = c.Name
        MyTextBox4.Text = c.Description
        MyTextBox2.Text = c.Path
        MyTextBox5.Text = c.Label
        MyTextBox6.Text = c.Comment
        MyTextBox3.Text = c.Notes
    End Sub

    ''' <summary>
    ''' Starts the first table load and opens in read-only mode. The IsBusy check avoids calling
    ''' RunWorkerAsync on a worker that is still running, which would throw.
    ''' </summary>
    Private Sub v_frm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True

        If BackgroundWorker1.IsBusy = False Then
            BackgroundWorker1.RunWorkerAsync()
        End If

        Call 不可用Lb()
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        '清空文本
        Dim ok As Boolean = al.AccessChecker.edk(ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If ok = False Then
            Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            f.ShowDialog()
            Exit Sub
        End If

        ' Enters add mode: boxes become editable, new/modify/delete are disabled, cancel and save
        ' are enabled, and the boxes are emptied by writing a blank SessionState.
        isAdding = True
        Call 可用Lb()

        ToolStripLabel1.Enabled = False
        ToolStripLabel2.Enabled = False
        ToolStripButton2.Enabled = False
        ToolStripButton1.Enabled = True
        ToolStripButton3.Enabled = True

        Call 赋值Lb(New SessionState())
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        '修改
        Dim ok As Boolean = al.AccessChecker.edk(ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If ok = False Then
            Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            f.ShowDialog()
            Exit Sub
        End If

        Dim c As New SessionState
        c = 取值Lb()

        ' Edit mode opens only when the Name box holds text, meaning a record is shown; with an
        ' empty Name the click does nothing.
        If c.Name <> "" Then
            isAdding = False
            Call 可用Lb()

            ToolStripLabel1.Enabled = False
            ToolStripLabel2.Enabled = False
            ToolStripButton2.Enabled = False
            ToolStripButton1.Enabled = True
            ToolStripButton3.Enabled = True
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        '删除
        Dim ok As Boolean = al.AccessChecker.edk(ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If ok = False Then
            Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            f.ShowDialog()
            Exit Sub
        End If

        Dim c As New SessionState
        c = 取值Lb()

        If c.Name <> "" Then
            ' The prompt text is joined with the record name, and only an OK result goes on to
            ' remove it.
            Dim d As New App.Dialogs2.ConfirmDialog(ResourceStrings.agff(34320) & c.Name, ResourceStrings.agff(12512))
            If d.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' On success the grid reloads, unless a load is already running, in which case no
                ' second load is queued. currentRecord is reset so a later cancel shows blank
                ' boxes rather than the deleted record.
                If RecordAccess.RemoveRecord(c.Name) Then
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If BackgroundWorker1.IsBusy = False Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If

                    currentRecord = New SessionState()
                    Call 赋值Lb(New SessionState())

                    Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(25170), ResourceStrings.agff(4188))
                    f.ShowDialog()
                Else
                    Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(25184), ResourceStrings.agff(4188))
                    f.ShowDialog()
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim ok As Boolean = al.AccessChecker.edk(ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If ok = False Then
            Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            f.ShowDialog()
            Exit Sub
        End If

        ' Cancel returns to browse mode and rewrites the boxes from currentRecord, discarding
        ' anything typed.
        Call 不可用Lb()

        ToolStripLabel1.Enabled = True
        ToolStripLabel2.Enabled = True
        ToolStripButton2.Enabled = True
        ToolStripButton1.Enabled = False
        ToolStripButton3.Enabled = False

        Call 赋值Lb(CType(currentRecord, SessionState))
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim ok As Boolean = al.AccessChecker.edk(ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If ok = False Then
            Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            f.ShowDialog()
            Exit Sub
        End If

        If isAdding = True Then
            '添加
            Dim c As New SessionState
            c = 取值Lb()

            ' Trim makes a name of only spaces fail the same way as an empty one.
            If c.Name.Trim() = "" Then
                Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(34340), ResourceStrings.agff(4188))
                f.ShowDialog()
                Exit Sub
            End If

            ' A True result from TryLoadRecord is treated as "name already exists", so adding
            ' never overwrites a stored record.
            If RecordAccess.TryLoadRecord(c.Name) Then
                Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(34364), ResourceStrings.agff(4188))
                f.ShowDialog()
                Exit Sub
            End If

            If RecordAccess.SaveRecord(c) Then
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If BackgroundWorker1.IsBusy = False Then
                    BackgroundWorker1.RunWorkerAsync()
                End If

                Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(25264), ResourceStrings.agff(4188))
                f.ShowDialog()

                Call 不可用Lb()

                ToolStripLabel1.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton1.Enabled = False
                ToolStripButton3.Enabled = False

                ' After an add, the boxes are cleared and currentRecord is left unchanged.
                Call 赋值Lb(New SessionState())
            Else
                Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(25278), ResourceStrings.agff(4188))
                f.ShowDialog()
            End If
        Else
            '修改
            Dim c As New SessionState
            c = 取值Lb()

            If c.Name.Trim() = "" Then
                Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(34340), ResourceStrings.agff(4188))
                f.ShowDialog()
                Exit Sub
            End If

            ' The duplicate lookup runs only when the name changed. Editing "A" and keeping "A"
            ' skips it, while renaming "A" to "B" is refused if "B" already exists.
            If c.Name <> CType(currentRecord, SessionState).Name AndAlso RecordAccess.TryLoadRecord(c.Name) Then
                Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(34364), ResourceStrings.agff(4188))
                f.ShowDialog()
                Exit Sub
            End If

            ' The old name is passed as the key, so a rename replaces the original record instead
            ' of adding a second one.
            If RecordAccess.UpdateRecord(c, CType(currentRecord, SessionState).Name) Then
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If BackgroundWorker1.IsBusy = False Then
                    BackgroundWorker1.RunWorkerAsync()
                End If

                Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(25292), ResourceStrings.agff(4188))
                f.ShowDialog()

                Call 不可用Lb()

                ToolStripLabel1.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton1.Enabled = False
                ToolStripButton3.Enabled = False

                ' currentRecord takes the saved values, so a later cancel restores what was just
                ' stored.
                currentRecord = c
                Call 赋值Lb(CType(currentRecord, SessionState))
            Else
                Dim f As New Dialogs.TitleDragForm(ResourceStrings.agff(25306), ResourceStrings.agff(4188))
                f.ShowDialog()
            End If
        End If
    End Sub

    Private Sub backgroundworker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Invoke's arguments are evaluated before the call, so LoadTable runs on the worker thread
        ' and only the DataSource assignment in Data runs on the UI thread. Data fits EventHandler
        ' through relaxed delegate conversion.
        Me.Invoke(New EventHandler(AddressOf Data), New Object() {RecordAccess.LoadTable(), EventArgs.Empty})
    End Sub

    Private Sub Data(ByVal e As System.Data.DataTable, ByVal e1 As System.EventArgs)
        Me.DataGridView1.DataSource = e
    End Sub

    Private Sub backgroundworker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim Height As Integer = Me.DataGridView1.ColumnHeadersHeight '获取列头部高度
        Dim Rows As Integer = Me.DataGridView1.RowTemplate.Height '单行高度

        ' Late-bound call: reads the property named by resource string 25320 from the bound table,
        ' then invokes on that result the method named by resource string 8066, passing one empty
        ' string.
        CallByName(CallByName(Me.DataGridView1.DataSource, ResourceStrings.agff(25320), CallType.Get), ResourceStrings.agff(8066), CallType.Method, "")

        Dim LastRow As Integer = Me.DataGridView1.RowCount - 1 '最后一行

        Try
            ' Turning off sorting on each column keeps rows in loaded order, so the filler row
            ' stays last.
            For i As Integer = 0 To Me.DataGridView1.Columns.Count - 1

                With Me.DataGridView1
                    .Columns.Item(i).SortMode = DataGridViewColumnSortMode.NotSortable

                End With

            Next
        Catch
        End Try

        ' Any failure here, such as an empty grid where LastRow is −1, is swallowed, leaving row
        ' heights as they were.
        Try
            ' The last row is a filler stretched to fill the grid. With only one row, its height
            ' is the grid height minus the header height minus 2.
            If LastRow = 0 Then
                Me.DataGridView1.Rows(LastRow).Height = Me.DataGridView1.Height - Height - (Me.DataGridView1.RowCount - 1) * Rows - 2
                Me.DataGridView1.Rows(LastRow).ReadOnly = True
            Else
                ' The row before the filler gets the template height and is made editable again.
                Me.DataGridView1.Rows(LastRow - 1).ReadOnly = False
                Me.DataGridView1.Rows(LastRow - 1).Height = Rows

                ' H is True when the header plus the normal rows overflow the grid. For example,
                ' with grid 300, header 25, row 22 and RowCount 5: 25+4×22=113 does not overflow,
                ' so the filler gets 300−25−88−2=185. With RowCount 14: 25+13×22=311 > 300, so the
                ' filler shrinks to 10.
                Dim H As Boolean = Height + (Me.DataGridView1.RowCount - 1) * Rows > Me.DataGridView1.Height '获取表格高度 判断是否有垂直滚动条 如果还会出现就是超出了

                If H = True Then
                    Me.DataGridView1.Rows(LastRow).Height = 10
                    Me.DataGridView1.Rows(LastRow).ReadOnly = True
                Else
                    Me.DataGridView1.Rows(LastRow).Height = Me.DataGridView1.Height - Height - (Me.DataGridView1.RowCount - 1) * Rows - 2
                    Me.DataGridView1.Rows(LastRow).ReadOnly = True
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub


#Region "表显示设置"
    Private Sub DataGridView1_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Numbers every row except the last one. With a single row the loop runs from 0 to −1 and
        ' sets nothing.
        Dim LastRow As Integer = Me.DataGridView1.Rows.Count - 2

        For i As Integer = 0 To LastRow
            Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString '显示行号
        Next
    End Sub


    Private Sub DataGridView1_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim LastRow As Integer = Me.DataGridView1.Rows.Count - 2

        For i As Integer = 0 To LastRow
            Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString '显示行号
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' SelectedRows(0) throws when nothing is selected; the catch ignores that case.
        Try
            '最后一行是填充行 不允许选中
            If Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1 Then
                Me.DataGridView1.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick
        ' Any failure, such as a missing CurrentCell or a non-string key cell, is swallowed and
        ' leaves the form state untouched.
        Try
            Dim index As Long = -1

            index = DataGridView1.CurrentCell.RowIndex

            Dim c As SessionState = New SessionState

            Dim T As String = ""

            ' The first column's value is the key passed to ReadRecord.
            T = CStr(DataGridView1.Rows(CInt(index)).Cells(0).Value)

            c = CType(RecordAccess.ReadRecord(T), SessionState)

            ' currentRecord is replaced only when Name is not empty, so it matches the fields.

            If c.Name <> "" Then
                currentRecord = c
                Call 赋值Lb(c)
                Call 不可用Lb()

                ' Switches to browse mode even if an add or modify was in progress, dropping the
                ' unsaved edits without a prompt.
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

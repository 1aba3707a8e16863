' Shows a table of records in DataGridView1 and uses DataGridView2 as a totals strip whose column
' widths follow it. Background workers do the loading: worker 1 (on load and ToolStripButton1) and
' worker 3 (on ToolStripButton2) bind the table on the UI thread and store the first record in
' 数据对象集, and worker 2 fills the combo box. Each completion handler then lays out the rows, writes
' the totals and computes the balance shown in Label8. The balance is the stored balance plus the
' weight total plus MyTextBox3 minus MyTextBox4. Worker 3's completion can also insert a new
' SessionRecord and then reload through worker 1.
Imports System.ComponentModel

Namespace ReportViewer
Class ReportForm
    ''' <summary>
    ''' Starts as a new record so Balance can be read by the TextChanged handlers before any load
    ''' has finished; each load replaces it from the worker thread.
    ''' </summary>
    Dim 数据对象集 As Timekeeping.SessionRecord = New Timekeeping.SessionRecord
    ''' <summary>
    ''' Passed to ReadStringColumn; its items go into MyComboBox1 only when that call returned True.
    ''' </summary>
    Dim 数据集对象 As Object()
    Dim 加载标志 As Boolean

    Public Sub New()
        InitializeComponent()
        ' BackgroundWorker2_DoWork has no Handles clause, so this line is what connects it;
        ' without it worker 2 would do nothing and the combo box would stay empty.
        AddHandler BackgroundWorker2.DoWork, AddressOf BackgroundWorker2_DoWork
    End Sub

    ''' <summary>
    ''' Reached only through Invoke from workers 1 and 3, so the DataSource change always happens on
    ''' the UI thread.
    ''' </summary>
    Private Sub 进货单加载中央(ByVal MyTable As DataTable, ByVal e As System.EventArgs)
        DataGridView1.DataSource = MyTable
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Invoke runs the grid binding on the UI thread, while LoadAllRecords itself runs on the
        ' worker thread. The table goes in as the handler's first parameter.
        Invoke(New EventHandler(AddressOf 进货单加载中央), New Object() {Reporting.DataAccess12.LoadAllRecords(), EventArgs.Empty})
        数据对象集 = ReportData2.ReportQueries.LoadFirstRecord()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork, so 数据对象集 already holds the loaded record. Example for
    ''' Label8: Balance 100, weight total 25, MyTextBox3 "5", MyTextBox4 "3" gives 127; Val turns
    ''' text that is not a number into 0.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        设置单元格()
        设置合计()
        MyTextBox1.Text = 数据对象集.Balance.ToString()
        MyTextBox2.Text = 计算重量合计().ToString()
        Label8.Text = (数据对象集.Balance + 计算重量合计() + Val(Me.MyTextBox3.Text) - Val(Me.MyTextBox4.Text)).ToString() & ho.ResourceStrings.GetString(80412)
    End Sub

    ''' <summary>
    ''' 设置单元格
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 设置单元格()
        Dim 列头高度 As Integer = Me.DataGridView1.ColumnHeadersHeight
        Dim 行高 As Integer = Me.DataGridView1.RowTemplate.Height
        ' Late-bound call: gets the property named by resource 25320 from the bound data source
        ' and calls the method named by resource 8066 on it with an empty string.
        CallByName(CallByName(Me.DataGridView1.DataSource, ho.ResourceStrings.GetString(25320), CallType.Get), ho.ResourceStrings.GetString(8066), CallType.Method, "")
        '最后一行
        Dim 最后行 As Integer = Me.DataGridView1.RowCount - 1
        ' Errors here are discarded so that the row layout below still runs.
        Try
            For i As Integer = 0 To Me.DataGridView1.Columns.Count - 1
                '单击列头排序则取消
                Me.DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try
        Try
            ' With one row, that row fills the grid below the header. Example: Height 300, header
            ' 25 gives 300 - 25 - 0 - 2 = 273.
            If 最后行 = 0 Then
                Me.DataGridView1.Rows(最后行).Height = Me.DataGridView1.Height - 列头高度 - (Me.DataGridView1.RowCount - 1) * 行高 - 2
                '最后一行不能编辑
                Me.DataGridView1.Rows(最后行).ReadOnly = True
            Else
                ' The previous last row may have been stretched and made read-only by an earlier
                ' load, so it is reset to an editable row of template height.
                Me.DataGridView1.Rows(最后行 - 1).ReadOnly = False
                Me.DataGridView1.Rows(最后行 - 1).Height = 行高
                ' Example: header 25, row height 22, Height 300. With 15 rows, 25 + 14*22 = 333 >
                ' 300, so the filler shrinks to 10. With 5 rows it becomes 300 - 25 - 88 - 2 =
                ' 185.
                If 列头高度 + (Me.DataGridView1.RowCount - 1) * 行高 > Me.DataGridView1.Height Then
                    Me.DataGridView1.Rows(最后行).Height = 10
                    Me.DataGridView1.Rows(最后行).ReadOnly = True
                Else
                    Me.DataGridView1.Rows(最后行).Height = Me.DataGridView1.Height - 列头高度 - (Me.DataGridView1.RowCount - 1) * 行高 - 2
                    Me.DataGridView1.Rows(最后行).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
        设置列宽()
    End Sub

    '创建一行时加载新行的行头数字
    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Renumbers every row except the filler after each addition. Example: 4 rows get headers
        ' 1, 2, 3 and a blank filler.
        For i As Integer = 0 To Me.DataGridView1.Rows.Count - 2
            Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
        Next
    End Sub

    '删除一行时减少行号
    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Same renumbering after a removal, so the numbers stay contiguous.
        For i As Integer = 0 To Me.DataGridView1.Rows.Count - 2
            Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' With nothing selected, SelectedRows(0) throws and the catch ignores it; a selection
            ' on the filler row is cleared.
            Dim a As Boolean = ((Me.DataGridView1.SelectedRows(0).Index) = (Me.DataGridView1.Rows.Count - 1))
            If a Then
                Me.DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies widths by column index. If DataGridView1 has more columns than DataGridView2, the
    ''' exception stops the loop and leaves the columns already copied as they are.
    ''' </summary>
    Private Sub 设置列宽()
        Try
            For i As Integer = 0 To Me.DataGridView1.Columns.Count - 1
                Me.DataGridView2.Columns(i).Width = Me.DataGridView1.Columns(i).Width
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 添加表头
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 添加表头()
        ' Builds six blank, unbound columns named "0" to "5", matching the six cells that 读取行数据
        ' reads. 设置合计 writes into columns 3 and 4.
        Me.DataGridView2.Columns.Clear()
        Me.DataGridView2.DataSource = Nothing
        Me.DataGridView2.Columns.Add(CStr(0), "")
        Me.DataGridView2.Columns.Add(CStr(1), "")
        Me.DataGridView2.Columns.Add(CStr(2), "")
        Me.DataGridView2.Columns.Add(CStr(3), "")
        Me.DataGridView2.Columns.Add(CStr(4), "")
        Me.DataGridView2.Columns.Add(CStr(5), "")
        For i As Integer = 0 To Me.DataGridView2.Columns.Count - 1
            Me.DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Me.DataGridView2.TopLeftHeaderCell.Value = ho.ResourceStrings.GetString(49778)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' On a failed check the handler shows a message and returns, so no worker starts.
        Dim 有权限 As Boolean = al.AccessChecker.HasPermission(ho.ResourceStrings.GetString(4388), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If Not 有权限 Then
            Dim 提示 As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(4242), ho.ResourceStrings.GetString(4188))
            提示.ShowDialog()
            Return
        End If
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws on a busy worker, so a click during a running load does not start
        ' a second one.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        BackgroundWorker2.WorkerReportsProgress = True
        BackgroundWorker2.WorkerSupportsCancellation = True
        If Not BackgroundWorker2.IsBusy Then
            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Adds cell 3 of every row except the filler, reading each row through 读取行数据.
    ''' </summary>
    Private Function 计算数量合计() As Double
        Dim 合计 As Double = 0
        For i As Integer = 0 To Me.DataGridView1.RowCount - 2
            Dim 行 As New Clock.TimestampCache
            行 = 读取行数据(i)
            合计 += 行.Amount
        Next
        Return 合计
    End Function

    Private Function 计算重量合计() As Double
        Dim 合计 As Double = 0
        For i As Integer = 0 To Me.DataGridView1.RowCount - 2
            Dim 行 As New Clock.TimestampCache
            行 = 读取行数据(i)
            合计 += 行.Weight
        Next
        Return 合计
    End Function

    ''' <summary>
    ''' Reads cells 0 to 5 by position, so the bound table's column order must match these fields;
    ''' CDate and CDbl set the types each cell must convert to.
    ''' </summary>
    Private Function 读取行数据(ByVal 行号 As Integer) As Clock.TimestampCache
        Dim 行 As Clock.TimestampCache = New Clock.TimestampCache
        行.FirstText = CStr(Me.DataGridView1.Rows(行号).Cells(0).Value)
        行.CurrentDate = CDate(Me.DataGridView1.Rows(行号).Cells(1).Value)
        行.SecondText = CStr(Me.DataGridView1.Rows(行号).Cells(2).Value)
        行.Amount = CDbl(Me.DataGridView1.Rows(行号).Cells(3).Value)
        行.Weight = CDbl(Me.DataGridView1.Rows(行号).Cells(4).Value)
        行.Label = CStr(Me.DataGridView1.Rows(行号).Cells(5).Value)
        Return 行
    End Function

    ''' <summary>
    ''' The header text of DataGridView2 columns 3 and 4 shows the totals, then the widths are
    ''' synced again.
    ''' </summary>
    Private Sub 设置合计()
        Me.DataGridView2.Columns(3).HeaderText = 计算数量合计().ToString()
        Me.DataGridView2.Columns(4).HeaderText = 计算重量合计().ToString()
        设置列宽()
    End Sub

    ''' <summary>
    ''' Keeps the totals strip aligned when the main grid is resized.
    ''' </summary>
    Private Sub DataGridView1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SizeChanged
        设置列宽()
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        加载标志 = App.Data3.OleDbHelper.ReadStringColumn(数据集对象)
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ' A blank first item lets the combo show no choice; ToolStripButton2 refuses to save while
        ' its text is empty.
        If 加载标志 Then
            MyComboBox1.Items.Clear()
            MyComboBox1.Items.Add("")
            For i As Integer = 0 To 数据集对象.Length - 1
                MyComboBox1.Items.Add(数据集对象(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Recomputes Label8 on each edit and rescans the grid for the weight total; MyTextBox3 is
    ''' added to the balance.
    ''' </summary>
    Private Sub MyTextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox3.TextChanged
        Label8.Text = (数据对象集.Balance + 计算重量合计() + Val(Me.MyTextBox3.Text) - Val(Me.MyTextBox4.Text)).ToString() & ho.ResourceStrings.GetString(80412)
    End Sub

    ''' <summary>
    ''' MyTextBox4 is subtracted from the balance.
    ''' </summary>
    Private Sub MyTextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyTextBox4.TextChanged
        Label8.Text = (数据对象集.Balance + 计算重量合计() + Val(Me.MyTextBox3.Text) - Val(Me.MyTextBox4.Text)).ToString() & ho.ResourceStrings.GetString(80412)
    End Sub

    ''' <summary>
    ''' Saving needs permission and a combo entry. Worker 3 reloads the data first, so the saved
    ''' balance is based on the latest stored record.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim 有权限 As Boolean = al.AccessChecker.HasPermission(ho.ResourceStrings.GetString(4388), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If Not 有权限 Then
            Dim 提示 As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(4242), ho.ResourceStrings.GetString(4188))
            提示.ShowDialog()
            Return
        End If
        If MyComboBox1.Text <> "" Then
            BackgroundWorker3.WorkerReportsProgress = True
            BackgroundWorker3.WorkerSupportsCancellation = True
            If Not BackgroundWorker3.IsBusy Then
                BackgroundWorker3.RunWorkerAsync()
            End If
        Else
            Dim 选择提示 As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(80420), ho.ResourceStrings.GetString(4188))
            选择提示.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same work as worker 1, but its completion handler goes on to save.
    ''' </summary>
    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker3.DoWork
        Invoke(New EventHandler(AddressOf 进货单加载中央), New Object() {Reporting.DataAccess12.LoadAllRecords(), EventArgs.Empty})
        数据对象集 = ReportData2.ReportQueries.LoadFirstRecord()
    End Sub

    Private Sub BackgroundWorker3_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker3.RunWorkerCompleted
        ' A failed load ends the handler, so nothing is saved.
        If e.Error IsNot Nothing Then
            Return
        End If
        设置单元格()
        设置合计()
        MyTextBox1.Text = 数据对象集.Balance.ToString()
        MyTextBox2.Text = 计算重量合计().ToString()
        Label8.Text = (数据对象集.Balance + 计算重量合计() + Val(Me.MyTextBox3.Text) - Val(Me.MyTextBox4.Text)).ToString() & ho.ResourceStrings.GetString(80412)
        ' The confirmation shows the same balance that Label8 shows.
        Dim 确认窗 As App.Dialogs2.ConfirmDialog = New App.Dialogs2.ConfirmDialog(ho.ResourceStrings.GetString(80440) & (数据对象集.Balance + 计算重量合计() + Val(Me.MyTextBox3.Text) - Val(Me.MyTextBox4.Text)).ToString() & ho.ResourceStrings.GetString(80412), ho.ResourceStrings.GetString(12512))
        If 确认窗.ShowDialog() = DialogResult.OK Then
            ' Example: Balance 100, weight 25, offset 5, scale 3. Then Amount is 25, Total is 100
            ' (MyTextBox1 was just set to Balance), and the new Balance is 127. The timestamp is
            ' Now formatted by resource 4084 and parsed back, so its precision follows that
            ' format.
            Dim 记录 As Timekeeping.SessionRecord = New Timekeeping.SessionRecord
            记录.Label = ReportData2.ReportQueries.BuildDateKey()
            记录.Timestamp = CDate(Format(Now, ho.ResourceStrings.GetString(4084)))
            记录.Note = MyComboBox1.Text
            记录.Amount = 计算重量合计()
            记录.Offset = Val(Me.MyTextBox3.Text)
            记录.Scale = Val(Me.MyTextBox4.Text)
            记录.Total = Val(Me.MyTextBox1.Text)
            记录.Balance = 数据对象集.Balance + 计算重量合计() + Val(Me.MyTextBox3.Text) - Val(Me.MyTextBox4.Text)
            记录.Remark = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
            ' The second save, the clearing of the adjustments and the reload happen only after
            ' InsertRecord succeeds.
            If ReportData2.ReportQueries.InsertRecord(记录) Then
                Reporting.DataAccess12.SaveItem(记录)
                ' Clearing the text boxes raises their TextChanged handlers, which recompute
                ' Label8.
                MyTextBox3.Text = ""
                MyTextBox4.Text = ""
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If Not BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
                Dim 成功提示 As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(80454), ho.ResourceStrings.GetString(4188))
                成功提示.ShowDialog()
            Else
                Dim 失败提示 As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(80468), ho.ResourceStrings.GetString(4188))
                失败提示.ShowDialog()
            End If
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim 有权限 As Boolean = al.AccessChecker.HasPermission(ho.ResourceStrings.GetString(4388), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If Not 有权限 Then
            Dim 提示 As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(4242), ho.ResourceStrings.GetString(4188))
            提示.ShowDialog()
            Return
        End If
        ' Opens the other form modally after the same permission check.
        Dim 尺码窗 As ReportViewer2.ResultsForm = New ReportViewer2.ResultsForm
        尺码窗.ShowDialog()
    End Sub

    ''' <summary>
    ''' The header columns must exist before worker 1 finishes, because 设置合计 writes into columns 3
    ''' and 4.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        添加表头()
        ' MyLineTextBox4 shows the picker date formatted with resource format 50408.
        MyLineTextBox4.Text = Format(DateTimePicker1.Value, ho.ResourceStrings.GetString(50408))
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        BackgroundWorker2.WorkerReportsProgress = True
        BackgroundWorker2.WorkerSupportsCancellation = True
        If Not BackgroundWorker2.IsBusy Then
            BackgroundWorker2.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Resets a flag on MainForm when this form closes.
    ''' </summary>
    Private Sub 进货单_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.MainForm.FilterLoaded = False
    End Sub

End Class
End Namespace

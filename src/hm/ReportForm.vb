Namespace hm
''' <summary>
''' Shows a table of records in a grid for a date range, loading the data off the UI thread. On load
''' it widens the two pickers to cover the chosen day and starts BackgroundWorker1. The second
''' toolbar button starts that worker again, and the search button starts BackgroundWorker2 for a
''' load filtered by the text box. Both workers pass the loaded table through Invoke to showdata on
''' the UI thread. When a worker finishes, it either shows its error in a dialog or calls AdjustRows
''' to append a filler row. Export, refresh and search all pass the same access check first.
''' </summary>
Class ReportForm
    ''' <summary>
    ''' Holds the like-clause that SearchData builds from the chosen radio button and the text box.
    ''' </summary>
    Dim MN5 As Object = ""
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub 申请定做_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Formatting to a date string and converting back drops the time of day, so a picker value
        ' at 14:30 becomes that day's 00:00.
        Dim startDate As Date = CDate(Format(DateTimePicker1.Value, "yyyy/MM/dd"))
        ' The two pickers then span the whole day, from 00:00 through 23:59.
        DateTimePicker1.Value = CDate(CStr(startDate) & " 00:00")
        DateTimePicker2.Value = CDate(CStr(startDate) & " 23:59")
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is still running, so a load that is already in
        ' progress is left to finish.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' The parameters match EventHandler so the method can be wrapped in one, and the loaded
    ''' DataTable arrives in the sender slot.
    ''' </summary>
    Private Sub showdata(dt As DataTable, e As EventArgs)
        DataGridView1.DataSource = dt
    End Sub

    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The query runs on the worker thread. Invoke waits until showdata has bound the table on
        ' the UI thread, so the completion handler finds the grid already bound.
        Invoke(New EventHandler(AddressOf showdata), New Object() {ReportData.ReportDataLoader.LoadTableByDateRange(Me.DateTimePicker1, Me.DateTimePicker2), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' An exception thrown by the loader arrives here in e.Error. Its message is shown in a
        ' dialog, and AdjustRows is skipped.
        If e.Error IsNot Nothing Then
            Dim msg As New Dialogs.TitleDragForm(e.Error.Message, "提示")
            msg.ShowDialog()
            Return
        End If
        AdjustRows()
    End Sub

    Private Sub AdjustRows()
        Dim headerHeight As Integer = DataGridView1.ColumnHeadersHeight
        Dim rowHeight As Integer = DataGridView1.RowTemplate.Height
        ' DataSource is late-bound, so this adds a blank row to the bound DataTable. That row
        ' becomes the last grid row and serves as a read-only filler.
        DataGridView1.DataSource.Rows.Add("")
        Dim lastIndex As Integer = DataGridView1.RowCount - 1
        Try
            ' Turning off sorting keeps the filler row at the bottom.
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try
        Try
            ' The filler is the only row here, so it fills the space below the header. With a grid
            ' height of 300 and a header of 30, it gets 300-30-0-2 = 268.
            If lastIndex = 0 Then
                DataGridView1.Rows(lastIndex).Height = DataGridView1.Height - headerHeight - (DataGridView1.RowCount - 1) * rowHeight - 2
                DataGridView1.Rows(lastIndex).ReadOnly = True
            Else
                DataGridView1.Rows(lastIndex - 1).ReadOnly = False
                DataGridView1.Rows(lastIndex - 1).Height = rowHeight
                ' When the data rows overflow the grid, the filler shrinks to 10. Otherwise it
                ' takes the leftover space: with a height of 300, a header of 30, row height 22
                ' and 6 rows, 30+5*22=140 fits, so the filler gets 300-30-110-2=158.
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

    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' The loop stops at Count-2, so every row but the last gets a number starting at 1, and
        ' the filler stays unnumbered.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString
        Next
    End Sub

    ''' <summary>
    ''' Renumbers after a removal so the numbers stay consecutive.
    ''' </summary>
    Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Clicking the filler row clears the selection. When nothing is selected,
            ' SelectedRows(0) throws, and the empty Catch ignores it.
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If al.AccessChecker.edk("定制配货查询", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            ' The success dialog appears only when the exporter returns True.
            If DataExport.DataExporter.ExportGridToFile(DataGridView1, "定制配货") Then
                Dim msg As New Dialogs.TitleDragForm("导出成功", "提示")
                msg.ShowDialog()
            End If
        Else
            Dim msg As New Dialogs.TitleDragForm("您没有此权限", "提示")
            msg.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If al.AccessChecker.edk("定制配货查询", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            Dim msg As New Dialogs.TitleDragForm("您没有此权限", "提示")
            msg.ShowDialog()
        End If
    End Sub

    Private Sub CrystalButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles CrystalButton1.MouseClick
        SearchData()
    End Sub

    ''' <summary>
    ''' Doubles each backslash and each single quote, so ab'c becomes ab''c and can sit inside a
    ''' quoted literal.
    ''' </summary>
    Private Function EscapeSql(value As Object) As String
        Return Replace(Replace(CStr(value), "\", "\\"), "'", "''")
    End Function

    Private Sub SearchData()
        If al.AccessChecker.edk("定制配货查询", CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            ' The checked radio button picks which column the clause matches. The third column is
            ' the fallback when neither of the first two is checked.
            If RadioButton1.Checked Then
                MN5 = " and 定制单号 like '%" & EscapeSql(MyTextBox1.ReadText()) & "%'"
            ElseIf RadioButton2.Checked Then
                MN5 = " and 定制接收 like '%" & EscapeSql(MyTextBox1.ReadText()) & "%'"
            Else
                MN5 = " and 配货单号 like '%" & EscapeSql(MyTextBox1.ReadText()) & "%'"
            End If
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            If Not BackgroundWorker2.IsBusy Then
                BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            Dim msg As New Dialogs.TitleDragForm("您没有此权限", "提示")
            msg.ShowDialog()
        End If
    End Sub

    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' Runs the filtered load on the worker thread and hands the result to showdata through
        ' Invoke, as BackgroundWorker1 does.
        Invoke(New EventHandler(AddressOf showdata), New Object() {ReportData.ReportDataLoader.LoadFilteredTable(Me.DateTimePicker1, Me.DateTimePicker2, MyTextBox1.ReadText()), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        ' Uses the same error handling and filler adjustment as BackgroundWorker1's completion
        ' handler.
        If e.Error IsNot Nothing Then
            Dim msg As New Dialogs.TitleDragForm(e.Error.Message, "提示")
            msg.ShowDialog()
            Return
        End If
        AdjustRows()
    End Sub

    Private Sub 申请定做_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Clears this flag on MainForm when the form closes.
        My.Forms.MainForm.IsSupplierListLoaded = False
    End Sub

End Class
End Namespace

' Lets the user pick a record from a grid of query results and hands its details back through
' Settings2.Slot25 before closing. Loading the form, or clicking CrystalButton1, starts one of two
' background workers. Each worker queries on its own thread and passes the table to DataBind on
' the UI thread through Invoke. When a worker completes, LD appends a blank filler row that pads
' the grid to its visible height. The row-numbering, selection and pick handlers all skip that
' filler row.
Imports App.Reports
Imports App.Timing3
Imports AppCore

Namespace App.Grid2
Partial Friend Class GridForm

    Private Sub GridForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.HiddenBorderStyle = FormBorderStyle.FixedSingle
        ' Lets the form's KeyDown handler see Escape and Enter while the grid has focus.
        Me.KeyPreview = True
        ' Formatting to a date-only string and converting back drops the time of day, so both
        ' pickers start at midnight of the same day.
        Dim StartDate As Date = CDate(Format(DateTimePicker1.Value, "yyyy-MM-dd"))
        DateTimePicker1.Value = CDate(StartDate & "")
        DateTimePicker2.Value = CDate(StartDate & "")
        ' A caller that reads Slot25 after an Escape close gets this fresh TimingState rather than
        ' a stale pick.
        Settings2.Slot25 = New TimingState()
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If Me.BackgroundWorker1.IsBusy <> True Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

#Region "多线程采集数据"

    Dim SearchTxt As String = ""

    ''' <summary>
    '''  查询 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The query runs on the worker thread, because the argument is evaluated before Invoke.
        ' Only the binding in DataBind is marshalled to the UI thread.
        Me.Invoke(New EventHandler(AddressOf DataBind), New Object() {ReportQueries.FetchPeriodTable(DateTimePicker1, DateTimePicker2), EventArgs.Empty}) '执行查询中
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The grid is bound by now, because Invoke waits for DataBind to finish before DoWork
        ' returns.
        Call LD() '执行完毕
    End Sub

#End Region
    ''' <summary>
    ''' 通过DataTable绑定数据
    ''' </summary>
    ''' <param name="dt">数据表</param>
    ''' <remarks></remarks>
    Private Sub DataBind(ByVal dt As DataTable, ByVal e As System.EventArgs)
        DataGridView1.DataSource = dt

        ' If the result has fewer than two columns, the exception is swallowed and the widths stay
        ' at their defaults.
        Try
            DataGridView1.Columns(0).Width = 100
            DataGridView1.Columns(1).Width = 90
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CrystalButton1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        ' RadioButton1 selects the period query. Any other choice runs the filtered query with an
        ' empty search text.
        If RadioButton1.Checked Then
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            If Me.BackgroundWorker1.IsBusy <> True Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
        ElseIf RadioButton2.Checked Then
            SearchTxt = ""
            Me.BackgroundWorker2.WorkerReportsProgress = True
            Me.BackgroundWorker2.WorkerSupportsCancellation = True
            If Me.BackgroundWorker2.IsBusy <> True Then
                Me.BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            SearchTxt = ""
            Me.BackgroundWorker2.WorkerReportsProgress = True
            Me.BackgroundWorker2.WorkerSupportsCancellation = True
            If Me.BackgroundWorker2.IsBusy <> True Then
                Me.BackgroundWorker2.RunWorkerAsync()
            End If
        End If
    End Sub

#Region "多线程二搜索"
    ''' <summary>
    ''' 联动显示 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

        Me.Invoke(New EventHandler(AddressOf DataBind), New Object() {ReportQueries.FetchFilteredTable(Me.DateTimePicker1, Me.DateTimePicker2, SearchTxt), EventArgs.Empty}) '执行查询中

    End Sub

    ''' <summary>
    ''' 查询结束后
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Call LD()
    End Sub
#End Region

    ''' <summary>
    ''' Appends a filler row to the bound DataTable and sizes it to take up the grid's unused
    ''' height. For example, with grid height 400, header 30, row height 22 and six rows counted
    ''' including the filler, the filler gets 400 - 30 - 5*22 - 2 = 258.
    ''' </summary>
    Private Sub LD()
        Dim HeaderHeight, RowHeight, LastRow As Integer

        HeaderHeight = DataGridView1.ColumnHeadersHeight
        RowHeight = DataGridView1.RowTemplate.Height
        ' The DataSource is reached late-bound, so this relies on DataBind having assigned a
        ' DataTable.
        DataGridView1.DataSource.Rows.Add("")
        LastRow = DataGridView1.RowCount - 1

        Try
            ' Turning sorting off keeps the filler row fixed at the bottom.
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception

        End Try

        Try
            ' With no data rows, the filler takes the whole area under the header.
            If LastRow = 0 Then
                DataGridView1.Rows(LastRow).Height = DataGridView1.Height - HeaderHeight - (DataGridView1.RowCount - 1) * RowHeight - 2
                DataGridView1.Rows(LastRow).ReadOnly = True
            Else
                ' On a repeat run, the previous filler becomes an ordinary row again: editable and
                ' at template height.
                DataGridView1.Rows(LastRow - 1).ReadOnly = False
                DataGridView1.Rows(LastRow - 1).Height = RowHeight
                ' When the data rows already overflow the grid, the new filler shrinks to a
                ' 10-pixel strip instead of going negative.
                If HeaderHeight + (DataGridView1.RowCount - 1) * RowHeight > DataGridView1.Height Then
                    DataGridView1.Rows(LastRow).Height = 10
                    DataGridView1.Rows(LastRow).ReadOnly = True
                Else
                    DataGridView1.Rows(LastRow).Height = DataGridView1.Height - HeaderHeight - (DataGridView1.RowCount - 1) * RowHeight - 2
                    DataGridView1.Rows(LastRow).ReadOnly = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim RowNo As Integer
        ' The loop stops before the last row, so the filler gets no number. Every remaining row is
        ' renumbered from 1 on each add.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            RowNo = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = RowNo.ToString()
        Next
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim RowNo As Integer
        ' Removals shift the row indexes, so all header numbers are rewritten.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            RowNo = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = RowNo.ToString()
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            Dim currRow As Integer
            ' This throws when nothing is selected, and the catch ignores it.
            currRow = DataGridView1.SelectedRows(0).Index


            ' Selection is cleared when it lands on the filler row.
            If currRow = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Dim csend As String

        Try
            Dim Nid As Long = -1
            Nid = DataGridView1.CurrentCell.RowIndex
            csend = ""
            ' The first column holds the record key. The filler row was added with an empty first
            ' cell, so picking it does nothing.
            csend = DataGridView1.Rows(Nid).Cells(0).Value

            If csend <> "" Then
                ' The details are stored before closing so the opener can read them from Slot25.
                Settings2.Slot25 = ReportQueries.ReadRecordDetails(csend)
                Call Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridForm_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim csend As String

        If e.KeyCode = Keys.Escape Then
            Call Me.Close()
        End If

        ' Enter follows the same path as a double-click: the current row's first cell is looked
        ' up, and the form closes when that key is non-empty.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True

            Try
                Dim Nid As Long = -1
                Nid = DataGridView1.CurrentCell.RowIndex
                csend = ""
                csend = DataGridView1.Rows(Nid).Cells(0).Value

                If csend <> "" Then
                    Settings2.Slot25 = ReportQueries.ReadRecordDetails(csend)
                    Call Me.Close()
                End If

            Catch ex As Exception

            End Try
        End If
    End Sub
End Class

End Namespace

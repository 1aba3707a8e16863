' Shows records for a date range in a grid and lets the user pick one, which is stored in
' AppCore.Settings2.Destination before the form closes. The load handler and the button start one
' of two background workers. Each worker queries the repository, either unfiltered or filtered by
' the value in sens, then hands the table to BackgroundWorker1_PerDoWork on the UI thread for
' binding. When a worker completes, COLUMNWIDTH sizes the grid's last row as filler. The
' row-header handlers number every row except that last one.
Imports ho.ResourceStrings

Namespace go
Partial Class ReportForm
    Private Sub ReportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim monthStart As Date
        Me.HiddenBorderStyle = FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        ' The picker value is formatted with a lookup-table pattern and parsed back into a Date.
        ' Both pickers are then set from that date's text plus a further lookup string, so both
        ' bounds of the range come from the same date.
        monthStart = CDate(Format(Me.DateTimePicker1.Value, agff(50408)))
        Me.DateTimePicker1.Value = CDate(CStr(monthStart) & agff(51206))
        Me.DateTimePicker2.Value = CDate(CStr(monthStart) & agff(51228))
        ' Destination is replaced on every load, so closing with Escape or without a selection
        ' leaves this new Session as the result.
        AppCore.Settings2.Destination = New Sessions.Session()
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke and binds the queried table. The width settings sit in
    ''' a Try because Columns.Item(1) throws when the table has fewer than two columns; that error
    ''' is discarded.
    ''' </summary>
    Private Sub BackgroundWorker1_PerDoWork(ByVal DataSource As DataTable, ByVal e As System.EventArgs)
        Me.DataGridView1.DataSource = DataSource
        Try
            Me.DataGridView1.Columns.Item(0).Width = 100
            Me.DataGridView1.Columns.Item(1).Width = 90
        Catch ex As Exception
        End Try
    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The query runs on the worker thread. Invoke blocks until the grid is bound, so the grid
        ' already holds the data when RunWorkerCompleted and COLUMNWIDTH run.
        Me.Invoke(New EventHandler(AddressOf BackgroundWorker1_PerDoWork), New Object() {App.Data7.ReportRepository.QueryByDateRange(Me.DateTimePicker1, Me.DateTimePicker2), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' An exception thrown in DoWork arrives in e.Error. Its message is shown unless the form
        ' is already disposed, and COLUMNWIDTH is skipped.
        If e.Error IsNot Nothing Then
            If Not Me.IsDisposed Then MessageBox.Show(e.Error.Message)
            Return
        End If
        COLUMNWIDTH()
    End Sub

    ''' <summary>
    ''' Filter value read by BackgroundWorker2_DoWork. The button handler sets it before starting
    ''' that worker.
    ''' </summary>
    Private sens As Object
    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        ' RadioButton1 runs the unfiltered query. Any other choice runs the filtered query with a
        ' different lookup value. Each branch starts its worker only when neither worker is busy,
        ' so the click is ignored during a running query.
        If Me.RadioButton1.Checked Then
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            If Not Me.BackgroundWorker1.IsBusy AndAlso Not Me.BackgroundWorker2.IsBusy Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
        ElseIf Me.RadioButton2.Checked Then
            Me.sens = agff(71492)
            Me.BackgroundWorker2.WorkerReportsProgress = True
            Me.BackgroundWorker2.WorkerSupportsCancellation = True
            If Not Me.BackgroundWorker2.IsBusy AndAlso Not Me.BackgroundWorker1.IsBusy Then
                Me.BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            Me.sens = agff(71526)
            Me.BackgroundWorker2.WorkerReportsProgress = True
            Me.BackgroundWorker2.WorkerSupportsCancellation = True
            If Not Me.BackgroundWorker2.IsBusy AndAlso Not Me.BackgroundWorker1.IsBusy Then
                Me.BackgroundWorker2.RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub ReportForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim hdf As String
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' Enter reads the first cell of the current row. A non-empty value loads that record into
        ' Destination and closes the form. A missing current cell or an unconvertible value
        ' throws, and the exception is swallowed, so the form stays open.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Try
                Dim rg As Long = -1
                rg = Me.DataGridView1.CurrentCell.RowIndex
                hdf = ""
                hdf = CStr(Me.DataGridView1.Rows.Item(CInt(rg)).Cells.Item(0).Value)
                If hdf <> "" Then
                    AppCore.Settings2.Destination = App.Data7.ReportRepository.ReadRecord(hdf)
                    Me.Close()
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub


    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' Same as BackgroundWorker1_DoWork but passes sens to the filtered query. It reuses the
        ' same binding method.
        Me.Invoke(New EventHandler(AddressOf BackgroundWorker1_PerDoWork), New Object() {App.Data7.ReportRepository.QueryByDateRangeFiltered(Me.DateTimePicker1, Me.DateTimePicker2, sens), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            If Not Me.IsDisposed Then MessageBox.Show(e.Error.Message)
            Return
        End If
        COLUMNWIDTH()
    End Sub

    Private Sub COLUMNWIDTH()
        Dim countHeight As Integer
        Dim rowHeight As Integer
        Dim lastRow As Integer
        countHeight = Me.DataGridView1.ColumnHeadersHeight
        rowHeight = Me.DataGridView1.RowTemplate.Height
        ' Late-bound call: gets a property of the bound source, then calls a method on it with an
        ' empty-string argument. Both names come from the lookup table. It sits outside the Try
        ' blocks.
        CallByName(CallByName(Me.DataGridView1.DataSource, agff(25320), CallType.Get), agff(8066), CallType.Method, "")
        lastRow = Me.DataGridView1.RowCount - 1
        Try
            For kf As Integer = 0 To Me.DataGridView1.Columns.Count - 1 Step 1
                Me.DataGridView1.Columns.Item(kf).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try

        Try
            ' With one row (lastRow 0), that row fills the grid below the header. For example,
            ' Height 300 and header 23 give 300 - 23 - 0 - 2 = 275. With no rows, lastRow is -1,
            ' Rows.Item(-2) throws, and the exception is swallowed.
            If lastRow = 0 Then
                Me.DataGridView1.Rows.Item(lastRow).Height = Me.DataGridView1.Height - countHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                Me.DataGridView1.Rows.Item(lastRow).ReadOnly = True
            Else
                Me.DataGridView1.Rows.Item(lastRow - 1).ReadOnly = False
                Me.DataGridView1.Rows.Item(lastRow - 1).Height = rowHeight
                ' The row before the last is restored to template height. For example, Height 300,
                ' header 23, rowHeight 22 and 10 rows give 23 + 9*22 = 221, which does not exceed
                ' 300. The last row then gets 300 - 23 - 198 - 2 = 77. If the other rows overflow
                ' the grid, the last row shrinks to 10.
                If countHeight + (Me.DataGridView1.RowCount - 1) * rowHeight > Me.DataGridView1.Height Then
                    Me.DataGridView1.Rows.Item(lastRow).Height = 10
                    Me.DataGridView1.Rows.Item(lastRow).ReadOnly = True
                Else
                    Me.DataGridView1.Rows.Item(lastRow).Height = Me.DataGridView1.Height - countHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                    Me.DataGridView1.Rows.Item(lastRow).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Renumbers every row except the last, starting at 1. With zero or one row the loop does
        ' not run.
        For it As Integer = 0 To Me.DataGridView1.Rows.Count - 2 Step 1
            Me.DataGridView1.Rows.Item(it).HeaderCell.Value = (it + 1).ToString
        Next
    End Sub


    Private Sub DataGridView1_RowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        For it As Integer = 0 To Me.DataGridView1.Rows.Count - 2 Step 1
            Me.DataGridView1.Rows.Item(it).HeaderCell.Value = (it + 1).ToString
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Clears the selection whenever the last row is selected. With no selected row,
            ' Item(0) throws and the exception is swallowed.
            If Me.DataGridView1.SelectedRows().Item(0).Index = Me.DataGridView1.Rows.Count - 1 Then
                Me.DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Dim st As String
        Try
            Dim rg As Long = -1
            rg = Me.DataGridView1.CurrentCell.RowIndex
            st = ""
            ' Same selection path as the Enter key: a non-empty first cell loads that record into
            ' Destination and closes the form, and any exception leaves the form open.
            st = CStr(Me.DataGridView1.Rows.Item(CInt(rg)).Cells.Item(0).Value)
            If st <> "" Then
                AppCore.Settings2.Destination = App.Data7.ReportRepository.ReadRecord(st)
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class

End Namespace

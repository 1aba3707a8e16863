' Fetches a table for the date range picked in two date pickers and shows it in a grid, then pads
' the grid with one blank, read-only filler row sized to fill the leftover height. The query runs
' on a background worker: DoWork marshals the result to BindTable on the UI thread, and
' RunWorkerCompleted then calls ReBind, so ReBind always sees the newly bound table. Row-event
' handlers number every row but the last, and selection of that last row is cleared. The export
' button writes the grid out to a file.
Imports System.ComponentModel
Imports ReportData2
Namespace ReportViewer2
Partial Friend Class ResultsForm

    Private Sub _02_0_cc_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.HiddenBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Dim startDate As Date = CDate(Format(DateTimePicker1.Value, ""))
        DateTimePicker1.Value = CDate(CStr(startDate) & "")
        DateTimePicker2.Value = CDate(CStr(startDate) & "")
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is already running, so a start is skipped while a
        ' query is in flight.
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private d As System.Data.DataTable

    ''' <summary>
    ''' Has the EventHandler signature so it can be wrapped for Invoke, with the table passed in the
    ''' sender slot; the Try absorbs grids with fewer than two columns.
    ''' </summary>
    Private Sub BindTable(ByVal table As System.Data.DataTable, ByVal e As System.EventArgs)
        DataGridView1.DataSource = table

        Try
            DataGridView1.Columns(0).Width = 100
            DataGridView1.Columns(1).Width = 90
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' Invoke blocks until BindTable has run on the UI thread, so the grid is bound before
        ' RunWorkerCompleted fires.
        Invoke(New EventHandler(AddressOf BindTable), New Object() {ReportQueries.GetTableByDateRange(DateTimePicker1, DateTimePicker2), EventArgs.Empty})

    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ReBind()
    End Sub

    ''' <summary>
    ''' Appends an empty row to the bound table as filler. Example: header 23, row height 22, grid
    ''' 300 high, 5 data rows: hr is 5, and 23+5*22=133 fits, so the filler gets 300-23-110-2=165.
    ''' With no data rows it gets 300-23-2=275.
    ''' </summary>
    Private Sub ReBind()

        Dim h As Integer, rh As Integer, hr As Integer
        h = DataGridView1.ColumnHeadersHeight
        rh = DataGridView1.RowTemplate.Height
        DataGridView1.DataSource.Rows.Add("")
        hr = DataGridView1.RowCount - 1

        Dim c As Integer = 0

        Try
            ' Sorting is turned off so the filler row stays at the bottom.
            For c = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(c).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try

        Try
            Select Case hr = 0
                Case True
                    DataGridView1.Rows(hr).Height = DataGridView1.Height - h - (DataGridView1.RowCount - 1) * rh - 2
                    DataGridView1.Rows(hr).ReadOnly = True
                Case False
                    ' The row before the filler is reset to normal height and made editable,
                    ' undoing any filler settings it may have had.
                    DataGridView1.Rows(hr - 1).ReadOnly = False
                    DataGridView1.Rows(hr - 1).Height = rh
                    ' When the data rows already overflow the grid, the filler shrinks to a
                    ' 10-pixel strip.
                    If (h + (DataGridView1.RowCount - 1) * rh) > DataGridView1.Height Then
                        DataGridView1.Rows(hr).Height = 10
                        DataGridView1.Rows(hr).ReadOnly = True
                    Else
                        DataGridView1.Rows(hr).Height = DataGridView1.Height - h - (DataGridView1.RowCount - 1) * rh - 2
                        DataGridView1.Rows(hr).ReadOnly = True
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim istyle As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        ' Numbers rows 1 to Count-1 and leaves the last (filler) row's header blank; with 6 rows,
        ' rows 0 to 4 get 1 to 5.
        Dim j As Integer = DataGridView1.Rows.Count - 2
        Dim k As Integer = 0

        While k <= j
            Dim rnum As Integer = k + 1
            DataGridView1.Rows(k).HeaderCell.Value = rnum.ToString
            k += 1
        End While
    End Sub
    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim istyle As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim j As Integer = DataGridView1.Rows.Count - 2
        Dim i As Integer = 0

        While i <= j
            Dim rnum As Integer = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = rnum.ToString
            i += 1
        End While
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' SelectedRows(0) throws when nothing is selected; the Catch treats that as nothing to
            ' clear.
            Dim flag As Boolean = DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1

            If flag Then
                DataGridView1.ClearSelection()
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub CrystalButton2_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick
        Dim dlg As Dialogs.TitleDragForm
        ' The confirmation dialog is shown only when the export reports success.
        Dim flag As Boolean = DataExport.DataExporter.ExportGridToFile(DataGridView1, "_02_0_cc")
        If flag Then
            dlg = New Dialogs.TitleDragForm("", "")
            dlg.ShowDialog()
        End If
    End Sub

    Private Sub CrystalButton2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles CrystalButton2.Load

    End Sub
End Class
End Namespace

' Loads a date-range table into the grid on a background worker, lets the user rerun it or a
' filtered variant chosen by radio buttons, and hands back a detail record for the row the user
' picks. Both workers build their table off the UI thread and pass it through Control.Invoke to
' ShowData, and their completion handlers then call FormatGrid to turn off sorting and size the
' last row. The field sjsj carries the filter from the button click to BackgroundWorker2, so it is
' set before that worker starts. Settings2.Slot20 is reset on load and replaced only when a row
' with a non-empty first cell is picked, after which the form closes.
Imports AppCore
Imports App.Sessions
Imports DataAccess10
Imports Localization

Namespace Reporting2
Partial Friend Class DataExportForm
    ''' <summary>
    ''' Filter value for FillFilteredTable, set only in the button handler just before
    ''' BackgroundWorker2 starts.
    ''' </summary>
    Private sjsj As Object

    Private Sub DataExportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.HiddenBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' KeyPreview lets the form-level KeyDown handler below see Escape and Enter before the
        ' grid does.
        Me.KeyPreview = True

        Dim dt As Date
        ' Formats the picker value with a resource format string and parses it back, so dt keeps
        ' only what that format keeps; resource suffixes then build the start and end values.
        dt = CDate(Format(DateTimePicker1.Value, ResourceStrings.agff(50408)))

        DateTimePicker1.Value = CDate(CStr(dt) & ResourceStrings.agff(51206))
        DateTimePicker2.Value = CDate(CStr(dt) & ResourceStrings.agff(51228))
        ' A caller reading Slot20 after the form closes gets this fresh record unless a row was
        ' picked.
        Settings2.Slot20 = New SessionRecord()

        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws while the worker is already running, so a run in progress is left
        ' alone.
        If BackgroundWorker1.IsBusy = False Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' The signature matches EventHandler so Control.Invoke can call it with the table as dt.
    ''' </summary>
    Private Sub ShowData(ByVal dt As DataTable, ByVal e As System.EventArgs)
        DataGridView1.DataSource = dt
        Try
            ' If the table has fewer than two columns the indexer throws and the widths are
            ' skipped.
            DataGridView1.Columns(0).Width = 100
            DataGridView1.Columns(1).Width = 90
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Invoke blocks until ShowData has bound the table on the UI thread, so
        ' RunWorkerCompleted, and FormatGrid with it, always see the new data source.
        Me.Invoke(New EventHandler(AddressOf ShowData), New Object() {QueryHelper.FillRangeTable(DateTimePicker1, DateTimePicker2), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        FormatGrid()
    End Sub

    Private Sub FormatGrid()
        Dim rc As Integer = 0
        rc = DataGridView1.ColumnHeadersHeight
        Dim rh As Integer = 0
        rh = DataGridView1.RowTemplate.Height
        CallByName(CallByName(DataGridView1.DataSource, ResourceStrings.agff(25320), CallType.Get), ResourceStrings.agff(8066), CallType.Method, "")
        ' Example: Height 300, header 25, row height 22, RowCount 5 gives NU 4; row 3 gets 22 and
        ' stays editable, and since 25 + 4*22 = 113 fits, the last row fills 300-25-88-2 = 185.
        ' With no rows NU is -1 and the catch ends the method.
        Dim NU As Integer = DataGridView1.RowCount - 1
        Try
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception

        End Try

        Try
            ' A single row fills the grid alone, for example 300-25-0-2 = 273.
            Dim jh As Boolean = (NU = 0)
            If jh Then
                DataGridView1.Rows(NU).Height = DataGridView1.Height - rc - (DataGridView1.RowCount - 1) * rh - 2
                DataGridView1.Rows(NU).ReadOnly = True
            Else
                DataGridView1.Rows(NU - 1).ReadOnly = False
                DataGridView1.Rows(NU - 1).Height = rh
                ' When the other rows already overflow the grid, the last row shrinks to 10
                ' instead of getting a negative height.
                Dim ds As Boolean = rc + (DataGridView1.RowCount - 1) * rh > DataGridView1.Height
                If ds Then
                    DataGridView1.Rows(NU).Height = 10
                    DataGridView1.Rows(NU).ReadOnly = True
                Else
                    DataGridView1.Rows(NU).Height = DataGridView1.Height - rc - (DataGridView1.RowCount - 1) * rh - 2
                    DataGridView1.Rows(NU).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim c As New DataGridViewTextBoxColumn
        ' Numbers every row except the last, so 4 rows get headers 1 to 3.
        Dim s As Integer = DataGridView1.Rows.Count - 2
        For i As Integer = 0 To s
            Dim YY As Integer
            YY = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = YY.ToString
        Next
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim c As New DataGridViewTextBoxColumn
        Dim s As Integer = DataGridView1.Rows.Count - 2
        For i As Integer = 0 To s
            Dim YY As Integer
            YY = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = YY.ToString
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Selecting the last row clears the selection; with nothing selected, SelectedRows(0)
            ' throws and the catch ignores it.
            Dim bb As Boolean = (DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1)
            If bb Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        ' The first radio button reruns the unfiltered range query; the other two choose a filter
        ' value and run the filtered query.
        If RadioButton1.Checked Then
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If BackgroundWorker1.IsBusy = False Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        ElseIf RadioButton2.Checked Then
            sjsj = ResourceStrings.agff(71584)
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            If BackgroundWorker2.IsBusy = False Then
                BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            sjsj = ResourceStrings.agff(71618)
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            If BackgroundWorker2.IsBusy = False Then
                BackgroundWorker2.RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' Same pattern as BackgroundWorker1, with sjsj read on the worker thread.
        Me.Invoke(New EventHandler(AddressOf ShowData) _
                           , New Object() {QueryHelper.FillFilteredTable(DateTimePicker1, DateTimePicker2, sjsj), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        FormatGrid()
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Dim sdd As String
        Try
            Dim id As Long = -1
            ' With no current cell this throws and the catch keeps the form open.
            id = DataGridView1.CurrentCell.RowIndex
            sdd = ""
            sdd = CStr(DataGridView1.Rows(CInt(id)).Cells(0).Value)
            ' An empty first cell keeps the form open and leaves Slot20 as it is.
            If sdd <> "" Then
                Settings2.Slot20 = QueryHelper.ReadDetail(sdd)
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Bound to the form's KeyDown, which KeyPreview routes here first; Escape closes without
    ''' touching Slot20.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim md As Boolean = e.KeyCode = Keys.Escape
        If md Then
            Me.Close()
        End If

        Dim ED As Boolean = e.KeyCode = Keys.Enter
        If ED Then
            ' Handled stops the grid from also acting on Enter before the same pick logic as the
            ' double-click runs.
            e.Handled = True
            Dim sdd As String
            Try
                Dim id As Long = -1
                id = DataGridView1.CurrentCell.RowIndex
                sdd = ""
                sdd = CStr(DataGridView1.Rows(CInt(id)).Cells(0).Value)
                If sdd <> "" Then
                    Settings2.Slot20 = QueryHelper.ReadDetail(sdd)
                    Me.Close()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
End Class
End Namespace

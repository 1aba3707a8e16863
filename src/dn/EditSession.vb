' Loads rows between two date pickers into a grid on background workers, sizes the rows so the
' last row fills the leftover grid height, and lets the user pick a row whose record goes into
' AppCore.Settings2.Slot29 before the form closes. Load resets the pickers, puts a fresh
' SessionInfo in Slot29 and starts the first worker. The query button restarts one of the two
' workers depending on the radio buttons, and queryType picks the filter for the second. Both
' workers hand their table to bindContact on the UI thread, and their completion handlers then
' call changesize. Double-click and Enter share the same selection path.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Namespace dn
Partial Class EditSession
    ''' <summary>
    ''' Set by the query button just before BackgroundWorker2 starts and read by its DoWork, so it
    ''' must be assigned before that worker runs.
    ''' </summary>
    Private queryType As Object

    Private Sub FrmSaleQuery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.HiddenBorderStyle = FormBorderStyle.FixedSingle
        ' Lets the form's KeyDown see Escape and Enter even while the grid has focus.
        Me.KeyPreview = True
        Dim tempdate As Date
        ' The picker's date is formatted with a resource pattern and parsed back, and each picker
        ' is then rebuilt from that same base with its own resource suffix appended.
        tempdate = CDate(Format(DateTimePicker1.Value, Localization.ResourceStrings.agff(50408)))
        DateTimePicker1.Value = CDate(CStr(tempdate) & Localization.ResourceStrings.agff(51206))
        DateTimePicker2.Value = CDate(CStr(tempdate) & Localization.ResourceStrings.agff(51228))
        ' Slot29 starts as a fresh SessionInfo, so closing without choosing a row leaves that
        ' instance and not a record read earlier.
        AppCore.Settings2.Slot29 = New App.Timing2.SessionInfo()
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws if the worker is already running, so a busy worker is left alone.
        If Not Me.BackgroundWorker1.IsBusy Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The query runs on the worker thread, and Invoke passes the table to bindContact on the
        ' UI thread, in the sender slot. Invoke blocks until binding ends, so the grid is bound
        ' before RunWorkerCompleted fires.
        Me.Invoke(New EventHandler(AddressOf bindContact), New Object() {DataAccess6.QueryHelper.GetTableBetweenDates(DateTimePicker1, DateTimePicker2), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' A query failure arrives in e.Error; its message is shown and resizing is skipped.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            Return
        End If
        Me.changesize()
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' Same path as the first worker, but the query also takes queryType.
        Me.Invoke(New EventHandler(AddressOf bindContact), New Object() {DataAccess6.QueryHelper.GetFilteredTable(DateTimePicker1, DateTimePicker2, queryType), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.Message)
            Return
        End If
        Me.changesize()
    End Sub

    ''' <summary>
    ''' The table comes in as sender so the method fits an EventHandler for Invoke.
    ''' </summary>
    Private Sub bindContact(ByVal sender As DataTable, ByVal e As System.EventArgs)
        Me.DataGridView1.DataSource = sender
        ' With fewer than two columns the indexer throws, and the catch leaves the remaining
        ' widths unchanged.
        Try
            Me.DataGridView1.Columns(0).Width = 100
            Me.DataGridView1.Columns(1).Width = 90
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 改变行高,和统一列带
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub changesize()
        Dim tempjzoff As Integer
        Dim temprowheight As Integer
        Dim Temprowcount As Integer
        Dim I As Integer
        tempjzoff = Me.DataGridView1.ColumnHeadersHeight
        temprowheight = Me.DataGridView1.RowTemplate.Height
        ' Reads a property of the bound source by late binding and calls a method on it with an
        ' empty string argument; both member names come from resource strings.
        CallByName(CallByName(Me.DataGridView1.DataSource, Localization.ResourceStrings.agff(25320), CallType.Get), Localization.ResourceStrings.agff(8066), CallType.Method, "")
        ' Index of the last grid row; with a single row it is 0.
        Temprowcount = Me.DataGridView1.RowCount - 1
        Try
            ' Sorting is turned off on every column, so rows keep their bound order and the last
            ' row stays at the bottom.
            For I = 0 To Me.DataGridView1.Columns.Count - 1
                Me.DataGridView1.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception

        End Try
        Try
            If Temprowcount = 0 Then
                ' Single row: with grid height 300 and header 25 it becomes 300-25-0 = 275 high,
                ' filling the grid.
                Me.DataGridView1.Rows(Temprowcount).Height = Me.DataGridView1.Height - tempjzoff - (Me.DataGridView1.RowCount - 1) * temprowheight
                Me.DataGridView1.Rows(Temprowcount).ReadOnly = True
            Else
                With Me.DataGridView1
                    ' The row before the last goes back to template height and becomes editable,
                    ' undoing any stretch it got when it was last.
                    .Rows(Temprowcount - 1).ReadOnly = False
                    .Rows(Temprowcount - 1).Height = temprowheight
                End With
                ' Example with grid 300, header 25, row height 22. With 5 rows, 25+4*22 = 113
                ' fits, so the last row gets 300-25-88 = 187. With 20 rows, 25+19*22 = 443
                ' overflows, so the last row shrinks to 10.
                If tempjzoff + (Me.DataGridView1.RowCount - 1) * temprowheight > Me.DataGridView1.Height Then
                    Me.DataGridView1.Rows(Temprowcount).Height = 10
                    Me.DataGridView1.Rows(Temprowcount).ReadOnly = True
                Else
                    Me.DataGridView1.Rows(Temprowcount).Height = Me.DataGridView1.Height - tempjzoff - (Me.DataGridView1.RowCount - 1) * temprowheight
                    Me.DataGridView1.Rows(Temprowcount).ReadOnly = True
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim rowNumber As Integer
        ' Header numbers run 1..n over every row but the final one; both the add and remove
        ' handlers renumber from the top.
        For I As Integer = 0 To Me.DataGridView1.Rows.Count - 2
            rowNumber = I + 1
            Me.DataGridView1.Rows(I).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim rowNumber As Integer
        For I As Integer = 0 To Me.DataGridView1.Rows.Count - 2
            rowNumber = I + 1
            Me.DataGridView1.Rows(I).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Selecting the final row clears the selection; with nothing selected SelectedRows(0)
            ' throws and the catch ignores it.
            If Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1 Then
                Me.DataGridView1.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        ' First radio: unfiltered date query; the other two set queryType from resource strings
        ' and use the second worker.
        If Me.RadioButton1.Checked Then
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            If Not Me.BackgroundWorker1.IsBusy Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
        ElseIf Me.RadioButton2.Checked Then
            queryType = Localization.ResourceStrings.agff(51250)
            Me.BackgroundWorker2.WorkerReportsProgress = True
            Me.BackgroundWorker2.WorkerSupportsCancellation = True
            If Not Me.BackgroundWorker2.IsBusy Then
                Me.BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            queryType = Localization.ResourceStrings.agff(51284)
            Me.BackgroundWorker2.WorkerReportsProgress = True
            Me.BackgroundWorker2.WorkerSupportsCancellation = True
            If Not Me.BackgroundWorker2.IsBusy Then
                Me.BackgroundWorker2.RunWorkerAsync()
            End If
        End If
    End Sub

    'DataGridView1_MouseDoubleClick
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Dim tempcode As String
        Dim tempFlag2 As Boolean
        Try
            Dim tempRowIndex As Long = -1
            ' With no current cell this throws and the catch makes the double-click do nothing.
            tempRowIndex = Me.DataGridView1.CurrentCell.RowIndex
            tempcode = ""
            tempcode = CStr(Me.DataGridView1.Rows(CInt(tempRowIndex)).Cells(0).Value)
            tempFlag2 = tempcode <> ""
            If tempFlag2 Then
                ' Only a non-empty first-cell value reads a record into Slot29 and closes the
                ' form.
                AppCore.Settings2.Slot29 = DataAccess6.QueryHelper.ReadRecord(tempcode)
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    'FrmSaleQuery_KeyDown
    Private Sub FrmSaleQuery_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim tempcode As String
        Dim tempFlag2 As Boolean
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        If e.KeyCode = Keys.Enter Then
            ' Marked handled so the key is not passed on to the focused control, then processed
            ' like a double-click.
            e.Handled = True
            Try
                Dim tempRowIndex As Long = -1
                tempRowIndex = Me.DataGridView1.CurrentCell.RowIndex
                tempcode = ""
                tempcode = CStr(Me.DataGridView1.Rows(CInt(tempRowIndex)).Cells(0).Value)
                tempFlag2 = tempcode <> ""
                If tempFlag2 Then
                    AppCore.Settings2.Slot29 = DataAccess6.QueryHelper.ReadRecord(tempcode)
                    Me.Close()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub


End Class
End Namespace

' Shows a table in a grid, loaded off the UI thread, and lets the user pick one row whose first
' cell names a record to load in detail. On load and on a search click, a BackgroundWorker fetches
' a DataTable and hands it to FinishWork through Invoke. The worker's completion handler then
' calls OptionColor to lay out the rows once the data is bound. QuerySql is set by the click
' handler before the second worker starts, and that worker's DoWork reads it. Choosing a row with
' Enter or a double-click stores the detailed record in AppCore.Settings2.Slot26, which is reset
' on load, and closes the form.
Namespace DataGridForms
Friend Class GridForm
    ''' <summary>
    ''' Written on the UI thread in CrystalButton1_MouseClick just before BackgroundWorker2 starts,
    ''' and read on the worker thread in BackgroundWorker2_DoWork.
    ''' </summary>
    Private QuerySql As Object

    Private Sub GridForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.HiddenBorderStyle = FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        ' Resets the shared slot, so a caller finds a fresh SessionState if the form closes
        ' without a row being chosen.
        AppCore.Settings2.Slot26 = New App.Timing.SessionState
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        If Me.BackgroundWorker1.IsBusy = False Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread via Invoke from either DoWork handler, so the grid is bound before
    ''' RunWorkerCompleted calls OptionColor.
    ''' </summary>
    Private Sub FinishWork(ByVal dt As System.Data.DataTable, ByVal e As System.EventArgs)
        DataGridView1.DataSource = dt
    End Sub

    ''' <summary>
    ''' The table loads on the worker thread, but Invoke blocks until FinishWork has bound it on the
    ''' UI thread, because controls may only be touched there.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, _
     ByVal e As System.ComponentModel.DoWorkEventArgs) _
     Handles BackgroundWorker1.DoWork

        'Do your slow work here
        Invoke(New EventHandler(AddressOf Me.FinishWork), _
               New Object() {App.Data2.DataAccess12.LoadTable(), EventArgs.Empty})
    End Sub

    ' Run this code in the main thread after the work thread has finished.
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles BackgroundWorker1.RunWorkerCompleted

        OptionColor()
    End Sub

    ''' <summary>
    ''' 调整末行的高度并设为只读
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OptionColor()
        ' Treats the last row as a filler. Rows above it keep the template height and stay
        ' editable. The last row is made read-only and stretched to fill the grid's remaining
        ' height, or shrunk to 10 pixels when the rows already overflow.
        Dim headerheight As Integer
        Dim rowheight As Integer
        Dim lastrowindex As Integer
        Dim i As Integer
        Dim overflow As Boolean
        headerheight = Me.DataGridView1.ColumnHeadersHeight
        rowheight = Me.DataGridView1.RowTemplate.Height
        ' Late-bound call: reads a property of the bound DataSource by a looked-up name, then
        ' calls a method on the result with an empty string, before the rows are counted.
        CallByName(CallByName(Me.DataGridView1.DataSource, Localization.ResourceStrings.agff(25320), CallType.Get), Localization.ResourceStrings.agff(8066), CallType.Method, "")
        ' With no rows this is -1, so Rows(lastrowindex - 1) below throws and the Catch ends the
        ' layout.
        lastrowindex = Me.DataGridView1.RowCount - 1

        Try
            ' Sorting is turned off on every column, because the layout below assumes the filler
            ' stays the last row.
            For i = 0 To Me.DataGridView1.Columns.Count - 1
                Me.DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try

        Try
            Dim onlyrow As Boolean
            onlyrow = (lastrowindex = 0)
            If onlyrow Then
                ' A single row fills all the space under the header; RowCount - 1 is 0 here, so
                ' its height is the grid height minus the header minus 2.
                Me.DataGridView1.Rows(lastrowindex).Height = Me.DataGridView1.Height - headerheight - (Me.DataGridView1.RowCount - 1) * rowheight - 2
                Me.DataGridView1.Rows(lastrowindex).ReadOnly = True
            Else
                ' Only the row just above the filler is reset, restoring the template height and
                ' editability it would have lost if it was the filler on an earlier pass.
                Me.DataGridView1.Rows(lastrowindex - 1).ReadOnly = False
                Me.DataGridView1.Rows(lastrowindex - 1).Height = rowheight
                ' Example: grid 300, header 25, rows 22 and RowCount 5 give 25 + 4*22 = 113, which
                ' is no overflow, so the last row becomes 300 - 25 - 88 - 2 = 185. With RowCount
                ' 20, 25 + 19*22 = 443 exceeds 300, and the last row shrinks to 10.
                overflow = headerheight + (Me.DataGridView1.RowCount - 1) * rowheight > Me.DataGridView1.Height
                If overflow Then
                    Me.DataGridView1.Rows(lastrowindex).Height = 10
                    Me.DataGridView1.Rows(lastrowindex).ReadOnly = True
                Else
                    Me.DataGridView1.Rows(lastrowindex).Height = Me.DataGridView1.Height - headerheight - (Me.DataGridView1.RowCount - 1) * rowheight - 2
                    Me.DataGridView1.Rows(lastrowindex).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim rowindex As Integer
        Dim rownumber As Integer
        Dim suancol As New DataGridViewTextBoxColumn()
        ' Renumbers the whole grid on each add, from 1 to Count - 1, so numbers stay consecutive
        ' and the last row is left unnumbered.
        For rowindex = 0 To Me.DataGridView1.Rows.Count - 2
            rownumber = rowindex + 1
            Me.DataGridView1.Rows(rowindex).HeaderCell.Value = rownumber.ToString
        Next
    End Sub

    ''' <summary>
    ''' 修改行头的行号正常
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim rowindex As Integer
        Dim rownumber As Integer
        Dim suancol As New DataGridViewTextBoxColumn()
        ' The same renumbering as on add, so the numbers close up after a removal.
        For rowindex = 0 To Me.DataGridView1.Rows.Count - 2
            rownumber = rowindex + 1
            Me.DataGridView1.Rows(rowindex).HeaderCell.Value = rownumber.ToString
        Next
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            Dim lastrow As Boolean
            ' A selection that lands on the last row is cleared, so the filler cannot be selected.
            ' With no selected row, SelectedRows(0) throws and the Catch ignores it.
            lastrow = Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1
            If lastrow Then
                Me.DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CrystalButton1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        Dim isempty As Boolean
        Dim canrun1 As Boolean
        Dim isexist As Boolean
        Dim canrun2 As Boolean
        Dim ispending As Boolean
        Dim canrun3 As Boolean
        Dim canrun4 As Boolean
        ' Empty search text reloads the full table through BackgroundWorker1 instead of running a
        ' query.
        isempty = (Me.MyTextBox1.Text = "")
        If isempty Then
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            canrun1 = Not Me.BackgroundWorker1.IsBusy
            If canrun1 Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
            Exit Sub
        End If
        ' If CheckRecordExists is true, or if neither check is true, one resource prefix is used;
        ' if only HasPendingRecord is true, the other prefix is used.
        isexist = App.Data2.DataAccess12.CheckRecordExists(Me.MyTextBox1.Text)
        If isexist Then
            ' Single quotes in the search text are doubled before the text is placed between the
            ' prefix and the suffix.
            Me.QuerySql = Localization.ResourceStrings.agff(72004) & Replace(Me.MyTextBox1.Text, "'", "''") & Localization.ResourceStrings.agff(7972)
            Me.BackgroundWorker2.WorkerReportsProgress = True
            Me.BackgroundWorker2.WorkerSupportsCancellation = True
            canrun2 = Not Me.BackgroundWorker2.IsBusy
            If canrun2 Then
                Me.BackgroundWorker2.RunWorkerAsync()
            End If
            Exit Sub
        End If
        ispending = App.Data2.DataAccess12.HasPendingRecord(Me.MyTextBox1.Text)
        If ispending Then
            Me.QuerySql = Localization.ResourceStrings.agff(72030) & Replace(Me.MyTextBox1.Text, "'", "''") & Localization.ResourceStrings.agff(7972)
            Me.BackgroundWorker2.WorkerReportsProgress = True
            Me.BackgroundWorker2.WorkerSupportsCancellation = True
            canrun3 = Not Me.BackgroundWorker2.IsBusy
            If canrun3 Then
                Me.BackgroundWorker2.RunWorkerAsync()
            End If
        Else
            Me.QuerySql = Localization.ResourceStrings.agff(72004) & Replace(Me.MyTextBox1.Text, "'", "''") & Localization.ResourceStrings.agff(7972)
            Me.BackgroundWorker2.WorkerReportsProgress = True
            Me.BackgroundWorker2.WorkerSupportsCancellation = True
            canrun4 = Not Me.BackgroundWorker2.IsBusy
            If canrun4 Then
                Me.BackgroundWorker2.RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, _
     ByVal e As System.ComponentModel.DoWorkEventArgs) _
     Handles BackgroundWorker2.DoWork

        ' The result goes through FinishWork just as the initial load does, then the completion
        ' handler runs OptionColor.
        Invoke(New EventHandler(AddressOf Me.FinishWork), _
               New Object() {App.Data2.DataAccess12.QueryTable(Me.QuerySql), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, _
    ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles BackgroundWorker2.RunWorkerCompleted

        OptionColor()
    End Sub

    Private Sub GridForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim esckey As Boolean
        Dim commandid As Long
        Dim CurrentDataRowView As App.Timing.SessionState
        Dim isokay As Boolean
        ' KeyPreview, set on load, lets the form see Escape and Enter even when the grid has
        ' focus.
        esckey = (e.KeyCode = Keys.Escape)
        If esckey = True Then
            Me.Close()
        End If
        Try
            Dim isenter As Boolean
            isenter = e.KeyCode = Keys.Return
            If isenter Then
                ' Marks Enter as handled, so the grid does not also move to the next row.
                e.Handled = True
                commandid = -1
                commandid = Me.DataGridView1.CurrentCell.RowIndex
                CurrentDataRowView = New App.Timing.SessionState
                ' A Nothing value becomes an empty string and is skipped. A value CStr cannot
                ' convert throws, and the Catch ignores it.
                CurrentDataRowView.Title = CStr(Me.DataGridView1.Rows(CInt(commandid)).Cells(0).Value)
                isokay = CurrentDataRowView.Title <> ""
                If isokay = True Then
                    ' Replaces the slot that was reset on load with the detailed record, then
                    ' closes so the caller can read it.
                    AppCore.Settings2.Slot26 = App.Data2.DataAccess12.ReadRecordDetailed(CurrentDataRowView.Title)
                    Me.Close()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Dim CurrentDataRowView As App.Timing.SessionState
        Dim isokay As Boolean
        Try
            Dim RowIndex As Long = -1
            ' Uses the current cell rather than the clicked point, so the row is whichever one
            ' holds the current cell. With no current cell, the access throws and is ignored.
            RowIndex = Me.DataGridView1.CurrentCell.RowIndex
            CurrentDataRowView = New App.Timing.SessionState
            CurrentDataRowView.Title = CStr(Me.DataGridView1.Rows(CInt(RowIndex)).Cells(0).Value)
            isokay = CurrentDataRowView.Title <> ""
            If isokay = True Then
                AppCore.Settings2.Slot26 = App.Data2.DataAccess12.ReadRecordDetailed(CurrentDataRowView.Title)
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace

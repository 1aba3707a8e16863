' Lets the user pick a record from a date-range report grid and returns it through
' AppCore.Settings2.Slot22 before closing. Loading sets both date pickers and starts
' BackgroundWorker1, and the button starts either that worker or BackgroundWorker2 with a filter
' held in queryMode. Each worker runs its query off the UI thread and marshals the DataTable to
' DataGridView1_GEVEN for binding. Its completion handler then calls dgvAutoColumnWidth to lay out
' the rows. The grid's last row is kept as an unnumbered, read-only filler that cannot stay
' selected, and double-click or Enter loads the record keyed by the current row's first cell.
Namespace GridForms
    Partial Class ReportGridForm
        ''' <summary>
        ''' Filter value passed to QueryTableFiltered; it is set on the UI thread just before
        ''' BackgroundWorker2 starts and is read by that worker's DoWork.
        ''' </summary>
        Private queryMode As Object

        Private Sub ReportGridForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
            Me.HiddenBorderStyle = FormBorderStyle.FixedSingle
            Me.KeyPreview = True
            Dim firstDay As Date = CDate(Format(DateTimePicker1.Value, Localization.ResourceStrings.agff(50408)))
            DateTimePicker1.Value = CDate(CStr(firstDay) & Localization.ResourceStrings.agff(51206))
            DateTimePicker2.Value = CDate(CStr(firstDay) & Localization.ResourceStrings.agff(51228))
            ' Slot22 gets a new record before any query, so closing with Escape leaves that record
            ' rather than a selection.
            AppCore.Settings2.Slot22 = New db.FileRecord()
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        End Sub

        ''' <summary>
        ''' Matches the EventHandler shape so Invoke can call it, with the DataTable arriving as the
        ''' first argument. The Try ignores a table with fewer than two columns.
        ''' </summary>
        Private Sub DataGridView1_GEVEN(ByVal table As DataTable, ByVal e As System.EventArgs)
            DataGridView1.DataSource = table
            Try
                DataGridView1.Columns(0).Width = 100
                DataGridView1.Columns(1).Width = 90
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' The query runs on the worker thread. Invoke blocks until the grid is bound, so
        ''' RunWorkerCompleted sees the new data.
        ''' </summary>
        Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            ' The table reaches the handler's first parameter, as sender, on the UI thread.
            Invoke(New EventHandler(AddressOf DataGridView1_GEVEN), New Object() {DataAccess4.DataGateway.QueryTable(DateTimePicker1, DateTimePicker2), EventArgs.Empty})
        End Sub

        Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            dgvAutoColumnWidth()
        End Sub

        ''' <summary>
        ''' Sizes the last row to fill the space under the other rows. Example: height 300, header
        ''' 25, row height 22, 5 rows gives RowsCount 4. Since 25+4*22=113 is not over 300, the last
        ''' row becomes 300-25-88-2=185 high. With 14 rows, 25+13*22=311 exceeds 300, so it shrinks
        ''' to 10.
        ''' </summary>
        Private Sub dgvAutoColumnWidth()
            Dim GridHeight As Integer = DataGridView1.ColumnHeadersHeight '标题行高
            Dim RowHeight As Integer = DataGridView1.RowTemplate.Height  '每一行高

            ' Late-bound call: reads a property of the bound source and invokes a method on it
            ' with an empty string. Both names come from resources.
            CallByName(CallByName(DataGridView1.DataSource, Localization.ResourceStrings.agff(25320), CallType.Get), Localization.ResourceStrings.agff(8066), CallType.Method, "")

            ' Index of the last row, which becomes the filler. With no rows it is -1, Rows(-1)
            ' throws, and the Try below skips layout.
            Dim RowsCount As Integer = CInt(DataGridView1.RowCount - 1) '获取当前表格行数（总行数）

            Try
                For i As Integer = 0 To DataGridView1.Columns.Count - 1
                    DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            Catch ex As Exception

            End Try

            Try
                Dim isSingleRow As Boolean = RowsCount = 0
                ' A single row is itself the filler: it gets the whole space below the header
                ' (300-25-0-2=273 in the example) and becomes read-only.
                If isSingleRow Then
                    DataGridView1.Rows(RowsCount).Height = DataGridView1.Height - GridHeight - (DataGridView1.RowCount - 1) * RowHeight - 2
                    DataGridView1.Rows(RowsCount).ReadOnly = True
                Else
                    ' The row just above the filler is set back to normal height and made
                    ' editable.
                    DataGridView1.Rows(RowsCount - 1).ReadOnly = False
                    DataGridView1.Rows(RowsCount - 1).Height = RowHeight
                    Dim isOverflow As Boolean = GridHeight + (DataGridView1.RowCount - 1) * RowHeight > DataGridView1.Height
                    If isOverflow Then
                        DataGridView1.Rows(RowsCount).Height = 10
                        DataGridView1.Rows(RowsCount).ReadOnly = True
                    Else
                        DataGridView1.Rows(RowsCount).Height = DataGridView1.Height - GridHeight - (DataGridView1.RowCount - 1) * RowHeight - 2
                        DataGridView1.Rows(RowsCount).ReadOnly = True
                    End If
                End If
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Numbers row headers 1 to Count-1 and leaves the last row blank. For example, four rows
        ''' get 1, 2, 3. RowsRemoved repeats this so numbers stay in order.
        ''' </summary>
        Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
            Dim v2 As Integer
            For v2 = 0 To DataGridView1.Rows.Count - 2
                '序号
                DataGridView1.Rows(v2).HeaderCell.Value = (v2 + 1).ToString
            Next
        End Sub

        Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
            Dim v2 As Integer
            For v2 = 0 To DataGridView1.Rows.Count - 2
                '序号
                DataGridView1.Rows(v2).HeaderCell.Value = (v2 + 1).ToString
            Next
        End Sub

        Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
            Try
                ' SelectedRows(0) throws when nothing is selected, and the Catch absorbs that.
                ' Selecting the last row clears the selection, so the filler is never left
                ' selected.
                Dim v30 As Boolean = DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1
                If v30 Then
                    DataGridView1.ClearSelection()
                End If

            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' RadioButton1 reruns the unfiltered query. The other two options set different queryMode
        ''' values for the filtered query. A click while the chosen worker is busy is ignored.
        ''' </summary>
        Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
            If RadioButton1.Checked Then
                BackgroundWorker1.WorkerReportsProgress = True
                BackgroundWorker1.WorkerSupportsCancellation = True
                If Not BackgroundWorker1.IsBusy Then
                    BackgroundWorker1.RunWorkerAsync()
                End If
            ElseIf RadioButton2.Checked Then
                queryMode = Localization.ResourceStrings.agff(51332)
                BackgroundWorker2.WorkerReportsProgress = True
                BackgroundWorker2.WorkerSupportsCancellation = True
                If Not BackgroundWorker2.IsBusy Then
                    BackgroundWorker2.RunWorkerAsync()
                End If
            Else
                queryMode = Localization.ResourceStrings.agff(51366)
                BackgroundWorker2.WorkerReportsProgress = True
                BackgroundWorker2.WorkerSupportsCancellation = True
                If Not BackgroundWorker2.IsBusy Then
                    BackgroundWorker2.RunWorkerAsync()
                End If
            End If
        End Sub

        Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
            Invoke(New EventHandler(AddressOf DataGridView1_GEVEN), New Object() {DataAccess4.DataGateway.QueryTableFiltered(DateTimePicker1, DateTimePicker2, queryMode), EventArgs.Empty})
        End Sub

        Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
            dgvAutoColumnWidth()
        End Sub

        Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
            Try
                Dim v65 As Long = -1
                v65 = Me.DataGridView1.CurrentCell.RowIndex
                Dim v66 As String
                v66 = ""
                v66 = Me.DataGridView1.Rows.Item(v65).Cells(0).Value
                Dim v67 As Boolean
                v67 = v66 <> ""

                If v67 Then
                    AppCore.Settings2.Slot22 = DataAccess4.DataGateway.ReadRecord(v66)
                    Me.Close()
                End If
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' This handles the form's own KeyDown. KeyPreview, set at load, lets it see keys pressed
        ''' while the grid has focus.
        ''' </summary>
        Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            Dim v64 As Boolean
            v64 = e.KeyCode = Keys.Escape
            If v64 Then
                Me.Close()
            End If
            Dim v68 As Boolean
            v68 = e.KeyCode = Keys.Enter
            If Not v68 Then
                Exit Sub
            End If
            ' Marks Enter as handled before the lookup, so it counts as consumed even when the key
            ' cell is empty.
            e.Handled = True
            Try
                Dim v65 As Long = -1
                v65 = Me.DataGridView1.CurrentCell.RowIndex
                Dim g As String
                g = ""
                g = CType(Me.DataGridView1.Rows(v65).Cells(0).Value, String)
                Dim s As Boolean
                s = g <> ""
                If s Then
                    AppCore.Settings2.Slot22 = DataAccess4.DataGateway.ReadRecord(g)
                    Me.Close()
                End If

            Catch ex As Exception

            End Try

        End Sub

    End Class
End Namespace

' Shows two reports over the date range in DateTimePicker1 and DateTimePicker2: a summary grid
' (DataGridView1) with a footer grid (DataGridView2), and a detail grid (DataGridView4) with a
' footer grid (DataGridView3). A permitted click on CrystalButton1 starts DataWorker, which loads
' both tables off the UI thread and binds them through Invoke, then keeps two records whose values
' its completion handler writes into footer column headers. After that, each data grid gets a
' blank filler row sized to fill its height, and the footer column widths are copied from the data
' grid above. Double-clicking a summary row starts ReportWorker, which reloads only the detail
' side filtered by that row's first cell. Each worker starts only when neither worker is busy, so
' the shared records are never written by both at once.
Namespace gb
Partial Class GridDataForm

    ''' <summary>
    ''' Written by DataWorker on its thread and read by its completion handler to fill the summary
    ''' footer headers.
    ''' </summary>
    Dim sessionRecord As New App.Sessions.SessionRecord
    ''' <summary>
    ''' Written by both workers, so the detail footer always shows the totals of whichever detail
    ''' load finished last.
    ''' </summary>
    Dim orderRecord As New ge.OrderRecord
    ''' <summary>
    ''' Set by a double-click on the summary grid before ReportWorker starts, and read by
    ''' ReportWorker_DoWork to build its filter.
    ''' </summary>
    Dim selectedKey As String

    Private Sub GridDataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim today As Date
        ' Formatting the picker value with a resource format string and parsing it back keeps only
        ' the part that format keeps, so the start time can be rebuilt from it.
        today = CDate(Format(Me.DateTimePicker1.Value, ho.ResourceStrings.GetString(50408)))
        Me.DateTimePicker1.Value = CDate(CStr(today) & ho.ResourceStrings.GetString(51206))
        ' The end picker is set to the last second of the same day; a start picker showing 14:37
        ' gives an end of 23:59:59 on that day.
        Me.DateTimePicker2.Value = CDate(CStr(today) & " 23:59:59")

        '初始化表格列
        InitializeGridColumns()
    End Sub

    ''' <summary>
    ''' The footer grids get unbound columns keyed "0" to "7" and "0" to "16" with empty headers,
    ''' which the completion handlers later fill with totals. A footer needs at least as many
    ''' columns as the data grid it sits under, or the width alignment stops at the first missing
    ''' index.
    ''' </summary>
    Private Sub InitializeGridColumns()
        Me.DataGridView2.Columns.Clear()
        Me.DataGridView2.DataSource = Nothing
        Me.DataGridView2.Columns.Add(CStr(0), "")
        Me.DataGridView2.Columns.Add(CStr(1), "")
        Me.DataGridView2.Columns.Add(CStr(2), "")
        Me.DataGridView2.Columns.Add(CStr(3), "")
        Me.DataGridView2.Columns.Add(CStr(4), "")
        Me.DataGridView2.Columns.Add(CStr(5), "")
        Me.DataGridView2.Columns.Add(CStr(6), "")
        Me.DataGridView2.Columns.Add(CStr(7), "")
        ' Non-sortable headers keep a click on a total from reordering the footer.
        For i As Integer = 0 To Me.DataGridView2.Columns.Count - 1
            Me.DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Me.DataGridView2.TopLeftHeaderCell.Value = ho.ResourceStrings.GetString(49778)

        Me.DataGridView3.Columns.Clear()
        Me.DataGridView3.DataSource = Nothing
        Me.DataGridView3.Columns.Add(CStr(0), "")
        Me.DataGridView3.Columns.Add(CStr(1), "")
        Me.DataGridView3.Columns.Add(CStr(2), "")
        Me.DataGridView3.Columns.Add(CStr(3), "")
        Me.DataGridView3.Columns.Add(CStr(4), "")
        Me.DataGridView3.Columns.Add(CStr(5), "")
        Me.DataGridView3.Columns.Add(CStr(6), "")
        Me.DataGridView3.Columns.Add(CStr(7), "")
        Me.DataGridView3.Columns.Add(CStr(8), "")
        Me.DataGridView3.Columns.Add(CStr(9), "")
        Me.DataGridView3.Columns.Add(CStr(10), "")
        Me.DataGridView3.Columns.Add(CStr(11), "")
        Me.DataGridView3.Columns.Add(CStr(12), "")
        Me.DataGridView3.Columns.Add(CStr(13), "")
        Me.DataGridView3.Columns.Add(CStr(14), "")
        Me.DataGridView3.Columns.Add(CStr(15), "")
        Me.DataGridView3.Columns.Add(CStr(16), "")
        For i As Integer = 0 To Me.DataGridView3.Columns.Count - 1
            Me.DataGridView3.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        Me.DataGridView3.TopLeftHeaderCell.Value = ho.ResourceStrings.GetString(49778)
    End Sub

    ''' <summary>
    ''' The EventHandler-shaped signature lets DoWork marshal this through Invoke, with the
    ''' DataTable arriving as the first argument.
    ''' </summary>
    Private Sub ShowSummaryTable(ByVal dt As DataTable, ByVal e As EventArgs)

        DataGridView1.DataSource = dt

        ' Setting widths can fail when the bound table has fewer columns; the exception is caught
        ' and the remaining default widths stay.
        Try

            DataGridView1.Columns(0).Width = 100

            DataGridView1.Columns(1).Width = 90

        Catch ex As Exception

        End Try

    End Sub

    Private Sub ShowDetailTable(ByVal dt As DataTable, ByVal e As EventArgs)

        Me.DataGridView4.DataSource = dt
        Try
            DataGridView4.Columns(0).Width = 90
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles DataWorker.DoWork
        ' DoWork runs off the UI thread, so binding goes through Invoke, with the DataTable as the
        ' sender.
        Me.Invoke(New EventHandler(AddressOf ShowSummaryTable), New Object() {DataAccess10.QueryHelper.FillRangeTableChecked(Me.DateTimePicker1, Me.DateTimePicker2), EventArgs.Empty})
        ' Read after the summary table is bound; the record feeds the summary footer headers in
        ' the completion handler.
        sessionRecord = DataAccess10.QueryHelper.ReadRecord(Me.DateTimePicker1, Me.DateTimePicker2)

        ' An empty filter string loads the detail table without restriction by any summary row.
        Me.Invoke(New EventHandler(AddressOf ShowDetailTable), New Object() {Ordering.Data.OrderQueries.LoadFilteredSales(Me.DateTimePicker1, Me.DateTimePicker2, ""), EventArgs.Empty})
        orderRecord = Ordering.Data.OrderQueries.ReadOrder(Me.DateTimePicker1, Me.DateTimePicker2, "")
    End Sub

    ''' <summary>
    ''' RunWorkerCompleted runs on the thread that started the worker, here the UI thread, so the
    ''' grids can be changed directly.
    ''' </summary>
    Private Sub DataWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DataWorker.RunWorkerCompleted
        Try
            ' The footer grids have no rows, so the totals are shown as header text of the columns
            ' under the matching data columns.
            Me.DataGridView2.Columns(5).HeaderText = sessionRecord.Rate.ToString
            Me.DataGridView2.Columns(4).HeaderText = sessionRecord.Average.ToString
            Me.DataGridView2.Columns(3).HeaderText = sessionRecord.Total.ToString
        Catch ex As Exception

        End Try

        Try
            Me.DataGridView3.Columns(16).HeaderText = orderRecord.Threshold.ToString
            Me.DataGridView3.Columns(15).HeaderText = orderRecord.Limit.ToString
            Me.DataGridView3.Columns(11).HeaderText = orderRecord.Offset.ToString
        Catch ex As Exception

        End Try

        ' Both tables are bound by now; the fit methods append a filler row to each bound
        ' DataTable and then align the footers.
        FitSummaryRows()
        FitDetailRows()

    End Sub

    ''' <summary>
    ''' Pads the summary grid with one read-only blank row so the rows fill the control. With height
    ''' 300, header 25 and row height 22, five data rows plus the filler give RowCount 6, no
    ''' overflow (25 + 5*22 = 135) and a filler of 300 - 25 - 110 = 165. Fifteen data rows give 25 +
    ''' 330 = 355 &gt; 300, so the filler shrinks to 10.
    ''' </summary>
    Private Sub FitSummaryRows()
        Dim columnHearderHeight As Integer
        Dim rowHeight As Integer
        Dim lastRow As Integer
        Dim overflow As Boolean

        columnHearderHeight = Me.DataGridView1.ColumnHeadersHeight
        rowHeight = Me.DataGridView1.RowTemplate.Height
        ' Appends the blank filler row to the bound table, so the data source must be a DataTable.
        Me.DataGridView1.DataSource.Rows.Add("")
        lastRow = Me.DataGridView1.RowCount - 1

        Try
            For i As Integer = 0 To Me.DataGridView1.Columns.Count - 1
                Me.DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception

        End Try

        Try
            ' An empty table leaves only the filler at index 0, which then takes the whole height
            ' below the header.
            If lastRow = 0 Then
                Me.DataGridView1.Rows(lastRow).Height = Me.DataGridView1.Height - columnHearderHeight - (Me.DataGridView1.RowCount - 1) * rowHeight
                Me.DataGridView1.Rows(lastRow).ReadOnly = True
            Else
                ' The row just above the filler is reset to normal height and made editable.
                Me.DataGridView1.Rows(lastRow - 1).ReadOnly = False
                Me.DataGridView1.Rows(lastRow - 1).Height = rowHeight
                overflow = columnHearderHeight + (Me.DataGridView1.RowCount - 1) * rowHeight > Me.DataGridView1.Height
                If overflow Then
                    Me.DataGridView1.Rows(lastRow).Height = 10
                    Me.DataGridView1.Rows(lastRow).ReadOnly = True
                Else
                    Me.DataGridView1.Rows(lastRow).Height = Me.DataGridView1.Height - columnHearderHeight - (Me.DataGridView1.RowCount - 1) * rowHeight
                    Me.DataGridView1.Rows(lastRow).ReadOnly = True
                End If
            End If
        Catch ex As Exception

        End Try

        ' Alignment runs last so the footer matches the final column widths.
        AlignSummaryFooter()
    End Sub

    ''' <summary>
    ''' Same filler-row sizing as FitSummaryRows, applied to the detail grid, whose bound source
    ''' must also be a DataTable.
    ''' </summary>
    Private Sub FitDetailRows()
        Dim columnHearderHeight As Integer
        Dim rowHeight As Integer
        Dim lastRow As Integer
        Dim overflow As Boolean

        columnHearderHeight = Me.DataGridView4.ColumnHeadersHeight
        rowHeight = Me.DataGridView4.RowTemplate.Height
        ' Called again after every ReportWorker run; each run binds a fresh table, so each table
        ' gets one filler row.
        Me.DataGridView4.DataSource.Rows.Add("")
        lastRow = Me.DataGridView4.RowCount - 1

        Try
            For i As Integer = 0 To Me.DataGridView4.Columns.Count - 1
                Me.DataGridView4.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception

        End Try

        Try
            If lastRow = 0 Then
                Me.DataGridView4.Rows(lastRow).Height = Me.DataGridView4.Height - columnHearderHeight - (Me.DataGridView4.RowCount - 1) * rowHeight
                Me.DataGridView4.Rows(lastRow).ReadOnly = True
            Else
                Me.DataGridView4.Rows(lastRow - 1).ReadOnly = False
                Me.DataGridView4.Rows(lastRow - 1).Height = rowHeight
                overflow = columnHearderHeight + (Me.DataGridView4.RowCount - 1) * rowHeight > Me.DataGridView4.Height
                If overflow Then
                    Me.DataGridView4.Rows(lastRow).Height = 10
                    Me.DataGridView4.Rows(lastRow).ReadOnly = True
                Else
                    Me.DataGridView4.Rows(lastRow).Height = Me.DataGridView4.Height - columnHearderHeight - (Me.DataGridView4.RowCount - 1) * rowHeight
                    Me.DataGridView4.Rows(lastRow).ReadOnly = True
                End If
            End If
        Catch ex As Exception

        End Try

        AlignDetailFooter()
    End Sub

    ''' <summary>
    ''' Numbers every row except the last from 1 up; as the filler is added last, it keeps a blank
    ''' header. During binding the last data row briefly stays unnumbered until the filler add
    ''' renumbers all rows.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        For i As Integer = 0 To Me.DataGridView1.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            Me.DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        For i As Integer = 0 To Me.DataGridView1.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            Me.DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    ''' <summary>
    ''' Keeps the filler row from being shown as selected. When nothing is selected, SelectedRows(0)
    ''' throws and the exception is caught, so nothing changes.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            If Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1 Then
                Me.DataGridView1.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same numbering rule as the summary grid, leaving the detail filler row blank.
    ''' </summary>
    Private Sub DataGridView4_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView4.RowsAdded
        For i As Integer = 0 To Me.DataGridView4.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            Me.DataGridView4.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub DataGridView4_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView4.RowsRemoved
        For i As Integer = 0 To Me.DataGridView4.Rows.Count - 2
            Dim rowNumber As Integer = i + 1
            Me.DataGridView4.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    ''' <summary>
    ''' Same rule as the summary grid: a selection landing on the filler row is cleared.
    ''' </summary>
    Private Sub DataGridView4_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView4.SelectionChanged
        Try
            If Me.DataGridView4.SelectedRows(0).Index = Me.DataGridView4.Rows.Count - 1 Then
                Me.DataGridView4.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the permission check on every click; a denied user gets a dialog and no query runs.
    ''' </summary>
    Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        Dim allowed As Boolean
        allowed = al.AccessChecker.HasPermission(ho.ResourceStrings.GetString(4448), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            Me.DataWorker.WorkerReportsProgress = True
            Me.DataWorker.WorkerSupportsCancellation = True
            ' A click while either worker is running is ignored without any message.
            If Not Me.DataWorker.IsBusy AndAlso Not Me.ReportWorker.IsBusy Then
                Me.DataWorker.RunWorkerAsync()
            End If
        Else
            Dim deniedDialog As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(4242), ho.ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Copies each summary column width to the footer column with the same index, except the last
    ''' footer column, which takes the remaining width. With footer width 600, row headers 40 and
    ''' earlier columns 100, 90 and 120, the last gets 600 - 310 - 40 = 250. Footer columns beyond
    ''' the data grid's count keep their widths.
    ''' </summary>
    Private Sub AlignSummaryFooter()
        Dim totalWidth As Double = 0
        Try
            For i As Integer = 0 To Me.DataGridView1.Columns.Count - 1
                If i <> Me.DataGridView1.Columns.Count - 1 Then
                    totalWidth += Me.DataGridView1.Columns(i).Width
                    Me.DataGridView2.Columns(i).Width = Me.DataGridView1.Columns(i).Width
                Else
                    Me.DataGridView2.Columns(i).Width = CInt(Me.DataGridView2.Width - totalWidth - Me.DataGridView2.RowHeadersWidth)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same width rule as AlignSummaryFooter, from the detail grid to its footer.
    ''' </summary>
    Private Sub AlignDetailFooter()
        Dim totalWidth As Double = 0
        Try
            For i As Integer = 0 To Me.DataGridView4.Columns.Count - 1
                If i <> Me.DataGridView4.Columns.Count - 1 Then
                    totalWidth += Me.DataGridView4.Columns(i).Width
                    Me.DataGridView3.Columns(i).Width = Me.DataGridView4.Columns(i).Width
                Else
                    Me.DataGridView3.Columns(i).Width = CInt(Me.DataGridView3.Width - totalWidth - Me.DataGridView3.RowHeadersWidth)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only the summary grid's resize triggers realignment, and it realigns both footers.
    ''' </summary>
    Private Sub DataGridView1_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SizeChanged
        AlignSummaryFooter()
        AlignDetailFooter()
    End Sub

    ''' <summary>
    ''' Uses the first cell of the current row as the filter key. The filler row was added with ""
    ''' in that cell, so double-clicking it starts nothing.
    ''' </summary>
    Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try
            Dim rowIndex As Long = -1
            Dim key As String
            rowIndex = Me.DataGridView1.CurrentCell.RowIndex
            key = ""
            key = CStr(Me.DataGridView1.Rows(CInt(rowIndex)).Cells(0).Value)

            If key <> "" Then
                ' Stored before the busy check, so the key changes even when the worker is not
                ' started.
                selectedKey = key
                Me.ReportWorker.WorkerReportsProgress = True
                Me.ReportWorker.WorkerSupportsCancellation = True
                If Not Me.ReportWorker.IsBusy AndAlso Not Me.DataWorker.IsBusy Then
                    Me.ReportWorker.RunWorkerAsync()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The same filter, selectedKey wrapped between two resource strings, goes to both calls, so
    ''' the detail table and its record cover the same rows.
    ''' </summary>
    Private Sub ReportWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ReportWorker.DoWork
        Me.Invoke(New EventHandler(AddressOf ShowDetailTable), New Object() {Ordering.Data.OrderQueries.LoadFilteredSales(Me.DateTimePicker1, Me.DateTimePicker2, ho.ResourceStrings.GetString(64308) & selectedKey & ho.ResourceStrings.GetString(64324)), EventArgs.Empty})
        orderRecord = Ordering.Data.OrderQueries.ReadOrder(Me.DateTimePicker1, Me.DateTimePicker2, ho.ResourceStrings.GetString(64308) & selectedKey & ho.ResourceStrings.GetString(64324))
    End Sub

    ''' <summary>
    ''' Only the detail side is refreshed; the summary grid and its footer keep the last DataWorker
    ''' results.
    ''' </summary>
    Private Sub ReportWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ReportWorker.RunWorkerCompleted
        Try
            Me.DataGridView3.Columns(16).HeaderText = orderRecord.Threshold.ToString
            Me.DataGridView3.Columns(15).HeaderText = orderRecord.Limit.ToString
            Me.DataGridView3.Columns(11).HeaderText = orderRecord.Offset.ToString
        Catch ex As Exception

        End Try

        FitDetailRows()
    End Sub

    ''' <summary>
    ''' Exports the summary grid after the same permission check as the query button; the success
    ''' dialog appears only when the exporter returns True, and a False result shows nothing.
    ''' </summary>
    Private Sub CrystalButton2_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton2.MouseClick
        Dim allowed As Boolean
        Dim exported As Boolean
        allowed = al.AccessChecker.HasPermission(ho.ResourceStrings.GetString(4448), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            exported = DataExport.DataExporter.ExportGridToFile(Me.DataGridView1, ho.ResourceStrings.GetString(64340))
            If exported Then
                Dim doneDialog As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(25346), ho.ResourceStrings.GetString(4188))
                doneDialog.ShowDialog()
            End If
        Else
            Dim deniedDialog As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(4242), ho.ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the summary export, applied to the detail grid with its own resource string.
    ''' </summary>
    Private Sub CrystalButton3_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton3.MouseClick
        Dim allowed As Boolean
        Dim exported As Boolean
        allowed = al.AccessChecker.HasPermission(ho.ResourceStrings.GetString(4448), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            exported = DataExport.DataExporter.ExportGridToFile(Me.DataGridView4, ho.ResourceStrings.GetString(64360))
            If exported Then
                Dim doneDialog As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(25346), ho.ResourceStrings.GetString(4188))
                doneDialog.ShowDialog()
            End If
        Else
            Dim deniedDialog As New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(4242), ho.ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Clears IsReportsLoaded on the default MainForm instance each time this form closes.
    ''' </summary>
    Private Sub GridDataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.MainForm.IsReportsLoaded = False
    End Sub

End Class
End Namespace

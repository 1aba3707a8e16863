' Shows records for a date range in one grid and, on double-click, the details for the chosen
' record in a second grid. Each grid is filled by its own BackgroundWorker. Its DoWork runs the
' query, then uses Invoke to hand the resulting DataTable to the UI thread, where it is bound. The
' completed handler then disables sorting and sizes and locks the trailing row. The fields
' PInterface1 and SelectedKey carry the filter and the chosen key from the UI into the workers.
' Buttons re-run the range query or export either grid, each behind the same permission check.
Imports System.ComponentModel

Namespace GridViews
Partial Friend Class DataBrowserForm
    ''' <summary>
    ''' Filter value passed to the range query; Load replaces it with a resource string before the
    ''' first query starts.
    ''' </summary>
    Private PInterface1 As Object = ""
    ''' <summary>
    ''' Key taken from the first cell of a double-clicked row in DataGridView1, then read by
    ''' BackgroundWorker2's DoWork on the worker thread.
    ''' </summary>
    Private SelectedKey As Object = ""

    Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub DataBrowserForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim t_time As Date

        ' The picker value is formatted with a resource format string and converted back to Date.
        ' That Date is then turned into text and joined with two different resource suffixes to
        ' build the start and end values below.
        t_time = Format(DateTimePicker1.Value, Localization.ResourceStrings.GetString(50408)) '格式化为字符串 从前台
        DateTimePicker1.Value = CDate(t_time & Localization.ResourceStrings.GetString(51206))
        DateTimePicker2.Value = CDate(t_time & Localization.ResourceStrings.GetString(51228))

        ' A fresh Session is stored in the shared settings each time the form loads.
        AppCore.Settings2.Destination = New Sessions.Session()
        ' Must be set before the worker starts, since DoWork reads it as the query filter.
        PInterface1 = Localization.ResourceStrings.GetString(71492)

        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True

        ' If the worker is still busy the request is dropped rather than queued; the same guard
        ' wraps every RunWorkerAsync call in this form.
        If Me.BackgroundWorker1.IsBusy <> True Then
            Me.BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' 定义事件处理程序，以异步方式实现内部函数的后台执行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Write_Happen(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The query runs on the worker thread, because the argument array is built before Invoke
        ' is called; only the binding is marshalled to the UI thread. Invoke waits for binding to
        ' finish, so on success the new table is bound before RunWorkerCompleted runs.
        Me.Invoke(New EventHandler(AddressOf Fill_Datagridview_Completed), New Object() {App.Data7.ReportRepository.QueryByDateRangeFiltered(DateTimePicker1, DateTimePicker2, PInterface1), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' 后台程序运行完成
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' Runs on the UI thread after DoWork returns, whether or not it raised an exception.
        Fill_Datagridview_Set()
    End Sub

    ''' <summary>
    ''' Treats the last grid row as a filler that occupies the unused height below the data rows and
    ''' keeps it read-only. The row before it is restored to template height and made editable, in
    ''' case it was the filler of an earlier binding.
    ''' </summary>
    Private Sub Fill_Datagridview_Set()
        Dim Width_Changdu, Width_For, Width_Ruzhang_Sum As Integer

        Width_Changdu = DataGridView1.ColumnHeadersHeight '列标题的高度
        Width_Ruzhang_Sum = DataGridView1.RowTemplate.Height '模板行的高度
        ' Late-bound call, by member names read from resources, to a method on a property of the
        ' bound data source, passing an empty string. It sits outside the Try blocks, so a failure
        ' here propagates.
        CallByName(CallByName(DataGridView1.DataSource, Localization.ResourceStrings.GetString(25320), CallType.Get), Localization.ResourceStrings.GetString(8066), CallType.Method, "")
        ' Index of the filler row. With no rows it is -1, and the row access below throws into the
        ' empty Catch.
        Width_For = DataGridView1.RowCount - 1
        Try
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable '禁用排序
            Next i
        Catch ex As Exception

        End Try

        Try
            If Width_For = 0 Then
                ' Single-row case: (RowCount - 1) is 0, so the filler takes the whole height below
                ' the header, less 2 pixels.
                DataGridView1.Rows(Width_For).Height = DataGridView1.Height - Width_Changdu - (DataGridView1.RowCount - 1) * Width_Ruzhang_Sum - 2
                DataGridView1.Rows(Width_For).ReadOnly = True '禁止编辑
            Else
                DataGridView1.Rows(Width_For - 1).ReadOnly = False
                DataGridView1.Rows(Width_For - 1).Height = Width_Ruzhang_Sum
                ' Example: height 300, header 25, template 22 and 5 rows give 25 + 4*22 = 113,
                ' which fits, so the filler gets 300 - 25 - 88 - 2 = 185. With 15 rows, 25 + 14*22
                ' = 333 exceeds 300, so the filler shrinks to 10.
                If Width_Changdu + (DataGridView1.RowCount - 1) * Width_Ruzhang_Sum > DataGridView1.Height Then
                    DataGridView1.Rows(Width_For).Height = 10
                    DataGridView1.Rows(Width_For).ReadOnly = True '禁止编辑
                Else
                    DataGridView1.Rows(Width_For).Height = DataGridView1.Height - Width_Changdu - (DataGridView1.RowCount - 1) * Width_Ruzhang_Sum - 2
                    DataGridView1.Rows(Width_For).ReadOnly = True '禁止编辑
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 定义处理事件，以异步方式实现内部函数的后台执行
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Write_Happen2(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ' The lookup by SelectedKey runs on the worker thread before Invoke hands the table to the
        ' UI thread for binding to DataGridView2.
        Me.Invoke(New EventHandler(AddressOf Fill_Datagridview_Completed1), New Object() {DataAccess11.OleDbRecordGateway.LoadTableByCriteria(SelectedKey), EventArgs.Empty})
    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        Fill_Datagridview5_Set()
    End Sub


    ''' <summary>
    ''' Same sorting, sizing and filler-row rules as Fill_Datagridview_Set, applied to DataGridView2
    ''' after the detail table is bound.
    ''' </summary>
    Private Sub Fill_Datagridview5_Set()
        Dim Width_Changdu, Width_For, Width_Ruzhang_Sum As Integer

        Width_Changdu = DataGridView2.ColumnHeadersHeight '列标题的高度
        Width_Ruzhang_Sum = DataGridView2.RowTemplate.Height '模板行的高度
        CallByName(CallByName(DataGridView2.DataSource, Localization.ResourceStrings.GetString(25320), CallType.Get), Localization.ResourceStrings.GetString(8066), CallType.Method, "")
        Width_For = DataGridView2.RowCount - 1
        Try
            For i As Integer = 0 To DataGridView2.Columns.Count - 1
                DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable '禁用排序
            Next i
        Catch ex As Exception

        End Try

        Try
            If Width_For = 0 Then
                DataGridView2.Rows(Width_For).Height = DataGridView2.Height - Width_Changdu - (DataGridView2.RowCount - 1) * Width_Ruzhang_Sum - 2
                DataGridView2.Rows(Width_For).ReadOnly = True '禁止编辑
            Else
                DataGridView2.Rows(Width_For - 1).ReadOnly = False
                DataGridView2.Rows(Width_For - 1).Height = Width_Ruzhang_Sum
                If Width_Changdu + (DataGridView2.RowCount - 1) * Width_Ruzhang_Sum > DataGridView2.Height Then
                    DataGridView2.Rows(Width_For).Height = 10
                    DataGridView2.Rows(Width_For).ReadOnly = True '禁止编辑
                Else
                    DataGridView2.Rows(Width_For).Height = DataGridView2.Height - Width_Changdu - (DataGridView2.RowCount - 1) * Width_Ruzhang_Sum - 2
                    DataGridView2.Rows(Width_For).ReadOnly = True '禁止编辑
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 加载数据
    ''' </summary>
    ''' <param name="Messagge"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Fill_Datagridview_Completed(ByVal Messagge As DataTable, ByVal e As EventArgs)
        ' Called through Invoke on the UI thread; setting DataSource raises RowsAdded, which
        ' renumbers the row headers.
        DataGridView1.DataSource = Messagge
        ' Indexes the first two columns, so the range query's table must have at least two.
        DataGridView1.Columns(0).Width = 100
        DataGridView1.Columns(1).Width = 90
    End Sub

    ''' <summary>
    ''' 加载数据
    ''' </summary>
    ''' <param name="Messagge"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Fill_Datagridview_Completed1(ByVal Messagge As DataTable, ByVal e As EventArgs)
        DataGridView2.DataSource = Messagge
    End Sub

    '定义自动增加序号的引导事件
    Private Sub Datagridview1_RowAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' Numbers every row except the last, starting from 1, so the filler row stays blank.
        ' Renumbering all rows on each add keeps the numbers contiguous.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
        Next i
    End Sub
    '删除序号
    Private Sub Datagridview1_RowRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        ' Same renumbering after a removal, so gaps close up.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
        Next i
    End Sub

    '定义自动增加序号的引导事件
    Private Sub Datagridview2_RowAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView2.RowsAdded
        ' Header numbering for the detail grid, again skipping its last row.
        For i As Integer = 0 To DataGridView2.Rows.Count - 2
            DataGridView2.Rows(i).HeaderCell.Value = (i + 1).ToString()
        Next i
    End Sub
    '删除序号
    Private Sub Datagridview2_RowRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView2.RowsRemoved
        ' Renumbers the detail grid after a removal.
        For i As Integer = 0 To DataGridView2.Rows.Count - 2
            DataGridView2.Rows(i).HeaderCell.Value = (i + 1).ToString()
        Next i
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' Selecting the filler row is undone at once. When nothing is selected,
            ' SelectedRows(0) throws and the empty Catch ignores it.
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Datagridview2_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView2.SelectionChanged
        Try
            ' Same filler-row rule for the detail grid.
            If DataGridView2.SelectedRows(0).Index = DataGridView2.Rows.Count - 1 Then
                DataGridView2.ClearSelection()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDoubleClick
        Try
            Dim Index As Long = CType(DataGridView1.CurrentCell.RowIndex, Long)
            Dim T_text As String = ""

            ' The first cell of the current row is the key for the detail query; an empty value,
            ' as in the filler row, starts nothing.
            T_text = CStr(DataGridView1.Rows(CInt(Index)).Cells(0).Value)
            If T_text <> "" Then
                SelectedKey = T_text
                Me.BackgroundWorker2.WorkerReportsProgress = True
                Me.BackgroundWorker2.WorkerSupportsCancellation = True

                ' A double-click while the detail worker is busy is ignored, although SelectedKey
                ' has already been overwritten.
                If Me.BackgroundWorker2.IsBusy <> True Then
                    Me.BackgroundWorker2.RunWorkerAsync()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CrystalButton1_MouseClick(sender As Object, e As MouseEventArgs) Handles CrystalButton1.MouseClick
        ' Permission is checked with a resource key and two fields of the AppSettings held in
        ' Slot09; the cast throws if Slot09 holds another type.
        If al.AccessChecker.HasPermission(Localization.ResourceStrings.GetString(4352), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True

            If Me.BackgroundWorker1.IsBusy <> True Then
                ' Re-runs the range query with the current picker values, including any the user
                ' changed.
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            ' When permission is denied, a modal dialog built from two resource strings is shown
            ' instead.
            Dim kkk As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
            kkk.ShowDialog()
        End If
    End Sub

    Private Sub CrystalButton2_MouseClick(sender As Object, e As MouseEventArgs) Handles CrystalButton2.MouseClick
        If al.AccessChecker.HasPermission(Localization.ResourceStrings.GetString(4352), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            ' The confirmation dialog is shown only when ExportGridToFile returns True.
            If DataExport.DataExporter.ExportGridToFile(DataGridView1, Localization.ResourceStrings.GetString(71728)) Then
                Dim kkk As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(25346), Localization.ResourceStrings.GetString(4188))
                kkk.ShowDialog()
            End If
        Else
            Dim kkk As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
            kkk.ShowDialog()
        End If
    End Sub

    Private Sub CrystalButton3_MouseClick(sender As Object, e As MouseEventArgs) Handles CrystalButton3.MouseClick
        If al.AccessChecker.HasPermission(Localization.ResourceStrings.GetString(4352), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            ' Same export flow, for the detail grid, with its own resource string.
            If DataExport.DataExporter.ExportGridToFile(DataGridView2, Localization.ResourceStrings.GetString(71742)) Then
                Dim kkk As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(25346), Localization.ResourceStrings.GetString(4188))
                kkk.ShowDialog()
            End If
        Else
            Dim kkk As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
            kkk.ShowDialog()
        End If
    End Sub

    Private Sub DataBrowserForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clears HeaderLoaded on the main form reached through the host context; if either cast
        ' fails, closing throws.
        CType(CType(d.AppContext.Host, d.AppContext.HostForm).BSForm, App.Forms4.MainForm).HeaderLoaded = False
    End Sub
End Class
End Namespace

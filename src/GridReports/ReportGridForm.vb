Imports System.ComponentModel
Imports dd
Imports Localization

Namespace GridReports
Partial Class ReportGridForm
  Dim CodeList As String()
  Dim UseCodeList As Boolean
  Dim ListHeaderHeight As Integer
  Dim ListRowHeight As Integer
  Dim ReportType As String = ""
  Dim SelectedCode As String = ""
  Dim Totals As AppState = New AppState

  Sub New()

    ' 此调用是 Windows 窗体设计器所必需的。
    InitializeComponent()

    ' 在 InitializeComponent() 调用之后添加任何初始化。
    AddHandler BackgroundWorker1.DoWork, AddressOf BackgroundWorker1_DoWork
  End Sub

  ''' <summary>
  ''' The order matters: columns must exist before the header height is read, and PrepareGrids sizes
  ''' its filler row from ListHeaderHeight, so it must run after that height is captured.
  ''' </summary>
  Private Sub ReportGridForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    SetupColumns()
    ListHeaderHeight = DataGridView1.ColumnHeadersHeight
    ListRowHeight = DataGridView1.RowTemplate.Height
    PrepareGrids()
  End Sub

  Private Sub CrystalButton1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton1.MouseClick
    ' On a failed check a message dialog is shown and the handler returns before ReportType
    ' changes or the worker starts.
    Dim allowed As Boolean = al.AccessChecker.edk(ResourceStrings.agff(4460), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
    If Not allowed Then
      Dim frm As New Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
      frm.ShowDialog()
      frm.Dispose()
      Return
    End If

    ' If no radio button is checked, ReportType keeps its previous value, which starts as an empty
    ' string.
    If RadioButton1.Checked Then
      ReportType = ResourceStrings.agff(28232)
    ElseIf RadioButton2.Checked Then
      ReportType = ResourceStrings.agff(64148)
    ElseIf RadioButton3.Checked Then
      ReportType = ResourceStrings.agff(50432)
    ElseIf RadioButton4.Checked Then
      ReportType = ResourceStrings.agff(28224)
    End If

    BackgroundWorker1.WorkerReportsProgress = True
    BackgroundWorker1.WorkerSupportsCancellation = True
    ' A click while the worker is still running is dropped, not queued.
    If Not BackgroundWorker1.IsBusy Then
      BackgroundWorker1.RunWorkerAsync()
    End If
  End Sub

  ''' <summary>
  ''' Rebuilds the three fixed grids from scratch, which also discards their rows; it runs at load
  ''' and again each time the first background job completes. DataGridView2 gets the same six
  ''' columns as DataGridView1, and DataGridView3 gets fourteen columns, which mirror the detail
  ''' grid's widths.
  ''' </summary>
  Private Sub SetupColumns()
    DataGridView1.Columns.Clear()
    DataGridView1.DataSource = Nothing
    DataGridView1.Columns.Add(CStr(0), ResourceStrings.agff(64168))
    DataGridView1.Columns.Add(CStr(1), ResourceStrings.agff(64178))
    DataGridView1.Columns.Add(CStr(2), ResourceStrings.agff(64190))
    DataGridView1.Columns.Add(CStr(3), ResourceStrings.agff(64202))
    DataGridView1.Columns.Add(CStr(4), ResourceStrings.agff(64214))
    DataGridView1.Columns.Add(CStr(5), ResourceStrings.agff(64226))
    ' Sorting is turned off so rows stay in insertion order and the filler row stays at the
    ' bottom.
    For i As Integer = 0 To DataGridView1.Columns.Count - 1
      DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
    Next

    DataGridView2.Columns.Clear()
    DataGridView2.DataSource = Nothing
    DataGridView2.Columns.Add(CStr(0), "")
    DataGridView2.Columns.Add(CStr(1), "")
    DataGridView2.Columns.Add(CStr(2), "")
    DataGridView2.Columns.Add(CStr(3), "")
    DataGridView2.Columns.Add(CStr(4), "")
    DataGridView2.Columns.Add(CStr(5), "")
    For i As Integer = 0 To DataGridView2.Columns.Count - 1
      DataGridView2.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
    Next
    DataGridView2.TopLeftHeaderCell.Value = ResourceStrings.agff(49778)

    DataGridView3.Columns.Clear()
    DataGridView3.DataSource = Nothing
    DataGridView3.Columns.Add(CStr(0), "")
    DataGridView3.Columns.Add(CStr(1), "")
    DataGridView3.Columns.Add(CStr(2), "")
    DataGridView3.Columns.Add(CStr(3), "")
    DataGridView3.Columns.Add(CStr(4), "")
    DataGridView3.Columns.Add(CStr(5), "")
    DataGridView3.Columns.Add(CStr(6), "")
    DataGridView3.Columns.Add(CStr(7), "")
    DataGridView3.Columns.Add(CStr(8), "")
    DataGridView3.Columns.Add(CStr(9), "")
    DataGridView3.Columns.Add(CStr(10), "")
    DataGridView3.Columns.Add(CStr(11), "")
    DataGridView3.Columns.Add(CStr(12), "")
    DataGridView3.Columns.Add(CStr(13), "")
    For i As Integer = 0 To DataGridView3.Columns.Count - 1
      DataGridView3.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
    Next
    DataGridView3.TopLeftHeaderCell.Value = ResourceStrings.agff(49778)
  End Sub

  ''' <summary>
  ''' Renumbers every row but the last, so the filler row gets no number. For example, with three
  ''' rows the headers read "1", "2" and blank.
  ''' </summary>
  Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
    For i As Integer = 0 To DataGridView1.Rows.Count - 2
      DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
    Next
  End Sub

  Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
    For i As Integer = 0 To DataGridView1.Rows.Count - 2
      DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
    Next
  End Sub

  ''' <summary>
  ''' The last row is the filler, so selecting it is undone. When nothing is selected,
  ''' SelectedRows(0) throws and the exception is ignored.
  ''' </summary>
  Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SelectionChanged
    Try
      If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
        DataGridView1.ClearSelection()
      End If
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Copies each column width of DataGridView1 onto DataGridView2, except the last, which takes the
  ''' remaining width. For example, widths 100, 80, 80, 80 and 80 total 420, so a DataGridView2 600
  ''' wide with 41-pixel row headers gives the last column 139. Errors, such as a column count
  ''' mismatch, are ignored.
  ''' </summary>
  Private Sub ResizeSummaryColumns()
    Dim total As Double = 0
    Try
      For i As Integer = 0 To DataGridView1.Columns.Count - 1
        If i <> DataGridView1.Columns.Count - 1 Then
          total += DataGridView1.Columns(i).Width
          DataGridView2.Columns(i).Width = DataGridView1.Columns(i).Width
        Else
          DataGridView2.Columns(i).Width = CInt(DataGridView2.Width - total - DataGridView2.RowHeadersWidth)
        End If
      Next
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Same scheme as ResizeSummaryColumns, but DataGridView4 is the source and DataGridView3 the
  ''' target. If DataGridView4 has more than fourteen columns, the loop stops at the first missing
  ''' index and the exception is ignored.
  ''' </summary>
  Private Sub ResizeDetailSummaryColumns()
    Dim total As Double = 0
    Try
      For i As Integer = 0 To DataGridView4.Columns.Count - 1
        If i <> DataGridView4.Columns.Count - 1 Then
          total += DataGridView4.Columns(i).Width
          DataGridView3.Columns(i).Width = DataGridView4.Columns(i).Width
        Else
          DataGridView3.Columns(i).Width = CInt(DataGridView3.Width - total - DataGridView3.RowHeadersWidth)
        End If
      Next
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Only DataGridView1's resize triggers width syncing, and it resyncs both grid pairs.
  ''' </summary>
  Private Sub DataGridView1_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SizeChanged
    ResizeSummaryColumns()
    ResizeDetailSummaryColumns()
  End Sub

  ''' <summary>
  ''' Runs on the UI thread after DoWork has filled CodeList, UseCodeList and Totals. Old rows are
  ''' cleared, then one summary row per code is fetched synchronously and inserted above the filler
  ''' row.
  ''' </summary>
  Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
    SetupColumns()
    PrepareGrids()
    If UseCodeList Then
      For i As Integer = 0 To CodeList.Length - 1
        Dim record As AppState = New AppState
        record = Global.Data.Access.DatabaseHelper.FetchRecordByRange(ReportType, CodeList(i))
        AddSummaryRow(record, CodeList(i))
      Next
    End If

    Try
      ' Totals are shown as column header text of DataGridView2, one field per column after the
      ' first. An exception stops the remaining assignments silently.
      DataGridView2.Columns(1).HeaderText = Totals.oaa.ToString()
      DataGridView2.Columns(2).HeaderText = Totals.nzs.ToString()
      DataGridView2.Columns(3).HeaderText = Totals.nzz.ToString()
      DataGridView2.Columns(4).HeaderText = Totals.oab.ToString()
      DataGridView2.Columns(5).HeaderText = Totals.oac.ToString()
    Catch ex As Exception
    End Try

    Try
      ' Totals fields go to detail columns 11, 8, 10, 12 and 13.
      ' BackgroundWorker2_RunWorkerCompleted uses the same mapping, so the two must change
      ' together.
      DataGridView3.Columns(11).HeaderText = Totals.oaa.ToString()
      DataGridView3.Columns(8).HeaderText = Totals.nzs.ToString()
      DataGridView3.Columns(10).HeaderText = Totals.nzz.ToString()
      DataGridView3.Columns(12).HeaderText = Totals.oab.ToString()
      DataGridView3.Columns(13).HeaderText = Totals.oac.ToString()
    Catch ex As Exception
    End Try

    ' Reapplies filler sizing to DataGridView4, which still holds the last detail table loaded, if
    ' any.
    AdjustDetailGrid()
  End Sub

  ''' <summary>
  ''' Runs on a worker thread and touches no controls; it only fills the fields that the completed
  ''' handler reads.
  ''' </summary>
  Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
    UseCodeList = Global.Data.Access.DatabaseHelper.ReadColumnsInto(CodeList, ReportType)
    Totals = Global.Data.Access.DatabaseHelper.FetchRecordById()
  End Sub

  ''' <summary>
  ''' Adds a single blank filler row sized to fill the grid below the header, less 2 pixels. Summary
  ''' rows are later inserted above it. This needs columns, so SetupColumns must run first.
  ''' </summary>
  Private Sub PrepareGrids()
    DataGridView1.Rows.Add()
    DataGridView1.Rows(0).Height = DataGridView1.Height - ListHeaderHeight - 2
    ResizeSummaryColumns()
  End Sub

  ''' <summary>
  ''' The new row goes in at the filler's index, which pushes the filler down one place, and the
  ''' filler then shrinks by one row height but never below 10. For example, with height 400, header
  ''' 30 and row 22, the first insert leaves the filler at 400-30-22-2=346. By the twentieth insert
  ''' the formula goes negative, so the filler height becomes 10.
  ''' </summary>
  Private Sub AddSummaryRow(ByVal record As AppState, ByVal code As String)
    Dim filler As Integer = DataGridView1.RowCount - 1
    DataGridView1.Rows.Insert(filler, code, record.oaa, record.nzs, record.nzz, record.oab, record.oac)
    DataGridView1.Rows(filler + 1).Height = Math.Max(10, DataGridView1.Height - ListHeaderHeight - (filler + 1) * ListRowHeight - 2)
  End Sub

  ''' <summary>
  ''' The signature matches EventHandler so that BackgroundWorker2 can pass the table through
  ''' Me.Invoke.
  ''' </summary>
  Private Sub RefreshGrid(ByVal dt As DataTable, ByVal e As EventArgs)
    DataGridView4.DataSource = dt
  End Sub

  Private Sub AdjustDetailGrid()
    Dim headerHeight As Integer = DataGridView4.ColumnHeadersHeight
    Dim rowHeight As Integer = DataGridView4.RowTemplate.Height
    ' A late-bound property read and method call on the data source, with names taken from
    ' resources and an empty-string argument. It runs before the row count is read, so lastIndex
    ' reflects its effect.
    CallByName(CallByName(DataGridView4.DataSource, ResourceStrings.agff(25320), CallType.Get), ResourceStrings.agff(8066), CallType.Method, "")
    ' The last row of DataGridView4 is treated as the filler row.
    Dim lastIndex As Integer = DataGridView4.RowCount - 1

    Try
      For i As Integer = 0 To DataGridView4.Columns.Count - 1
        DataGridView4.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
      Next
    Catch ex As Exception
    End Try

    Try
      ' A single row is the filler alone. With RowCount - 1 = 0, it gets the full height minus the
      ' header.
      If lastIndex = 0 Then
        DataGridView4.Rows(lastIndex).Height = DataGridView4.Height - headerHeight - (DataGridView4.RowCount - 1) * rowHeight
        DataGridView4.Rows(lastIndex).ReadOnly = True
      Else
        ' The previous filler row becomes a normal, editable row of template height.
        DataGridView4.Rows(lastIndex - 1).ReadOnly = False
        DataGridView4.Rows(lastIndex - 1).Height = rowHeight
        ' For example, with height 300, header 25 and row 22, fifteen rows give 25+14*22=333 >
        ' 300, so the filler drops to 10. Five rows give a filler of 300-25-88=187. With zero
        ' rows, indexing fails and the exception is ignored.
        If headerHeight + (DataGridView4.RowCount - 1) * rowHeight > DataGridView4.Height Then
          DataGridView4.Rows(lastIndex).Height = 10
          DataGridView4.Rows(lastIndex).ReadOnly = True
        Else
          DataGridView4.Rows(lastIndex).Height = DataGridView4.Height - headerHeight - (DataGridView4.RowCount - 1) * rowHeight
          DataGridView4.Rows(lastIndex).ReadOnly = True
        End If
      End If
    Catch ex As Exception
    End Try

    ' Widths are synced after the detail grid's rows are settled.
    ResizeDetailSummaryColumns()
  End Sub

  Private Sub DataGridView4_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView4.RowsAdded
    For i As Integer = 0 To DataGridView4.Rows.Count - 2
      DataGridView4.Rows(i).HeaderCell.Value = (i + 1).ToString()
    Next
  End Sub

  Private Sub DataGridView4_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView4.RowsRemoved
    For i As Integer = 0 To DataGridView4.Rows.Count - 2
      DataGridView4.Rows(i).HeaderCell.Value = (i + 1).ToString()
    Next
  End Sub

  Private Sub DataGridView4_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView4.SelectionChanged
    Try
      If DataGridView4.SelectedRows(0).Index = DataGridView4.Rows.Count - 1 Then
        DataGridView4.ClearSelection()
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub CrystalButton2_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton2.MouseClick
    Dim allowed As Boolean = al.AccessChecker.edk(ResourceStrings.agff(4460), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
    If Not allowed Then
      Dim frm As New Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
      frm.ShowDialog()
      frm.Dispose()
      Return
    End If

    ' Only the summary grid is exported, after conversion to a DataTable. The completion dialog
    ' appears only when the exporter returns True.
    Dim exported As Boolean = DataExport.DataExporter.PromptAndExportGrid(DataExport.DataExporter.GridToDataTable(DataGridView1), ResourceStrings.agff(64238))
    If exported Then
      Dim doneForm As New Dialogs.TitleDragForm(ResourceStrings.agff(25346), ResourceStrings.agff(4188))
      doneForm.ShowDialog()
      doneForm.Dispose()
    End If
  End Sub

  Private Sub CrystalButton3_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton3.MouseClick
    Dim allowed As Boolean = al.AccessChecker.edk(ResourceStrings.agff(4460), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
    If Not allowed Then
      Dim frm As New Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
      frm.ShowDialog()
      frm.Dispose()
      Return
    End If

    ' The detail grid is passed to the exporter directly, not converted first.
    Dim exported As Boolean = DataExport.DataExporter.ExportGridToFile(DataGridView4, ResourceStrings.agff(64258))
    If exported Then
      Dim doneForm As New Dialogs.TitleDragForm(ResourceStrings.agff(25346), ResourceStrings.agff(4188))
      doneForm.ShowDialog()
      doneForm.Dispose()
    End If
  End Sub

  Private Sub DataGridView1_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseDoubleClick
    Try
      Dim rowIndex As Long = -1
      rowIndex = DataGridView1.CurrentCell.RowIndex
      Dim code As String = ""
      ' In VB, a Nothing or empty first cell compares equal to "", so a double-click on the filler
      ' row starts nothing. If CurrentCell is Nothing, the exception is ignored.
      code = CStr(DataGridView1.Rows(CInt(rowIndex)).Cells(0).Value)
      If code <> "" Then
        ' Stored before the worker starts so that DoWork and the completion handler both read the
        ' same code.
        SelectedCode = code
        BackgroundWorker2.WorkerReportsProgress = True
        BackgroundWorker2.WorkerSupportsCancellation = True
        ' A double-click while a detail load is running is not queued.
        If Not BackgroundWorker2.IsBusy Then
          BackgroundWorker2.RunWorkerAsync()
        End If
      End If
    Catch ex As Exception
    End Try
  End Sub

  Private Sub BackgroundWorker2_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker2.DoWork
    ' The query text joins resource fragments with ReportType and SelectedCode, and the table
    ' loads on the worker thread. Binding must happen on the UI thread, so Invoke marshals
    ' RefreshGrid there and waits until it returns.
    Me.Invoke(New EventHandler(AddressOf RefreshGrid), New Object() {DataAccess2.DataAccessHelper.LoadTable(ResourceStrings.agff(64278) & ReportType & ResourceStrings.agff(44648) & SelectedCode & ResourceStrings.agff(7972)), EventArgs.Empty})
  End Sub

  ''' <summary>
  ''' Runs on the UI thread after the detail table is bound. It fetches that code's record
  ''' synchronously and writes its fields into DataGridView3's headers with the same column mapping
  ''' as the totals.
  ''' </summary>
  Private Sub BackgroundWorker2_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
    Dim record As AppState = New AppState
    record = Global.Data.Access.DatabaseHelper.FetchRecordByRange(ReportType, SelectedCode)
    Try
      DataGridView3.Columns(11).HeaderText = record.oaa.ToString()
      DataGridView3.Columns(8).HeaderText = record.nzs.ToString()
      DataGridView3.Columns(10).HeaderText = record.nzz.ToString()
      DataGridView3.Columns(12).HeaderText = record.oab.ToString()
      DataGridView3.Columns(13).HeaderText = record.oac.ToString()
    Catch ex As Exception
    End Try
    AdjustDetailGrid()
  End Sub

  Private Sub ReportGridForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
    ' Clears a flag on the main form on every close, whatever the close reason.
    My.Forms.MainForm.IsExportsLoaded = False
  End Sub

End Class
End Namespace

' Keeps two grids in step: DataGridView1 gets its row headers numbered from 1, and DataGridView2
' takes its column widths from it, with the last visible column stretched to fill. Clicking a row
' copies its eleven cells into _pendingRow, which the print button and the tag menu item both hand
' to the barcode print form. Every toolbar and menu action first calls ExecuteKkOperation with the
' same code and the two Slot09 settings values, and shows the same dialog instead when that
' returns False. Closing the form clears IsVendorListLoaded on the form reached through the shared
' context.
Namespace App.Browser
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleRowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        ' The loop ends at Count - 2, so the last row gets no number; with three rows, rows 0 and
        ' 1 show "1" and "2". Every row is renumbered because an insert shifts the rows after it.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
    End Sub

    ''' <summary>
    ''' A removal shifts the rows after it, so all headers are rebuilt from 1 rather than only the
    ''' affected ones.
    ''' </summary>
    Private Sub HandleRowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
    End Sub

    Private Sub HandleLoadData(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' SelectedRows(0) throws when nothing is selected, and the empty Catch ignores that;
            ' otherwise a selection on the last row is removed.
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HandleColumnChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        ' This is the running total of visible column widths before the last column, which sets
        ' the width left over for the last one.
        Dim minWidth As Double = 0.0
        Try
            For i As Integer = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(i).Visible Then
                    If Not i = DataGridView1.Columns.Count - 1 Then
                        minWidth += DataGridView1.Columns(i).Width
                        DataGridView2.Columns(i).Width = DataGridView1.Columns(i).Width
                    Else
                        ' The last column takes the rest; with DataGridView2 800 wide, earlier
                        ' columns 600 and row headers 40, it gets 160. This runs only if the last
                        ' column is visible.
                        DataGridView2.Columns(i).Width = CInt(DataGridView2.Width - minWidth - DataGridView2.RowHeadersWidth)
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds eleven unsortable columns, indexed like the eleven cells read in HandleCellMouseDown,
    ''' so that the width copying by index lines up.
    ''' </summary>
    Private Sub InitializeColumns()
        With Me.DataGridView2
            ' Clearing and unbinding first keeps a repeated call from stacking a second set of
            ' columns.
            .Columns.Clear()
            .DataSource = Nothing
            .Columns.Add(0, "")
            .Columns.Add(1, "")
            .Columns.Add(2, "")
            .Columns.Add(3, "")
            .Columns.Add(4, "")
            .Columns.Add(5, "")
            .Columns.Add(6, "")
            .Columns.Add(7, "")
            .Columns.Add(8, ho.ResourceStrings.agff(49770))
            .Columns.Add(9, "")
            .Columns.Add(10, ho.ResourceStrings.agff(28118))

            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .TopLeftHeaderCell.Value = ho.ResourceStrings.agff(49778)
        End With
    End Sub

    ''' <summary>
    ''' Unlike HandleColumnChanged, this copies every width, hidden and last columns included, with
    ''' no stretch; an index missing in DataGridView2 throws and ends the loop silently.
    ''' </summary>
    Private Sub HandleDataChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Resize
        Dim i As Integer
        Try
            For i = 0 To DataGridView1.Columns.Count - 1
                DataGridView2.Columns(i).Width = DataGridView1.Columns(i).Width
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HandleSave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If ExecuteKkOperation(ho.ResourceStrings.agff(4424), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            ' RunWorkerAsync throws if the worker is still running, so a second click during a run
            ' does nothing.
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            Dim frm As New Global.Dialogs.TitleDragForm(ho.ResourceStrings.agff(4242), ho.ResourceStrings.agff(4188))
            frm.ShowDialog()
        End If
    End Sub

    Private Sub HandleRefresh(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If ExecuteKkOperation(ho.ResourceStrings.agff(4424), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            ' The done dialog shows only when the export returns True; a False return shows
            ' nothing.
            If DataExport.DataExporter.ExportGridToFile(DataGridView1, ho.ResourceStrings.agff(49786)) Then
                Dim frmDone As New Global.Dialogs.TitleDragForm(ho.ResourceStrings.agff(25346), ho.ResourceStrings.agff(4188))
                frmDone.ShowDialog()
            End If
        Else
            Dim frm As New Global.Dialogs.TitleDragForm(ho.ResourceStrings.agff(4242), ho.ResourceStrings.agff(4188))
            frm.ShowDialog()
        End If
    End Sub

    Private Sub HandleCellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick
        Dim row As dd.AppState
        Try
            Dim rowIndex As Long = -1
            ' A missing current cell, or an empty or non-numeric value in cell 8 or 10, throws
            ' here. The row is then dropped and _pendingRow is reset to an empty row.
            rowIndex = DataGridView1.CurrentCell.RowIndex
            row = New dd.AppState
            row.nzh = CStr(DataGridView1.Rows(rowIndex).Cells(0).Value)
            row.nzi = CStr(DataGridView1.Rows(rowIndex).Cells(1).Value)
            row.nzl = CStr(DataGridView1.Rows(rowIndex).Cells(2).Value)
            row.nzm = CStr(DataGridView1.Rows(rowIndex).Cells(3).Value)
            row.nzo = CStr(DataGridView1.Rows(rowIndex).Cells(4).Value)
            row.nzp = CStr(DataGridView1.Rows(rowIndex).Cells(5).Value)
            row.nzq = CStr(DataGridView1.Rows(rowIndex).Cells(6).Value)
            row.nzr = CStr(DataGridView1.Rows(rowIndex).Cells(7).Value)
            row.nzs = CDbl(DataGridView1.Rows(rowIndex).Cells(8).Value)
            row.nzt = CStr(DataGridView1.Rows(rowIndex).Cells(9).Value)
            row.nzx = CDbl(DataGridView1.Rows(rowIndex).Cells(10).Value)
            ' CStr of an empty cell gives Nothing, which VB compares equal to "", so a row with no
            ' first value leaves the previous _pendingRow in place.
            If row.nzh <> "" Then
                _pendingRow = row
            End If
        Catch ex As Exception
            _pendingRow = New dd.AppState
        End Try
    End Sub

    Private Sub HandleSaveAs(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If ExecuteKkOperation(ho.ResourceStrings.agff(4424), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            ' This passes whatever _pendingRow was last set to by a click, which after a failed
            ' read is an empty row.
            Dim frmPrint As New BarcodePrinting.BarcodePrintForm(CType(_pendingRow, dd.AppState))
            frmPrint.ShowDialog()
        Else
            Dim frm As New Global.Dialogs.TitleDragForm(ho.ResourceStrings.agff(4242), ho.ResourceStrings.agff(4188))
            frm.ShowDialog()
        End If
    End Sub

    Private Sub HandlePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles TagPrintMenuItem.Click
        If ExecuteKkOperation(ho.ResourceStrings.agff(4424), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            ' This matches HandleSaveAs, so the menu item and the toolbar button print the same
            ' row.
            Dim frmPrint As New BarcodePrinting.BarcodePrintForm(CType(_pendingRow, dd.AppState))
            frmPrint.ShowDialog()
        Else
            Dim frm As New Global.Dialogs.TitleDragForm(ho.ResourceStrings.agff(4242), ho.ResourceStrings.agff(4188))
            frm.ShowDialog()
        End If
    End Sub

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The context is cast to HostForm and its BSForm to App.Forms4.MainForm; a different type
        ' there throws InvalidCastException, since nothing here catches it.
        CType(GetBsForm(GetSharedDataSecondary()), App.Forms4.MainForm).IsVendorListLoaded = False
    End Sub

    Friend Shared Function ExecuteKkOperation(ByVal code As String, ByVal rights As Object, ByVal role As Object) As Boolean
        ' Both settings objects are turned into strings with CStr, and the checker's result is
        ' returned unchanged.
        Return al.AccessChecker.edk(code, CStr(rights), CStr(role))
    End Function

    Friend Shared Function MapObjectValue(ByVal sql As Object) As Object
        ' The argument is passed through untouched, so the caller supplies the query in whatever
        ' form LoadTable expects.
        Return DataAccess2.DataAccessHelper.LoadTable(sql)
    End Function

    Friend Shared Function GetSharedDataSecondary() As Object
        Return d.AppContext.Current
    End Function

    Friend Shared Function GetBsForm(ByVal target As Object) As Object
        Return DirectCast(target, d.AppContext.HostForm).BSForm
    End Function

    ''' <summary>
    ''' The toolbar pictures, named as in App.Forms3.MainForm (AcX is the image resource at X's place).
    ''' </summary>
    Friend Shared Function GetAcoProvider() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage012()
    End Function

    ''' <summary>
    ''' Each image getter forwards to one fixed ImageResources call and keeps nothing itself.
    ''' </summary>
    Friend Shared Function GetProviderAcg() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage004()
    End Function

    Friend Shared Function GetProviderAcj() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage007()
    End Function
End Class
End Namespace

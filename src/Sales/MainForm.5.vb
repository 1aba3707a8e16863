' Fills the sales screen from a record picked in a dialog and keeps the grid's computed cells in
' step with the current _context object. The toolbar handler copies the picked Slot25 fields into
' the boxes, resolves _context from the note, prepares the grid, calls SetControlEnabled2 with
' False and starts the worker. DoWork hands row import back through InvokeOnControl, and the
' import enables the form again. The picker button and Enter in the first box replace _context,
' then WriteCellValues rewrites columns 9 and 12 of every row but the last and runs WriteTotals.
Namespace Sales
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFormLoad3(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        ' The picker opens only when CheckCondition passes for the resource string and the two
        ' Slot09 values. Otherwise a notice with fixed resource texts is shown and nothing on the
        ' screen changes.
        If CheckCondition(Localization.ResourceStrings.agff(4364), AppCore.Settings2.Slot09.gwk, AppCore.Settings2.Slot09.gwi) Then
            Dim gridForm As New App.Grid2.GridForm
            ShowDialogResult(gridForm)
            ' Only continues when the dialog left a value in Slot25.供应商. An empty value leaves
            ' the screen as it was.
            If CompareStrings(AppCore.Settings2.Slot25.供应商, "", False) <> 0 Then
                ' The date is shown through a resource format string.
                SetTextBoxText(GetLineTextBox4(Me), FormatText(AppCore.Settings2.Slot25.开单日期, Localization.ResourceStrings.agff(50408)))
                SetTextBoxText(GetLineTextBox3(Me), AppCore.Settings2.Slot25.供应商)
                SetTextBoxText(GetLineTextBox2(Me), AppCore.Settings2.Slot25.区域)
                SetTextBoxText(GetLineTextBox1(Me), AppCore.Settings2.Slot25.Note)
                ' _context is resolved only for a non-empty Note, so an empty Note keeps the
                ' previous _context and label. IsItemAvailable is tried before IsItemLoaded, the
                ' same order HandleKeyPress uses. A note found by neither lookup falls back to a
                ' fresh SessionState.
                If CompareStrings(AppCore.Settings2.Slot25.Note, "", False) <> 0 Then
                    If IsItemAvailable(AppCore.Settings2.Slot25.Note) Then
                        _context = GetItemInfo(AppCore.Settings2.Slot25.Note)
                        SetLabelText(GetLabel11(Me), _context.Label)
                    ElseIf IsItemLoaded(AppCore.Settings2.Slot25.Note) Then
                        _context = GetItemData(AppCore.Settings2.Slot25.Note)
                        SetLabelText(GetLabel11(Me), _context.Label)
                    Else
                        _context = New App.Timing.SessionState
                        SetLabelText(GetLabel11(Me), _context.Label)
                    End If
                End If
                SetComboText(GetComboBox1(Me), AppCore.Settings2.Slot25.单据编号)
                ConfigureGridColumns()
                LoadGridData()
                SetWorkerReportsProgress(GetReportForm(Me), True)
                SetWorkerSupportsCancel(GetReportForm(Me), True)
                ' The worker starts only when idle, so a click during a running import refills the
                ' boxes but starts no second run. The form is disabled only on this path, and
                ' ImportTableRows enables it again.
                If Not GetWorkerBusy(GetReportForm(Me)) Then
                    SetControlEnabled2(Me, False)
                    RunWorkerTask(GetReportForm(Me))
                End If
            End If
        Else
            Dim notice As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
            ShowDialogResult(notice)
        End If
    End Sub

    Private Sub OnWorkerDoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' DoWork does no row work itself. It passes the table that GetStateValue returns for
        ' Slot25.供应商 to ImportTableRows through InvokeOnControl, with EventArgs.Empty as the
        ' second argument.
        InvokeOnControl(Me, New EventHandler(AddressOf ImportTableRows), New Object() {GetStateValue(AppCore.Settings2.Slot25.供应商), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Maps each row to a ReportHeader by fixed column position, 0 to 22. Column 0 is read as a
    ''' date, columns 13 to 16 and 18 to 20 as doubles, and the rest as text. An empty table adds
    ''' nothing, since the loop then runs from 0 to -1.
    ''' </summary>
    Private Sub ImportTableRows(table As System.Data.DataTable, e As System.EventArgs)
        Try
            For i As Integer = 0 To GetDataRowCount(GetTableRows(table)) - 1
                Dim header As New App.Reporting.ReportHeader
                header.Timestamp = ObjectToDate(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 0))
                header.Label = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 1))
                header.acya = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 2))
                header.acyb = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 3))
                header.acyc = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 4))
                header.acyd = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 5))
                header.acye = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 6))
                header.Status = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 7))
                header.acyg = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 8))
                header.acyh = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 9))
                header.Source = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 10))
                header.Tag = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 11))
                header.acyk = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 12))
                header.acyl = ObjectToDouble(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 13))
                header.acym = ObjectToDouble(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 14))
                header.acyn = ObjectToDouble(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 15))
                header.acyo = ObjectToDouble(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 16))
                header.acyp = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 17))
                header.Ratio = ObjectToDouble(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 18))
                header.acyr = ObjectToDouble(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 19))
                header.acys = ObjectToDouble(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 20))
                header.acyt = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 21))
                header.Banner = ObjectToText(GetDataRowItem(GetDataRowAt(GetTableRows(table), i), 22))
                AddReportHeader(header)
            Next
        Catch ex As Exception
            ' The first row that fails to convert ends the whole loop, and headers added for
            ' earlier rows stay. The error state is held only while the message dialog is open.
            SetErrorState(ex)
            Dim notice As New Dialogs.TitleDragForm(ex.Message, Localization.ResourceStrings.agff(4188))
            ShowDialogResult(notice)
            ClearErrorState()
        End Try
        ' Reached on both the normal and the error path, undoing the disable made before the
        ' worker started.
        SetControlEnabled2(Me, True)
    End Sub

    Private Sub HandleMouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
        Dim gridForm As New DataGridForms.GridForm
        ShowDialogResult(gridForm)
        ' Only a non-empty Slot26.Title counts as a pick. _context then refers to Slot26 itself
        ' rather than to a lookup result, and columns 9 and 12 are rewritten from it.
        If CompareStrings(AppCore.Settings2.Slot26.Title, "", False) <> 0 Then
            SetTextBoxText(GetLineTextBox1(Me), AppCore.Settings2.Slot26.Title)
            _context = AppCore.Settings2.Slot26
            SetLabelText(GetLabel11(Me), _context.Label)
            WriteCellValues()
        End If
    End Sub

    Private Sub HandleKeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyLineTextBox1.KeyPress
        ' Only Enter (character 13) is handled, and every Enter path marks the key handled at the
        ' end.
        If GetKeyChar(e) = ChrW(13) Then
            ' An empty box resets _context to a new SessionState and rewrites the grid without
            ' asking.
            If CompareStrings(GetTextBoxText(GetLineTextBox1(Me)), "", False) = 0 Then
                _context = New App.Timing.SessionState
                SetLabelText(GetLabel11(Me), _context.Label)
                WriteCellValues()
            ElseIf IsItemAvailable(GetTextBoxText(GetLineTextBox1(Me))) Then
                Dim item As New App.Timing.SessionState
                item = GetItemInfo(GetTextBoxText(GetLineTextBox1(Me)))
                ' The match is adopted only when the confirm dialog returns OK. Cancelling clears
                ' the box but leaves _context and the grid as they were.
                Dim dialog As New App.Dialogs2.ConfirmDialog(ConcatText(Localization.ResourceStrings.agff(81568), item.Label), Localization.ResourceStrings.agff(12512))
                If ShowDialogResult(dialog) = Windows.Forms.DialogResult.OK Then
                    _context = item
                    SetLabelText(GetLabel11(Me), _context.Label)
                    WriteCellValues()
                Else
                    SetTextBoxText(GetLineTextBox1(Me), "")
                End If
            ElseIf IsItemLoaded(GetTextBoxText(GetLineTextBox1(Me))) Then
                Dim data As New App.Timing.SessionState
                data = GetItemData(GetTextBoxText(GetLineTextBox1(Me)))
                Dim dialog As New App.Dialogs2.ConfirmDialog(ConcatText(Localization.ResourceStrings.agff(81568), data.Label), Localization.ResourceStrings.agff(12512))
                If ShowDialogResult(dialog) = Windows.Forms.DialogResult.OK Then
                    _context = data
                    SetLabelText(GetLabel11(Me), _context.Label)
                    WriteCellValues()
                Else
                    SetTextBoxText(GetLineTextBox1(Me), "")
                End If
            Else
                ' A value found by neither lookup only shows a notice, and the typed text and
                ' _context stay unchanged.
                Dim notice As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(81584), Localization.ResourceStrings.agff(4188))
                ShowDialogResult(notice)
            End If
            SetKeyHandled(e, True)
        End If
    End Sub

    Private Sub WriteCellValues()
        ' The loop stops at count - 2, so the last grid row is never written. With zero or one row
        ' the loop does not run, but WriteTotals still does.
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), i)), 9), _context.Scale)
            ' Column 12 becomes column 8 times Scale times column 10, passed to RoundValue with
            ' _currentRow. For example, 5, a Scale of 0.9 and 20 give 90 before rounding.
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), i)), 12), RoundValue(ObjectToNumber(GetObjectCopy(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), i)), 8)))) * _context.Scale * ObjectToNumber(GetObjectCopy(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), i)), 10)))), _currentRow))
        Next
        WriteTotals()
    End Sub

    ''' <summary>
    ''' Same steps as WriteCellValues, but with the given factor instead of _context.Scale. The
    ''' factor is not stored, so the next WriteCellValues call puts _context.Scale back into column
    ''' 9 and recomputes column 12.
    ''' </summary>
    Private Sub ApplyScaleFactor(ByVal factor As Double)
        '一键打折
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), i)), 9), factor)
            ' For example, factor 0.8 with 10 in column 8 and 3 in column 10 gives 24 before
            ' rounding.
            SetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), i)), 12), RoundValue(ObjectToNumber(GetObjectCopy(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), i)), 8)))) * factor * ObjectToNumber(GetObjectCopy(GetCellValue(GetCellAt(GetRowCells(GetRowAt(GetGridRows(GetDataGridView1(Me)), i)), 10)))), _currentRow))
        Next
        WriteTotals()
    End Sub

End Class
End Namespace

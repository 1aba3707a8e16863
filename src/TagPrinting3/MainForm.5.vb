' Drives the tag-printing form's row selection, tag printing, grid export and file import. A click
' on the first grid stores the clicked row in _currentRecord, and the print menu item reads that
' field. Import runs in a fixed order: a permission check, a file dialog, loading the file into
' the second grid, a header check, a first pass that sums totals, building a session, then a
' second pass that saves each row and counts successes. Export and import both stop at the
' permission check before doing anything else.
Imports Localization
Imports AppCore
Imports Dialogs

Namespace TagPrinting3
Partial Friend Class MainForm
    Inherits Form

#Region "方法"
    ''' <summary>
    ''' Copies OrderRecord fields one-to-one into a new AppState, with four exceptions. nzj comes
    ''' from Settings2.ExecuteSteps applied to the trimmed Suffix with argument 2. nzn is the Title
    ''' of the Record found by LookupItemIndex for the Footer. nzw is fixed at 1.0 and nzv at an
    ''' empty string.
    ''' </summary>
    Private Function ConvertToRecord(ByVal e As ge.OrderRecord) As dd.AppState
        Dim result As New dd.AppState
        With result
            .nzh = e.Suffix
            .nzi = e.Prefix
            .nzj = CStr(Settings2.ExecuteSteps(Trim(e.Suffix), 2))
            .nzk = e.Subtitle
            .nzl = e.Header
            .nzm = e.Footer
            ' The lookup result must be a Record. If it is Nothing, reading Title throws, and this
            ' function has no handler for that.
            .nzn = CType(LookupItemIndex(e.Footer), App.Entities.Record).Title
            .nzo = e.Tag
            .nzp = e.Alias
            .nzq = e.Message
            .nzr = e.Comment
            .nzs = e.Offset
            .nzt = e.Description
            .nzu = e.Rate
            .nzx = e.Scale
            .nzw = 1.0
            .nzv = ""
        End With
        Return result
    End Function
#End Region

    ''' <summary>
    ''' Opens the barcode print dialog only when the last clicked row had a non-empty first cell.
    ''' LoadRecordOnClick always leaves _currentRecord as a StartupState, so this cast matches what
    ''' it stores.
    ''' </summary>
    Private Sub SaveRecord(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintTagMenuItem.Click
        Dim Bgc As Boolean = CType(_currentRecord, Startup.StartupState).Subtitle <> ""
        If Not Bgc Then Return

        Dim printForm As New BarcodePrinting.BarcodePrintForm(CType(_currentRecord, Startup.StartupState))
        printForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds _currentRecord from the clicked row of the first grid, reading cells by position.
    ''' Column 10 is skipped, and Caption comes from column 11.
    ''' </summary>
    Private Sub LoadRecordOnClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseClick
        Dim state As Startup.StartupState
        Try
            ' Any failure resets _currentRecord to an empty state, which keeps printing disabled.
            ' Examples are having no current cell, or a non-numeric cell 8 or 9 breaking CDbl.
            Dim NetRow As Long = -1
            NetRow = GetDataGridViewOne(Me).CurrentCell.RowIndex
            state = New Startup.StartupState
            state.Subtitle = CStr(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(0).Value)
            state.Summary = CStr(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(1).Value)
            state.Title = CStr(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(2).Value)
            state.Prefix = CStr(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(3).Value)
            state.Separator = CStr(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(4).Value)
            state.Header = CStr(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(5).Value)
            state.Tooltip = CStr(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(6).Value)
            state.Hint = CStr(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(7).Value)
            state.Offset = CDbl(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(8).Value)
            state.Height = CDbl(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(9).Value)
            state.Caption = CStr(GetDataGridViewOne(Me).Rows(CInt(NetRow)).Cells(11).Value)
            ' A row whose first cell is empty is not kept, so the print handler ignores it.
            Dim Bgc As Boolean = state.Subtitle <> ""
            If Bgc Then
                _currentRecord = state
            Else
                _currentRecord = New Startup.StartupState
            End If
        Catch ex As Exception
            _currentRecord = New Startup.StartupState
        End Try
    End Sub

    ''' <summary>
    ''' Export handler. CheckEdit is given a resource string plus the gwk and gwi settings values,
    ''' and a False result shows a message and stops. The completion message appears only when
    ''' PromptAndExportGrid returns True.
    ''' </summary>
    Private Sub CheckSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Dim Bgc As Boolean = CheckEdit(ResourceStrings.GetString(4316), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If Not Bgc Then
            Dim deniedForm As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedForm.ShowDialog()
            Return
        End If

        Dim exported As Boolean = DataExport.DataExporter.PromptAndExportGrid(GetDeviceValue(GetDataGridViewOne(Me)), ResourceStrings.GetString(71958))
        If exported Then
            Dim doneForm As New TitleDragForm(ResourceStrings.GetString(25346), ResourceStrings.GetString(4188))
            doneForm.ShowDialog()
        End If
    End Sub

    Private Sub ImportFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Dim Bgc As Boolean = CheckEdit(ResourceStrings.GetString(4316), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If Not Bgc Then
            Dim deniedForm As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedForm.ShowDialog()
            Return
        End If

        Dim openDialog As New OpenFileDialog
        openDialog.Filter = ResourceStrings.GetString(25360)
        ' FilterIndex is one-based, so this preselects the second filter pair in the resource
        ' filter string.
        openDialog.FilterIndex = 2
        openDialog.RestoreDirectory = True
        If openDialog.ShowDialog() <> DialogResult.OK Then Return

        ' TestDeviceValue is given the second grid and the chosen file. A False result ends the
        ' import before any validation or saving.
        If Not TestDeviceValue(GetDataGridViewTwo(Me), openDialog.FileName) Then Return

        ' Headers are checked before any row is read, because ReadRow maps cells purely by column
        ' position.
        If Not ValidateColumns() Then
            Dim invalidForm As New TitleDragForm(ResourceStrings.GetString(25474), ResourceStrings.GetString(4188))
            invalidForm.ShowDialog()
            Return
        End If

        SetPrinterOffset(GetProgressOne(Me), 1)
        SetPrinterName(GetProgressOne(Me), ResourceStrings.GetString(50842))
        RunActionPr(GetProgressOne(Me))
        GetProgressOne(Me).Visible = True

        Dim importedCount As Long = 0
        Dim totalQuantity As Long = 0
        Dim quantitySum As Double = 0
        Dim totalSale As Double = 0
        Dim totalCost As Double = 0
        ' First pass, totals only. The upper bound excludes the grid's last row; for example,
        ' RowCount 5 reads rows 0 to 3. Rows with an empty Suffix still count here, even though
        ' the second pass skips them. With Offsets 2 and 3 and Rates 1.5 and 4, totalSale is 2*1.5
        ' + 3*4 = 15.
        For I As Integer = 0 To GetDataGridViewTwo(Me).RowCount - 2
            Dim row As New ge.OrderRecord
            row = ReadRow(I)
            quantitySum += row.Offset
            totalSale += row.Offset * row.Rate
            totalCost += row.Offset * row.Scale
        Next
        ' CLng rounds half to even, so a quantity sum of 2.5 becomes 2.
        totalQuantity = CLng(quantitySum)

        Dim session As New App.Sessions.SessionRecord
        Dim datePicker As New DateTimePicker
        Dim currentTime As Date = Now
        ' The timestamp is the date text from the fourth line text box joined with the current
        ' hour, minute and second. That text must parse as a date, or CDate throws.
        datePicker.Value = CDate(GetLineTextBox4(Me).Text & ResourceStrings.GetString(7978) & currentTime.Hour.ToString() & ResourceStrings.GetString(50676) & currentTime.Minute.ToString() & ResourceStrings.GetString(50676) & currentTime.Second.ToString())
        ' The third line text box is filled first because its text becomes the session label, is
        ' passed to IsRecordFlagC and IsFlagSetA, and becomes each saved row's Title.
        GetLineTextBox3(Me).Text = GetSessionState()
        session.CreatedAt = CDate(Format(datePicker.Value, ResourceStrings.GetString(4084)))
        session.Label = GetLineTextBox3(Me).Text
        session.Notes = GetComboBox1(Me).Text
        session.Owner = GetLineTextBox2(Me).Text
        session.Comment = CType(Settings2.Slot09, bi.AppSettings).gwf
        session.Total = totalQuantity
        session.Average = totalSale
        session.Rate = totalCost
        session.Title = ResourceStrings.GetString(64482)
        ' The result of IsRecordFlagC decides whether the session goes to IsRecordLocked or to
        ' IsRecordHidden.
        If IsRecordFlagC(GetLineTextBox3(Me).Text) Then
            IsRecordLocked(session)
        Else
            IsRecordHidden(session)
        End If
        IsFlagSetA(GetLineTextBox3(Me).Text)

        ' Second pass, saving. DoEvents lets the progress control repaint during the loop. Every
        ' saved row gets the same timestamp, label, combo text and gwf value. importedCount rises
        ' only when IsFlagSetB returns True, so it can be lower than the number of rows read.
        For J As Integer = 0 To GetDataGridViewTwo(Me).RowCount - 2
            Application.DoEvents()
            Dim item As New ge.OrderRecord
            item = ReadRow(J)
            If item.Suffix <> "" Then
                item.LastUpdated = CDate(Format(datePicker.Value, ResourceStrings.GetString(4084)))
                item.Title = GetLineTextBox3(Me).Text
                item.Subtitle = GetComboBox1(Me).Text
                item.Summary = CType(Settings2.Slot09, bi.AppSettings).gwf
                SetPrinterDevice(GetProgressOne(Me), ResourceStrings.GetString(50862) & item.Suffix)
                If IsFlagSetB(item) Then
                    importedCount += 1
                End If
            End If
        Next

        ' The progress control is hidden before the result dialog, which shows how many rows were
        ' saved.
        GetProgressOne(Me).Visible = False
        FocusControlBool(Me)
        Dim resultForm As New TitleDragForm(ResourceStrings.GetString(25446) & importedCount.ToString() & ResourceStrings.GetString(25460), ResourceStrings.GetString(4188))
        resultForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' All 15 header texts must equal their resource strings in this exact order. AndAlso stops at
    ''' the first mismatch. A grid with fewer than 15 columns throws on the missing index, which the
    ''' Catch turns into False.
    ''' </summary>
    Private Function ValidateColumns() As Boolean
        Dim valid As Boolean = False
        Try
            If GetDataGridViewTwo(Me).Columns(0).HeaderText = ResourceStrings.GetString(28274) _
                AndAlso GetDataGridViewTwo(Me).Columns(1).HeaderText = ResourceStrings.GetString(28262) _
                AndAlso GetDataGridViewTwo(Me).Columns(2).HeaderText = ResourceStrings.GetString(49298) _
                AndAlso GetDataGridViewTwo(Me).Columns(3).HeaderText = ResourceStrings.GetString(50432) _
                AndAlso GetDataGridViewTwo(Me).Columns(4).HeaderText = ResourceStrings.GetString(28232) _
                AndAlso GetDataGridViewTwo(Me).Columns(5).HeaderText = ResourceStrings.GetString(28224) _
                AndAlso GetDataGridViewTwo(Me).Columns(6).HeaderText = ResourceStrings.GetString(28208) _
                AndAlso GetDataGridViewTwo(Me).Columns(7).HeaderText = ResourceStrings.GetString(28200) _
                AndAlso GetDataGridViewTwo(Me).Columns(8).HeaderText = ResourceStrings.GetString(71238) _
                AndAlso GetDataGridViewTwo(Me).Columns(9).HeaderText = ResourceStrings.GetString(28118) _
                AndAlso GetDataGridViewTwo(Me).Columns(10).HeaderText = ResourceStrings.GetString(49770) _
                AndAlso GetDataGridViewTwo(Me).Columns(11).HeaderText = ResourceStrings.GetString(28216) _
                AndAlso GetDataGridViewTwo(Me).Columns(12).HeaderText = ResourceStrings.GetString(24456) _
                AndAlso GetDataGridViewTwo(Me).Columns(13).HeaderText = ResourceStrings.GetString(71248) _
                AndAlso GetDataGridViewTwo(Me).Columns(14).HeaderText = ResourceStrings.GetString(71258) Then
                valid = True
            End If
        Catch ex As Exception
            valid = False
        End Try
        Return valid
    End Function

    ''' <summary>
    ''' Maps the 15 cells of one second-grid row by position into an OrderRecord. Cells 8, 9, 10,
    ''' 12, 13 and 14 go through ParseValue. If a cell read throws, that field and every later one
    ''' keep their defaults, and the partly filled row is still returned.
    ''' </summary>
    Private Function ReadRow(ByVal rowIndex As Integer) As ge.OrderRecord
        Dim row As New ge.OrderRecord
        Try
            row.Suffix = CStr(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(0).Value)
            row.Prefix = CStr(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(1).Value)
            row.Header = CStr(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(2).Value)
            row.Footer = CStr(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(3).Value)
            row.Tag = CStr(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(4).Value)
            row.Alias = CStr(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(5).Value)
            row.Message = CStr(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(6).Value)
            row.Comment = CStr(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(7).Value)
            row.Rate = ParseValue(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(8).Value)
            row.Scale = ParseValue(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(9).Value)
            row.Offset = ParseValue(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(10).Value)
            row.Description = CStr(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(11).Value)
            row.Weight = ParseValue(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(12).Value)
            row.Limit = ParseValue(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(13).Value)
            row.Threshold = ParseValue(GetDataGridViewTwo(Me).Rows(rowIndex).Cells(14).Value)
        Catch ex As Exception
        End Try
        Return row
    End Function

    ''' <summary>
    ''' Clears CustomerBound on the main form reached through GetBsFormValue.
    ''' </summary>
    Private Sub AllowClose(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        CType(GetBsFormValue(GetSecondaryHelper()), Global.App.Forms4.MainForm).CustomerBound = False
    End Sub

    ''' <summary>
    ''' Delegates to StartupHelper.ClearCache and has no other effect.
    ''' </summary>
    Friend Shared Sub ResetCache()
        AppHost2.StartupHelper.ClearCache()
    End Sub

End Class
End Namespace

Imports System.Windows.Forms

Namespace Sales
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Starts a bill on freshly built columns. One blank row stays last: every row loop stops
        ''' one short of it, and a count of one means the bill has no lines.
        ''' </summary>
        Private Sub LoadGridData()
            DataGridView1.Rows.Add()
            WriteTotals()
        End Sub

        ''' <summary>
        ''' Adds the goods row a picker left in Slot24 as a line above the blank row, at the current
        ''' member's rate, with the normalised StatusValue (nzs) as its quantity.
        ''' </summary>
        Private Sub LoadRecord(ByVal item As dd.AppState)
            Dim amount As Double = RoundValue(item.nzx * _context.Scale * item.nzs, _currentRow)
            DataGridView1.Rows.Insert(DataGridView1.RowCount - 1, item.nzh, item.nzi, item.nzl, item.nzm, item.nzo, item.nzp, item.nzq, item.nzr, item.nzx, _context.Scale, item.nzs, item.nzt, amount, "")
            WriteTotals()
        End Sub

        ''' <summary>
        ''' Adds one stored line of a held bill above the blank row, in the cells BuildRecord reads.
        ''' </summary>
        Private Sub AddReportHeader(ByVal header As App.Reporting.ReportHeader)
            DataGridView1.Rows.Insert(DataGridView1.RowCount - 1, header.acye, header.acyd, header.Status, header.acyg, header.acyh, header.Source, header.Tag, header.acyk, header.acyl, header.acyn, header.acyo, header.acyp, header.acyr, header.acyb)
            WriteTotals()
        End Sub

        ''' <summary>
        ''' Writes what the payment calculator left in Slot27 back into the line's rate, quantity,
        ''' note and amount cells.
        ''' </summary>
        Private Sub UpdateRecord(ByVal header As App.Reporting.ReportHeader, ByVal rowIndex As Integer)
            DataGridView1.Rows(rowIndex).Cells(9).Value = header.acyn
            DataGridView1.Rows(rowIndex).Cells(10).Value = header.acyo
            DataGridView1.Rows(rowIndex).Cells(11).Value = header.acyp
            DataGridView1.Rows(rowIndex).Cells(12).Value = header.acyr
            WriteTotals()
        End Sub

        Friend Shared Function GetHelperValue() As String
            Return App.Reports.ReportQueries.NextAvailableFileName()
        End Function

        Friend Shared Function ProcessHelperValue(ByVal key As Object) As App.Timing3.TimingState
            Return App.Reports.ReportQueries.ReadRecordDetails(key)
        End Function

        Friend Shared Function IsHelperReady(ByVal key As Object) As Boolean
            Return App.Reports.ReportQueries.RecordExists(key)
        End Function

        Friend Shared Function IsHelperEmpty(ByVal record As Object) As Boolean
            Return App.Reports.ReportQueries.UpdateRecord(record)
        End Function

        Friend Shared Function IsHelperValid(ByVal record As Object) As Boolean
            Return App.Reports.ReportQueries.SaveRecord(record)
        End Function

        Friend Shared Function CheckHelperFlag(ByVal key As Object) As Boolean
            Return App.Reports.ReportQueries.DeleteRecord(key)
        End Function

        Friend Shared Function IsHelperInRange(ByVal key As Object, ByVal amount As Double) As Boolean
            Return App.Reports.ReportQueries.SaveAmount(key, amount)
        End Function

        Friend Shared Function CheckStateFlag(ByVal key As Object) As Boolean
            Return OleDbData.DataAccessHelper.ExecuteCommand(key)
        End Function

        Friend Shared Function IsStateActive(ByVal record As Object) As Boolean
            Return OleDbData.DataAccessHelper.InsertRecord(record)
        End Function

        Friend Shared Function GetStateValue(ByVal key As Object) As System.Data.DataTable
            Return OleDbData.DataAccessHelper.GetDataTableByCode(key)
        End Function

        Friend Shared Function IsValidObject(ByVal record As Object) As Boolean
            Return ReportData.ReportDataLoader.InsertRecord(record)
        End Function

        Friend Shared Function GetDisplayString(ByVal record As Object) As Startup.StartupState
            Return Global.Data.OleDbDataAccess.ReadRrRecord(record)
        End Function

        Friend Shared Function GetNodeValue(ByVal record As Object) As dd.AppState
            Return Global.Data.Access.DatabaseHelper.FetchAccountRecord(record)
        End Function

        Friend Shared Function IsNodeActive(ByVal item As Object) As Boolean
            Return Global.Data.Access.DatabaseHelper.InsertAmountCommand(item)
        End Function

        Friend Shared Function IsNodeReady(ByVal item As Object) As Boolean
            Return Global.Data.Access.DatabaseHelper.InsertRecordCommand(item)
        End Function

        Friend Shared Function IsParserValid(ByVal item As Object) As Boolean
            Return Reporting.DataAccess12.InsertRecord(item)
        End Function

        Friend Shared Function GetIndexValue(ByVal key As Object) As App.Entities.Record
            Return DataAccess2.DataAccessHelper.ReadRecord(key)
        End Function

        Friend Shared Function IsItemAvailable(ByVal key As Object) As Boolean
            Return App.Data2.DataAccess12.CheckRecordExists(key)
        End Function

        Friend Shared Function GetItemInfo(ByVal key As Object) As App.Timing.SessionState
            Return App.Data2.DataAccess12.ReadRecordDetailed(key)
        End Function

        Friend Shared Function IsItemLoaded(ByVal key As Object) As Boolean
            Return App.Data2.DataAccess12.HasPendingRecord(key)
        End Function

        Friend Shared Function GetItemData(ByVal key As Object) As App.Timing.SessionState
            Return App.Data2.DataAccess12.ReadRecordSummary(key)
        End Function

        Friend Shared Function IsItemVisible(ByVal record As Object) As Boolean
            Return App.Data2.DataAccess12.SaveRecord(record)
        End Function

        Friend Shared Function CheckCondition(ByVal code As Object, ByVal rights As Object, ByVal role As Object) As Boolean
            Return al.AccessChecker.edk(CStr(code), CStr(rights), CStr(role))
        End Function

        Friend Shared Function ShowDialogResult(ByVal target As Object) As DialogResult
            Return DirectCast(target, Form).ShowDialog()
        End Function

        Friend Shared Sub TryFocusControl(ByVal target As Object)
            DirectCast(target, Control).Focus()
        End Sub

        Friend Shared Sub FocusControl(ByVal target As Object)
            DirectCast(target, Control).Focus()
        End Sub

        Friend Shared Function GetSharedState() As Object
            Return d.AppContext.Current
        End Function

        Friend Shared Function GetBsForm(ByVal target As Object) As Object
            Return DirectCast(target, d.AppContext.HostForm).BSForm
        End Function

        Friend Shared Function GetDataGridView1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).DataGridView1
        End Function

        Friend Shared Function GetDataGridView2(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).DataGridView2
        End Function

        Friend Shared Function GetLineTextBox1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyLineTextBox1
        End Function

        Friend Shared Function GetLineTextBox2(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyLineTextBox2
        End Function

        Friend Shared Function GetLineTextBox3(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyLineTextBox3
        End Function

        Friend Shared Function GetLineTextBox4(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyLineTextBox4
        End Function

        Friend Shared Function GetTextBox1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyTextBox1
        End Function

        Friend Shared Function GetComboBox1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyComboBox1
        End Function

        Friend Shared Function GetDatePicker1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).DateTimePicker1
        End Function

        Friend Shared Function GetLabel11(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).Label11
        End Function

        Friend Shared Function GetLabel12(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).Label12
        End Function

        Friend Shared Function GetLabel13(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).Label13
        End Function

        Friend Shared Function GetLabel14(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).Label14
        End Function

        Friend Shared Function GetPictureBox1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).PictureBox1
        End Function

        Friend Shared Function GetReportForm(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).BackgroundWorker1
        End Function

        Friend Shared Function BuildDesignerLayoutOf(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).PrintDocument1
        End Function

        Friend Shared Function GetRowCount(ByVal target As Object) As Integer
            Return DirectCast(target, DataGridView).RowCount
        End Function

        Friend Shared Function GetGridRows(ByVal target As Object) As Object
            Return DirectCast(target, DataGridView).Rows
        End Function

        Friend Shared Function GetRowsCount(ByVal target As Object) As Integer
            Return DirectCast(target, DataGridViewRowCollection).Count
        End Function

        Friend Shared Function GetRowAt(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, DataGridViewRowCollection)(index)
        End Function

        Friend Shared Function GetRowCells(ByVal target As Object) As Object
            Return DirectCast(target, DataGridViewRow).Cells
        End Function

        Friend Shared Function GetCellAt(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, DataGridViewCellCollection)(index)
        End Function

        Friend Shared Function GetCellValue(ByVal target As Object) As Object
            Return DirectCast(target, DataGridViewCell).Value
        End Function

        Friend Shared Sub SetCellValue(ByVal target As Object, ByVal value As Object)
            DirectCast(target, DataGridViewCell).Value = value
        End Sub

        Friend Shared Function GetCurrentCell(ByVal target As Object) As Object
            Return DirectCast(target, DataGridView).CurrentCell
        End Function

        Friend Shared Function GetCellRowIndex(ByVal target As Object) As Integer
            Return DirectCast(target, DataGridViewCell).RowIndex
        End Function

        Friend Shared Function GetSelectedRows(ByVal target As Object) As Object
            Return DirectCast(target, DataGridView).SelectedRows
        End Function

        Friend Shared Function GetSelectedRowAt(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, DataGridViewSelectedRowCollection)(index)
        End Function

        Friend Shared Function GetBandIndex(ByVal target As Object) As Integer
            Return DirectCast(target, DataGridViewBand).Index
        End Function

        Friend Shared Sub ClearGridSelection(ByVal target As Object)
            DirectCast(target, DataGridView).ClearSelection()
        End Sub

        Friend Shared Function GetGridColumns(ByVal target As Object) As Object
            Return DirectCast(target, DataGridView).Columns
        End Function

        Friend Shared Function GetGridColumnAt(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, DataGridViewColumnCollection)(index)
        End Function

        Friend Shared Function GetCollectionCount(ByVal target As Object) As Integer
            Return DirectCast(target, ICollection).Count
        End Function

        Friend Shared Function IsColumnVisible(ByVal target As Object) As Boolean
            Return DirectCast(target, DataGridViewColumn).Visible
        End Function

        Friend Shared Function GetColumnWidth(ByVal target As Object) As Integer
            Return DirectCast(target, DataGridViewColumn).Width
        End Function

        Friend Shared Sub SetColumnWidth(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, DataGridViewColumn).Width = value
        End Sub

        Friend Shared Sub SetColumnHeaderText(ByVal target As Object, ByVal value As Object)
            DirectCast(target, DataGridViewColumn).HeaderText = CStr(value)
        End Sub

        Friend Shared Function GetRowHeadersWidth(ByVal target As Object) As Integer
            Return DirectCast(target, DataGridView).RowHeadersWidth
        End Function

        Friend Shared Function GetControlWidth(ByVal target As Object) As Integer
            Return DirectCast(target, Control).Width
        End Function

        Friend Shared Function GetControlHeight(ByVal target As Object) As Integer
            Return DirectCast(target, Control).Height
        End Function

        Friend Shared Sub SetControlSize(ByVal target As Object, ByVal value As Size)
            DirectCast(target, Control).Size = value
        End Sub

        Friend Shared Sub SetControlEnabled2(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, Control).Enabled = value
        End Sub

        Friend Shared Sub SetTextBoxText(ByVal target As Object, ByVal value As Object)
            DirectCast(target, TextBox).Text = CStr(value)
        End Sub

        Friend Shared Function GetTextBoxText(ByVal target As Object) As String
            Return DirectCast(target, TextBox).Text
        End Function

        Friend Shared Function GetSourceItem(ByVal target As Object) As Object
            Return DirectCast(target, Control).Text
        End Function

        Friend Shared Sub SetLabelText(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Label).Text = CStr(value)
        End Sub

        Friend Shared Sub SetComboText(ByVal target As Object, ByVal value As Object)
            DirectCast(target, ComboBox).Text = CStr(value)
        End Sub

        Friend Shared Function GetPickerDate(ByVal target As Object) As Date
            Return DirectCast(target, DateTimePicker).Value
        End Function

        Friend Shared Sub SetPickerDate(ByVal target As Object, ByVal value As Date)
            DirectCast(target, DateTimePicker).Value = value
        End Sub

        Friend Shared Function GetKeyChar(ByVal e As Object) As Char
            Return DirectCast(e, KeyPressEventArgs).KeyChar
        End Function

        Friend Shared Sub SetKeyHandled(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, KeyPressEventArgs).Handled = value
        End Sub

        Friend Shared Sub SetKeyHandled2(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, KeyEventArgs).Handled = value
        End Sub

        Friend Shared Function InvokeOnControl(ByVal target As Object, ByVal method As System.Delegate, ByVal args As Object()) As Object
            Return DirectCast(target, Control).Invoke(method, args)
        End Function

        Friend Shared Sub RunWorkerTask(ByVal target As Object)
            DirectCast(target, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub

        Friend Shared Function GetWorkerBusy(ByVal target As Object) As Boolean
            Return DirectCast(target, System.ComponentModel.BackgroundWorker).IsBusy
        End Function

        Friend Shared Sub SetWorkerReportsProgress(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
        End Sub

        Friend Shared Sub SetWorkerSupportsCancel(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
        End Sub

        Friend Shared Function GetTableRows(ByVal target As Object) As Object
            Return DirectCast(target, System.Data.DataTable).Rows
        End Function

        Friend Shared Function GetDataRowCount(ByVal target As Object) As Integer
            Return DirectCast(target, System.Data.DataRowCollection).Count
        End Function

        Friend Shared Function GetDataRowAt(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, System.Data.DataRowCollection)(index)
        End Function

        Friend Shared Function GetDataRowItem(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, System.Data.DataRow)(index)
        End Function

        Friend Shared Function ObjectToDate(ByVal value As Object) As Date
            Return CDate(value)
        End Function

        Friend Shared Function ObjectToText(ByVal value As Object) As String
            Return CStr(value)
        End Function

        Friend Shared Function ObjectToDouble(ByVal value As Object) As Double
            Return CDbl(value)
        End Function

        Friend Shared Function ObjectToNumber(ByVal value As Object) As Double
            Return CDbl(value)
        End Function

        Friend Shared Function GetObjectCopy(ByVal value As Object) As Object
            Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
        End Function

        Friend Shared Function StringToNumber(ByVal value As String) As Double
            Return Val(value)
        End Function

        Friend Shared Function DoubleToText(ByVal value As Double) As String
            Return value.ToString()
        End Function

        Friend Shared Function RoundToWhole(ByVal value As Double) As Double
            Return Math.Round(value)
        End Function

        Friend Shared Function RoundValue(ByVal value As Double, ByVal digits As Integer) As Double
            Return Math.Round(value, digits)
        End Function

        Friend Shared Function FormatText(ByVal value As Object, ByVal style As Object) As Object
            Return Format(value, CStr(style))
        End Function

        Friend Shared Function ParseDate(ByVal value As Object) As Date
            Return CDate(value)
        End Function

        Friend Shared Function ConcatText(ByVal first As Object, ByVal second As Object) As Object
            Return first & second
        End Function

        Friend Shared Function ConcatLines(ByVal parts As String()) As String
            Return String.Concat(parts)
        End Function

        Friend Shared Function CompareStrings(ByVal first As Object, ByVal second As Object, ByVal textCompare As Boolean) As Integer
            Return AppCore.Settings2.CompareText(first, second, textCompare)
        End Function

        Friend Shared Function GetCurrentTime() As Date
            Return Now
        End Function

        Friend Shared Sub SetErrorState(ByVal exception As Object)
            AppCore.Settings2.SetError(exception)
        End Sub

        Friend Shared Sub ClearErrorState()
            AppCore.Settings2.ClearError()
        End Sub

        Friend Shared Function GetDefaultSetting() As Object
            Return My.Computer
        End Function

        Friend Shared Function GetKeyboard(ByVal target As Object) As Object
            Return target.Keyboard
        End Function

        Friend Shared Sub SendKeyStrokes(ByVal target As Object, ByVal keys As Object)
            target.SendKeys(CStr(keys))
        End Sub

        Friend Shared Function GetArrayUpperBound(ByVal target As Array, ByVal rank As Integer) As Integer
            Return UBound(target, rank)
        End Function

        Friend Shared Function GetBlackColor() As Color
            Return Color.Black
        End Function

        Friend Shared Function GetWhiteBrush() As Brush
            Return Brushes.White
        End Function

        Friend Shared Sub SetStringAlignment(ByVal target As Object, ByVal value As StringAlignment)
            DirectCast(target, StringFormat).Alignment = value
        End Sub

        Friend Shared Sub SetStringLineAlignment(ByVal target As Object, ByVal value As StringAlignment)
            DirectCast(target, StringFormat).LineAlignment = value
        End Sub

        Friend Shared Function CreateGraphicsFromImage(ByVal target As Object) As Object
            Return Graphics.FromImage(DirectCast(target, Image))
        End Function

        Friend Shared Sub FillRectangleArea(ByVal target As Object, ByVal brush As Brush, ByVal area As Rectangle)
            DirectCast(target, Graphics).FillRectangle(brush, area)
        End Sub

        Friend Shared Sub DrawLinePoints(ByVal target As Object, ByVal pen As Pen, ByVal first As Point, ByVal second As Point)
            DirectCast(target, Graphics).DrawLine(pen, first, second)
        End Sub

        Friend Shared Sub DrawTextString(ByVal target As Object, ByVal text As Object, ByVal font As Font, ByVal brush As Brush, ByVal area As RectangleF, ByVal format As StringFormat)
            DirectCast(target, Graphics).DrawString(CStr(text), font, brush, area, format)
        End Sub

        Friend Shared Sub DrawImageArea(ByVal target As Object, ByVal image As Image, ByVal area As Rectangle)
            DirectCast(target, Graphics).DrawImage(image, area)
        End Sub

        Friend Shared Sub DrawImageRect(ByVal target As Object, ByVal image As Object, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
            DirectCast(target, Graphics).DrawImage(DirectCast(image, Image), x, y, width, height)
        End Sub

        Friend Shared Function ToRectangleF(ByVal value As Rectangle) As RectangleF
            Return value
        End Function

        Friend Shared Sub SetPictureImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, PictureBox).Image = DirectCast(value, Image)
        End Sub

        Friend Shared Function GetPictureImage(ByVal target As Object) As Object
            Return DirectCast(target, PictureBox).Image
        End Function

        Friend Shared Function GetPrintGraphics(ByVal e As Object) As Object
            Return DirectCast(e, System.Drawing.Printing.PrintPageEventArgs).Graphics
        End Function

        Friend Shared Function GetPrinterSettings(ByVal target As Object) As Object
            Return DirectCast(target, System.Drawing.Printing.PrintDocument).PrinterSettings
        End Function

        Friend Shared Function GetDefaultPageSettings(ByVal target As Object) As Object
            Return DirectCast(target, System.Drawing.Printing.PrinterSettings).DefaultPageSettings
        End Function

        Friend Shared Function GetPagePrinterSettings(ByVal target As Object) As Object
            Return DirectCast(target, System.Drawing.Printing.PageSettings).PrinterSettings
        End Function

        Friend Shared Sub SetPrinterName(ByVal target As Object, ByVal value As Object)
            DirectCast(target, System.Drawing.Printing.PrinterSettings).PrinterName = CStr(value)
        End Sub

        Friend Shared Sub StartPrinting(ByVal target As Object)
            DirectCast(target, System.Drawing.Printing.PrintDocument).Print()
        End Sub

        Friend Shared Sub LoadImportData(ByVal target As Object)
            target.IntLoad()
        End Sub

        Friend Shared Sub TryInputImportData(ByVal target As Object, ByVal path As Object)
            target.InPutData(CStr(path))
        End Sub

        Friend Shared Function GetImportDataSize(ByVal target As Object) As Size
            Return target.GetSize()
        End Function

        Friend Shared Function GetTotalCount(ByVal target As Object) As Long
            Return target.GetZongShu()
        End Function

        Friend Shared Function IsAccepted(ByVal path As Object) As Boolean
            Return AppCore.Settings2.IsFileNonEmpty(path)
        End Function

        Friend Shared Function GetPrimaryService() As Image
            Return AppResources.ImageResources.GetImage011()
        End Function

        Friend Shared Function GetSecondaryService() As Image
            Return AppResources.ImageResources.GetImage010()
        End Function

        Friend Shared Function GetTertiaryService() As Image
            Return AppResources.ImageResources.GetImage012()
        End Function

        Friend Shared Function GetSharedAci() As Image
            Return AppResources.ImageResources.GetImage006()
        End Function

        Friend Shared Function GetSharedAck() As Image
            Return AppResources.ImageResources.GetImage008()
        End Function

        Friend Shared Function GetSharedAcl() As Image
            Return AppResources.ImageResources.GetImage009()
        End Function

        Friend Shared Function GetSharedAcp() As Image
            Return AppResources.ImageResources.GetImage013()
        End Function

        Friend Shared Function GetSharedAcr() As Image
            Return AppResources.ImageResources.GetImage015()
        End Function

        Friend Shared Function GetSharedAcs() As Image
            Return AppResources.ImageResources.GetImage016()
        End Function

        Friend Shared Function GetSharedAct() As Image
            Return AppResources.ImageResources.GetImage017()
        End Function
    End Class
End Namespace

Imports App.Sessions
Imports Localization

Namespace TagPrinting3
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Fills the cached lists that FillListViews puts into the combos when this worker ends:
        ''' supplier, season, brand, unit and colour, and the size lists LoadEntries falls back on.
        ''' Each flag is the reader's result, so a list that reads no rows leaves its combo as it is.
        ''' </summary>
        Private Sub LoadLists(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            _cachedFlagTwo = Persistence.OleDbHelpers.FillStringArray(_cachedValueOne)
            _cachedFlagFour = App.Data5.DatabaseHelper.ReadRecords(_cachedValueThree)
            _cachedFlagSix = App.Data4.OleDbQueries.FillStringArray(_cachedValueFive)
            _cachedFlagSeven = App.Data3.OleDbHelper.ReadStringColumn(_cachedValueSix)
            _cachedFlagEight = App.Data2.DataAccess12.ReadStringColumn(_cachedValueSeven)
            _isBusy = DataAccess.DatabaseReader.TryReadRows(_cachedValueEight)
        End Sub

        ''' <summary>
        ''' Empties the grid down to its one filler row, which takes the height left under the
        ''' header. Every loop over the lines stops before this row.
        ''' </summary>
        Private Sub ResetEntry()
            DataGridView1.Rows.Clear()
            DataGridView1.Rows.Add()
            FitFillerRow()
        End Sub

        Private Sub LoadData()
            ResetEntry()
        End Sub

        Private Sub ResetEntryGrid()
            ResetEntry()
        End Sub

        ''' <summary>
        ''' Adds one line above the filler row, its cells in the grid's column order, and shrinks
        ''' the filler row by one line.
        ''' </summary>
        Private Sub AddOrderRecord(ByVal record As ge.OrderRecord)
            DataGridView1.Rows.Insert(DataGridView1.Rows.Count - 1, record.Suffix, record.Prefix, record.Header, record.Footer, record.Tag, record.Alias, record.Message, record.Comment, record.Rate, record.Scale, record.Offset, record.Description, record.Weight, record.Limit, record.Threshold)
            FitFillerRow()
        End Sub

        Private Sub AddRecordRow(ByVal record As ge.OrderRecord)
            AddOrderRecord(record)
        End Sub

        Private Sub DeleteMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
            Dim row As Integer = DataGridView1.CurrentCell.RowIndex
            ' The filler row stays.
            If row < DataGridView1.Rows.Count - 1 Then
                DataGridView1.Rows.RemoveAt(row)
                FitFillerRow()
            End If
        End Sub

        ''' <summary>
        ''' The filler row keeps the height under the header and the lines, and 10 pixels when the
        ''' lines already fill the grid. It cannot be selected or edited.
        ''' </summary>
        Private Sub FitFillerRow()
            Dim filler As DataGridViewRow = DataGridView1.Rows(DataGridView1.Rows.Count - 1)
            filler.Height = Math.Max(10, DataGridView1.Height - _loadCount - (DataGridView1.Rows.Count - 1) * _columnCount - 2)
            filler.ReadOnly = True
            DataGridView1.ClearSelection()
        End Sub

        Friend Shared Sub AddLoadHandler(ByVal target As Object, ByVal handler As EventHandler)
            AddHandler DirectCast(target, MainForm).Load, handler
        End Sub

        Friend Shared Sub AddFormClosingHandler(ByVal target As Object, ByVal handler As FormClosingEventHandler)
            AddHandler DirectCast(target, MainForm).FormClosing, handler
        End Sub

        Friend Shared Sub DisposeObject(ByVal target As Object)
            DirectCast(target, System.IDisposable).Dispose()
        End Sub

        Friend Sub DisposeForm(ByVal target As Object, ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
        End Sub

        Friend Shared Function GetPrimaryResource() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage013()
        End Function

        Friend Shared Function GetSecondaryResource() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage014()
        End Function

        Friend Shared Function GetTertiaryResource() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage010()
        End Function

        Friend Shared Function GetQuaternaryResource() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage001()
        End Function

        Friend Shared Function GetHostCatalogOne() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage003()
        End Function

        Friend Shared Function GetHostCatalogTwo() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage011()
        End Function

        Friend Shared Function GetHostCatalogThree() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage012()
        End Function

        Friend Shared Function GetHostCatalogFour() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage082()
        End Function

        Friend Shared Function GetHostCatalogFive() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage083()
        End Function

        Friend Shared Function GetHostCatalogSix() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage084()
        End Function

        Friend Shared Function GetHostCatalogSeven() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage085()
        End Function

        Friend Shared Function GetComboBox1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyComboBox1
        End Function

        Friend Shared Function GetComboBoxTwo(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyComboBox2
        End Function

        Friend Shared Function GetComboBoxThree(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyComboBox3
        End Function

        Friend Shared Function GetComboBoxFour(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyComboBox4
        End Function

        Friend Shared Function GetComboBoxFive(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyComboBox5
        End Function

        Friend Shared Function GetComboBoxSix(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyComboBox6
        End Function

        Friend Shared Function GetComboBoxNine(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyComboBox9
        End Function

        Friend Shared Function GetTextBoxOne(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyTextBox1
        End Function

        Friend Shared Function GetTextBoxTwo(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyTextBox2
        End Function

        Friend Shared Function GetTextBoxThree(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyTextBox3
        End Function

        Friend Shared Function GetTextBoxFour(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyTextBox4
        End Function

        Friend Shared Function GetTextBoxThirteen(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyTextBox13
        End Function

        Friend Shared Function GetTextBoxFourteen(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyTextBox14
        End Function

        Friend Shared Function GetTextBoxFifteen(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyTextBox15
        End Function

        Friend Shared Function GetTextBoxSixteen(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyTextBox16
        End Function

        Friend Shared Function GetLineTextBox2(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyLineTextBox2
        End Function

        Friend Shared Function GetLineTextBox3(ByVal target As Object) As TextBox
            Return DirectCast(target, MainForm).MyLineTextBox3
        End Function

        Friend Shared Function GetLineTextBox4(ByVal target As Object) As TextBox
            Return DirectCast(target, MainForm).MyLineTextBox4
        End Function

        Friend Shared Function GetDataGridViewOne(ByVal target As Object) As DataGridView
            Return DirectCast(target, MainForm).DataGridView1
        End Function

        Friend Shared Function GetDataGridViewTwo(ByVal target As Object) As DataGridView
            Return DirectCast(target, MainForm).DataGridView2
        End Function

        Friend Shared Function GetProgressOne(ByVal target As Object) As ProgressUI.ProgressPanel
            Return DirectCast(target, MainForm).MyProgress1
        End Function

        Friend Shared Function GetCheckBoxOne(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).CheckBox1
        End Function

        Friend Shared Function GetCheckBoxTwo(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).CheckBox2
        End Function

        Friend Shared Function GetRadioButtonOne(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).RadioButton1
        End Function

        Friend Shared Function GetRadioButtonTwo(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).RadioButton2
        End Function

        Friend Shared Function GetRadioButtonThree(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).RadioButton3
        End Function

        Friend Shared Function GetTreeViewComboBoxOne(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).TreeViewComboBox1
        End Function

        Friend Shared Function GetDateTimePicker1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).DateTimePicker1
        End Function

        Friend Shared Function GetFormInstanceValue(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).BackgroundWorker2
        End Function

        Friend Shared Function CheckEdit(ByVal code As String, ByVal rights As String, ByVal role As String) As Boolean
            Return al.AccessChecker.edk(code, rights, role)
        End Function

        Friend Shared Function ShowFormDialog(ByVal form As Object) As DialogResult
            Return DirectCast(form, Form).ShowDialog()
        End Function

        Friend Shared Function GetSecondaryHelper() As Object
            Return d.AppContext.Current
        End Function

        Friend Shared Function GetBsFormValue(ByVal context As Object) As Object
            Return DirectCast(context, d.AppContext.HostForm).BSForm
        End Function

        Friend Shared Function GetSessionState() As String
            Return DataAccess10.QueryHelper.NextAvailableCode()
        End Function

        Friend Shared Function IsRecordFlagC(ByVal label As Object) As Boolean
            Return DataAccess10.QueryHelper.RecordExists(label)
        End Function

        Friend Shared Function CheckRecordFlagA(ByVal label As Object) As SessionRecord
            Return DataAccess10.QueryHelper.ReadDetail(label)
        End Function

        Friend Shared Function IsRecordHidden(ByVal session As Object) As Boolean
            Return DataAccess10.QueryHelper.InsertRecord(session)
        End Function

        Friend Shared Function IsRecordLocked(ByVal session As Object) As Boolean
            Return DataAccess10.QueryHelper.UpdateRecord(session)
        End Function

        Friend Shared Function IsRecordFlagB(ByVal label As Object) As Boolean
            Return DataAccess10.QueryHelper.DeleteRecord(label)
        End Function

        Friend Shared Function GetDefaultSettings(ByVal label As Object) As DataTable
            Return Ordering.Data.OrderQueries.LoadSalesByDate(label)
        End Function

        Friend Shared Function IsFlagSetB(ByVal line As Object) As Boolean
            Return Ordering.Data.OrderQueries.InsertOrder(line)
        End Function

        Friend Shared Function IsFlagSetA(ByVal label As Object) As Boolean
            Return Ordering.Data.OrderQueries.DeleteOrder(label)
        End Function

        Friend Shared Function IsBlankValue(ByVal line As Object) As Boolean
            Return Global.Data.OleDbDataAccess.QyRecordExists(line)
        End Function

        Friend Shared Function IsNumericValue(ByVal tag As Object) As Boolean
            Return Global.Data.OleDbDataAccess.InsertRecord(tag)
        End Function

        Friend Shared Function GetRecordValue(ByVal line As Object) As dd.AppState
            Return Global.Data.Access.DatabaseHelper.FetchExtendedRecord(line)
        End Function

        Friend Shared Function IsRecordEmpty(ByVal stock As Object) As Boolean
            Return Global.Data.Access.DatabaseHelper.UpdateRecordCommand(stock)
        End Function

        Friend Shared Function IsRecordValid(ByVal stock As Object) As Boolean
            Return Global.Data.Access.DatabaseHelper.InsertRecordCommand(stock)
        End Function

        Friend Shared Function LookupItemIndex(ByVal text As Object) As App.Entities.Record
            Return DataAccess2.DataAccessHelper.ReadRecord(text)
        End Function

        Friend Shared Function FormatValue(ByVal notes As Object) As App.Config.ConnectionSettings
            Return DataAccess.DatabaseReader.ReadRecord(notes)
        End Function

        Friend Shared Function ResolveEntry(ByVal text As Object) As App.Models3.RecordState
            Return App.Data4.OleDbQueries.ReadPageRecord(text)
        End Function

        Friend Shared Function ResolveObject(ByVal text As Object) As App.Storage.PageRecord
            Return App.Database2.PageRepository.ReadPageRecord(CStr(text))
        End Function

        Friend Shared Function ProvideValue(ByVal text As Object) As App.Models.AccountRecord
            Return App.Database.OleDbGateway.ReadAccount(text)
        End Function

        Friend Shared Function ConvertValue(ByVal sql As Object) As Object
            Return DataAccess2.DataAccessHelper.LoadTable(sql)
        End Function

        Friend Shared Function GetConfigValue() As String
            Return App.Data6.DataAccess12.NextCode()
        End Function

        Friend Shared Sub RefreshConfig()
            App.Data6.DataAccess12.BumpVersion()
        End Sub

        Friend Shared Function TestDeviceValue(ByVal grid As Object, ByVal file As Object) As Boolean
            Return DataExport.DataExporter.BindFileToGrid(grid, file)
        End Function

        Friend Shared Function GetDeviceValue(ByVal grid As Object) As DataTable
            Return DataExport.DataExporter.GridToDataTable(grid)
        End Function

        Friend Shared Sub SetPrinterOffset(ByVal target As Object, ByVal value As Long)
            DirectCast(target, ProgressUI.ProgressPanel).SetTickCount(value)
        End Sub

        Friend Shared Sub SetPrinterName(ByVal target As Object, ByVal value As String)
            DirectCast(target, ProgressUI.ProgressPanel).SetMessageTitle(value)
        End Sub

        Friend Shared Sub SetPrinterDevice(ByVal target As Object, ByVal value As String)
            DirectCast(target, ProgressUI.ProgressPanel).SetStatusText(value)
        End Sub

        Friend Shared Sub RunActionPr(ByVal target As Object)
            DirectCast(target, ProgressUI.ProgressPanel).UpdateLayout()
        End Sub

        Friend Shared Sub ClearComboItems(ByVal items As Object)
            DirectCast(items, ComboBox.ObjectCollection).Clear()
        End Sub

        Friend Shared Sub AddComboItem(ByVal items As Object, ByVal value As Object)
            DirectCast(items, ComboBox.ObjectCollection).Add(value)
        End Sub

        Friend Shared Function GetComboItems(ByVal combo As Object) As Object
            Return DirectCast(combo, ComboBox).Items
        End Function

        Friend Shared Function GetComboText(ByVal combo As Object) As String
            Return DirectCast(combo, ComboBox).Text
        End Function

        Friend Shared Sub SetComboText(ByVal combo As Object, ByVal value As Object)
            DirectCast(combo, ComboBox).Text = CStr(value)
        End Sub

        Friend Shared Sub SetComboDroppedDown(ByVal combo As Object, ByVal value As Boolean)
            DirectCast(combo, ComboBox).DroppedDown = value
        End Sub

        Friend Shared Function GetTextBoxText(ByVal textBox As Object) As String
            Return DirectCast(textBox, TextBox).Text
        End Function

        Friend Shared Sub SetTextBoxText(ByVal textBox As Object, ByVal value As Object)
            DirectCast(textBox, TextBox).Text = CStr(value)
        End Sub

        Friend Shared Sub SetTextBoxReadOnly(ByVal textBox As Object, ByVal value As Boolean)
            DirectCast(textBox, TextBox).ReadOnly = value
        End Sub

        Friend Shared Function GetParsedItem(ByVal textBox As Object) As String
            Return DirectCast(textBox, InputControls.CustomTextBox).ReadText()
        End Function

        Friend Shared Sub FocusControl(ByVal target As Object)
            DirectCast(target, Control).Focus()
        End Sub

        Friend Shared Function FocusControlBool(ByVal target As Object) As Boolean
            Return DirectCast(target, Control).Focus()
        End Function

        Friend Shared Sub SetControlEnabled2(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, Control).Enabled = value
        End Sub

        Friend Shared Function IsCheckBoxChecked(ByVal checkBox As Object) As Boolean
            Return DirectCast(checkBox, CheckBox).Checked
        End Function

        Friend Shared Function IsRadioChecked(ByVal radioButton As Object) As Boolean
            Return DirectCast(radioButton, RadioButton).Checked
        End Function

        Friend Shared Sub RefreshListItem(ByVal treeCombo As Object)
            DirectCast(treeCombo, TreeEditor.TreeEditorPanel).UpdatePopupBounds()
        End Sub

        Friend Shared Function GetListItemText(ByVal treeCombo As Object) As String
            Return DirectCast(treeCombo, TreeEditor.TreeEditorPanel).Text
        End Function

        Friend Shared Function GetGridRowCount(ByVal grid As Object) As Integer
            Return DirectCast(grid, DataGridView).Rows.Count
        End Function

        Friend Shared Function GetGridRows(ByVal grid As Object) As Object
            Return DirectCast(grid, DataGridView).Rows
        End Function

        Friend Shared Function GetGridRow(ByVal rows As Object, ByVal index As Integer) As Object
            Return DirectCast(rows, DataGridViewRowCollection)(index)
        End Function

        Friend Shared Function GetRowCells(ByVal row As Object) As Object
            Return DirectCast(row, DataGridViewRow).Cells
        End Function

        Friend Shared Function GetCellAt(ByVal cells As Object, ByVal index As Integer) As Object
            Return DirectCast(cells, DataGridViewCellCollection)(index)
        End Function

        Friend Shared Function GetCellValue(ByVal cell As Object) As Object
            Return DirectCast(cell, DataGridViewCell).Value
        End Function

        Friend Shared Function GetTableRows(ByVal table As Object) As Object
            Return DirectCast(table, DataTable).Rows
        End Function

        Friend Shared Function GetRowCount(ByVal rows As Object) As Integer
            Return DirectCast(rows, DataRowCollection).Count
        End Function

        Friend Shared Function GetRowAt(ByVal rows As Object, ByVal index As Integer) As Object
            Return DirectCast(rows, DataRowCollection)(index)
        End Function

        Friend Shared Function GetRowValue(ByVal row As Object, ByVal index As Integer) As Object
            Return DirectCast(row, DataRow)(index)
        End Function

        Friend Shared Function GetKeyPressChar(ByVal e As Object) As Char
            Return DirectCast(e, KeyPressEventArgs).KeyChar
        End Function

        Friend Shared Sub SetKeyPressHandled(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, KeyPressEventArgs).Handled = value
        End Sub

        Friend Shared Function GetDatePickerValue(ByVal picker As Object) As Date
            Return DirectCast(picker, DateTimePicker).Value
        End Function

        Friend Shared Sub SetPickerValue(ByVal picker As Object, ByVal value As Date)
            DirectCast(picker, DateTimePicker).Value = value
        End Sub

        Friend Shared Sub SetWorkerReportsProgress(ByVal worker As Object, ByVal value As Boolean)
            DirectCast(worker, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
        End Sub

        Friend Shared Sub SetWorkerSupportsCancellation(ByVal worker As Object, ByVal value As Boolean)
            DirectCast(worker, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
        End Sub

        Friend Shared Function IsWorkerBusy(ByVal worker As Object) As Boolean
            Return DirectCast(worker, System.ComponentModel.BackgroundWorker).IsBusy
        End Function

        Friend Shared Sub StartWorker(ByVal worker As Object)
            DirectCast(worker, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub

        Friend Shared Function InvokeOnControl(ByVal target As Object, ByVal method As System.Delegate, ByVal args As Object()) As Object
            Return DirectCast(target, Control).Invoke(method, args)
        End Function

        Friend Shared Function CompareStrings(ByVal first As Object, ByVal second As Object, ByVal textCompare As Boolean) As Integer
            Return AppCore.Settings2.CompareText(first, second, textCompare)
        End Function

        Friend Shared Function TrimText(ByVal text As Object) As String
            Return CStr(text).Trim()
        End Function

        Friend Shared Function SplitText(ByVal text As Object, ByVal separators As Char()) As String()
            Return CStr(text).Split(separators)
        End Function

        Friend Shared Function ConcatTwo(ByVal first As Object, ByVal second As Object) As String
            Return CStr(first) & CStr(second)
        End Function

        Friend Shared Function ConcatFour(ByVal first As Object, ByVal second As Object, ByVal third As Object, ByVal fourth As Object) As String
            Return CStr(first) & CStr(second) & CStr(third) & CStr(fourth)
        End Function

        Friend Shared Function ConcatArray(ByVal parts As String()) As String
            Return String.Concat(parts)
        End Function

        Friend Shared Function GetNow() As Date
            Return Now
        End Function

        Friend Shared Function FormatValue(ByVal value As Object, ByVal format As String) As String
            Return Microsoft.VisualBasic.Format(value, format)
        End Function

        Friend Shared Function ParseDate(ByVal value As Object) As Date
            Return CDate(value)
        End Function

        Friend Shared Function ParseNumber(ByVal text As Object) As Double
            Return Val(text)
        End Function

        Friend Shared Function ParseValue(ByVal value As Object) As Double
            Return CDbl(value)
        End Function

        Friend Shared Function NumberToString(ByVal value As Double) As String
            Return value.ToString()
        End Function

        Friend Shared Function RoundValue(ByVal value As Double) As Double
            Return Math.Round(value)
        End Function

        Friend Shared Function ToStringValue(ByVal value As Object) As String
            Return CStr(value)
        End Function

        Friend Shared Function ToDoubleValue(ByVal value As Object) As Double
            Return CDbl(value)
        End Function

        Friend Shared Function ToDateValue(ByVal value As Object) As Date
            Return CDate(value)
        End Function
    End Class
End Namespace

Imports System.Reflection
Imports AppCore

' The sales till (前台销售, Sales.MainForm) and the dialogs it opens, created as the main window
' creates it, behind the login: an operator in Settings2.Slot09 and the local database (Slot12) on
' a SQLite file made from the shipped schema. The bill, member and stock queries are hidden
' strings, so those jobs run to their data call; Mono hands a handler's failure to
' Application.ThreadException, where it is collected here.
Public Class SalesTests
    Implements IDisposable

    Private ReadOnly Failures As New List(Of Exception)
    Private ReadOnly Till As Sales.MainForm

    Public Sub New()
        AddHandler Application.ThreadException, AddressOf OnFailure
        Settings2.Slot09 = New bi.AppSettings() With {.gwf = "店员甲"}
        UseDatabase()
        Till = New Sales.MainForm()
        Till.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Till.Dispose()
        RemoveHandler Application.ThreadException, AddressOf OnFailure
    End Sub

    Private Sub OnFailure(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        Failures.Add(e.Exception)
    End Sub

    Private ReadOnly Property Failed As String
        Get
            Return String.Join(vbLf, Failures.Select(Function(f) f.ToString()))
        End Get
    End Property

    ' Raises a control's event as Windows Forms does; a handler's failure is collected.
    Private Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        Try
            target.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
        Catch ex As TargetInvocationException
            Failures.Add(ex.InnerException)
        End Try
    End Sub

    Private Sub Run(ByVal job As Action)
        Try
            job()
        Catch ex As Exception
            Failures.Add(ex)
        End Try
    End Sub

    Private Sub Click(ByVal target As Control)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    Private Sub Key(ByVal target As Control, ByVal keyData As Keys)
        Raise(target, "OnKeyDown", New KeyEventArgs(keyData))
    End Sub

    Private Sub Enter(ByVal target As Control)
        Raise(target, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ' Runs a job and answers the first dialog of type T that it shows; True if one was shown.
    Private Function Answer(Of T As Form)(ByVal reply As Action(Of T), ByVal job As Action) As Boolean
        Dim shown As Boolean = False
        Dim timer As New Timer() With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                   If dialog Is Nothing Then Return
                                   timer.Stop()
                                   shown = True
                                   reply(dialog)
                               End Sub
        timer.Start()
        Try
            job()
        Finally
            timer.Dispose()
        End Try
        Return shown
    End Function

    Private Sub Ok(ByVal dialog As App.Dialogs2.ConfirmDialog)
        dialog.CommandLink1.PerformClick()
    End Sub

    ' F4 and OK: the bill is cleared to its columns and one blank row.
    Private Sub NewBill()
        Answer(Of App.Dialogs2.ConfirmDialog)(AddressOf Ok, Sub() Key(Till, Keys.F4))
    End Sub

    ' A code and Enter in the search box; the goods picker is answered with the row it leaves in
    ' Slot24 when one is picked.
    Private Sub AddLine(ByVal code As String, ByVal price As Double, ByVal stock As Double)
        Till.MyTextBox1.Text = code
        Answer(Of RecordBrowser.RecordBrowserForm)(Sub(picker)
                                                       Settings2.Slot24 = New dd.AppState() With {.nzh = code, .nzi = "衬衫", .nzl = "红", .nzr = "XL", .nzx = price, .nzs = stock}
                                                       picker.Close()
                                                   End Sub, Sub() Enter(Till.MyTextBox1))
    End Sub

    Private Function Cell(ByVal row As Integer, ByVal column As Integer) As String
        Return CStr(Till.DataGridView1.Rows(row).Cells(column).Value)
    End Function

    <Fact>
    Public Sub OpeningStopsAtTheHiddenBillNumberQuery()
        Assert.Contains("ReportQueries.NextAvailableFileName", Failed)
        Assert.NotEqual("", Till.MyLineTextBox4.Text)
        Assert.Equal(0, Till.DataGridView1.ColumnCount)
    End Sub

    <Fact>
    Public Sub ClearingAsksFirstThenLeavesAnEmptyBill()
        Answer(Of App.Dialogs2.ConfirmDialog)(Sub(d) d.CommandLink2.PerformClick(), Sub() Key(Till, Keys.F4))
        Assert.Equal(0, Till.DataGridView1.ColumnCount)
        NewBill()
        Assert.Equal({14, 1}, {Till.DataGridView1.ColumnCount, Till.DataGridView1.RowCount})
        Assert.Equal({"0", "0"}, {Till.Label12.Text, Till.Label13.Text})
    End Sub

    <Fact>
    Public Sub PickedGoodsBecomeANumberedLineOfOnePieceAtFullPrice()
        NewBill()
        AddLine("K001", 120, 5)
        Assert.Equal(2, Till.DataGridView1.RowCount)
        Assert.Equal({"K001", "衬衫", "红", "XL", "120", "1", "1", "120"}, {Cell(0, 0), Cell(0, 1), Cell(0, 2), Cell(0, 7), Cell(0, 8), Cell(0, 9), Cell(0, 10), Cell(0, 12)})
        Assert.Equal("1", CStr(Till.DataGridView1.Rows(0).HeaderCell.Value))
        Assert.Equal({"120", "1", "120"}, {Till.Label12.Text, Till.Label13.Text, Till.Label14.Text})
        Assert.Equal("", Till.MyTextBox1.Text)
    End Sub

    <Fact>
    Public Sub CalculatorChangesTheLinesQuantityAndAmount()
        NewBill()
        AddLine("K001", 120, 5)
        Till.DataGridView1.CurrentCell = Till.DataGridView1.Rows(0).Cells(0)
        Assert.True(Answer(Of App.Calculator.CalculatorForm)(Sub(calculator)
                                                                 calculator.MyTextBox4.Text = "3"
                                                                 Click(calculator.CrystalButton1)
                                                             End Sub, Sub() Till.EditQuantityAmountMenuItem.PerformClick()))
        Assert.Equal({"3", "360"}, {Cell(0, 10), Cell(0, 12)})
        Assert.Equal({"360", "3"}, {Till.Label12.Text, Till.Label13.Text})
    End Sub

    <Fact>
    Public Sub CalculatorKeepsQuantityPriceRateAndTotalInStep()
        Dim line As New App.Reporting.ReportHeader() With {.acye = "K001", .acyl = 100, .acyn = 1, .acyo = 2, .acyr = 200}
        Dim calculator As New App.Calculator.CalculatorForm(line)
        Dim seen As New List(Of String)
        Answer(Of App.Calculator.CalculatorForm)(Sub(c)
                                                     c.MyTextBox6.Text = "0.5"
                                                     seen.AddRange({c.MyTextBox5.Text, c.MyTextBox7.Text})
                                                     c.MyTextBox7.Text = "90"
                                                     seen.AddRange({c.MyTextBox5.Text, c.MyTextBox6.Text})
                                                     Click(c.CrystalButton1)
                                                 End Sub, Sub() calculator.ShowDialog())
        Assert.Equal({"50", "100", "45", "0.45"}, seen)
        Dim result As App.Reporting.ReportHeader = Settings2.Slot27
        Assert.Equal({2.0, 45.0, 0.45, 90.0}, {CDbl(result.acyo), result.Ratio, result.acyn, result.acyr})
    End Sub

    <Fact>
    Public Sub MenuAndDeleteKeyRemoveTheCurrentLineButNeverTheBlankRowAndTheTotalsFollow()
        NewBill()
        AddLine("K001", 120, 5)
        AddLine("K002", 80, 5)
        AddLine("K003", 50, 5)
        Till.DataGridView1.CurrentCell = Till.DataGridView1.Rows(1).Cells(0)
        Till.DeleteRowMenuItem.PerformClick()
        Assert.Equal({"K001", "K003", "2"}, {Cell(0, 0), Cell(1, 0), CStr(Till.DataGridView1.Rows(1).HeaderCell.Value)})
        Assert.Equal({"170", "2", "170"}, {Till.Label12.Text, Till.Label13.Text, Till.Label14.Text})
        Till.DataGridView1.CurrentCell = Till.DataGridView1.Rows(2).Cells(0)
        Till.DeleteRowMenuItem.PerformClick()
        Assert.Equal(3, Till.DataGridView1.RowCount)
        Till.DataGridView1.CurrentCell = Till.DataGridView1.Rows(0).Cells(0)
        Key(Till, Keys.Delete)
        Assert.Equal({"K003", "1"}, {Cell(0, 0), CStr(Till.DataGridView1.Rows(0).HeaderCell.Value)})
        Assert.Equal({"50", "1", "50"}, {Till.Label12.Text, Till.Label13.Text, Till.Label14.Text})
        Till.DataGridView1.CurrentCell = Till.DataGridView1.Rows(1).Cells(0)
        Key(Till, Keys.Delete)
        Assert.Equal(2, Till.DataGridView1.RowCount)
    End Sub

    <Fact>
    Public Sub WholeOrderDiscountRepricesEveryLineAndAnEmptyMemberBoxRestoresIt()
        NewBill()
        AddLine("K001", 100, 5)
        AddLine("K002", 50, 5)
        Answer(Of App.Settings.SettingsForm)(Sub(discount)
                                                 discount.MyTextBox1.Text = "120"
                                                 Click(discount.CrystalButton1)
                                             End Sub, Sub() Till.ToolStripButton6.PerformClick())
        Assert.Equal({"0.8", "80", "0.8", "40"}, {Cell(0, 9), Cell(0, 12), Cell(1, 9), Cell(1, 12)})
        Assert.Equal({"120", "150"}, {Till.Label12.Text, Till.Label14.Text})
        Till.MyLineTextBox1.Text = "V01"
        Till.MyLineTextBox1.Text = ""
        Assert.Equal({"1", "100", "150"}, {Cell(0, 9), Cell(0, 12), Till.Label12.Text})
    End Sub

    <Fact>
    Public Sub MemberCodeRunsToTheHiddenMemberQuery()
        Till.MyLineTextBox1.Text = "V01"
        Enter(Till.MyLineTextBox1)
        Assert.Contains("DataAccess12.CheckRecordExists", Failed)
    End Sub

    <Fact>
    Public Sub MemberPickerSearchesByTheHiddenQueryAndLeavesTheBillAlone()
        Failures.Clear()
        Assert.True(Answer(Of DataGridForms.GridForm)(Sub(picker)
                                                          picker.MyTextBox1.Text = "V01"
                                                          Click(picker.CrystalButton1)
                                                          Key(picker, Keys.Escape)
                                                      End Sub, Sub() Click(Till.PngButton1)))
        Assert.Contains("DataAccess12.CheckRecordExists", Failed)
        Assert.Equal({"", ""}, {Till.MyLineTextBox1.Text, Till.Label11.Text})
    End Sub

    <Fact>
    Public Sub CheckoutRefusesAnEmptyBillAndRunsToTheHiddenBillQuery()
        NewBill()
        Assert.True(Answer(Of Dialogs.TitleDragForm)(AddressOf Ok, Sub() Click(Till.CrystalButton1)))
        AddLine("K001", 120, 5)
        Failures.Clear()
        Click(Till.CrystalButton1)
        Assert.Contains("ReportQueries.ReadRecordDetails", Failed)
    End Sub

    <Fact>
    Public Sub HoldRunsToTheHiddenBillQuery()
        NewBill()
        AddLine("K001", 120, 5)
        Failures.Clear()
        Run(AddressOf Till.ToolStripButton1.PerformClick)
        Assert.Contains("ReportQueries.ReadRecordDetails", Failed)
    End Sub

    <Fact>
    Public Sub VoidAsksThenRunsToTheHiddenBillQuery()
        Failures.Clear()
        Assert.True(Answer(Of App.Dialogs2.ConfirmDialog)(AddressOf Ok, Sub() Key(Till, Keys.F3)))
        Assert.Contains("ReportQueries.ReadRecordDetails", Failed)
    End Sub

    <Fact>
    Public Sub NewBillClearsTheGridThenRunsToTheHiddenNumberQuery()
        Failures.Clear()
        Answer(Of App.Dialogs2.ConfirmDialog)(AddressOf Ok, Sub() Run(AddressOf Till.ToolStripButton3.PerformClick))
        Assert.Equal({14, 1}, {Till.DataGridView1.ColumnCount, Till.DataGridView1.RowCount})
        Assert.Contains("ReportQueries.NextAvailableFileName", Failed)
    End Sub

    <Fact>
    Public Sub RecallPickerLoadsNothingByItsHiddenQueryAndLeavesTheBillAlone()
        Dim columns As Integer = -1
        Assert.True(Answer(Of App.Grid2.GridForm)(Sub(picker)
                                                      Dim waited As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                                                      While picker.BackgroundWorker1.IsBusy AndAlso waited.ElapsedMilliseconds < 5000
                                                          Application.DoEvents()
                                                      End While
                                                      columns = picker.DataGridView1.ColumnCount
                                                      Key(picker, Keys.Escape)
                                                  End Sub, Sub() Run(AddressOf Till.ToolStripButton7.PerformClick)))
        Assert.Equal(0, columns)
        Assert.Equal({"", ""}, {Till.MyLineTextBox3.Text, Till.MyLineTextBox1.Text})
    End Sub

    <Fact>
    Public Sub OperatorWithoutTheRightGetsTheNoticeOnly()
        Settings2.Slot09 = New bi.AppSettings() With {.gwk = "商品资料", .gwi = "店员"}
        Assert.True(Answer(Of Dialogs.TitleDragForm)(AddressOf Ok, Sub() Key(Till, Keys.F4)))
        Assert.Equal(0, Till.DataGridView1.ColumnCount)
    End Sub

    <Fact>
    Public Sub PickedDateIsWrittenIntoTheDateBox()
        Till.DateTimePicker1.Value = #5/1/2024#
        Assert.Equal(Format(#5/1/2024#, Localization.ResourceStrings.GetString(50408)), Till.MyLineTextBox4.Text)
    End Sub

    <Fact>
    Public Sub SettleDialogRefusesAShortPaymentAndAcceptsEnough()
        Dim settle As New App.Dialogs4.InputDialog(100)
        Dim seen As New List(Of String)
        Dim refused As Boolean
        Dim result As DialogResult = DialogResult.None
        Answer(Of App.Dialogs4.InputDialog)(Sub(d)
                                                seen.AddRange({d.MyTextBox1.Text, d.MyTextBox3.Text})
                                                d.MyTextBox2.Text = "80"
                                                refused = Answer(Of Dialogs.TitleDragForm)(AddressOf Ok, Sub() Click(d.CrystalButton1))
                                                d.MyTextBox2.Text = "150"
                                                seen.Add(d.MyTextBox3.Text)
                                                Click(d.CrystalButton1)
                                            End Sub, Sub() result = settle.ShowDialog())
        Assert.Equal({"100.00", "0.00", "50.00"}, seen)
        Assert.True(refused)
        Assert.Equal(DialogResult.OK, result)
    End Sub
End Class

' Saves the rows of the first grid as one document and keeps related records and displays in step.
' BuildReport refuses to run with no data rows or when the supplier's stored 配货方式 already equals
' the mode it writes. It then asks for confirmation through InputDialog, which is shown the
' ComputeTotal sum. Next it writes a header state, each row record with its matching item record,
' a cache entry and a session update, then resets the form. Every row loop reads rows through
' BuildRecord and stops one short of the grid's last row. WriteTotals refreshes the footer grid
' and labels from the same row fields.
Imports AppCore
Imports App.Entities
Imports App.Reporting
Imports App.Timing
Imports App.Timing3
Imports App.Dialogs4
Imports Clock
Imports Dialogs
Imports Localization
Imports Startup
Imports bi
Imports dd

Namespace Sales
Partial Friend Class MainForm
    Inherits Form


#Region "保存数据"
    Private Sub BuildReport()

        Dim e As TimingState
        ' Every loop skips the grid's last row, so a count of 1 or less means there is nothing to
        ' save.
        If GetRowCount(GetDataGridView1(Me)) <= 1 Then
            Dim s As New TitleDragForm(ResourceStrings.GetString(81598), ResourceStrings.GetString(4188))
            ShowDialogResult(s)
            Exit Sub
        End If
        e = New TimingState()
        e = CType(ProcessHelperValue(GetTextBoxText(GetLineTextBox3(Me))), TimingState)
        If CompareStrings(e.配货方式, ResourceStrings.GetString(81486), False) = 0 Then
            Dim s As New TitleDragForm(ResourceStrings.GetString(81620), ResourceStrings.GetString(4188))
            ShowDialogResult(s)
            Exit Sub
        End If

        ' Cancelling here returns before the form is disabled or anything is written.
        Dim dlg As New InputDialog(ComputeTotal())
        If ShowDialogResult(dlg) <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' The form is re-enabled only at the end of this method, after the reset.
        SetControlEnabled2(Me, False)

        Dim quantity As Long = 0
        Dim amount As Double = 0
        ' Bounds skip the last row: with 4 grid rows, indexes 0 to 2 are read.
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            Dim header As New ReportHeader()
            header = BuildRecord(i)
            ' The running quantity goes through RoundToWhole after each addition and is stored as
            ' a Long.
            quantity = CLng(RoundToWhole(quantity + header.acyo))
            amount += header.acyr
        Next

        Dim state As New TimingState()
        Dim picker As New DateTimePicker()
        Dim currentTime As Date = GetCurrentTime()
        ' Seven parts join the date text from LineTextBox4 with the current hour, minute and
        ' second. The joined text is parsed into the picker, and each later timestamp re-formats
        ' the picker with resource 4084 and parses it again.
        Dim parts(6) As String
        parts(0) = DirectCast(GetTextBoxText(GetLineTextBox4(Me)), String)
        parts(1) = ResourceStrings.GetString(7978)
        parts(2) = currentTime.Hour.ToString()
        parts(3) = ResourceStrings.GetString(50676)
        parts(4) = currentTime.Minute.ToString()
        parts(5) = ResourceStrings.GetString(50676)
        parts(6) = currentTime.Second.ToString()
        SetPickerDate(picker, ParseDate(ConcatLines(parts)))
        state.开单日期 = ParseDate(FormatText(GetPickerDate(picker), ResourceStrings.GetString(4084)))
        state.供应商 = GetTextBoxText(GetLineTextBox3(Me))
        state.区域 = GetTextBoxText(GetLineTextBox2(Me))
        ' The document number and 款号 both take the same gwf setting.
        state.单据编号 = CType(Settings2.Slot09, AppSettings).gwf
        state.数量 = quantity
        state.配货数量 = RoundValue(amount, _currentRow)
        state.款号 = CType(Settings2.Slot09, AppSettings).gwf
        state.Note = CType(_context, SessionState).Title
        state.配货方式 = ResourceStrings.GetString(81486)
        ' The supplier text decides whether IsHelperEmpty or IsHelperValid receives the header
        ' state.
        If IsHelperReady(GetTextBoxText(GetLineTextBox3(Me))) Then
            IsHelperEmpty(state)
        Else
            IsHelperValid(state)
        End If
        CheckStateFlag(GetTextBoxText(GetLineTextBox3(Me)))

        Dim total As Double = 0
        Dim profit As Double = 0
        ' This second pass rebuilds each record from its row, so every row is read twice.
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            Dim header As New ReportHeader()
            header = BuildRecord(i)
            header.Timestamp = ParseDate(FormatText(GetPickerDate(picker), ResourceStrings.GetString(4084)))
            header.Label = GetTextBoxText(GetLineTextBox3(Me))
            header.acya = CType(Settings2.Slot09, AppSettings).gwf
            header.acyt = CType(Settings2.Slot09, AppSettings).gwf
            header.acyb = CType(_context, SessionState).Title
            header.Banner = ResourceStrings.GetString(81486)
            IsStateActive(header)
            Dim startup As New StartupState()
            startup = CType(GetDisplayString(header), StartupState)
            header.acym = startup.Offset
            ' acys = acyr − acym × acyo. For example, with acyr 100, acym 8 and acyo 10, acys is
            ' 20. Each acys is summed into profit, which is later passed to IsHelperInRange.
            header.acys = header.acyr - header.acym * header.acyo
            profit += header.acys
            header.Ratio = header.acyl * header.acyn
            IsValidObject(header)
            Dim item As New AppState()
            item = CType(GetNodeValue(header), AppState)
            ' A non-empty nzh means an item record was found, so its nzs drops by acyo: 50 − 10
            ' gives 40. Otherwise a new record is built with nzs = −acyo, for example −10.
            If CompareStrings(item.nzh, "", False) <> 0 Then
                item.nzs = item.nzs - header.acyo
                IsNodeActive(item)
            Else
                item = MapToRecord(header)
                item.nzs = -header.acyo
                IsNodeReady(item)
            End If
            total += header.acyr
        Next

        IsHelperInRange(state.供应商, profit)
        Dim cache As New TimestampCache()
        cache.FirstText = GetTextBoxText(GetLineTextBox3(Me))
        cache.CurrentDate = ParseDate(FormatText(GetPickerDate(picker), ResourceStrings.GetString(4084)))
        cache.SecondText = CType(Settings2.Slot09, AppSettings).gwf
        cache.Amount = quantity
        cache.Weight = amount
        cache.Label = ResourceStrings.GetString(27240)
        cache.Suffix = CType(Settings2.Slot09, AppSettings).gwf
        IsParserValid(cache)

        ' This runs only when the session has a title. The row total is added to both Weight and
        ' Delta.
        If CompareStrings(CType(_context, SessionState).Title, "", False) <> 0 Then
            Dim session As New SessionState()
            session = CType(GetItemInfo(CType(_context, SessionState).Title), SessionState)
            session.UpdatedAt = ParseDate(FormatText(GetCurrentTime(), ResourceStrings.GetString(4084)))
            session.Weight = session.Weight + total
            session.Delta = session.Delta + total
            IsItemVisible(session)
        End If

        ' DrawPage runs only when AutoNumber converts to 1.
        If StringToNumber(Settings2.Values.AutoNumber) = 1 Then
            DrawPage(DirectCast(GetTextBoxText(GetLineTextBox3(Me)), String))
        End If

        ' Reset: the grid is reloaded and the supplier text restored from GetHelperValue. The date
        ' text is refilled from DatePicker1 using format 50408, the other boxes are cleared and
        ' _context gets a fresh SessionState.
        ConfigureGridColumns()
        LoadGridData()
        SetTextBoxText(GetLineTextBox3(Me), GetHelperValue())
        SetTextBoxText(GetLineTextBox4(Me), FormatText(GetPickerDate(GetDatePicker1(Me)), ResourceStrings.GetString(50408)))
        SetTextBoxText(GetLineTextBox2(Me), "")
        SetTextBoxText(GetLineTextBox1(Me), "")
        _context = New SessionState()
        SetLabelText(GetLabel11(Me), CType(_context, SessionState).Label)
        WriteCellValues()
        SetControlEnabled2(Me, True)
        TryFocusControl(Me)
        Dim done As New TitleDragForm(ResourceStrings.GetString(81636), ResourceStrings.GetString(4188))
        ShowDialogResult(done)

    End Sub

#End Region
    ''' <summary>
    ''' Despite its name, this handles the ToolStripButton2 click. It runs the same CheckCondition
    ''' gate, using resource 4364 and the gwk and gwi settings, as the CrystalButton1 handler.
    ''' </summary>
    Private Sub OnFormShown(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If CheckCondition(ResourceStrings.GetString(4364), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
            BuildReport()
        Else
            Dim s As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            ShowDialogResult(s)
        End If
    End Sub
    ''' <summary>
    ''' This is the mouse-click path to the same gated save.
    ''' </summary>
    Private Sub OnMouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CrystalButton1.MouseClick
        If CheckCondition(ResourceStrings.GetString(4364), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
            BuildReport()
        Else
            Dim s As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            ShowDialogResult(s)
        End If
    End Sub

    ''' <summary>
    ''' Quantity is summed the same way as in BuildReport, and value matches ComputeWeightedTotal.
    ''' The results go to headers 10 and 12 of the second grid and to three labels.
    ''' </summary>
    Private Sub WriteTotals()
        Dim amount As Double
        Dim quantity As Long
        Dim value As Double
        amount = 0
        quantity = 0
        value = 0
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            Dim header As New ReportHeader()
            header = BuildRecord(i)
            amount += header.acyr
            quantity = CLng(RoundToWhole(quantity + header.acyo))
            value += header.acyl * header.acyo
        Next
        SetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView2(Me)), 10), quantity.ToString())
        SetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView2(Me)), 12), FormatText(RoundValue(amount, _currentRow), ResourceStrings.GetString(50470)))
        SetLabelText(GetLabel12(Me), FormatText(RoundValue(amount, _currentRow), ResourceStrings.GetString(50470)))
        SetLabelText(GetLabel13(Me), quantity.ToString())
        SetLabelText(GetLabel14(Me), FormatText(RoundValue(value, _currentRow), ResourceStrings.GetString(50470)))
        ' Any exception ends the width copy silently; the totals above are already shown by then.
        Try
            For j As Integer = 0 To GetCollectionCount(GetGridColumns(GetDataGridView1(Me))) - 1
                SetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView2(Me)), j), GetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), j)))
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This returns the same acyr sum that BuildReport accumulates as amount, and it feeds the
    ''' confirmation dialog.
    ''' </summary>
    Private Function ComputeTotal() As Double
        Dim total As Double
        total = 0
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            Dim header As New ReportHeader()
            header = BuildRecord(i)
            total += header.acyr
        Next
        Return total
    End Function

    ''' <summary>
    ''' This returns the sum of acyl × acyo over the data rows: with rows (2, 5) and (3, 4) it
    ''' returns 22.
    ''' </summary>
    Private Function ComputeWeightedTotal() As Double
        Dim total As Double
        total = 0
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            Dim header As New ReportHeader()
            header = BuildRecord(i)
            total += header.acyl * header.acyo
        Next
        Return total
    End Function

    ''' <summary>
    ''' Builds a new item record from the row's fields plus the StartupState obtained from
    ''' GetDisplayString. nzj comes from ExecuteSteps on the trimmed acye with 2, and nzn comes from
    ''' the title of the Record looked up by acyg.
    ''' </summary>
    Private Function MapToRecord(header As ReportHeader) As AppState
        Dim startup As New StartupState()
        startup = CType(GetDisplayString(header), StartupState)
        Dim item As New AppState()
        item.nzh = header.acye
        item.nzi = header.acyd
        item.nzj = ObjectToText(Settings2.ExecuteSteps(TrimText(header.acye), 2L))
        item.nzk = startup.Footer
        item.nzl = header.Status
        item.nzm = header.acyg
        item.nzn = CType(GetIndexValue(header.acyg), Record).Title
        item.nzo = header.acyh
        item.nzp = header.Source
        item.nzq = header.Tag
        item.nzr = header.acyk
        ' BuildReport overwrites this nzs with −acyo after the call.
        item.nzs = header.acyo
        item.nzt = header.acyp
        item.nzu = startup.Offset
        item.nzx = header.acyl
        item.nzw = startup.Width
        item.nzv = startup.Tag
        Return item
    End Function
End Class
End Namespace

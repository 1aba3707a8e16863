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

Namespace Sales
Partial Friend Class MainForm
    Inherits Form


#Region "保存数据"
    Private Sub BuildReport()

        Dim e As TimingState
        If GetRowCount(GetDataGridView1(Me)) <= 1 Then
            Dim s As New TitleDragForm(ResourceStrings.GetString(81598), ResourceStrings.GetString(4188))
            ShowDialogResult(s)
            Exit Sub
        End If
        e = New TimingState()
        e = CType(ProcessHelperValue(GetTextBoxText(GetLineTextBox3(Me))), TimingState)
        If CompareStrings(e.State, ResourceStrings.GetString(81486), False) = 0 Then
            Dim s As New TitleDragForm(ResourceStrings.GetString(81620), ResourceStrings.GetString(4188))
            ShowDialogResult(s)
            Exit Sub
        End If

        Dim dlg As New InputDialog(ComputeTotal())
        If ShowDialogResult(dlg) <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        ' The form is re-enabled only at the end of a completed save.
        SetControlEnabled2(Me, False)

        Dim quantity As Long = 0
        Dim amount As Double = 0
        ' The last grid row is never read. This matches the check above, where a grid of one row
        ' or fewer counts as empty.
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            Dim header As New ReportHeader()
            header = BuildRecord(i)
            quantity = CLng(RoundToWhole(quantity + header.Quantity))
            amount += header.Amount
        Next

        Dim state As New TimingState()
        Dim picker As New DateTimePicker()
        ' The bill date combines the date typed in LineTextBox4 with the current hour, minute and
        ' second. The numbers are not zero-padded, so 9:05:07 gives "9", "5" and "7".
        Dim parts(6) As String
        parts(0) = DirectCast(GetTextBoxText(GetLineTextBox4(Me)), String)
        parts(1) = ResourceStrings.GetString(7978)
        parts(2) = GetCurrentTime().Hour.ToString()
        parts(3) = ResourceStrings.GetString(50676)
        parts(4) = GetCurrentTime().Minute.ToString()
        parts(5) = ResourceStrings.GetString(50676)
        parts(6) = GetCurrentTime().Second.ToString()
        SetPickerDate(picker, ParseDate(ConcatLines(parts)))
        state.BillDate = ParseDate(FormatText(GetPickerDate(picker), ResourceStrings.GetString(4084)))
        state.Code = GetTextBoxText(GetLineTextBox3(Me))
        state.Remark = GetTextBoxText(GetLineTextBox2(Me))
        state.Clerk = CType(Settings2.Slot09, AppSettings).gwf
        state.Quantity = quantity
        state.Amount = RoundValue(amount, _currentRow)
        state.Creator = CType(Settings2.Slot09, AppSettings).gwf
        state.Note = CType(_context, SessionState).Title
        state.State = ResourceStrings.GetString(81486)
        If IsHelperReady(GetTextBoxText(GetLineTextBox3(Me))) Then
            IsHelperEmpty(state)
        Else
            IsHelperValid(state)
        End If
        CheckStateFlag(GetTextBoxText(GetLineTextBox3(Me)))

        Dim total As Double = 0
        Dim profit As Double = 0
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            Dim header As New ReportHeader()
            header = BuildRecord(i)
            header.Timestamp = ParseDate(FormatText(GetPickerDate(picker), ResourceStrings.GetString(4084)))
            header.Label = GetTextBoxText(GetLineTextBox3(Me))
            header.Clerk = CType(Settings2.Slot09, AppSettings).gwf
            header.Creator = CType(Settings2.Slot09, AppSettings).gwf
            header.Session = CType(_context, SessionState).Title
            header.Banner = ResourceStrings.GetString(81486)
            IsStateActive(header)
            Dim startup As New StartupState()
            startup = CType(GetDisplayString(header), StartupState)
            header.Cost = startup.Offset
            ' Profit is the amount minus unit cost times quantity. For example, 200 - 60 × 3 = 20.
            header.Profit = header.Amount - header.Cost * header.Quantity
            profit += header.Profit
            header.Ratio = header.Price * header.Discount
            IsValidObject(header)
            Dim item As New AppState()
            item = CType(GetNodeValue(header), AppState)
            ' An empty Code means no stock record exists for this item. A new one is created with
            ' stock equal to minus the quantity sold, e.g. selling 2 gives -2.
            If CompareStrings(item.Code, "", False) <> 0 Then
                item.Stock = item.Stock - header.Quantity
                IsNodeActive(item)
            Else
                item = MapToRecord(header)
                ' This replaces the Stock of header.Quantity that MapToRecord sets, so a new
                ' record always starts negative.
                item.Stock = -header.Quantity
                IsNodeReady(item)
            End If
            total += header.Amount
        Next

        IsHelperInRange(state.Code, profit)
        Dim cache As New TimestampCache()
        cache.Code = GetTextBoxText(GetLineTextBox3(Me))
        cache.BillDate = ParseDate(FormatText(GetPickerDate(picker), ResourceStrings.GetString(4084)))
        cache.Clerk = CType(Settings2.Slot09, AppSettings).gwf
        cache.Quantity = quantity
        ' Weight gets the unrounded amount, while state.Amount holds the rounded one.
        cache.Weight = amount
        cache.Kind = ResourceStrings.GetString(27240)
        cache.Creator = CType(Settings2.Slot09, AppSettings).gwf
        IsParserValid(cache)

        ' Member figures change only when a member is attached. The sale total is added to both
        ' Weight and Delta.
        If CompareStrings(CType(_context, SessionState).Title, "", False) <> 0 Then
            Dim session As New SessionState()
            session = CType(GetItemInfo(CType(_context, SessionState).Title), SessionState)
            session.UpdatedAt = ParseDate(FormatText(GetCurrentTime(), ResourceStrings.GetString(4084)))
            session.Weight = session.Weight + total
            session.Delta = session.Delta + total
            IsItemVisible(session)
        End If

        If StringToNumber(Settings2.Values.AutoNumber) = 1 Then
            DrawPage(DirectCast(GetTextBoxText(GetLineTextBox3(Me)), String))
        End If

        ' The reset runs only after saving and optional printing. The code box gets a fresh value,
        ' and the member context is cleared for the next sale.
        ConfigureGridColumns()
        RefreshList()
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
    ''' This handler and OnMouseClick apply the same permission check before saving.
    ''' </summary>
    Private Sub OnFormShown(sender As Object, e As EventArgs)
        If CheckCondition(ResourceStrings.GetString(4364), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
            BuildReport()
        Else
            Dim s As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            ShowDialogResult(s)
        End If
    End Sub
    Private Sub OnMouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If CheckCondition(ResourceStrings.GetString(4364), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
            BuildReport()
        Else
            Dim s As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            ShowDialogResult(s)
        End If
    End Sub

    ''' <summary>
    ''' These totals skip the last grid row, like the save does. Quantity is rounded to a whole
    ''' number after each addition.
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
            amount += header.Amount
            quantity = CLng(RoundToWhole(quantity + header.Quantity))
            value += header.Price * header.Quantity
        Next
        SetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView2(Me)), 10), quantity.ToString())
        SetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView2(Me)), 12), FormatText(RoundValue(amount, _currentRow), ResourceStrings.GetString(50470)))
        SetLabelText(GetLabel12(Me), FormatText(RoundValue(amount, _currentRow), ResourceStrings.GetString(50470)))
        SetLabelText(GetLabel13(Me), quantity.ToString())
        SetLabelText(GetLabel14(Me), FormatText(RoundValue(value, _currentRow), ResourceStrings.GetString(50470)))
        ' Column widths are copied from grid 1 to grid 2 by index. Any failure, such as grid 2
        ' having fewer columns, silently ends the copy.
        Try
            For j As Integer = 0 To GetCollectionCount(GetGridColumns(GetDataGridView1(Me))) - 1
                SetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView2(Me)), j), GetColumnWidth(GetGridColumnAt(GetGridColumns(GetDataGridView1(Me)), j)))
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This is the figure the shopper is asked to confirm before saving.
    ''' </summary>
    Private Function ComputeTotal() As Double
        Dim total As Double
        total = 0
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            Dim header As New ReportHeader()
            header = BuildRecord(i)
            total += header.Amount
        Next
        Return total
    End Function

    ''' <summary>
    ''' This sums price times quantity rather than each line's Amount.
    ''' </summary>
    Private Function ComputeWeightedTotal() As Double
        Dim total As Double
        total = 0
        For i As Integer = 0 To GetRowCount(GetDataGridView1(Me)) - 2
            Dim header As New ReportHeader()
            header = BuildRecord(i)
            total += header.Price * header.Quantity
        Next
        Return total
    End Function

    ''' <summary>
    ''' Stock is set to the line quantity here. BuildReport overwrites it for new records.
    ''' </summary>
    Private Function MapToRecord(header As ReportHeader) As AppState
        Dim startup As New StartupState()
        startup = CType(GetDisplayString(header), StartupState)
        Dim item As New AppState()
        item.Code = header.Code
        item.ItemName = header.ItemName
        item.ShortCode = ObjectToText(Settings2.ExecuteSteps(TrimText(header.Code), 2L))
        item.Footer = startup.Footer
        item.Status = header.Status
        item.CategoryId = header.CategoryId
        item.CategoryName = CType(GetIndexValue(header.CategoryId), Record).Title
        item.Size = header.Size
        item.Source = header.Source
        item.Tag = header.Tag
        item.Color = header.Color
        item.Stock = header.Quantity
        item.Note = header.Note
        item.Offset = startup.Offset
        item.Price = header.Price
        item.Width = startup.Width
        item.Marker = startup.Tag
        Return item
    End Function
End Class
End Namespace

' Partial MainForm code that loads a control layout from a file under the startup folder into the
' import batch, edits one grid row's quantity and amount through a calculator dialog, and maps
' Delete and F1 to F4 to grid and document actions. The calculator hands its result back through
' Settings2.Slot27, which is reset just before the dialog opens. F1 to F4 all first pass
' CheckCondition with values from Settings2.Slot09. F2 totals the grid, writes one header state
' and then one record per row with the same timestamp. F3 and F4 rebuild the grid afterwards.
Imports App.Calculator
Imports App.Dialogs2
Imports App.Reporting
Imports App.Timing
Imports App.Timing3
Imports AppCore
Imports Dialogs
Imports Localization

Namespace Sales
Partial Friend Class MainForm
    Inherits Form

#Region "读取布局数据"
    Private Sub LoadImportData()
        Dim found As Boolean
        Dim count As Long
        Dim index As Long
        ' Start with a single slot so the batch is empty when the layout file is not accepted.
        ReDim _importBatch.Controls(0)
        found = IsAccepted(Application.StartupPath & ResourceStrings.GetString(81692))
        If found Then
            LoadImportData(_importData)
            TryInputImportData(_importData, Application.StartupPath & ResourceStrings.GetString(81692))
            _importBatch.WindowSize = GetImportDataSize(_importData)
            count = GetTotalCount(_importData)
            ' ReDim to count gives slots 0 to count. The loop fills 1 to count and leaves slot 0
            ' at its default, so a count of 3 makes four slots with slots 1 to 3 filled.
            ReDim _importBatch.Controls(CInt(count))
            For index = 1 To count
                ' Each pass hands GetOneData the fields of one slot, plus the slot's index, so
                ' stored entries map one to one onto slots.
                _importData.GetOneData(_importBatch.Controls(CInt(index)).Location, _importBatch.Controls(CInt(index)).Size, _importBatch.Controls(CInt(index)).Font, _importBatch.Controls(CInt(index)).Caption, _importBatch.Controls(CInt(index)).Hint, _importBatch.Controls(CInt(index)).Label, _importBatch.Controls(CInt(index)).IsVisible, _importBatch.Controls(CInt(index)).MinLocation, _importBatch.Controls(CInt(index)).MaxLocation, _importBatch.Controls(CInt(index)).Icon, index)
            Next
        End If
    End Sub
#End Region

#Region "修改数量/金额"
    ''' <summary>
    ''' Edits the current row only. The calculator dialog reads the row's record, and the row is
    ''' rewritten only if the dialog left data in Settings2.Slot27.
    ''' </summary>
    Private Sub SubmitRecord(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditQuantityAmountMenuItem.Click
        Try
            Dim row As Long = -1
            ' With no current cell there is no row to edit, so the handler returns quietly.
            If DataGridView1.CurrentCell Is Nothing Then Exit Sub
            row = DataGridView1.CurrentCell.RowIndex
            Dim record As New ReportHeader()
            record = BuildRecord(CInt(row))
            ' An empty acye means the row holds no record, so no dialog is shown.
            If record.acye <> "" Then
                ' Clearing the shared slot first means a stale result from an earlier edit can't
                ' be written back if this dialog stores nothing.
                Settings2.Slot27 = New ReportHeader()
                Dim calculator As New CalculatorForm(record)
                calculator.ShowDialog()
                If Settings2.Slot27.acye <> "" Then
                    UpdateRecord(Settings2.Slot27, CInt(row))
                End If
            End If
        Catch ex As Exception
            ' Any failure while building, editing or updating the row is reported in a message
            ' form instead of escaping the click handler.
            Dim notice As New TitleDragForm(ex.Message, ResourceStrings.GetString(4188))
            notice.ShowDialog()
        End Try
    End Sub
#End Region

#Region "快捷键"
    ''' <summary>
    ''' Each key is tested in its own If, not ElseIf. Every F key first checks CheckCondition and,
    ''' when it fails, shows the same notice and stops.
    ''' </summary>
    Private Sub HandleKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        '删除行
        If e.KeyCode = Keys.Delete Then
            ' Any exception here is caught and ignored, for example when there is no current cell
            ' or the first cell's Value is Nothing. The key is still marked handled below.
            Try
                Dim row As Long = -1
                Dim firstCell As String = ""
                row = DataGridView1.CurrentCell.RowIndex
                firstCell = DataGridView1.Rows(CInt(row)).Cells(0).Value.ToString()
                If firstCell <> "" Then
                    DataGridView1.Rows.RemoveAt(CInt(row))
                    ' Totals are recomputed right after the removal so they match the remaining
                    ' rows.
                    WriteTotals()
                End If
            Catch ex As Exception
            End Try
            SetKeyHandled2(e, True)
        End If

        If e.KeyCode = Keys.F1 Then
            If CheckCondition(ResourceStrings.GetString(4364), Settings2.Slot09.gwk, Settings2.Slot09.gwi) Then
                BuildReport()
            Else
                Dim notice As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                notice.ShowDialog()
                Exit Sub
            End If
        End If

        If e.KeyCode = Keys.F2 Then
            If CheckCondition(ResourceStrings.GetString(4364), Settings2.Slot09.gwk, Settings2.Slot09.gwi) Then
                ' The loops below stop at RowCount - 2 and so never read the last grid row. A
                ' count of 1 or less leaves nothing to write.
                If DataGridView1.RowCount <= 1 Then
                    Dim notice As New TitleDragForm(ResourceStrings.GetString(81522), ResourceStrings.GetString(4188))
                    notice.ShowDialog()
                    Exit Sub
                Else
                    Dim current As New TimingState()
                    current = ProcessHelperValue(MyLineTextBox3.Text)
                    ' If the state looked up for the text in MyLineTextBox3 already carries this
                    ' 配货方式 value, the document is refused.
                    If current.配货方式 = ResourceStrings.GetString(81486) Then
                        Dim notice As New TitleDragForm(ResourceStrings.GetString(81544), ResourceStrings.GetString(4188))
                        notice.ShowDialog()
                        Exit Sub
                    Else
                        Dim totalQuantity As Long = 0
                        Dim totalAmount As Double = 0
                        Dim i As Integer
                        ' Sums every row but the last. With four grid rows holding quantities 2, 3
                        ' and 5 in rows 0 to 2, totalQuantity becomes 10.
                        For i = 0 To DataGridView1.RowCount - 2
                            Dim record As New ReportHeader()
                            record = BuildRecord(i)
                            totalQuantity = CLng(totalQuantity + record.acyo)
                            totalAmount += record.acyr
                        Next
                        Dim state As New TimingState()
                        Dim picker As New System.Windows.Forms.DateTimePicker()
                        ' Joins the date text from MyLineTextBox4 with the current hour, minute
                        ' and second, so the document carries the chosen day at the moment of
                        ' saving.
                        picker.Value = CDate(MyLineTextBox4.Text & ResourceStrings.GetString(7978) & Now.Hour.ToString() & ResourceStrings.GetString(50676) & Now.Minute.ToString() & ResourceStrings.GetString(50676) & Now.Second.ToString())
                        state.开单日期 = CDate(Format(picker.Value, ResourceStrings.GetString(4084)))
                        state.供应商 = MyLineTextBox3.Text
                        state.区域 = MyLineTextBox2.Text
                        state.单据编号 = Settings2.Slot09.gwf
                        state.数量 = totalQuantity
                        ' Rounds to the number of decimal places held in _currentRow. For example,
                        ' 12.3456 with 2 becomes 12.35.
                        state.配货数量 = Math.Round(totalAmount, _currentRow)
                        state.款号 = Settings2.Slot09.gwf
                        state.Note = MyLineTextBox1.Text
                        state.配货方式 = ResourceStrings.GetString(72058)
                        ' IsHelperReady decides which of the two calls receives the header state.
                        If IsHelperReady(MyLineTextBox3.Text) Then
                            IsHelperEmpty(state)
                        Else
                            IsHelperValid(state)
                        End If
                        CheckStateFlag(MyLineTextBox3.Text)
                        Dim j As Integer
                        ' A second pass over the same rows. It rebuilds each record and stamps it
                        ' with the header's timestamp, label, number and note before handing it to
                        ' IsStateActive.
                        For j = 0 To DataGridView1.RowCount - 2
                            Dim record As New ReportHeader()
                            record = BuildRecord(j)
                            ' Uses the same picker value and format as the header so header and
                            ' lines share one timestamp.
                            record.Timestamp = CDate(Format(picker.Value, ResourceStrings.GetString(4084)))
                            record.Label = MyLineTextBox3.Text
                            record.acya = Settings2.Slot09.gwf
                            record.acyt = Settings2.Slot09.gwf
                            record.acyb = MyLineTextBox1.Text
                            IsStateActive(record)
                        Next
                        TryFocusControl(Me)
                        Dim done As New TitleDragForm(ResourceStrings.GetString(20634), ResourceStrings.GetString(4188))
                        done.ShowDialog()
                    End If
                End If
            Else
                Dim notice As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                notice.ShowDialog()
                Exit Sub
            End If
        End If

        ' F3 acts only after the user confirms. It checks the state looked up for MyLineTextBox3
        ' and refuses when its 供应商 is empty or its 配货方式 matches the blocked value.
        If e.KeyCode = Keys.F3 Then
            If CheckCondition(ResourceStrings.GetString(4364), Settings2.Slot09.gwk, Settings2.Slot09.gwi) Then
                Dim confirm As New ConfirmDialog(ResourceStrings.GetString(81464) & MyLineTextBox3.Text, ResourceStrings.GetString(12512))
                If confirm.ShowDialog() = DialogResult.OK Then
                    Dim current As New TimingState()
                    current = ProcessHelperValue(MyLineTextBox3.Text)
                    If current.供应商 = "" Then
                        Dim notice As New TitleDragForm(ResourceStrings.GetString(50556), ResourceStrings.GetString(4188))
                        notice.ShowDialog()
                        Exit Sub
                    ElseIf current.配货方式 = ResourceStrings.GetString(81486) Then
                        Dim notice As New TitleDragForm(ResourceStrings.GetString(81496), ResourceStrings.GetString(4188))
                        notice.ShowDialog()
                        Exit Sub
                    Else
                        CheckStateFlag(MyLineTextBox3.Text)
                        CheckHelperFlag(MyLineTextBox3.Text)
                        Dim notice As New TitleDragForm(ResourceStrings.GetString(50616), ResourceStrings.GetString(4188))
                        notice.ShowDialog()
                        ' After the two calls the grid, the MyLineTextBox3 value, the date box and
                        ' the session context are all reset for a new document.
                        ConfigureGridColumns()
                        LoadGridData()
                        MyLineTextBox3.Text = GetHelperValue()
                        ' The date box is refilled from DateTimePicker1 in the format used
                        ' elsewhere for this text.
                        MyLineTextBox4.Text = Format(DateTimePicker1.Value, ResourceStrings.GetString(50408))
                        _context = New SessionState()
                    End If
                End If
            Else
                Dim notice As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                notice.ShowDialog()
                Exit Sub
            End If
        End If

        ' F4 rebuilds the columns and reloads the grid data, but only after the user confirms.
        If e.KeyCode = Keys.F4 Then
            If CheckCondition(ResourceStrings.GetString(4364), Settings2.Slot09.gwk, Settings2.Slot09.gwi) Then
                Dim confirm As New ConfirmDialog(ResourceStrings.GetString(50682), ResourceStrings.GetString(12512))
                If confirm.ShowDialog() = DialogResult.OK Then
                    ConfigureGridColumns()
                    LoadGridData()
                End If
            Else
                Dim notice As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                notice.ShowDialog()
                Exit Sub
            End If
        End If
    End Sub

    Private Sub DeleteRowMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowMenuItem.Click
        ' The menu item reuses the Delete path by building a key event, so both routes delete and
        ' recompute totals the same way.
        HandleKeyDown(sender, New System.Windows.Forms.KeyEventArgs(Keys.Delete))
    End Sub
#End Region

    Private Sub ReloadReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyLineTextBox1.TextChanged
        ' Clearing this box starts a fresh session context and refreshes the label and cell values
        ' from it.
        If MyLineTextBox1.Text = "" Then
            _context = New SessionState()
            Label11.Text = _context.Label
            WriteCellValues()
        End If
    End Sub

    Private Sub HandleFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clears FooterLoaded on the form returned by GetBsForm for the shared state when this
        ' form closes.
        GetBsForm(GetSharedState()).FooterLoaded = False
    End Sub

    ''' <summary>
    ''' Shared, so it can be called without a MainForm instance. It only resets the host's startup
    ''' helper.
    ''' </summary>
    Friend Shared Sub ResetStartup()
        AppHost2.StartupHelper.Reset()
    End Sub
End Class
End Namespace

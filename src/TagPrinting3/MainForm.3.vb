' Handles the main form's button and toolbar clicks that build up a grid of order lines for the
' session named in a text box, then commit or discard them. Every handler first runs the same
' edit-permission check against two values of settings slot 09, and on failure shows a denial
' dialog and stops. The add handler checks the entry form's record, derives two products and
' appends the record to the grid. The export handler reads every data row back through ReadRecord
' twice: once to total the rows into a session record, and again to store each line. Other
' handlers clear the grid and entry fields after a confirmation, or pass the session text to two
' calls after checking the session's state.
Imports App.Dialogs2
Imports App.Entities
Imports App.Sessions
Imports Dialogs
Imports Localization

Namespace TagPrinting3

    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Builds a record from the entry controls and rejects it with a dialog at the first failed
        ''' check, so only the first problem is reported. Nothing reaches the grid unless every
        ''' check passes.
        ''' </summary>
        Private Sub HandleMouseClick(sender As Object, e As MouseEventArgs) Handles CrystalButton1.MouseClick
            ' This check stays first in every handler so that nothing is read or changed when
            ' editing is denied.
            Dim allowed As Boolean = CheckEdit(ResourceStrings.GetString(4316), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(denied)
                Return
            End If

            ' The new instance is thrown away at once because BuildRecord's result replaces it.
            Dim order As New ge.OrderRecord()
            order = BuildRecord()

            ' Text is trimmed before comparing, so a whitespace-only value counts as empty.
            ' Suffix, Header and Footer are checked in that order.
            If CompareStrings(TrimText(order.Suffix), "", False) = 0 Then
                Dim missingCode As New TitleDragForm(ResourceStrings.GetString(28740), ResourceStrings.GetString(4188))
                ShowFormDialog(missingCode)
                Return
            End If

            If CompareStrings(TrimText(order.Header), "", False) = 0 Then
                Dim missingName As New TitleDragForm(ResourceStrings.GetString(28762), ResourceStrings.GetString(4188))
                ShowFormDialog(missingName)
                Return
            End If

            If CompareStrings(TrimText(order.Footer), "", False) = 0 Then
                Dim missingItem As New TitleDragForm(ResourceStrings.GetString(28782), ResourceStrings.GetString(4188))
                ShowFormDialog(missingItem)
                Return
            End If

            ' Offset and Scale must be strictly positive, so zero or a negative value is rejected.
            If order.Offset <= 0 Then
                Dim badQuantity As New TitleDragForm(ResourceStrings.GetString(71780), ResourceStrings.GetString(4188))
                ShowFormDialog(badQuantity)
                Return
            End If

            If order.Scale <= 0 Then
                Dim badCost As New TitleDragForm(ResourceStrings.GetString(71800), ResourceStrings.GetString(4188))
                ShowFormDialog(badCost)
                Return
            End If

            ' The trimmed Footer is looked up, and an empty Title on the returned record is taken
            ' to mean no match.
            If CompareStrings(CType(LookupItemIndex(TrimText(order.Footer)), Record).Title, "", False) = 0 Then
                Dim unknownItem As New TitleDragForm(ResourceStrings.GetString(28800), ResourceStrings.GetString(4188))
                ShowFormDialog(unknownItem)
                Return
            End If

            ' Worked example: Rate 2.5, Offset 4, Scale 1.5 and Weight 2 give Limit 10 and
            ' Threshold 12. These are the values ReadRecord later reads back from columns 13 and
            ' 14.
            order.Limit = order.Rate * order.Offset
            order.Threshold = order.Scale * order.Offset * order.Weight
            AddOrderRecord(order)
            RefreshConfig()

            ' When checkbox one is unchecked, the entry fields are cleared by applying an empty
            ' record. When it is checked, the values stay for the next entry.
            If Not IsCheckBoxChecked(GetCheckBoxOne(Me)) Then
                ApplyRecord(New ge.OrderRecord())
            End If

            ' The non-short-circuit And evaluates both tests. Text box four is refreshed only when
            ' checkbox two is unchecked and radio button one is checked.
            If Not IsCheckBoxChecked(GetCheckBoxTwo(Me)) And IsRadioChecked(GetRadioButtonOne(Me)) Then
                SetTextBoxText(GetTextBoxFour(Me), GetConfigValue())
            End If
        End Sub

        ''' <summary>
        ''' Refills the session text from GetSessionState and the date text from the date picker,
        ''' using the resource format string.
        ''' </summary>
        Private Sub HandleCommandSetup(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
            Dim allowed As Boolean = CheckEdit(ResourceStrings.GetString(4316), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(denied)
                Return
            End If

            SetTextBoxText(GetLineTextBox3(Me), GetSessionState())
            SetTextBoxText(GetLineTextBox4(Me), FormatValue(GetDatePickerValue(GetDateTimePicker1(Me)), ResourceStrings.GetString(50408)))
        End Sub

        ''' <summary>
        ''' Only an OK result rebuilds the grid columns and resets the entry. Any other result
        ''' leaves everything untouched.
        ''' </summary>
        Private Sub RunDialogFlow(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
            Dim allowed As Boolean = CheckEdit(ResourceStrings.GetString(4316), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(denied)
                Return
            End If

            Dim confirm As New ConfirmDialog(ResourceStrings.GetString(50682), ResourceStrings.GetString(12512))
            Dim confirmed As Boolean = ShowFormDialog(confirm) = DialogResult.OK
            If confirmed Then
                ConfigureGridColumns()
                ResetEntry()
            End If
        End Sub

        ''' <summary>
        ''' The confirmation text joins a prompt with the session text, and the session is looked up
        ''' only after the user confirms.
        ''' </summary>
        Private Sub ProcessSubmit(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
            Dim allowed As Boolean = CheckEdit(ResourceStrings.GetString(4316), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(denied)
                Return
            End If

            Dim confirm As New ConfirmDialog(CStr(ConcatTwo(ResourceStrings.GetString(71822), GetTextBoxText(GetLineTextBox3(Me)))), ResourceStrings.GetString(12512))
            Dim confirmed As Boolean = ShowFormDialog(confirm) = DialogResult.OK
            If Not confirmed Then Return

            Dim session As New SessionRecord()
            session = CType(CheckRecordFlagA(GetTextBoxText(GetLineTextBox3(Me))), SessionRecord)

            ' An empty Label means no session matched the text. A Title equal to resource string
            ' 71560 also blocks the action, with its own message.
            If CompareStrings(session.Label, "", False) = 0 Then
                Dim missingSession As New TitleDragForm(ResourceStrings.GetString(50556), ResourceStrings.GetString(4188))
                ShowFormDialog(missingSession)
                Return
            End If

            If CompareStrings(session.Title, ResourceStrings.GetString(71560), False) = 0 Then
                Dim closedSession As New TitleDragForm(ResourceStrings.GetString(71324), ResourceStrings.GetString(4188))
                ShowFormDialog(closedSession)
                Return
            End If

            ' Both calls run on the session text only after both checks pass. The form is then
            ' reset the same way HandleCommandSetup fills it, and the entry fields are cleared.
            IsFlagSetA(GetTextBoxText(GetLineTextBox3(Me)))
            IsRecordFlagB(GetTextBoxText(GetLineTextBox3(Me)))

            Dim done As New TitleDragForm(ResourceStrings.GetString(50616), ResourceStrings.GetString(4188))
            ShowFormDialog(done)

            ConfigureGridColumns()
            ResetEntry()
            SetTextBoxText(GetLineTextBox3(Me), GetSessionState())
            SetTextBoxText(GetLineTextBox4(Me), FormatValue(GetDatePickerValue(GetDateTimePicker1(Me)), ResourceStrings.GetString(50408)))
            ApplyRecord(New ge.OrderRecord())
        End Sub

        ''' <summary>
        ''' After confirmation, does everything RunDialogFlow does. It also refills the session and
        ''' date boxes, empties LineTextBox2, clears the entry and refreshes text box four without
        ''' any condition.
        ''' </summary>
        Private Sub HandleCancel(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
            Dim allowed As Boolean = CheckEdit(ResourceStrings.GetString(4316), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(denied)
                Return
            End If

            Dim confirm As New ConfirmDialog(ResourceStrings.GetString(50500), ResourceStrings.GetString(12512))
            Dim confirmed As Boolean = ShowFormDialog(confirm) = DialogResult.OK
            If confirmed Then
                ConfigureGridColumns()
                ResetEntry()
                SetTextBoxText(GetLineTextBox3(Me), GetSessionState())
                SetTextBoxText(GetLineTextBox4(Me), FormatValue(GetDatePickerValue(GetDateTimePicker1(Me)), ResourceStrings.GetString(50408)))
                SetTextBoxText(GetLineTextBox2(Me), "")
                ApplyRecord(New ge.OrderRecord())
                SetTextBoxText(GetTextBoxFour(Me), GetConfigValue())
            End If
        End Sub

        Private Sub ExportRecords(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
            Dim allowed As Boolean = CheckEdit(ResourceStrings.GetString(4316), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(denied)
                Return
            End If

            ' The last grid row is not treated as data, so a count of 1 or fewer means there is
            ' nothing to export. Both loops below stop at count minus 2 for the same reason.
            If GetGridRowCount(GetDataGridViewOne(Me)) <= 1 Then
                Dim emptyGrid As New TitleDragForm(ResourceStrings.GetString(71844), ResourceStrings.GetString(4188))
                ShowFormDialog(emptyGrid)
                Return
            End If

            Dim session As New SessionRecord()
            session = CType(CheckRecordFlagA(GetTextBoxText(GetLineTextBox3(Me))), SessionRecord)

            ' This is the same Title test as in ProcessSubmit but with a different message. Here
            ' an empty Label is not rejected.
            If CompareStrings(session.Title, ResourceStrings.GetString(71560), False) = 0 Then
                Dim closedSession As New TitleDragForm(ResourceStrings.GetString(71866), ResourceStrings.GetString(4188))
                ShowFormDialog(closedSession)
                Return
            End If

            Dim totalQuantity As Long = 0
            Dim amountSum As Double = 0
            Dim costSum As Double = 0

            For i As Integer = 0 To GetGridRowCount(GetDataGridViewOne(Me)) - 2
                Dim item As New ge.OrderRecord()
                item = ReadRecord(i)
                ' The running total is rounded and converted to Long after each add, because
                ' Offset is a Double.
                totalQuantity = CLng(RoundValue(totalQuantity + item.Offset))
                ' These sums use Offset times Rate and Offset times Scale per row, not the stored
                ' Limit and Threshold, so Weight is left out. Example: rows (Offset 2, Rate 3,
                ' Scale 1) and (Offset 4, Rate 1.5, Scale 0.5) give a total of 6, amountSum 12 and
                ' costSum 4.
                amountSum += item.Offset * item.Rate
                costSum += item.Offset * item.Scale
            Next

            Dim record As New SessionRecord()
            ' The picker is never shown. It only merges the date text from LineTextBox4 with the
            ' current hour, minute and second, joined by resource separator strings, into one
            ' parsed value.
            Dim picker As New DateTimePicker()
            Dim currentTime As Date = GetNow()
            SetPickerValue(picker, ParseDate(ConcatArray(New String() {CStr(GetTextBoxText(GetLineTextBox4(Me))), ResourceStrings.GetString(7978), currentTime.Hour.ToString(), ResourceStrings.GetString(50676), currentTime.Minute.ToString(), ResourceStrings.GetString(50676), currentTime.Second.ToString()})))

            ' The value is formatted with resource string 4084 and parsed back. The same
            ' expression stamps every line's LastUpdated, so the header and its lines share one
            ' timestamp.
            record.CreatedAt = ParseDate(FormatValue(GetDatePickerValue(picker), ResourceStrings.GetString(4084)))
            record.Label = GetTextBoxText(GetLineTextBox3(Me))
            record.Notes = GetComboText(GetComboBox1(Me))
            record.Owner = GetTextBoxText(GetLineTextBox2(Me))
            record.Comment = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
            ' The mapping is: Total holds the summed Offset, Average holds amountSum, and Rate
            ' holds costSum.
            record.Total = totalQuantity
            record.Average = amountSum
            record.Rate = costSum
            record.Title = ResourceStrings.GetString(64482)

            ' The result of IsRecordFlagC on the session text decides whether the header goes to
            ' IsRecordLocked or IsRecordHidden.
            If IsRecordFlagC(GetTextBoxText(GetLineTextBox3(Me))) Then
                IsRecordLocked(record)
            Else
                IsRecordHidden(record)
            End If

            ' This is the same call ProcessSubmit makes on the session text. Here it runs after
            ' the header is stored and before the lines.
            IsFlagSetA(GetTextBoxText(GetLineTextBox3(Me)))

            ' Each row is read again rather than reused from the first pass. Each line is stamped
            ' with the session text, the combo text and settings value gwf (the same value as the
            ' header's Comment), then passed to IsFlagSetB.
            For j As Integer = 0 To GetGridRowCount(GetDataGridViewOne(Me)) - 2
                Dim line As New ge.OrderRecord()
                line = ReadRecord(j)
                line.LastUpdated = ParseDate(FormatValue(GetDatePickerValue(picker), ResourceStrings.GetString(4084)))
                line.Title = GetTextBoxText(GetLineTextBox3(Me))
                line.Subtitle = GetComboText(GetComboBox1(Me))
                line.Summary = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
                IsFlagSetB(line)
            Next

            ' The grid is not cleared after export. Only focus is set and a completion dialog is
            ' shown.
            FocusControlBool(Me)

            Dim done As New TitleDragForm(ResourceStrings.GetString(20634), ResourceStrings.GetString(4188))
            ShowFormDialog(done)
        End Sub

        Private Function ReadRecord(rowIndex As Integer) As ge.OrderRecord
            Dim o As New ge.OrderRecord()
            o.Suffix = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 0)))
            o.Prefix = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 1)))
            o.Header = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 2)))
            o.Footer = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 3)))
            o.Tag = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 4)))
            o.Alias = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 5)))
            o.Message = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 6)))
            o.Comment = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 7)))
            o.Rate = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 8)))
            o.Scale = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 9)))
            o.Offset = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 10)))
            o.Description = ToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 11)))
            o.Weight = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 12)))
            o.Limit = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 13)))
            o.Threshold = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRow(GetGridRows(GetDataGridViewOne(Me)), rowIndex)), 14)))
            Return o
        End Function

    End Class

End Namespace

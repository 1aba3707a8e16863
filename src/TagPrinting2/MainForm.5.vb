' Event handlers for a form that collects entries into a grid and stores them under a Session
' keyed by the text of MyLineTextBox3. Every handler first calls CheckAlValues with agff(4340) and
' the gwk and gwi settings, and stops with a message when that returns False. The button handler
' builds a TimingState from CollectSettings, validates it, derives Limit and Threshold and appends
' it to the grid. BuildReportRows reads the grid back through CreateRecord, sums the rows into a
' Session header, writes the header and then each row stamped with one shared time. The other
' toolbar handlers reload MyLineTextBox3 and MyLineTextBox4 from LoadYtrValue and the date picker,
' and some of them rebuild the grid.
Imports AppCore
Imports Dialogs
Imports App.Dialogs2
Imports App.Entities
Imports Scheduling
Imports Sessions
Imports Localization

Namespace TagPrinting2
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' Each check below returns at its first failure, so the grid gets a row only after Suffix,
        ''' Header and Footer are non-blank, Offset passes its sign test and the Footer lookup has a
        ''' Title.
        ''' </summary>
        Private Sub HandleMouseAction(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CrystalButton1.MouseClick
            Dim allowed As Boolean = CheckAlValues(ResourceStrings.agff(4340), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
                ShowFormDialog(denied)
                Return
            End If

            Dim item As New TimingState
            item = CollectSettings()

            If CompareTexts(TrimText(item.Suffix), "", False) = 0 Then
                Dim msg As New TitleDragForm(ResourceStrings.agff(28740), ResourceStrings.agff(4188))
                ShowFormDialog(msg)
                Return
            End If

            If CompareTexts(TrimText(item.Header), "", False) = 0 Then
                Dim msg As New TitleDragForm(ResourceStrings.agff(28762), ResourceStrings.agff(4188))
                ShowFormDialog(msg)
                Return
            End If

            If CompareTexts(TrimText(item.Footer), "", False) = 0 Then
                Dim msg As New TitleDragForm(ResourceStrings.agff(28782), ResourceStrings.agff(4188))
                ShowFormDialog(msg)
                Return
            End If

            ' Only a negative Offset gets past this test. Any zero or positive value shows the
            ' agff(71268) message.
            If item.Offset >= 0 Then
                Dim msg As New TitleDragForm(ResourceStrings.agff(71268), ResourceStrings.agff(4188))
                ShowFormDialog(msg)
                Return
            End If

            ' The trimmed Footer is resolved through GetIndexValue and cast to Record, and an
            ' empty Title on that record stops the entry.
            If CompareTexts(DirectCast(GetIndexValue(TrimText(item.Footer)), Record).Title, "", False) = 0 Then
                Dim msg As New TitleDragForm(ResourceStrings.agff(28800), ResourceStrings.agff(4188))
                ShowFormDialog(msg)
                Return
            End If

            ' Both derived values carry Offset's sign. For example, Rate 2.5, Scale 3, Weight 2
            ' and Offset -4 give Limit -10 and Threshold 3 × -4 × 2 = -24.
            item.Limit = item.Rate * item.Offset
            item.Threshold = item.Scale * item.Offset * item.Weight
            AddRecordToGrid(item)
            ResetCbState()

            ' The input fields are cleared through ApplySettings(New TimingState) only when
            ' CheckBox1 is unchecked. When it is checked, the values stay for the next entry.
            If Not IsCheckBoxChecked(GetCheckBox1(Me)) Then
                ApplySettings(New TimingState)
            End If

            ' Uses the non-short-circuit And, so both controls are read. MyTextBox4 is refilled
            ' from GetCbValue only when CheckBox2 is unchecked and RadioButton1 is selected.
            If Not IsCheckBoxChecked(GetCheckBox2(Me)) And IsRadioChecked(GetRadioButton1(Me)) Then
                SetTextBoxText(GetMyTextBox4(Me), GetCbValue())
            End If
        End Sub

        Private Sub RefreshStatus(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton6.Click
            Dim allowed As Boolean = CheckAlValues(ResourceStrings.agff(4340), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
                ShowFormDialog(denied)
                Return
            End If

            ' Fills MyLineTextBox3 from LoadYtrValue and writes DateTimePicker1 into
            ' MyLineTextBox4 using format agff(50408). BuildReportRows later parses that date text
            ' back.
            SetTextBoxText(GetMyLineTextBox3(Me), LoadYtrValue())
            SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(GetDateTimePickerValue(GetDateTimePicker1(Me)), ResourceStrings.agff(50408)))
        End Sub

        Private Sub ConfirmAndSave(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton5.Click
            Dim allowed As Boolean = CheckAlValues(ResourceStrings.agff(4340), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
                ShowFormDialog(denied)
                Return
            End If

            ' Only an OK result rebuilds the columns and grid, and the text boxes are left as they
            ' are.
            Dim confirm As New ConfirmDialog(ResourceStrings.agff(50682), ResourceStrings.agff(12512))
            If ShowFormDialog(confirm) = DialogResult.OK Then
                ConfigureColumns()
                RefreshGrid()
            End If
        End Sub

        Private Sub HandleRecalculate(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click
            Dim allowed As Boolean = CheckAlValues(ResourceStrings.agff(4340), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
                ShowFormDialog(denied)
                Return
            End If

            ' The confirmation text is agff(71292) followed by the current MyLineTextBox3 value,
            ' so the user sees which key is affected.
            Dim confirm As New ConfirmDialog(DirectCast(ConcatTwo(ResourceStrings.agff(71292), GetTextBoxText(GetMyLineTextBox3(Me))), String), ResourceStrings.agff(12512))
            If ShowFormDialog(confirm) = DialogResult.OK Then
                Dim current As New Session
                current = DirectCast(GetGlYtnValue(GetTextBoxText(GetMyLineTextBox3(Me))), Session)

                ' Looks up the Session stored under MyLineTextBox3. An empty Prefix on it stops
                ' here, before IsGjYrpValid and IsGlYtqValid run.
                If CompareTexts(current.Prefix, "", False) = 0 Then
                    Dim msg As New TitleDragForm(ResourceStrings.agff(50556), ResourceStrings.agff(4188))
                    ShowFormDialog(msg)
                    Return
                End If

                ' A Caption equal to agff(71314) blocks this action. BuildReportRows applies the
                ' same test before saving.
                If CompareTexts(current.Caption, ResourceStrings.agff(71314), False) = 0 Then
                    Dim msg As New TitleDragForm(ResourceStrings.agff(71324), ResourceStrings.agff(4188))
                    ShowFormDialog(msg)
                    Return
                End If

                IsGjYrpValid(GetTextBoxText(GetMyLineTextBox3(Me)))
                IsGlYtqValid(GetTextBoxText(GetMyLineTextBox3(Me)))

                Dim done As New TitleDragForm(ResourceStrings.agff(50616), ResourceStrings.agff(4188))
                ShowFormDialog(done)

                ' After the two calls, the grid, both key text boxes and the input fields are
                ' rebuilt in the same order HandleDialogClose uses.
                ConfigureColumns()
                RefreshGrid()
                SetTextBoxText(GetMyLineTextBox3(Me), LoadYtrValue())
                SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(GetDateTimePickerValue(GetDateTimePicker1(Me)), ResourceStrings.agff(50408)))
                ApplySettings(New TimingState)
            End If
        End Sub

        Private Sub HandleDialogClose(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
            Dim allowed As Boolean = CheckAlValues(ResourceStrings.agff(4340), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
                ShowFormDialog(denied)
                Return
            End If

            ' On OK this resets everything HandleRecalculate resets. It also clears MyLineTextBox2
            ' and refills MyTextBox4 from GetCbValue.
            Dim confirm As New ConfirmDialog(ResourceStrings.agff(50500), ResourceStrings.agff(12512))
            If ShowFormDialog(confirm) = DialogResult.OK Then
                ConfigureColumns()
                RefreshGrid()
                SetTextBoxText(GetMyLineTextBox3(Me), LoadYtrValue())
                SetTextBoxText(GetMyLineTextBox4(Me), FormatValue(GetDateTimePickerValue(GetDateTimePicker1(Me)), ResourceStrings.agff(50408)))
                SetTextBoxText(GetMyLineTextBox2(Me), "")
                ApplySettings(New TimingState)
                SetTextBoxText(GetMyTextBox4(Me), GetCbValue())
            End If
        End Sub

        Private Sub BuildReportRows(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton4.Click
            Dim allowed As Boolean = CheckAlValues(ResourceStrings.agff(4340), DirectCast(Settings2.Slot09, bi.AppSettings).gwk, DirectCast(Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim denied As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
                ShowFormDialog(denied)
                Return
            End If

            ' Both loops below stop at count - 2 and skip the last grid row, so a count of one or
            ' less leaves nothing to save.
            If GetGridRowCount(GetDataGridView1(Me)) <= 1 Then
                Dim msg As New TitleDragForm(ResourceStrings.agff(71348), ResourceStrings.agff(4188))
                ShowFormDialog(msg)
                Return
            End If

            ' Same Caption test as in HandleRecalculate, with a different message. It is checked
            ' before any totals are computed or anything is written.
            Dim existing As New Session
            existing = DirectCast(GetGlYtnValue(GetTextBoxText(GetMyLineTextBox3(Me))), Session)
            If CompareTexts(existing.Caption, ResourceStrings.agff(71314), False) = 0 Then
                Dim msg As New TitleDragForm(ResourceStrings.agff(71370), ResourceStrings.agff(4188))
                ShowFormDialog(msg)
                Return
            End If

            ' Header totals, built from Offset: Weight is the sum of Offset, Scale is the sum of
            ' Offset × Rate and Offset is the sum of Offset × Scale.
            Dim totalWeight As Long = 0
            Dim totalScale As Double = 0
            Dim totalOffset As Double = 0

            For i As Integer = 0 To GetGridRowCount(GetDataGridView1(Me)) - 2
                Dim row As New TimingState
                row = CreateRecord(i)
                ' The running sum goes through RoundNumber and CLng on every pass, so Weight is
                ' built from rounded steps while the other two totals stay unrounded doubles.
                totalWeight = CLng(RoundNumber(totalWeight + row.Offset))
                ' Offset × Rate is the Limit that HandleMouseAction stored for each row. This
                ' total is therefore the sum of the rows' Limit column.
                totalScale += row.Offset * row.Rate
                totalOffset += row.Offset * row.Scale
            Next

            Dim header As New Session
            ' A throwaway picker holds one timestamp. It combines the date text in MyLineTextBox4
            ' with the current hour, minute and second, joined by the agff(7978) and agff(50676)
            ' separators.
            Dim picker As New DateTimePicker
            Dim currentTime As Date = GetNow()
            SetPickerValue(picker, ParseDate(DirectCast(GetTextBoxText(GetMyLineTextBox4(Me)), String) & ResourceStrings.agff(7978) & currentTime.Hour.ToString() & ResourceStrings.agff(50676) & currentTime.Minute.ToString() & ResourceStrings.agff(50676) & currentTime.Second.ToString()))

            ' The picker value is formatted with agff(4084) and parsed again. Header StartedAt and
            ' every detail LastUpdated therefore share exactly this value.
            header.StartedAt = ParseDate(FormatValue(GetDateTimePickerValue(picker), ResourceStrings.agff(4084)))
            header.Prefix = GetTextBoxText(GetMyLineTextBox3(Me))
            header.Suffix = GetComboText(GetMyComboBox1(Me))
            header.Description = GetTextBoxText(GetMyLineTextBox2(Me))
            ' Note here and each detail's Summary both take gwf from the same settings object.
            header.Note = DirectCast(Settings2.Slot09, bi.AppSettings).gwf
            header.Weight = totalWeight
            header.Scale = totalScale
            header.Offset = totalOffset
            ' The header gets Caption agff(68058). The blocking value checked earlier is
            ' agff(71314).
            header.Caption = ResourceStrings.agff(68058)

            ' IsGlYtmValid on the key text picks which of IsGlYtpValid or IsGlYtoValid receives
            ' the header.
            If IsGlYtmValid(GetTextBoxText(GetMyLineTextBox3(Me))) Then
                IsGlYtpValid(header)
            Else
                IsGlYtoValid(header)
            End If

            ' Called after the header is written and before any detail row is passed to
            ' IsGjYrnValid. Their return values are not used.
            IsGjYrpValid(GetTextBoxText(GetMyLineTextBox3(Me)))

            ' Each row is re-read from the grid rather than reused from the first loop. It is then
            ' stamped with the shared time, the key text and the combo text.
            For j As Integer = 0 To GetGridRowCount(GetDataGridView1(Me)) - 2
                Dim detail As New TimingState
                detail = CreateRecord(j)
                detail.LastUpdated = ParseDate(FormatValue(GetDateTimePickerValue(picker), ResourceStrings.agff(4084)))
                detail.Title = GetTextBoxText(GetMyLineTextBox3(Me))
                detail.Subtitle = GetComboText(GetMyComboBox1(Me))
                detail.Summary = DirectCast(Settings2.Slot09, bi.AppSettings).gwf
                IsGjYrnValid(detail)
            Next

            ' The saved message is shown after FocusControlBool.
            FocusControlBool(Me)
            Dim saved As New TitleDragForm(ResourceStrings.agff(20634), ResourceStrings.agff(4188))
            ShowFormDialog(saved)
        End Sub

        Private Function CreateRecord(ByVal rowIndex As Integer) As TimingState
            Dim item As New TimingState
            item.Suffix = ConvertToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 0)))
            item.Prefix = ConvertToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 1)))
            item.Header = ConvertToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 2)))
            item.Footer = ConvertToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 3)))
            item.Tag = ConvertToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 4)))
            item.Alias = ConvertToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 5)))
            item.Message = ConvertToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 6)))
            item.Comment = ConvertToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 7)))
            item.Rate = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 8)))
            item.Scale = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 9)))
            item.Offset = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 10)))
            item.Description = ConvertToStringValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 11)))
            item.Weight = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 12)))
            item.Limit = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 13)))
            item.Threshold = ToDoubleValue(GetCellValue(GetCellAt(GetRowCells(GetGridRowAt(GetGridRows(GetDataGridView1(Me)), rowIndex)), 14)))
            Return item
        End Function

    End Class
End Namespace

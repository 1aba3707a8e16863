Namespace App.Records2
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splitter1 is declared WithEvents, so a Handles clause that names it follows whichever
    ''' instance SetSplitter1 last assigned.
    ''' </summary>
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    ''' <summary>
    ''' ToolStripSeparator6 down to ToolStripSeparator1 are assigned only through SetSeparator6 to
    ''' SetSeparator1 below. Each of those setters casts its target to MainForm first.
    ''' </summary>
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' ToolStripButton1 to ToolStripButton6 are WithEvents fields. When SetButton1 to SetButton6
    ''' assign a new instance, any Handles-bound handler is detached from the old button and
    ''' attached to the new one.
    ''' </summary>
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' MyPanel2 is filled by SetPanel2. The field type is the custom HoverTrackingPanel, so
    ''' SetPanel2 throws InvalidCastException for a plain Panel.
    ''' </summary>
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel

    ''' <summary>
    ''' Runs the whole import on the UI thread. Nothing is shown or saved unless the access check
    ''' passes, a file is picked, the grid accepts it and the headers match. The header record is
    ''' written before any row.
    ''' </summary>
    Private Sub ExportData(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ' Slot09 is cast to bi.AppSettings twice in this line, and again for gwf below. If Slot09
        ' holds any other type, the cast throws before the check runs. CheckAccessRule converts
        ' all three arguments with CStr before passing them on.
        Dim allowed As Boolean = CheckAccessRule(Localization.ResourceStrings.agff(4412), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            ' The dialog only supplies a path. The file is read later, when IsDetValue passes
            ' GetSelectedFileName to BindFileToGrid.
            Dim dialog As New System.Windows.Forms.OpenFileDialog
            ' A FileDialog filter is a string of description|pattern pairs joined by bars. Which
            ' pair index 2 selects depends entirely on this resource string.
            SetFileFilter(dialog, Localization.ResourceStrings.agff(25360))
            ' OpenFileDialog.FilterIndex counts from 1, so this preselects the second entry of the
            ' filter string.
            SetFilterIndex(dialog, 2)
            ' Restores the process's current directory after the dialog closes, so later relative
            ' paths are not moved to the picked folder.
            SetRestoreDirectory(dialog, True)
            ' ShowCommonDialog casts to CommonDialog and shows the dialog modally. Any result
            ' other than DialogResult.OK leaves this branch with nothing done.
            Dim confirmed As Boolean = ShowCommonDialog(dialog) = System.Windows.Forms.DialogResult.OK
            If confirmed Then
                ' When the file is not accepted, the method ends with no message.
                Dim fileAccepted As Boolean = IsDetValue(GetDataGridView3(Me), GetSelectedFileName(dialog))
                ' From here on, every read goes to DataGridView3. CheckSettings and both row
                ' passes see the grid exactly as BindFileToGrid left it when it returned True.
                If fileAccepted Then
                    ' The headers are checked only after the file is bound, so the check applies
                    ' to the columns this file produced. False leads to the failure dialog in the
                    ' Else branch below.
                    Dim columnsValid As Boolean = CheckSettings()
                    If columnsValid Then
                        ' The progress panel is set up and shown before the totals pass, so it is
                        ' visible through both passes over the grid.
                        ApplyLongSetting(GetMyProgress1(Me), 1L)
                        ' ApplyStringSetting calls SetMessageTitle on the panel. The earlier
                        ' ApplyLongSetting call passed 1 to SetTickCount.
                        ApplyStringSetting(GetMyProgress1(Me), Localization.ResourceStrings.agff(50842))
                        ' UpdateLayout runs after the title is set and before the panel becomes
                        ' visible, so the first paint uses the new title.
                        InvokeReportMethod(GetMyProgress1(Me))
                        SetControlVisible(GetMyProgress1(Me), True)
                        ' importedCount grows only when a row's insert returns True. A file whose
                        ' rows all have empty titles therefore reports 0.
                        Dim importedCount As Long = 0
                        Dim totals As New App.Timestamps.TimeStamps
                        ' This is a complete first pass over the grid before anything is written.
                        ' Every numeric cell is parsed here and again in the save loop, so the
                        ' grid must not change between the two passes.
                        totals = ComputeTotals()
                        ' session is the single header record. It goes either to
                        ' QueryHelper.UpdateRecord or to QueryHelper.InsertRecord, never to both.
                        Dim session As New App.Timing2.SessionInfo
                        ' The picker is never added to the form and serves only as a Date holder.
                        ' Its Value setter throws ArgumentOutOfRangeException for dates outside
                        ' its MinDate to MaxDate range.
                        Dim picker As New System.Windows.Forms.DateTimePicker
                        ' Text box 3 must be filled before it is read below. The same value
                        ' becomes the header label, each record's Prefix, and the argument to
                        ' IsFieldKeySet and IsRecordFlagSet.
                        SetTextBoxText(GetMyLineTextBox3(Me), GetDataContext())
                        ' The date comes from text box 4 and the time of day from the clock. The
                        ' parts are joined with separators from resources and parsed back into the
                        ' picker.
                        Dim currentTime As Date = GetCurrentTime()
                        ' The hour, minute and second are written without zero padding. At 9:05:07
                        ' the parts are "9", "5" and "7". CDate reads the joined text with the
                        ' current culture. If the text is not a valid date, CDate throws
                        ' InvalidCastException, and this method does not catch it.
                        SetPickerValue(picker, ParseDate(ConcatStringArray(New String() {CStr(GetTextBoxText(GetMyLineTextBox4(Me))), Localization.ResourceStrings.agff(7978), currentTime.Hour.ToString(), Localization.ResourceStrings.agff(50676), currentTime.Minute.ToString(), Localization.ResourceStrings.agff(50676), currentTime.Second.ToString()})))
                        ' The value is formatted with agff(4084) and parsed again. The header
                        ' Timestamp and every record's CurrentTime come from the same picker, so
                        ' they match.
                        session.Timestamp = ParseDate(FormatValue(GetDatePickerValue(picker), Localization.ResourceStrings.agff(4084)))
                        ' Label is read back from text box 3, which still holds the code that
                        ' GetDataContext produced a few lines above.
                        session.Label = GetTextBoxText(GetMyLineTextBox3(Me))
                        ' Note takes text box 2 exactly as typed, without trimming or checking.
                        session.Note = GetTextBoxText(GetMyLineTextBox2(Me))
                        ' Description here and Marker on each record both take gwf. Title here and
                        ' DisplayText on each record both take agff(46490). Keep these pairs in
                        ' step.
                        session.Description = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
                        ' The totals map across names: Offset feeds Rate, Scale feeds Amount and
                        ' Weight feeds Total. For example, two rows with Scale 3 and 4 give Amount
                        ' 7. Keep these in step with the sums in ComputeTotals.
                        session.Rate = totals.Offset
                        session.Amount = totals.Scale
                        session.Total = totals.Weight
                        session.Title = Localization.ResourceStrings.agff(46490)
                        ' The header goes to exactly one of the two calls below, chosen by the
                        ' label in text box 3.
                        Dim hasKey As Boolean = IsFieldKeySet(GetTextBoxText(GetMyLineTextBox3(Me)))
                        ' Neither the update result nor the insert result is checked, so a header
                        ' write that returns False does not stop the row loop.
                        If hasKey Then
                            ' IsFieldNameSet passes the session to QueryHelper.UpdateRecord. This
                            ' is chosen when HasRecord found the label.
                            IsFieldNameSet(session)
                        Else
                            ' IsFieldMarked passes the session to QueryHelper.InsertRecord. This
                            ' is chosen when HasRecord returned False.
                            IsFieldMarked(session)
                        End If
                        ' Called once with the label, after the header and before any row is
                        ' saved.
                        IsRecordFlagSet(GetTextBoxText(GetMyLineTextBox3(Me)))
                        ' The last grid row is never read. With 5 rows the loop covers indexes 0
                        ' to 3. With 0 or 1 rows, lastRow is -2 or -1 and the loop body never
                        ' runs.
                        Dim lastRow As Integer = GetGridRowCount(GetDataGridView3(Me)) - 2
                        ' The IsRecordFlagSet call just above passes the label to
                        ' OleDbHelper.DeleteRecord, and its result is not checked. The loop then
                        ' sends records that carry the same label as Prefix to
                        ' OleDbHelper.InsertRecord, so that delete always comes before these
                        ' inserts.
                        For rowIndex As Integer = 0 To lastRow
                            ' Called on every row so the window can process events while this long
                            ' loop holds the UI thread.
                            ProcessPendingEvents()
                            ' LoadRecord catches its own errors. A row whose cell read throws
                            ' yields a partly filled record instead of ending the loop. If cell 5
                            ' throws, Title through Note are set and the fields after it keep
                            ' their initial values.
                            Dim record As New App.Timestamps.TimeStamps
                            record = LoadRecord(rowIndex)
                            ' Rows with an empty title are neither saved nor counted. They are
                            ' still included in the header totals from ComputeTotals.
                            Dim hasTitle As Boolean = CompareStrings(record.Title, "", False) <> 0
                            ' CompareStrings uses a binary, case-sensitive comparison. VB treats a
                            ' Nothing title as an empty string here, so a Nothing title is skipped
                            ' as well. A title of a single space counts as non-empty and is saved.
                            If hasTitle Then
                                ' The picker does not change inside the loop, so every saved row
                                ' gets the same CurrentTime, and it equals session.Timestamp.
                                record.CurrentTime = ParseDate(FormatValue(GetDatePickerValue(picker), Localization.ResourceStrings.agff(4084)))
                                ' Prefix repeats the header label on every row, which ties the
                                ' rows to the header written above.
                                record.Prefix = GetTextBoxText(GetMyLineTextBox3(Me))
                                record.Marker = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
                                record.DisplayText = Localization.ResourceStrings.agff(46490)
                                ' The status line is the resource prefix followed directly by the
                                ' title, with no separator added. Title "A12" shows as the prefix
                                ' text immediately followed by "A12".
                                ApplyTextSetting(GetMyProgress1(Me), ConcatTwoStrings(Localization.ResourceStrings.agff(50862), record.Title))
                                ' A row whose save returns False is not retried and does not stop
                                ' the loop. It is just left out of importedCount.
                                Dim saved As Boolean = IsRecordMarked(record)
                                ' IsRecordMarked passes the whole record to
                                ' OleDbHelper.InsertRecord and turns its Boolean into the count.
                                If saved Then
                                    importedCount += 1
                                End If
                            End If
                        Next
                        ' The panel is hidden after the last row and before the summary dialog, so
                        ' the two are never on screen together.
                        SetControlVisible(GetMyProgress1(Me), False)
                        ' Focus goes back to the form itself, not to the grid or a text box.
                        FocusControl2(Me)
                        ' The reported count is the number of rows saved, which can be lower than
                        ' the number of grid rows read.
                        Dim doneForm As New Global.Dialogs.TitleDragForm(CStr(ConcatThreeStrings(Localization.ResourceStrings.agff(25446), importedCount.ToString(), Localization.ResourceStrings.agff(25460))), Localization.ResourceStrings.agff(4188))
                        ' A form shown with ShowDialog is not disposed when it closes, so the
                        ' Dispose on the next line is what frees it.
                        ShowFormDialog(doneForm)
                        doneForm.Dispose()
                    Else
                        ' This runs when the file was bound but its headers failed CheckSettings.
                        ' All three dialogs in this method share agff(4188) as their second
                        ' argument.
                        Dim failedForm As New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25474), Localization.ResourceStrings.agff(4188))
                        ShowFormDialog(failedForm)
                        failedForm.Dispose()
                    End If
                End If
            End If
        Else
            ' Shown only when the access check fails. A cancelled dialog or a rejected file shows
            ' nothing.
            Dim deniedForm As New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
            ' The denied dialog is shown modally and then disposed, the same pattern as the other
            ' two dialogs.
            ShowFormDialog(deniedForm)
            deniedForm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Sums Ratio, Offset, Scale and Weight over the same rows the save loop reads (0 to count -
    ''' 2), whether or not the title is empty. For example, rows with Offset 10 and 15 give Offset
    ''' 25. An empty grid returns a new TimeStamps with nothing added.
    ''' </summary>
    Private Function ComputeTotals() As App.Timestamps.TimeStamps
        ' The sums accumulate on a fresh TimeStamps, so values from earlier calls never carry
        ' over.
        Dim total As New App.Timestamps.TimeStamps
        ' This bound matches the save loop in ExportData. If you change one without the other, the
        ' header totals cover different rows than the ones saved.
        Dim lastRow As Integer = GetGridRowCount(GetDataGridView3(Me)) - 2
        For rowIndex As Integer = 0 To lastRow
            Dim record As New App.Timestamps.TimeStamps
            record = LoadRecord(rowIndex)
            ' Each addend is a Double from Val through LoadRecord. A cell holding "12abc" adds 12,
            ' "abc" adds 0, and "1,5" adds 1, because Val stops at the comma whatever the culture.
            total.Ratio += record.Ratio
            total.Offset += record.Offset
            total.Scale += record.Scale
            total.Weight += record.Weight
        Next
        Return total
    End Function

    ''' <summary>
    ''' Returns True only when column headers 0 to 13 equal the fourteen resource strings in this
    ''' exact order. The positions must match the cell indexes read in LoadRecord. Columns after 13
    ''' are not checked.
    ''' </summary>
    Private Function CheckSettings() As Boolean
        ' valid starts False and only the innermost branch sets it True, so any path that is not
        ' handled also returns False.
        Dim valid As Boolean = False
        ' With fewer than 14 columns, reading a missing header throws. The error is recorded and
        ' the result is False, the same as a mismatch.
        Try
            Dim lastColumn As Long = GetColumnCount(GetDataGridView3(Me)) - 1
            ' Each header is reached fresh through the grid, then Columns, then the indexed
            ' column. The comparison is binary, so "Name" and "name" do not match.
            Dim column0Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 0)), Localization.ResourceStrings.agff(28274), False) = 0
            ' The checks are nested, so the first mismatch skips every later column without
            ' reading it.
            If column0Matches Then
                Dim column1Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 1)), Localization.ResourceStrings.agff(28262), False) = 0
                If column1Matches Then
                    Dim column2Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 2)), Localization.ResourceStrings.agff(49298), False) = 0
                    If column2Matches Then
                        Dim column3Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 3)), Localization.ResourceStrings.agff(50432), False) = 0
                        If column3Matches Then
                            Dim column4Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 4)), Localization.ResourceStrings.agff(28232), False) = 0
                            If column4Matches Then
                                Dim column5Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 5)), Localization.ResourceStrings.agff(28224), False) = 0
                                If column5Matches Then
                                    Dim column6Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 6)), Localization.ResourceStrings.agff(28208), False) = 0
                                    If column6Matches Then
                                        Dim column7Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 7)), Localization.ResourceStrings.agff(28200), False) = 0
                                        If column7Matches Then
                                            Dim column8Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 8)), Localization.ResourceStrings.agff(28118), False) = 0
                                            If column8Matches Then
                                                Dim column9Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 9)), Localization.ResourceStrings.agff(50440), False) = 0
                                                If column9Matches Then
                                                    Dim column10Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 10)), Localization.ResourceStrings.agff(50450), False) = 0
                                                    If column10Matches Then
                                                        Dim column11Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 11)), Localization.ResourceStrings.agff(50460), False) = 0
                                                        If column11Matches Then
                                                            Dim column12Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 12)), Localization.ResourceStrings.agff(28216), False) = 0
                                                            If column12Matches Then
                                                                Dim column13Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 13)), Localization.ResourceStrings.agff(24268), False) = 0
                                                                If column13Matches Then
                                                                    ' This is the only place valid becomes True, and it
                                                                    ' is reached only after all fourteen headers have
                                                                    ' matched in order.
                                                                    valid = True
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            RecordProjectError(ex)
            valid = False
            ClearProjectErrorState()
        End Try
        Return valid
    End Function

    ''' <summary>
    ''' Reads one grid row into a TimeStamps. Cells 8 to 11 go through ParseNumber and all other
    ''' cells are read as strings.
    ''' </summary>
    Private Function LoadRecord(ByVal rowIndex As Integer) As App.Timestamps.TimeStamps
        ' result takes item on both the normal and the exception path, so the function never
        ' returns Nothing.
        Dim result As App.Timestamps.TimeStamps
        Dim item As New App.Timestamps.TimeStamps
        ' A throw at any cell skips the remaining cells. Fields assigned before that cell keep
        ' their values.
        Try
            ' CStr turns a numeric cell into its string form. A DBNull cell makes CStr throw
            ' InvalidCastException, which the Catch below absorbs.
            item.Title = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 0)))
            item.Caption = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 1)))
            item.Header = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 2)))
            item.Footer = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 3)))
            item.Note = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 4)))
            item.Tag = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 5)))
            item.Comment = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 6)))
            item.Description = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 7)))
            ' These four numeric cells feed the totals in ComputeTotals.
            item.Ratio = ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 8))))
            ' GetObjectCopy passes the cell value through RuntimeHelpers.GetObjectValue, which
            ' copies a boxed value type and returns references unchanged. Val then reads only the
            ' leading numeric part, with a period as the decimal sign.
            item.Offset = ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 9))))
            item.Scale = ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 10))))
            item.Weight = ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 11))))
            ' Cells 12 and 13 are read as strings again. Cell 13 is the last column that
            ' CheckSettings verifies.
            item.Source = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 12)))
            item.Summary = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 13)))
            result = item
        Catch ex As Exception
            RecordProjectError(ex)
            ' The caller gets whatever was read before the failure. A failed read looks the same
            ' as a row with those cells blank, and ComputeTotals still adds its numbers.
            result = item
            ClearProjectErrorState()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' FormClosing fires before the close happens and can still be cancelled by another handler.
    ''' InvoiceBound is cleared regardless.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' AppContext.Current is cast to d.AppContext.HostForm, and its BSForm is cast to
        ' App.Forms4.MainForm, a type separate from this class. If Current is any other type, the
        ' cast throws InvalidCastException inside the closing event.
        CType(GetBindingSource(GetSharedConstant()), App.Forms4.MainForm).InvoiceBound = False
    End Sub

    ''' <summary>
    ''' InitializeAppState is shared, so it can be called before any MainForm exists.
    ''' </summary>
    Friend Shared Sub InitializeAppState()
        AppHost2.StartupHelper.aghp()
    End Sub

    ''' <summary>
    ''' The shared helpers below cast target and value with CType. A value of another type throws
    ''' InvalidCastException, and a Nothing target throws NullReferenceException.
    ''' </summary>
    Friend Shared Sub BindLoadEvent(ByVal target As Object, ByVal handler As Object)
        AddHandler CType(target, System.Windows.Forms.Form).Load, CType(handler, System.EventHandler)
    End Sub

    Friend Shared Sub BindFormClosingEvent(ByVal target As Object, ByVal handler As Object)
        ' HandleFormClosing has the FormClosingEventHandler signature, so it can be attached
        ' through this helper, since it has no Handles clause of its own.
        AddHandler CType(target, System.Windows.Forms.Form).FormClosing, CType(handler, System.Windows.Forms.FormClosingEventHandler)
    End Sub

    ''' <summary>
    ''' AlwaysTrue and AlwaysFalse are constant results that take no arguments.
    ''' </summary>
    Friend Shared Function AlwaysTrue() As Boolean
        Return True
    End Function

    Friend Shared Function AlwaysFalse() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Throws InvalidCastException when target does not implement IDisposable.
    ''' </summary>
    Friend Shared Sub DisposeObject(ByVal target As Object)
        CType(target, System.IDisposable).Dispose()
    End Sub

    Friend Shared Sub DisposeForm(ByVal target As Object, ByVal disposing As Boolean)
        ' The protected Dispose(Boolean) overload is reachable here because this shared method
        ' belongs to the class itself.
        CType(target, MainForm).Dispose(disposing)
    End Sub

    Friend Shared Function GetTypeHandle(ByVal token As Integer) As System.RuntimeTypeHandle
        Return hq.TokenResolver.aghs(token)
    End Function

    Friend Shared Function ResolveType(ByVal handle As System.RuntimeTypeHandle) As System.Type
        ' This call pairs with GetTypeHandle: a token there gives a handle, and the handle here
        ' gives a Type.
        Return System.Type.GetTypeFromHandle(handle)
    End Function

    Friend Shared Sub SetSplitter1(ByVal target As Object, ByVal value As Object)
        ' The assignment goes through the WithEvents property, so handlers bound by Handles move
        ' to the new splitter.
        CType(target, MainForm).Splitter1 = CType(value, System.Windows.Forms.Splitter)
    End Sub

    ''' <summary>
    ''' This setter passes the worker to SetWorker2, and SetBackgroundWorker2 passes it to
    ''' SetWorker.
    ''' </summary>
    Friend Shared Sub SetBackgroundWorker1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).SetWorker2(CType(value, System.ComponentModel.BackgroundWorker))
    End Sub

    Friend Shared Sub SetSeparator6(ByVal target As Object, ByVal value As Object)
        ' Each setter casts both arguments. A wrong target throws before the field changes, so the
        ' form is left as it was.
        CType(target, MainForm).ToolStripSeparator6 = CType(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetSeparator5(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripSeparator5 = CType(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetSeparator4(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripSeparator4 = CType(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetSeparator3(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripSeparator3 = CType(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetSeparator2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripSeparator2 = CType(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetSeparator1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripSeparator1 = CType(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetToolStrip1(ByVal target As Object, ByVal value As Object)
        ' ToolStrip1 is assigned like the other toolbar fields and throws InvalidCastException for
        ' a non-ToolStrip value.
        CType(target, MainForm).ToolStrip1 = CType(value, System.Windows.Forms.ToolStrip)
    End Sub

    Friend Shared Sub SetButton1(ByVal target As Object, ByVal value As Object)
        ' Because ToolStripButton1 is WithEvents, assigning it here re-targets any Handles clause
        ' that names it.
        CType(target, MainForm).ToolStripButton1 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetButton2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripButton2 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetButton3(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripButton3 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetButton4(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripButton4 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetButton5(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripButton5 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetButton6(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripButton6 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetButton7(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripButton7 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetSeparator7(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripSeparator7 = CType(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetButton8(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripButton8 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetSeparator8(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).ToolStripSeparator8 = CType(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetButton9(ByVal target As Object, ByVal value As Object)
        ' ExportData is bound to ToolStripButton9.Click by Handles. Assigning a new button here
        ' moves that binding to the new instance.
        CType(target, MainForm).ToolStripButton9 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetBackgroundWorker2(ByVal target As Object, ByVal value As Object)
        ' This is the only path that sets BackgroundWorker2. InvokeFormMethod reads that same
        ' field back.
        CType(target, MainForm).SetWorker(CType(value, System.ComponentModel.BackgroundWorker))
    End Sub

    Friend Shared Sub SetPanel2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MyPanel2 = CType(value, FormControls.HoverTrackingPanel)
    End Sub

    Friend Shared Sub SetDataGridView3(ByVal target As Object, ByVal value As Object)
        ' DataGridView3 is the grid that ExportData, ComputeTotals, CheckSettings and LoadRecord
        ' read. Replacing it changes their source.
        CType(target, MainForm).DataGridView3 = CType(value, System.Windows.Forms.DataGridView)
    End Sub

    Friend Shared Sub SetProgress1(ByVal target As Object, ByVal value As Object)
        ' MyProgress1 is the panel ExportData configures, shows and hides around the import loop.
        CType(target, MainForm).MyProgress1 = CType(value, ProgressUI.ProgressPanel)
    End Sub

    Friend Shared Sub SetDataGridView1(ByVal target As Object, ByVal value As Object)
        ' DataGridView1 is the grid that ResetEntries, AddEntry and the delete menu edit, separate
        ' from DataGridView3.
        CType(target, MainForm).DataGridView1 = CType(value, System.Windows.Forms.DataGridView)
    End Sub

    Friend Shared Function GetDataGridView1(ByVal target As Object) As System.Windows.Forms.DataGridView
        ' These getters cast target to MainForm and return the field as it is, which may be
        ' Nothing if it was never assigned.
        Return CType(target, MainForm).DataGridView1
    End Function

    Friend Shared Function GetDataGridView3(ByVal target As Object) As System.Windows.Forms.DataGridView
        Return CType(target, MainForm).DataGridView3
    End Function

    Friend Shared Function GetMyLineTextBox2(ByVal target As Object) As TextControls.UnderlinedTextBox
        Return CType(target, MainForm).MyLineTextBox2
    End Function

    Friend Shared Function GetMyLineTextBox3(ByVal target As Object) As TextControls.UnderlinedTextBox
        Return CType(target, MainForm).MyLineTextBox3
    End Function

    Friend Shared Function GetMyLineTextBox4(ByVal target As Object) As TextControls.UnderlinedTextBox
        Return CType(target, MainForm).MyLineTextBox4
    End Function

    Friend Shared Function GetDateTimePicker1(ByVal target As Object) As System.Windows.Forms.DateTimePicker
        Return CType(target, MainForm).DateTimePicker1
    End Function

    Friend Shared Function GetMyProgress1(ByVal target As Object) As ProgressUI.ProgressPanel
        Return CType(target, MainForm).MyProgress1
    End Function

    Friend Shared Function GetContextMenuStrip1(ByVal target As Object) As System.Windows.Forms.ContextMenuStrip
        Return CType(target, MainForm).ContextMenuStrip1
    End Function

    Friend Shared Function InvokeFormMethod(ByVal target As Object) As System.ComponentModel.BackgroundWorker
        ' InvokeFormMethod returns the BackgroundWorker2 field. It starts nothing and calls
        ' nothing.
        Return CType(target, MainForm).BackgroundWorker2
    End Function

    Private Sub SetWorker(ByVal value As System.ComponentModel.BackgroundWorker)
        ' SetWorker writes BackgroundWorker2. It is reached from SetBackgroundWorker2.
        BackgroundWorker2 = value
    End Sub

    Private Sub SetWorker2(ByVal value As System.ComponentModel.BackgroundWorker)
        ' SetWorker2 writes BackgroundWorker1. It is reached from SetBackgroundWorker1, so the
        ' numbers cross between setter and field.
        BackgroundWorker1 = value
    End Sub

    ''' <summary>
    ''' The toolbar and menu art is missing, so each icon is a blank placeholder.
    ''' </summary>
    Friend Shared Function GetIconSetPrimary() As System.Drawing.Image
        ' Callers receive Nothing, so any Image property set from these getters shows no image.
        Return Nothing
    End Function

    Friend Shared Function GetIconSetSecondary() As System.Drawing.Image
        Return Nothing
    End Function

    Friend Shared Function GetIconSetTertiary() As System.Drawing.Image
        Return Nothing
    End Function

    Friend Shared Function GetIconSetQuaternary() As System.Drawing.Image
        Return Nothing
    End Function

    Friend Shared Function GetIconSetQuinary() As System.Drawing.Image
        Return Nothing
    End Function

    Friend Shared Function GetIconSetSenary() As System.Drawing.Image
        Return Nothing
    End Function

    Friend Shared Function GetIconSetSeptenary() As System.Drawing.Image
        Return Nothing
    End Function

    Friend Shared Function GetIconSetOctonary() As System.Drawing.Image
        Return Nothing
    End Function

    Friend Shared Function GetIconSetNonary() As System.Drawing.Image
        Return Nothing
    End Function

    Friend Shared Sub SetThemeBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        ' The names of these StyledButton setters do not follow the properties they write:
        ' BackColor goes to BaseColor, Index to CoverAlpha, Count to DownAlpha, Offset to
        ' EnterAlpha and BorderColor to FocusTextColor.
        CType(target, Handlers.StyledButton).BaseColor = value
    End Sub

    Friend Shared Sub SetThemeLabel(ByVal target As Object, ByVal value As String)
        CType(target, Handlers.StyledButton).ButtonText = value
    End Sub

    Friend Shared Sub SetThemeIndex(ByVal target As Object, ByVal value As Integer)
        CType(target, Handlers.StyledButton).CoverAlpha = value
    End Sub

    Friend Shared Sub SetThemeCount(ByVal target As Object, ByVal value As Integer)
        CType(target, Handlers.StyledButton).DownAlpha = value
    End Sub

    Friend Shared Sub SetThemeOffset(ByVal target As Object, ByVal value As Integer)
        CType(target, Handlers.StyledButton).EnterAlpha = value
    End Sub

    Friend Shared Sub SetThemeBorderColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        CType(target, Handlers.StyledButton).FocusTextColor = value
    End Sub

    Friend Shared Sub SetConfigValue(ByVal target As Object, ByVal value As String)
        ' SetConfigValue writes HintText, SetConfigEnabled writes ShowHint and SetConfigVisible
        ' writes ShowContextMenu on CustomTextBox.
        CType(target, InputControls.CustomTextBox).HintText = value
    End Sub

    Friend Shared Sub SetConfigEnabled(ByVal target As Object, ByVal value As Boolean)
        CType(target, InputControls.CustomTextBox).ShowHint = value
    End Sub

    Friend Shared Sub SetConfigVisible(ByVal target As Object, ByVal value As Boolean)
        CType(target, InputControls.CustomTextBox).ShowContextMenu = value
    End Sub

    Friend Shared Sub ApplyFloatSetting(ByVal target As Object, ByVal value As Single)
        ' These forward to ProgressPanel methods. ExportData uses SetTickCount, SetMessageTitle,
        ' SetStatusText and UpdateLayout from this group.
        CType(target, ProgressUI.ProgressPanel).SetPercentage(value)
    End Sub

    Friend Shared Sub ApplyBoolSetting(ByVal target As Object, ByVal value As Boolean)
        CType(target, ProgressUI.ProgressPanel).SetShowPercentage(value)
    End Sub

    Friend Shared Sub ApplyLongSetting(ByVal target As Object, ByVal value As Long)
        CType(target, ProgressUI.ProgressPanel).SetTickCount(value)
    End Sub

    Friend Shared Sub ApplyStringSetting(ByVal target As Object, ByVal value As String)
        CType(target, ProgressUI.ProgressPanel).SetMessageTitle(value)
    End Sub

    Friend Shared Sub ApplyTextSetting(ByVal target As Object, ByVal value As String)
        CType(target, ProgressUI.ProgressPanel).SetStatusText(value)
    End Sub

    Friend Shared Sub InvokeReportMethod(ByVal target As Object)
        CType(target, ProgressUI.ProgressPanel).UpdateLayout()
    End Sub

    Friend Shared Function CheckAccessRule(ByVal code As Object, ByVal rights As Object, ByVal role As Object) As Boolean
        ' CStr on each argument means a non-string argument is converted first, and one that
        ' cannot convert throws InvalidCastException before the check.
        Return al.AccessChecker.edk(CStr(code), CStr(rights), CStr(role))
    End Function

    Friend Shared Function GetSharedConstant() As Object
        ' AppContext.Current is read on every call and never cached here.
        Return d.AppContext.Current
    End Function

    Friend Shared Function GetBindingSource(ByVal target As Object) As App.Forms4.MainForm
        Return CType(target, d.AppContext.HostForm).BSForm
    End Function

    Friend Shared Function GetDataContext() As String
        ' ExportData writes this generated code into text box 3. It becomes the header label and
        ' every row's Prefix.
        Return DataAccess6.QueryHelper.GenerateUniqueCode()
    End Function

    Friend Shared Function IsFieldKeySet(ByVal label As Object) As Boolean
        ' These QueryHelper wrappers go by other names: IsFieldKeySet calls HasRecord,
        ' IsFieldMarked InsertRecord, IsFieldNameSet UpdateRecord and IsFieldFlagSet
        ' ExecuteDelete.
        Return DataAccess6.QueryHelper.HasRecord(label)
    End Function

    Friend Shared Function ReadFieldValue(ByVal label As Object) As App.Timing2.SessionInfo
        Return DataAccess6.QueryHelper.ReadRecord(label)
    End Function

    Friend Shared Function IsFieldMarked(ByVal session As Object) As Boolean
        Return DataAccess6.QueryHelper.InsertRecord(session)
    End Function

    Friend Shared Function IsFieldNameSet(ByVal session As Object) As Boolean
        Return DataAccess6.QueryHelper.UpdateRecord(session)
    End Function

    Friend Shared Function IsFieldFlagSet(ByVal label As Object) As Boolean
        Return DataAccess6.QueryHelper.ExecuteDelete(label)
    End Function

    Friend Shared Function ReadRecordValue(ByVal label As Object) As System.Data.DataTable
        Return DataAccess5.OleDbHelper.LoadTable(label)
    End Function

    Friend Shared Function IsRecordMarked(ByVal record As Object) As Boolean
        ' IsRecordMarked calls OleDbHelper.InsertRecord and IsRecordFlagSet calls DeleteRecord.
        ' ExportData calls the delete once before the inserts.
        Return DataAccess5.OleDbHelper.InsertRecord(record)
    End Function

    Friend Shared Function IsRecordFlagSet(ByVal label As Object) As Boolean
        Return DataAccess5.OleDbHelper.DeleteRecord(label)
    End Function

    Friend Shared Function CreateState() As System.Data.DataTable
        Return Global.Data.Access.DatabaseHelper.LoadDefaultTable()
    End Function

    Friend Shared Function GetStateValue(ByVal record As Object) As dd.AppState
        Return Global.Data.Access.DatabaseHelper.FetchOrderLineRecord(record)
    End Function

    Friend Shared Function IsStateReady(ByVal state As Object) As Boolean
        ' IsStateReady calls InsertAmountCommand and IsStateActive calls InsertRecordCommand, both
        ' on DatabaseHelper.
        Return Global.Data.Access.DatabaseHelper.InsertAmountCommand(state)
    End Function

    Friend Shared Function IsStateActive(ByVal state As Object) As Boolean
        Return Global.Data.Access.DatabaseHelper.InsertRecordCommand(state)
    End Function

    Friend Shared Function GetDataValue(ByVal record As Object) As Startup.StartupState
        Return Global.Data.OleDbDataAccess.ReadNcRecord(record)
    End Function

    Friend Shared Function GetDataRecord(ByVal record As Object) As Startup.StartupState
        Return Global.Data.OleDbDataAccess.ReadRecordDetail(record)
    End Function

    Friend Shared Function ResolveIndex(ByVal key As Object) As App.Entities.Record
        Return DataAccess2.DataAccessHelper.ReadRecord(key)
    End Function

    Friend Shared Function GetDevValue(ByVal target As Object) As System.Data.DataTable
        Return DataExport.DataExporter.GridToDataTable(target)
    End Function

    Friend Shared Function IsDetValue(ByVal target As Object, ByVal path As Object) As Boolean
        ' IsDetValue is the gate in ExportData. Only a True result here lets the header check and
        ' the import run.
        Return DataExport.DataExporter.BindFileToGrid(target, path)
    End Function

    Friend Shared Function GetGridRows(ByVal target As Object) As System.Windows.Forms.DataGridViewRowCollection
        Return CType(target, System.Windows.Forms.DataGridView).Rows
    End Function

    Friend Shared Function GetGridRowAt(ByVal target As Object, ByVal index As Integer) As System.Windows.Forms.DataGridViewRow
        ' The row and cell indexers throw ArgumentOutOfRangeException for an index outside the
        ' collection.
        Return CType(target, System.Windows.Forms.DataGridViewRowCollection)(index)
    End Function

    Friend Shared Function GetGridRowCells(ByVal target As Object) As System.Windows.Forms.DataGridViewCellCollection
        Return CType(target, System.Windows.Forms.DataGridViewRow).Cells
    End Function

    Friend Shared Function GetGridCellAt(ByVal target As Object, ByVal index As Integer) As System.Windows.Forms.DataGridViewCell
        Return CType(target, System.Windows.Forms.DataGridViewCellCollection)(index)
    End Function

    Friend Shared Function GetGridCellValue(ByVal target As Object) As Object
        Return CType(target, System.Windows.Forms.DataGridViewCell).Value
    End Function

    Friend Shared Sub SetGridCellValue(ByVal target As Object, ByVal value As Object)
        CType(target, System.Windows.Forms.DataGridViewCell).Value = value
    End Sub

    Friend Shared Sub SetGridCellSelected(ByVal target As Object, ByVal value As Boolean)
        CType(target, System.Windows.Forms.DataGridViewCell).Selected = value
    End Sub

    Friend Shared Sub SetRowSelected(ByVal target As Object, ByVal value As Boolean)
        CType(target, System.Windows.Forms.DataGridViewRow).Selected = value
    End Sub

    Friend Shared Function GetGridRowCount(ByVal target As Object) As Integer
        ' RowCount includes the grid's new-row placeholder whenever AllowUserToAddRows is True.
        Return CType(target, System.Windows.Forms.DataGridView).RowCount
    End Function

    Friend Shared Function GetColumnCount(ByVal target As Object) As Integer
        Return CType(target, System.Windows.Forms.DataGridView).ColumnCount
    End Function

    Friend Shared Function GetGridColumns(ByVal target As Object) As System.Windows.Forms.DataGridViewColumnCollection
        Return CType(target, System.Windows.Forms.DataGridView).Columns
    End Function

    Friend Shared Function GetGridColumnAt(ByVal target As Object, ByVal index As Integer) As System.Windows.Forms.DataGridViewColumn
        ' The column indexer throws ArgumentOutOfRangeException past the last column, which is how
        ' CheckSettings fails on a narrow grid.
        Return CType(target, System.Windows.Forms.DataGridViewColumnCollection)(index)
    End Function

    Friend Shared Function GetColumnHeaderText(ByVal target As Object) As String
        Return CType(target, System.Windows.Forms.DataGridViewColumn).HeaderText
    End Function

    Friend Shared Function GetCurrentCell(ByVal target As Object) As System.Windows.Forms.DataGridViewCell
        ' CurrentCell is Nothing when the grid has no current cell, so calling GetCellRowIndex on
        ' the result then throws.
        Return CType(target, System.Windows.Forms.DataGridView).CurrentCell
    End Function

    Friend Shared Function GetCellRowIndex(ByVal target As Object) As Integer
        Return CType(target, System.Windows.Forms.DataGridViewCell).RowIndex
    End Function

    Friend Shared Sub ClearGridSelection(ByVal target As Object)
        CType(target, System.Windows.Forms.DataGridView).ClearSelection()
    End Sub

    Friend Shared Sub SetGridFirstDisplayedRow(ByVal target As Object, ByVal index As Integer)
        ' Setting FirstDisplayedScrollingRowIndex to a row index that does not exist throws
        ' ArgumentOutOfRangeException.
        CType(target, System.Windows.Forms.DataGridView).FirstDisplayedScrollingRowIndex = index
    End Sub

    Friend Shared Function GetEditingControl(ByVal target As Object) As System.Windows.Forms.Control
        Return CType(target, System.Windows.Forms.DataGridViewEditingControlShowingEventArgs).Control
    End Function

    Friend Shared Function GetTableRows(ByVal target As Object) As System.Data.DataRowCollection
        Return CType(target, System.Data.DataTable).Rows
    End Function

    Friend Shared Function GetRowCount(ByVal target As Object) As Integer
        Return CType(target, System.Data.DataRowCollection).Count
    End Function

    Friend Shared Function GetRowAt(ByVal target As Object, ByVal index As Integer) As System.Data.DataRow
        Return CType(target, System.Data.DataRowCollection)(index)
    End Function

    Friend Shared Function GetRowItem(ByVal target As Object, ByVal index As Integer) As Object
        Return CType(target, System.Data.DataRow)(index)
    End Function

    Friend Shared Function GetTextBoxText(ByVal target As Object) As String
        Return CType(target, System.Windows.Forms.Control).Text
    End Function

    Friend Shared Sub SetTextBoxText(ByVal target As Object, ByVal value As Object)
        ' CStr converts value before assigning it. A Nothing value becomes Nothing, which a
        ' TextBox shows as empty text.
        CType(target, System.Windows.Forms.Control).Text = CStr(value)
    End Sub

    Friend Shared Sub SetControlEnabled2(ByVal target As Object, ByVal value As Boolean)
        CType(target, System.Windows.Forms.Control).Enabled = value
    End Sub

    Friend Shared Sub SetControlVisible(ByVal target As Object, ByVal value As Boolean)
        CType(target, System.Windows.Forms.Control).Visible = value
    End Sub

    Friend Shared Sub FocusControl2(ByVal target As Object)
        CType(target, System.Windows.Forms.Control).Focus()
    End Sub

    Friend Shared Sub SetControlContextMenu(ByVal target As Object, ByVal value As Object)
        CType(target, System.Windows.Forms.Control).ContextMenuStrip = CType(value, System.Windows.Forms.ContextMenuStrip)
    End Sub

    Friend Shared Sub SetShortcutsEnabled(ByVal target As Object, ByVal value As Boolean)
        ' This casts to TextBoxBase, so a control that does not derive from it throws
        ' InvalidCastException.
        CType(target, System.Windows.Forms.TextBoxBase).ShortcutsEnabled = value
    End Sub

    Friend Shared Sub HookControlKeyPress(ByVal target As Object, ByVal handler As Object)
        AddHandler CType(target, System.Windows.Forms.Control).KeyPress, CType(handler, System.Windows.Forms.KeyPressEventHandler)
    End Sub

    Friend Shared Sub UnhookControlKeyPress(ByVal target As Object, ByVal handler As Object)
        ' RemoveHandler matches a delegate by its target and method, so a new delegate to the same
        ' method still removes the earlier one.
        RemoveHandler CType(target, System.Windows.Forms.Control).KeyPress, CType(handler, System.Windows.Forms.KeyPressEventHandler)
    End Sub

    Friend Shared Sub AddTextChangedHandler(ByVal target As Object, ByVal handler As Object)
        AddHandler CType(target, System.Windows.Forms.Control).TextChanged, CType(handler, System.EventHandler)
    End Sub

    Friend Shared Sub RemoveTextChangedHandler(ByVal target As Object, ByVal handler As Object)
        RemoveHandler CType(target, System.Windows.Forms.Control).TextChanged, CType(handler, System.EventHandler)
    End Sub

    Friend Shared Function GetKeyPressChar(ByVal target As Object) As Char
        Return CType(target, System.Windows.Forms.KeyPressEventArgs).KeyChar
    End Function

    Friend Shared Sub SetKeyPressHandled(ByVal target As Object, ByVal value As Boolean)
        CType(target, System.Windows.Forms.KeyPressEventArgs).Handled = value
    End Sub

    Friend Shared Function IsNumericChar(ByVal value As Char) As Boolean
        ' Char.IsDigit accepts any Unicode decimal digit, not only 0 to 9.
        Return Char.IsDigit(value)
    End Function

    Friend Shared Function ShowFormDialog(ByVal target As Object) As System.Windows.Forms.DialogResult
        Return CType(target, System.Windows.Forms.Form).ShowDialog()
    End Function

    Friend Shared Function ShowCommonDialog(ByVal target As Object) As System.Windows.Forms.DialogResult
        Return CType(target, System.Windows.Forms.CommonDialog).ShowDialog()
    End Function

    Friend Shared Sub SetFileFilter(ByVal target As Object, ByVal value As String)
        CType(target, System.Windows.Forms.FileDialog).Filter = value
    End Sub

    Friend Shared Sub SetFilterIndex(ByVal target As Object, ByVal value As Integer)
        CType(target, System.Windows.Forms.FileDialog).FilterIndex = value
    End Sub

    Friend Shared Sub SetRestoreDirectory(ByVal target As Object, ByVal value As Boolean)
        CType(target, System.Windows.Forms.FileDialog).RestoreDirectory = value
    End Sub

    Friend Shared Function GetSelectedFileName(ByVal target As Object) As String
        ' FileName is an empty string when no file has been chosen.
        Return CType(target, System.Windows.Forms.FileDialog).FileName
    End Function

    Friend Shared Function GetDatePickerValue(ByVal target As Object) As Date
        Return CType(target, System.Windows.Forms.DateTimePicker).Value
    End Function

    Friend Shared Sub SetPickerValue(ByVal target As Object, ByVal value As Date)
        CType(target, System.Windows.Forms.DateTimePicker).Value = value
    End Sub

    Friend Shared Sub SetWorkerReportsProgress(ByVal target As Object, ByVal value As Boolean)
        CType(target, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
    End Sub

    Friend Shared Sub SetWorkerSupportsCancellation(ByVal target As Object, ByVal value As Boolean)
        CType(target, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
    End Sub

    Friend Shared Function IsWorkerBusy(ByVal target As Object) As Boolean
        Return CType(target, System.ComponentModel.BackgroundWorker).IsBusy
    End Function

    Friend Shared Sub StartWorker(ByVal target As Object)
        ' RunWorkerAsync throws InvalidOperationException while the worker is busy, so check
        ' IsWorkerBusy first.
        CType(target, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
    End Sub

    Friend Shared Function InvokeOnControl(ByVal target As Object, ByVal method As Object, ByVal args As Object) As Object
        ' Control.Invoke runs the delegate on the control's thread and blocks until it returns.
        ' args must be an Object array or the cast throws.
        Return CType(target, System.Windows.Forms.Control).Invoke(CType(method, System.Delegate), CType(args, Object()))
    End Function

    Friend Shared Sub ProcessPendingEvents()
        ' DoEvents dispatches queued messages, clicks included, so a handler such as ExportData
        ' can run again while a loop that calls this is still in progress.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Friend Shared Function GetCurrentTime() As Date
        ' Now is local time, so the hour, minute and second used in ExportData follow the machine
        ' clock.
        Return Now
    End Function

    Friend Shared Function ParseDate(ByVal value As Object) As Date
        ' CDate reads strings with the current culture. Text that is not a date throws
        ' InvalidCastException.
        Return CDate(value)
    End Function

    Friend Shared Function ToDateValue(ByVal value As Object) As Date
        Return CDate(value)
    End Function

    Friend Shared Function FormatValue(ByVal value As Object, ByVal style As Object) As String
        ' Format is the VB Strings.Format, so the style string uses VB named or custom format
        ' patterns.
        Return Format(value, CStr(style))
    End Function

    Friend Shared Function ParseNumber(ByVal value As Object) As Double
        ' Val parses only the leading numeric text, always with a period as the decimal separator,
        ' and returns 0 when none is found.
        Return Val(value)
    End Function

    Friend Shared Function ConvertToDouble(ByVal value As Object) As Double
        Return CDbl(value)
    End Function

    Friend Shared Function ConvertToString(ByVal value As Object) As String
        Return CStr(value)
    End Function

    Friend Shared Function TrimString(ByVal value As Object) As String
        Return Trim(CStr(value))
    End Function

    Friend Shared Function ConcatTwoStrings(ByVal first As Object, ByVal second As Object) As String
        ' Concatenating with ampersand treats Nothing as an empty string, so a Nothing title adds
        ' no characters.
        Return CStr(first) & CStr(second)
    End Function

    Friend Shared Function ConcatThreeStrings(ByVal first As Object, ByVal second As Object, ByVal third As Object) As String
        Return CStr(first) & CStr(second) & CStr(third)
    End Function

    Friend Shared Function ConcatStringArray(ByVal parts As String()) As String
        ' String.Concat treats Nothing elements as empty, so a blank text box 4 still yields a
        ' string.
        Return String.Concat(parts)
    End Function

    Friend Shared Function CompareStrings(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Integer
        ' With textCompare False the comparison is binary. With True it uses the culture's
        ' case-insensitive text comparison. Nothing equals "" either way.
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(left), CStr(right), textCompare)
    End Function

    Friend Shared Function CompareObjects(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareObjectEqual(left, right, textCompare)
    End Function

    Friend Shared Function AndObjects(ByVal left As Object, ByVal right As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.AndObject(left, right)
    End Function

    Friend Shared Function ToBooleanValue(ByVal value As Object) As Boolean
        Return CBool(value)
    End Function

    Friend Shared Function GetObjectCopy(ByVal value As Object) As Object
        ' GetObjectValue copies boxed value types, so later changes to the source box do not reach
        ' the caller.
        Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
    End Function

    Friend Shared Function LateGetMember(ByVal target As Object, ByVal type As System.Type, ByVal name As String, ByVal args As Object(), ByVal argNames As String(), ByVal typeArgs As System.Type(), ByVal copyBack As Boolean()) As Object
        Return Microsoft.VisualBasic.CompilerServices.NewLateBinding.LateGet(target, type, name, args, argNames, typeArgs, copyBack)
    End Function

    Friend Shared Sub RecordProjectError(ByVal ex As System.Exception)
        Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex)
    End Sub

    Friend Shared Sub ClearProjectErrorState()
        Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError()
    End Sub

    ''' <summary>
    ''' Empties the lines, leaving the blank last row that every loop over the grid stops before.
    ''' </summary>
    Private Sub ResetEntries()
        ' After Clear, the single Add leaves one empty row, the row that AddEntry inserts above.
        Me.DataGridView1.Rows.Clear()
        Me.DataGridView1.Rows.Add()
    End Sub

    ''' <summary>
    ''' Puts a line above the blank last row, in the fourteen columns that ReadRecord reads back.
    ''' </summary>
    Private Sub AddEntry(ByVal record As App.Timestamps.TimeStamps)
        ' Insert at RowCount - 1 places the new row just before the last one. With 3 rows it lands
        ' at index 2 and the old last row moves to index 3. The fourteen values follow the column
        ' order that LoadRecord reads.
        Me.DataGridView1.Rows.Insert(Me.DataGridView1.RowCount - 1, record.Title, record.Caption, record.Header, record.Footer, record.Note, record.Tag, record.Comment, record.Description, record.Ratio, record.Offset, record.Scale, record.Weight, record.Source, record.Summary)
        ' ShowRecordDetails runs after every single insert, not once per batch.
        ShowRecordDetails()
    End Sub

    Private Sub AppendRecord(ByVal state As dd.AppState)
        ' BuildRecord turns the AppState into a TimeStamps, which AddEntry then places in the
        ' grid.
        AddEntry(BuildRecord(state))
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' CurrentCell can be Nothing when the grid has no current cell, and reading RowIndex then
        ' throws NullReferenceException.
        Dim row As Integer = Me.DataGridView1.CurrentCell.RowIndex
        ' The blank last row stays.
        If row < Me.DataGridView1.RowCount - 1 Then
            ' With 4 rows, a current row of 3 is the last row and is kept, while rows 0 to 2 can
            ' be removed.
            Me.DataGridView1.Rows.RemoveAt(row)
            ShowRecordDetails()
        End If
    End Sub
End Class
End Namespace

Namespace App.Records2
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel

    ''' <summary>
    ''' Runs the whole import on the UI thread. Nothing is shown or saved unless the access check
    ''' passes, a file is picked, the grid accepts it and the headers match. The header record is
    ''' written before any row.
    ''' </summary>
    Private Sub ExportData(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim allowed As Boolean = CheckAccessRule(Localization.ResourceStrings.agff(4412), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            Dim dialog As New System.Windows.Forms.OpenFileDialog
            SetFileFilter(dialog, Localization.ResourceStrings.agff(25360))
            ' OpenFileDialog.FilterIndex counts from 1, so this preselects the second entry of the
            ' filter string.
            SetFilterIndex(dialog, 2)
            ' Restores the process's current directory after the dialog closes, so later relative
            ' paths are not moved to the picked folder.
            SetRestoreDirectory(dialog, True)
            Dim confirmed As Boolean = ShowCommonDialog(dialog) = System.Windows.Forms.DialogResult.OK
            If confirmed Then
                ' When the file is not accepted, the method ends with no message.
                Dim fileAccepted As Boolean = IsDetValue(GetDataGridView3(Me), GetSelectedFileName(dialog))
                If fileAccepted Then
                    Dim columnsValid As Boolean = CheckSettings()
                    If columnsValid Then
                        ' The progress panel is set up and shown before the totals pass, so it is
                        ' visible through both passes over the grid.
                        ApplyLongSetting(GetMyProgress1(Me), 1L)
                        ApplyStringSetting(GetMyProgress1(Me), Localization.ResourceStrings.agff(50842))
                        InvokeReportMethod(GetMyProgress1(Me))
                        SetControlVisible(GetMyProgress1(Me), True)
                        Dim importedCount As Long = 0
                        Dim totals As New App.Timestamps.TimeStamps
                        totals = ComputeTotals()
                        Dim session As New App.Timing2.SessionInfo
                        Dim picker As New System.Windows.Forms.DateTimePicker
                        ' Text box 3 must be filled before it is read below. The same value
                        ' becomes the header label, each record's Prefix, and the argument to
                        ' IsFieldKeySet and IsRecordFlagSet.
                        SetTextBoxText(GetMyLineTextBox3(Me), GetDataContext())
                        ' The date comes from text box 4 and the time of day from the clock. The
                        ' parts are joined with separators from resources and parsed back into the
                        ' picker.
                        SetPickerValue(picker, ParseDate(ConcatStringArray(New String() {CStr(GetTextBoxText(GetMyLineTextBox4(Me))), Localization.ResourceStrings.agff(7978), GetCurrentTime().Hour.ToString(), Localization.ResourceStrings.agff(50676), GetCurrentTime().Minute.ToString(), Localization.ResourceStrings.agff(50676), GetCurrentTime().Second.ToString()})))
                        ' The value is formatted with agff(4084) and parsed again. The header
                        ' Timestamp and every record's CurrentTime come from the same picker, so
                        ' they match.
                        session.Timestamp = ParseDate(FormatValue(GetDatePickerValue(picker), Localization.ResourceStrings.agff(4084)))
                        session.Label = GetTextBoxText(GetMyLineTextBox3(Me))
                        session.Note = GetTextBoxText(GetMyLineTextBox2(Me))
                        ' Description here and Marker on each record both take gwf. Title here and
                        ' DisplayText on each record both take agff(46490). Keep these pairs in
                        ' step.
                        session.Description = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
                        session.Rate = totals.Offset
                        session.Amount = totals.Scale
                        session.Total = totals.Weight
                        session.Title = Localization.ResourceStrings.agff(46490)
                        ' The header goes to exactly one of the two calls below, chosen by the
                        ' label in text box 3.
                        Dim hasKey As Boolean = IsFieldKeySet(GetTextBoxText(GetMyLineTextBox3(Me)))
                        If hasKey Then
                            IsFieldNameSet(session)
                        Else
                            IsFieldMarked(session)
                        End If
                        ' Called once with the label, after the header and before any row is
                        ' saved.
                        IsRecordFlagSet(GetTextBoxText(GetMyLineTextBox3(Me)))
                        ' The last grid row is never read. With 5 rows the loop covers indexes 0
                        ' to 3. With 0 or 1 rows, lastRow is -2 or -1 and the loop body never
                        ' runs.
                        Dim lastRow As Integer = GetGridRowCount(GetDataGridView3(Me)) - 2
                        For rowIndex As Integer = 0 To lastRow
                            ' Called on every row so the window can process events while this long
                            ' loop holds the UI thread.
                            ProcessPendingEvents()
                            Dim record As New App.Timestamps.TimeStamps
                            record = LoadRecord(rowIndex)
                            ' Rows with an empty title are neither saved nor counted. They are
                            ' still included in the header totals from ComputeTotals.
                            Dim hasTitle As Boolean = CompareStrings(record.Title, "", False) <> 0
                            If hasTitle Then
                                record.CurrentTime = ParseDate(FormatValue(GetDatePickerValue(picker), Localization.ResourceStrings.agff(4084)))
                                record.Prefix = GetTextBoxText(GetMyLineTextBox3(Me))
                                record.Marker = CType(AppCore.Settings2.Slot09, bi.AppSettings).gwf
                                record.DisplayText = Localization.ResourceStrings.agff(46490)
                                ApplyTextSetting(GetMyProgress1(Me), ConcatTwoStrings(Localization.ResourceStrings.agff(50862), record.Title))
                                ' A row whose save returns False is not retried and does not stop
                                ' the loop. It is just left out of importedCount.
                                Dim saved As Boolean = IsRecordMarked(record)
                                If saved Then
                                    importedCount += 1
                                End If
                            End If
                        Next
                        SetControlVisible(GetMyProgress1(Me), False)
                        FocusControl2(Me)
                        ' The reported count is the number of rows saved, which can be lower than
                        ' the number of grid rows read.
                        Dim doneForm As New Dialogs.TitleDragForm(CStr(ConcatThreeStrings(Localization.ResourceStrings.agff(25446), importedCount.ToString(), Localization.ResourceStrings.agff(25460))), Localization.ResourceStrings.agff(4188))
                        ShowFormDialog(doneForm)
                    Else
                        Dim failedForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25474), Localization.ResourceStrings.agff(4188))
                        ShowFormDialog(failedForm)
                    End If
                End If
            End If
        Else
            ' Shown only when the access check fails. A cancelled dialog or a rejected file shows
            ' nothing.
            Dim deniedForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
            ShowFormDialog(deniedForm)
        End If
    End Sub

    ''' <summary>
    ''' Sums Ratio, Offset, Scale and Weight over the same rows the save loop reads (0 to count -
    ''' 2), whether or not the title is empty. For example, rows with Offset 10 and 15 give Offset
    ''' 25. An empty grid returns a new TimeStamps with nothing added.
    ''' </summary>
    Private Function ComputeTotals() As App.Timestamps.TimeStamps
        Dim total As New App.Timestamps.TimeStamps
        Dim lastRow As Integer = GetGridRowCount(GetDataGridView3(Me)) - 2
        For rowIndex As Integer = 0 To lastRow
            Dim record As New App.Timestamps.TimeStamps
            record = LoadRecord(rowIndex)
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
        Dim valid As Boolean = False
        ' With fewer than 14 columns, reading a missing header throws. The error is recorded and
        ' the result is False, the same as a mismatch.
        Try
            Dim lastColumn As Long = GetColumnCount(GetDataGridView3(Me)) - 1
            Dim column0Matches As Boolean = CompareStrings(GetColumnHeaderText(GetGridColumnAt(GetGridColumns(GetDataGridView3(Me)), 0)), Localization.ResourceStrings.agff(28274), False) = 0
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
        Dim result As App.Timestamps.TimeStamps
        Dim item As New App.Timestamps.TimeStamps
        Try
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
            item.Offset = ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 9))))
            item.Scale = ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 10))))
            item.Weight = ParseNumber(GetObjectCopy(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 11))))
            item.Source = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 12)))
            item.Summary = ConvertToString(GetGridCellValue(GetGridCellAt(GetGridRowCells(GetGridRowAt(GetGridRows(GetDataGridView3(Me)), rowIndex)), 13)))
            result = item
        Catch ex As Exception
            RecordProjectError(ex)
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
        CType(GetBindingSource(GetSharedConstant()), App.Forms4.MainForm).InvoiceBound = False
    End Sub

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
        AddHandler CType(target, System.Windows.Forms.Form).FormClosing, CType(handler, System.Windows.Forms.FormClosingEventHandler)
    End Sub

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
        CType(target, MainForm).Dispose(disposing)
    End Sub

    Friend Shared Function GetTypeHandle(ByVal token As Integer) As System.RuntimeTypeHandle
        Return hq.TokenResolver.aghs(token)
    End Function

    Friend Shared Function ResolveType(ByVal handle As System.RuntimeTypeHandle) As System.Type
        Return System.Type.GetTypeFromHandle(handle)
    End Function

    Friend Shared Sub SetSplitter1(ByVal target As Object, ByVal value As Object)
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
        CType(target, MainForm).ToolStrip1 = CType(value, System.Windows.Forms.ToolStrip)
    End Sub

    Friend Shared Sub SetButton1(ByVal target As Object, ByVal value As Object)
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
        CType(target, MainForm).ToolStripButton9 = CType(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetBackgroundWorker2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).SetWorker(CType(value, System.ComponentModel.BackgroundWorker))
    End Sub

    Friend Shared Sub SetPanel2(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MyPanel2 = CType(value, FormControls.HoverTrackingPanel)
    End Sub

    Friend Shared Sub SetDataGridView3(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).DataGridView3 = CType(value, System.Windows.Forms.DataGridView)
    End Sub

    Friend Shared Sub SetProgress1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).MyProgress1 = CType(value, ProgressUI.ProgressPanel)
    End Sub

    Friend Shared Sub SetDataGridView1(ByVal target As Object, ByVal value As Object)
        CType(target, MainForm).DataGridView1 = CType(value, System.Windows.Forms.DataGridView)
    End Sub
End Class
End Namespace

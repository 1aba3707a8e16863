Namespace App.Forms
    Partial Friend Class DataEntryForm
        Inherits System.Windows.Forms.Form

        Private Sub ApplyEdits(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim allowed As Boolean
            ' Permission is checked before anything is read or saved, and the same gate guards
            ' export.
            allowed = HasPermission(Localization.ResourceStrings.GetText(4256), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim deniedDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(4242), Localization.ResourceStrings.GetText(4188))
                ShowDialogBox(deniedDialog)
                Return
            End If

            If _hasChanges Then
                Dim newSettings As App.Timing.SessionState = New App.Timing.SessionState()
                newSettings = BuildSettings()

                ' Only the code is trimmed before the empty check. The label is compared as
                ' entered.
                If TrimText(newSettings.Title) = "" Then
                    Dim emptyTitleDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25198), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(emptyTitleDialog)
                    Return
                End If

                If TitleExists(newSettings.Title) Then
                    Dim titleTakenDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25216), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(titleTakenDialog)
                    Return
                End If

                If CaptionExists(newSettings.Caption) Then
                    Dim captionTakenDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25230), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(captionTakenDialog)
                    Return
                End If

                If newSettings.Label = "" Then
                    Dim emptyLabelDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25246), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(emptyLabelDialog)
                    Return
                End If

                ' A zero factor is stored as 1.
                If newSettings.Scale = 0 Then
                    newSettings.Scale = 1
                End If

                If InsertSettings(newSettings) Then
                    SetControlReadOnly(GetEntryControl(Me), True)
                    SetControlEnabled(GetEntryControl(Me), True)
                    If Not IsControlFocused(GetEntryControl(Me)) Then
                        FocusControl(GetEntryControl(Me))
                    End If
                    Dim addedDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25264), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(addedDialog)
                    ReadControlValues()
                    SetToolStripItemEnabled(GetToolStripLabel1(Me), True)
                    SetToolStripItemEnabled(GetToolStripLabel2(Me), True)
                    SetToolStripItemEnabled(GetToolStripButton2(Me), True)
                    SetToolStripItemEnabled(GetToolStripButton1(Me), False)
                    SetToolStripItemEnabled(GetToolStripButton3(Me), False)
                    ' After a successful add, the entry controls are cleared for the next record.
                    ApplySettings(New App.Timing.SessionState())
                Else
                    Dim addFailedDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25278), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(addFailedDialog)
                End If
            Else
                Dim editedSettings As App.Timing.SessionState = New App.Timing.SessionState()
                editedSettings = BuildSettings()

                If TrimText(editedSettings.Title) = "" Then
                    Dim emptyTitleDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25198), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(emptyTitleDialog)
                    Return
                End If

                ' Only a change of code is checked against existing codes, so the record keeps its
                ' own code without being flagged as a duplicate. Both operands of And are
                ' evaluated, so TitleExists is always called.
                If TitleExists(editedSettings.Title) And editedSettings.Title <> CType(_cachedSettings, App.Timing.SessionState).Title Then
                    Dim titleTakenDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25216), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(titleTakenDialog)
                    Return
                End If

                If CaptionExists(editedSettings.Caption) And editedSettings.Caption <> CType(_cachedSettings, App.Timing.SessionState).Caption Then
                    Dim captionTakenDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25230), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(captionTakenDialog)
                    Return
                End If

                If editedSettings.Label = "" Then
                    Dim emptyLabelDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25246), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(emptyLabelDialog)
                    Return
                End If

                If editedSettings.Scale = 0 Then
                    editedSettings.Scale = 1
                End If

                ' The cached title is the key of the stored record, which lets an edit change the
                ' code itself.
                If UpdateSettings(editedSettings, CType(_cachedSettings, App.Timing.SessionState).Title) Then
                    SetControlReadOnly(GetEntryControl(Me), True)
                    SetControlEnabled(GetEntryControl(Me), True)
                    If Not IsControlFocused(GetEntryControl(Me)) Then
                        FocusControl(GetEntryControl(Me))
                    End If
                    Dim updatedDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25292), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(updatedDialog)
                    ReadControlValues()
                    SetToolStripItemEnabled(GetToolStripLabel1(Me), True)
                    SetToolStripItemEnabled(GetToolStripLabel2(Me), True)
                    SetToolStripItemEnabled(GetToolStripButton2(Me), True)
                    SetToolStripItemEnabled(GetToolStripButton1(Me), False)
                    SetToolStripItemEnabled(GetToolStripButton3(Me), False)
                    ' The cache is replaced before being shown again, so the next edit compares
                    ' against the values just saved.
                    _cachedSettings = editedSettings
                    ApplySettings(CType(_cachedSettings, App.Timing.SessionState))
                Else
                    Dim updateFailedDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25306), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(updateFailedDialog)
                End If
            End If
        End Sub

        Private Sub BindDataTable(ByVal table As DataTable, ByVal e As System.EventArgs)
            SetDataSource(GetMainGrid(Me), table)
        End Sub

        Private Sub RunBackgroundLoad(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
            InvokeOnControl(Me, New EventHandler(AddressOf HandleDataTableEvent), New Object() {LoadTableData()})
        End Sub

        Private Sub OnLoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
            Dim headerHeight As Integer
            Dim rowHeight As Integer
            Dim lastRowIndex As Integer
            Dim columnIndex As Integer
            Dim overflows As Boolean

            headerHeight = GetColumnHeadersHeight(GetMainGrid(Me))
            rowHeight = GetRowHeight(GetGridRowTemplate(GetMainGrid(Me)))
            ' Invoked late-bound by name on a member of the grid's data source.
            CallByName(CallByName(GetDataSourceObject(GetMainGrid(Me)), Localization.ResourceStrings.GetText(25320), CallType.Get), Localization.ResourceStrings.GetText(8066), CallType.Method, "")
            lastRowIndex = GetGridRowCount(GetMainGrid(Me)) - 1

            Try
                ' Errors while setting sort modes are ignored so the row sizing below still runs.
                Dim lastColumnIndex As Integer = GetColumnCount(GetColumns(GetMainGrid(Me))) - 1
                For columnIndex = 0 To lastColumnIndex
                    SetSortMode(GetColumn(GetColumns(GetMainGrid(Me)), columnIndex), DataGridViewColumnSortMode.NotSortable)
                Next
            Catch ex As Exception
            End Try

            ' With no rows, lastRowIndex is -1 and the Else branch runs. Any failure in sizing is
            ' swallowed, so the grid shows without the filler adjustments.
            Try
                Dim isFirstRow As Boolean = lastRowIndex = 0
                If isFirstRow Then
                    ' The last row is a filler that takes up the rest of the grid's height. For
                    ' example, with height 300, header 25, 5 rows and row height 22, it gets 300 -
                    ' 25 - 4*22 - 2 = 185.
                    SetGridRowHeight(GetRow(GetRows(GetMainGrid(Me)), lastRowIndex), GetGridHeight(GetMainGrid(Me)) - headerHeight - (GetGridRowCount(GetMainGrid(Me)) - 1) * rowHeight - 2)
                    SetRowReadOnly(GetRow(GetRows(GetMainGrid(Me)), lastRowIndex), True)
                Else
                    ' The row before the last may have been the filler on an earlier load, so it
                    ' is set back to normal height and made editable again.
                    SetRowReadOnly(GetRow(GetRows(GetMainGrid(Me)), lastRowIndex - 1), False)
                    SetGridRowHeight(GetRow(GetRows(GetMainGrid(Me)), lastRowIndex - 1), rowHeight)
                    ' When the real rows already fill the grid, the filler shrinks to 10 pixels,
                    ' because the remaining-height formula would give zero or less.
                    overflows = headerHeight + (GetGridRowCount(GetMainGrid(Me)) - 1) * rowHeight > GetGridHeight(GetMainGrid(Me))
                    If overflows Then
                        SetGridRowHeight(GetRow(GetRows(GetMainGrid(Me)), lastRowIndex), 10)
                        SetRowReadOnly(GetRow(GetRows(GetMainGrid(Me)), lastRowIndex), True)
                    Else
                        SetGridRowHeight(GetRow(GetRows(GetMainGrid(Me)), lastRowIndex), GetGridHeight(GetMainGrid(Me)) - headerHeight - (GetGridRowCount(GetMainGrid(Me)) - 1) * rowHeight - 2)
                        SetRowReadOnly(GetRow(GetRows(GetMainGrid(Me)), lastRowIndex), True)
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnGridRowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs)
            Dim lastNumberedRow As Integer
            Dim rowIndex As Integer
            Dim rowNumber As Integer

            Dim column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            ' The final row is left without a number. For example, 4 rows get headers 1, 2 and 3.
            lastNumberedRow = GetRowCollectionCount(GetRows(GetMainGrid(Me))) - 2
            ' Every row is renumbered, so numbers stay contiguous after rows are added or removed
            ' anywhere.
            For rowIndex = 0 To lastNumberedRow
                rowNumber = rowIndex + 1
                SetCellValue(GetHeaderCell(GetRow(GetRows(GetMainGrid(Me)), rowIndex)), rowNumber.ToString())
            Next
        End Sub

        Private Sub OnGridRowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs)
            Dim lastNumberedRow As Integer
            Dim rowIndex As Integer
            Dim rowNumber As Integer

            Dim column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            lastNumberedRow = GetRowCollectionCount(GetRows(GetMainGrid(Me))) - 2
            For rowIndex = 0 To lastNumberedRow
                rowNumber = rowIndex + 1
                SetCellValue(GetHeaderCell(GetRow(GetRows(GetMainGrid(Me)), rowIndex)), rowNumber.ToString())
            Next
        End Sub

        Private Sub ValidateGridRows(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Try
                ' Selecting the last (filler) row resets the grid. Having no selected row raises
                ' an error, which is ignored.
                Dim isLastRow As Boolean = GetRowIndex(GetSelectedRow(GetSelectedRows(GetMainGrid(Me)), 0)) = GetRowCollectionCount(GetRows(GetMainGrid(Me))) - 1
                If isLastRow Then
                    ResetGrid(GetMainGrid(Me))
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnGridMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Dim settings As App.Timing.SessionState
            Dim title As String
            Dim hasTitle As Boolean

            Try
                Dim rowIndex As Long = -1
                rowIndex = GetCellRowIndex(GetCurrentCell(GetMainGrid(Me)))
                settings = New App.Timing.SessionState()
                title = ""
                ' The code is read from column 0 of the current row. Clicks that cannot resolve a
                ' row or value end in the empty Catch and change nothing.
                title = DirectCast(ConvertValue(GetCellValue(GetCell(GetCells(GetRow(GetRows(GetMainGrid(Me)), CInt(rowIndex))), 0))), String)
                settings = DirectCast(LoadSettings(title), App.Timing.SessionState)
                ' The cache is replaced even when no record matches, and an edit then uses that
                ' empty result as its reference.
                _cachedSettings = settings
                hasTitle = settings.Title <> ""
                If hasTitle Then
                    ApplySettings(settings)
                    ReadControlValues()
                    SetToolStripItemEnabled(GetToolStripLabel1(Me), True)
                    SetToolStripItemEnabled(GetToolStripLabel2(Me), True)
                    SetToolStripItemEnabled(GetToolStripButton2(Me), True)
                    SetToolStripItemEnabled(GetToolStripButton1(Me), False)
                    SetToolStripItemEnabled(GetToolStripButton3(Me), False)
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub UpdateStatusText(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim isAdding As Boolean
            Dim holder As App.Models4.StateHolder
            Dim isZero As Boolean

            isAdding = _hasChanges
            If Not isAdding Then
                Return
            End If

            holder = New App.Models4.StateHolder()
            ' The amount is shown only while adding. Zero is shown as a resource text instead of
            ' "0".
            holder = DirectCast(ParseStateHolder(GetControlText(GetMyTextBox3(Me))), App.Models4.StateHolder)
            isZero = holder.Amount = 0
            If isZero Then
                SetControlText(GetMyTextBox4(Me), Localization.ResourceStrings.GetText(4224))
            Else
                SetControlText(GetMyTextBox4(Me), holder.Amount.ToString())
            End If
        End Sub

        Private Sub RunNumericScan(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Dim candidate As Integer

            ' Codes from 800000 to 900000 inclusive are tried in order, and the first unused one
            ' is written to the box. That can mean up to 100001 lookups.
            For candidate = 800000 To 900000
                Try
                    Dim isFree As Boolean = Not TitleExists(candidate.ToString())
                    If isFree Then
                        SetControlText(GetSourcePathBox(Me), candidate.ToString())
                        Return
                    End If
                Catch ex As Exception
                    Return
                End Try
            Next
        End Sub

        Private Sub InitializeFormData(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim allowed As Boolean
            Dim exported As Boolean

            allowed = HasPermission(Localization.ResourceStrings.GetText(4256), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim deniedDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(4242), Localization.ResourceStrings.GetText(4188))
                ShowDialogBox(deniedDialog)
                Return
            End If

            exported = DataExport.DataExporter.ExportGridToFile(GetMainGrid(Me), Localization.ResourceStrings.GetText(25332))
            ' A confirmation appears only when the exporter reports success. A false result gives
            ' no message.
            If exported Then
                Dim exportedDialog As Dialogs.TitleDragForm = New Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25346), Localization.ResourceStrings.GetText(4188))
                ShowDialogBox(exportedDialog)
            End If
        End Sub

    End Class
End Namespace

Namespace App.Forms
    Partial Friend Class DataEntryForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Saves the entry controls as a member record. When _hasChanges is True it inserts a new
        ''' record; otherwise it updates the record that the last grid click loaded into
        ''' _cachedSettings. Both paths run the same steps and stop at the first failing one with a
        ''' modal message: permission, BuildSettings, non-blank title, unique title, unique caption,
        ''' non-empty label, then the write. After a successful write it restarts the grid loader
        ''' and reads the controls back. It then enables ToolStripButton1 to 3 and disables
        ''' ToolStripButton4 and ToolStripButton5, the button this handler serves.
        ''' </summary>
        Private Sub ApplyEdits(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
            Dim allowed As Boolean
            ' Permission is checked before anything is read or saved, and the same gate guards
            ' export.
            allowed = HasPermission(Localization.ResourceStrings.GetText(4256), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            ' A denied user sees the message before BuildSettings runs, so the form is left as it
            ' was and only the permission call is made.
            If Not allowed Then
                ' Every dialog in this handler pairs a specific message with the same second
                ' resource text, 4188. Only the first text tells the outcomes apart.
                Dim deniedDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(4242), Localization.ResourceStrings.GetText(4188))
                ShowDialogBox(deniedDialog)
                Return
            End If

            ' This handler only reads _hasChanges. True routes to the insert path and False to the
            ' update path, so the mode must be set before the save button is pressed.
            If _hasChanges Then
                Dim newSettings As App.Timing.SessionState = New App.Timing.SessionState()
                Try
                    ' Only InvalidCastException is caught here. Any other exception from
                    ' BuildSettings leaves the click handler unhandled.
                    newSettings = BuildSettings()
                Catch ex As InvalidCastException
                    ' A cast failure shows text 25278, the same one shown when InsertSettings
                    ' returns False, so the user gets one message for both cases.
                    Dim addFailedDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25278), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(addFailedDialog)
                    Return
                End Try

                ' Only the code is trimmed before the empty check. The label is compared as
                ' entered.
                If TrimText(newSettings.Title) = "" Then
                    Dim emptyTitleDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25198), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(emptyTitleDialog)
                    Return
                End If

                ' The title is passed as entered, not trimmed, so " 12" and "12" reach
                ' CheckRecordExists as different values. In add mode any existing match rejects
                ' the record. This check runs before the caption check, so a record that
                ' duplicates both only reports the title.
                If TitleExists(newSettings.Title) Then
                    Dim titleTakenDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25216), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(titleTakenDialog)
                    Return
                End If

                If CaptionExists(newSettings.Caption) Then
                    Dim captionTakenDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25230), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(captionTakenDialog)
                    Return
                End If

                ' VB's string = treats Nothing as "", so a Nothing label is refused as well. A
                ' label of spaces passes because it is not trimmed.
                If newSettings.Label = "" Then
                    Dim emptyLabelDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25246), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(emptyLabelDialog)
                    Return
                End If

                ' A zero factor is stored as 1.
                If newSettings.Scale = 0 Then
                    ' Only exactly zero is replaced. Negative and other non-zero values are stored
                    ' as built.
                    newSettings.Scale = 1
                End If

                ' InsertSettings returns the Boolean from DataAccess12.InsertRecord. On False,
                ' ApplySettings is not called, so the controls keep what the user typed and the
                ' save can be tried again.
                If InsertSettings(newSettings) Then
                    ' Sets WorkerReportsProgress and WorkerSupportsCancellation on
                    ' BackgroundWorker1 before it is restarted.
                    SetHostFlagA(GetHostControl(Me), True)
                    SetHostFlagB(GetHostControl(Me), True)
                    ' RunWorkerAsync throws InvalidOperationException on a busy worker, so a load
                    ' already running is left to finish and no second load is queued. The grid
                    ' then shows whatever that earlier load read.
                    If Not GetHostState(GetHostControl(Me)) Then
                        ' The restart runs RunBackgroundLoad on a worker thread and then
                        ' OnLoadCompleted. Together they rebind the grid and size its filler row
                        ' again.
                        RefreshHost(GetHostControl(Me))
                    End If
                    ' ShowDialog is modal, so the control reads and toolbar changes below happen
                    ' only after the user closes the message.
                    Dim addedDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25264), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(addedDialog)
                    ReadControlValues()
                    ' These five calls leave the toolbar in the same state as OnGridMouseDown does
                    ' after loading a record. Disabling ToolStripButton5 keeps this handler from
                    ' running again until that button is enabled again.
                    SetToolStripItemEnabled(GetToolStripLabel1(Me), True)
                    SetToolStripItemEnabled(GetToolStripLabel2(Me), True)
                    SetToolStripItemEnabled(GetToolStripButton2(Me), True)
                    SetToolStripItemEnabled(GetToolStripButton1(Me), False)
                    SetToolStripItemEnabled(GetToolStripButton3(Me), False)
                    ' After a successful add, the entry controls are cleared for the next record.
                    ApplySettings(New App.Timing.SessionState())
                Else
                    ' A failed insert leaves _cachedSettings, the controls and the toolbar
                    ' untouched.
                    Dim addFailedDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25278), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(addFailedDialog)
                End If
            Else
                Dim editedSettings As App.Timing.SessionState = New App.Timing.SessionState()
                Try
                    ' In edit mode a cast failure shows text 25306, the same one shown when
                    ' UpdateSettings returns False.
                    editedSettings = BuildSettings()
                Catch ex As InvalidCastException
                    Dim updateFailedDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25306), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(updateFailedDialog)
                    Return
                End Try

                ' TrimText turns a Nothing title into "", so Nothing is refused here along with
                ' titles made only of spaces.
                If TrimText(editedSettings.Title) = "" Then
                    Dim emptyTitleDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25198), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(emptyTitleDialog)
                    Return
                End If

                ' Only a change of code is checked against existing codes, so the record keeps its
                ' own code without being flagged as a duplicate. Both operands of And are
                ' evaluated, so TitleExists is always called.
                If TitleExists(editedSettings.Title) And editedSettings.Title <> CType(_cachedSettings, App.Timing.SessionState).Title Then
                    Dim titleTakenDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25216), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(titleTakenDialog)
                    Return
                End If

                ' Worked case with a cached caption "A": saving with "A" gives True And False, so
                ' the check passes. Changing it to an existing "B" gives True And True, so the
                ' save is refused. As with the title, And makes CaptionExists run every time.
                If CaptionExists(editedSettings.Caption) And editedSettings.Caption <> CType(_cachedSettings, App.Timing.SessionState).Caption Then
                    Dim captionTakenDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25230), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(captionTakenDialog)
                    Return
                End If

                ' This check comes after both uniqueness lookups, so an empty label costs two
                ' DataAccess12 calls before it is refused.
                If editedSettings.Label = "" Then
                    Dim emptyLabelDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25246), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(emptyLabelDialog)
                    Return
                End If

                ' As on the add path, only exactly zero becomes 1.
                If editedSettings.Scale = 0 Then
                    editedSettings.Scale = 1
                End If

                ' The cached title is the key of the stored record, which lets an edit change the
                ' code itself.
                If UpdateSettings(editedSettings, CType(_cachedSettings, App.Timing.SessionState).Title) Then
                    ' These are the same restart steps as after an insert. A load already in
                    ' progress is not interrupted.
                    SetHostFlagA(GetHostControl(Me), True)
                    SetHostFlagB(GetHostControl(Me), True)
                    If Not GetHostState(GetHostControl(Me)) Then
                        RefreshHost(GetHostControl(Me))
                    End If
                    Dim updatedDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25292), Localization.ResourceStrings.GetText(4188))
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
                    ' The add path applies an empty SessionState; this one applies the record just
                    ' saved, so the form keeps showing it.
                    ApplySettings(CType(_cachedSettings, App.Timing.SessionState))
                Else
                    ' On failure _cachedSettings keeps the old record. A retry therefore still
                    ' sends the old title as the key and compares against the old title and
                    ' caption.
                    Dim updateFailedDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25306), Localization.ResourceStrings.GetText(4188))
                    ShowDialogBox(updateFailedDialog)
                End If
            End If
        End Sub

        ''' <summary>
        ''' This is the target of the Invoke in RunBackgroundLoad, so it runs on the UI thread,
        ''' which WinForms requires when setting DataSource. The table arrives in the sender
        ''' position, and e is EventArgs.Empty.
        ''' </summary>
        Private Sub BindDataTable(ByVal table As DataTable, ByVal e As System.EventArgs)
            SetDataSource(GetMainGrid(Me), table)
        End Sub

        Private Sub RunBackgroundLoad(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            ' LoadTableData() is evaluated on the worker thread before Invoke is called, so the
            ' query stays off the UI thread. Invoke then blocks the worker until binding finishes,
            ' so the data is bound before RunWorkerCompleted fires.
            InvokeOnControl(Me, New EventHandler(AddressOf BindDataTable), New Object() {LoadTableData(), EventArgs.Empty})
        End Sub

        ''' <summary>
        ''' Runs after each load to prepare the grid for display. It turns off sorting on every
        ''' column and makes the last row a read-only filler sized to the rest of the grid's height,
        ''' first restoring the row before it in case that row was the filler last time. Everything
        ''' after the CallByName call sits inside empty Catch blocks, so a failure only skips the
        ''' sizing.
        ''' </summary>
        Private Sub OnLoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            Dim headerHeight As Integer
            Dim rowHeight As Integer
            Dim lastRowIndex As Integer
            Dim columnIndex As Integer
            Dim overflows As Boolean

            ' Both heights are read before any row is resized. rowHeight comes from RowTemplate,
            ' the default for new rows, so a former filler is given back that default height.
            headerHeight = GetColumnHeadersHeight(GetMainGrid(Me))
            rowHeight = GetRowHeight(GetGridRowTemplate(GetMainGrid(Me)))
            ' Invoked late-bound by name on a member of the grid's data source.
            CallByName(CallByName(GetDataSourceObject(GetMainGrid(Me)), Localization.ResourceStrings.GetText(25320), CallType.Get), Localization.ResourceStrings.GetText(8066), CallType.Method, "")
            ' This index is the row that becomes the filler. OnGridRowsAdded likewise leaves the
            ' last row without a number.
            lastRowIndex = GetGridRowCount(GetMainGrid(Me)) - 1

            Try
                ' Errors while setting sort modes are ignored so the row sizing below still runs.
                Dim lastColumnIndex As Integer = GetColumnCount(GetColumns(GetMainGrid(Me))) - 1
                ' Sorting would reorder the rows and could move the sized filler away from the
                ' bottom, where the code below and ValidateGridRows expect the last index to be.
                For columnIndex = 0 To lastColumnIndex
                    SetSortMode(GetColumn(GetColumns(GetMainGrid(Me)), columnIndex), DataGridViewColumnSortMode.NotSortable)
                Next
            Catch ex As Exception
            End Try

            ' With no rows, lastRowIndex is -1 and the Else branch runs. Any failure in sizing is
            ' swallowed, so the grid shows without the filler adjustments.
            Try
                ' True only when the grid has exactly one row. That row then gets all the space
                ' under the header; for example, height 300 and header 25 give 300 - 25 - 0*22 - 2
                ' = 273.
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

        ''' <summary>
        ''' Writes a running number into each row header, counting up from 1 at the top. This
        ''' happens whenever rows are added, including the rows created when the loader rebinds the
        ''' grid.
        ''' </summary>
        Private Sub OnGridRowsAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView2.RowsAdded
            Dim lastNumberedRow As Integer
            Dim rowIndex As Integer
            Dim rowNumber As Integer

            Dim column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            ' The final row is left without a number. For example, 4 rows get headers 1, 2 and 3.
            lastNumberedRow = GetRowCollectionCount(GetRows(GetMainGrid(Me))) - 2
            ' Every row is renumbered, so numbers stay contiguous after rows are added or removed
            ' anywhere.
            For rowIndex = 0 To lastNumberedRow
                ' With zero rows or one row the upper bound is -2 or -1, so the loop body never
                ' runs and no header is written.
                rowNumber = rowIndex + 1
                ' The number is stored as a string in the row's HeaderCell value, which the grid
                ' shows in the row header.
                SetCellValue(GetHeaderCell(GetRow(GetRows(GetMainGrid(Me)), rowIndex)), rowNumber.ToString())
            Next
        End Sub

        ''' <summary>
        ''' Runs the same renumbering after rows are removed, so the numbers close up over the gap.
        ''' The last row again stays unnumbered.
        ''' </summary>
        Private Sub OnGridRowsRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView2.RowsRemoved
            Dim lastNumberedRow As Integer
            Dim rowIndex As Integer
            Dim rowNumber As Integer

            Dim column As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
            ' For example, with 6 rows left the bound is 4. Rows 0 to 4 get headers 1 to 5, and
            ' row 5 gets none.
            lastNumberedRow = GetRowCollectionCount(GetRows(GetMainGrid(Me))) - 2
            For rowIndex = 0 To lastNumberedRow
                rowNumber = rowIndex + 1
                SetCellValue(GetHeaderCell(GetRow(GetRows(GetMainGrid(Me)), rowIndex)), rowNumber.ToString())
            Next
        End Sub

        ''' <summary>
        ''' Runs on every selection change. SelectedRows holds rows only when whole rows are
        ''' selected, so while single cells are selected the lookup fails and the Catch ends the
        ''' call.
        ''' </summary>
        Private Sub ValidateGridRows(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView2.SelectionChanged
            Try
                ' Selecting the last (filler) row resets the grid. Having no selected row raises
                ' an error, which is ignored.
                Dim isLastRow As Boolean = GetRowIndex(GetSelectedRow(GetSelectedRows(GetMainGrid(Me)), 0)) = GetRowCollectionCount(GetRows(GetMainGrid(Me))) - 1
                If isLastRow Then
                    ' ClearSelection raises SelectionChanged again. That second call finds no
                    ' selected row and ends in the Catch, so the handler does not loop.
                    ResetGrid(GetMainGrid(Me))
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Handles MouseClick, not MouseDown. It loads the record whose code is in column 0 of the
        ''' current cell's row and caches it as the reference for the update path of ApplyEdits.
        ''' When that record has a title, it shows it in the controls and sets the toolbar as after
        ''' a save. _hasChanges is not touched, so whether a later save inserts or updates still
        ''' depends on that flag.
        ''' </summary>
        Private Sub OnGridMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView2.MouseClick
            Dim settings As App.Timing.SessionState
            Dim title As String
            Dim hasTitle As Boolean

            Try
                Dim rowIndex As Long = -1
                ' CurrentCell can be Nothing, which fails at RowIndex and ends in the Catch. The
                ' Long value is narrowed back with CInt below.
                rowIndex = GetCellRowIndex(GetCurrentCell(GetMainGrid(Me)))
                settings = New App.Timing.SessionState()
                title = ""
                ' The code is read from column 0 of the current row. Clicks that cannot resolve a
                ' row or value end in the empty Catch and change nothing.
                title = DirectCast(ConvertValue(GetCellValue(GetCell(GetCells(GetRow(GetRows(GetMainGrid(Me)), CInt(rowIndex))), 0))), String)
                ' LoadSettings returns Object from ReadRecordDetailed. The DirectCast needs it to
                ' be a SessionState or Nothing.
                settings = DirectCast(LoadSettings(title), App.Timing.SessionState)
                ' The cache is replaced even when no record matches, and an edit then uses that
                ' empty result as its reference.
                _cachedSettings = settings
                ' The "" comparison also counts a Nothing title as empty. In that case the
                ' controls and toolbar stay as they were.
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

        ''' <summary>
        ''' While _hasChanges is True, shows in MyTextBox4 the Amount of the StateHolder named by
        ''' SearchComboBox1's text. In edit mode, typing in the combo box changes nothing. The
        ''' handler runs on every text change, so each keystroke makes one ParseStateHolder lookup.
        ''' </summary>
        Private Sub UpdateStatusText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchComboBox1.TextChanged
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
            ' This is an exact comparison with 0. Any other amount, negative ones included, is
            ' shown with ToString.
            isZero = holder.Amount = 0
            If isZero Then
                SetControlText(GetMyTextBox4(Me), Localization.ResourceStrings.GetText(4224))
            Else
                SetControlText(GetMyTextBox4(Me), holder.Amount.ToString())
            End If
        End Sub

        ''' <summary>
        ''' Handles PngButton1's MouseClick on the UI thread, so the form stops responding until the
        ''' scan ends. Each candidate is checked with TitleExists, the same lookup that enforces
        ''' uniqueness when saving.
        ''' </summary>
        Private Sub RunNumericScan(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PngButton1.MouseClick
            Dim candidate As Integer

            ' Codes from 800000 to 900000 inclusive are tried in order, and the first unused one
            ' is written to the box. That can mean up to 100001 lookups.
            For candidate = 800000 To 900000
                Try
                    ' Integer.ToString gives plain digits such as "800000", the same form in which
                    ' a typed title is checked.
                    Dim isFree As Boolean = Not TitleExists(candidate.ToString())
                    If isFree Then
                        ' GetSourcePathBox returns MyTextBox1. If every candidate is taken, the
                        ' loop ends and the box keeps its old text.
                        SetControlText(GetSourcePathBox(Me), candidate.ToString())
                        Return
                    End If
                Catch ex As Exception
                    ' The first exception from a lookup ends the scan without a message and leaves
                    ' the box unchanged.
                    Return
                End Try
            Next
        End Sub

        ''' <summary>
        ''' Exports the grid behind the same permission check as saving. It passes the same resource
        ''' text and the same two AppSettings values from Slot09, so both buttons get the same
        ''' answer for a given user.
        ''' </summary>
        Private Sub InitializeFormData(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
            Dim allowed As Boolean
            Dim exported As Boolean

            allowed = HasPermission(Localization.ResourceStrings.GetText(4256), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim deniedDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(4242), Localization.ResourceStrings.GetText(4188))
                ShowDialogBox(deniedDialog)
                Return
            End If

            ' ExportGridToFile receives the DataGridView itself and resource text 25332. Its
            ' Boolean result decides whether the confirmation below is shown.
            exported = DataExport.DataExporter.ExportGridToFile(GetMainGrid(Me), Localization.ResourceStrings.GetText(25332))
            ' A confirmation appears only when the exporter reports success. A false result gives
            ' no message.
            If exported Then
                Dim exportedDialog As Global.Dialogs.TitleDragForm = New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.GetText(25346), Localization.ResourceStrings.GetText(4188))
                ShowDialogBox(exportedDialog)
            End If
        End Sub

        ''' <summary>
        ''' Each Shared setter and getter below casts its Object argument with DirectCast. A control
        ''' of another type raises InvalidCastException, and a Nothing target passes the cast but
        ''' fails on the member access with NullReferenceException.
        ''' </summary>
        Friend Shared Sub SetTextBoxValue(ByVal target As Object, ByVal value As String)
            DirectCast(target, InputControls.CustomTextBox).HintText = value
        End Sub

        Friend Shared Sub SetTextBoxFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, InputControls.CustomTextBox).ShowContextMenu = value
        End Sub

        ''' <summary>
        ''' Sets the CustomTextBox DataType to one of its TextDataType values.
        ''' </summary>
        Friend Shared Sub SetHostLayoutMode(ByVal target As Object, ByVal value As InputControls.CustomTextBox.TextDataType)
            DirectCast(target, InputControls.CustomTextBox).DataType = value
        End Sub

        ''' <summary>
        ''' These two setters target a SearchComboBox: SetFieldCaption sets PlaceholderText, and
        ''' SetFieldRequired sets ShowContextMenu.
        ''' </summary>
        Friend Shared Sub SetFieldCaption(ByVal target As Object, ByVal value As String)
            DirectCast(target, SelectionControls.SearchComboBox).PlaceholderText = value
        End Sub

        Friend Shared Sub SetFieldRequired(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, SelectionControls.SearchComboBox).ShowContextMenu = value
        End Sub

        ''' <summary>
        ''' The ImageButton setters map by code, not by name. SetButtonImage sets DownImage,
        ''' SetButtonAltImage sets EnterImage and SetButtonBackImage sets LeaveImage. SetButtonText
        ''' sets Caption, SetButtonState sets Opacity and SetButtonColor sets TintColor.
        ''' </summary>
        Friend Shared Sub SetButtonImage(ByVal target As Object, ByVal value As System.Drawing.Image)
            DirectCast(target, App.Ui4.ImageButton).DownImage = value
        End Sub

        Friend Shared Sub SetButtonText(ByVal target As Object, ByVal value As String)
            DirectCast(target, App.Ui4.ImageButton).Caption = value
        End Sub

        Friend Shared Sub SetButtonAltImage(ByVal target As Object, ByVal value As System.Drawing.Image)
            DirectCast(target, App.Ui4.ImageButton).EnterImage = value
        End Sub

        Friend Shared Sub SetButtonState(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, App.Ui4.ImageButton).Opacity = value
        End Sub

        Friend Shared Sub SetButtonColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, App.Ui4.ImageButton).TintColor = value
        End Sub

        Friend Shared Sub SetButtonBackImage(ByVal target As Object, ByVal value As System.Drawing.Image)
            DirectCast(target, App.Ui4.ImageButton).LeaveImage = value
        End Sub

        ''' <summary>
        ''' The ProgressPanel setters call methods rather than set properties: SetPercentage,
        ''' SetShowPercentage, SetTickCount, SetMessageTitle and SetStatusText.
        ''' </summary>
        Friend Shared Sub SetSettingFloat(ByVal target As Object, ByVal value As Single)
            DirectCast(target, ProgressUI.ProgressPanel).SetPercentage(value)
        End Sub

        Friend Shared Sub SetSettingBool(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, ProgressUI.ProgressPanel).SetShowPercentage(value)
        End Sub

        Friend Shared Sub SetSettingLong(ByVal target As Object, ByVal value As Long)
            DirectCast(target, ProgressUI.ProgressPanel).SetTickCount(value)
        End Sub

        Friend Shared Sub SetSettingKey(ByVal target As Object, ByVal value As String)
            DirectCast(target, ProgressUI.ProgressPanel).SetMessageTitle(value)
        End Sub

        Friend Shared Sub SetSettingLabel(ByVal target As Object, ByVal value As String)
            DirectCast(target, ProgressUI.ProgressPanel).SetStatusText(value)
        End Sub

        ''' <summary>
        ''' The pictures of the code button (rest, pressed, hover) and of the toolbar; the five record
        ''' buttons share theirs with the other record screens. The import button's is not known.
        ''' </summary>
        Friend Shared Function GetSharedResourceOne() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage015()
        End Function

        Friend Shared Function GetSharedResourceTwo() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage017()
        End Function

        Friend Shared Function GetSharedResourceThree() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage016()
        End Function

        Friend Shared Function GetSharedResourceFour() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage013()
        End Function

        Friend Shared Function GetSharedResourceFive() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage014()
        End Function

        Friend Shared Function GetSharedResourceSix() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage010()
        End Function

        Friend Shared Function GetSharedResourceSeven() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage003()
        End Function

        Friend Shared Function GetSharedResourceEight() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage001()
        End Function

        Friend Shared Function GetSharedResourceNine() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage004()
        End Function

        Friend Shared Function GetSharedResourceTen() As System.Drawing.Image
            ' Returns Nothing, so any Image property assigned from it ends up with no image.
            Return Nothing
        End Function

        ''' <summary>
        ''' The code names the record buttons new, edit, delete, cancel and save as ToolStripLabel1,
        ''' ToolStripLabel2, ToolStripButton2, ToolStripButton1 and ToolStripButton3; the designer
        ''' makes them ToolStripButton1 to 5 in that order.
        ''' </summary>
        Friend Shared Function GetToolStripLabel1(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).ToolStripButton1
        End Function

        Friend Shared Function GetToolStripLabel2(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).ToolStripButton2
        End Function

        Friend Shared Function GetToolStripButton2(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).ToolStripButton3
        End Function

        Friend Shared Function GetToolStripButton1(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).ToolStripButton4
        End Function

        Friend Shared Function GetToolStripButton3(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).ToolStripButton5
        End Function

        ''' <summary>
        ''' Accepts any ToolStripItem. The five getters above hand it ToolStripButton1 to 5.
        ''' </summary>
        Friend Shared Sub SetToolStripItemEnabled(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.Windows.Forms.ToolStripItem).Enabled = value
        End Sub

        ''' <summary>
        ''' Returns MyTextBox1, the box RunNumericScan writes a free code into.
        ''' </summary>
        Friend Shared Function GetSourcePathBox(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).MyTextBox1
        End Function

        ''' <summary>
        ''' Returns SearchComboBox1, whose text UpdateStatusText passes to ParseStateHolder.
        ''' </summary>
        Friend Shared Function GetMyTextBox3(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).SearchComboBox1
        End Function

        ''' <summary>
        ''' Returns MyTextBox4, where UpdateStatusText shows the amount.
        ''' </summary>
        Friend Shared Function GetMyTextBox4(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).MyTextBox4
        End Function

        ''' <summary>
        ''' DataGridView2 is the grid every handler here reads and sizes. Its RowsAdded,
        ''' RowsRemoved, SelectionChanged and MouseClick events are handled above.
        ''' </summary>
        Friend Shared Function GetMainGrid(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).DataGridView2
        End Function

        ''' <summary>
        ''' The grid's loader, which Load, delete and save restart.
        ''' </summary>
        Friend Shared Function GetHostControl(ByVal target As Object) As Object
            Return DirectCast(target, DataEntryForm).BackgroundWorker1
        End Function

        Friend Shared Sub SetHostFlagA(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
        End Sub

        Friend Shared Sub SetHostFlagB(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
        End Sub

        ''' <summary>
        ''' ApplyEdits checks this before each RefreshHost call, so RunWorkerAsync is not called
        ''' while the worker is running.
        ''' </summary>
        Friend Shared Function GetHostState(ByVal target As Object) As Boolean
            Return DirectCast(target, System.ComponentModel.BackgroundWorker).IsBusy
        End Function

        ''' <summary>
        ''' RunWorkerAsync raises DoWork on a thread-pool thread and returns at once. The grid
        ''' changes later, through RunBackgroundLoad and OnLoadCompleted.
        ''' </summary>
        Friend Shared Sub RefreshHost(ByVal target As Object)
            DirectCast(target, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub

        ''' <summary>
        ''' Modal; every caller here discards the DialogResult.
        ''' </summary>
        Friend Shared Function ShowDialogBox(ByVal target As Object) As System.Windows.Forms.DialogResult
            Return DirectCast(target, System.Windows.Forms.Form).ShowDialog()
        End Function

        Friend Shared Function GetControlText(ByVal target As Object) As String
            Return DirectCast(target, System.Windows.Forms.Control).Text
        End Function

        Friend Shared Sub SetControlText(ByVal target As Object, ByVal value As String)
            DirectCast(target, System.Windows.Forms.Control).Text = value
        End Sub

        ''' <summary>
        ''' CStr(Nothing) gives Nothing, and VB's Trim returns "" for Nothing, so a Nothing title
        ''' counts as blank. Trim removes leading and trailing spaces.
        ''' </summary>
        Friend Shared Function TrimText(ByVal value As Object) As String
            Return Trim(CStr(value))
        End Function

        ''' <summary>
        ''' OnGridMouseDown passes the cell value through this before the DirectCast to String.
        ''' </summary>
        Friend Shared Function ConvertValue(ByVal value As Object) As Object
            Return System.Runtime.CompilerServices.RuntimeHelpers.GetObjectValue(value)
        End Function

        ''' <summary>
        ''' Control.Invoke runs the delegate on the thread that owns the control and waits for it to
        ''' return.
        ''' </summary>
        Friend Shared Sub InvokeOnControl(ByVal target As Object, ByVal method As System.Delegate, ByVal args As Object())
            DirectCast(target, System.Windows.Forms.Control).Invoke(method, args)
        End Sub

        Friend Shared Sub SetDataSource(ByVal target As Object, ByVal value As Object)
            DirectCast(target, System.Windows.Forms.DataGridView).DataSource = value
        End Sub

        Friend Shared Function GetDataSourceObject(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridView).DataSource
        End Function

        ''' <summary>
        ''' ClearSelection only deselects; the rows and their data stay as they are.
        ''' </summary>
        Friend Shared Sub ResetGrid(ByVal target As Object)
            DirectCast(target, System.Windows.Forms.DataGridView).ClearSelection()
        End Sub

        ''' <summary>
        ''' This is the height of the whole control, borders included. The filler formula treats it
        ''' as the space for the header and all rows.
        ''' </summary>
        Friend Shared Function GetGridHeight(ByVal target As Object) As Integer
            Return DirectCast(target, System.Windows.Forms.Control).Height
        End Function

        ''' <summary>
        ''' RowCount counts every row, the filler included.
        ''' </summary>
        Friend Shared Function GetGridRowCount(ByVal target As Object) As Integer
            Return DirectCast(target, System.Windows.Forms.DataGridView).RowCount
        End Function

        Friend Shared Function GetColumnHeadersHeight(ByVal target As Object) As Integer
            Return DirectCast(target, System.Windows.Forms.DataGridView).ColumnHeadersHeight
        End Function

        Friend Shared Function GetGridRowTemplate(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridView).RowTemplate
        End Function

        ''' <summary>
        ''' Returns Nothing when the grid has no current cell.
        ''' </summary>
        Friend Shared Function GetCurrentCell(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridView).CurrentCell
        End Function

        Friend Shared Function GetColumns(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridView).Columns
        End Function

        Friend Shared Function GetColumnCount(ByVal target As Object) As Integer
            Return DirectCast(target, System.Windows.Forms.DataGridViewColumnCollection).Count
        End Function

        Friend Shared Function GetColumn(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridViewColumnCollection)(index)
        End Function

        Friend Shared Sub SetSortMode(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewColumnSortMode)
            DirectCast(target, System.Windows.Forms.DataGridViewColumn).SortMode = value
        End Sub

        Friend Shared Function GetRows(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridView).Rows
        End Function

        Friend Shared Function GetRowCollectionCount(ByVal target As Object) As Integer
            Return DirectCast(target, System.Windows.Forms.DataGridViewRowCollection).Count
        End Function

        ''' <summary>
        ''' Throws ArgumentOutOfRangeException for an index outside the rows, such as -1 when the
        ''' grid is empty.
        ''' </summary>
        Friend Shared Function GetRow(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridViewRowCollection)(index)
        End Function

        Friend Shared Function GetSelectedRows(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridView).SelectedRows
        End Function

        ''' <summary>
        ''' Throws ArgumentOutOfRangeException when no row is selected. ValidateGridRows depends on
        ''' its Catch to absorb that.
        ''' </summary>
        Friend Shared Function GetSelectedRow(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridViewSelectedRowCollection)(index)
        End Function

        Friend Shared Function GetRowIndex(ByVal target As Object) As Integer
            Return DirectCast(target, System.Windows.Forms.DataGridViewRow).Index
        End Function

        Friend Shared Function GetRowHeight(ByVal target As Object) As Integer
            Return DirectCast(target, System.Windows.Forms.DataGridViewRow).Height
        End Function

        Friend Shared Sub SetGridRowHeight(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, System.Windows.Forms.DataGridViewRow).Height = value
        End Sub

        Friend Shared Sub SetRowReadOnly(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.Windows.Forms.DataGridViewRow).ReadOnly = value
        End Sub

        Friend Shared Function GetHeaderCell(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridViewRow).HeaderCell
        End Function

        Friend Shared Function GetCells(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridViewRow).Cells
        End Function

        Friend Shared Function GetCell(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridViewCellCollection)(index)
        End Function

        Friend Shared Function GetCellRowIndex(ByVal target As Object) As Integer
            Return DirectCast(target, System.Windows.Forms.DataGridViewCell).RowIndex
        End Function

        Friend Shared Function GetCellValue(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridViewCell).Value
        End Function

        Friend Shared Sub SetCellValue(ByVal target As Object, ByVal value As Object)
            DirectCast(target, System.Windows.Forms.DataGridViewCell).Value = value
        End Sub

        ''' <summary>
        ''' Both settings values go through CStr before al.AccessChecker.edk, and its result is
        ''' returned unchanged.
        ''' </summary>
        Friend Shared Function HasPermission(ByVal code As String, ByVal rights As Object, ByVal role As Object) As Boolean
            Return al.AccessChecker.edk(code, CStr(rights), CStr(role))
        End Function

        ''' <summary>
        ''' The members (App.Timing.SessionState) go through App.Data2.DataAccess12: the card number
        ''' is Title, the second unique key Caption.
        ''' </summary>
        Friend Shared Function LoadTableData() As Object
            Return App.Data2.DataAccess12.LoadTable()
        End Function

        ''' <summary>
        ''' ApplyEdits and RunNumericScan both call this with a title string.
        ''' </summary>
        Friend Shared Function TitleExists(ByVal code As Object) As Boolean
            Return App.Data2.DataAccess12.CheckRecordExists(code)
        End Function

        ''' <summary>
        ''' Backs the caption uniqueness check in ApplyEdits.
        ''' </summary>
        Friend Shared Function CaptionExists(ByVal caption As Object) As Boolean
            Return App.Data2.DataAccess12.HasPendingRecord(caption)
        End Function

        ''' <summary>
        ''' Returns Object; OnGridMouseDown casts it to SessionState.
        ''' </summary>
        Friend Shared Function LoadSettings(ByVal code As Object) As Object
            Return App.Data2.DataAccess12.ReadRecordDetailed(code)
        End Function

        Friend Shared Function InsertSettings(ByVal record As Object) As Boolean
            Return App.Data2.DataAccess12.InsertRecord(record)
        End Function

        ''' <summary>
        ''' code is the title used to find the stored record. ApplyEdits passes the cached title,
        ''' while the record carries the new one.
        ''' </summary>
        Friend Shared Function UpdateSettings(ByVal record As Object, ByVal code As Object) As Boolean
            Return App.Data2.DataAccess12.UpdateRecord(record, code)
        End Function

        ''' <summary>
        ''' Deletes by code through DataAccess12.DeleteRecord and returns its Boolean result.
        ''' </summary>
        Friend Shared Function ProcessSourcePath(ByVal code As Object) As Boolean
            Return App.Data2.DataAccess12.DeleteRecord(code)
        End Function

        ''' <summary>
        ''' The member type named in the combo box (App.Models4.StateHolder), as ce.IconModel keeps it.
        ''' </summary>
        Friend Shared Function ParseStateHolder(ByVal title As Object) As Object
            ' Passes the combo box text to OleDbHelpers.ReadRecord. UpdateStatusText casts the
            ' result to StateHolder.
            Return Persistence.OleDbHelpers.ReadRecord(title)
        End Function

        ''' <summary>
        ''' Returns the Boolean from BindFileToGrid, which is given the grid and a path.
        ''' </summary>
        Friend Shared Function LoadFileIntoGrid(ByVal grid As Object, ByVal path As Object) As Boolean
            Return DataExport.DataExporter.BindFileToGrid(grid, path)
        End Function
    End Class
End Namespace

Namespace App.Forms3
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Runs when ToolStripButton7 is clicked and saves the grid as one order. Four gates come
        ''' first, and each shows a dialog and returns before anything is written: the access check,
        ''' a grid with at least two rows, a stored header for the code that does not already carry
        ''' the saved status, and an OK from the confirmation. The save then writes the header and
        ''' deletes the stored lines for the code. For each grid line it updates or inserts a stock
        ''' row and inserts the line again, then resets the form for the next order.
        ''' </summary>
        Private Sub OnFormLoad2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
            Dim allowed As Boolean
            ' Both extra arguments come from AppCore.Settings2.Slot09 cast to bi.AppSettings. The
            ' cast throws InvalidCastException if that slot holds another type. A False result
            ' stops the handler before the grid is examined.
            allowed = EvaluateFlag(ho.ResourceStrings.GetString(4400), DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwk, DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim deniedDialog As Global.Dialogs.TitleDragForm
                ' All four information dialogs in this handler use the same title string 4188 and
                ' differ only in their message string.
                deniedDialog = New Global.Dialogs.TitleDragForm(ho.ResourceStrings.GetString(4242), ho.ResourceStrings.GetString(4188))
                ShowDialogForm(deniedDialog)
                Return
            End If

            Dim isEmpty As Boolean
            ' The last grid row is never read as an order line, because both loops below stop at
            ' count - 2. A count of 0 or 1 therefore means there are no lines to save.
            isEmpty = GetGridRowCount(Me.DataGridView1) <= 1
            If isEmpty Then
                Dim emptyDialog As Global.Dialogs.TitleDragForm
                emptyDialog = New Global.Dialogs.TitleDragForm(ho.ResourceStrings.GetString(51038), ho.ResourceStrings.GetString(4188))
                ShowDialogForm(emptyDialog)
                Return
            End If

            Dim existing As db.FileRecord
            existing = New db.FileRecord()
            ' The header is looked up through DataGateway.ReadRecord, keyed by the text in
            ' MyLineTextBox3. That same text box supplies the code for the confirmation, the
            ' header, the line deletion and every line's Title. Changing which box holds the code
            ' means changing all of those reads.
            existing = DirectCast(ToDisplayValue(GetTextBoxText(ReadMyLineTextBox3(Me))), db.FileRecord)
            Dim exists As Boolean
            ' The comparison is binary, so case matters. The header written later in this handler
            ' gets this same status string as Text1. Once a code has been saved, every later
            ' attempt with that code stops here.
            exists = CompareStrings(existing.Text1, ho.ResourceStrings.GetString(50956), False) = 0
            If exists Then
                Dim existsDialog As Global.Dialogs.TitleDragForm
                existsDialog = New Global.Dialogs.TitleDragForm(ho.ResourceStrings.GetString(51060), ho.ResourceStrings.GetString(4188))
                ShowDialogForm(existsDialog)
                Return
            End If

            Dim confirmDialog As App.Dialogs2.ConfirmDialog
            ' The message is the code placed between two resource strings. The second argument is
            ' the dialog's title.
            confirmDialog = New App.Dialogs2.ConfirmDialog(CStr(ConcatThreeStrings(ho.ResourceStrings.GetString(50746), GetTextBoxText(ReadMyLineTextBox3(Me)), ho.ResourceStrings.GetString(51076))), ho.ResourceStrings.GetString(12512))
            Dim confirmed As Boolean
            ' Only OK continues. Cancel or closing the dialog returns before anything is written
            ' or disabled.
            confirmed = ShowDialogForm(confirmDialog) = System.Windows.Forms.DialogResult.OK
            If Not confirmed Then
                Return
            End If

            ' Disabling the form blocks clicks and edits while the writes run. The form is enabled
            ' again only near the end, after the grid and text boxes have been reset.
            SetControlEnabled2(Me, False)
            Dim totalQuantity As Long
            totalQuantity = 0
            Dim totalAmount As Double
            totalAmount = 0
            Dim lastIndex As Integer
            ' With 5 grid rows, lastIndex is 3, so rows 0 to 3 are read and row 4 is skipped. The
            ' empty check above guarantees at least one pass.
            lastIndex = GetGridRowCount(Me.DataGridView1) - 2
            ' The totals are gathered in their own pass over the grid because the header stores
            ' them, and the header is written before any line.
            For i As Integer = 0 To lastIndex
                Dim entry As TimedRecords.TimedRecord
                entry = New TimedRecords.TimedRecord()
                entry = ReadEntry(i)
                ' The running quantity goes through RoundNumber and is then cast to Long after
                ' every addition. Fractional weights are therefore folded into a whole total one
                ' line at a time, not once at the end.
                totalQuantity = CLng(RoundNumber(totalQuantity + entry.Weight))
                ' The amount is kept as an unrounded Double. For example, 3 at 25.5 plus 2 at 10
                ' gives 96.5.
                totalAmount += entry.Weight * entry.Ratio
            Next

            Dim order As db.FileRecord
            order = New db.FileRecord()
            Dim picker As DateTimePicker
            picker = New DateTimePicker()
            ' This combines the date typed in the date box with the current hour, minute and
            ' second. The picker only carries the parsed value; it is never shown.
            Dim currentTime As Date = GetNow()
            ' The typed date and the current hour, minute and second are joined with resource
            ' separators and parsed by CDate. The time parts are not zero-padded, so 9:05:07
            ' contributes "9", "5" and "7". Text that does not parse throws InvalidCastException.
            ' A parsed value outside the picker's MinDate to MaxDate throws
            ' ArgumentOutOfRangeException. Either exception happens after the form has been
            ' disabled.
            SetPickerValue(picker, ParseDate(ConcatStrings(New String() {CStr(GetTextBoxText(ReadMyLineTextBox4(Me))), ho.ResourceStrings.GetString(7978), currentTime.Hour.ToString(), ho.ResourceStrings.GetString(50676), currentTime.Minute.ToString(), ho.ResourceStrings.GetString(50676), currentTime.Second.ToString()})))
            ' Formatting with string 4084 and parsing the result again keeps only the parts of the
            ' value that this format writes out. The line loop repeats the same expression on the
            ' same unchanged picker, so the header and every line get an identical timestamp.
            order.RecordDate = ParseDate(FormatValue(GetPickerValue(picker), ho.ResourceStrings.GetString(4084)))
            order.Code = GetTextBoxText(ReadMyLineTextBox3(Me))
            order.Text2 = GetTextBoxText(ReadMyLineTextBox2(Me))
            ' The same settings value is written to each line's Note in the loop below.
            order.Text3 = DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwf
            ' Amount1 holds the rounded whole quantity and Amount2 holds the unrounded amount from
            ' the first pass.
            order.Amount1 = totalQuantity
            order.Amount2 = totalAmount
            order.Text1 = ho.ResourceStrings.GetString(50956)

            Dim isValid As Boolean
            ' RecordExists decides whether the stored header is updated or a new one is inserted.
            ' The Boolean results of both calls are not checked, and the save goes on either way.
            isValid = IsValidEntry(GetTextBoxText(ReadMyLineTextBox3(Me)))
            If isValid Then
                IsActiveEntry(order)
            Else
                IsLockedEntry(order)
            End If
            ' This deletes the lines stored under the code through OleDbGateway before the loop
            ' inserts the grid's lines. A line is inserted only when the stock write for it
            ' returns True. A line whose stock write returns False is therefore not stored again.
            IsBlankValue(GetTextBoxText(ReadMyLineTextBox3(Me)))

            Dim lastRow As Integer
            ' The grid has not changed since the first pass, so this bound equals the earlier one
            ' and both loops read the same rows.
            lastRow = GetGridRowCount(Me.DataGridView1) - 2
            For j As Integer = 0 To lastRow
                Dim item As TimedRecords.TimedRecord
                item = New TimedRecords.TimedRecord()
                ' Each line is read from the grid again rather than kept from the first pass. The
                ' header fields set below therefore go onto fresh records.
                item = ReadEntry(j)
                ' Every line gets the header's timestamp, order number, operator and status value.
                item.CreatedAt = ParseDate(FormatValue(GetPickerValue(picker), ho.ResourceStrings.GetString(4084)))
                item.Title = GetTextBoxText(ReadMyLineTextBox3(Me))
                item.Note = DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwf
                item.Payload = ho.ResourceStrings.GetString(50956)
                Dim reportData As dd.AppState
                reportData = New dd.AppState()
                ' The stock row is fetched with the line after the header's timestamp, code,
                ' operator and status have been copied onto it.
                reportData = DirectCast(GetFormattedText(item), dd.AppState)
                Dim hasRegion As Boolean
                ' When the record built from this line already has a region, only its weight is
                ' replaced. Otherwise a full record is built from the line.
                hasRegion = CompareStrings(reportData.nzh, "", False) <> 0
                If hasRegion Then
                    ' The stored weight is replaced by this line's weight, not added to it.
                    reportData.nzs = item.Weight
                    Dim numericFormat As Boolean
                    ' Only a True from UpdateRecordCommand lets the line itself be inserted.
                    numericFormat = IsNumericFormat(reportData)
                    If numericFormat Then
                        IsRequiredValue(item)
                    End If
                Else
                    ' BuildReportData fills every field of the new stock row. Only a True from
                    ' InsertRecordCommand lets the line be inserted.
                    reportData = BuildReportData(item)
                    Dim emptyFormat As Boolean
                    emptyFormat = IsFormatEmpty(reportData)
                    If emptyFormat Then
                        IsRequiredValue(item)
                    End If
                End If
            Next

            ' Resetting happens only after every line is processed, so the grid is not cleared
            ' while ReadEntry still reads it.
            ConfigureColumns()
            pxg()
            ' The code box gets a fresh code from GenerateUniqueCode, so the next save is checked
            ' against a different header.
            SetTextBoxText(ReadMyLineTextBox3(Me), GetStoredValue())
            ' The date box is reset from the form's own DateTimePicker1, formatted with string
            ' 50408, not from the local picker used during the save.
            SetTextBoxText(ReadMyLineTextBox4(Me), FormatValue(GetPickerValue(ReadDateTimePicker1(Me)), ho.ResourceStrings.GetString(50408)))
            ' Clearing the customer name here means the next order starts blank.
            SetTextBoxText(ReadMyLineTextBox2(Me), "")
            SetControlEnabled2(Me, True)
            FocusBaseControl(Me)
            Dim doneDialog As Global.Dialogs.TitleDragForm
            doneDialog = New Global.Dialogs.TitleDragForm(ho.ResourceStrings.GetString(51094), ho.ResourceStrings.GetString(4188))
            ' The completion dialog comes last, after the form has been enabled and focused again.
            ShowDialogForm(doneDialog)
        End Sub

        ''' <summary>
        ''' Fields come partly from the line and partly from the entry that GetConfigEntry returns
        ''' for it.
        ''' </summary>
        Private Function BuildReportData(ByVal item As TimedRecords.TimedRecord) As dd.AppState
            ' The entry from Global.Data.OleDbDataAccess.ReadRecord supplies nzk, nzu, nzw and
            ' nzx. Every other field comes from the line or from a lookup keyed by it.
            Dim layout As Startup.StartupState
            layout = New Startup.StartupState()
            layout = DirectCast(GetConfigEntry(item), Startup.StartupState)
            Dim s As dd.AppState
            s = New dd.AppState()
            s.nzh = item.Region
            s.nzi = item.Owner
            ' nzj holds the text result of AppCore.Settings2.ExecuteSteps on the trimmed Region,
            ' with 2 as the second argument.
            s.nzj = ToText(AppCore.Settings2.ExecuteSteps(TrimText(item.Region), 2L))
            s.nzk = layout.Footer
            s.nzl = item.Channel
            s.nzm = item.Reference
            ' If LookupIndexedValue returns Nothing, DirectCast also yields Nothing and reading
            ' Title throws NullReferenceException.
            s.nzn = DirectCast(LookupIndexedValue(item.Reference), App.Entities.Record).Title
            s.nzo = item.Remarks
            s.nzp = item.Summary
            s.nzq = item.Details
            s.nzr = item.Source
            ' The line's weight goes into nzs here, just as the update branch of the save puts it
            ' there, so both paths record the same weight.
            s.nzs = item.Weight
            s.nzt = item.Tag
            s.nzu = layout.Offset
            s.nzv = item.Ratio
            s.nzw = layout.Width
            s.nzx = layout.Tag
            Return s
        End Function

        ''' <summary>
        ''' Runs on every resize of DataGridView1, including the resizes that come from the form's
        ''' layout.
        ''' </summary>
        Private Sub RefreshGrid(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Resize
            Try
                Dim singleRow As Boolean
                ' A count of 1 means only the row that is never saved as a line. That row is
                ' stretched to the grid's full height.
                singleRow = GetGridRowCount(Me.DataGridView1) = 1
                If singleRow Then
                    ' Any exception from resizing is swallowed, so a failed resize leaves the grid
                    ' as it was.
                    SetGridRowHeight(GetRowAt(GetGridRows(Me.DataGridView1), 0), GetControlHeight(Me.DataGridView1))
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnEditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
            Dim editBox As TextBox
            ' TryCast gives Nothing when the editing control is not a TextBox, and the calls below
            ' then receive Nothing.
            editBox = TryCast(GetEditingControl(e), TextBox)
            ' Replacing the default context menu and turning off shortcuts stops text from being
            ' pasted past the key filter.
            SetControlContextMenuStrip(editBox, Me.ContextMenuStrip1)
            SetShortcutsEnabled(editBox, False)
            ' DataGridView reuses its editing control. Removing the handler before adding it keeps
            ' it attached once instead of once per edit.
            RemoveKeyPressHandler(editBox, New KeyPressEventHandler(AddressOf FilterKeyPress))
            AddKeyPressHandler(editBox, New KeyPressEventHandler(AddressOf FilterKeyPress))
        End Sub

        ''' <summary>
        ''' Attached to the grid's editing TextBox whenever editing starts. For example, '7' and
        ''' Backspace pass, while 'a', '.', '-' and Enter are suppressed. Only whole numbers without
        ''' a sign can be typed. Char.IsDigit also accepts decimal digits from other scripts.
        ''' </summary>
        Private Sub FilterKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
            Dim block As Boolean
            ' This blocks Enter (13) and any character IsNumberChar rejects, except Backspace (8),
            ' which stays allowed so digits can be deleted.
            block = (GetKeyChar(e) = ChrW(13)) Or (Not IsNumberChar(GetKeyChar(e)) And Not (GetKeyChar(e) = ChrW(8)))
            ' Setting Handled stops the character from reaching the TextBox.
            If block Then
                SetKeyHandled(e, True)
            End If
        End Sub

        Private Sub OnFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
            ' Closing sets IsRolesLoaded to False on an App.Forms4.MainForm. That form is the
            ' BSForm of d.AppContext.Current after a cast to d.AppContext.HostForm. If either cast
            ' fails, InvalidCastException is thrown out of the FormClosing handler.
            DirectCast(GetBaseForm(GetSecondaryAppValue()), App.Forms4.MainForm).IsRolesLoaded = False
        End Sub

        ''' <summary>
        ''' These shared helpers cast with DirectCast, so a target or value of the wrong type throws
        ''' InvalidCastException.
        ''' </summary>
        Friend Shared Sub AddLoadHandler(ByVal target As Object, ByVal handler As Object)
            ' The handler must already be a System.EventHandler. A delegate of any other type
            ' fails the cast and is not converted.
            AddHandler DirectCast(target, System.Windows.Forms.Form).Load, DirectCast(handler, System.EventHandler)
        End Sub

        Friend Shared Sub AddFormClosingHandler(ByVal target As Object, ByVal handler As Object)
            ' The handler must already be a FormClosingEventHandler, or the cast throws.
            AddHandler DirectCast(target, System.Windows.Forms.Form).FormClosing, DirectCast(handler, System.Windows.Forms.FormClosingEventHandler)
        End Sub

        Friend Shared Sub DisposeObject(ByVal target As Object)
            ' Dispose is called through IDisposable, so any disposable object can be passed here,
            ' not only forms.
            DirectCast(target, System.IDisposable).Dispose()
        End Sub

        Friend Shared Sub DisposeForm(ByVal target As Object, ByVal disposing As Boolean)
            ' Dispose(disposing) is the protected overload. It is reachable here because this
            ' helper is a member of MainForm.
            DirectCast(target, MainForm).Dispose(disposing)
        End Sub

        Friend Shared Sub SetToolStrip1(ByVal target As Object, ByVal value As Object)
            ' Each of these setters stores a value in the matching field of the given MainForm.
            ' The value must be that field's control type or a subtype, or the cast throws.
            DirectCast(target, MainForm).ToolStrip1 = DirectCast(value, System.Windows.Forms.ToolStrip)
        End Sub

        Friend Shared Sub SetToolStripButton1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton1 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Sub SetToolStripSeparator1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripSeparator1 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
        End Sub

        Friend Shared Sub SetToolStripButton2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton2 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Sub SetToolStripSeparator2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripSeparator2 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
        End Sub

        Friend Shared Sub SetToolStripButton3(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton3 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Sub SetToolStripSeparator3(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripSeparator3 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
        End Sub

        Friend Shared Sub SetToolStripButton4(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton4 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Sub SetToolStripSeparator4(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripSeparator4 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
        End Sub

        Friend Shared Sub SetToolStripButton5(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton5 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Sub SetToolStripSeparator5(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripSeparator5 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
        End Sub

        Friend Shared Sub SetToolStripButton6(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton6 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Sub SetToolStripSeparator6(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripSeparator6 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
        End Sub

        Friend Shared Sub SetToolStripButton7(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton7 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Sub SetMyPanel1(ByVal target As Object, ByVal value As Object)
            ' MyPanel1 and MyPanel2 hold FormControls.HoverTrackingPanel instances, not standard
            ' panels.
            DirectCast(target, MainForm).MyPanel1 = DirectCast(value, FormControls.HoverTrackingPanel)
        End Sub

        Friend Shared Sub SetCrystalButton2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).CrystalButton2 = DirectCast(value, Handlers.StyledButton)
        End Sub

        Friend Shared Sub SetMyTextBox3(ByVal target As Object, ByVal value As Object)
            ' MyTextBox3 is an InputControls.CustomTextBox, while MyLineTextBox2, MyLineTextBox3
            ' and MyLineTextBox4 are TextControls.UnderlinedTextBox controls.
            DirectCast(target, MainForm).MyTextBox3 = DirectCast(value, InputControls.CustomTextBox)
        End Sub

        Friend Shared Sub SetMyLineTextBox4(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).MyLineTextBox4 = DirectCast(value, TextControls.UnderlinedTextBox)
        End Sub

        Friend Shared Sub SetDateTimePicker1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).DateTimePicker1 = DirectCast(value, System.Windows.Forms.DateTimePicker)
        End Sub

        Friend Shared Sub SetLabel5(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).Label5 = DirectCast(value, System.Windows.Forms.Label)
        End Sub

        Friend Shared Sub SetLabel4(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).Label4 = DirectCast(value, System.Windows.Forms.Label)
        End Sub

        Friend Shared Sub SetMyLineTextBox3(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).MyLineTextBox3 = DirectCast(value, TextControls.UnderlinedTextBox)
        End Sub

        Friend Shared Sub SetLabel3(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).Label3 = DirectCast(value, System.Windows.Forms.Label)
        End Sub

        Friend Shared Sub SetMyLineTextBox2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).MyLineTextBox2 = DirectCast(value, TextControls.UnderlinedTextBox)
        End Sub

        Friend Shared Sub SetSplitter1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).Splitter1 = DirectCast(value, System.Windows.Forms.Splitter)
        End Sub

        Friend Shared Sub SetMyPanel2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).MyPanel2 = DirectCast(value, FormControls.HoverTrackingPanel)
        End Sub

        Friend Shared Sub SetDataGridView1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).DataGridView1 = DirectCast(value, System.Windows.Forms.DataGridView)
        End Sub

        Friend Shared Sub SetContextMenuStrip1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ContextMenuStrip1 = DirectCast(value, System.Windows.Forms.ContextMenuStrip)
        End Sub

        Friend Shared Sub SetDeleteToolStripMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).DeleteToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Sub AssignBackgroundWorker(ByVal target As Object, ByVal value As Object)
            ' The worker is passed to SetWorker instead of being assigned to a field directly.
            DirectCast(target, MainForm).SetWorker(DirectCast(value, System.ComponentModel.BackgroundWorker))
        End Sub

        Friend Shared Function GetToolStrip1(ByVal target As Object) As Object
            ' These getters return the fields typed as Object, so callers cast them again before
            ' use.
            Return DirectCast(target, MainForm).ToolStrip1
        End Function

        Friend Shared Sub SuspendControlLayout(ByVal target As Object)
            ' SuspendLayout calls nest. Layout stays suspended until an equal number of
            ' ResumeLayout calls have been made. SuspendControlLayoutAgain does the same thing.
            DirectCast(target, System.Windows.Forms.Control).SuspendLayout()
        End Sub

        Friend Shared Function GetMyPanel1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyPanel1
        End Function

        Friend Shared Function GetMyPanel2(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyPanel2
        End Function

        Friend Shared Function GetDataGridView1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).DataGridView1
        End Function

        Friend Shared Sub BeginComponentInit(ByVal target As Object)
            ' Under the ISupportInitialize contract, each BeginInit is paired with EndInit on the
            ' same component.
            DirectCast(target, System.ComponentModel.ISupportInitialize).BeginInit()
        End Sub

        Friend Shared Function GetContextMenuStrip1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ContextMenuStrip1
        End Function

        Friend Shared Sub SuspendControlLayoutAgain(ByVal target As Object)
            DirectCast(target, System.Windows.Forms.Control).SuspendLayout()
        End Sub

        ''' <summary>
        ''' Color.FromArgb throws ArgumentException when a component is outside 0 to 255.
        ''' </summary>
        Friend Shared Function MakeColor(ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer) As System.Drawing.Color
            Return System.Drawing.Color.FromArgb(red, green, blue)
        End Function

        Friend Shared Sub SetToolStripBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, System.Windows.Forms.ToolStrip).BackColor = value
        End Sub

        Friend Shared Sub SetToolStripGripStyle(ByVal target As Object, ByVal value As System.Windows.Forms.ToolStripGripStyle)
            DirectCast(target, System.Windows.Forms.ToolStrip).GripStyle = value
        End Sub

        Friend Shared Sub SetStyledLabelAccentColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            ' These setters write BaseColor, ButtonText, the three alpha values and FocusTextColor
            ' of a Handlers.StyledButton.
            DirectCast(target, Handlers.StyledButton).BaseColor = value
        End Sub

        Friend Shared Sub SetStyledLabelTitle(ByVal target As Object, ByVal value As String)
            DirectCast(target, Handlers.StyledButton).ButtonText = value
        End Sub

        Friend Shared Sub SetStyledLabelIntA(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, Handlers.StyledButton).CoverAlpha = value
        End Sub

        Friend Shared Sub SetStyledLabelIntB(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, Handlers.StyledButton).DownAlpha = value
        End Sub

        Friend Shared Sub SetStyledLabelIntC(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, Handlers.StyledButton).EnterAlpha = value
        End Sub

        Friend Shared Sub SetStyledLabelColorB(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, Handlers.StyledButton).FocusTextColor = value
        End Sub

        Friend Shared Sub SetValueOptionText(ByVal target As Object, ByVal value As String)
            ' These setters write HintText, ShowHint and ShowContextMenu of an
            ' InputControls.CustomTextBox.
            DirectCast(target, InputControls.CustomTextBox).HintText = value
        End Sub

        Friend Shared Sub SetValueOptionFlagQ(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, InputControls.CustomTextBox).ShowHint = value
        End Sub

        Friend Shared Sub SetValueOptionFlagO(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, InputControls.CustomTextBox).ShowContextMenu = value
        End Sub

        ''' <summary>
        ''' The toolbar pictures: ReadSourceAcX is the image resource whose member sits at X's place
        ''' (Acd the first), as the save (Acd), delete (Acm) and new (Acp) buttons share them with the
        ''' other document screens.
        ''' </summary>
        Friend Shared Function ReadSourceAcd() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage001()
        End Function

        Friend Shared Function ReadSourceAcg() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage004()
        End Function

        Friend Shared Function ReadSourceAci() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage006()
        End Function

        Friend Shared Function ReadSourceAcl() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage009()
        End Function

        Friend Shared Function ReadSourceAcm() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage010()
        End Function

        Friend Shared Function ReadSourceAco() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage012()
        End Function

        Friend Shared Function ReadSourceAcp() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage013()
        End Function

        Friend Shared Function ReadMyLineTextBox2(ByVal target As Object) As Object
            ' The save handler reaches the code, customer and date boxes and the date picker
            ' through these readers.
            Return DirectCast(target, MainForm).MyLineTextBox2
        End Function

        Friend Shared Function ReadMyLineTextBox3(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyLineTextBox3
        End Function

        Friend Shared Function ReadMyLineTextBox4(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MyLineTextBox4
        End Function

        Friend Shared Function ReadDateTimePicker1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).DateTimePicker1
        End Function

        Friend Shared Function InvokeFormInitializer(ByVal target As Object) As Object
            ' Returns the BackgroundWorker1 field. Nothing is invoked or initialized.
            Return DirectCast(target, MainForm).BackgroundWorker1
        End Function

        Friend Shared Function GetTextBoxText(ByVal target As Object) As String
            Return DirectCast(target, System.Windows.Forms.Control).Text
        End Function

        Friend Shared Sub SetTextBoxText(ByVal target As Object, ByVal value As Object)
            ' CStr converts the value before assignment, and a value it cannot convert throws
            ' InvalidCastException.
            DirectCast(target, System.Windows.Forms.Control).Text = CStr(value)
        End Sub

        Friend Shared Function ShowDialogForm(ByVal target As Object) As System.Windows.Forms.DialogResult
            ' ShowDialog blocks until the dialog closes. It returns the DialogResult that the save
            ' handler compares with OK.
            Return DirectCast(target, System.Windows.Forms.Form).ShowDialog()
        End Function

        Friend Shared Sub SetControlEnabled2(ByVal target As Object, ByVal value As Boolean)
            ' A disabled form also keeps all of its child controls from taking input.
            DirectCast(target, System.Windows.Forms.Control).Enabled = value
        End Sub

        Friend Shared Sub FocusBaseControl(ByVal target As Object)
            ' Focus returns a Boolean, which is discarded here.
            DirectCast(target, System.Windows.Forms.Control).Focus()
        End Sub

        Friend Shared Function GetControlHeight(ByVal target As Object) As Integer
            Return DirectCast(target, System.Windows.Forms.Control).Height
        End Function

        Friend Shared Function GetPickerValue(ByVal target As Object) As Date
            Return DirectCast(target, System.Windows.Forms.DateTimePicker).Value
        End Function

        Friend Shared Sub SetPickerValue(ByVal target As Object, ByVal value As Date)
            ' Setting Value outside the picker's MinDate to MaxDate throws
            ' ArgumentOutOfRangeException.
            DirectCast(target, System.Windows.Forms.DateTimePicker).Value = value
        End Sub

        Friend Shared Function GetGridRowCount(ByVal target As Object) As Integer
            ' When the grid lets users add rows, RowCount includes the placeholder new row.
            Return DirectCast(target, System.Windows.Forms.DataGridView).RowCount
        End Function

        Friend Shared Function GetGridRows(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridView).Rows
        End Function

        Friend Shared Function GetRowAt(ByVal target As Object, ByVal index As Integer) As Object
            ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException. The resize
            ' handler asks for row 0 only when the count is 1.
            Return DirectCast(target, System.Windows.Forms.DataGridViewRowCollection)(index)
        End Function

        Friend Shared Function GetRowCells(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridViewRow).Cells
        End Function

        Friend Shared Function GetCellAt(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, System.Windows.Forms.DataGridViewCellCollection)(index)
        End Function

        Friend Shared Function GetCellValue(ByVal target As Object) As Object
            ' An empty cell can return Nothing.
            Return DirectCast(target, System.Windows.Forms.DataGridViewCell).Value
        End Function

        Friend Shared Sub SetGridRowHeight(ByVal target As Object, ByVal value As Integer)
            ' A height below the row's MinimumHeight throws ArgumentOutOfRangeException. The
            ' resize handler's Try catches that.
            DirectCast(target, System.Windows.Forms.DataGridViewRow).Height = value
        End Sub

        Friend Shared Function GetEditingControl(ByVal target As Object) As Object
            ' e.Control is the editing control, which the grid reuses from one edit to the next.
            Return DirectCast(target, System.Windows.Forms.DataGridViewEditingControlShowingEventArgs).Control
        End Function

        Friend Shared Sub SetControlContextMenuStrip(ByVal target As Object, ByVal value As Object)
            ' DirectCast lets Nothing through. A Nothing target therefore fails only when the
            ' property is set, with NullReferenceException. The same holds for the other setters
            ' here.
            DirectCast(target, System.Windows.Forms.Control).ContextMenuStrip = DirectCast(value, System.Windows.Forms.ContextMenuStrip)
        End Sub

        Friend Shared Sub SetShortcutsEnabled(ByVal target As Object, ByVal value As Boolean)
            ' With ShortcutsEnabled set to False, the TextBox ignores shortcut keys such as Ctrl+V
            ' and Ctrl+C.
            DirectCast(target, System.Windows.Forms.TextBoxBase).ShortcutsEnabled = value
        End Sub

        Friend Shared Sub AddKeyPressHandler(ByVal target As Object, ByVal handler As Object)
            AddHandler DirectCast(target, System.Windows.Forms.Control).KeyPress, DirectCast(handler, System.Windows.Forms.KeyPressEventHandler)
        End Sub

        Friend Shared Sub RemoveKeyPressHandler(ByVal target As Object, ByVal handler As Object)
            ' RemoveHandler matches delegates by equality. A new KeyPressEventHandler for the same
            ' method on the same form removes the one added earlier. When none is attached, the
            ' call does nothing.
            RemoveHandler DirectCast(target, System.Windows.Forms.Control).KeyPress, DirectCast(handler, System.Windows.Forms.KeyPressEventHandler)
        End Sub

        Friend Shared Function GetKeyChar(ByVal target As Object) As Char
            Return DirectCast(target, System.Windows.Forms.KeyPressEventArgs).KeyChar
        End Function

        Friend Shared Sub SetKeyHandled(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.Windows.Forms.KeyPressEventArgs).Handled = value
        End Sub

        Friend Shared Function IsNumberChar(ByVal value As Char) As Boolean
            ' Char.IsDigit accepts only decimal digits. Signs, separators and other numeric
            ' characters such as fractions are rejected.
            Return Char.IsDigit(value)
        End Function

        Friend Shared Function GetTableRows(ByVal target As Object) As Object
            Return DirectCast(target, System.Data.DataTable).Rows
        End Function

        Friend Shared Function GetDataRowCount(ByVal target As Object) As Integer
            Return DirectCast(target, System.Data.DataRowCollection).Count
        End Function

        Friend Shared Function GetDataRowAt(ByVal target As Object, ByVal index As Integer) As Object
            Return DirectCast(target, System.Data.DataRowCollection)(index)
        End Function

        Friend Shared Function GetDataRowValue(ByVal target As Object, ByVal index As Integer) As Object
            ' The value is read by column position. A database null comes back as DBNull.Value,
            ' not Nothing.
            Return DirectCast(target, System.Data.DataRow)(index)
        End Function

        Friend Shared Sub InvokeOnControl(ByVal target As Object, ByVal method As System.Delegate, ByVal args As Object())
            ' Invoke runs the delegate on the thread that owns the control. The caller waits for
            ' it to finish, and exceptions from the delegate are rethrown to the caller.
            DirectCast(target, System.Windows.Forms.Control).Invoke(method, args)
        End Sub

        Friend Shared Sub SetWorkerReportsProgress(ByVal target As Object, ByVal value As Boolean)
            ' ReportProgress throws InvalidOperationException unless this flag is True.
            DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
        End Sub

        Friend Shared Sub SetWorkerCancellable(ByVal target As Object, ByVal value As Boolean)
            ' CancelAsync throws InvalidOperationException unless this flag is True.
            DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
        End Sub

        Friend Shared Function IsWorkerBusy(ByVal target As Object) As Boolean
            Return DirectCast(target, System.ComponentModel.BackgroundWorker).IsBusy
        End Function

        Friend Shared Sub StartWorker(ByVal target As Object)
            ' RunWorkerAsync throws InvalidOperationException while the worker is busy. Checking
            ' IsWorkerBusy first avoids that.
            DirectCast(target, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub

        Friend Shared Function GetNow() As Date
            ' Now returns the local date and time.
            Return Now
        End Function

        Friend Shared Function FormatValue(ByVal value As Object, ByVal style As String) As String
            ' The VB Format function applies the style string to the value. For a Date, the style
            ' is a date and time pattern.
            Return Format(value, style)
        End Function

        Friend Shared Function ParseDate(ByVal value As Object) As Date
            ' CDate reads a string under the current culture. It throws InvalidCastException when
            ' the text is not a date.
            Return CDate(value)
        End Function

        Friend Shared Function RoundNumber(ByVal value As Double) As Double
            ' Math.Round rounds halves to the even neighbour. Folding the weights 2.5 and 2.5 one
            ' at a time gives Round(2.5) = 2, then Round(4.5) = 4. The saved quantity is therefore
            ' 4, not the exact sum of 5.
            Return Math.Round(value)
        End Function

        Friend Shared Function CompareStrings(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Integer
            ' With textCompare False the comparison is binary and case-sensitive, and equal
            ' strings return 0. Nothing compares equal to an empty string.
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(left), CStr(right), textCompare)
        End Function

        Friend Shared Function ConcatStrings(ByVal values As String()) As String
            ' String.Concat treats Nothing elements as empty strings.
            Return String.Concat(values)
        End Function

        Friend Shared Function ConcatThreeStrings(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Object
            ' The & operator treats a Nothing part as empty. The result is typed Object, so
            ' callers convert it with CStr again.
            Return CStr(first) & CStr(second) & CStr(third)
        End Function

        Friend Shared Function TrimText(ByVal value As Object) As String
            ' The VB Trim function removes only spaces at both ends, not tabs or line breaks.
            Return Trim(CStr(value))
        End Function

        Friend Shared Function ToText(ByVal value As Object) As String
            Return CStr(value)
        End Function

        Friend Shared Function EvaluateFlag(ByVal code As String, ByVal rights As Object, ByVal role As Object) As Boolean
            ' The result is whatever al.AccessChecker.edk returns for the code and the two values
            ' converted with CStr.
            Return al.AccessChecker.edk(code, CStr(rights), CStr(role))
        End Function

        Friend Shared Function GetSecondaryAppValue() As Object
            Return d.AppContext.Current
        End Function

        Friend Shared Function GetBaseForm(ByVal target As Object) As Object
            ' The target must be a d.AppContext.HostForm, or the cast throws.
            Return DirectCast(target, d.AppContext.HostForm).BSForm
        End Function

        ''' <summary>
        ''' The document header (db.FileRecord) goes through DataAccess4.DataGateway.
        ''' </summary>
        Friend Shared Function ToDisplayValue(ByVal code As Object) As Object
            Return DataAccess4.DataGateway.ReadRecord(code)
        End Function

        Friend Shared Function IsValidEntry(ByVal code As Object) As Boolean
            Return DataAccess4.DataGateway.RecordExists(code)
        End Function

        Friend Shared Function IsLockedEntry(ByVal record As Object) As Boolean
            ' Inserts a header through the gateway. The save handler calls this when RecordExists
            ' is False for the code.
            Return DataAccess4.DataGateway.InsertRecord(record)
        End Function

        Friend Shared Function IsActiveEntry(ByVal record As Object) As Boolean
            ' Updates a stored header through the gateway. The save handler calls this when
            ' RecordExists is True for the code.
            Return DataAccess4.DataGateway.UpdateRecord(record)
        End Function

        Friend Shared Function IsValidValue(ByVal code As Object) As Boolean
            ' Deletes the header stored for the given code through the gateway.
            Return DataAccess4.DataGateway.DeleteRecord(code)
        End Function

        Friend Shared Function GetStoredValue() As String
            ' Produces the code that is placed in the code box after a save.
            Return DataAccess4.DataGateway.GenerateUniqueCode()
        End Function

        ''' <summary>
        ''' The document lines (TimedRecords.TimedRecord) go through DataAccess3.OleDbGateway.
        ''' </summary>
        Friend Shared Function GetTextValue(ByVal code As Object) As Object
            ' Reads a table keyed by the given code through OleDbGateway.
            Return DataAccess3.OleDbGateway.GetTableByKey(code)
        End Function

        Friend Shared Function IsRequiredValue(ByVal record As Object) As Boolean
            ' Inserts one line through OleDbGateway. The save handler calls this only after a
            ' stock write returns True.
            Return DataAccess3.OleDbGateway.InsertRecord(record)
        End Function

        Friend Shared Function IsBlankValue(ByVal code As Object) As Boolean
            ' Deletes the lines stored under a code through OleDbGateway, before the save inserts
            ' the grid's lines.
            Return DataAccess3.OleDbGateway.DeleteRecord(code)
        End Function

        ''' <summary>
        ''' The stock rows (dd.AppState) go through Data.Access.DatabaseHelper, keyed by a line.
        ''' </summary>
        Friend Shared Function GetFormattedText(ByVal line As Object) As Object
            Return Global.Data.Access.DatabaseHelper.FetchInvoiceRecord(line)
        End Function

        Friend Shared Function IsNumericFormat(ByVal state As Object) As Boolean
            ' Updates an existing stock row. A True result lets the save insert the matching line.
            Return Global.Data.Access.DatabaseHelper.UpdateRecordCommand(state)
        End Function

        Friend Shared Function IsFormatEmpty(ByVal state As Object) As Boolean
            ' Inserts a new stock row. A True result lets the save insert the matching line.
            Return Global.Data.Access.DatabaseHelper.InsertRecordCommand(state)
        End Function

        Friend Shared Function GetConfigEntry(ByVal line As Object) As Object
            ' Reads the entry, cast to Startup.StartupState, that fills the layout fields of a new
            ' stock row.
            Return Global.Data.OleDbDataAccess.ReadRecord(line)
        End Function

        Friend Shared Function LookupIndexedValue(ByVal code As Object) As Object
            ' Looks up the App.Entities.Record for a line's Reference. Its Title becomes nzn.
            Return DataAccess2.DataAccessHelper.ReadRecord(code)
        End Function
    End Class
End Namespace

Namespace App.Forms3
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        Private Sub OnFormLoad2(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim allowed As Boolean
            allowed = EvaluateFlag(ho.ResourceStrings.GetString(4400), DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwk, DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim deniedDialog As Dialogs.TitleDragForm
                deniedDialog = New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(4242), ho.ResourceStrings.GetString(4188))
                ShowDialogForm(deniedDialog)
                Return
            End If

            Dim isEmpty As Boolean
            ' The last grid row is never read as an order line, because both loops below stop at
            ' count - 2. A count of 0 or 1 therefore means there are no lines to save.
            isEmpty = GetGridRowCount(Me.DataGridView1) <= 1
            If isEmpty Then
                Dim emptyDialog As Dialogs.TitleDragForm
                emptyDialog = New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(51038), ho.ResourceStrings.GetString(4188))
                ShowDialogForm(emptyDialog)
                Return
            End If

            Dim existing As db.FileRecord
            existing = New db.FileRecord()
            existing = DirectCast(ToDisplayValue(GetTextBoxText(ReadMyLineTextBox3(Me))), db.FileRecord)
            Dim exists As Boolean
            exists = CompareStrings(existing.Status, ho.ResourceStrings.GetString(50956), False) = 0
            If exists Then
                Dim existsDialog As Dialogs.TitleDragForm
                existsDialog = New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(51060), ho.ResourceStrings.GetString(4188))
                ShowDialogForm(existsDialog)
                Return
            End If

            Dim confirmDialog As App.Dialogs2.ConfirmDialog
            confirmDialog = New App.Dialogs2.ConfirmDialog(CStr(ConcatThreeStrings(ho.ResourceStrings.GetString(50746), GetTextBoxText(ReadMyLineTextBox3(Me)), ho.ResourceStrings.GetString(51076))), ho.ResourceStrings.GetString(12512))
            Dim confirmed As Boolean
            ' Only OK continues. Cancel or closing the dialog returns before anything is written
            ' or disabled.
            confirmed = ShowDialogForm(confirmDialog) = System.Windows.Forms.DialogResult.OK
            If Not confirmed Then
                Return
            End If

            SetControlEnabled2(Me, False)
            Dim totalQuantity As Long
            totalQuantity = 0
            Dim totalAmount As Double
            totalAmount = 0
            Dim lastIndex As Integer
            lastIndex = GetGridRowCount(Me.DataGridView1) - 2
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
            SetPickerValue(picker, ParseDate(ConcatStrings(New String() {CStr(GetTextBoxText(ReadMyLineTextBox4(Me))), ho.ResourceStrings.GetString(7978), GetNow().Hour.ToString(), ho.ResourceStrings.GetString(50676), GetNow().Minute.ToString(), ho.ResourceStrings.GetString(50676), GetNow().Second.ToString()})))
            order.OrderDate = ParseDate(FormatValue(GetPickerValue(picker), ho.ResourceStrings.GetString(4084)))
            order.OrderNumber = GetTextBoxText(ReadMyLineTextBox3(Me))
            order.CustomerName = GetTextBoxText(ReadMyLineTextBox2(Me))
            order.OperatorName = DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwf
            order.TotalQuantity = totalQuantity
            order.TotalAmount = totalAmount
            order.Status = ho.ResourceStrings.GetString(50956)

            Dim isValid As Boolean
            isValid = IsValidEntry(GetTextBoxText(ReadMyLineTextBox3(Me)))
            If isValid Then
                IsActiveEntry(order)
            Else
                IsLockedEntry(order)
            End If
            IsBlankValue(GetTextBoxText(ReadMyLineTextBox3(Me)))

            Dim lastRow As Integer
            lastRow = GetGridRowCount(Me.DataGridView1) - 2
            For j As Integer = 0 To lastRow
                Dim item As TimedRecords.TimedRecord
                item = New TimedRecords.TimedRecord()
                item = ReadEntry(j)
                ' Every line gets the header's timestamp, order number, operator and status value.
                item.CreatedAt = ParseDate(FormatValue(GetPickerValue(picker), ho.ResourceStrings.GetString(4084)))
                item.Title = GetTextBoxText(ReadMyLineTextBox3(Me))
                item.Note = DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwf
                item.Payload = ho.ResourceStrings.GetString(50956)
                Dim reportData As dd.AppState
                reportData = New dd.AppState()
                reportData = DirectCast(GetFormattedText(item), dd.AppState)
                Dim hasRegion As Boolean
                ' When the record built from this line already has a region, only its weight is
                ' replaced. Otherwise a full record is built from the line.
                hasRegion = CompareStrings(reportData.Region, "", False) <> 0
                If hasRegion Then
                    reportData.Weight = item.Weight
                    Dim numericFormat As Boolean
                    numericFormat = IsNumericFormat(reportData)
                    If numericFormat Then
                        IsRequiredValue(item)
                    End If
                Else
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
            ClearEntries()
            SetTextBoxText(ReadMyLineTextBox3(Me), GetStoredValue())
            SetTextBoxText(ReadMyLineTextBox4(Me), FormatValue(GetPickerValue(ReadDateTimePicker1(Me)), ho.ResourceStrings.GetString(50408)))
            ' Clearing the customer name here means the next order starts blank.
            SetTextBoxText(ReadMyLineTextBox2(Me), "")
            SetControlEnabled2(Me, True)
            FocusBaseControl(Me)
            Dim doneDialog As Dialogs.TitleDragForm
            doneDialog = New Dialogs.TitleDragForm(ho.ResourceStrings.GetString(51094), ho.ResourceStrings.GetString(4188))
            ShowDialogForm(doneDialog)
        End Sub

        ''' <summary>
        ''' Fields come partly from the line and partly from the entry that GetConfigEntry returns
        ''' for it.
        ''' </summary>
        Private Function BuildReportData(ByVal item As TimedRecords.TimedRecord) As dd.AppState
            Dim layout As Startup.StartupState
            layout = New Startup.StartupState()
            layout = DirectCast(GetConfigEntry(item), Startup.StartupState)
            Dim s As dd.AppState
            s = New dd.AppState()
            s.Region = item.Region
            s.Owner = item.Owner
            s.RegionCode = ToText(AppCore.Settings2.ExecuteSteps(TrimText(item.Region), 2L))
            s.Footer = layout.Footer
            s.Channel = item.Channel
            s.Reference = item.Reference
            ' If LookupIndexedValue returns Nothing, DirectCast also yields Nothing and reading
            ' Title throws NullReferenceException.
            s.ReferenceTitle = DirectCast(LookupIndexedValue(item.Reference), App.Entities.Record).Title
            s.Remarks = item.Remarks
            s.Summary = item.Summary
            s.Details = item.Details
            s.Source = item.Source
            s.Weight = item.Weight
            s.Tag = item.Tag
            s.Offset = layout.Offset
            s.Ratio = item.Ratio
            s.Width = layout.Width
            s.LayoutTag = layout.Tag
            Return s
        End Function

        Private Sub RefreshGrid(ByVal sender As System.Object, ByVal e As System.EventArgs)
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

        Private Sub OnEditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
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

        Private Sub FilterKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
            Dim block As Boolean
            ' This blocks Enter (13) and any character IsNumberChar rejects, except Backspace (8),
            ' which stays allowed so digits can be deleted.
            block = (GetKeyChar(e) = ChrW(13)) Or (Not IsNumberChar(GetKeyChar(e)) And Not (GetKeyChar(e) = ChrW(8)))
            If block Then
                SetKeyHandled(e, True)
            End If
        End Sub

        Private Sub OnFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
            DirectCast(GetBaseForm(GetSecondaryAppValue()), App.Forms4.MainForm).IsRolesLoaded = False
        End Sub

        ''' <summary>
        ''' These shared helpers cast with DirectCast, so a target or value of the wrong type throws
        ''' InvalidCastException.
        ''' </summary>
        Friend Shared Sub AddLoadHandler(ByVal target As Object, ByVal handler As Object)
            AddHandler DirectCast(target, System.Windows.Forms.Form).Load, DirectCast(handler, System.EventHandler)
        End Sub

        Friend Shared Sub AddFormClosingHandler(ByVal target As Object, ByVal handler As Object)
            AddHandler DirectCast(target, System.Windows.Forms.Form).FormClosing, DirectCast(handler, System.Windows.Forms.FormClosingEventHandler)
        End Sub

        Friend Shared Sub DisposeObject(ByVal target As Object)
            DirectCast(target, System.IDisposable).Dispose()
        End Sub

        Friend Shared Sub DisposeForm(ByVal target As Object, ByVal disposing As Boolean)
            DirectCast(target, MainForm).Dispose(disposing)
        End Sub

        Friend Shared Sub SetToolStrip1(ByVal target As Object, ByVal value As Object)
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
            DirectCast(target, MainForm).MyPanel1 = DirectCast(value, FormControls.HoverTrackingPanel)
        End Sub

        Friend Shared Sub SetCrystalButton2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).CrystalButton2 = DirectCast(value, Handlers.StyledButton)
        End Sub

        Friend Shared Sub SetMyTextBox3(ByVal target As Object, ByVal value As Object)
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
            DirectCast(target, MainForm).删除ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Sub AssignBackgroundWorker(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).SetWorker(DirectCast(value, System.ComponentModel.BackgroundWorker))
        End Sub

        Friend Shared Function GetToolStrip1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ToolStrip1
        End Function

        Friend Shared Sub SuspendControlLayout(ByVal target As Object)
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
    End Class
End Namespace

' Runs a form's toolbar through three states: a new-record mode, an edit mode, and an idle layout
' where the record is validated and written to the database. Every click handler first asks
' InvokeDynamicMember for permission, passing two fields of AppCore.Settings2.Slot09 cast to
' bi.AppSettings, and shows a notice and stops when it is refused. The _initialized flag is set to
' True by ProcessCommand and to False by InitializeRecord, and it decides whether
' ValidateInputFields saves a new record through CheckLookupFlagC or updates one through
' CheckLookupFlagD. Controls are reached through the shared Object-typed wrappers at the end, each
' a DirectCast followed by one member access.
Namespace ControlPanel
    Partial Friend Class OptionsForm
        Inherits Form

        ''' <summary>
        ''' Enters edit mode for the record currently read back through lrh, but only if its gwf is
        ''' non-empty; otherwise the click changes nothing.
        ''' </summary>
        Private Sub InitializeRecord(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLabel2.Click
            ' The access check reads gwk and gwi from the shared settings slot on every click, so
            ' a change to those values takes effect without reopening the form; the other three
            ' handlers repeat this same check.
            Dim allowed As Boolean = InvokeDynamicMember(Localization.ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
                ShowFormDialog(tipForm)
                Exit Sub
            End If
            Dim record As New bi.AppSettings
            record = lrh()
            If record.gwf <> "" Then
                ' False sends the next ToolStripButton3 click into the update branch of
                ' ValidateInputFields.
                _initialized = False
                RestoreControlStates()
                ' Only this mode makes MyTextBox1 and MyTextBox2 read-only; ProcessCommand does
                ' not touch them.
                SetTextBoxBaseReadOnly(GetMyTextBox1(Me), True)
                SetTextBoxBaseReadOnly(GetMyTextBox2(Me), True)
                ' Editing layout, shared with ProcessCommand: both labels and button 2 are
                ' disabled, buttons 1 and 3 are enabled. ProcessSelection and a successful
                ' ValidateInputFields set the inverse layout.
                SetToolStripItemEnabled(GetToolStripCaptionLabel1(Me), False)
                SetToolStripItemEnabled(GetToolStripCaptionLabel2(Me), False)
                SetToolStripItemEnabled(GetToolStripActionButton2(Me), False)
                SetToolStripItemEnabled(GetToolStripActionButton1(Me), True)
                SetToolStripItemEnabled(GetToolStripActionButton3(Me), True)
            End If
        End Sub

        ''' <summary>
        ''' Leaves whichever mode is active and returns the toolbar to the idle layout without
        ''' validating or saving anything.
        ''' </summary>
        Private Sub ProcessSelection(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
            Dim allowed As Boolean = InvokeDynamicMember(Localization.ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
                ShowFormDialog(tipForm)
                Exit Sub
            End If
            ApplyControlStates()
            SetToolStripItemEnabled(GetToolStripCaptionLabel1(Me), True)
            SetToolStripItemEnabled(GetToolStripCaptionLabel2(Me), True)
            SetToolStripItemEnabled(GetToolStripActionButton2(Me), True)
            SetToolStripItemEnabled(GetToolStripActionButton1(Me), False)
            SetToolStripItemEnabled(GetToolStripActionButton3(Me), False)
            ' In this file _pendingRecord is assigned only after a successful update, so lri
            ' receives the last updated record rather than a blank one.
            lri(CType(_pendingRecord, bi.AppSettings))
        End Sub

        ''' <summary>
        ''' Enters new-record mode: the flag sends the next ToolStripButton3 click into the save
        ''' branch, and the form is handed an empty record.
        ''' </summary>
        Private Sub ProcessCommand(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLabel1.Click
            Dim allowed As Boolean = InvokeDynamicMember(Localization.ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
                ShowFormDialog(tipForm)
                Exit Sub
            End If
            _initialized = True
            RestoreControlStates()
            SetToolStripItemEnabled(GetToolStripCaptionLabel1(Me), False)
            SetToolStripItemEnabled(GetToolStripCaptionLabel2(Me), False)
            SetToolStripItemEnabled(GetToolStripActionButton2(Me), False)
            SetToolStripItemEnabled(GetToolStripActionButton1(Me), True)
            SetToolStripItemEnabled(GetToolStripActionButton3(Me), True)
            ' A fresh bi.AppSettings goes to lri, so no values from a previous record carry into
            ' the new one.
            lri(New bi.AppSettings())
        End Sub

        ''' <summary>
        ''' Validates the record from lrh in the order shown and stops at the first failed rule with
        ''' its own message. On success it starts BackgroundWorker1 and switches the toolbar back to
        ''' the idle layout.
        ''' </summary>
        Private Sub ValidateInputFields(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click
            Dim allowed As Boolean = InvokeDynamicMember(Localization.ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not allowed Then
                Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
                ShowFormDialog(tipForm)
                Exit Sub
            End If

            ' True means ProcessCommand set new-record mode, so the record is inserted. False
            ' means InitializeRecord set edit mode, so the existing record is updated.
            If _initialized Then
                Dim newRecord As New bi.AppSettings
                newRecord = lrh()
                ' A new record whose gwi equals resource string 3330 is refused outright. The edit
                ' branch uses the same string to test gwf.
                If newRecord.gwi = Localization.ResourceStrings.agff(3330) Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37062), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                ' VB's Or evaluates both operands, so both fields are compared; either one empty
                ' rejects the record.
                If newRecord.gwe = "" Or newRecord.gwf = "" Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37086), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                If newRecord.gwh = "" Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37114), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                ' The two text boxes are compared directly from the controls rather than through
                ' the record and must match exactly; for example "abc" against "abc " is rejected.
                If GetTextBoxText(GetValueTextBox4(Me)) <> GetTextBoxText(GetValueTextBox5(Me)) Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37136), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                ' A True result from CheckRecord blocks the save. gwe is tested before gwf, and
                ' each has its own message.
                If CheckLookupFlagB(newRecord.gwe) Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37156), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                If CheckLookupFlagB(newRecord.gwf) Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37174), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                ' Only a True result from SaveRecord counts as success; False shows the failure
                ' notice and keeps new-record mode, so the user can correct the input and retry.
                If CheckLookupFlagC(newRecord) Then
                    ' Both flags are set before the worker starts. BackgroundWorker throws
                    ' InvalidOperationException on ReportProgress or CancelAsync when the matching
                    ' flag is off.
                    SetBackgroundWorkerReportsProgress(GetHelperResult(Me), True)
                    SetBackgroundWorkerSupportsCancellation(GetHelperResult(Me), True)
                    ' RunWorkerAsync throws while the worker is still busy, so a save during an
                    ' earlier run does not restart it. The notice and toolbar reset still happen.
                    If Not IsBackgroundWorkerBusy(GetHelperResult(Me)) Then
                        StartBackgroundWorker(GetHelperResult(Me))
                    End If
                    ' ShowDialog is modal, so the toolbar reset below waits until the notice is
                    ' closed, while the worker may already be running.
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25264), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    ApplyControlStates()
                    SetToolStripItemEnabled(GetToolStripCaptionLabel1(Me), True)
                    SetToolStripItemEnabled(GetToolStripCaptionLabel2(Me), True)
                    SetToolStripItemEnabled(GetToolStripActionButton2(Me), True)
                    SetToolStripItemEnabled(GetToolStripActionButton1(Me), False)
                    SetToolStripItemEnabled(GetToolStripActionButton3(Me), False)
                    lri(New bi.AppSettings())
                Else
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25278), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                End If
            Else
                ' The update path skips the emptiness test of gwe and gwf and both CheckRecord
                ' lookups; it applies only the rules below.
                Dim editRecord As New bi.AppSettings
                editRecord = lrh()
                ' Rejects a record whose gwf equals resource string 3330 while its gwi differs
                ' from that same string.
                If editRecord.gwf = Localization.ResourceStrings.agff(3330) And editRecord.gwi <> Localization.ResourceStrings.agff(3330) Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37192), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                ' Also rejects gwf equal to resource string 3330 when gwj equals resource string
                ' 27240. Both operands of And are evaluated.
                If editRecord.gwf = Localization.ResourceStrings.agff(3330) And editRecord.gwj = Localization.ResourceStrings.agff(27240) Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37218), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                If editRecord.gwh = "" Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37114), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                If GetTextBoxText(GetValueTextBox4(Me)) <> GetTextBoxText(GetValueTextBox5(Me)) Then
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(37136), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    Exit Sub
                End If
                ' UpdateRecord's result decides success. On False the edit mode and the entered
                ' values stay as they are.
                If CheckLookupFlagD(editRecord) Then
                    SetBackgroundWorkerReportsProgress(GetHelperResult(Me), True)
                    SetBackgroundWorkerSupportsCancellation(GetHelperResult(Me), True)
                    If Not IsBackgroundWorkerBusy(GetHelperResult(Me)) Then
                        StartBackgroundWorker(GetHelperResult(Me))
                    End If
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25292), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                    ApplyControlStates()
                    SetToolStripItemEnabled(GetToolStripCaptionLabel1(Me), True)
                    SetToolStripItemEnabled(GetToolStripCaptionLabel2(Me), True)
                    SetToolStripItemEnabled(GetToolStripActionButton2(Me), True)
                    SetToolStripItemEnabled(GetToolStripActionButton1(Me), False)
                    SetToolStripItemEnabled(GetToolStripActionButton3(Me), False)
                    ' Keeping the updated record lets a later ProcessSelection hand the same
                    ' values back to lri.
                    _pendingRecord = editRecord
                    lri(CType(_pendingRecord, bi.AppSettings))
                Else
                    Dim tipForm As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25306), Localization.ResourceStrings.agff(4188))
                    ShowFormDialog(tipForm)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Converts each argument with CStr and returns the verdict of al.AccessChecker.edk
        ''' unchanged. Callers treat False as refusal.
        ''' </summary>
        Friend Shared Function InvokeDynamicMember(ByVal code As Object, ByVal rights As Object, ByVal role As Object) As Boolean
            Return al.AccessChecker.edk(CStr(code), CStr(rights), CStr(role))
        End Function

        ''' <summary>
        ''' The argument must be a Form or DirectCast throws InvalidCastException. The dialog blocks
        ''' until it is closed, and every caller here discards the result.
        ''' </summary>
        Friend Shared Function ShowFormDialog(ByVal form As Object) As DialogResult
            Return DirectCast(form, Form).ShowDialog()
        End Function

        ''' <summary>
        ''' These wrappers take Object and DirectCast it to the needed control type. A wrong type
        ''' throws InvalidCastException, and Nothing passes the cast but fails on the member access.
        ''' </summary>
        Friend Shared Sub SetToolStripItemEnabled(ByVal item As Object, ByVal value As Boolean)
            DirectCast(item, ToolStripItem).Enabled = value
        End Sub

        Friend Shared Sub SetTextBoxBaseReadOnly(ByVal textBox As Object, ByVal value As Boolean)
            DirectCast(textBox, TextBoxBase).ReadOnly = value
        End Sub

        Friend Shared Function GetTextBoxText(ByVal textBox As Object) As String
            Return DirectCast(textBox, TextBoxBase).Text
        End Function

        Friend Shared Sub SetBackgroundWorkerReportsProgress(ByVal worker As Object, ByVal value As Boolean)
            DirectCast(worker, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
        End Sub

        Friend Shared Sub SetBackgroundWorkerSupportsCancellation(ByVal worker As Object, ByVal value As Boolean)
            DirectCast(worker, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
        End Sub

        Friend Shared Function IsBackgroundWorkerBusy(ByVal worker As Object) As Boolean
            Return DirectCast(worker, System.ComponentModel.BackgroundWorker).IsBusy
        End Function

        ''' <summary>
        ''' Starts the DoWork handler on a thread-pool thread and returns at once.
        ''' IsBackgroundWorkerBusy must be checked first, as ValidateInputFields does.
        ''' </summary>
        Friend Shared Sub StartBackgroundWorker(ByVal worker As Object)
            DirectCast(worker, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub

        ''' <summary>
        ''' Each getter casts its target to OptionsForm and returns one designer field, so the
        ''' target must be an OptionsForm instance; callers pass Me.
        ''' </summary>
        Friend Shared Function GetToolStripCaptionLabel1(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).ToolStripLabel1
        End Function

        Friend Shared Function GetToolStripCaptionLabel2(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).ToolStripLabel2
        End Function

        Friend Shared Function GetToolStripActionButton1(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).ToolStripButton1
        End Function

        Friend Shared Function GetToolStripActionButton2(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).ToolStripButton2
        End Function

        Friend Shared Function GetToolStripActionButton3(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).ToolStripButton3
        End Function

        Friend Shared Function GetMyTextBox1(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).MyTextBox1
        End Function

        Friend Shared Function GetMyTextBox2(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).MyTextBox2
        End Function

        Friend Shared Function GetValueTextBox4(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).MyTextBox4
        End Function

        Friend Shared Function GetValueTextBox5(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).MyTextBox5
        End Function

        ''' <summary>
        ''' Returns the form's BackgroundWorker1, the worker that ValidateInputFields configures and
        ''' starts after a successful save or update.
        ''' </summary>
        Friend Shared Function GetHelperResult(ByVal target As Object) As Object
            Return DirectCast(target, OptionsForm).BackgroundWorker1
        End Function

        ''' <summary>
        ''' Each lookup wrapper forwards its argument unchanged to one Database.OleDbRecordAccess
        ''' method and returns that method's Boolean result.
        ''' </summary>
        Friend Shared Function CheckLookupFlagA(ByVal key As Object) As Boolean
            Return Database.OleDbRecordAccess.ExecuteUpdate(key)
        End Function

        Friend Shared Function CheckLookupFlagB(ByVal key As Object) As Boolean
            Return Database.OleDbRecordAccess.CheckRecord(key)
        End Function

        ''' <summary>
        ''' Used by the new-record path; SaveRecord receives the whole record, not a single field.
        ''' </summary>
        Friend Shared Function CheckLookupFlagC(ByVal record As Object) As Boolean
            Return Database.OleDbRecordAccess.SaveRecord(record)
        End Function

        ''' <summary>
        ''' Used by the edit path; UpdateRecord receives the whole edited record.
        ''' </summary>
        Friend Shared Function CheckLookupFlagD(ByVal record As Object) As Boolean
            Return Database.OleDbRecordAccess.UpdateRecord(record)
        End Function

        ''' <summary>
        ''' Each resolver returns one fixed image from AppResources.ImageResources.
        ''' </summary>
        Friend Shared Function ResolveResource1() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage013()
        End Function

        Friend Shared Function ResolveResource2() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage014()
        End Function

        Friend Shared Function ResolveResource3() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage010()
        End Function

        Friend Shared Function ResolveResource4() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage003()
        End Function

        Friend Shared Function ResolveResource5() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage001()
        End Function

    End Class
End Namespace

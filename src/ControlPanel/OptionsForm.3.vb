' Moves an AppSettings record between the form's text boxes, image combo boxes and nineteen check
' boxes, and starts a background job from it. lrh reads the controls into a record, with the
' ticked boxes folded into one string by BuildQueryText. lri writes a record back, with
' ParseCommandLine turning that field back into ticks. ApplyControlStates and RestoreControlStates
' lock and unlock the editors. The ToolStripButton2 click handler checks the stored
' Settings2.Slot09 record, asks for confirmation and then starts BackgroundWorker1 and clears the
' form.
Imports AppCore
Imports bi
Imports Dialogs
Imports App.Dialogs2
Imports Localization

Namespace ControlPanel
Partial Friend Class OptionsForm
    Inherits System.Windows.Forms.Form

    '*********************************************************************************************************************************************************************
    Private Function BuildQueryText() As String
        Dim text As String
        text = ""
        ' Ticked boxes add their strings in box order with no separator. For example, with boxes 1
        ' and 3 ticked the result is agff(36744) followed directly by agff(36772), and with none
        ' ticked it is an empty string.
        If CheckBox1.Checked = True Then text = text & ResourceStrings.agff(36744)
        If CheckBox2.Checked = True Then text = text & ResourceStrings.agff(36758)
        If CheckBox3.Checked = True Then text = text & ResourceStrings.agff(36772)
        If CheckBox4.Checked = True Then text = text & ResourceStrings.agff(36786)
        If CheckBox5.Checked = True Then text = text & ResourceStrings.agff(36800)
        If CheckBox6.Checked = True Then text = text & ResourceStrings.agff(36814)
        If CheckBox7.Checked = True Then text = text & ResourceStrings.agff(36828)
        If CheckBox8.Checked = True Then text = text & ResourceStrings.agff(36842)
        If CheckBox9.Checked = True Then text = text & ResourceStrings.agff(36856)
        If CheckBox10.Checked = True Then text = text & ResourceStrings.agff(36870)
        If CheckBox11.Checked = True Then text = text & ResourceStrings.agff(36884)
        If CheckBox12.Checked = True Then text = text & ResourceStrings.agff(36898)
        If CheckBox13.Checked = True Then text = text & ResourceStrings.agff(36912)
        If CheckBox14.Checked = True Then text = text & ResourceStrings.agff(36926)
        If CheckBox15.Checked = True Then text = text & ResourceStrings.agff(36940)
        If CheckBox16.Checked = True Then text = text & ResourceStrings.agff(36954)
        If CheckBox17.Checked = True Then text = text & ResourceStrings.agff(36968)
        If CheckBox18.Checked = True Then text = text & ResourceStrings.agff(36982)
        If CheckBox19.Checked = True Then text = text & ResourceStrings.agff(36996)
        Return text
    End Function

    Private Sub ParseCommandLine(value As Object)
        Dim items() As String
        ' Clearing every box first means that only boxes matched by the incoming list end up
        ' ticked, whatever the form showed before.
        DisableOptions()
        ' The list comes from a late-bound call on the value, with the member name and argument
        ' taken from resource strings. This call and the String() cast sit outside the Try, so a
        ' failure here goes to the caller with the boxes already cleared.
        items = CType(CallByName(value, ResourceStrings.agff(37010), CallType.Get, ResourceStrings.agff(15006)), String())
        Try
            ' If items is Nothing, reading Length throws inside the Try and is swallowed, so all
            ' boxes stay cleared. An empty array ticks nothing.
            If items.Length > 0 Then
                For i As Integer = 0 To items.Length - 1
                    ' Each item is tested against all nineteen codes, so repeated items just tick
                    ' the same box again, and items matching no code are ignored.
                    If items(i) = ResourceStrings.agff(4256) Then CheckBox1.Checked = True
                    If items(i) = ResourceStrings.agff(4268) Then CheckBox2.Checked = True
                    If items(i) = ResourceStrings.agff(4280) Then CheckBox3.Checked = True
                    If items(i) = ResourceStrings.agff(4292) Then CheckBox4.Checked = True
                    If items(i) = ResourceStrings.agff(4230) Then CheckBox5.Checked = True
                    If items(i) = ResourceStrings.agff(4304) Then CheckBox6.Checked = True
                    If items(i) = ResourceStrings.agff(4316) Then CheckBox7.Checked = True
                    If items(i) = ResourceStrings.agff(4328) Then CheckBox8.Checked = True
                    If items(i) = ResourceStrings.agff(4340) Then CheckBox9.Checked = True
                    If items(i) = ResourceStrings.agff(4352) Then CheckBox10.Checked = True
                    If items(i) = ResourceStrings.agff(4364) Then CheckBox11.Checked = True
                    If items(i) = ResourceStrings.agff(4376) Then CheckBox12.Checked = True
                    If items(i) = ResourceStrings.agff(4388) Then CheckBox13.Checked = True
                    If items(i) = ResourceStrings.agff(4400) Then CheckBox14.Checked = True
                    If items(i) = ResourceStrings.agff(4412) Then CheckBox15.Checked = True
                    If items(i) = ResourceStrings.agff(4424) Then CheckBox16.Checked = True
                    If items(i) = ResourceStrings.agff(4436) Then CheckBox17.Checked = True
                    If items(i) = ResourceStrings.agff(4448) Then CheckBox18.Checked = True
                    If items(i) = ResourceStrings.agff(4460) Then CheckBox19.Checked = True
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unticks all nineteen boxes. ParseCommandLine needs this as its starting state.
    ''' </summary>
    Private Sub DisableOptions()
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = False
        CheckBox4.Checked = False
        CheckBox5.Checked = False
        CheckBox6.Checked = False
        CheckBox7.Checked = False
        CheckBox8.Checked = False
        CheckBox9.Checked = False
        CheckBox10.Checked = False
        CheckBox11.Checked = False
        CheckBox12.Checked = False
        CheckBox13.Checked = False
        CheckBox14.Checked = False
        CheckBox15.Checked = False
        CheckBox16.Checked = False
        CheckBox17.Checked = False
        CheckBox18.Checked = False
        CheckBox19.Checked = False
    End Sub

    ''' <summary>
    ''' Reads the boxes into a record: the rights are the codes of the ticked boxes.
    ''' </summary>
    Private Function lrh() As AppSettings
        Dim record As New AppSettings()
        record.gwe = MyTextBox1.Text
        record.gwf = MyTextBox2.Text
        record.gwg = MyTextBox3.Text
        record.gwh = MyTextBox4.Text
        record.gwi = ImageComboBox1.Text
        record.gwj = ImageComboBox2.Text
        ' The gwk field holds the concatenated check-box string. lri passes the same field to
        ' ParseCommandLine to rebuild the ticks.
        record.gwk = BuildQueryText()
        record.gwl = MyTextBox8.Text
        Return record
    End Function

    ''' <summary>
    ''' Shows a record; the password goes into both password boxes, and its rights tick the boxes.
    ''' </summary>
    Private Sub lri(ByVal record As AppSettings)
        MyTextBox1.Text = record.gwe
        MyTextBox2.Text = record.gwf
        MyTextBox3.Text = record.gwg
        MyTextBox4.Text = record.gwh
        MyTextBox5.Text = record.gwh
        ImageComboBox1.Text = record.gwi
        ImageComboBox2.Text = record.gwj
        MyTextBox8.Text = record.gwl
        ' Runs last, after the text fields are set. Because ParseCommandLine clears every box
        ' before ticking, the previous ticks never survive.
        ParseCommandLine(record.gwk)
    End Sub
    '*********************************************************************************************************************************************************************
    Private Sub ApplyControlStates()
        ' Locks the text editors by making them read-only rather than disabling them, while the
        ' combo boxes and MyPanel2 are disabled.
        MyTextBox1.ReadOnly = True
        MyTextBox2.ReadOnly = True
        MyTextBox3.ReadOnly = True
        MyTextBox4.ReadOnly = True
        MyTextBox5.ReadOnly = True
        MyTextBox8.ReadOnly = True
        ImageComboBox1.Enabled = False
        ImageComboBox2.Enabled = False
        MyPanel2.Enabled = False
    End Sub

    Private Sub RestoreControlStates()
        MyTextBox1.ReadOnly = False
        MyTextBox2.ReadOnly = False
        MyTextBox3.ReadOnly = False
        MyTextBox4.ReadOnly = False
        MyTextBox5.ReadOnly = False
        MyTextBox8.ReadOnly = False
        ImageComboBox1.Enabled = True
        ImageComboBox2.Enabled = True
        ' MyPanel2 is re-enabled only when the stored Slot09 record's gwi equals agff(3330).
        ' Otherwise it stays disabled after an unlock.
        If CType(Settings2.Slot09, AppSettings).gwi = ResourceStrings.agff(3330) Then
            MyPanel2.Enabled = True
        End If
    End Sub
    '*********************************************************************************************************************************************************************
    Private Sub OnDialogClosed(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Access is decided from the stored Settings2.Slot09 record, not from the values on
        ' screen. Its gwk and gwi are passed, with a fixed resource key, to InvokeDynamicMember.
        Dim allowed As Boolean = InvokeDynamicMember(ResourceStrings.agff(4280), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
        If allowed Then
            Dim record As AppSettings = New AppSettings()
            record = lrh()
            ' With an empty gwf nothing happens at all: no message, no dialog and no job.
            If record.gwf <> "" Then
                ' This is the same setting value that re-enables MyPanel2. Here it only shows
                ' a message and no job is started.
                If record.gwi = ResourceStrings.agff(3330) Then
                    Dim infoForm As New TitleDragForm(ResourceStrings.agff(37024), ResourceStrings.agff(4188))
                    infoForm.ShowDialog()
                Else
                    ' The prompt text is a resource string with gwf appended. Any dialog result
                    ' other than OK ends the handler without changes.
                    Dim confirm As New ConfirmDialog(ResourceStrings.agff(37044) & record.gwf, ResourceStrings.agff(12512))
                    If confirm.ShowDialog() = DialogResult.OK Then
                        ' The job starts only when CheckLookupFlagA accepts gwf. On rejection the
                        ' failure form is shown and the entered values stay on screen.
                        If CheckLookupFlagA(record.gwf) Then
                            BackgroundWorker1.WorkerReportsProgress = True
                            BackgroundWorker1.WorkerSupportsCancellation = True
                            ' RunWorkerAsync returns at once, so the steps below run without
                            ' waiting for the job. If the worker is already busy, no new run
                            ' starts, yet the form is still cleared and the done message still
                            ' shows.
                            If Not BackgroundWorker1.IsBusy Then
                                BackgroundWorker1.RunWorkerAsync()
                            End If
                            _pendingRecord = New AppSettings()
                            ' Writing a fresh AppSettings back through lri clears the visible
                            ' fields. The same pass also resets the check boxes through
                            ' ParseCommandLine.
                            lri(New AppSettings())
                            Dim doneForm As New TitleDragForm(ResourceStrings.agff(25170), ResourceStrings.agff(4188))
                            doneForm.ShowDialog()
                        Else
                            Dim failForm As New TitleDragForm(ResourceStrings.agff(25184), ResourceStrings.agff(4188))
                            failForm.ShowDialog()
                        End If
                    End If
                End If
            End If
        Else
            ' Shown when the stored record fails the access check. The controls are not read and
            ' nothing else runs.
            Dim deniedForm As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            deniedForm.ShowDialog()
        End If
    End Sub
End Class
End Namespace

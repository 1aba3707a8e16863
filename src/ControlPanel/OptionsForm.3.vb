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
        ' Codes are appended without a separator in fixed box order, so the result depends on
        ' which boxes are ticked, not the order they were ticked. With none ticked the result is
        ' empty.
        If OptionCheckBox1.Checked = True Then text = text & ResourceStrings.agff(36744)
        If OptionCheckBox2.Checked = True Then text = text & ResourceStrings.agff(36758)
        If OptionCheckBox3.Checked = True Then text = text & ResourceStrings.agff(36772)
        If OptionCheckBox4.Checked = True Then text = text & ResourceStrings.agff(36786)
        If OptionCheckBox5.Checked = True Then text = text & ResourceStrings.agff(36800)
        If OptionCheckBox6.Checked = True Then text = text & ResourceStrings.agff(36814)
        If OptionCheckBox7.Checked = True Then text = text & ResourceStrings.agff(36828)
        If OptionCheckBox8.Checked = True Then text = text & ResourceStrings.agff(36842)
        If OptionCheckBox9.Checked = True Then text = text & ResourceStrings.agff(36856)
        If OptionCheckBox10.Checked = True Then text = text & ResourceStrings.agff(36870)
        If OptionCheckBox11.Checked = True Then text = text & ResourceStrings.agff(36884)
        If OptionCheckBox12.Checked = True Then text = text & ResourceStrings.agff(36898)
        If OptionCheckBox13.Checked = True Then text = text & ResourceStrings.agff(36912)
        If OptionCheckBox14.Checked = True Then text = text & ResourceStrings.agff(36926)
        If OptionCheckBox15.Checked = True Then text = text & ResourceStrings.agff(36940)
        If OptionCheckBox16.Checked = True Then text = text & ResourceStrings.agff(36954)
        If OptionCheckBox17.Checked = True Then text = text & ResourceStrings.agff(36968)
        If OptionCheckBox18.Checked = True Then text = text & ResourceStrings.agff(36982)
        If OptionCheckBox19.Checked = True Then text = text & ResourceStrings.agff(36996)
        Return text
    End Function

    Private Sub ParseCommandLine(value As Object)
        Dim items() As String
        DisableOptions()
        ' The cast runs before the Try, so if the late-bound member does not return a String
        ' array, the error goes to the caller and the empty Catch does not absorb it.
        items = CType(CallByName(value, ResourceStrings.agff(37010), CallType.Get, ResourceStrings.agff(15006)), String())
        Try
            If items.Length > 0 Then
                For i As Integer = 0 To items.Length - 1
                    ' Entries are compared exactly, with no trimming or case folding. Unknown
                    ' entries are ignored, and a duplicate just ticks the same box again.
                    If items(i) = ResourceStrings.agff(4256) Then OptionCheckBox1.Checked = True
                    If items(i) = ResourceStrings.agff(4268) Then OptionCheckBox2.Checked = True
                    If items(i) = ResourceStrings.agff(4280) Then OptionCheckBox3.Checked = True
                    If items(i) = ResourceStrings.agff(4292) Then OptionCheckBox4.Checked = True
                    If items(i) = ResourceStrings.agff(4230) Then OptionCheckBox5.Checked = True
                    If items(i) = ResourceStrings.agff(4304) Then OptionCheckBox6.Checked = True
                    If items(i) = ResourceStrings.agff(4316) Then OptionCheckBox7.Checked = True
                    If items(i) = ResourceStrings.agff(4328) Then OptionCheckBox8.Checked = True
                    If items(i) = ResourceStrings.agff(4340) Then OptionCheckBox9.Checked = True
                    If items(i) = ResourceStrings.agff(4352) Then OptionCheckBox10.Checked = True
                    If items(i) = ResourceStrings.agff(4364) Then OptionCheckBox11.Checked = True
                    If items(i) = ResourceStrings.agff(4376) Then OptionCheckBox12.Checked = True
                    If items(i) = ResourceStrings.agff(4388) Then OptionCheckBox13.Checked = True
                    If items(i) = ResourceStrings.agff(4400) Then OptionCheckBox14.Checked = True
                    If items(i) = ResourceStrings.agff(4412) Then OptionCheckBox15.Checked = True
                    If items(i) = ResourceStrings.agff(4424) Then OptionCheckBox16.Checked = True
                    If items(i) = ResourceStrings.agff(4436) Then OptionCheckBox17.Checked = True
                    If items(i) = ResourceStrings.agff(4448) Then OptionCheckBox18.Checked = True
                    If items(i) = ResourceStrings.agff(4460) Then OptionCheckBox19.Checked = True
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DisableOptions()
        OptionCheckBox1.Checked = False
        OptionCheckBox2.Checked = False
        OptionCheckBox3.Checked = False
        OptionCheckBox4.Checked = False
        OptionCheckBox5.Checked = False
        OptionCheckBox6.Checked = False
        OptionCheckBox7.Checked = False
        OptionCheckBox8.Checked = False
        OptionCheckBox9.Checked = False
        OptionCheckBox10.Checked = False
        OptionCheckBox11.Checked = False
        OptionCheckBox12.Checked = False
        OptionCheckBox13.Checked = False
        OptionCheckBox14.Checked = False
        OptionCheckBox15.Checked = False
        OptionCheckBox16.Checked = False
        OptionCheckBox17.Checked = False
        OptionCheckBox18.Checked = False
    End Sub
    '*********************************************************************************************************************************************************************
    Private Sub ApplyControlStates()
        ' RestoreControlStates undoes each of these lines, so keep the two lists in step when
        ' adding controls.
        MyTextBox1.ReadOnly = True
        MyTextBox2.ReadOnly = True
        MyTextBox3.ReadOnly = True
        ValueTextBox4.ReadOnly = True
        ValueTextBox5.ReadOnly = True
        ValueTextBox8.ReadOnly = True
        ImageComboBox1.Enabled = False
        ImageComboBox2.Enabled = False
        ContentPanel2.Enabled = False
    End Sub

    Private Sub RestoreControlStates()
        MyTextBox1.ReadOnly = False
        MyTextBox2.ReadOnly = False
        MyTextBox3.ReadOnly = False
        ValueTextBox4.ReadOnly = False
        ValueTextBox5.ReadOnly = False
        ValueTextBox8.ReadOnly = False
        ImageComboBox1.Enabled = True
        ImageComboBox2.Enabled = True
        ' The panel is only re-enabled when this setting matches, so after ApplyControlStates it
        ' can stay disabled. Restoring is not the exact reverse of locking.
        If CType(Settings2.Slot09, AppSettings).gwi = ResourceStrings.agff(3330) Then
            ContentPanel2.Enabled = True
        End If
    End Sub
    '*********************************************************************************************************************************************************************
    Private Sub OnDialogClosed(sender As Object, e As EventArgs)
        ' When this check fails, only the denied message is shown and no state is changed.
        Dim allowed As Boolean = InvokeDynamicMember(ResourceStrings.agff(4280), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi)
        If allowed Then
            Dim record As AppSettings = New AppSettings()
            record = lrh()
            ' An empty gwf ends the handler without any message.
            If record.gwf <> "" Then
                ' This is the same setting value that re-enables ContentPanel2. Here it only shows
                ' a message and no job is started.
                If record.gwi = ResourceStrings.agff(3330) Then
                    Dim infoForm As New TitleDragForm(ResourceStrings.agff(37024), ResourceStrings.agff(4188))
                    infoForm.ShowDialog()
                Else
                    Dim confirm As New ConfirmDialog(ResourceStrings.agff(37044) & record.gwf, ResourceStrings.agff(12512))
                    ' Any result other than OK leaves everything unchanged.
                    If confirm.ShowDialog() = DialogResult.OK Then
                        If CheckLookupFlagA(record.gwf) Then
                            ' These must be set before the worker starts. ReportProgress throws
                            ' when WorkerReportsProgress is False, and CancelAsync throws when
                            ' WorkerSupportsCancellation is False.
                            BackgroundWorker1.WorkerReportsProgress = True
                            BackgroundWorker1.WorkerSupportsCancellation = True
                            ' RunWorkerAsync throws InvalidOperationException while a run is in
                            ' progress, hence this guard. The reset and success message below
                            ' still run when the worker is already busy.
                            If Not BackgroundWorker1.IsBusy Then
                                BackgroundWorker1.RunWorkerAsync()
                            End If
                            ' Both values are replaced right after the job is started, without
                            ' waiting for it to finish.
                            _pendingRecord = New AppSettings()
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
            Dim deniedForm As New TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            deniedForm.ShowDialog()
        End If
    End Sub
End Class
End Namespace

' Drives a record form through three modes: locked view, editing the shown record and entering a
' new one. Each toolbar handler first runs the same permission check and shows a denial dialog
' when it fails. BuildSettings reads the input controls into a SessionState, and ApplySettings
' writes one back, either from _cachedSettings or from a blank state. ReadControlValues and
' WriteControlValues lock and unlock the same eleven controls, and the handlers pair each with
' toolbar states so only the buttons valid for that mode are enabled. Load and a successful
' ToolStripButton3 action both run the same host refresh sequence.
Imports App.Dialogs2
Imports App.Timing
Imports App.Ui4
Imports AppCore
Imports Dialogs
Imports Localization
Imports ProgressUI
Imports SelectionControls

Namespace App.Forms
Partial Friend Class DataEntryForm
    Inherits Form

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing this form clears the connection flag on the default MainForm instance reached
        ' through My.Forms.
        My.Forms.MainForm.IsScaleConnected = False
    End Sub

    Private Sub HandleRefreshClick(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim needsRefresh As Boolean
        ' Both host flags are set first, and the host is refreshed only when GetHostState returns
        ' False; the form then opens with its inputs locked.
        SetHostFlagA(GetHostControl(Me), True)
        SetHostFlagB(GetHostControl(Me), True)
        needsRefresh = Not GetHostState(GetHostControl(Me))
        If needsRefresh Then
            RefreshHost(GetHostControl(Me))
        End If
        ReadControlValues()
    End Sub

    ''' <summary>
    ''' Despite its name, this reads no values and only locks the inputs: text boxes become
    ''' read-only, and the combo box, date pickers and PngButton1 are disabled.
    ''' </summary>
    Private Sub ReadControlValues()
        MyTextBox1.ReadOnly = True
        MyTextBox2.ReadOnly = True
        SearchComboBox1.Enabled = False
        MyTextBox4.ReadOnly = True
        MyTextBox5.ReadOnly = True
        MyTextBox6.ReadOnly = True
        MyTextBox7.ReadOnly = True
        MyTextBox8.ReadOnly = True
        DateTimePicker1.Enabled = False
        DateTimePicker2.Enabled = False
        PngButton1.Enabled = False
    End Sub

    ''' <summary>
    ''' Mirror of ReadControlValues that unlocks the same controls, so a control added to one must
    ''' also be added to the other.
    ''' </summary>
    Private Sub WriteControlValues()
        MyTextBox1.ReadOnly = False
        MyTextBox2.ReadOnly = False
        SearchComboBox1.Enabled = True
        MyTextBox4.ReadOnly = False
        MyTextBox5.ReadOnly = False
        MyTextBox6.ReadOnly = False
        MyTextBox7.ReadOnly = False
        MyTextBox8.ReadOnly = False
        DateTimePicker1.Enabled = True
        DateTimePicker2.Enabled = True
        PngButton1.Enabled = True
    End Sub

    Private Function BuildSettings() As SessionState
        Dim result As SessionState
        Dim settings As SessionState
        settings = New SessionState()
        settings.Title = MyTextBox1.Text
        settings.Label = MyTextBox2.Text
        settings.Note = SearchComboBox1.Text
        ' CDbl throws InvalidCastException for text that is not a number, such as "abc" or an
        ' empty box, and the callers catch exactly that exception.
        settings.Scale = CDbl(MyTextBox4.Text)
        settings.Caption = MyTextBox5.Text
        settings.Delta = CDbl(MyTextBox6.Text)
        settings.Weight = CDbl(MyTextBox7.Text)
        settings.Tag = MyTextBox8.Text
        ' Each date is formatted with the resource pattern and parsed back by CDate, so only the
        ' parts that pattern keeps survive; a failed parse also raises InvalidCastException.
        settings.StartedAt = CDate(Format(DateTimePicker1.Value, ResourceStrings.GetString(4084)))
        settings.UpdatedAt = CDate(Format(DateTimePicker2.Value, ResourceStrings.GetString(4084)))
        result = settings
        Return result
    End Function

    Private Sub ApplySettings(settings As SessionState)
        MyTextBox1.Text = settings.Title
        MyTextBox2.Text = settings.Label
        SearchComboBox1.Text = settings.Note
        ' Numbers are written with CStr so that BuildSettings can parse them back with CDbl under
        ' the same culture.
        MyTextBox4.Text = CStr(settings.Scale)
        MyTextBox5.Text = settings.Caption
        MyTextBox6.Text = CStr(settings.Delta)
        MyTextBox7.Text = CStr(settings.Weight)
        MyTextBox8.Text = settings.Tag
        DateTimePicker1.Value = CDate(Format(settings.StartedAt, ResourceStrings.GetString(4084)))
        DateTimePicker2.Value = CDate(Format(settings.UpdatedAt, ResourceStrings.GetString(4084)))
    End Sub

    Private Sub HandleExportClick(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim settings As SessionState
        Dim allowed As Boolean
        Dim deniedDialog As TitleDragForm
        Dim hasTitle As Boolean
        Dim confirmDialog As ConfirmDialog
        Dim confirmed As Boolean
        Dim processed As Boolean
        Dim doneDialog As TitleDragForm
        Dim needsRefresh As Boolean
        Dim failedDialog As TitleDragForm

        ' Permission is checked before anything is read, and a denied user only sees the dialog.
        allowed = HasPermission(ResourceStrings.GetString(4256), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If Not allowed Then
            deniedDialog = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
            Return
        End If

        settings = New SessionState()
        Try
            ' A non-numeric or unparsable field aborts here with the same failure message that is
            ' shown when processing fails.
            settings = BuildSettings()
        Catch ex As InvalidCastException
            failedDialog = New TitleDragForm(ResourceStrings.GetString(25184), ResourceStrings.GetString(4188))
            failedDialog.ShowDialog()
            Return
        End Try
        hasTitle = settings.Title <> ""
        ' An empty title ends the action silently, with no dialog.
        If Not hasTitle Then Return

        ' The confirmation text is the resource prefix followed by the title, and any result other
        ' than OK cancels.
        confirmDialog = New ConfirmDialog(ResourceStrings.GetString(25152) & settings.Title, ResourceStrings.GetString(12512))
        confirmed = confirmDialog.ShowDialog() = DialogResult.OK
        If Not confirmed Then Return

        processed = ProcessSourcePath(settings.Title)
        If processed Then
            ' This is the same grid reload as Load: set both flags, then refresh
            ' only when the host state reads False.
            SetHostFlagA(GetHostControl(Me), True)
            SetHostFlagB(GetHostControl(Me), True)
            needsRefresh = Not GetHostState(GetHostControl(Me))
            If needsRefresh Then
                RefreshHost(GetHostControl(Me))
            End If
            ' After success, both the cached record and the fields are reset to a blank
            ' SessionState, so a later cancel restores blanks.
            _cachedSettings = New SessionState()
            ApplySettings(New SessionState())
            doneDialog = New TitleDragForm(ResourceStrings.GetString(25170), ResourceStrings.GetString(4188))
            doneDialog.ShowDialog()
        Else
            failedDialog = New TitleDragForm(ResourceStrings.GetString(25184), ResourceStrings.GetString(4188))
            failedDialog.ShowDialog()
        End If
    End Sub

    Private Sub HandleFormShown(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim settings As SessionState
        Dim allowed As Boolean
        Dim deniedDialog As TitleDragForm
        Dim hasTitle As Boolean

        allowed = HasPermission(ResourceStrings.GetString(4256), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            settings = New SessionState()
            Try
                ' Unlike HandleExportClick, a parse failure here returns without showing any
                ' dialog.
                settings = BuildSettings()
            Catch ex As InvalidCastException
                Return
            End Try
            hasTitle = settings.Title <> ""
            ' When the title is empty, the controls keep the state they are in.
            If hasTitle Then
                ' Saving then updates the shown record instead of adding one.
                _hasChanges = False
                WriteControlValues()
                ' Edit mode enables only cancel and save. View mode in HandleRowChanged
                ' enables the other three items instead.
                ToolStripButton1.Enabled = False
                ToolStripButton2.Enabled = False
                ToolStripButton3.Enabled = False
                ToolStripButton4.Enabled = True
                ToolStripButton5.Enabled = True
            End If
        Else
            deniedDialog = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
        End If
    End Sub

    Private Sub HandleRowChanged(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Dim allowed As Boolean
        Dim deniedDialog As TitleDragForm

        allowed = HasPermission(ResourceStrings.GetString(4256), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            ' Cancel switches to view mode: fields are locked and then refilled from the cached
            ' record.
            ReadControlValues()
            ToolStripButton1.Enabled = True
            ToolStripButton2.Enabled = True
            ToolStripButton3.Enabled = True
            ToolStripButton4.Enabled = False
            ToolStripButton5.Enabled = False
            ' Edits are discarded by reloading the record held in _cachedSettings, which
            ' HandleExportClick resets to a blank state after a success.
            ApplySettings(CType(_cachedSettings, SessionState))
        Else
            deniedDialog = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
        End If
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim allowed As Boolean
        Dim deniedDialog As TitleDragForm

        allowed = HasPermission(ResourceStrings.GetString(4256), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            ' True here, against False in HandleFormShown, marks the next save as adding a record
            ' rather than updating one.
            _hasChanges = True
            WriteControlValues()
            ' This is the same toolbar state as edit mode, with only ToolStripButton4 and
            ' ToolStripButton5 enabled.
            ToolStripButton1.Enabled = False
            ToolStripButton2.Enabled = False
            ToolStripButton3.Enabled = False
            ToolStripButton4.Enabled = True
            ToolStripButton5.Enabled = True
            ' New unlocks the inputs with a blank record.
            ApplySettings(New SessionState())
        Else
            deniedDialog = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
        End If
    End Sub

End Class
End Namespace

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

    Friend WithEvents MyTextBox3 As SearchComboBox

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs)
        My.Forms.MainForm.IsScaleConnected = False
    End Sub

    Private Sub HandleRefreshClick(sender As Object, e As EventArgs)
        Dim needsRefresh As Boolean
        SetHostFlagA(GetHostControl(Me), True)
        SetHostFlagB(GetHostControl(Me), True)
        needsRefresh = Not GetHostState(GetHostControl(Me))
        If needsRefresh Then
            RefreshHost(GetHostControl(Me))
        End If
        ReadControlValues()
    End Sub

    ''' <summary>
    ''' This locks every input: text boxes become read-only, while the combo box, the date pickers
    ''' and the image button are disabled.
    ''' </summary>
    Private Sub ReadControlValues()
        SourcePathBox.ReadOnly = True
        MyTextBox2.ReadOnly = True
        MyTextBox3.Enabled = False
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
    ''' This is the exact inverse of ReadControlValues and unlocks every input for editing.
    ''' </summary>
    Private Sub WriteControlValues()
        SourcePathBox.ReadOnly = False
        MyTextBox2.ReadOnly = False
        MyTextBox3.Enabled = True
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
        settings.Title = SourcePathBox.Text
        settings.Label = MyTextBox2.Text
        settings.Note = MyTextBox3.Text
        settings.Scale = CDbl(MyTextBox4.Text)
        settings.Caption = MyTextBox5.Text
        settings.Delta = CDbl(MyTextBox6.Text)
        settings.Weight = CDbl(MyTextBox7.Text)
        settings.Tag = MyTextBox8.Text
        ' CDbl throws on empty or non-numeric text, so a blank numeric box stops the build here,
        ' before any caller checks the title.
        settings.StartedAt = CDate(Format(DateTimePicker1.Value, ResourceStrings.GetString(4084)))
        ' Both dates are formatted with the resource pattern and parsed back with CDate under the
        ' current culture, so parts the pattern leaves out are dropped.
        settings.UpdatedAt = CDate(Format(DateTimePicker2.Value, ResourceStrings.GetString(4084)))
        result = settings
        Return result
    End Function

    Private Sub ApplySettings(settings As SessionState)
        SourcePathBox.Text = settings.Title
        MyTextBox2.Text = settings.Label
        MyTextBox3.Text = settings.Note
        MyTextBox4.Text = CStr(settings.Scale)
        MyTextBox5.Text = settings.Caption
        MyTextBox6.Text = CStr(settings.Delta)
        MyTextBox7.Text = CStr(settings.Weight)
        MyTextBox8.Text = settings.Tag
        ' The same format-and-parse round trip is applied when loading, keeping the pickers in
        ' step with what BuildSettings stores.
        DateTimePicker1.Value = CDate(Format(settings.StartedAt, ResourceStrings.GetString(4084)))
        DateTimePicker2.Value = CDate(Format(settings.UpdatedAt, ResourceStrings.GetString(4084)))
    End Sub

    Private Sub HandleExportClick(sender As Object, e As EventArgs)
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

        ' Permission is checked before the fields are read, so a denied user never reaches the
        ' conversions in BuildSettings.
        allowed = CheckPermission(ResourceStrings.GetString(4256), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If Not allowed Then
            deniedDialog = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
            Return
        End If

        settings = New SessionState()
        settings = BuildSettings()
        ' An empty title returns without any message, and nothing is processed.
        hasTitle = settings.Title <> ""
        If Not hasTitle Then Return

        ' The title is shown in the confirmation and then passed on as the source path.
        confirmDialog = New ConfirmDialog(ResourceStrings.GetString(25152) & settings.Title, ResourceStrings.GetString(12512))
        confirmed = confirmDialog.ShowDialog() = DialogResult.OK
        If Not confirmed Then Return

        processed = ProcessSourcePath(settings.Title)
        If processed Then
            ' This is the same host update as the refresh button: set both flags, then refresh
            ' only when the host state reads False.
            SetHostFlagA(GetHostControl(Me), True)
            SetHostFlagB(GetHostControl(Me), True)
            needsRefresh = Not GetHostState(GetHostControl(Me))
            If needsRefresh Then
                RefreshHost(GetHostControl(Me))
            End If
            ' After success, both the cache and the visible fields are reset to a blank record, so
            ' a later row change reloads blanks.
            _cachedSettings = New SessionState()
            ApplySettings(New SessionState())
            doneDialog = New TitleDragForm(ResourceStrings.GetString(25170), ResourceStrings.GetString(4188))
            doneDialog.ShowDialog()
        Else
            failedDialog = New TitleDragForm(ResourceStrings.GetString(25184), ResourceStrings.GetString(4188))
            failedDialog.ShowDialog()
        End If
    End Sub

    Private Sub HandleFormShown(sender As Object, e As EventArgs)
        Dim settings As SessionState
        Dim allowed As Boolean
        Dim deniedDialog As TitleDragForm
        Dim hasTitle As Boolean

        allowed = CheckPermission(ResourceStrings.GetString(4256), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            settings = New SessionState()
            settings = BuildSettings()
            hasTitle = settings.Title <> ""
            ' When the title is empty, the controls keep the state the Load handler left them in.
            If hasTitle Then
                ' Shown runs after Load, so this overrides the True set there.
                _hasChanges = False
                WriteControlValues()
                ' Edit mode enables only Button1 and Button3. View mode in HandleRowChanged
                ' enables the other three items instead.
                ToolStripLabel1.Enabled = False
                ToolStripLabel2.Enabled = False
                ToolStripButton2.Enabled = False
                ToolStripButton1.Enabled = True
                ToolStripButton3.Enabled = True
            End If
        Else
            deniedDialog = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
        End If
    End Sub

    Private Sub HandleRowChanged(sender As Object, e As EventArgs)
        Dim allowed As Boolean
        Dim deniedDialog As TitleDragForm

        allowed = CheckPermission(ResourceStrings.GetString(4256), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            ' Row changes switch to view mode: fields are locked and then refilled from the cached
            ' record.
            ReadControlValues()
            ToolStripLabel1.Enabled = True
            ToolStripLabel2.Enabled = True
            ToolStripButton2.Enabled = True
            ToolStripButton1.Enabled = False
            ToolStripButton3.Enabled = False
            ApplySettings(CType(_cachedSettings, SessionState))
        Else
            deniedDialog = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
        End If
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        Dim allowed As Boolean
        Dim deniedDialog As TitleDragForm

        allowed = CheckPermission(ResourceStrings.GetString(4256), CType(Settings2.Slot09, bi.AppSettings).gwk, CType(Settings2.Slot09, bi.AppSettings).gwi)
        If allowed Then
            _hasChanges = True
            WriteControlValues()
            ToolStripLabel1.Enabled = False
            ToolStripLabel2.Enabled = False
            ToolStripButton2.Enabled = False
            ToolStripButton1.Enabled = True
            ToolStripButton3.Enabled = True
            ' The form opens unlocked in edit mode with a blank record.
            ApplySettings(New SessionState())
        Else
            deniedDialog = New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
            deniedDialog.ShowDialog()
        End If
    End Sub

End Class
End Namespace

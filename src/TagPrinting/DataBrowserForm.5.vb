' Toolbar handlers that switch the form between a browse mode and an edit mode, then save or reset
' the values shown in its fields. Every handler first runs the same IsEdkMatch check against the
' application settings; if it fails, the handler shows a message and stops. HandleValidate and
' HandleLoad enter edit mode, setting _needsRefresh to True or False, and HandleSubmit reads that
' flag to choose between its two save paths. HandleRefreshClick leaves edit mode and restores the
' fields from _dataSource, which holds the last values committed by HandleSubmit. Longer work runs
' on the background workers returned by ReadDesignerState and ReadDesignerFlag.
Imports Startup
Imports Localization
Imports Dialogs
Imports App.Dialogs2

Namespace TagPrinting
    Partial Friend Class DataBrowserForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Needs a non-empty Subtitle and an OK on a confirmation that lists Subtitle, Title,
        ''' Tooltip and Hint. Only when IsGdxValid accepts the state does it start the
        ''' ReadDesignerState worker and reset both _dataSource and the fields to an empty
        ''' StartupState. An empty Subtitle makes it return with no message.
        ''' </summary>
        Private Sub HandleSaveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
            ' This is the same permission check every handler here starts with; on failure only
            ' the 4242 message is shown.
            Dim permitted As Boolean = IsEdkMatch(ResourceStrings.GetString(4268), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not permitted Then
                Dim deniedDialog As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedDialog)
                Return
            End If

            Dim state As New StartupState()
            state = CollectSettings()
            If CompareStrings(state.Subtitle, "", False) <> 0 Then
                Dim confirmDialog As New ConfirmDialog(CStr(ConcatStrings(New String() {ResourceStrings.GetString(28722), CStr(state.Subtitle), ResourceStrings.GetString(7978), CStr(state.Title), ResourceStrings.GetString(7978), CStr(state.Tooltip), ResourceStrings.GetString(7978), CStr(state.Hint)})), ResourceStrings.GetString(12512))
                Dim confirmed As Boolean = ShowFormDialog(confirmDialog) = DialogResult.OK
                If confirmed Then
                    If IsGdxValid(state) Then
                        ' Both worker options are set on each call, before the busy check. If the
                        ' worker is already running, RunWorker is skipped, but the fields are
                        ' still cleared and the done message still appears.
                        SetWorkerReportsProgress(ReadDesignerState(Me), True)
                        SetWorkerSupportsCancellation(ReadDesignerState(Me), True)
                        If Not IsWorkerBusy(ReadDesignerState(Me)) Then
                            RunWorker(ReadDesignerState(Me))
                        End If
                        ' Because _dataSource is emptied here, a later HandleRefreshClick restores
                        ' empty fields rather than these values.
                        _dataSource = New StartupState()
                        ApplySettings(New StartupState())
                        Dim doneDialog As New TitleDragForm(ResourceStrings.GetString(25170), ResourceStrings.GetString(4188))
                        ShowFormDialog(doneDialog)
                    Else
                        Dim invalidDialog As New TitleDragForm(ResourceStrings.GetString(25184), ResourceStrings.GetString(4188))
                        ShowFormDialog(invalidDialog)
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Enters edit mode on the values already in the fields, but only when Subtitle is
        ''' non-empty. Setting _needsRefresh to False makes HandleSubmit take its second path, which
        ''' compares against _dataSource.
        ''' </summary>
        Private Sub HandleLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
            Dim permitted As Boolean = IsEdkMatch(ResourceStrings.GetString(4268), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not permitted Then
                Dim deniedDialog As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedDialog)
                Return
            End If

            Dim state As New StartupState()
            state = CollectSettings()
            If CompareStrings(state.Subtitle, "", False) <> 0 Then
                _needsRefresh = False
                ' This is the edit-mode toggle: ApplyFlagsFalse, Label1, Label2 and Button2
                ' disabled, Button1 and Button3 enabled. HandleRefreshClick and both HandleSubmit
                ' paths apply the exact opposite.
                ApplyFlagsFalse()
                SetToolStripItemEnabled(GetToolStripLabel1(Me), False)
                SetToolStripItemEnabled(GetToolStripLabel2(Me), False)
                SetToolStripItemEnabled(GetToolStripButton2(Me), False)
                SetToolStripItemEnabled(GetToolStripButton1(Me), True)
                SetToolStripItemEnabled(GetToolStripButton3(Me), True)
            End If
        End Sub

        ''' <summary>
        ''' Leaves edit mode without saving and puts the _dataSource values back into the fields,
        ''' discarding anything typed since HandleLoad or HandleValidate.
        ''' </summary>
        Private Sub HandleRefreshClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
            Dim permitted As Boolean = IsEdkMatch(ResourceStrings.GetString(4268), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not permitted Then
                Dim deniedDialog As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedDialog)
                Return
            End If

            ApplyFlagsTrue()
            SetToolStripItemEnabled(GetToolStripLabel1(Me), True)
            SetToolStripItemEnabled(GetToolStripLabel2(Me), True)
            SetToolStripItemEnabled(GetToolStripButton2(Me), True)
            SetToolStripItemEnabled(GetToolStripButton1(Me), False)
            SetToolStripItemEnabled(GetToolStripButton3(Me), False)
            ApplySettings(CType(_dataSource, StartupState))
        End Sub

        ''' <summary>
        ''' Enters edit mode without checking Subtitle and sets _needsRefresh to True, so
        ''' HandleSubmit will take its first path.
        ''' </summary>
        Private Sub HandleValidate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
            Dim permitted As Boolean = IsEdkMatch(ResourceStrings.GetString(4268), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not permitted Then
                Dim deniedDialog As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedDialog)
                Return
            End If

            _needsRefresh = True
            ApplyFlagsFalse()
            SetToolStripItemEnabled(GetToolStripLabel1(Me), False)
            SetToolStripItemEnabled(GetToolStripLabel2(Me), False)
            SetToolStripItemEnabled(GetToolStripButton2(Me), False)
            SetToolStripItemEnabled(GetToolStripButton1(Me), True)
            SetToolStripItemEnabled(GetToolStripButton3(Me), True)
            ' When CheckBox1 is checked, the current field values are kept as a starting point;
            ' otherwise the fields are emptied.
            If Not GetCheckBoxChecked(GetCheckBox1(Me)) Then
                ApplySettings(New StartupState())
            End If
            ' And does not short-circuit, so both controls are read every time. MyTextBox4 is
            ' filled from GetIfpValue only when CheckBox2 is unchecked and RadioButton1 is
            ' checked.
            If Not GetCheckBoxChecked(GetCheckBox2(Me)) And GetRadioButtonChecked(GetRadioButton1(Me)) Then
                SetTextBoxText(GetMyTextBox4(Me), GetIfpValue())
            End If
        End Sub

        ''' <summary>
        ''' Saves the fields in one of two ways chosen by _needsRefresh. On either path, a failed
        ''' check shows a message and returns with the form still in edit mode.
        ''' </summary>
        Private Sub HandleSubmit(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
            Dim permitted As Boolean = IsEdkMatch(ResourceStrings.GetString(4268), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi)
            If Not permitted Then
                Dim deniedDialog As New TitleDragForm(ResourceStrings.GetString(4242), ResourceStrings.GetString(4188))
                ShowFormDialog(deniedDialog)
                Return
            End If

            If _needsRefresh Then
                Dim request As New StartupState()
                request = CollectSettings()
                ' Required fields are checked in the order Subtitle, Title, Prefix, Suffix after
                ' trimming. A value of only spaces counts as missing, and only the first missing
                ' field is reported.
                If CompareStrings(TrimString(request.Subtitle), "", False) = 0 Then
                    Dim subtitleDialog As New TitleDragForm(ResourceStrings.GetString(28740), ResourceStrings.GetString(4188))
                    ShowFormDialog(subtitleDialog)
                    Return
                End If
                If CompareStrings(TrimString(request.Title), "", False) = 0 Then
                    Dim titleDialog As New TitleDragForm(ResourceStrings.GetString(28762), ResourceStrings.GetString(4188))
                    ShowFormDialog(titleDialog)
                    Return
                End If
                If CompareStrings(TrimString(request.Prefix), "", False) = 0 Then
                    Dim prefixDialog As New TitleDragForm(ResourceStrings.GetString(28782), ResourceStrings.GetString(4188))
                    ShowFormDialog(prefixDialog)
                    Return
                End If
                If CompareStrings(TrimString(request.Suffix), "", False) = 0 Then
                    Dim suffixDialog As New TitleDragForm(ResourceStrings.GetString(28800), ResourceStrings.GetString(4188))
                    ShowFormDialog(suffixDialog)
                    Return
                End If
                ' A True result from IsGdmValid blocks the save with message 28814, whereas
                ' IsGduValid must return True for the save to go on.
                If IsGdmValid(request) Then
                    Dim existsDialog As New TitleDragForm(ResourceStrings.GetString(28814), ResourceStrings.GetString(4188))
                    ShowFormDialog(existsDialog)
                    Return
                End If
                If Not IsGduValid(request) Then
                    Dim failedDialog As New TitleDragForm(ResourceStrings.GetString(25278), ResourceStrings.GetString(4188))
                    ShowFormDialog(failedDialog)
                    Return
                End If

                ' _loadRequest is assigned before the ReadDesignerFlag worker is started. A busy
                ' worker is not restarted, yet the saved message still appears.
                _loadRequest = request
                SetWorkerReportsProgress(ReadDesignerFlag(Me), True)
                SetWorkerSupportsCancellation(ReadDesignerFlag(Me), True)
                If Not IsWorkerBusy(ReadDesignerFlag(Me)) Then
                    RunWorker(ReadDesignerFlag(Me))
                End If
                Dim savedDialog As New TitleDragForm(ResourceStrings.GetString(25264), ResourceStrings.GetString(4188))
                ShowFormDialog(savedDialog)
                ApplyFlagsTrue()
                SetToolStripItemEnabled(GetToolStripLabel1(Me), True)
                SetToolStripItemEnabled(GetToolStripLabel2(Me), True)
                SetToolStripItemEnabled(GetToolStripButton2(Me), True)
                SetToolStripItemEnabled(GetToolStripButton1(Me), False)
                SetToolStripItemEnabled(GetToolStripButton3(Me), False)
                ' CheckBox1 decides whether the just-saved values stay in the fields or the form
                ' is emptied after returning to browse mode. _dataSource is not changed on this
                ' path.
                If GetCheckBoxChecked(GetCheckBox1(Me)) Then
                    ApplySettings(CType(_loadRequest, StartupState))
                Else
                    ApplySettings(New StartupState())
                End If
                RunIfqAction()
            Else
                Dim current As New StartupState()
                current = CollectSettings()
                ' Or evaluates all nine comparisons instead of short-circuiting. Suffix is not
                ' among them: if only Suffix differs from _dataSource, changed is False, while if
                ' only Hint differs, it is True.
                Dim changed As Boolean = CompareStrings(current.Subtitle, CType(_dataSource, StartupState).Subtitle, False) <> 0 Or
                    CompareStrings(current.Title, CType(_dataSource, StartupState).Title, False) <> 0 Or
                    CompareStrings(current.Summary, CType(_dataSource, StartupState).Summary, False) <> 0 Or
                    CompareStrings(current.Prefix, CType(_dataSource, StartupState).Prefix, False) <> 0 Or
                    CompareStrings(current.Separator, CType(_dataSource, StartupState).Separator, False) <> 0 Or
                    CompareStrings(current.Header, CType(_dataSource, StartupState).Header, False) <> 0 Or
                    CompareStrings(current.Caption, CType(_dataSource, StartupState).Caption, False) <> 0 Or
                    CompareStrings(current.Tooltip, CType(_dataSource, StartupState).Tooltip, False) <> 0 Or
                    CompareStrings(current.Hint, CType(_dataSource, StartupState).Hint, False) <> 0
                ' IsGdmValid is consulted only when a compared field differs, so submitting with
                ' those nine fields untouched never produces message 28832.
                If changed Then
                    If IsGdmValid(current) Then
                        Dim existsDialog As New TitleDragForm(ResourceStrings.GetString(28832), ResourceStrings.GetString(4188))
                        ShowFormDialog(existsDialog)
                        Return
                    End If
                End If
                If CompareStrings(TrimString(current.Subtitle), "", False) = 0 Then
                    Dim subtitleDialog As New TitleDragForm(ResourceStrings.GetString(28740), ResourceStrings.GetString(4188))
                    ShowFormDialog(subtitleDialog)
                    Return
                End If
                If CompareStrings(TrimString(current.Title), "", False) = 0 Then
                    Dim titleDialog As New TitleDragForm(ResourceStrings.GetString(28762), ResourceStrings.GetString(4188))
                    ShowFormDialog(titleDialog)
                    Return
                End If
                If CompareStrings(TrimString(current.Prefix), "", False) = 0 Then
                    Dim prefixDialog As New TitleDragForm(ResourceStrings.GetString(28782), ResourceStrings.GetString(4188))
                    ShowFormDialog(prefixDialog)
                    Return
                End If
                If CompareStrings(TrimString(current.Suffix), "", False) = 0 Then
                    Dim suffixDialog As New TitleDragForm(ResourceStrings.GetString(28800), ResourceStrings.GetString(4188))
                    ShowFormDialog(suffixDialog)
                    Return
                End If
                ' IsGdvMatch receives both the edited values and the previous _dataSource. A False
                ' result stops the save before _loadRequest or _dataSource change.
                If Not IsGdvMatch(current, _dataSource) Then
                    Dim failedDialog As New TitleDragForm(ResourceStrings.GetString(25306), ResourceStrings.GetString(4188))
                    ShowFormDialog(failedDialog)
                    Return
                End If

                _loadRequest = current
                ' Unlike the first path, this one calls LoadPage directly with the current
                ' _pageIndex instead of starting a worker.
                LoadPage(CType(_loadRequest, StartupState), _pageIndex)
                ' IsObaValid runs only when IsOaqValid accepts the values, and its Boolean result
                ' is discarded.
                If IsOaqValid(current) Then
                    IsObaValid(current)
                End If
                Dim savedDialog As New TitleDragForm(ResourceStrings.GetString(25292), ResourceStrings.GetString(4188))
                ShowFormDialog(savedDialog)
                ApplyFlagsTrue()
                SetToolStripItemEnabled(GetToolStripLabel1(Me), True)
                SetToolStripItemEnabled(GetToolStripLabel2(Me), True)
                SetToolStripItemEnabled(GetToolStripButton2(Me), True)
                SetToolStripItemEnabled(GetToolStripButton1(Me), False)
                SetToolStripItemEnabled(GetToolStripButton3(Me), False)
                ' _dataSource is replaced only after every check has passed, so a later
                ' HandleRefreshClick restores these saved values.
                _dataSource = current
                ApplySettings(CType(_dataSource, StartupState))
            End If
        End Sub

        ''' <summary>
        ''' Binds the given table as DataGridView1's data source. It has no Handles clause, so it
        ''' runs only when attached with AddHandler.
        ''' </summary>
        Private Sub HandleDataTableChanged(ByVal table As System.Data.DataTable, ByVal e As System.EventArgs)
            SetGridDataSource(GetDataGridView1(Me), table)
        End Sub
    End Class
End Namespace

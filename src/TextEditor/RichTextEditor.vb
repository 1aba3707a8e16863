' Hosts a rich text box under a tool strip and keeps the two in step. Key presses can insert RTF
' snippets at the caret: first from an external lookup, then from a fixed table of Ctrl/Alt
' shortcuts. Selection changes copy the selection's font, alignment and bullet state into the tool
' strip controls. Text changes enable or disable the find commands and pass the event on to a
' stored handler. The font, color and back-color dialogs apply their results to the selection and
' then run the same refresh path. The font-name combo box handlers call TryLoadFontFamilies and
' move focus or cancel validation based on its result.
Namespace TextEditor
    Partial Friend Class RichTextEditor
        Inherits UserControl

        ''' <summary>
        ''' Read as a string length; find-next stays disabled while it is empty.
        ''' </summary>
        Private _searchText As Object
        Private _fontUpdating As Boolean
        Private _autoSizeEnabled As Boolean
        Private _autoFitEnabled As Boolean
        Private _isReadOnly As Boolean
        ''' <summary>
        ''' When True, the tool strip is laid out on top of the editor; when False, the editor fills
        ''' the whole control.
        ''' </summary>
        Private _hasSelection As Boolean
        ''' <summary>
        ''' Gates the search menu item together with the presence of text.
        ''' </summary>
        Private _enableSpellCheck As Boolean
        ''' <summary>
        ''' When False, Ctrl+Shift+L is swallowed before any snippet handling.
        ''' </summary>
        Private _enableBullets As Boolean
        ''' <summary>
        ''' Receives every text-change notification after the tool strip state has been refreshed.
        ''' </summary>
        Private _changeHandler As EventHandler
        ''' <summary>
        ''' Invoked on every key down, before the snippet lookup runs.
        ''' </summary>
        Private _editSession As ChangeHandler

        ''' <summary>
        ''' Stacks the tool strip above the editor. For a 400x300 control with a 25-pixel strip, the
        ''' editor is placed at y=25 with a height of 275.
        ''' </summary>
        Private Sub UpdateLayout(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
            Dim showToolStrip As Boolean = _hasSelection
            If showToolStrip Then
                SetControlBounds(GetToolStrip(Me), 0, 0, GetControlWidth(Me), GetControlHeight(GetToolStrip(Me)))
                SetControlBounds(GetEditorTextBox(Me), 0, GetControlHeight(GetToolStrip(Me)), GetControlWidth(Me), GetControlHeightDirect(Me) - GetControlHeight(GetToolStrip(Me)))
            Else
                SetControlBounds(GetEditorTextBox(Me), 0, 0, GetControlWidth(Me), GetControlHeightDirect(Me))
            End If
        End Sub

        ''' <summary>
        ''' EnablePreventFocusChange lets a cancelled Validating event keep focus in place, which
        ''' ValidateFontSelection relies on. The refresh then sets the initial enabled states before
        ''' the editor takes focus.
        ''' </summary>
        Private Sub ValidateOnFocus(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            SetUserControlAutoValidate(Me, AutoValidate.EnablePreventFocusChange)
            RaiseValueChanged(sender, e)
            FocusControl(GetEditorTextBox(Me))
        End Sub

        ''' <summary>
        ''' The editor's top edge and height depend on the strip height, so the layout must be
        ''' redone whenever the strip resizes.
        ''' </summary>
        Private Sub RefreshLayout(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStrip1.Resize
            UpdateLayout(sender, e)
        End Sub

        Private Sub HandleKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles RichTextBox1.KeyDown
            ' Copied into a local so a concurrent reset of the field cannot null it between the
            ' check and the call.
            Dim keyInfo As New fm.KeyPressInfo(e)
            Dim session As ChangeHandler = _editSession
            If session IsNot Nothing Then
                InvokeCallback(session, Me, keyInfo)
            End If
            ' An external lookup takes priority; the built-in shortcut table below is consulted
            ' only if it returns an empty string.
            Dim snippet As String = CStr(ExecutePyRequest(keyInfo))

            ' Only Ctrl or Alt combinations reach the table. Shift alone does nothing here, even
            ' though the tilde and quote cases test Shift inside.
            If IsStringEmpty(snippet) AndAlso (IsControlKeyDown(e) OrElse IsAltKeyDown(e)) Then
                Dim keyCode As Keys = GetKeyCode(e)
                Select Case keyCode
                    Case Keys.C
                        If IsControlKeyDown(e) AndAlso IsAltKeyDown(e) Then
                            snippet = Localization.ResourceStrings.agff(58466)
                        End If
                    Case Keys.L
                        If IsControlKeyDown(e) AndAlso IsShiftKeyDown(e) Then
                            If Not _enableBullets Then
                                ' Suppressing the key and returning stops the box's own handling
                                ' of this shortcut, and no snippet is inserted.
                                SetSuppressKeyPress(e, True)
                                Return
                            End If
                        End If
                    Case Keys.R
                        If IsControlKeyDown(e) AndAlso IsAltKeyDown(e) Then
                            snippet = Localization.ResourceStrings.agff(58472)
                        End If
                    Case Keys.T
                        If IsControlKeyDown(e) AndAlso IsAltKeyDown(e) Then
                            snippet = Localization.ResourceStrings.agff(58478)
                        End If
                    ' Ctrl+Alt+minus and Ctrl+minus choose different snippets; minus without Ctrl
                    ' leaves the snippet empty.
                    Case Keys.Subtract, Keys.OemMinus
                        If IsControlKeyDown(e) Then
                            If IsAltKeyDown(e) Then
                                snippet = Localization.ResourceStrings.agff(58368)
                            Else
                                snippet = Localization.ResourceStrings.agff(58374)
                            End If
                        End If
                    Case Keys.Oemtilde
                        If IsShiftKeyDown(e) Then
                            snippet = Localization.ResourceStrings.agff(58382)
                        Else
                            snippet = Localization.ResourceStrings.agff(58406)
                        End If
                    Case Keys.OemQuotes
                        If IsShiftKeyDown(e) Then
                            snippet = Localization.ResourceStrings.agff(58424)
                        Else
                            snippet = Localization.ResourceStrings.agff(58448)
                        End If
                End Select
            End If

            ' Insertion deletes the selected text, splices the snippet into the RTF of the
            ' now-empty selection, and writes it back. Layout is suspended for the duration, and
            ' the key press is suppressed so the typed character is not added as well.
            If Not IsStringEmpty(snippet) Then
                SuspendControlLayout(GetEditorTextBox(Me))
                SetRichTextSelectedText(GetEditorTextBox(Me), "")
                Dim rtf As String = CStr(GetSelectedRtf(GetEditorTextBox(Me)))
                ' The snippet goes just before the last closing brace, so it lands inside the RTF
                ' group.
                Dim closingIndex As Integer = LastIndexOfChar(rtf, "}"c)
                ' The character right before the brace is also dropped. For "{ab}", closingIndex
                ' is 3, so the result is "{a" + snippet + "}".
                rtf = CStr(ConcatThreeStrings(SubstringWithLength(rtf, 0, closingIndex - 1), snippet, SubstringFrom(rtf, closingIndex)))
                SetSelectedRtf(GetEditorTextBox(Me), rtf)
                ' Puts the caret after the inserted content, with nothing selected.
                SelectTextRange(GetEditorTextBox(Me), GetSelectionStart(GetEditorTextBox(Me)) + GetSelectionLength(GetEditorTextBox(Me)), 0)
                ResumeControlLayout(GetEditorTextBox(Me))
                SetSuppressKeyPress(e, True)
            End If
        End Sub

        Private Sub ApplyTextFormat(ByVal sender As Object, ByVal e As EventArgs) Handles RichTextBox1.SelectionChanged
            ' When the selection font is Nothing, the font name, size and style controls keep
            ' their previous values. The alignment and bullet buttons below are updated either
            ' way.
            Dim hasFont As Boolean = GetSelectionFont(GetEditorTextBox(Me)) IsNot Nothing
            If hasFont Then
                Dim selectionFont As Font = CType(GetSelectionFont(GetEditorTextBox(Me)), Font)
                SetControlHostText(GetFontNameComboBox(Me), GetFontName(selectionFont))
                ' The flag is True only while the size text is written, not while the name text
                ' is.
                _fontUpdating = True
                SetControlHostText(GetFontSizeComboBox(Me), ConvertFloatToString(GetFontSizeInPoints(selectionFont)))
                _fontUpdating = False
                SetToolStripButtonChecked(GetBoldButton(Me), GetFontBold(selectionFont))
                SetToolStripButtonChecked(GetItalicButton(Me), GetFontItalic(selectionFont))
                SetToolStripButtonChecked(GetUnderlineButton(Me), GetFontUnderline(selectionFont))
                selectionFont = Nothing
            End If
            SetToolStripButtonChecked(GetLeftAlignButton(Me), GetSelectionAlignment(GetEditorTextBox(Me)) = HorizontalAlignment.Left)
            SetToolStripButtonChecked(GetCenterAlignButton(Me), GetSelectionAlignment(GetEditorTextBox(Me)) = HorizontalAlignment.Center)
            SetToolStripButtonChecked(GetRightAlignButton(Me), GetSelectionAlignment(GetEditorTextBox(Me)) = HorizontalAlignment.Right)
            SetToolStripButtonChecked(GetBulletsButton(Me), GetSelectionBullet(GetEditorTextBox(Me)))
        End Sub

        ''' <summary>
        ''' Runs for TextChanged and is also called after loading and after each dialog. It first
        ''' sets the enabled state of the find commands, then refreshes the format controls, then
        ''' forwards the event.
        ''' </summary>
        Private Sub RaiseValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RichTextBox1.TextChanged
            Dim hasText As Boolean = GetTextLength(GetEditorTextBox(Me)) > 0
            SetMenuItemEnabled(GetSearchMenuItem(Me), hasText AndAlso _enableSpellCheck)
            SetToolStripItemEnabled(GetFindButton(Me), hasText)
            SetMenuItemEnabled(GetFindMenuItem(Me), hasText)
            ' Find-next needs both text in the editor and a non-empty search string.
            Dim canFindNext As Boolean = hasText AndAlso GetStringLength(_searchText) > 0
            SetToolStripItemEnabled(GetFindNextButton(Me), canFindNext)
            SetMenuItemEnabled(GetFindNextMenuItem(Me), canFindNext)
            ApplyTextFormat(sender, e)
            Dim handler As EventHandler = _changeHandler
            If handler IsNot Nothing Then
                InvokeEventHandler(handler, sender, e)
            End If
        End Sub

        ''' <summary>
        ''' Each handler in this group forwards its menu click directly to the matching clipboard,
        ''' select-all or undo/redo operation on the editor.
        ''' </summary>
        Private Sub HandleBoldClick(ByVal sender As Object, ByVal e As EventArgs) Handles CopyMenuItem.Click
            CopySelectedText(GetEditorTextBox(Me))
        End Sub

        Private Sub HandleItalicClick(ByVal sender As Object, ByVal e As EventArgs) Handles SelectAllMenuItem.Click
            SelectAllText(GetEditorTextBox(Me))
        End Sub

        Private Sub HandleUnderlineClick(ByVal sender As Object, ByVal e As EventArgs) Handles CutMenuItem.Click
            CutText(GetEditorTextBox(Me))
        End Sub

        Private Sub HandleStrikeoutClick(ByVal sender As Object, ByVal e As EventArgs) Handles PasteMenuItem.Click
            PasteText(GetEditorTextBox(Me))
        End Sub

        Private Sub HandleAlignLeftClick(ByVal sender As Object, ByVal e As EventArgs) Handles UndoMenuItem.Click
            UndoText(GetEditorTextBox(Me))
        End Sub

        Private Sub HandleAlignRightClick(ByVal sender As Object, ByVal e As EventArgs) Handles RedoMenuItem.Click
            RedoText(GetEditorTextBox(Me))
        End Sub

        Private Sub CommitFontDialog(ByVal sender As Object, ByVal e As EventArgs) Handles FontMenuItem.Click
            ' The dialog is preloaded with the font from PromptForFont. Its color picker is shown,
            ' and preset to the fore color, only when _isReadOnly is True.
            SetFontDialogFont(GetHiddenComponentOne(Me), PromptForFont())
            SetFontDialogShowColor(GetHiddenComponentOne(Me), _isReadOnly)
            If _isReadOnly Then
                SetFontDialogColor(GetHiddenComponentOne(Me), GetForeColor())
            End If
            ' Any result other than Cancel counts as accepted; Cancel leaves the selection
            ' untouched.
            Dim accepted As Boolean = Not (ShowFontDialog(GetHiddenComponentOne(Me)) = DialogResult.Cancel)
            If Not accepted Then
                Return
            End If
            ' A failure while applying the font or color only beeps. The refresh calls below still
            ' run.
            Try
                SetSelectionFont(GetEditorTextBox(Me), GetFontDialogFont(GetHiddenComponentOne(Me)))
                If _isReadOnly Then
                    SetSelectionColor(GetEditorTextBox(Me), GetFontDialogColor(GetHiddenComponentOne(Me)))
                End If
            Catch ex As Exception
                Beep()
            End Try
            RaiseValueChanged(sender, e)
            UpdateSelectionState()
        End Sub

        Private Sub HandleFontDialog(ByVal sender As Object, ByVal e As EventArgs) Handles FontButton.Click
            CommitFontDialog(sender, e)
        End Sub

        Private Sub PromptFontChoice(ByVal sender As Object, ByVal e As EventArgs) Handles ColorButton.Click
            ' Preloads the dialog with the current fore color. Cancel returns before the selection
            ' is changed.
            SetColorDialogColor(BuildEditorState(Me), GetForeColor())
            Dim accepted As Boolean = Not (ShowFontDialog(BuildEditorState(Me)) = DialogResult.Cancel)
            If Not accepted Then
                Return
            End If
            SetSelectionColor(GetEditorTextBox(Me), GetColorDialogColor(BuildEditorState(Me)))
            RaiseValueChanged(sender, e)
            UpdateSelectionState()
        End Sub

        Private Sub PromptColorChoice(ByVal sender As Object, ByVal e As EventArgs) Handles BackColorButton.Click
            ' Same flow as the fore-color handler, but it starts from the back color and applies
            ' the result to the selection's background.
            SetColorDialogColor(BuildEditorState(Me), GetBackColor())
            Dim accepted As Boolean = Not (ShowFontDialog(BuildEditorState(Me)) = DialogResult.Cancel)
            If Not accepted Then
                Return
            End If
            SetSelectionBackColor(GetEditorTextBox(Me), GetColorDialogColor(BuildEditorState(Me)))
            RaiseValueChanged(sender, e)
            UpdateSelectionState()
        End Sub

        Private Sub PopulateFontFamilies(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            Dim items As ComboBox.ObjectCollection = CType(GetComboBoxItems(GetFontNameComboBox(Me)), ComboBox.ObjectCollection)
            ' Clearing first keeps repeated loads from adding duplicate family names.
            ClearComboBoxItems(items)
            For Each family As FontFamily In CType(GetFontFamilies(), FontFamily())
                AddComboBoxItem(items, GetFontFamilyName(family))
            Next
            items = Nothing
        End Sub

        Private Sub RefreshFontSize(ByVal sender As Object, ByVal e As EventArgs) Handles FontNameComboBox.SelectedIndexChanged
            ' On success, focus moves on to the size box; otherwise it returns to the name box so
            ' the user can correct the name.
            Dim loaded As Boolean = TryLoadFontFamilies(_autoSizeEnabled)
            If loaded Then
                FocusControlHost(GetFontSizeComboBox(Me))
            Else
                FocusControlHost(GetFontNameComboBox(Me))
            End If
        End Sub

        Private Sub SyncTextState(ByVal sender As Object, ByVal e As EventArgs) Handles FontNameComboBox.DropDownClosed
            Dim loaded As Boolean = TryLoadFontFamilies(_autoFitEnabled)
            ' Setting the selection start to the text length puts the caret at the end of the name
            ' after the list closes.
            SetComboSelectionStart(GetFontNameComboBox(Me), GetStringLength(GetControlHostText(GetFontNameComboBox(Me))))
        End Sub

        Private Sub UpdateFontComboBox(ByVal sender As Object, ByVal e As EventArgs) Handles FontNameComboBox.TextUpdate
            Dim combo As ToolStripComboBox = CType(GetFontNameComboBox(Me), ToolStripComboBox)
            ' The typed text and caret selection are saved here and restored after
            ' TryLoadFontFamilies, so the user's typing position is preserved.
            Dim comboText As String = CStr(GetControlHostText(combo))
            Dim selectionStart As Integer = GetComboSelectionStart(combo)
            Dim selectionLength As Integer = GetComboSelectionLength(combo)
            Dim loaded As Boolean = TryLoadFontFamilies(_autoFitEnabled)
            SetControlHostText(combo, comboText)
            SelectComboText(combo, selectionStart, selectionLength)
            combo = Nothing
        End Sub

        ''' <summary>
        ''' Cancelling validation when loading fails keeps focus in the name box, because
        ''' AutoValidate was set to prevent focus changes at load.
        ''' </summary>
        Private Sub ValidateFontSelection(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FontNameComboBox.Validating
            Dim loaded As Boolean = TryLoadFontFamilies(_autoSizeEnabled)
            If loaded Then
                UpdateSelectionState()
            Else
                SetCancelEventCancel(e, True)
            End If
        End Sub

    End Class
End Namespace

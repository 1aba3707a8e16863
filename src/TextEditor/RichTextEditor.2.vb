' Handles the rich text editor's formatting toolbar and menu: font size entry, bold, italic and
' underline toggles, alignment, bullets, image insertion and find or find-next. Most formatting
' paths start with PromptForFont, which returns the selection's font, and then build a new Font
' from it so that the whole selection gets one font. ApplyFontSize and TryLoadFontFamilies check
' the combo text against a rule and, when asked to, report the error and put the combo back to the
' current font's value. The search text and _findOptions are kept between the find dialog and
' FindNext. Many handlers end with UpdateSelectionState so the controls follow the new selection.
Namespace TextEditor
    Partial Friend Class RichTextEditor
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Options last accepted in the find dialog, reused by FindNext; the Reverse bit alone
        ''' decides whether a search runs backward.
        ''' </summary>
        Private _findOptions As RichTextBoxFinds
        ''' <summary>
        ''' Inclusive upper limit for sizes that ApplyFontSize accepts; a size must also be above
        ''' zero.
        ''' </summary>
        Private _maxFontSize As Single
        ''' <summary>
        ''' Given to the image dialog as its starting folder.
        ''' </summary>
        Private _filePath As Object

        ''' <summary>
        ''' Applies the size picked from the list; if it is rejected, focus goes back to the size
        ''' combo so the user can correct the entry. Whether an error message is shown depends on
        ''' _autoSizeEnabled.
        ''' </summary>
        Private Sub SaveDocument(ByVal sender As Object, ByVal e As EventArgs) Handles FontSizeComboBox.SelectedIndexChanged
            Dim ok As Boolean = ApplyFontSize(_autoSizeEnabled)
            If ok Then
                UpdateSelectionState()
            Else
                FocusControlHost(GetFontSizeComboBox(Me))
            End If
        End Sub

        ''' <summary>
        ''' After the list closes, the size is applied again and the caret moves to the end of the
        ''' combo text; for text "12" the selection start becomes 2.
        ''' </summary>
        Private Sub RefreshFontList(ByVal sender As Object, ByVal e As EventArgs) Handles FontSizeComboBox.DropDownClosed
            Dim ok As Boolean = ApplyFontSize(_autoFitEnabled)
            SetComboSelectionStart(GetFontSizeComboBox(Me), GetStringLength(GetControlHostText(GetFontSizeComboBox(Me))))
        End Sub

        ''' <summary>
        ''' Applies the size while the user types. _fontUpdating guards against re-entry:
        ''' ApplyFontSize can rewrite the combo text, which raises TextChanged again, and the flag
        ''' makes that nested call return at once.
        ''' </summary>
        Private Sub UpdateFontComboBox2(ByVal sender As Object, ByVal e As EventArgs) Handles FontSizeComboBox.TextChanged
            Dim canUpdate As Boolean = Not _fontUpdating
            If Not canUpdate Then
                Return
            End If
            Dim sizeBox As ToolStripComboBox = CType(GetFontSizeComboBox(Me), ToolStripComboBox)
            _fontUpdating = True
            ' Text, caret and selection are captured first and restored after applying, so the
            ' user's typing is not replaced or moved by anything ApplyFontSize writes.
            Dim text As String = CStr(GetControlHostText(sizeBox))
            Dim selStart As Integer = GetComboSelectionStart(sizeBox)
            Dim selLength As Integer = GetComboSelectionLength(sizeBox)
            Dim applied As Boolean = ApplyFontSize(_autoFitEnabled)
            SetControlHostText(sizeBox, text)
            SelectComboText(sizeBox, selStart, selLength)
            _fontUpdating = False
        End Sub

        ''' <summary>
        ''' Cancelling validation keeps focus on the combo while its text is not an accepted size.
        ''' </summary>
        Private Sub HandleClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles FontSizeComboBox.Validating
            Dim ok As Boolean = ApplyFontSize(_autoSizeEnabled)
            If Not ok Then
                SetCancelEventCancel(e, True)
            End If
        End Sub

        ''' <summary>
        ''' Toggles bold on the selection. If no font can be found, nothing changes. Xor flips only
        ''' the bold bit and keeps the other style bits: Bold Or Italic Xor Bold gives Italic. A
        ''' failure to build the font (for example, a family that lacks that style) only beeps.
        ''' </summary>
        Private Sub ApplyBoldStyle(ByVal sender As Object, ByVal e As EventArgs) Handles BoldMenuItem.Click
            Dim currentFont As Font = PromptForFont()
            Dim hasFont As Boolean = currentFont IsNot Nothing
            If Not hasFont Then
                Return
            End If
            Dim style As FontStyle = GetFontStyle(currentFont) Xor FontStyle.Bold
            Try
                SetSelectionFont(GetEditorTextBox(Me), New Font(CType(GetFontFamily(currentFont), FontFamily), GetFontSize(currentFont), style))
            Catch ex As Exception
                Beep()
            End Try
            Try
                ' The button state is read back from the selection's font after the change. If
                ' that read fails, the button is simply flipped.
                SetToolStripButtonChecked(GetBoldButton(Me), GetFontBold(GetSelectionFont(GetEditorTextBox(Me))))
            Catch ex As Exception
                SetToolStripButtonChecked(GetBoldButton(Me), Not GetToolStripButtonChecked(GetBoldButton(Me)))
            End Try
            UpdateSelectionState()
        End Sub

        ''' <summary>
        ''' The button shares the menu item's path so both stay in step.
        ''' </summary>
        Private Sub BoldButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles BoldButton.Click
            ApplyBoldStyle(sender, e)
        End Sub

        ''' <summary>
        ''' Toggles italic in the same way as ApplyBoldStyle: Xor flips only the italic bit, and the
        ''' button state is then read back from the selection.
        ''' </summary>
        Private Sub ApplyItalicStyle(ByVal sender As Object, ByVal e As EventArgs) Handles ItalicMenuItem.Click
            Dim currentFont As Font = PromptForFont()
            Dim hasFont As Boolean = currentFont IsNot Nothing
            If Not hasFont Then
                Return
            End If
            Dim style As FontStyle = GetFontStyle(currentFont) Xor FontStyle.Italic
            Try
                SetSelectionFont(GetEditorTextBox(Me), New Font(CType(GetFontFamily(currentFont), FontFamily), GetFontSize(currentFont), style))
            Catch ex As Exception
                Beep()
            End Try
            Try
                SetToolStripButtonChecked(GetItalicButton(Me), GetFontItalic(GetSelectionFont(GetEditorTextBox(Me))))
            Catch ex As Exception
                SetToolStripButtonChecked(GetItalicButton(Me), Not GetToolStripButtonChecked(GetItalicButton(Me)))
            End Try
            UpdateSelectionState()
        End Sub

        Private Sub ItalicButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ItalicButton.Click
            ApplyItalicStyle(sender, e)
        End Sub

        ''' <summary>
        ''' Toggles underline in the same way as ApplyBoldStyle, flipping only the underline bit and
        ''' syncing the underline button afterward.
        ''' </summary>
        Private Sub ApplyUnderlineStyle(ByVal sender As Object, ByVal e As EventArgs) Handles UnderlineMenuItem.Click
            Dim currentFont As Font = PromptForFont()
            Dim hasFont As Boolean = currentFont IsNot Nothing
            If Not hasFont Then
                Return
            End If
            Dim style As FontStyle = GetFontStyle(currentFont) Xor FontStyle.Underline
            Try
                SetSelectionFont(GetEditorTextBox(Me), New Font(CType(GetFontFamily(currentFont), FontFamily), GetFontSize(currentFont), style))
            Catch ex As Exception
                Beep()
            End Try
            Try
                SetToolStripButtonChecked(GetUnderlineButton(Me), GetFontUnderline(GetSelectionFont(GetEditorTextBox(Me))))
            Catch ex As Exception
                SetToolStripButtonChecked(GetUnderlineButton(Me), Not GetToolStripButtonChecked(GetUnderlineButton(Me)))
            End Try
            UpdateSelectionState()
        End Sub

        Private Sub UnderlineButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles UnderlineButton.Click
            ApplyUnderlineStyle(sender, e)
        End Sub

        ''' <summary>
        ''' Sets paragraph alignment for the selection, then refreshes the control state.
        ''' </summary>
        Private Sub AlignLeft(ByVal sender As Object, ByVal e As EventArgs) Handles LeftAlignMenuItem.Click
            SetSelectionAlignment(GetEditorTextBox(Me), System.Windows.Forms.HorizontalAlignment.Left)
            UpdateSelectionState()
        End Sub

        Private Sub AlignLeftClick(ByVal sender As Object, ByVal e As EventArgs) Handles LeftAlignButton.Click
            AlignLeft(sender, e)
        End Sub

        Private Sub AlignCenter(ByVal sender As Object, ByVal e As EventArgs) Handles CenterAlignMenuItem.Click
            SetSelectionAlignment(GetEditorTextBox(Me), System.Windows.Forms.HorizontalAlignment.Center)
            UpdateSelectionState()
        End Sub

        Private Sub AlignCenterClick(ByVal sender As Object, ByVal e As EventArgs) Handles CenterAlignButton.Click
            AlignCenter(sender, e)
        End Sub

        Private Sub AlignRight(ByVal sender As Object, ByVal e As EventArgs) Handles RightAlignMenuItem.Click
            SetSelectionAlignment(GetEditorTextBox(Me), System.Windows.Forms.HorizontalAlignment.Right)
            UpdateSelectionState()
        End Sub

        Private Sub AlignRightClick(ByVal sender As Object, ByVal e As EventArgs) Handles RightAlignButton.Click
            AlignRight(sender, e)
        End Sub

        ''' <summary>
        ''' Flips bullets on the selection, not word wrap, and then sets the bullets button from the
        ''' state that was actually applied rather than from the flipped value.
        ''' </summary>
        Private Sub ToggleWordWrap(ByVal sender As Object, ByVal e As EventArgs) Handles BulletsMenuItem.Click
            SetSelectionBullet(GetEditorTextBox(Me), Not GetSelectionBullet(GetEditorTextBox(Me)))
            SetToolStripButtonChecked(GetBulletsButton(Me), GetSelectionBullet(GetEditorTextBox(Me)))
            RaiseValueChanged(sender, e)
            UpdateSelectionState()
        End Sub

        Private Sub ToggleWordWrapClick(ByVal sender As Object, ByVal e As EventArgs) Handles BulletsButton.Click
            ToggleWordWrap(sender, e)
        End Sub

        ''' <summary>
        ''' Inserts a picture by loading the chosen file into a Bitmap, placing it on the clipboard
        ''' and pasting it into the editor. Anything already on the clipboard is replaced.
        ''' </summary>
        Private Sub OpenImage(ByVal sender As Object, ByVal e As EventArgs) Handles ImageMenuItem.Click
            Dim dialog As New OpenFileDialog()
            SetFileDialogDefaultExt(dialog, Localization.ResourceStrings.GetString(58484))
            SetCheckPathExists(dialog, True)
            SetCheckFileExists(dialog, True)
            SetDialogFilter(dialog, Localization.ResourceStrings.GetString(58494))
            SetInitialDirectory(dialog, _filePath)
            SetRestoreDirectory(dialog, True)
            SetShowHelp(dialog, False)
            ' Only an OK result goes on to load a file; cancelling leaves the document unchanged.
            Dim accepted As Boolean = ShowFontDialog(dialog) = DialogResult.OK
            If accepted Then
                Try
                    ' Using disposes the bitmap after the paste. A file that cannot be opened or
                    ' decoded goes to the catch, which beeps and shows a message.
                    Using image As New Bitmap(CStr(GetDialogFileName(dialog)))
                        SetClipboardImage(image)
                        PasteText(GetEditorTextBox(Me))
                    End Using
                Catch ex As Exception
                    Beep()
                    ShowMessage(Localization.ResourceStrings.GetString(58756))
                End Try
            End If
        End Sub

        Private Sub OpenImageClick(ByVal sender As Object, ByVal e As EventArgs) Handles ImageButton.Click
            OpenImage(sender, e)
        End Sub

        ''' <summary>
        ''' Opens the find dialog pre-filled with the last search text and options. A forward search
        ''' runs from the caret to the end (end -1). A reverse search runs from 0 up to the caret.
        ''' Example: caret at 40, Reverse set, so the range is 0 to 40.
        ''' </summary>
        Private Sub ShowFindDialog(ByVal sender As Object, ByVal e As EventArgs) Handles FindMenuItem.Click
            Dim position As Integer = -1
            Dim dialog As New Dialogs.FindReplaceDlg(CStr(_searchText), _findOptions)
            Dim result As DialogResult = ShowFormDialog(dialog)
            Dim accepted As Boolean = result = DialogResult.OK
            If accepted Then
                ' The dialog's values replace the stored search state, so FindNext later uses them
                ' even if the search finds nothing.
                _searchText = ReadQdValue(dialog)
                _findOptions = GetQdFinds(dialog)
                Dim forward As Boolean = (_findOptions And RichTextBoxFinds.Reverse) = 0
                If forward Then
                    position = FindRichText(GetEditorTextBox(Me), _searchText, GetSelectionStart(GetEditorTextBox(Me)), -1, _findOptions)
                Else
                    position = FindRichText(GetEditorTextBox(Me), _searchText, 0, GetSelectionStart(GetEditorTextBox(Me)), _findOptions)
                End If
                Dim notFound As Boolean = position = -1
                If notFound Then
                    Beep()
                    ShowMessage(Localization.ResourceStrings.GetString(58774))
                End If
                ' Find-next is enabled only when both the document and the search text are
                ' non-empty.
                SetToolStripItemEnabled(GetFindNextButton(Me), GetTextLength(GetEditorTextBox(Me)) > 0 AndAlso GetStringLength(_searchText) > 0)
            End If
            ' Disposed whether or not the dialog was accepted.
            dialog.Dispose()
            RaiseValueChanged(sender, e)
            UpdateSelectionState()
        End Sub

        Private Sub ShowFindDialogClick(ByVal sender As Object, ByVal e As EventArgs) Handles FindButton.Click
            ShowFindDialog(sender, e)
        End Sub

        ''' <summary>
        ''' Repeats the last search from the caret. An empty search text only beeps. A forward
        ''' search starts one character past the caret, so a match that begins at the caret is not
        ''' found again.
        ''' </summary>
        Private Sub FindNext(ByVal sender As Object, ByVal e As EventArgs) Handles FindNextMenuItem.Click
            Dim position As Integer = -1
            Dim isEmpty As Boolean = IsStringEmpty(_searchText)
            If isEmpty Then
                Beep()
            Else
                Dim forward As Boolean = (_findOptions And RichTextBoxFinds.Reverse) = 0
                If forward Then
                    ' Forward search runs only if a match can still fit after the caret. With text
                    ' length 10 and a 3-character search, the caret must be at 7 or less.
                    Dim canSearchForward As Boolean = GetSelectionStart(GetEditorTextBox(Me)) <= GetTextLength(GetEditorTextBox(Me)) - GetStringLength(_searchText)
                    If canSearchForward Then
                        position = FindRichText(GetEditorTextBox(Me), _searchText, GetSelectionStart(GetEditorTextBox(Me)) + 1, -1, _findOptions)
                    End If
                Else
                    ' Backward search needs at least the search length before the caret. With a
                    ' 3-character search and the caret at 5, it searches 0 to 4. With the caret at
                    ' 2, it does not run and reports not found.
                    Dim canSearchBackward As Boolean = GetSelectionStart(GetEditorTextBox(Me)) >= GetStringLength(_searchText)
                    If canSearchBackward Then
                        position = FindRichText(GetEditorTextBox(Me), _searchText, 0, GetSelectionStart(GetEditorTextBox(Me)) - 1, _findOptions)
                    End If
                End If
                Dim notFound As Boolean = position = -1
                If notFound Then
                    Beep()
                    ShowMessage(Localization.ResourceStrings.GetString(58794))
                End If
            End If
            RaiseValueChanged(sender, e)
            UpdateSelectionState()
        End Sub

        Private Sub FindNextClick(ByVal sender As Object, ByVal e As EventArgs) Handles FindNextButton.Click
            FindNext(sender, e)
        End Sub

        ''' <summary>
        ''' Applies the name in the font combo only if it equals an installed family name. It
        ''' returns True on a match even when no current font exists or building the font fails. An
        ''' empty name or no match returns False. If showError is set, it also beeps, shows a titled
        ''' message and resets the combo to the current font's name.
        ''' </summary>
        Private Function TryLoadFontFamilies(ByVal showError As Boolean) As Boolean
            Dim fontName As String = CStr(GetControlHostText(GetFontNameComboBox(Me)))
            Dim hasName As Boolean = Not IsStringEmpty(fontName)
            If hasName Then
                Dim families As FontFamily() = CType(GetFontFamilies(), FontFamily())
                For Each family As FontFamily In families
                    Dim matches As Boolean = GetFontFamilyName(family) = fontName
                    If matches Then
                        Dim currentFont As Font = PromptForFont()
                        Dim hasFont As Boolean = currentFont IsNot Nothing
                        If hasFont Then
                            Try
                                SetSelectionFont(GetEditorTextBox(Me), New Font(fontName, GetFontSize(currentFont), GetFontStyle(currentFont)))
                            Catch ex As Exception
                                Beep()
                            End Try
                        End If
                        ' The search ends at the first matching family.
                        Return True
                    End If
                Next
            End If
            If showError Then
                Beep()
                ShowMessageWithTitle(Localization.ResourceStrings.GetString(58816), Localization.ResourceStrings.GetString(58834))
                Dim shownFont As Font = PromptForFont()
                If shownFont IsNot Nothing Then
                    SetControlHostText(GetFontNameComboBox(Me), GetFontName(shownFont))
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' Parses the size combo as a Single using the current culture and accepts values above 0
        ''' and up to _maxFontSize. With a limit of 72, "12" is applied, while "0", "80" and "abc"
        ''' are rejected. A valid size returns True even when no selection font is found. On
        ''' rejection with showError set, the combo text is reset to the current font's point size.
        ''' </summary>
        Private Function ApplyFontSize(ByVal showError As Boolean) As Boolean
            Dim size As Single
            Dim parsed As Boolean = Single.TryParse(CStr(GetControlHostText(GetFontSizeComboBox(Me))), size)
            If parsed Then
                Dim inRange As Boolean = size > 0.0F And size <= _maxFontSize
                If inRange Then
                    Dim currentFont As Font = PromptForFont()
                    Dim hasFont As Boolean = currentFont IsNot Nothing
                    If hasFont Then
                        Try
                            ' Keeps the current family and style and changes only the size.
                            SetSelectionFont(GetEditorTextBox(Me), New Font(CType(GetFontFamily(currentFont), FontFamily), size, GetFontStyle(currentFont)))
                        Catch ex As Exception
                            Beep()
                        End Try
                    End If
                    Return True
                End If
            End If
            If showError Then
                Beep()
                ShowMessageWithTitle(Localization.ResourceStrings.GetString(58856), Localization.ResourceStrings.GetString(58874))
                Dim shownFont As Font = PromptForFont()
                If shownFont IsNot Nothing Then
                    SetControlHostText(GetFontSizeComboBox(Me), ConvertFloatToString(GetFontSizeInPoints(shownFont)))
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' Returns the selection's font. When the selection has no single font, the selection is
        ''' briefly collapsed to length 0 to read the font at its start, and the length is then
        ''' restored. Layout is suspended around this temporary change. The result can still be
        ''' Nothing, and every caller checks for that.
        ''' </summary>
        Private Function PromptForFont() As Font
            Dim selectionFont As Font = CType(GetSelectionFont(GetEditorTextBox(Me)), Font)
            Dim isMissing As Boolean = selectionFont Is Nothing
            If isMissing Then
                SuspendControlLayout(GetEditorTextBox(Me))
                Dim length As Integer = GetSelectionLength(GetEditorTextBox(Me))
                SetSelectionLength(GetEditorTextBox(Me), 0)
                selectionFont = CType(GetSelectionFont(GetEditorTextBox(Me)), Font)
                SetSelectionLength(GetEditorTextBox(Me), length)
                ResumeControlLayout(GetEditorTextBox(Me))
            End If
            Return selectionFont
        End Function

    End Class
End Namespace

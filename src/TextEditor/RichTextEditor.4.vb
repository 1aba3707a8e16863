Namespace TextEditor
    Partial Friend Class RichTextEditor
        Inherits System.Windows.Forms.UserControl

        ''' <summary>
        ''' Starts with the tool strip shown, bullets, the find menu and the font dialog's colour on,
        ''' sizes up to the size list's 72, errors shown when a name or size is committed and not
        ''' while it is typed, and no search text yet.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            _hasSelection = True
            _enableBullets = True
            _enableSpellCheck = True
            _isReadOnly = True
            _autoSizeEnabled = True
            _maxFontSize = 72
            _searchText = ""
            _filePath = ""
        End Sub

        ''' <summary>
        ''' Raised after every change of the text, the selection's format or a find.
        ''' </summary>
        Public Custom Event ValueChanged As EventHandler
            AddHandler(ByVal value As EventHandler)
                _changeHandler = CType([Delegate].Combine(_changeHandler, value), EventHandler)
            End AddHandler
            RemoveHandler(ByVal value As EventHandler)
                _changeHandler = CType([Delegate].Remove(_changeHandler, value), EventHandler)
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As EventArgs)
                InvokeEventHandler(_changeHandler, sender, e)
            End RaiseEvent
        End Event

        ''' <summary>
        ''' Raised for each key pressed in the editor; the host may give back text to type instead.
        ''' </summary>
        Public Custom Event EditorKeyDown As ChangeHandler
            AddHandler(ByVal value As ChangeHandler)
                _editSession = CType([Delegate].Combine(_editSession, value), ChangeHandler)
            End AddHandler
            RemoveHandler(ByVal value As ChangeHandler)
                _editSession = CType([Delegate].Remove(_editSession, value), ChangeHandler)
            End RemoveHandler
            RaiseEvent(ByVal sender As Object, ByVal e As fm.KeyPressInfo)
                InvokeCallback(_editSession, sender, e)
            End RaiseEvent
        End Event

        ''' <summary>
        ''' After a tool strip or menu command, typing goes on in the editor.
        ''' </summary>
        Private Sub UpdateSelectionState()
            FocusControl(GetEditorTextBox(Me))
        End Sub

        Private Function GetForeColor() As Color
            Return RichTextBox1.SelectionColor
        End Function

        Private Function GetBackColor() As Color
            Return RichTextBox1.SelectionBackColor
        End Function

        Friend Shared Function GetEditorTextBox(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).RichTextBox1
        End Function

        Friend Shared Function GetToolStrip(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).ToolStrip1
        End Function

        Friend Shared Function GetFontNameComboBox(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).FontNameComboBox
        End Function

        Friend Shared Function GetFontSizeComboBox(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).FontSizeComboBox
        End Function

        Friend Shared Function GetBoldButton(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).BoldButton
        End Function

        Friend Shared Function GetItalicButton(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).ItalicButton
        End Function

        Friend Shared Function GetUnderlineButton(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).UnderlineButton
        End Function

        Friend Shared Function GetLeftAlignButton(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).LeftAlignButton
        End Function

        Friend Shared Function GetCenterAlignButton(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).CenterAlignButton
        End Function

        Friend Shared Function GetRightAlignButton(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).RightAlignButton
        End Function

        Friend Shared Function GetBulletsButton(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).BulletsButton
        End Function

        Friend Shared Function GetFindButton(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).FindButton
        End Function

        Friend Shared Function GetFindNextButton(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).FindNextButton
        End Function

        Friend Shared Function GetFindMenuItem(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).FindMenuItem
        End Function

        Friend Shared Function GetFindNextMenuItem(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).FindNextMenuItem
        End Function

        Friend Shared Function GetSearchMenuItem(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).SearchMenuItem
        End Function

        Friend Shared Function GetHiddenComponentOne(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).FontDialog1
        End Function

        Friend Shared Function BuildEditorState(ByVal e As Object) As Object
            Return DirectCast(e, RichTextEditor).ColorDialog1
        End Function

        Friend Shared Sub SetControlBounds(ByVal e As Object, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer)
            DirectCast(e, Control).SetBounds(x, y, width, height)
        End Sub

        Friend Shared Function GetControlWidth(ByVal e As Object) As Integer
            Return DirectCast(e, Control).Width
        End Function

        Friend Shared Function GetControlHeight(ByVal e As Object) As Integer
            Return DirectCast(e, Control).Height
        End Function

        Friend Shared Function GetControlHeightDirect(ByVal e As Object) As Integer
            Return DirectCast(e, Control).Height
        End Function

        Friend Shared Sub SetUserControlAutoValidate(ByVal e As Object, ByVal value As AutoValidate)
            DirectCast(e, UserControl).AutoValidate = value
        End Sub

        Friend Shared Sub FocusControl(ByVal e As Object)
            DirectCast(e, Control).Focus()
        End Sub

        Friend Shared Sub InvokeCallback(ByVal handler As Object, ByVal sender As Object, ByVal e As Object)
            DirectCast(handler, ChangeHandler).Invoke(sender, DirectCast(e, fm.KeyPressInfo))
        End Sub

        Friend Shared Sub InvokeEventHandler(ByVal handler As Object, ByVal sender As Object, ByVal e As Object)
            DirectCast(handler, EventHandler).Invoke(sender, DirectCast(e, EventArgs))
        End Sub

        Friend Shared Function ExecutePyRequest(ByVal e As Object) As Object
            Return DirectCast(e, fm.KeyPressInfo).Text
        End Function

        Friend Shared Function IsStringEmpty(ByVal e As Object) As Boolean
            Return String.IsNullOrEmpty(DirectCast(e, String))
        End Function

        Friend Shared Function IsControlKeyDown(ByVal e As Object) As Boolean
            Return DirectCast(e, KeyEventArgs).Control
        End Function

        Friend Shared Function IsAltKeyDown(ByVal e As Object) As Boolean
            Return DirectCast(e, KeyEventArgs).Alt
        End Function

        Friend Shared Function IsShiftKeyDown(ByVal e As Object) As Boolean
            Return DirectCast(e, KeyEventArgs).Shift
        End Function

        Friend Shared Function GetKeyCode(ByVal e As Object) As Keys
            Return DirectCast(e, KeyEventArgs).KeyCode
        End Function

        Friend Shared Sub SetSuppressKeyPress(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, KeyEventArgs).SuppressKeyPress = value
        End Sub

        Friend Shared Sub SuspendControlLayout(ByVal e As Object)
            DirectCast(e, Control).SuspendLayout()
        End Sub

        Friend Shared Sub ResumeControlLayout(ByVal e As Object)
            DirectCast(e, Control).ResumeLayout()
        End Sub

        Friend Shared Sub SetRichTextSelectedText(ByVal e As Object, ByVal value As Object)
            DirectCast(e, RichTextBox).SelectedText = DirectCast(value, String)
        End Sub

        Friend Shared Function GetSelectedRtf(ByVal e As Object) As Object
            Return DirectCast(e, RichTextBox).SelectedRtf
        End Function

        Friend Shared Sub SetSelectedRtf(ByVal e As Object, ByVal value As Object)
            DirectCast(e, RichTextBox).SelectedRtf = DirectCast(value, String)
        End Sub

        Friend Shared Function LastIndexOfChar(ByVal e As Object, ByVal value As Char) As Integer
            Return DirectCast(e, String).LastIndexOf(value)
        End Function

        Friend Shared Function ConcatThreeStrings(ByVal a As Object, ByVal b As Object, ByVal c As Object) As Object
            Return String.Concat(DirectCast(a, String), DirectCast(b, String), DirectCast(c, String))
        End Function

        Friend Shared Function SubstringWithLength(ByVal e As Object, ByVal start As Integer, ByVal length As Integer) As Object
            Return DirectCast(e, String).Substring(start, length)
        End Function

        Friend Shared Function SubstringFrom(ByVal e As Object, ByVal start As Integer) As Object
            Return DirectCast(e, String).Substring(start)
        End Function

        Friend Shared Sub SelectTextRange(ByVal e As Object, ByVal start As Integer, ByVal length As Integer)
            DirectCast(e, TextBoxBase).Select(start, length)
        End Sub

        Friend Shared Function GetSelectionStart(ByVal e As Object) As Integer
            Return DirectCast(e, TextBoxBase).SelectionStart
        End Function

        Friend Shared Function GetSelectionLength(ByVal e As Object) As Integer
            Return DirectCast(e, TextBoxBase).SelectionLength
        End Function

        Friend Shared Sub SetSelectionLength(ByVal e As Object, ByVal value As Integer)
            DirectCast(e, TextBoxBase).SelectionLength = value
        End Sub

        Friend Shared Function GetTextLength(ByVal e As Object) As Integer
            Return DirectCast(e, TextBoxBase).TextLength
        End Function

        Friend Shared Function GetSelectionFont(ByVal e As Object) As Object
            Return DirectCast(e, RichTextBox).SelectionFont
        End Function

        Friend Shared Sub SetSelectionFont(ByVal e As Object, ByVal value As Object)
            DirectCast(e, RichTextBox).SelectionFont = DirectCast(value, Font)
        End Sub

        Friend Shared Sub SetSelectionColor(ByVal e As Object, ByVal value As Color)
            DirectCast(e, RichTextBox).SelectionColor = value
        End Sub

        Friend Shared Sub SetSelectionBackColor(ByVal e As Object, ByVal value As Color)
            DirectCast(e, RichTextBox).SelectionBackColor = value
        End Sub

        Friend Shared Function GetSelectionAlignment(ByVal e As Object) As HorizontalAlignment
            Return DirectCast(e, RichTextBox).SelectionAlignment
        End Function

        Friend Shared Sub SetSelectionAlignment(ByVal e As Object, ByVal value As HorizontalAlignment)
            DirectCast(e, RichTextBox).SelectionAlignment = value
        End Sub

        Friend Shared Function GetSelectionBullet(ByVal e As Object) As Boolean
            Return DirectCast(e, RichTextBox).SelectionBullet
        End Function

        Friend Shared Sub SetSelectionBullet(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, RichTextBox).SelectionBullet = value
        End Sub

        ''' <summary>
        ''' Find selects what it finds; Mono's only gives the place, so the match is selected here.
        ''' </summary>
        Friend Shared Function FindRichText(ByVal e As Object, ByVal text As Object, ByVal start As Integer, ByVal [end] As Integer, ByVal finds As RichTextBoxFinds) As Integer
            Dim found As Integer = DirectCast(e, RichTextBox).Find(DirectCast(text, String), start, [end], finds)
            If found >= 0 Then DirectCast(e, RichTextBox).Select(found, DirectCast(text, String).Length)
            Return found
        End Function

        Friend Shared Sub CopySelectedText(ByVal e As Object)
            DirectCast(e, TextBoxBase).Copy()
        End Sub

        Friend Shared Sub SelectAllText(ByVal e As Object)
            DirectCast(e, TextBoxBase).SelectAll()
        End Sub

        Friend Shared Sub CutText(ByVal e As Object)
            DirectCast(e, TextBoxBase).Cut()
        End Sub

        Friend Shared Sub PasteText(ByVal e As Object)
            DirectCast(e, TextBoxBase).Paste()
        End Sub

        Friend Shared Sub UndoText(ByVal e As Object)
            DirectCast(e, TextBoxBase).Undo()
        End Sub

        Friend Shared Sub RedoText(ByVal e As Object)
            DirectCast(e, RichTextBox).Redo()
        End Sub

        Friend Shared Function GetFontName(ByVal e As Object) As Object
            Return DirectCast(e, Font).Name
        End Function

        Friend Shared Function GetFontSizeInPoints(ByVal e As Object) As Single
            Return DirectCast(e, Font).SizeInPoints
        End Function

        Friend Shared Function GetFontSize(ByVal e As Object) As Single
            Return DirectCast(e, Font).Size
        End Function

        Friend Shared Function GetFontStyle(ByVal e As Object) As FontStyle
            Return DirectCast(e, Font).Style
        End Function

        Friend Shared Function GetFontFamily(ByVal e As Object) As Object
            Return DirectCast(e, Font).FontFamily
        End Function

        Friend Shared Function GetFontBold(ByVal e As Object) As Boolean
            Return DirectCast(e, Font).Bold
        End Function

        Friend Shared Function GetFontItalic(ByVal e As Object) As Boolean
            Return DirectCast(e, Font).Italic
        End Function

        Friend Shared Function GetFontUnderline(ByVal e As Object) As Boolean
            Return DirectCast(e, Font).Underline
        End Function

        Friend Shared Function GetFontFamilies() As Object
            Return FontFamily.Families
        End Function

        Friend Shared Function GetFontFamilyName(ByVal e As Object) As String
            Return DirectCast(e, FontFamily).Name
        End Function

        Friend Shared Function ConvertFloatToString(ByVal value As Single) As Object
            Return value.ToString()
        End Function

        Friend Shared Function GetStringLength(ByVal e As Object) As Integer
            Return DirectCast(e, String).Length
        End Function

        Friend Shared Sub SetToolStripButtonChecked(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, ToolStripButton).Checked = value
        End Sub

        Friend Shared Function GetToolStripButtonChecked(ByVal e As Object) As Boolean
            Return DirectCast(e, ToolStripButton).Checked
        End Function

        Friend Shared Sub SetToolStripItemEnabled(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, ToolStripItem).Enabled = value
        End Sub

        Friend Shared Sub SetMenuItemEnabled(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, ToolStripMenuItem).Enabled = value
        End Sub

        Friend Shared Function GetControlHostText(ByVal e As Object) As Object
            Return DirectCast(e, ToolStripItem).Text
        End Function

        Friend Shared Sub SetControlHostText(ByVal e As Object, ByVal value As Object)
            DirectCast(e, ToolStripItem).Text = DirectCast(value, String)
        End Sub

        Friend Shared Sub FocusControlHost(ByVal e As Object)
            DirectCast(e, ToolStripControlHost).Focus()
        End Sub

        Friend Shared Function GetComboBoxItems(ByVal e As Object) As Object
            Return DirectCast(e, ToolStripComboBox).Items
        End Function

        Friend Shared Sub ClearComboBoxItems(ByVal e As Object)
            DirectCast(e, ComboBox.ObjectCollection).Clear()
        End Sub

        Friend Shared Sub AddComboBoxItem(ByVal e As Object, ByVal item As Object)
            DirectCast(e, ComboBox.ObjectCollection).Add(item)
        End Sub

        Friend Shared Function GetComboSelectionStart(ByVal e As Object) As Integer
            Return DirectCast(e, ToolStripComboBox).SelectionStart
        End Function

        Friend Shared Sub SetComboSelectionStart(ByVal e As Object, ByVal value As Integer)
            DirectCast(e, ToolStripComboBox).SelectionStart = value
        End Sub

        Friend Shared Function GetComboSelectionLength(ByVal e As Object) As Integer
            Return DirectCast(e, ToolStripComboBox).SelectionLength
        End Function

        Friend Shared Sub SelectComboText(ByVal e As Object, ByVal start As Integer, ByVal length As Integer)
            DirectCast(e, ToolStripComboBox).Select(start, length)
        End Sub

        Friend Shared Sub SetCancelEventCancel(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, System.ComponentModel.CancelEventArgs).Cancel = value
        End Sub

        Friend Shared Function ShowFontDialog(ByVal e As Object) As DialogResult
            Return DirectCast(e, CommonDialog).ShowDialog()
        End Function

        Friend Shared Function ShowFormDialog(ByVal e As Object) As DialogResult
            Return DirectCast(e, Form).ShowDialog()
        End Function

        Friend Shared Sub SetFontDialogFont(ByVal e As Object, ByVal value As Object)
            DirectCast(e, FontDialog).Font = DirectCast(value, Font)
        End Sub

        Friend Shared Function GetFontDialogFont(ByVal e As Object) As Object
            Return DirectCast(e, FontDialog).Font
        End Function

        Friend Shared Sub SetFontDialogShowColor(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, FontDialog).ShowColor = value
        End Sub

        Friend Shared Sub SetFontDialogColor(ByVal e As Object, ByVal value As Color)
            DirectCast(e, FontDialog).Color = value
        End Sub

        Friend Shared Function GetFontDialogColor(ByVal e As Object) As Color
            Return DirectCast(e, FontDialog).Color
        End Function

        Friend Shared Sub SetColorDialogColor(ByVal e As Object, ByVal value As Color)
            DirectCast(e, ColorDialog).Color = value
        End Sub

        Friend Shared Function GetColorDialogColor(ByVal e As Object) As Color
            Return DirectCast(e, ColorDialog).Color
        End Function

        Friend Shared Sub SetFileDialogDefaultExt(ByVal e As Object, ByVal value As Object)
            DirectCast(e, FileDialog).DefaultExt = DirectCast(value, String)
        End Sub

        Friend Shared Sub SetCheckPathExists(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, FileDialog).CheckPathExists = value
        End Sub

        Friend Shared Sub SetCheckFileExists(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, FileDialog).CheckFileExists = value
        End Sub

        Friend Shared Sub SetDialogFilter(ByVal e As Object, ByVal value As Object)
            DirectCast(e, FileDialog).Filter = DirectCast(value, String)
        End Sub

        Friend Shared Sub SetInitialDirectory(ByVal e As Object, ByVal value As Object)
            DirectCast(e, FileDialog).InitialDirectory = DirectCast(value, String)
        End Sub

        Friend Shared Sub SetRestoreDirectory(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, FileDialog).RestoreDirectory = value
        End Sub

        Friend Shared Sub SetShowHelp(ByVal e As Object, ByVal value As Boolean)
            DirectCast(e, FileDialog).ShowHelp = value
        End Sub

        Friend Shared Function GetDialogFileName(ByVal e As Object) As Object
            Return DirectCast(e, FileDialog).FileName
        End Function

        Friend Shared Sub SetClipboardImage(ByVal e As Object)
            Clipboard.SetImage(DirectCast(e, Image))
        End Sub

        Friend Shared Function ReadQdValue(ByVal e As Object) As Object
            Return DirectCast(e, Dialogs.FindReplaceDlg).FindText
        End Function

        Friend Shared Function GetQdFinds(ByVal e As Object) As RichTextBoxFinds
            Return DirectCast(e, Dialogs.FindReplaceDlg).Finds
        End Function

        Friend Shared Sub ShowMessage(ByVal e As Object)
            MessageBox.Show(DirectCast(e, String))
        End Sub

        Friend Shared Sub ShowMessageWithTitle(ByVal e As Object, ByVal title As Object)
            MessageBox.Show(DirectCast(e, String), DirectCast(title, String))
        End Sub
    End Class
End Namespace

' A TextBox subclass that adds three optional behaviours: a grey hint shown while the box is empty
' and unfocused, key filtering chosen by DataType, and a five-item context menu whose items replay
' keystrokes. The hint runs through HandleCreated, GotFocus and LostFocus, which share _hintReady,
' _hasUserText and _isFocused. ShowHint and HintText must be set before the handle is created,
' because only HandleCreated sets _hintReady. Callers should read the value through ReadText
' rather than Text, since Text holds the hint itself while it is shown.
Imports System.ComponentModel
Imports Localization
Imports AppHost2

Namespace InputControls
    Partial Friend Class CustomTextBox
        Inherits TextBox

        Private _showHint As Boolean
        Private _hintText As String
        ''' <summary>
        ''' Set only in HandleCreated. Until then GotFocus, LostFocus and ReadText ignore the hint
        ''' completely.
        ''' </summary>
        Private _hintReady As Boolean
        ''' <summary>
        ''' Becomes True when the box loses focus holding text, and goes back to False when it loses
        ''' focus empty. It also stops HandleCreated from putting the hint over existing user text.
        ''' </summary>
        Private _hasUserText As Boolean
        Private _dataType As TextDataType
        Private _contextMenu As ContextMenuStrip
        Private _showContextMenu As Boolean
        Private _menuItem1 As ToolStripMenuItem
        Private _menuItem2 As ToolStripMenuItem
        Private _menuItem3 As ToolStripMenuItem
        Private _menuItem4 As ToolStripMenuItem
        Private _menuItem5 As ToolStripMenuItem
        ''' <summary>
        ''' Kept by the focus handlers so that ReadText can tell a displayed hint from a box the
        ''' user is editing.
        ''' </summary>
        Private _isFocused As Boolean

        ' Integer takes digits only, Number also one decimal point. The designers name the same
        ' values differently: Decimal, Numeric, 金额, Int = Number; Float, 数量 = Integer;
        ' filename = Common (TagPrinting2 and TagPrinting3 set the same boxes under Decimal/Int
        ' and Integer/Float).
        Public Enum TextDataType
            Common
            [Integer]
            Number
            IPAddress
            [Decimal] = Number
            Numeric = Number
            金额 = Number
            Int = Number
            Float = [Integer]
            数量 = [Integer]
            ''' <summary>
            ''' Common, and filename with it, matches no Case in KeyPress, so every key passes
            ''' straight to the base TextBox.
            ''' </summary>
            filename = Common
        End Enum

        <Category("MyCustomize"), Description("是否显示自定义的右键菜单."), DefaultValue(False)>
        Public Property ShowContextMenu() As Boolean
            Get
                Return _showContextMenu
            End Get
            Set(ByVal value As Boolean)
                ' Acting only on a real change keeps each AddHandler paired with a RemoveHandler.
                ' Setting True twice in a row would otherwise attach every Click handler twice and
                ' send its keystrokes twice per click.
                If _showContextMenu <> value Then
                    _showContextMenu = value
                    ApplyContextMenu(_showContextMenu)
                End If
            End Set
        End Property

        <Description("提示文本."), DefaultValue(""), Category("MyCustomize")>
        Public Property HintText() As String
            Get
                Return _hintText
            End Get
            Set(ByVal value As String)
                ' LostFocus reads this value again. A new value therefore appears the next time
                ' the box loses focus while empty.
                _hintText = value
            End Set
        End Property

        <DefaultValue(False), Category("MyCustomize"), Description("提示文本开关.")>
        Public Property ShowHint() As Boolean
            Get
                Return _showHint
            End Get
            Set(ByVal value As Boolean)
                _showHint = value
            End Set
        End Property

        <DefaultValue(1), Description("文本数据类型."), Category("MyCustomize"), Browsable(True)>
        Public Property DataType() As TextDataType
            Get
                Return _dataType
            End Get
            Set(ByVal value As TextDataType)
                _dataType = value
            End Set
        End Property

        ''' <summary>
        ''' Returns an empty string while the hint is on display. For example, with ShowHint on and
        ''' hint "Name", an untouched unfocused box has Text = "Name" but ReadText gives "". Once
        ''' the box is focused, Text is returned as it stands.
        ''' </summary>
        Public Function ReadText() As String
            If _showHint And _hintReady And Not _hasUserText And Not _isFocused Then
                Return ""
            Else
                Return Me.Text
            End If
        End Function

        Private Sub CustomTextBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
            _isFocused = True
            If _showHint Then
                If _hintReady Then
                    If Not _hasUserText Then
                        ' Comparing with the hint means text set from code while unfocused is not
                        ' erased when the box gains focus.
                        If Me.Text = _hintText Then Me.Text = ""
                        Me.ForeColor = Color.Black
                    End If
                End If
            End If
        End Sub

        Private Sub CustomTextBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LostFocus
            _isFocused = False
            If _showHint Then
                If _hintReady Then
                    ' Any text left on leaving counts as user text. An empty box gets the hint
                    ' back in silver, and ReadText again reports it as empty.
                    If Len(Me.Text) > 0 Then
                        _hasUserText = True
                    Else
                        _hasUserText = False
                        Me.Text = _hintText
                        Me.ForeColor = Color.Silver
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' This is the only place the hint is first written and _hintReady is set, and only when a
        ''' hint text exists.
        ''' </summary>
        Private Sub CustomTextBox_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleCreated
            If _showHint Then
                If Len(_hintText) > 0 And Not _hasUserText Then
                    Me.Text = _hintText
                    Me.ForeColor = Color.Silver
                    _hintReady = True
                Else
                    Me.Text = Me.Text
                    Me.ForeColor = Color.Black
                End If
            End If
        End Sub

        Private Sub ApplyContextMenu(ByVal blnShow As Boolean)
            If blnShow Then
                ' Clearing first lets the five items be added again in the same order each time
                ' the menu is switched on.
                _contextMenu.Items.Clear()
                AddHandler _menuItem1.Click, AddressOf MenuItem1_Click
                _contextMenu.Items.Add(_menuItem1)
                AddHandler _menuItem2.Click, AddressOf MenuItem2_Click
                _contextMenu.Items.Add(_menuItem2)
                AddHandler _menuItem3.Click, AddressOf MenuItem3_Click
                _contextMenu.Items.Add(_menuItem3)
                AddHandler _menuItem4.Click, AddressOf MenuItem4_Click
                _contextMenu.Items.Add(_menuItem4)
                AddHandler _menuItem5.Click, AddressOf MenuItem5_Click
                _contextMenu.Items.Add(_menuItem5)
                Me.ContextMenuStrip = _contextMenu
            Else
                RemoveHandler _menuItem1.Click, AddressOf MenuItem1_Click
                RemoveHandler _menuItem2.Click, AddressOf MenuItem2_Click
                RemoveHandler _menuItem3.Click, AddressOf MenuItem3_Click
                RemoveHandler _menuItem4.Click, AddressOf MenuItem4_Click
                RemoveHandler _menuItem5.Click, AddressOf MenuItem5_Click
                ' The items stay in _contextMenu and only the strip is detached, so switching the
                ' menu back on reuses the same item objects.
                Me.ContextMenuStrip = Nothing
            End If
        End Sub

        ''' <summary>
        ''' The menu items are built here, before any property setter runs, because the
        ''' ShowContextMenu setter uses them. Their names and captions come from the resource table,
        ''' and the menu is attached only once ShowContextMenu becomes True.
        ''' </summary>
        Public Sub New()
            StartupHelper.Initialize()
            InitializeInstance(Me)
            _showHint = False
            _hintText = ""
            _hintReady = False
            _hasUserText = False
            _dataType = TextDataType.Common
            _contextMenu = New ContextMenuStrip
            _showContextMenu = False
            _isFocused = False
            _menuItem1 = New ToolStripMenuItem
            _menuItem1.Name = ResourceStrings.GetString(53810)
            _menuItem1.Text = ResourceStrings.GetString(53852)
            _menuItem2 = New ToolStripMenuItem
            _menuItem2.Name = ResourceStrings.GetString(53860)
            _menuItem2.Text = ResourceStrings.GetString(53902)
            _menuItem3 = New ToolStripMenuItem
            _menuItem3.Name = ResourceStrings.GetString(53910)
            _menuItem3.Text = ResourceStrings.GetString(53952)
            _menuItem4 = New ToolStripMenuItem
            _menuItem4.Name = ResourceStrings.GetString(53960)
            _menuItem4.Text = ResourceStrings.GetString(54002)
            _menuItem5 = New ToolStripMenuItem
            _menuItem5.Name = ResourceStrings.GetString(50366)
            _menuItem5.Text = ResourceStrings.GetString(24624)
        End Sub

        ''' <summary>
        ''' Each item sends a keystroke sequence from the resource table through SendKeys, so its
        ''' action is performed as typed input to the window that has focus.
        ''' </summary>
        Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeys.Send(ResourceStrings.GetString(54010))
        End Sub

        Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeys.Send(ResourceStrings.GetString(54018))
        End Sub

        Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeys.Send(ResourceStrings.GetString(54026))
        End Sub

        Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeys.Send(ResourceStrings.GetString(54034))
        End Sub

        Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As EventArgs)
            SendKeys.Send(ResourceStrings.GetString(54042))
        End Sub

        ''' <summary>
        ''' Filtering works by setting e.Handled. True swallows the character; False, or leaving it
        ''' untouched, lets the TextBox insert it.
        ''' </summary>
        Private Sub CustomTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
            Select Case DataType
                Case TextDataType.[Integer]
                    ' Only digits, backspace (ChrW(8)) and the character from resource 13752 get
                    ' past this test. That character is then allowed only as the first character
                    ' of the text.
                    If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = ResourceStrings.GetString(13752) Then
                        If e.KeyChar = ResourceStrings.GetString(13752) And Me.Text.Length > 0 Then
                            e.Handled = True
                        ElseIf e.KeyChar = ResourceStrings.GetString(54062) And InStr(Me.Text, ResourceStrings.GetString(54062)) > 0 Then
                            e.Handled = True
                        ElseIf e.KeyChar = ResourceStrings.GetString(54062) Then
                            If Me.Text.Length > 0 Then
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        ElseIf (Me.Text = ResourceStrings.GetString(7612) Or Me.Text = ResourceStrings.GetString(54068)) And e.KeyChar = ResourceStrings.GetString(7612) Then
                            e.Handled = True
                        Else
                            e.Handled = False
                        End If
                    ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                        e.Handled = True
                    End If

                Case TextDataType.Number
                    ' This test matches the Integer branch except that it also admits the
                    ' character from resource 54062.
                    If Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = ResourceStrings.GetString(54062) Or e.KeyChar = ResourceStrings.GetString(13752) Then
                        If e.KeyChar = ResourceStrings.GetString(13752) And Me.Text.Length > 0 Then
                            e.Handled = True
                        ElseIf e.KeyChar = ResourceStrings.GetString(54062) And InStr(Me.Text, ResourceStrings.GetString(54062)) > 0 Then
                            e.Handled = True
                        ElseIf e.KeyChar = ResourceStrings.GetString(54062) Then
                            If Me.Text.Length > 0 Then
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        ElseIf (Me.Text = ResourceStrings.GetString(7612) Or Me.Text = ResourceStrings.GetString(54068)) And e.KeyChar = ResourceStrings.GetString(7612) Then
                            e.Handled = True
                        Else
                            e.Handled = False
                        End If
                    ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                        e.Handled = True
                    End If

                Case TextDataType.IPAddress
                    Dim strValue As String = Me.Text
                    ' The candidate text puts the new key in place of the selection, at the caret
                    ' position.
                    strValue = strValue.Substring(0, Me.SelectionStart) & e.KeyChar & strValue.Substring(Me.SelectionStart + Me.SelectionLength)
                    ' If the candidate text fails CheckAddress, printable keys are swallowed.
                    ' Backspace is a control character, so it still goes through.
                    If Not CheckAddress(strValue) Then
                        If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                            e.Handled = True
                        End If
                    ElseIf Char.IsDigit(e.KeyChar) Or e.KeyChar = ChrW(8) Or e.KeyChar = ResourceStrings.GetString(54062) Then
                        If e.KeyChar = ResourceStrings.GetString(54062) Then
                            If Me.Text.Length > 0 Then
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        ElseIf Me.Text = ResourceStrings.GetString(7612) And e.KeyChar = ResourceStrings.GetString(7612) Then
                            e.Handled = True
                        Else
                            e.Handled = False
                        End If
                    ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                        e.Handled = True
                    End If
            End Select
        End Sub

        Private Function CheckAddress(ByVal strValue As String) As Boolean
            ' An empty candidate counts as valid, so the box can be cleared.
            If strValue = "" Then
                Return True
            End If
            Dim arrParts() As String = strValue.Split(New Char() {"."c})
            If arrParts.Length > 4 Then
                Return False
            End If
            For i As Integer = 0 To arrParts.Length - 1
                ' Val reads only the leading number, so a part such as "25a" counts as 25.
                If arrParts(i) = "" Or Val(arrParts(i)) > 255 Then
                    If Val(arrParts(i)) > 255 Then
                        Return False
                    ElseIf i > 0 Then
                        ' An empty part after a non-empty part passes, which allows a separator to
                        ' be typed at the end. An empty part right after another empty part fails.
                        If arrParts(i - 1) = "" Then
                            Return False
                        End If
                    Else
                        Return False
                    End If
                End If
            Next
            Return True
        End Function
    End Class
End Namespace

' A ComboBox subclass that adds an optional grey hint text, an optional right-click menu whose
' items send keystrokes, optional autocomplete from its own list items, and per-keystroke input
' filtering by a chosen data type. The hint is shared state between three handlers: HandleCreated
' writes it into the text, GotFocus removes it, and LostFocus restores it when the box is left
' empty. The ShowContextMenu setter calls SetupContextMenu to attach or detach the menu and its
' click handlers. The KeyPress handler reads DataType on every key, and for IPAddress it builds
' the would-be text and asks PointText whether to let the key through.
Imports System.ComponentModel
Namespace SelectionControls
Partial Friend Class SearchComboBox
    Inherits System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Gates all three hint handlers; while it is False they do nothing at all.
    ''' </summary>
    Private mShowPlaceholder As Boolean = False
    Private mPlaceholderText As String = ""
    ''' <summary>
    ''' Starts True and is only ever set again, to True, in HandleCreated; GotFocus and LostFocus
    ''' act only while it is True.
    ''' </summary>
    Private mPlaceholderEnabled As Boolean = True
    ''' <summary>
    ''' Records whether the box held real text at the last focus loss; GotFocus clears the hint only
    ''' while this is False.
    ''' </summary>
    Private mHasText As Boolean = False
    Private mDataType As TextDataType = TextDataType.String
    ''' <summary>
    ''' Built once and reused, so SetupContextMenu must clear its items before refilling it.
    ''' </summary>
    Private mContextMenu As New ContextMenuStrip()
    Private mShowContextMenu As Boolean = False
    Private mShowQueryList As Boolean = False
    ''' <summary>
    ''' The five items are built in the constructor but get no Click handler and no menu until
    ''' ShowContextMenu becomes True.
    ''' </summary>
    Private mMenuItem1 As ToolStripMenuItem
    Private mMenuItem2 As ToolStripMenuItem
    Private mMenuItem3 As ToolStripMenuItem
    Private mMenuItem4 As ToolStripMenuItem
    Private mMenuItem5 As ToolStripMenuItem

    ''' <summary>
    ''' Selects which branch of OnkeyPressInput filters keystrokes; String matches no filtering
    ''' code, so every key passes.
    ''' </summary>
    Public Enum TextDataType
        [String]
        [Integer]
        [Decimal]
        IPAddress
    End Enum

    ''' <summary>
    ''' Only gives each item a name and a caption from the resource lookup; wiring happens later in
    ''' SetupContextMenu.
    ''' </summary>
    Public Sub New()
        mMenuItem1 = New ToolStripMenuItem()
        mMenuItem1.Name = Localization.ResourceStrings.agff(53810)
        mMenuItem1.Text = Localization.ResourceStrings.agff(53852)
        mMenuItem2 = New ToolStripMenuItem()
        mMenuItem2.Name = Localization.ResourceStrings.agff(53860)
        mMenuItem2.Text = Localization.ResourceStrings.agff(53902)
        mMenuItem3 = New ToolStripMenuItem()
        mMenuItem3.Name = Localization.ResourceStrings.agff(53910)
        mMenuItem3.Text = Localization.ResourceStrings.agff(53952)
        mMenuItem4 = New ToolStripMenuItem()
        mMenuItem4.Name = Localization.ResourceStrings.agff(53960)
        mMenuItem4.Text = Localization.ResourceStrings.agff(54002)
        mMenuItem5 = New ToolStripMenuItem()
        mMenuItem5.Name = Localization.ResourceStrings.agff(50366)
        mMenuItem5.Text = Localization.ResourceStrings.agff(24624)
    End Sub

#Region "自定义属性"

    ''' <summary>
    ''' 是否显示自定义的查询下拉列表.
    ''' </summary>
    <Category("MyCustomize")> _
    <Description("是否显示自定义的查询下拉列表.")> _
    <DefaultValue(False)> _
    Public Property ShowQueryList() As Boolean
        Get
            Return mShowQueryList
        End Get
        Set(ByVal Value As Boolean)
            ' Assigning the current value returns early, so the autocomplete settings are written
            ' only on a real change.
            If mShowQueryList <> Value Then
                mShowQueryList = Value
                If mShowQueryList Then
                    ' Suggestions and appended completions come from the control's own Items
                    ' collection, not from an external source.
                    AutoCompleteMode = AutoCompleteMode.SuggestAppend
                    AutoCompleteSource = AutoCompleteSource.ListItems
                Else
                    AutoCompleteMode = AutoCompleteMode.None
                    AutoCompleteSource = AutoCompleteSource.None
                End If
            Else
                Return
            End If
        End Set
    End Property

    ''' <summary>
    ''' 是否显示自定义的右键菜单.
    ''' </summary>
    <Category("MyCustomize")> _
    <Description("是否显示自定义的右键菜单.")> _
    <DefaultValue(False)> _
    Public Property ShowContextMenu() As Boolean
        Get
            Return mShowContextMenu
        End Get
        Set(ByVal Value As Boolean)
            ' Without this guard, each repeated True would run SetupContextMenu again and add a
            ' second Click handler to every item, so one click would send its keys twice.
            If mShowContextMenu <> Value Then
                mShowContextMenu = Value
                SetupContextMenu(mShowContextMenu)
            Else
                Return
            End If

        End Set
    End Property

    ''' <summary>
    '''  提示文本.
    ''' </summary>
    <Category("MyCustomize")> _
    <Description("提示文本.")> _
    <DefaultValue("")> _
    Public Property PlaceholderText() As String
        Get
            Return mPlaceholderText
        End Get
        Set(ByVal Value As String)
            ' Changing the hint does not touch the displayed text; the new hint appears only at
            ' the next HandleCreated or at a focus loss with an empty box.
            mPlaceholderText = Value
        End Set
    End Property


    ''' <summary>
    ''' 提示文本开关.
    ''' </summary>
    <Category("MyCustomize")> _
     <Description("提示文本开关.")> _
    <DefaultValue(False)> _
    Public Property ShowPlaceholder() As Boolean
        Get
            Return mShowPlaceholder
        End Get
        Set(ByVal Value As Boolean)
            ' Toggling this has no immediate visual effect; it only changes how the next focus or
            ' handle event behaves.
            mShowPlaceholder = Value
        End Set
    End Property

    ''' <summary>
    ''' 文本数据类型.
    ''' </summary>
    <Category("MyCustomize")> _
     <Description("文本数据类型.")> _
    <DefaultValue(TextDataType.String)> _
    <Browsable(True)> _
    Public Property DataType() As TextDataType
        Get
            Return mDataType
        End Get
        Set(ByVal Value As TextDataType)
            ' Affects only later keystrokes; text already in the box is not checked again.
            mDataType = Value
        End Set
    End Property

#End Region

#Region "自定义事件"

    ''' <summary>
    ''' Clears the text only when it exactly equals the hint, but turns the colour back to black in
    ''' every case where mHasText is False.
    ''' </summary>
    Private Sub SearchComboBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Dim blShowDefaultText As Boolean = mShowPlaceholder

        If blShowDefaultText Then
            If mPlaceholderEnabled Then
                ' mHasText starts False, so the first focus clears the hint if HandleCreated put it
                ' in.
                If Not mHasText Then
                    If MyBase.Text = mPlaceholderText Then MyBase.Text = ""
                    MyBase.ForeColor = Color.Black
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' An empty box gets the hint in silver and mHasText False, so the next GotFocus will remove
    ''' it; a non-empty box sets mHasText True, so the next GotFocus leaves the text alone.
    ''' </summary>
    Private Sub SearchComboBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Dim blShowDefaultText As Boolean = mShowPlaceholder

        If blShowDefaultText Then
            If mPlaceholderEnabled Then
                Dim blHasText As Boolean = Len(MyBase.Text) > 0
                If blHasText Then
                    mHasText = True
                Else
                    mHasText = False
                    MyBase.Text = mPlaceholderText
                    MyBase.ForeColor = Color.Silver
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' When placeholders are on, a hint is set and the box is empty, the hint is shown as soon as
    ''' the window exists, before any focus change.
    ''' </summary>
    Private Sub SearchComboBox_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        Dim blShowDefaultText As Boolean = mShowPlaceholder

        If blShowDefaultText Then
            Dim blHasPlaceholder As Boolean = Len(mPlaceholderText) > 0
            ' Text already equal to the hint also qualifies, so a re-created handle keeps the hint
            ' grey instead of treating it as user text.
            If blHasPlaceholder AndAlso (Len(MyBase.Text) = 0 OrElse MyBase.Text = mPlaceholderText) Then
                MyBase.Text = mPlaceholderText
                MyBase.ForeColor = Color.Silver
                mPlaceholderEnabled = True
            Else
                ' With no hint text, or with text already present, the existing text is kept and
                ' shown in black.
                MyBase.Text = MyBase.Text
                MyBase.ForeColor = Color.Black
            End If
        End If

    End Sub

    ''' <summary>
    ''' The True path clears the menu and re-adds all five items with their handlers. The False path
    ''' removes the handlers and detaches the menu but leaves the items inside it.
    ''' </summary>
    Private Sub SetupContextMenu(ByVal showMenu As Boolean)
        Dim blShowMenu As Boolean = showMenu

        If blShowMenu Then
            mContextMenu.Items.Clear()
            AddHandler mMenuItem1.Click, AddressOf MenuItem1_Click
            mContextMenu.Items.Add(mMenuItem1)
            AddHandler mMenuItem2.Click, AddressOf MenuItem2_Click
            mContextMenu.Items.Add(mMenuItem2)
            AddHandler mMenuItem3.Click, AddressOf MenuItem3_Click
            mContextMenu.Items.Add(mMenuItem3)
            AddHandler mMenuItem4.Click, AddressOf MenuItem4_Click
            mContextMenu.Items.Add(mMenuItem4)
            AddHandler mMenuItem5.Click, AddressOf MenuItem5_Click
            mContextMenu.Items.Add(mMenuItem5)
            Me.ContextMenuStrip = mContextMenu
        Else
            RemoveHandler mMenuItem1.Click, AddressOf MenuItem1_Click
            RemoveHandler mMenuItem2.Click, AddressOf MenuItem2_Click
            RemoveHandler mMenuItem3.Click, AddressOf MenuItem3_Click
            RemoveHandler mMenuItem4.Click, AddressOf MenuItem4_Click
            RemoveHandler mMenuItem5.Click, AddressOf MenuItem5_Click
            Me.ContextMenuStrip = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Each menu click passes a resource-supplied key sequence to SendKeys, which types it into the
    ''' active window as if the user pressed the keys.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.Send(Localization.ResourceStrings.agff(54010))
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.Send(Localization.ResourceStrings.agff(54018))
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.Send(Localization.ResourceStrings.agff(54026))
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.Send(Localization.ResourceStrings.agff(54034))
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SendKeys.Send(Localization.ResourceStrings.agff(54042))
    End Sub

    ''' <summary>
    ''' Setting e.Handled to True discards the typed character. Characters that fall through every
    ''' branch keep Handled False and reach the box.
    ''' </summary>
    Private Sub OnkeyPressInput(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        Dim txtAdd As Boolean
        Dim txtE As String

        Select Case DataType
            Case TextDataType.String

            Case TextDataType.Integer
                ' 只能输入数字和负号
                txtAdd = Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or CStr(e.KeyChar) = "-"
                If txtAdd Then
                    ' The minus check looks at the whole text length, not the caret position. With
                    ' text "12", a typed "-" is rejected even when the caret is at the start.
                    If CStr(e.KeyChar) = "-" And MyBase.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf CStr(e.KeyChar) = "." And InStr(MyBase.Text, ".") > 0 Then
                        e.Handled = True
                    ElseIf CStr(e.KeyChar) = "." Then
                        If MyBase.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (MyBase.Text = "0" Or MyBase.Text = Localization.ResourceStrings.agff(54068)) And CStr(e.KeyChar) = "0" Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If

            Case TextDataType.Decimal
                ' 只能输入数字、小数点和负号
                txtAdd = Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or CStr(e.KeyChar) = "." Or CStr(e.KeyChar) = "-"
                If txtAdd Then
                    If CStr(e.KeyChar) = "-" And MyBase.Text.Length > 0 Then
                        e.Handled = True
                    ElseIf CStr(e.KeyChar) = "." And InStr(MyBase.Text, ".") > 0 Then
                        e.Handled = True
                    ElseIf CStr(e.KeyChar) = "." Then
                        If MyBase.Text.Length > 0 Then
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    ElseIf (MyBase.Text = "0" Or MyBase.Text = Localization.ResourceStrings.agff(54068)) And CStr(e.KeyChar) = "0" Then
                        e.Handled = True
                    Else
                        e.Handled = False
                    End If
                ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                    e.Handled = True
                End If

            Case TextDataType.IPAddress
                ' 从输入框内提取文本，加上即将输入的字符
                txtE = MyBase.Text.Remove(MyBase.SelectionStart, MyBase.SelectionLength)
                txtE = txtE.Insert(MyBase.SelectionStart, e.KeyChar.ToString())
                ' When the candidate is rejected, only printable keys are swallowed; backspace and
                ' other control characters still pass.
                If Not PointText(txtE) Then
                    If Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                        e.Handled = True
                    End If
                Else
                    txtAdd = Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or CStr(e.KeyChar) = "."
                    If txtAdd Then
                        ' Here "." is refused only on an empty box; too many dots or empty parts
                        ' are caught earlier by PointText.
                        If CStr(e.KeyChar) = "." Then
                            If MyBase.Text.Length > 0 Then
                                e.Handled = False
                            Else
                                e.Handled = True
                            End If
                        ElseIf MyBase.Text = "0" And CStr(e.KeyChar) = "0" Then
                            e.Handled = True
                        Else
                            e.Handled = False
                        End If
                    ElseIf Char.IsDigit(e.KeyChar) Or Char.IsLower(e.KeyChar) Or Char.IsNumber(e.KeyChar) Or Char.IsPunctuation(e.KeyChar) Or Char.IsSeparator(e.KeyChar) Or Char.IsSymbol(e.KeyChar) Or Char.IsUpper(e.KeyChar) Or Char.IsWhiteSpace(e.KeyChar) Then
                        e.Handled = True
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Returns True when the text can still grow into a dotted address: at most four dot-separated
    ''' parts, none above 255, no empty first part, and no two empty parts in a row. For example,
    ''' "192." passes, while "1..", ".5", "1.2.3.4.5" and "10.300" fail. An empty string counts as
    ''' valid.
    ''' </summary>
    Private Function PointText(ByVal e As String) As Boolean
        Dim J As Boolean = True

        If e = "" Then
            J = True
        Else
            Dim C As String()
            ' Split keeps empty entries, so a trailing dot produces an empty last part, which the
            ' loop allows.
            C = e.Split(New Char() {"."c})
            If C.Length > 4 Then
                J = False
            Else
                Dim I As Integer
                I = C.Length - 1
                Dim M As Integer = 0
                Dim K As Boolean
                Dim O As Boolean
                Dim F As Boolean
                Do While M <= I

                    ' Val reads only the leading numeric part of a string, so "25a" is treated as
                    ' 25 and a part with no leading digits as 0; only an empty part or a value
                    ' over 255 triggers the checks below.
                    K = C(M) = "" Or Val(C(M)) > 255

                    If K Then
                        F = Val(C(M)) > 255
                        If F Then
                            J = False
                            Exit Do
                        End If
                        ' An empty part after the first is allowed only if the part before it is
                        ' non-empty. "1." passes, but "1.." fails at its third part.
                        If M > 0 Then
                            O = C(M - 1) = ""
                            If O Then
                                J = False
                                Exit Do
                            End If
                        Else
                            J = False
                            Exit Do
                        End If
                    End If

                    M += 1
                Loop
            End If
        End If

        Return J
    End Function
#End Region

End Class
End Namespace

' Hosts up to ten child forms as pages of a tab host, with one image button per page. The
' constructor stores a page name, and Load compares it with localized resource strings to choose
' the first page. Every page has a Content, Binding and Enabled field. The first time a page is
' chosen, its form is created and added to the tab host. Later choices show the stored page again
' instead of building a second one. Each path calls SelectButton first so the highlighted button
' matches the page being opened.
Namespace ClientUi
Partial Class MainForm

    ''' <summary>
    ''' Holds the page name given to the constructor and is read only by MainForm_Load; it starts as
    ''' an empty string, which Load treats the same as the button 1 page.
    ''' </summary>
    Private initialPage As Object = ""

    ''' <summary>
    ''' Button 1's page state: Content is the child form, Binding is the value AddPage returned and
    ''' later goes to ShowPage, and Enabled marks that the page already exists so it is not created
    ''' twice.
    ''' </summary>
    Public FirstContent As Object
    Public FirstBinding As Object
    Public FirstEnabled As Boolean

    ''' <summary>
    ''' Button 2's page state, kept the same way as button 1's.
    ''' </summary>
    Public ListContent As Object
    Public ListBinding As Object
    Public ListEnabled As Boolean

    ''' <summary>
    ''' Button 3's page state.
    ''' </summary>
    Public ButtonContent As Object
    Public ButtonBinding As Object
    Public ButtonEnabled As Boolean
    ''' <summary>
    ''' Button 4's page state.
    ''' </summary>
    Public ContextContent As Object
    Public ContextBinding As Object
    Public ContextEnabled As Boolean

    ''' <summary>
    ''' Button 5's page state.
    ''' </summary>
    Public ImageContent As Object
    Public ImageBinding As Object
    Public ImageEnabled As Boolean

    ''' <summary>
    ''' Button 6's page state.
    ''' </summary>
    Public HeaderContent As Object
    Public HeaderBinding As Object
    Public HeaderEnabled As Boolean

    ''' <summary>
    ''' Button 7's page state.
    ''' </summary>
    Public TextContent As Object
    Public TextBinding As Object
    Public TextEnabled As Boolean
    ''' <summary>
    ''' Button 8's page state.
    ''' </summary>
    Public FooterContent As Object
    Public FooterBinding As Object
    Public FooterEnabled As Boolean
    ''' <summary>
    ''' Button 9's page state.
    ''' </summary>
    Public IconContent As Object
    Public IconBinding As Object
    Public IconEnabled As Boolean
    ''' <summary>
    ''' Button 10's page state; in this file it is set only by PngButtonLableLong10_Selected,
    ''' because no Load case targets button 10.
    ''' </summary>
    Public ToolbarContent As Object
    Public ToolbarBinding As Object
    Public ToolbarEnabled As Boolean

    ''' <summary>
    ''' InitializeComponent runs first so the designer controls, including TabControl1 and the
    ''' buttons, exist before Load uses them.
    ''' </summary>
    Public Sub New(ByVal page As String)
        InitializeComponent()
        Me.initialPage = page
    End Sub

    ''' <summary>
    ''' Opens the page named by initialPage through the same create-or-show steps as the button
    ''' handlers, so the form starts with one page visible and its button highlighted.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' FixedSingle gives a border the user cannot drag to resize.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        ' The DirectCast succeeds because the field holds the String passed to the constructor.
        ' Case expressions are checked top to bottom and the first match wins. A name that matches
        ' no case leaves every button inactive and adds no page.
        Select Case DirectCast(Me.initialPage, String)
            Case Localization.ResourceStrings.GetString(35870)
                SelectButton(1)
                ' The Enabled flags default to False and nothing in this file sets them before
                ' Load, so this branch builds the page on startup.
                If Not Me.FirstEnabled Then
                    Me.FirstContent = New ControlPanel.OptionsForm()
                    Me.FirstBinding = Me.TabControl1.TabHost.AddPage(CType(Me.FirstContent, Form))
                    Me.FirstEnabled = True
                End If
            ' An empty page name opens the button 1 page, the same as the first case.
            Case ""
                SelectButton(1)
                If Not Me.FirstEnabled Then
                    Me.FirstContent = New ControlPanel.OptionsForm()
                    Me.FirstBinding = Me.TabControl1.TabHost.AddPage(CType(Me.FirstContent, Form))
                    Me.FirstEnabled = True
                End If
            ' Each case from here on repeats the handler for its button: highlight the button,
            ' create and add the form once, or show the stored page again if it already exists.
            Case Localization.ResourceStrings.GetString(28888)
                SelectButton(2)
                If Not Me.ListEnabled Then
                    Me.ListContent = New Inventory.MainForm()
                    Me.ListBinding = Me.TabControl1.TabHost.AddPage(CType(Me.ListContent, Form))
                    Me.ListEnabled = True
                Else
                    ' The Binding field is typed Object, so it is cast back to the type ShowPage
                    ' expects. A value that did not come from AddPage would fail this cast.
                    Me.TabControl1.TabHost.ShowPage(CType(Me.ListBinding, k.BillingData))
                End If
            Case Localization.ResourceStrings.GetString(28940)
                SelectButton(3)
                If Not Me.ButtonEnabled Then
                    Me.ButtonContent = New DataEditor.RecordEditorForm()
                    Me.ButtonBinding = Me.TabControl1.TabHost.AddPage(CType(Me.ButtonContent, Form))
                    Me.ButtonEnabled = True
                Else
                    Me.TabControl1.TabHost.ShowPage(CType(Me.ButtonBinding, k.BillingData))
                End If
            Case Localization.ResourceStrings.GetString(28928)
                SelectButton(4)
                If Not Me.ContextEnabled Then
                    Me.ContextContent = New cq.MainForm()
                    Me.ContextBinding = Me.TabControl1.TabHost.AddPage(CType(Me.ContextContent, Form))
                    Me.ContextEnabled = True
                Else
                    Me.TabControl1.TabHost.ShowPage(CType(Me.ContextBinding, k.BillingData))
                End If
            Case Localization.ResourceStrings.GetString(28904)
                SelectButton(5)
                If Not Me.ImageEnabled Then
                    Me.ImageContent = New App.DataEntry.MainForm()
                    Me.ImageBinding = Me.TabControl1.TabHost.AddPage(CType(Me.ImageContent, Form))
                    Me.ImageEnabled = True
                Else
                    Me.TabControl1.TabHost.ShowPage(CType(Me.ImageBinding, k.BillingData))
                End If
            Case Localization.ResourceStrings.GetString(28916)
                SelectButton(6)
                If Not Me.HeaderEnabled Then
                    Me.HeaderContent = New ci.HeaderModel()
                    Me.HeaderBinding = Me.TabControl1.TabHost.AddPage(CType(Me.HeaderContent, Form))
                    Me.HeaderEnabled = True
                Else
                    Me.TabControl1.TabHost.ShowPage(CType(Me.HeaderBinding, k.BillingData))
                End If
            Case Localization.ResourceStrings.GetString(28876)
                SelectButton(7)
                If Not Me.TextEnabled Then
                    Me.TextContent = New Catalog.RecordBrowserForm()
                    Me.TextBinding = Me.TabControl1.TabHost.AddPage(CType(Me.TextContent, Form))
                    Me.TextEnabled = True
                Else
                    Me.TabControl1.TabHost.ShowPage(CType(Me.TextBinding, k.BillingData))
                End If
            Case Localization.ResourceStrings.GetString(28862)
                SelectButton(8)
                If Not Me.FooterEnabled Then
                    Me.FooterContent = New RecordEditor.RecordEditorForm()
                    Me.FooterBinding = Me.TabControl1.TabHost.AddPage(CType(Me.FooterContent, Form))
                    Me.FooterEnabled = True
                Else
                    Me.TabControl1.TabHost.ShowPage(CType(Me.FooterBinding, k.BillingData))
                End If
            Case Localization.ResourceStrings.GetString(33602)
                SelectButton(9)
                If Not Me.IconEnabled Then
                    Me.IconContent = New ce.IconModel()
                    Me.IconBinding = Me.TabControl1.TabHost.AddPage(CType(Me.IconContent, Form))
                    Me.IconEnabled = True
                Else
                    Me.TabControl1.TabHost.ShowPage(CType(Me.IconBinding, k.BillingData))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Closes the whole form. It has no Handles clause, so it runs only when it is attached to a
    ''' mouse event with AddHandler.
    ''' </summary>
    Private Sub CloseOnMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Highlights exactly one of the ten buttons. All of them are cleared first, so only the chosen
    ''' one is left active. For example, SelectButton(3) leaves only button 3 active, while 0 or 11
    ''' matches no case and leaves every button inactive.
    ''' </summary>
    Private Sub SelectButton(ByVal index As Long)
        Me.PngButtonLableLong1.IsActive = False
        Me.PngButtonLableLong2.IsActive = False
        Me.PngButtonLableLong3.IsActive = False
        Me.PngButtonLableLong4.IsActive = False
        Me.PngButtonLableLong5.IsActive = False
        Me.PngButtonLableLong6.IsActive = False
        Me.PngButtonLableLong7.IsActive = False
        Me.PngButtonLableLong8.IsActive = False
        Me.PngButtonLableLong9.IsActive = False
        Me.PngButtonLableLong10.IsActive = False
        ' Index values 1 to 10 map one to one onto PngButtonLableLong1 to PngButtonLableLong10.
        Select Case index
            Case 1
                Me.PngButtonLableLong1.IsActive = True
            Case 2
                Me.PngButtonLableLong2.IsActive = True
            Case 3
                Me.PngButtonLableLong3.IsActive = True
            Case 4
                Me.PngButtonLableLong4.IsActive = True
            Case 5
                Me.PngButtonLableLong5.IsActive = True
            Case 6
                Me.PngButtonLableLong6.IsActive = True
            Case 7
                Me.PngButtonLableLong7.IsActive = True
            Case 8
                Me.PngButtonLableLong8.IsActive = True
            Case 9
                Me.PngButtonLableLong9.IsActive = True
            Case 10
                Me.PngButtonLableLong10.IsActive = True
        End Select
    End Sub

    ''' <summary>
    ''' Runs when button 2 is selected. The first time, it creates the form and stores the AddPage
    ''' result. After that, it shows the stored page again, so the form keeps whatever state it had.
    ''' </summary>
    Private Sub PngButtonLableLong2_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong2.Selected
        SelectButton(2)
        If Not Me.ListEnabled Then
            Me.ListContent = New Inventory.MainForm()
            ' AddPage takes a Form, so the Object-typed content is cast first; its return value is
            ' kept because ShowPage needs it later.
            Me.ListBinding = Me.TabControl1.TabHost.AddPage(CType(Me.ListContent, Form))
            ' Setting the flag after AddPage means a failed AddPage leaves the flag False, so the
            ' next selection tries to create the page again.
            Me.ListEnabled = True
        Else
            Me.TabControl1.TabHost.ShowPage(CType(Me.ListBinding, k.BillingData))
        End If
    End Sub

    ''' <summary>
    ''' Runs when button 1 is selected, opening the same page that Load opens for an empty or
    ''' matching name.
    ''' </summary>
    Private Sub PngButtonLableLong1_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong1.Selected
        SelectButton(1)
        If Not Me.FirstEnabled Then
            Me.FirstContent = New ControlPanel.OptionsForm()
            Me.FirstBinding = Me.TabControl1.TabHost.AddPage(CType(Me.FirstContent, Form))
            Me.FirstEnabled = True
        Else
            ' This is reached when Load or an earlier click has already created the button 1 page.
            Me.TabControl1.TabHost.ShowPage(CType(Me.FirstBinding, k.BillingData))
        End If
    End Sub

    ''' <summary>
    ''' Runs when button 3 is selected and creates or shows its page.
    ''' </summary>
    Private Sub PngButtonLableLong3_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong3.Selected
        SelectButton(3)
        If Not Me.ButtonEnabled Then
            Me.ButtonContent = New DataEditor.RecordEditorForm()
            Me.ButtonBinding = Me.TabControl1.TabHost.AddPage(CType(Me.ButtonContent, Form))
            Me.ButtonEnabled = True
        Else
            Me.TabControl1.TabHost.ShowPage(CType(Me.ButtonBinding, k.BillingData))
        End If
    End Sub

    ''' <summary>
    ''' Runs when button 4 is selected and creates or shows its page.
    ''' </summary>
    Private Sub PngButtonLableLong4_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong4.Selected
        SelectButton(4)
        If Not Me.ContextEnabled Then
            Me.ContextContent = New cq.MainForm()
            Me.ContextBinding = Me.TabControl1.TabHost.AddPage(CType(Me.ContextContent, Form))
            Me.ContextEnabled = True
        Else
            Me.TabControl1.TabHost.ShowPage(CType(Me.ContextBinding, k.BillingData))
        End If
    End Sub

    ''' <summary>
    ''' Runs when button 5 is selected and creates or shows its page.
    ''' </summary>
    Private Sub PngButtonLableLong5_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong5.Selected
        SelectButton(5)
        If Not Me.ImageEnabled Then
            Me.ImageContent = New App.DataEntry.MainForm()
            Me.ImageBinding = Me.TabControl1.TabHost.AddPage(CType(Me.ImageContent, Form))
            Me.ImageEnabled = True
        Else
            Me.TabControl1.TabHost.ShowPage(CType(Me.ImageBinding, k.BillingData))
        End If
    End Sub

    ''' <summary>
    ''' Runs when button 6 is selected and creates or shows its page.
    ''' </summary>
    Private Sub PngButtonLableLong6_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong6.Selected
        SelectButton(6)
        If Not Me.HeaderEnabled Then
            Me.HeaderContent = New ci.HeaderModel()
            Me.HeaderBinding = Me.TabControl1.TabHost.AddPage(CType(Me.HeaderContent, Form))
            Me.HeaderEnabled = True
        Else
            Me.TabControl1.TabHost.ShowPage(CType(Me.HeaderBinding, k.BillingData))
        End If
    End Sub

    ''' <summary>
    ''' Runs when button 7 is selected and creates or shows its page.
    ''' </summary>
    Private Sub PngButtonLableLong7_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong7.Selected
        SelectButton(7)
        If Not Me.TextEnabled Then
            Me.TextContent = New Catalog.RecordBrowserForm()
            Me.TextBinding = Me.TabControl1.TabHost.AddPage(CType(Me.TextContent, Form))
            Me.TextEnabled = True
        Else
            Me.TabControl1.TabHost.ShowPage(CType(Me.TextBinding, k.BillingData))
        End If
    End Sub

    ''' <summary>
    ''' Runs when button 8 is selected and creates or shows its page.
    ''' </summary>
    Private Sub PngButtonLableLong8_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong8.Selected
        SelectButton(8)
        If Not Me.FooterEnabled Then
            Me.FooterContent = New RecordEditor.RecordEditorForm()
            Me.FooterBinding = Me.TabControl1.TabHost.AddPage(CType(Me.FooterContent, Form))
            Me.FooterEnabled = True
        Else
            Me.TabControl1.TabHost.ShowPage(CType(Me.FooterBinding, k.BillingData))
        End If
    End Sub

    ''' <summary>
    ''' Runs when button 9 is selected and creates or shows its page.
    ''' </summary>
    Private Sub PngButtonLableLong9_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong9.Selected
        SelectButton(9)
        If Not Me.IconEnabled Then
            Me.IconContent = New ce.IconModel()
            Me.IconBinding = Me.TabControl1.TabHost.AddPage(CType(Me.IconContent, Form))
            Me.IconEnabled = True
        Else
            Me.TabControl1.TabHost.ShowPage(CType(Me.IconBinding, k.BillingData))
        End If
    End Sub

    ''' <summary>
    ''' Runs when button 10 is selected. It is the only place in this file that creates the Toolbar
    ''' page.
    ''' </summary>
    Private Sub PngButtonLableLong10_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles PngButtonLableLong10.Selected
        SelectButton(10)
        If Not Me.ToolbarEnabled Then
            ' This form is built only on the first selection; every later selection goes through
            ' ShowPage with the stored ToolbarBinding.
            Me.ToolbarContent = New App.Grid.GridForm()
            Me.ToolbarBinding = Me.TabControl1.TabHost.AddPage(CType(Me.ToolbarContent, Form))
            Me.ToolbarEnabled = True
        Else
            Me.TabControl1.TabHost.ShowPage(CType(Me.ToolbarBinding, k.BillingData))
        End If
    End Sub

End Class
End Namespace

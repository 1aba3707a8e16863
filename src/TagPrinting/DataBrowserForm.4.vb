' Builds a four-level tree of groups, classes, subclasses and items, either into a given TreeView
' or into TreeViewComboBox1, using two tables from ResolveIdt. The first table supplies the
' groups, and each deeper level is a row filter over the second table keyed by the parent row's
' first column. Selecting a node in TreeView1 hands that node's key to BackgroundWorker1. The rest
' copies form fields to and from a Startup.StartupState and switches a fixed set of text boxes
' between read-only and editable.
Namespace TagPrinting
Partial Class DataBrowserForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the TreeView passed in. Group nodes come from the first table's rows, and the three
    ''' lower levels come from three views over the same class table.
    ''' </summary>
    Private Sub PopulateTree(ByVal e As System.Windows.Forms.TreeView)
        Dim rootNode As New TreeNode
        Dim groupNode As New TreeNode
        Dim classNode As New TreeNode
        Dim subClassNode As New TreeNode
        Dim itemNode As New TreeNode
        Dim dt As New DataTable
        Dim dv As New DataView
        Dim dv1 As New DataView
        Dim dv2 As New DataView
        Dim ws As Integer, i0 As Integer, i1 As Integer, i2 As Integer

        ' Clearing first means a repeated call rebuilds the tree rather than appending a second
        ' copy.
        e.Nodes.Clear()
        rootNode = e.Nodes.Add("", Localization.ResourceStrings.agff(28356))
        dt = ResolveIdt(Localization.ResourceStrings.agff(28368))
        Dim classTable As New DataTable
        classTable = ResolveIdt(Localization.ResourceStrings.agff(28512))
        ' Each nesting level needs its own DataView over the shared table. Changing an inner
        ' filter while an outer loop is still walking the same view would alter the rows that
        ' outer loop sees.
        dv.Table = classTable
        dv1.Table = classTable
        dv2.Table = classTable

        For ws = 0 To dt.Rows.Count - 1
            ' Letting the message loop run on every row keeps the form responsive while a large
            ' tree is built on the UI thread.
            My.Application.DoEvents()
            ' Column 0 becomes the node's Name, which OnTreeViewAfterSelect later reads as the
            ' key, and column 1 becomes the visible text.
            groupNode = rootNode.Nodes.Add(CStr(dt.Rows(ws).Item(0)), CStr(dt.Rows(ws).Item(1)))
            ' The filter joins two resource strings around the parent key and appends that key's
            ' length plus 4. For a key of "AB", the number appended is 6.
            dv.RowFilter = CStr(Localization.ResourceStrings.agff(28654) & dt.Rows(ws).Item(0) & Localization.ResourceStrings.agff(28680) & (Len(dt.Rows(ws).Item(0).ToString) + 4))
            For i0 = 0 To dv.Count - 1
                My.Application.DoEvents()
                classNode = groupNode.Nodes.Add(dv.Item(i0).Item(0).ToString, dv.Item(i0).Item(1).ToString)
                dv1.RowFilter = CStr(Localization.ResourceStrings.agff(28654) & dv.Item(i0).Item(0) & Localization.ResourceStrings.agff(28680) & (Len(dv.Item(i0).Item(0).ToString) + 4))
                For i1 = 0 To dv1.Count - 1
                    My.Application.DoEvents()
                    subClassNode = classNode.Nodes.Add(dv1.Item(i1).Item(0).ToString, dv1.Item(i1).Item(1).ToString)
                    dv2.RowFilter = CStr(Localization.ResourceStrings.agff(28654) & dv1.Item(i1).Item(0) & Localization.ResourceStrings.agff(28680) & (Len(dv1.Item(i1).Item(0).ToString) + 4))
                    For i2 = 0 To dv2.Count - 1
                        My.Application.DoEvents()
                        itemNode = subClassNode.Nodes.Add(dv2.Item(i2).Item(0).ToString, dv2.Item(i2).Item(1).ToString)
                    Next
                Next
            Next
        Next

        ' Any exception from expanding is swallowed, so a failure here leaves the tree populated
        ' but collapsed.
        Try
            e.Nodes.Item(0).Expand()
            e.Nodes.Item(0).ExpandAll()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same tree as PopulateTree, but into TreeViewComboBox1's node collection, so that
    ''' control gets its own separate set of nodes.
    ''' </summary>
    Private Sub PopulateDataViews()
        Dim rootNode As New TreeNode
        Dim groupNode As New TreeNode
        Dim classNode As New TreeNode
        Dim subClassNode As New TreeNode
        Dim itemNode As New TreeNode
        Dim dt As New DataTable
        Dim dv As New DataView
        Dim dv1 As New DataView
        Dim dv2 As New DataView
        Dim ws As Integer, i0 As Integer, i1 As Integer, i2 As Integer

        TreeViewComboBox1.TreeNodes.Clear()
        rootNode = TreeViewComboBox1.TreeNodes.Add("", Localization.ResourceStrings.agff(28356))
        dt = ResolveIdt(Localization.ResourceStrings.agff(28368))
        Dim classTable As New DataTable
        classTable = ResolveIdt(Localization.ResourceStrings.agff(28512))
        dv.Table = classTable
        dv1.Table = classTable
        dv2.Table = classTable

        For ws = 0 To dt.Rows.Count - 1
            My.Application.DoEvents()
            groupNode = rootNode.Nodes.Add(CStr(dt.Rows(ws).Item(0)), CStr(dt.Rows(ws).Item(1)))
            dv.RowFilter = CStr(Localization.ResourceStrings.agff(28654) & dt.Rows(ws).Item(0) & Localization.ResourceStrings.agff(28680) & (Len(dt.Rows(ws).Item(0).ToString) + 4))
            For i0 = 0 To dv.Count - 1
                My.Application.DoEvents()
                classNode = groupNode.Nodes.Add(dv.Item(i0).Item(0).ToString, dv.Item(i0).Item(1).ToString)
                dv1.RowFilter = CStr(Localization.ResourceStrings.agff(28654) & dv.Item(i0).Item(0) & Localization.ResourceStrings.agff(28680) & (Len(dv.Item(i0).Item(0).ToString) + 4))
                For i1 = 0 To dv1.Count - 1
                    My.Application.DoEvents()
                    subClassNode = classNode.Nodes.Add(dv1.Item(i1).Item(0).ToString, dv1.Item(i1).Item(1).ToString)
                    dv2.RowFilter = CStr(Localization.ResourceStrings.agff(28654) & dv1.Item(i1).Item(0) & Localization.ResourceStrings.agff(28680) & (Len(dv1.Item(i1).Item(0).ToString) + 4))
                    For i2 = 0 To dv2.Count - 1
                        My.Application.DoEvents()
                        itemNode = subClassNode.Nodes.Add(dv2.Item(i2).Item(0).ToString, dv2.Item(i2).Item(1).ToString)
                    Next
                Next
            Next
        Next

        Try
            TreeViewComboBox1.TreeNodes.Item(0).Expand()
            TreeViewComboBox1.TreeNodes.Item(0).ExpandAll()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Levels follow the build order: 0 is the root, 1 group, 2 class, 3 subclass and 4 item. Any
    ''' non-root selection starts background work keyed by the node's Name.
    ''' </summary>
    Private Sub OnTreeViewAfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim dt As New DataTable
        Dim s As Integer
        s = TreeView1.SelectedNode.Level
        If s = 0 Then
            ' Choosing the root only disables ToolStripButton2. No background work starts.
            ToolStripButton2.Enabled = False
        ElseIf s >= 1 AndAlso s <= 4 Then
            ' The key is stored before the worker starts, so the worker can read it from
            ' _saveRequest.
            _saveRequest = TreeView1.SelectedNode.Name
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            ' While a run is already in progress, no new run starts, but _saveRequest has already
            ' been overwritten with the latest selection.
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Locks the same eight text boxes that ApplyFlagsFalse unlocks. MyTextBox4 and the combo boxes
    ''' are not included.
    ''' </summary>
    Private Sub ApplyFlagsTrue()
        MyTextBox1.ReadOnly = True
        MyTextBox2.ReadOnly = True
        MyTextBox12.ReadOnly = True
        MyTextBox13.ReadOnly = True
        MyTextBox14.ReadOnly = True
        MyTextBox15.ReadOnly = True
        MyTextBox16.ReadOnly = True
        MyTextBox18.ReadOnly = True
    End Sub

    Private Sub ApplyFlagsFalse()
        MyTextBox1.ReadOnly = False
        MyTextBox2.ReadOnly = False
        MyTextBox12.ReadOnly = False
        MyTextBox13.ReadOnly = False
        MyTextBox14.ReadOnly = False
        MyTextBox15.ReadOnly = False
        MyTextBox16.ReadOnly = False
        MyTextBox18.ReadOnly = False
    End Sub

#Region "储存窗体每项的值"
    ''' <summary>
    ''' Gathers the form's current values into a new StartupState. Notes and Suffix are derived here
    ''' rather than typed in by the user.
    ''' </summary>
    Private Function CollectSettings() As Startup.StartupState
        Dim o As Startup.StartupState
        o = New Startup.StartupState
        o.Title = MyTextBox1.Text
        o.Subtitle = MyTextBox2.Text
        ' Notes comes from passing the trimmed subtitle to ExecuteSteps with 2, so surrounding
        ' spaces never reach that call.
        o.Notes = CStr(AppCore.Settings2.ExecuteSteps(Trim(MyTextBox2.Text), 2L))
        o.Summary = MyTextBox4.Text
        o.Footer = MyComboBox8.Text
        o.Separator = MyComboBox3.Text
        o.Prefix = MyComboBox1.Text
        ' Assumes ResolveIdx returns an App.Entities.Record for the chosen prefix text. CType on
        ' any other type throws InvalidCastException.
        o.Suffix = CType(ResolveIdx(MyComboBox1.Text), App.Entities.Record).Title
        o.Header = MyComboBox2.Text
        o.Caption = MyComboBox4.Text
        o.Tooltip = MyComboBox5.Text
        o.Hint = MyComboBox6.Text
        ' Val reads only the leading numeric part and returns 0 when there is none. For example,
        ' "12.5mm" becomes 12.5 and "abc" becomes 0.
        o.Height = Val(MyTextBox13.Text)
        o.Depth = Val(MyTextBox14.Text)
        o.Scale = Val(MyTextBox15.Text)
        o.Offset = Val(MyTextBox16.Text)
        o.Width = Val(MyTextBox12.Text)
        o.Target = MyComboBox7.Text
        o.Tag = MyTextBox18.Text
        CollectSettings = o
    End Function

#End Region

#Region "加载窗体每项的值"
    ''' <summary>
    ''' Reverses CollectSettings for every field except Notes and Suffix, which that method derives
    ''' again on the next save.
    ''' </summary>
    Private Sub ApplySettings(ByVal e As Startup.StartupState)
        MyTextBox1.Text = e.Title
        MyTextBox2.Text = e.Subtitle
        MyTextBox4.Text = e.Summary
        MyComboBox8.Text = e.Footer
        MyComboBox3.Text = e.Separator
        MyComboBox1.Text = e.Prefix
        MyComboBox2.Text = e.Header
        MyComboBox4.Text = e.Caption
        MyComboBox5.Text = e.Tooltip
        MyComboBox6.Text = e.Hint
        ' The numeric fields come back as their string forms, so a value of 12.5 shows as "12.5".
        MyTextBox13.Text = CStr(e.Height)
        MyTextBox14.Text = CStr(e.Depth)
        MyTextBox15.Text = CStr(e.Scale)
        MyTextBox16.Text = CStr(e.Offset)
        MyTextBox12.Text = CStr(e.Width)
        MyComboBox7.Text = e.Target
        MyTextBox18.Text = e.Tag
    End Sub

#End Region

End Class
End Namespace

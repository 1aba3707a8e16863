' A tree of records is loaded from the sq_supply and sq_stock tables into a TreeView with one root
' and up to four levels below it, and the form supports browsing, adding, editing and deleting
' those records. Selecting a node fills the text boxes and sets which toolbar items are enabled.
' ToolStripLabel1 enters add mode and proposes a new code through CreateNewNumber. ToolStripLabel2
' enters edit mode, ToolStripButton3 saves, ToolStripButton1 cancels and ToolStripButton2 deletes,
' and each of these first passes the same AccessChecker permission check.
Imports AppCore
Imports Dialogs
Imports App.Dialogs2
Imports App.Config
Imports DataAccess
Imports App.Entities
Imports DataAccess2
Imports al
Imports bi
Namespace Inventory
Class MainForm
    ''' <summary>
    ''' Set to True when add mode starts and to False when edit mode starts.
    ''' </summary>
    Private flag As Boolean
    Private currentData As Object
    Private isLoaded As Boolean

    Public Sub New()
        InitializeComponent()
        ' MyComboBox1_DropDown has no Handles clause, so it is wired here, and the list is
        ' refilled each time the combo opens.
        AddHandler MyComboBox1.DropDown, AddressOf MyComboBox1_DropDown
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadsj()
    End Sub

    ''' <summary>
    ''' The tree is rebuilt from scratch: an unnamed root, one node per sq_supply row below it, then
    ''' up to three deeper levels taken from sq_stock. Each node's Name is column 0 of its row and
    ''' its Text is column 1, so the deepest level is 4.
    ''' </summary>
    Private Sub loadsj()
        Dim lvi As New TreeNode
        Dim lvi2 As New TreeNode
        Dim lvi3 As New TreeNode
        Dim lvi4 As New TreeNode
        Dim lvi5 As New TreeNode
        Dim dt As New DataTable
        Dim dv As New DataView
        Dim dv2 As New DataView
        Dim dv3 As New DataView
        Dim dt2 As DataTable
        Dim ln, i, ylen, j, zlen, k, xlen, m As Integer
        TreeView1.Nodes.Clear()
        lvi = TreeView1.Nodes.Add("", "")
        dt = DataAccessHelper.LoadTable("select * from sq_supply order by gyname desc")
        dt2 = New DataTable
        dt2 = DataAccessHelper.LoadTable("select * from sq_stock order by sname desc")
        ' Three views share one table, each with its own filter, so an inner loop changing its
        ' filter never resets the view the outer loop is still walking.
        dv.Table = dt2
        dv2.Table = dt2
        dv3.Table = dt2
        ' For an empty table ln is -1, so the loop body never runs.
        ln = dt.Rows.Count - 1
        For i = 0 To ln
            ' Pending window messages are processed between rows so the form keeps repainting
            ' while the nested loops run.
            My.Application.DoEvents()
            lvi2 = lvi.Nodes.Add(dt.Rows(i)(0), dt.Rows(i)(1)) '第一层节点
            ' The filter is the parent key followed directly by its length plus 4. For key "12"
            ' the filter becomes "agupid=126".
            dv.RowFilter = "agupid=" & dt.Rows(i)(0) & "" & (dt.Rows(i)(0).ToString.Length + 4)
            ylen = dv.Count - 1
            For j = 0 To ylen
                My.Application.DoEvents()
                lvi3 = lvi2.Nodes.Add(dv(j)(0).ToString, dv(j)(1).ToString) '第二层节点
                dv2.RowFilter = "agupid=" & dv(j)(0) & "" & (dv(j)(0).ToString.Length + 4)
                zlen = dv2.Count - 1
                For k = 0 To zlen
                    My.Application.DoEvents()
                    lvi4 = lvi3.Nodes.Add(dv2(k)(0).ToString, dv2(k)(1).ToString)
                    dv3.RowFilter = "agupid=" & dv2(k)(0) & "" & (dv2(k)(0).ToString.Length + 4)
                    xlen = dv3.Count - 1
                    For m = 0 To xlen
                        My.Application.DoEvents()
                        lvi5 = lvi4.Nodes.Add(dv3(m)(0).ToString, dv3(m)(1).ToString)
                    Next
                Next
            Next
        Next
        ' Any exception while expanding the root is swallowed.
        Try
            TreeView1.Nodes(0).Expand()
            TreeView1.Nodes(0).ExpandAll()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Selecting any node returns the toolbar to browse mode, with add, edit and delete on and save
    ''' and cancel off, then fills the fields according to the node's depth.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim dt As New DataTable
        Dim ztz As Integer
        ToolStripLabel1.Enabled = True
        ToolStripLabel2.Enabled = True
        ToolStripButton2.Enabled = True
        ToolStripButton1.Enabled = False
        ToolStripButton3.Enabled = False
        ztz = TreeView1.SelectedNode.Level
        ' The root carries no record, so its fields are cleared and delete is turned off.
        If ztz = 0 Then
            Tsjbh.Text = ""
            Tsjmc.Text = ""
            Tbh.Text = ""
            Txh.Text = ""
            Tmc.Text = ""
            MyComboBox1.Text = ""
            ToolStripButton2.Enabled = False
        ElseIf ztz >= 1 AndAlso ztz <= 4 Then
            ' At levels 1 to 4 a parent always exists, because the root sits at level 0.
            Tsjbh.Text = TreeView1.SelectedNode.Parent.Name
            Tsjmc.Text = TreeView1.SelectedNode.Parent.Text
            ' Single quotes in the key are doubled so it can sit inside a quoted literal.
            dt = DataAccessHelper.LoadTable("select * from sq_supply where agupid='" & TreeView1.SelectedNode.Name.Replace("'", "''") & "'")
            Tbh.Text = dt.Rows(0)("").ToString
            Txh.Text = dt.Rows(0)("").ToString
            Tmc.Text = dt.Rows(0)("").ToString
            MyComboBox1.Text = dt.Rows(0)("").ToString
            ' Only a node without children can be deleted.
            If TreeView1.SelectedNode.Nodes.Count > 0 Then
                ToolStripButton2.Enabled = False
            Else
                ToolStripButton2.Enabled = True
            End If
        End If
        ' Nodes at level 4 cannot take children, which keeps the tree within the depth that loadsj
        ' builds.
        If ztz > 3 Then
            ToolStripLabel1.Enabled = False
        Else
            ToolStripLabel1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Save requires a name and then a code. If a row already exists for the code, that record is
    ''' updated; otherwise a new record is inserted as a child of the selected node.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If Not AccessChecker.HasPermission("", CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
            Dim msg As New TitleDragForm("", "")
            msg.ShowDialog()
            Exit Sub
        End If
        If Tmc.Text = "" Then
            Dim msgName As New TitleDragForm("", "")
            msgName.ShowDialog()
            ' Focus returns to the missing name field so the user can type straight away.
            Tmc.Focus()
            Exit Sub
        End If
        If Tbh.Text = "" Then
            Dim msgCode As New TitleDragForm("", "")
            msgCode.ShowDialog()
            Exit Sub
        End If
        If DataAccessHelper.LoadTable("" & Tbh.Text.Replace("'", "''") & "'").Rows.Count > 0 Then
            Dim rec As New Record
            rec.Description = Tmc.Text
            rec.Notes = MyComboBox1.Text
            rec.Title = Tbh.Text
            DataAccessHelper.UpdateRecord(rec)
            ' The selected node takes the saved code and name, so later lookups by node Name stay
            ' in step with the record.
            TreeView1.SelectedNode.Name = Tbh.Text
            TreeView1.SelectedNode.Text = Tmc.Text
        Else
            ' The insert is refused when a record with the same name already exists.
            If DataAccessHelper.RecordExists(Tmc.Text) Then
                Dim msgExists As New TitleDragForm("", "")
                msgExists.ShowDialog()
                Exit Sub
            End If
            Dim newRec As New Record
            newRec.Description = Tmc.Text
            newRec.Notes = MyComboBox1.Text
            newRec.Title = Tbh.Text
            DataAccessHelper.InsertRecord(newRec)
            ' The code becomes the new node's Name, which the select and delete handlers later use
            ' as its key.
            Dim node As TreeNode = TreeView1.SelectedNode.Nodes.Add(Tbh.Text, Tmc.Text)
        End If
        ' A fresh code is proposed from the selected node and the name and notes are cleared
        ' before the toolbar returns to browse mode.
        CreateNewNumber()
        ToolStripLabel1.Enabled = True
        ToolStripLabel2.Enabled = True
        ToolStripButton2.Enabled = True
        ToolStripButton1.Enabled = False
        ToolStripButton3.Enabled = False
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        If Not AccessChecker.HasPermission("", CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
            Dim msg As New TitleDragForm("", "")
            msg.ShowDialog()
            Exit Sub
        End If
        Try
            ' Add mode turns off add, edit and delete, turns on save and cancel, and pre-fills a
            ' proposed code.
            flag = True
            ToolStripLabel1.Enabled = False
            ToolStripLabel2.Enabled = False
            ToolStripButton2.Enabled = False
            ToolStripButton1.Enabled = True
            ToolStripButton3.Enabled = True
            CreateNewNumber()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The next code is proposed from a query scoped to the root or to the selected node's key. If
    ''' a row comes back, its value plus one is formatted with a pattern built from one piece per
    ''' character of that value. Val reads the leading digits, so "0107" becomes 107 and then 108
    ''' before formatting.
    ''' </summary>
    Private Sub CreateNewNumber()
        Dim bh As String
        Dim dt As DataTable
        Dim fmt As String
        Dim ln As Integer
        bh = ""
        dt = New DataTable
        If TreeView1.SelectedNode.Level = 0 Then
            dt = DataAccessHelper.LoadTable("")
        Else
            dt = DataAccessHelper.LoadTable("" & TreeView1.SelectedNode.Name.Replace("'", "''") & "")
        End If
        If dt.Rows.Count > 0 Then
            fmt = ""
            ln = dt.Rows(0)("").ToString.Length - 1
            For i As Integer = 0 To ln
                fmt = fmt & ""
            Next
            bh = Format(Val(dt.Rows(0)("")) + 1, fmt)
        Else
            ' When no row comes back, the code is derived from the selected node's own key.
            bh = TreeView1.SelectedNode.Name & ""
        End If
        ' The selected node is shown as the parent, because the new record is added beneath it.
        Tsjbh.Text = TreeView1.SelectedNode.Name
        Tsjmc.Text = TreeView1.SelectedNode.Text
        Tbh.Text = bh
        MyComboBox1.Text = ""
        Tmc.Text = ""
        Tmc.Focus()
    End Sub

    ''' <summary>
    ''' The root is never deleted. If DeleteRecord throws, the exception is swallowed before Remove
    ''' runs, so the node stays in the tree.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If Not AccessChecker.HasPermission("", CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
            Dim msg As New TitleDragForm("", "")
            msg.ShowDialog()
            Exit Sub
        End If
        Try
            Dim dt As New DataTable
            Dim ln As Integer = TreeView1.SelectedNode.Level
            If ln = 0 Then
                Exit Sub
            ElseIf ln >= 1 AndAlso ln <= 4 Then
                Dim dlg As New ConfirmDialog("" & TreeView1.SelectedNode.Text, "")
                If dlg.ShowDialog() = DialogResult.OK Then
                    DataAccessHelper.DeleteRecord(TreeView1.SelectedNode.Name)
                    TreeView1.SelectedNode.Remove()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        If Not AccessChecker.HasPermission("", CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
            Dim msg As New TitleDragForm("", "")
            msg.ShowDialog()
            Exit Sub
        End If
        ' Selecting the root clears the code, so edit mode is entered only while a record is
        ' shown.
        If Tbh.Text <> "" Then
            flag = False
            ToolStripLabel1.Enabled = False
            ToolStripLabel2.Enabled = False
            ToolStripButton2.Enabled = False
            ToolStripButton1.Enabled = True
            ToolStripButton3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Cancel only restores the browse-mode toolbar and leaves the field contents as they are.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If Not AccessChecker.HasPermission("", CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
            Dim msg As New TitleDragForm("", "")
            msg.ShowDialog()
            Exit Sub
        End If
        ToolStripLabel1.Enabled = True
        ToolStripLabel2.Enabled = True
        ToolStripButton2.Enabled = True
        ToolStripButton1.Enabled = False
        ToolStripButton3.Enabled = False
    End Sub

    ''' <summary>
    ''' This runs on every change to the text, typed or picked from the list, and shows the
    ''' DatabaseName of the matching entry in Tbz.
    ''' </summary>
    Private Sub MyComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyComboBox1.TextChanged
        Dim info As New ConnectionSettings
        info = DatabaseReader.ReadRecord(MyComboBox1.Text)
        Tbz.Text = info.DatabaseName
    End Sub

    ''' <summary>
    ''' Lists the keys of the DataEditor table, whose entry the text then looks up.
    ''' </summary>
    Private Sub MyComboBox1_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rows As String() = New String() {}
        ' The list is cleared first so repeated openings do not pile up items. It stays empty when
        ' TryFillRows returns False.
        MyComboBox1.Items.Clear()
        If DatabaseReader.TryFillRows(rows) Then MyComboBox1.Items.AddRange(rows)
    End Sub
End Class
End Namespace

' Drives a Windows form that shows a date field, a fifteen-column grid and a four-level category
' tree. At load, InitializeForm formats the picker's date into a text box, builds the grid
' columns, loads data and fills the tree. It then starts a background worker that can report
' progress and be cancelled. Grid row headers are renumbered after every row add or remove. The
' flag _cachedFlagOne is set between the picker's DropDown and CloseUp events, and it decides
' whether a click on the date box sends keys to the picker.
Imports System.Text
Imports NPOI
Imports System.IO.Ports
Imports System.Web
Imports BarcodeLib
Imports BarcodeLib.Barcode
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports System.Data.SqlClient
Imports NPOI.SS.Util
Imports NPOI.HSSF.Util
Imports System.Drawing.Printing
Imports NPOI.POIFS
Imports NPOI.XSSF.UserModel

Imports WC.DAL
Imports WC.Model
Imports WC.BLL

Imports NPOI.Util
Imports WC.WH
Namespace TagPrinting3
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub InitializeForm(sender As Object, e As EventArgs)
        Me.KeyPreview = True
        ' Uses the same format key as UpdateStatusText, so the box reads the same before and after
        ' the picker changes.
        MyLineTextBox4.Text = Format(DateTimePicker1.Value, Localization.ResourceStrings.GetString(50408))
        MyLineTextBox3.Text = GetSessionState()
        ' Columns are built before the two grid sizes below are read and before LoadData runs, so
        ' the data has columns to fill.
        ConfigureGridColumns()
        _loadCount = DataGridView1.ColumnHeadersHeight
        _columnCount = DataGridView1.RowTemplate.Height
        LoadData()
        BuildTreeNodes()
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws InvalidOperationException if the worker is already running, so it
        ' is started only when idle.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub BuildTreeNodes()
        Dim rootNode As New TreeNode
        Dim levelOneNode As New TreeNode
        Dim levelTwoNode As New TreeNode
        Dim levelThreeNode As New TreeNode
        Dim levelFourNode As New TreeNode
        Dim categoryTable As New DataTable
        Dim levelOneView As New DataView
        Dim levelTwoView As New DataView
        Dim levelThreeView As New DataView
        TreeViewComboBox1.TreeNodes.Clear()
        rootNode = TreeViewComboBox1.TreeNodes.Add("", Localization.ResourceStrings.GetString(28356))
        categoryTable = CType(ConvertValue(Localization.ResourceStrings.GetString(28368)), DataTable)
        Dim allTable As New DataTable
        allTable = CType(ConvertValue(Localization.ResourceStrings.GetString(28512)), DataTable)
        ' The three views share one table, but each keeps its own RowFilter. Resetting a deeper
        ' filter inside a loop therefore leaves the view that the enclosing loop is walking
        ' untouched.
        levelOneView.Table = allTable
        levelTwoView.Table = allTable
        levelThreeView.Table = allTable
        For i As Integer = 0 To categoryTable.Rows.Count - 1
            Application.DoEvents()
            ' Column 0 of each category row becomes the node key and column 1 its text.
            levelOneNode = rootNode.Nodes.Add(CStr(categoryTable.Rows(i)(0)), CStr(categoryTable.Rows(i)(1)))
            ' The filter joins the parent key with the parent key's length plus 4. For example, a
            ' 2-character key puts 6 into the filter, and a 6-character child key puts 10 into the
            ' next level's filter.
            levelOneView.RowFilter = CStr(Localization.ResourceStrings.GetString(28654) & categoryTable.Rows(i)(0) & Localization.ResourceStrings.GetString(28680) & (Len(categoryTable.Rows(i)(0).ToString()) + 4))
            For j As Integer = 0 To levelOneView.Count - 1
                ' DoEvents keeps the form painting during long fills, but it also lets other
                ' events run while the tree is half built.
                Application.DoEvents()
                levelTwoNode = levelOneNode.Nodes.Add(levelOneView(j)(0).ToString(), levelOneView(j)(1).ToString())
                levelTwoView.RowFilter = CStr(Localization.ResourceStrings.GetString(28654) & levelOneView(j)(0) & Localization.ResourceStrings.GetString(28680) & (Len(levelOneView(j)(0).ToString()) + 4))
                For k As Integer = 0 To levelTwoView.Count - 1
                    Application.DoEvents()
                    levelThreeNode = levelTwoNode.Nodes.Add(levelTwoView(k)(0).ToString(), levelTwoView(k)(1).ToString())
                    levelThreeView.RowFilter = CStr(Localization.ResourceStrings.GetString(28654) & levelTwoView(k)(0) & Localization.ResourceStrings.GetString(28680) & (Len(levelTwoView(k)(0).ToString()) + 4))
                    For m As Integer = 0 To levelThreeView.Count - 1
                        Application.DoEvents()
                        levelFourNode = levelThreeNode.Nodes.Add(levelThreeView(m)(0).ToString(), levelThreeView(m)(1).ToString())
                    Next
                Next
            Next
        Next
        ' Node 0 is the root added above. Any exception while expanding is swallowed, so a failure
        ' leaves the tree collapsed.
        Try
            TreeViewComboBox1.TreeNodes(0).Expand()
            TreeViewComboBox1.TreeNodes(0).ExpandAll()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ConfigureGridColumns()
        DataGridView1.Columns.Clear()
        ' The data source is cleared so that the grid accepts the unbound columns added below.
        DataGridView1.DataSource = Nothing
        ' Columns are named "0" to "14" after their position. Only the first two get fixed widths.
        DataGridView1.Columns.Add(CStr(0), Localization.ResourceStrings.GetString(28274))
        DataGridView1.Columns.Add(CStr(1), Localization.ResourceStrings.GetString(28262))
        DataGridView1.Columns.Add(CStr(2), Localization.ResourceStrings.GetString(49298))
        DataGridView1.Columns.Add(CStr(3), Localization.ResourceStrings.GetString(50432))
        DataGridView1.Columns.Add(CStr(4), Localization.ResourceStrings.GetString(28232))
        DataGridView1.Columns.Add(CStr(5), Localization.ResourceStrings.GetString(28224))
        DataGridView1.Columns.Add(CStr(6), Localization.ResourceStrings.GetString(28208))
        DataGridView1.Columns.Add(CStr(7), Localization.ResourceStrings.GetString(28200))
        DataGridView1.Columns.Add(CStr(8), Localization.ResourceStrings.GetString(71238))
        DataGridView1.Columns.Add(CStr(9), Localization.ResourceStrings.GetString(28118))
        DataGridView1.Columns.Add(CStr(10), Localization.ResourceStrings.GetString(49770))
        DataGridView1.Columns.Add(CStr(11), Localization.ResourceStrings.GetString(28216))
        DataGridView1.Columns.Add(CStr(12), Localization.ResourceStrings.GetString(24456))
        DataGridView1.Columns.Add(CStr(13), Localization.ResourceStrings.GetString(71248))
        DataGridView1.Columns.Add(CStr(14), Localization.ResourceStrings.GetString(71258))
        DataGridView1.Columns(0).Width = 80
        DataGridView1.Columns(1).Width = 70
        For i As Integer = 0 To DataGridView1.Columns.Count - 1
            ' Sorting is disabled on every column, so rows keep the order they were added in and
            ' the header numbers match the positions.
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    Private Sub HandleRowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim rowNumber As Integer
        ' The loop stops at Count - 2, so the last row gets no number. With 4 rows, rows 0 to 2
        ' are labelled 1 to 3.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            rowNumber = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub HandleRowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim rowNumber As Integer
        ' The numbering matches HandleRowsAdded, so numbers stay continuous after a deletion.
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            rowNumber = i + 1
            DataGridView1.Rows(i).HeaderCell.Value = rowNumber.ToString()
        Next
    End Sub

    Private Sub ValidateSelection(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' SelectedRows(0) throws when nothing is selected. The empty Catch turns that case
            ' into a no-op.
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub HandleMouseUp(sender As Object, e As MouseEventArgs) Handles MyLineTextBox4.MouseUp
        ' The key is sent only while _cachedFlagOne is clear, meaning outside the span between the
        ' picker's DropDown and CloseUp handled below.
        If Not _cachedFlagOne Then
            ' The picker is focused first so that the keys sent next go to it and not to the text
            ' box.
            DateTimePicker1.Focus()
            My.Computer.Keyboard.SendKeys(Localization.ResourceStrings.GetString(50482))
        End If
    End Sub

    Private Sub HandleMouseEnter(sender As Object, e As EventArgs) Handles DateTimePicker1.DropDown
        _cachedFlagOne = True
    End Sub

    ''' <summary>
    ''' Clearing the flag on CloseUp lets the next click on the date box send keys to the picker
    ''' again.
    ''' </summary>
    Private Sub HandleMouseLeave(sender As Object, e As EventArgs) Handles DateTimePicker1.CloseUp
        _cachedFlagOne = False
    End Sub

    Private Sub UpdateStatusText(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        ' Every picker change, whether typed or picked from the calendar, is written back to the
        ' text box.
        MyLineTextBox4.Text = Format(DateTimePicker1.Value, Localization.ResourceStrings.GetString(50408))
    End Sub

End Class
End Namespace

Namespace TagPrinting2
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the grid and adds the last row, which is never saved as a line and fills the grid
    ''' below the lines.
    ''' </summary>
    Private Sub RefreshGrid()
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add()
        FitLastRow()
    End Sub

    ''' <summary>
    ''' Puts the line above the last row, in the column order that CreateRecord reads.
    ''' </summary>
    Private Sub AddRecordToGrid(ByVal item As Scheduling.TimingState)
        DataGridView1.Rows.Insert(DataGridView1.RowCount - 1, item.Suffix, item.Prefix, item.Header, item.Footer, item.Tag, item.[Alias], item.Message, item.Comment, item.Rate, item.Scale, item.Offset, item.Description, item.Weight, item.Limit, item.Threshold)
        FitLastRow()
    End Sub

    ''' <summary>
    ''' The last row takes the height left under the header and the lines, or 10 when none is
    ''' left, with the header and row heights HandleLoad keeps.
    ''' </summary>
    Private Sub FitLastRow()
        Dim spare As Integer = DataGridView1.Height - _headerHeight - (DataGridView1.RowCount - 1) * _savedColumnIndex - 2
        DataGridView1.Rows(DataGridView1.RowCount - 1).Height = Math.Max(spare, 10)
        DataGridView1.Rows(DataGridView1.RowCount - 1).ReadOnly = True
    End Sub

    Private Sub DeleteMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteMenuItem.Click
        Dim row As Integer = DataGridView1.CurrentCell.RowIndex
        ' The last row stays.
        If row < DataGridView1.RowCount - 1 Then
            DataGridView1.Rows.RemoveAt(row)
            FitLastRow()
        End If
    End Sub

    ''' <summary>
    ''' Reads the lists that OnWorkerCompleted puts into combos 1, 3, 2, 4 and 5, and the size lists
    ''' that LoadItems falls back on, from the data classes TagPrinting3's list worker reads. Each
    ''' flag is its reader's result, so a list that reads no rows leaves its combo as it is.
    ''' </summary>
    Private Sub ListWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        _isPageCached = Persistence.OleDbHelpers.FillStringArray(_lineItems)
        _isLocked = App.Data5.DatabaseHelper.ReadRecords(_pageItems)
        _hasSortKey = App.Data4.OleDbQueries.FillStringArray(_columnItems)
        _hasChanges = App.Data3.OleDbHelper.ReadStringColumn(_gridState)
        _hasSettingsSnapshot = App.Data2.DataAccess12.ReadStringColumn(_itemValues)
        _checkOnLoad = Global.DataAccess.DatabaseReader.TryFillRows(_dataSource)
    End Sub

    ''' <summary>
    ''' The shared helpers that the designer and the code call. They cast with DirectCast, so a
    ''' target or value of the wrong type throws InvalidCastException.
    ''' </summary>
    Friend Shared Sub SetCrystalButton3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).CrystalButton3 = DirectCast(value, Handlers.StyledButton)
    End Sub

    Friend Shared Sub SetCrystalButton1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).CrystalButton1 = DirectCast(value, Handlers.StyledButton)
    End Sub

    Friend Shared Sub SetCrystalButton2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).CrystalButton2 = DirectCast(value, Handlers.StyledButton)
    End Sub

    Friend Shared Sub SetMyPanel2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyPanel2 = DirectCast(value, FormControls.HoverTrackingPanel)
    End Sub

    Friend Shared Sub SetMyTextBox3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyTextBox3 = DirectCast(value, InputControls.CustomTextBox)
    End Sub

    Friend Shared Sub SetCheckBox2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).CheckBox2 = DirectCast(value, System.Windows.Forms.CheckBox)
    End Sub

    Friend Shared Sub SetPngButton7(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).PngButton7 = DirectCast(value, App.Ui4.ImageButton)
    End Sub

    Friend Shared Sub SetPngButton6(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).PngButton6 = DirectCast(value, App.Ui4.ImageButton)
    End Sub

    Friend Shared Sub SetPngButton5(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).PngButton5 = DirectCast(value, App.Ui4.ImageButton)
    End Sub

    Friend Shared Sub SetPngButton4(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).PngButton4 = DirectCast(value, App.Ui4.ImageButton)
    End Sub

    Friend Shared Sub SetPngButton3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).PngButton3 = DirectCast(value, App.Ui4.ImageButton)
    End Sub

    Friend Shared Sub SetPngButton2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).PngButton2 = DirectCast(value, App.Ui4.ImageButton)
    End Sub

    Friend Shared Sub SetCheckBox1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).CheckBox1 = DirectCast(value, System.Windows.Forms.CheckBox)
    End Sub

    Friend Shared Sub SetRadioButton3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).RadioButton3 = DirectCast(value, System.Windows.Forms.RadioButton)
    End Sub

    Friend Shared Sub SetRadioButton2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).RadioButton2 = DirectCast(value, System.Windows.Forms.RadioButton)
    End Sub

    Friend Shared Sub SetRadioButton1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).RadioButton1 = DirectCast(value, System.Windows.Forms.RadioButton)
    End Sub

    Friend Shared Sub SetMyComboBox6(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyComboBox6 = DirectCast(value, SelectionControls.SearchComboBox)
    End Sub

    Friend Shared Sub SetMyComboBox5(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyComboBox5 = DirectCast(value, SelectionControls.SearchComboBox)
    End Sub

    Friend Shared Sub SetMyComboBox4(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyComboBox4 = DirectCast(value, SelectionControls.SearchComboBox)
    End Sub

    Friend Shared Sub SetMyComboBox3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyComboBox3 = DirectCast(value, SelectionControls.SearchComboBox)
    End Sub

    Friend Shared Sub SetMyComboBox2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyComboBox2 = DirectCast(value, SelectionControls.SearchComboBox)
    End Sub

    Friend Shared Sub SetMyComboBox9(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyComboBox9 = DirectCast(value, SelectionControls.SearchComboBox)
    End Sub

    Friend Shared Sub SetTreeViewComboBox1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).TreeViewComboBox1 = DirectCast(value, TreeEditor.TreeEditorPanel)
    End Sub

    Friend Shared Sub SetMyTextBox16(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyTextBox16 = DirectCast(value, InputControls.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel16(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label16 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetMyTextBox15(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyTextBox15 = DirectCast(value, InputControls.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel15(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label15 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetMyTextBox14(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyTextBox14 = DirectCast(value, InputControls.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel14(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label14 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetMyTextBox13(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyTextBox13 = DirectCast(value, InputControls.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel13(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label13 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetLabel11(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label11 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetLabel10(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label10 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetLabel9(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label9 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetLabel8(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label8 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetLabel7(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label7 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetLabel6(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label6 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetMyTextBox4(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyTextBox4 = DirectCast(value, InputControls.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel19(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label19 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetMyTextBox2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyTextBox2 = DirectCast(value, InputControls.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel20(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label20 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetMyTextBox1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyTextBox1 = DirectCast(value, InputControls.CustomTextBox)
    End Sub

    Friend Shared Sub SetLabel21(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label21 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetLabel1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label1 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetMyPanel1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyPanel1 = DirectCast(value, FormControls.HoverTrackingPanel)
    End Sub

    Friend Shared Sub SetPngButton1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).PngButton1 = DirectCast(value, App.Ui4.ImageButton)
    End Sub

    Friend Shared Sub SetMyComboBox1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyComboBox1 = DirectCast(value, SelectionControls.SearchComboBox)
    End Sub

    Friend Shared Sub SetMyLineTextBox4(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyLineTextBox4 = DirectCast(value, TextControls.UnderlinedTextBox)
    End Sub

    Friend Shared Sub SetDateTimePicker1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).DateTimePicker1 = DirectCast(value, System.Windows.Forms.DateTimePicker)
    End Sub

    Friend Shared Sub SetLabel5(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label5 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetLabel4(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label4 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetMyLineTextBox3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyLineTextBox3 = DirectCast(value, TextControls.UnderlinedTextBox)
    End Sub

    Friend Shared Sub SetLabel3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Label3 = DirectCast(value, System.Windows.Forms.Label)
    End Sub

    Friend Shared Sub SetMyLineTextBox2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyLineTextBox2 = DirectCast(value, TextControls.UnderlinedTextBox)
    End Sub

    Friend Shared Sub SetToolStripButton4(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripButton4 = DirectCast(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetToolStripSeparator3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripSeparator3 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetToolStripButton3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripButton3 = DirectCast(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetToolStripSeparator2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripSeparator2 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetToolStripButton2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripButton2 = DirectCast(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetToolStripSeparator1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripSeparator1 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetToolStripButton1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripButton1 = DirectCast(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetToolStripSeparator4(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripSeparator4 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetToolStrip1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStrip1 = DirectCast(value, System.Windows.Forms.ToolStrip)
    End Sub

    Friend Shared Sub SetToolStripButton5(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripButton5 = DirectCast(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetToolStripSeparator5(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripSeparator5 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
    End Sub

    Friend Shared Sub SetToolStripButton6(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolStripButton6 = DirectCast(value, System.Windows.Forms.ToolStripButton)
    End Sub

    Friend Shared Sub SetSplitter2(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Splitter2 = DirectCast(value, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub SetSplitter1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).Splitter1 = DirectCast(value, System.Windows.Forms.Splitter)
    End Sub

    Friend Shared Sub SetMyPanel3(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).MyPanel3 = DirectCast(value, FormControls.HoverTrackingPanel)
    End Sub

    Friend Shared Sub SetDataGridView1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).DataGridView1 = DirectCast(value, System.Windows.Forms.DataGridView)
    End Sub

    Friend Shared Sub SetContextMenuStrip1(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ContextMenuStrip1 = DirectCast(value, System.Windows.Forms.ContextMenuStrip)
    End Sub

    Friend Shared Sub SetDeleteMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).DeleteMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    Friend Shared Sub SetPrintTagMenuItem(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).PrintTagMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
    End Sub

    Friend Shared Sub AttachPrintWorker(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).BackgroundWorker1 = DirectCast(value, System.ComponentModel.BackgroundWorker)
    End Sub

    Friend Shared Sub AttachToolTip(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).ToolTip1 = DirectCast(value, System.Windows.Forms.ToolTip)
    End Sub

    Friend Shared Sub AttachStatusWorker(ByVal target As Object, ByVal value As Object)
        DirectCast(target, MainForm).BackgroundWorker2 = DirectCast(value, System.ComponentModel.BackgroundWorker)
    End Sub

    Friend Shared Function GetCrystalButton3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).CrystalButton3
    End Function

    Friend Shared Function GetCrystalButton1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).CrystalButton1
    End Function

    Friend Shared Function GetCrystalButton2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).CrystalButton2
    End Function

    Friend Shared Function GetMyPanel2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyPanel2
    End Function

    Friend Shared Function GetMyTextBox3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyTextBox3
    End Function

    Friend Shared Function GetCheckBox2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).CheckBox2
    End Function

    Friend Shared Function GetPngButton7(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).PngButton7
    End Function

    Friend Shared Function GetPngButton6(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).PngButton6
    End Function

    Friend Shared Function GetPngButton5(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).PngButton5
    End Function

    Friend Shared Function GetPngButton4(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).PngButton4
    End Function

    Friend Shared Function GetPngButton3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).PngButton3
    End Function

    Friend Shared Function GetPngButton2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).PngButton2
    End Function

    Friend Shared Function GetCheckBox1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).CheckBox1
    End Function

    Friend Shared Function GetRadioButton3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).RadioButton3
    End Function

    Friend Shared Function GetRadioButton2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).RadioButton2
    End Function

    Friend Shared Function GetRadioButton1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).RadioButton1
    End Function

    Friend Shared Function GetMyComboBox6(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyComboBox6
    End Function

    Friend Shared Function GetMyComboBox5(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyComboBox5
    End Function

    Friend Shared Function GetMyComboBox4(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyComboBox4
    End Function

    Friend Shared Function GetMyComboBox3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyComboBox3
    End Function

    Friend Shared Function GetMyComboBox2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyComboBox2
    End Function

    Friend Shared Function GetMyComboBox9(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyComboBox9
    End Function

    Friend Shared Function GetTreeViewComboBox1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).TreeViewComboBox1
    End Function

    Friend Shared Function GetMyTextBox16(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyTextBox16
    End Function

    Friend Shared Function GetLabel16(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label16
    End Function

    Friend Shared Function GetMyTextBox15(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyTextBox15
    End Function

    Friend Shared Function GetLabel15(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label15
    End Function

    Friend Shared Function GetMyTextBox14(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyTextBox14
    End Function

    Friend Shared Function GetLabel14(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label14
    End Function

    Friend Shared Function GetMyTextBox13(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyTextBox13
    End Function

    Friend Shared Function GetLabel13(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label13
    End Function

    Friend Shared Function GetLabel11(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label11
    End Function

    Friend Shared Function GetLabel10(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label10
    End Function

    Friend Shared Function GetLabel9(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label9
    End Function

    Friend Shared Function GetLabel8(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label8
    End Function

    Friend Shared Function GetLabel7(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label7
    End Function

    Friend Shared Function GetLabel6(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label6
    End Function

    Friend Shared Function GetMyTextBox4(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyTextBox4
    End Function

    Friend Shared Function GetLabel19(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label19
    End Function

    Friend Shared Function GetMyTextBox2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyTextBox2
    End Function

    Friend Shared Function GetLabel20(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label20
    End Function

    Friend Shared Function GetMyTextBox1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyTextBox1
    End Function

    Friend Shared Function GetLabel21(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label21
    End Function

    Friend Shared Function GetLabel1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label1
    End Function

    Friend Shared Function GetMyPanel1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyPanel1
    End Function

    Friend Shared Function GetPngButton1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).PngButton1
    End Function

    Friend Shared Function GetMyComboBox1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyComboBox1
    End Function

    Friend Shared Function GetMyLineTextBox4(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyLineTextBox4
    End Function

    Friend Shared Function GetDateTimePicker1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).DateTimePicker1
    End Function

    Friend Shared Function GetLabel5(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label5
    End Function

    Friend Shared Function GetLabel4(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label4
    End Function

    Friend Shared Function GetMyLineTextBox3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyLineTextBox3
    End Function

    Friend Shared Function GetLabel3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Label3
    End Function

    Friend Shared Function GetMyLineTextBox2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyLineTextBox2
    End Function

    Friend Shared Function GetToolStripButton4(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripButton4
    End Function

    Friend Shared Function GetToolStripSeparator3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripSeparator3
    End Function

    Friend Shared Function GetToolStripButton3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripButton3
    End Function

    Friend Shared Function GetToolStripSeparator2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripSeparator2
    End Function

    Friend Shared Function GetToolStripButton2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripButton2
    End Function

    Friend Shared Function GetToolStripSeparator1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripSeparator1
    End Function

    Friend Shared Function GetToolStripButton1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripButton1
    End Function

    Friend Shared Function GetToolStripSeparator4(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripSeparator4
    End Function

    Friend Shared Function GetToolStrip1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStrip1
    End Function

    Friend Shared Function GetToolStripButton5(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripButton5
    End Function

    Friend Shared Function GetToolStripSeparator5(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripSeparator5
    End Function

    Friend Shared Function GetToolStripButton6(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolStripButton6
    End Function

    Friend Shared Function GetSplitter2(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Splitter2
    End Function

    Friend Shared Function GetSplitter1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).Splitter1
    End Function

    Friend Shared Function GetMyPanel3(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).MyPanel3
    End Function

    Friend Shared Function GetDataGridView1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).DataGridView1
    End Function

    Friend Shared Function GetContextMenuStrip1(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ContextMenuStrip1
    End Function

    Friend Shared Function GetDeleteMenuItem(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).DeleteMenuItem
    End Function

    Friend Shared Function GetPrintTagMenuItem(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).PrintTagMenuItem
    End Function

    Friend Shared Function GetToolTipComponent(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).ToolTip1
    End Function

    Friend Shared Function GetHiddenRecordValue(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).BackgroundWorker1
    End Function

    Friend Shared Function InvokeFormHook(ByVal target As Object) As Object
        Return DirectCast(target, MainForm).BackgroundWorker2
    End Function

    Friend Shared Sub SuspendControlLayout(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.Control).SuspendLayout()
    End Sub

    Friend Shared Sub SuspendContentLayout(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.Control).SuspendLayout()
    End Sub

    Friend Shared Sub ResumeControlLayout(ByVal target As Object, ByVal performLayout As Boolean)
        DirectCast(target, System.Windows.Forms.Control).ResumeLayout(performLayout)
    End Sub

    Friend Shared Sub ResumeControlLayoutAlt(ByVal target As Object, ByVal performLayout As Boolean)
        DirectCast(target, System.Windows.Forms.Control).ResumeLayout(performLayout)
    End Sub

    Friend Shared Sub PerformControlLayout(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.Control).PerformLayout()
    End Sub

    Friend Shared Sub PerformControlLayoutAlt(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.Control).PerformLayout()
    End Sub

    Friend Shared Sub BeginInitComponent(ByVal target As Object)
        DirectCast(target, System.ComponentModel.ISupportInitialize).BeginInit()
    End Sub

    Friend Shared Sub EndComponentInit(ByVal target As Object)
        DirectCast(target, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Friend Shared Function GetControls(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.Control).Controls
    End Function

    Friend Shared Function GetControlControls(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.Control).Controls
    End Function

    Friend Shared Sub AddControl(ByVal target As Object, ByVal value As Object)
        DirectCast(target, System.Windows.Forms.Control.ControlCollection).Add(DirectCast(value, System.Windows.Forms.Control))
    End Sub

    Friend Shared Function GetToolStripItems(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.ToolStrip).Items
    End Function

    Friend Shared Sub AddToolStripItemRange(ByVal target As Object, ByVal items As System.Windows.Forms.ToolStripItem())
        DirectCast(target, System.Windows.Forms.ToolStripItemCollection).AddRange(items)
    End Sub

    Friend Shared Sub SetToolTipText(ByVal toolTip As Object, ByVal control As Object, ByVal text As String)
        DirectCast(toolTip, System.Windows.Forms.ToolTip).SetToolTip(DirectCast(control, System.Windows.Forms.Control), text)
    End Sub

    Friend Shared Sub SetControlLocation(ByVal target As Object, ByVal value As System.Drawing.Point)
        DirectCast(target, System.Windows.Forms.Control).Location = value
    End Sub

    Friend Shared Sub SetControlSize(ByVal target As Object, ByVal value As System.Drawing.Size)
        DirectCast(target, System.Windows.Forms.Control).Size = value
    End Sub

    Friend Shared Sub SetControlName(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.Control).Name = value
    End Sub

    Friend Shared Sub SetControlName2(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.Control).Name = value
    End Sub

    Friend Shared Sub SetControlTabIndex(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, System.Windows.Forms.Control).TabIndex = value
    End Sub

    Friend Shared Sub SetControlFont(ByVal target As Object, ByVal value As System.Drawing.Font)
        DirectCast(target, System.Windows.Forms.Control).Font = value
    End Sub

    Friend Shared Sub SetControlDock(ByVal target As Object, ByVal value As System.Windows.Forms.DockStyle)
        DirectCast(target, System.Windows.Forms.Control).Dock = value
    End Sub

    Friend Shared Sub SetControlAnchor(ByVal target As Object, ByVal value As System.Windows.Forms.AnchorStyles)
        DirectCast(target, System.Windows.Forms.Control).Anchor = value
    End Sub

    Friend Shared Sub SetControlMargin(ByVal target As Object, ByVal value As System.Windows.Forms.Padding)
        DirectCast(target, System.Windows.Forms.Control).Margin = value
    End Sub

    Friend Shared Sub SetControlCursor(ByVal target As Object, ByVal value As System.Windows.Forms.Cursor)
        DirectCast(target, System.Windows.Forms.Control).Cursor = value
    End Sub

    Friend Shared Sub SetControlEnabled(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.Control).Enabled = value
    End Sub

    Friend Shared Sub SetControlEnabled2(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.Control).Enabled = value
    End Sub

    Friend Shared Sub SetControlText(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.Control).Text = value
    End Sub

    Friend Shared Sub SetControlForeColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.Control).ForeColor = value
    End Sub

    Friend Shared Sub SetBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.Control).BackColor = value
    End Sub

    Friend Shared Sub SetControlBackgroundImage(ByVal target As Object, ByVal value As System.Drawing.Image)
        DirectCast(target, System.Windows.Forms.Control).BackgroundImage = value
    End Sub

    Friend Shared Sub SetControlContextMenuStrip(ByVal target As Object, ByVal value As System.Windows.Forms.ContextMenuStrip)
        DirectCast(target, System.Windows.Forms.Control).ContextMenuStrip = value
    End Sub

    Friend Shared Sub SetLabelAutoSize(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.Control).AutoSize = value
    End Sub

    Friend Shared Sub SetLabelText(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.Control).Text = value
    End Sub

    Friend Shared Sub SetButtonAutoSize(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.Control).AutoSize = value
    End Sub

    Friend Shared Sub SetButtonText(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.Control).Text = value
    End Sub

    Friend Shared Sub SetRadioButtonTabStop(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.Control).TabStop = value
    End Sub

    Friend Shared Sub SetSplitterDock(ByVal target As Object, ByVal value As System.Windows.Forms.DockStyle)
        DirectCast(target, System.Windows.Forms.Control).Dock = value
    End Sub

    Friend Shared Sub SetSplitterTabStop(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.Control).TabStop = value
    End Sub

    Friend Shared Sub SetButtonVisualStyle(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.ButtonBase).UseVisualStyleBackColor = value
    End Sub

    Friend Shared Sub SetCheckBoxChecked(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.CheckBox).Checked = value
    End Sub

    Friend Shared Sub SetCheckBoxState(ByVal target As Object, ByVal value As System.Windows.Forms.CheckState)
        DirectCast(target, System.Windows.Forms.CheckBox).CheckState = value
    End Sub

    Friend Shared Sub SetRadioButtonChecked(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.RadioButton).Checked = value
    End Sub

    Friend Shared Sub SetDateTimePickerFormat(ByVal target As Object, ByVal value As System.Windows.Forms.DateTimePickerFormat)
        DirectCast(target, System.Windows.Forms.DateTimePicker).Format = value
    End Sub

    Friend Shared Sub SetFormBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.Form).BackColor = value
    End Sub

    Friend Shared Sub SetFormClientSize(ByVal target As Object, ByVal value As System.Drawing.Size)
        DirectCast(target, System.Windows.Forms.Form).ClientSize = value
    End Sub

    Friend Shared Sub SetFormText(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.Form).Text = value
    End Sub

    Friend Shared Sub SetFormKeyPreview(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.Form).KeyPreview = value
    End Sub

    Friend Shared Sub SetContainerAutoScaleDimensions(ByVal target As Object, ByVal value As System.Drawing.SizeF)
        DirectCast(target, System.Windows.Forms.ContainerControl).AutoScaleDimensions = value
    End Sub

    Friend Shared Sub SetContainerAutoScaleMode(ByVal target As Object, ByVal value As System.Windows.Forms.AutoScaleMode)
        DirectCast(target, System.Windows.Forms.ContainerControl).AutoScaleMode = value
    End Sub

    Friend Shared Sub SetTextBoxText(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.Control).Text = value
    End Sub

    Friend Shared Sub SetTextBoxMaxLength(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, System.Windows.Forms.TextBoxBase).MaxLength = value
    End Sub

    Friend Shared Sub SetTextBoxReadOnly(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.TextBoxBase).ReadOnly = value
    End Sub

    Friend Shared Sub SetTextBoxBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.Control).BackColor = value
    End Sub

    Friend Shared Sub SetTextBoxBorderStyle(ByVal target As Object, ByVal value As System.Windows.Forms.BorderStyle)
        DirectCast(target, System.Windows.Forms.TextBoxBase).BorderStyle = value
    End Sub

    Friend Shared Sub SetTextBoxForeColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.Control).ForeColor = value
    End Sub

    Friend Shared Sub SetListFormattingEnabled(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.ListControl).FormattingEnabled = value
    End Sub

    Friend Shared Sub SetComboItemHeight(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, System.Windows.Forms.ComboBox).ItemHeight = value
    End Sub

    Friend Shared Sub SetComboMaxDropDownItems(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, System.Windows.Forms.ComboBox).MaxDropDownItems = value
    End Sub

    Friend Shared Sub SetComboDropDownHeight(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, System.Windows.Forms.ComboBox).DropDownHeight = value
    End Sub

    Friend Shared Sub SetComboIntegralHeight(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.ComboBox).IntegralHeight = value
    End Sub

    Friend Shared Sub SetComboAutoCompleteMode(ByVal target As Object, ByVal value As System.Windows.Forms.AutoCompleteMode)
        DirectCast(target, System.Windows.Forms.ComboBox).AutoCompleteMode = value
    End Sub

    Friend Shared Sub SetComboAutoCompleteSource(ByVal target As Object, ByVal value As System.Windows.Forms.AutoCompleteSource)
        DirectCast(target, System.Windows.Forms.ComboBox).AutoCompleteSource = value
    End Sub

    Friend Shared Sub SetComboText(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.Control).Text = value
    End Sub

    Friend Shared Sub SetToolStripItemImage(ByVal target As Object, ByVal value As System.Drawing.Image)
        DirectCast(target, System.Windows.Forms.ToolStripItem).Image = value
    End Sub

    Friend Shared Sub SetToolStripItemName(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.ToolStripItem).Name = value
    End Sub

    Friend Shared Sub SetToolStripItemSize(ByVal target As Object, ByVal value As System.Drawing.Size)
        DirectCast(target, System.Windows.Forms.ToolStripItem).Size = value
    End Sub

    Friend Shared Sub SetToolStripItemText(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.ToolStripItem).Text = value
    End Sub

    Friend Shared Sub SetToolStripItemTextImageRelation(ByVal target As Object, ByVal value As System.Windows.Forms.TextImageRelation)
        DirectCast(target, System.Windows.Forms.ToolStripItem).TextImageRelation = value
    End Sub

    Friend Shared Sub SetToolStripItemToolTip(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Windows.Forms.ToolStripItem).ToolTipText = value
    End Sub

    Friend Shared Sub SetToolStripBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.ToolStrip).BackColor = value
    End Sub

    Friend Shared Sub SetToolStripGripStyle(ByVal target As Object, ByVal value As System.Windows.Forms.ToolStripGripStyle)
        DirectCast(target, System.Windows.Forms.ToolStrip).GripStyle = value
    End Sub

    Friend Shared Sub ApplyButtonColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, Handlers.StyledButton).BaseColor = value
    End Sub

    Friend Shared Sub SetPkText(ByVal target As Object, ByVal value As String)
        DirectCast(target, Handlers.StyledButton).ButtonText = value
    End Sub

    Friend Shared Sub SetPkIndex(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, Handlers.StyledButton).CoverAlpha = value
    End Sub

    Friend Shared Sub SetPkCount(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, Handlers.StyledButton).DownAlpha = value
    End Sub

    Friend Shared Sub SetPkWidth(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, Handlers.StyledButton).EnterAlpha = value
    End Sub

    Friend Shared Sub SetPkColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, Handlers.StyledButton).FocusTextColor = value
    End Sub

    Friend Shared Sub SetPuImageOne(ByVal target As Object, ByVal value As System.Drawing.Image)
        DirectCast(target, App.Ui4.ImageButton).DownImage = value
    End Sub

    Friend Shared Sub SetPuTextValue(ByVal target As Object, ByVal value As String)
        DirectCast(target, App.Ui4.ImageButton).Caption = value
    End Sub

    Friend Shared Sub SetPuImageTwo(ByVal target As Object, ByVal value As System.Drawing.Image)
        DirectCast(target, App.Ui4.ImageButton).EnterImage = value
    End Sub

    Friend Shared Sub SetPuIndex(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, App.Ui4.ImageButton).Opacity = value
    End Sub

    Friend Shared Sub SetPuColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, App.Ui4.ImageButton).TintColor = value
    End Sub

    Friend Shared Sub SetPuImageThree(ByVal target As Object, ByVal value As System.Drawing.Image)
        DirectCast(target, App.Ui4.ImageButton).LeaveImage = value
    End Sub

    Friend Shared Sub SetPsStringValue(ByVal target As Object, ByVal value As String)
        DirectCast(target, InputControls.CustomTextBox).HintText = value
    End Sub

    Friend Shared Sub SetPsFlagOne(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, InputControls.CustomTextBox).ShowHint = value
    End Sub

    Friend Shared Sub SetPsFlagThree(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, InputControls.CustomTextBox).ShowContextMenu = value
    End Sub

    Friend Shared Sub SetPsMode(ByVal target As Object, ByVal value As InputControls.CustomTextBox.TextDataType)
        DirectCast(target, InputControls.CustomTextBox).DataType = value
    End Sub

    Friend Shared Sub SetPnTextValue(ByVal target As Object, ByVal value As String)
        DirectCast(target, SelectionControls.SearchComboBox).PlaceholderText = value
    End Sub

    Friend Shared Sub SetPnFlagOne(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, SelectionControls.SearchComboBox).ShowContextMenu = value
    End Sub

    Friend Shared Sub SetPnFlagTwo(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, SelectionControls.SearchComboBox).ShowQueryList = value
    End Sub

    Friend Shared Sub SetTreeViewFlag(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, TreeEditor.TreeEditorPanel).IsLocked = value
    End Sub

    Friend Shared Sub SetTreeViewImageList(ByVal target As Object, ByVal value As System.Windows.Forms.ImageList)
        DirectCast(target, TreeEditor.TreeEditorPanel).ImageList = value
    End Sub

    Friend Shared Sub SetTreeViewNode(ByVal target As Object, ByVal value As System.Windows.Forms.TreeNode)
        DirectCast(target, TreeEditor.TreeEditorPanel).SelectedNode = value
    End Sub

    Friend Shared Sub SetGridAllowUserToAddRows(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.DataGridView).AllowUserToAddRows = value
    End Sub

    Friend Shared Sub SetGridAllowUserToDeleteRows(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.DataGridView).AllowUserToDeleteRows = value
    End Sub

    Friend Shared Sub SetGridAllowUserToResizeRows(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.DataGridView).AllowUserToResizeRows = value
    End Sub

    Friend Shared Sub SetGridAlternatingRowsDefaultCellStyle(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewCellStyle)
        DirectCast(target, System.Windows.Forms.DataGridView).AlternatingRowsDefaultCellStyle = value
    End Sub

    Friend Shared Sub SetGridAutoSizeColumnsMode(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewAutoSizeColumnsMode)
        DirectCast(target, System.Windows.Forms.DataGridView).AutoSizeColumnsMode = value
    End Sub

    Friend Shared Sub SetGridBackgroundColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.DataGridView).BackgroundColor = value
    End Sub

    Friend Shared Sub SetGridBorderStyle(ByVal target As Object, ByVal value As System.Windows.Forms.BorderStyle)
        DirectCast(target, System.Windows.Forms.DataGridView).BorderStyle = value
    End Sub

    Friend Shared Sub SetGridCellBorderStyle(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewCellBorderStyle)
        DirectCast(target, System.Windows.Forms.DataGridView).CellBorderStyle = value
    End Sub

    Friend Shared Sub SetGridClipboardCopyMode(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewClipboardCopyMode)
        DirectCast(target, System.Windows.Forms.DataGridView).ClipboardCopyMode = value
    End Sub

    Friend Shared Sub SetGridColumnHeadersBorderStyle(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewHeaderBorderStyle)
        DirectCast(target, System.Windows.Forms.DataGridView).ColumnHeadersBorderStyle = value
    End Sub

    Friend Shared Sub SetGridColumnHeadersDefaultCellStyle(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewCellStyle)
        DirectCast(target, System.Windows.Forms.DataGridView).ColumnHeadersDefaultCellStyle = value
    End Sub

    Friend Shared Sub SetGridColumnHeadersHeight(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, System.Windows.Forms.DataGridView).ColumnHeadersHeight = value
    End Sub

    Friend Shared Sub SetGridColumnHeadersHeightSizeMode(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        DirectCast(target, System.Windows.Forms.DataGridView).ColumnHeadersHeightSizeMode = value
    End Sub

    Friend Shared Sub SetGridDefaultCellStyle(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewCellStyle)
        DirectCast(target, System.Windows.Forms.DataGridView).DefaultCellStyle = value
    End Sub

    Friend Shared Sub SetGridEnableHeadersVisualStyles(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.DataGridView).EnableHeadersVisualStyles = value
    End Sub

    Friend Shared Sub SetGridColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.DataGridView).GridColor = value
    End Sub

    Friend Shared Sub SetGridMultiSelect(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.DataGridView).MultiSelect = value
    End Sub

    Friend Shared Sub SetGridReadOnly(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.DataGridView).ReadOnly = value
    End Sub

    Friend Shared Sub SetGridRowHeadersBorderStyle(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewHeaderBorderStyle)
        DirectCast(target, System.Windows.Forms.DataGridView).RowHeadersBorderStyle = value
    End Sub

    Friend Shared Sub SetGridRowHeadersDefaultCellStyle(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewCellStyle)
        DirectCast(target, System.Windows.Forms.DataGridView).RowHeadersDefaultCellStyle = value
    End Sub

    Friend Shared Sub SetGridRowHeadersWidth(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, System.Windows.Forms.DataGridView).RowHeadersWidth = value
    End Sub

    Friend Shared Sub SetGridRowHeadersWidthSizeMode(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode)
        DirectCast(target, System.Windows.Forms.DataGridView).RowHeadersWidthSizeMode = value
    End Sub

    Friend Shared Sub SetGridSelectionMode(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewSelectionMode)
        DirectCast(target, System.Windows.Forms.DataGridView).SelectionMode = value
    End Sub

    Friend Shared Sub SetGridDataSource(ByVal target As Object, ByVal value As Object)
        DirectCast(target, System.Windows.Forms.DataGridView).DataSource = value
    End Sub

    Friend Shared Sub SetCellStyleAlignment(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewContentAlignment)
        DirectCast(target, System.Windows.Forms.DataGridViewCellStyle).Alignment = value
    End Sub

    Friend Shared Sub SetCellStyleBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.DataGridViewCellStyle).BackColor = value
    End Sub

    Friend Shared Sub SetCellStyleFont(ByVal target As Object, ByVal value As System.Drawing.Font)
        DirectCast(target, System.Windows.Forms.DataGridViewCellStyle).Font = value
    End Sub

    Friend Shared Sub SetCellStyleForeColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.DataGridViewCellStyle).ForeColor = value
    End Sub

    Friend Shared Sub SetCellStyleSelectionBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.DataGridViewCellStyle).SelectionBackColor = value
    End Sub

    Friend Shared Sub SetCellStyleSelectionForeColor(ByVal target As Object, ByVal value As System.Drawing.Color)
        DirectCast(target, System.Windows.Forms.DataGridViewCellStyle).SelectionForeColor = value
    End Sub

    Friend Shared Sub SetCellStyleWrapMode(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewTriState)
        DirectCast(target, System.Windows.Forms.DataGridViewCellStyle).WrapMode = value
    End Sub

    Friend Shared Sub SetRowHeight(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, System.Windows.Forms.DataGridViewRow).Height = value
    End Sub

    Friend Shared Sub SetColumnWidth(ByVal target As Object, ByVal value As Integer)
        DirectCast(target, System.Windows.Forms.DataGridViewColumn).Width = value
    End Sub

    Friend Shared Sub SetColumnSortMode(ByVal target As Object, ByVal value As System.Windows.Forms.DataGridViewColumnSortMode)
        DirectCast(target, System.Windows.Forms.DataGridViewColumn).SortMode = value
    End Sub

    Friend Shared Sub SetCellValue(ByVal target As Object, ByVal value As Object)
        DirectCast(target, System.Windows.Forms.DataGridViewCell).Value = value
    End Sub

    Friend Shared Function GetTransparentColor() As System.Drawing.Color
        Return System.Drawing.Color.Transparent
    End Function

    Friend Shared Function GetAccentColor() As System.Drawing.Color
        Return System.Drawing.Color.MediumAquamarine
    End Function

    Friend Shared Function GetBlackColor() As System.Drawing.Color
        Return System.Drawing.Color.Black
    End Function

    Friend Shared Function GetWhiteColor() As System.Drawing.Color
        Return System.Drawing.Color.White
    End Function

    Friend Shared Function GetSilverColor() As System.Drawing.Color
        Return System.Drawing.Color.Silver
    End Function

    Friend Shared Function GetRedColor() As System.Drawing.Color
        Return System.Drawing.Color.Red
    End Function

    Friend Shared Function GetDefaultWindowTextColor() As System.Drawing.Color
        Return System.Drawing.SystemColors.WindowText
    End Function

    Friend Shared Function GetDefaultHighlightColor() As System.Drawing.Color
        Return System.Drawing.SystemColors.Highlight
    End Function

    Friend Shared Function GetDefaultHighlightTextColor() As System.Drawing.Color
        Return System.Drawing.SystemColors.HighlightText
    End Function

    Friend Shared Function GetDefaultWindowColor() As System.Drawing.Color
        Return System.Drawing.SystemColors.Window
    End Function

    Friend Shared Function GetDefaultControlTextColor() As System.Drawing.Color
        Return System.Drawing.SystemColors.ControlText
    End Function

    Friend Shared Function MakeColorFromArgb(ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer) As System.Drawing.Color
        Return System.Drawing.Color.FromArgb(red, green, blue)
    End Function

    Friend Shared Function GetHandCursor() As System.Windows.Forms.Cursor
        Return System.Windows.Forms.Cursors.Hand
    End Function

    Friend Shared Function GetResourceOne() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage015()
    End Function

    Friend Shared Function GetResourceTwo() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage017()
    End Function

    Friend Shared Function GetResourceThree() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage016()
    End Function

    Friend Shared Function GetResourceFour() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage001()
    End Function

    Friend Shared Function GetResourceFive() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage010()
    End Function

    Friend Shared Function GetResourceSix() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage004()
    End Function

    Friend Shared Function GetResourceSeven() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage013()
    End Function

    Friend Shared Function LoadAclData() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage009()
    End Function

    Friend Shared Function LoadAcoData() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage012()
    End Function

    Friend Shared Function LoadAcjData() As System.Drawing.Image
        Return AppResources.ImageResources.GetImage007()
    End Function

    Friend Shared Function GetTextBoxText(ByVal target As Object) As String
        Return DirectCast(target, System.Windows.Forms.Control).Text
    End Function

    Friend Shared Function GetComboText(ByVal target As Object) As String
        Return DirectCast(target, System.Windows.Forms.Control).Text
    End Function

    Friend Shared Function GetPageStateUsn(ByVal target As Object) As String
        Return DirectCast(target, InputControls.CustomTextBox).ReadText()
    End Function

    Friend Shared Function IsCheckBoxChecked(ByVal target As Object) As Boolean
        Return DirectCast(target, System.Windows.Forms.CheckBox).Checked
    End Function

    Friend Shared Function IsRadioChecked(ByVal target As Object) As Boolean
        Return DirectCast(target, System.Windows.Forms.RadioButton).Checked
    End Function

    Friend Shared Function GetDateTimePickerValue(ByVal target As Object) As Date
        Return DirectCast(target, System.Windows.Forms.DateTimePicker).Value
    End Function

    Friend Shared Sub SetPickerValue(ByVal target As Object, ByVal value As Date)
        DirectCast(target, System.Windows.Forms.DateTimePicker).Value = value
    End Sub

    Friend Shared Sub FocusControl(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.Control).Focus()
    End Sub

    Friend Shared Function FocusControlBool(ByVal target As Object) As Boolean
        Return DirectCast(target, System.Windows.Forms.Control).Focus()
    End Function

    Friend Shared Function ShowFormDialog(ByVal target As Object) As System.Windows.Forms.DialogResult
        Return DirectCast(target, System.Windows.Forms.Form).ShowDialog()
    End Function

    Friend Shared Function GetKeyChar(ByVal target As Object) As Char
        Return DirectCast(target, System.Windows.Forms.KeyPressEventArgs).KeyChar
    End Function

    Friend Shared Sub SetKeyHandled(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.Windows.Forms.KeyPressEventArgs).Handled = value
    End Sub

    Friend Shared Function CompareTexts(ByVal left As String, ByVal right As String, ByVal textCompare As Boolean) As Integer
        Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(left, right, textCompare)
    End Function

    Friend Shared Function TrimText(ByVal value As String) As String
        Return Trim(value)
    End Function

    Friend Shared Function ConvertToStringValue(ByVal value As Object) As String
        Return CStr(value)
    End Function

    Friend Shared Function ToDoubleValue(ByVal value As Object) As Double
        Return CDbl(value)
    End Function

    Friend Shared Function ToDateValue(ByVal value As Object) As Date
        Return CDate(value)
    End Function

    Friend Shared Function ParseNumber(ByVal value As String) As Double
        Return Val(value)
    End Function

    Friend Shared Function NumberToText(ByVal value As Double) As String
        Return value.ToString()
    End Function

    Friend Shared Function IntToText(ByVal value As Integer) As String
        Return value.ToString()
    End Function

    Friend Shared Function RoundNumber(ByVal value As Double) As Double
        Return Math.Round(value)
    End Function

    Friend Shared Function ParseDate(ByVal value As String) As Date
        Return CDate(value)
    End Function

    Friend Shared Function FormatValue(ByVal value As Object, ByVal style As String) As String
        Return Format(value, style)
    End Function

    Friend Shared Function GetNow() As Date
        Return Now
    End Function

    Friend Shared Function GetStringLength(ByVal value As String) As Integer
        Return Len(value)
    End Function

    Friend Shared Function ConcatenateValues(ByVal left As Object, ByVal right As Object) As Object
        Return Microsoft.VisualBasic.CompilerServices.Operators.ConcatenateObject(left, right)
    End Function

    Friend Shared Function ConcatTwo(ByVal first As String, ByVal second As String) As String
        Return first & second
    End Function

    Friend Shared Function ConcatThree(ByVal first As String, ByVal second As String, ByVal third As String) As String
        Return first & second & third
    End Function

    Friend Shared Function ConcatFour(ByVal first As String, ByVal second As String, ByVal third As String, ByVal fourth As String) As String
        Return first & second & third & fourth
    End Function

    Friend Shared Function ConcatArray(ByVal values As String()) As String
        Return String.Concat(values)
    End Function

    Friend Shared Function GetGridRows(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridView).Rows
    End Function

    Friend Shared Function GetGridColumns(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridView).Columns
    End Function

    Friend Shared Function GetGridRowCount(ByVal target As Object) As Integer
        Return DirectCast(target, System.Windows.Forms.DataGridView).RowCount
    End Function

    Friend Shared Function GetGridColumnHeadersHeight(ByVal target As Object) As Integer
        Return DirectCast(target, System.Windows.Forms.DataGridView).ColumnHeadersHeight
    End Function

    Friend Shared Function GetGridRowTemplate(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridView).RowTemplate
    End Function

    Friend Shared Function GetSelectedRows(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridView).SelectedRows
    End Function

    Friend Shared Sub ClearGridSelection(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.DataGridView).ClearSelection()
    End Sub

    Friend Shared Function GetGridRowAt(ByVal target As Object, ByVal index As Integer) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridViewRowCollection)(index)
    End Function

    Friend Shared Function GetSelectedRowAt(ByVal target As Object, ByVal index As Integer) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridViewSelectedRowCollection)(index)
    End Function

    Friend Shared Function GetRowCollectionCount(ByVal target As Object) As Integer
        Return DirectCast(target, System.Windows.Forms.DataGridViewRowCollection).Count
    End Function

    Friend Shared Function GetRowCells(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridViewRow).Cells
    End Function

    Friend Shared Function GetRowHeaderCell(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridViewRow).HeaderCell
    End Function

    Friend Shared Function GetRowHeight(ByVal target As Object) As Integer
        Return DirectCast(target, System.Windows.Forms.DataGridViewRow).Height
    End Function

    Friend Shared Function GetBandIndex(ByVal target As Object) As Integer
        Return DirectCast(target, System.Windows.Forms.DataGridViewBand).Index
    End Function

    Friend Shared Function GetCellAt(ByVal target As Object, ByVal index As Integer) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridViewCellCollection)(index)
    End Function

    Friend Shared Function GetCellValue(ByVal target As Object) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridViewCell).Value
    End Function

    Friend Shared Sub ClearGridColumns(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.DataGridViewColumnCollection).Clear()
    End Sub

    Friend Shared Sub AddGridColumn(ByVal target As Object, ByVal name As String, ByVal headerText As String)
        DirectCast(target, System.Windows.Forms.DataGridViewColumnCollection).Add(name, headerText)
    End Sub

    Friend Shared Function GetGridColumnAt(ByVal target As Object, ByVal index As Integer) As Object
        Return DirectCast(target, System.Windows.Forms.DataGridViewColumnCollection)(index)
    End Function

    Friend Shared Function GetBaseCollectionCount(ByVal target As Object) As Integer
        Return DirectCast(target, System.Windows.Forms.BaseCollection).Count
    End Function

    Friend Shared Function GetDataTableRows(ByVal target As Object) As Object
        Return DirectCast(target, System.Data.DataTable).Rows
    End Function

    Friend Shared Function GetDataRowCount(ByVal target As Object) As Integer
        Return DirectCast(target, System.Data.DataRowCollection).Count
    End Function

    Friend Shared Function GetDataRowAt(ByVal target As Object, ByVal index As Integer) As Object
        Return DirectCast(target, System.Data.DataRowCollection)(index)
    End Function

    Friend Shared Function GetDataRowItem(ByVal target As Object, ByVal index As Integer) As Object
        Return DirectCast(target, System.Data.DataRow)(index)
    End Function

    Friend Shared Sub SetDataViewTable(ByVal target As Object, ByVal value As System.Data.DataTable)
        DirectCast(target, System.Data.DataView).Table = value
    End Sub

    Friend Shared Sub SetDataViewRowFilter(ByVal target As Object, ByVal value As String)
        DirectCast(target, System.Data.DataView).RowFilter = value
    End Sub

    Friend Shared Function GetDataViewCount(ByVal target As Object) As Integer
        Return DirectCast(target, System.Data.DataView).Count
    End Function

    Friend Shared Function GetDataViewItem(ByVal target As Object, ByVal index As Integer) As Object
        Return DirectCast(target, System.Data.DataView)(index)
    End Function

    Friend Shared Function GetDataRowViewValue(ByVal target As Object, ByVal index As Integer) As Object
        Return DirectCast(target, System.Data.DataRowView)(index)
    End Function

    Friend Shared Function GetTagRecordData(ByVal target As Object) As System.Windows.Forms.TreeNodeCollection
        Return DirectCast(target, TreeEditor.TreeEditorPanel).TreeNodes
    End Function

    Friend Shared Sub ClearTreeNodes(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.TreeNodeCollection).Clear()
    End Sub

    Friend Shared Function AddTreeNode(ByVal target As Object, ByVal key As String, ByVal text As String) As System.Windows.Forms.TreeNode
        Return DirectCast(target, System.Windows.Forms.TreeNodeCollection).Add(key, text)
    End Function

    Friend Shared Function GetTreeNodeNodes(ByVal target As Object) As System.Windows.Forms.TreeNodeCollection
        Return DirectCast(target, System.Windows.Forms.TreeNode).Nodes
    End Function

    Friend Shared Function GetTreeNodeByIndex(ByVal target As Object, ByVal index As Integer) As System.Windows.Forms.TreeNode
        Return DirectCast(target, System.Windows.Forms.TreeNodeCollection)(index)
    End Function

    Friend Shared Sub ExpandTreeNode(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.TreeNode).Expand()
    End Sub

    Friend Shared Sub ExpandAllTreeNodes(ByVal target As Object)
        DirectCast(target, System.Windows.Forms.TreeNode).ExpandAll()
    End Sub

    Friend Shared Function GetItemText(ByVal target As Object) As String
        Return DirectCast(target, TreeEditor.TreeEditorPanel).Text
    End Function

    Friend Shared Sub RefreshItem(ByVal target As Object)
        DirectCast(target, TreeEditor.TreeEditorPanel).UpdatePopupBounds()
    End Sub

    Friend Shared Sub SetBackgroundWorkerReportsProgress(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
    End Sub

    Friend Shared Sub SetBackgroundWorkerSupportsCancellation(ByVal target As Object, ByVal value As Boolean)
        DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
    End Sub

    Friend Shared Function GetBackgroundWorkerIsBusy(ByVal target As Object) As Boolean
        Return DirectCast(target, System.ComponentModel.BackgroundWorker).IsBusy
    End Function

    Friend Shared Sub RunBackgroundWorker(ByVal target As Object)
        DirectCast(target, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
    End Sub

    Friend Shared Function InvokeControl(ByVal target As Object, ByVal method As System.Delegate, ByVal args As Object()) As Object
        Return DirectCast(target, System.Windows.Forms.Control).Invoke(method, args)
    End Function

    Friend Shared Function LoadAgkpValue() As Object
        Return My.Application
    End Function

    Friend Shared Sub DoApplicationEvents(ByVal target As Object)
        DirectCast(target, Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).DoEvents()
    End Sub

    Friend Shared Function GetPrimaryState() As Object
        Return My.Computer
    End Function

    Friend Shared Function GetKeyboard(ByVal target As Object) As Object
        Return DirectCast(target, Microsoft.VisualBasic.Devices.Computer).Keyboard
    End Function

    Friend Shared Sub SendKeysText(ByVal target As Object, ByVal keys As String)
        DirectCast(target, Microsoft.VisualBasic.Devices.Keyboard).SendKeys(keys)
    End Sub

    Friend Shared Function CheckAlValues(ByVal permission As String, ByVal user As Object, ByVal rights As Object) As Boolean
        Return al.AccessChecker.edk(permission, user, rights)
    End Function

    Friend Shared Function LoadYtrValue() As String
        Return App.Data7.ReportRepository.GenerateUniqueCode()
    End Function

    Friend Shared Function IsGlYtmValid(ByVal key As Object) As Boolean
        Return App.Data7.ReportRepository.RecordExists(key)
    End Function

    Friend Shared Function GetGlYtnValue(ByVal key As Object) As Object
        Return App.Data7.ReportRepository.ReadRecord(key)
    End Function

    Friend Shared Function IsGlYtoValid(ByVal record As Object) As Boolean
        Return App.Data7.ReportRepository.InsertRecord(record)
    End Function

    Friend Shared Function IsGlYtpValid(ByVal record As Object) As Boolean
        Return App.Data7.ReportRepository.UpdateRecord(record)
    End Function

    Friend Shared Function IsGlYtqValid(ByVal key As Object) As Boolean
        Return App.Data7.ReportRepository.DeleteRecord(key)
    End Function

    Friend Shared Function GetGjYriValue(ByVal key As Object) As System.Data.DataTable
        Return DataAccess11.OleDbRecordGateway.LoadTableByFilter(key)
    End Function

    Friend Shared Function IsGjYrnValid(ByVal record As Object) As Boolean
        Return DataAccess11.OleDbRecordGateway.InsertRecord(record)
    End Function

    Friend Shared Function IsGjYrpValid(ByVal key As Object) As Boolean
        Return DataAccess11.OleDbRecordGateway.DeleteRecord(key)
    End Function

    Friend Shared Function IsBeGdoValid(ByVal record As Object) As Boolean
        Return Global.Data.OleDbDataAccess.RcRecordExists(record)
    End Function

    Friend Shared Function IsBeGduValid(ByVal record As Object) As Boolean
        Return Global.Data.OleDbDataAccess.InsertRecord(record)
    End Function

    Friend Shared Function GetNbOauValue(ByVal record As Object) As Object
        Return Global.Data.Access.DatabaseHelper.FetchPaymentRecord(record)
    End Function

    Friend Shared Function IsNbOayValid(ByVal record As Object) As Boolean
        Return Global.Data.Access.DatabaseHelper.InsertRecordCommand(record)
    End Function

    Friend Shared Function IsNbObbValid(ByVal record As Object) As Boolean
        Return Global.Data.Access.DatabaseHelper.InsertAmountCommand(record)
    End Function

    Friend Shared Function GetIndexValue(ByVal key As Object) As Object
        Return DataAccess2.DataAccessHelper.ReadRecord(key)
    End Function

    Friend Shared Function ResolveLookupValue(ByVal sql As Object) As System.Data.DataTable
        Return DataAccess2.DataAccessHelper.LoadTable(sql)
    End Function

    Friend Shared Function GetLookupValue(ByVal key As Object) As Object
        Return Global.DataAccess.DatabaseReader.ReadRecord(key)
    End Function

    Friend Shared Function GetBuValue(ByVal key As Object) As Object
        Return App.Data4.OleDbQueries.ReadPageRecord(key)
    End Function

    Friend Shared Function GetCgValue(ByVal key As Object) As Object
        Return App.Database2.PageRepository.ReadPageRecord(key)
    End Function

    Friend Shared Function GetBmValue(ByVal key As Object) As Object
        Return App.Database.OleDbGateway.ReadAccount(key)
    End Function

    Friend Shared Function GetCbValue() As String
        Return App.Data6.DataAccess12.NextCode()
    End Function

    Friend Shared Sub ResetCbState()
        App.Data6.DataAccess12.BumpVersion()
    End Sub
End Class
End Namespace

' Keeps a twelve-column grid of picked records in which each distinct record holds one line, with
' a count in column 9 and a blank last row kept at the bottom. Pressing Enter in MyTextBox3 or
' clicking CrystalButton2 leads to OpenDataFile. OpenDataFile checks EvaluateFlag, shows
' RecordBrowserForm, then reads the pick from the shared AppCore.Settings2.Slot24 and passes it to
' pxf, which increments a matching line or inserts one through pxe. Columns must exist before pxg
' adds its blank row, so load and reset both call ConfigureColumns first. _designerReady tracks
' whether the date picker's drop-down is open, so clicks on its companion text box are handled
' differently.
Imports Localization

Namespace App.Forms3
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its trimmed text is passed to RecordBrowserForm, and it is cleared after a successful pick.
    ''' </summary>
    Friend WithEvents MyTextBox3 As InputControls.CustomTextBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private Sub OnFormLoad(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Shows the picker's value in the text box, formatted with a resource-supplied format
        ' string; OnRefreshClick repeats this whenever the value changes.
        MyLineTextBox4.Text = Format(DateTimePicker1.Value, ResourceStrings.agff(50408))
        MyLineTextBox3.Text = GetStoredValue()
        ConfigureColumns()
        ' The header height and row template height are read only after ConfigureColumns has
        ' rebuilt the grid.
        _pendingCount = DataGridView1.ColumnHeadersHeight
        _columnCount = DataGridView1.RowTemplate.Height
        ' DataGridView refuses Rows.Add while it has no columns, so this call must come after
        ' ConfigureColumns.
        pxg()
    End Sub

    ''' <summary>
    ''' Column names are the strings "0" to "11", and their order matches the value order in pxe and
    ''' the cell indexes ReadEntry uses.
    ''' </summary>
    Private Sub ConfigureColumns()
        Dim i As Int32
        DataGridView1.Columns.Clear()
        DataGridView1.DataSource = Nothing
        DataGridView1.Columns.Add(CStr(0), ResourceStrings.agff(28274))
        DataGridView1.Columns.Add(CStr(1), ResourceStrings.agff(28262))
        DataGridView1.Columns.Add(CStr(2), ResourceStrings.agff(49298))
        DataGridView1.Columns.Add(CStr(3), ResourceStrings.agff(50432))
        DataGridView1.Columns.Add(CStr(4), ResourceStrings.agff(28232))
        DataGridView1.Columns.Add(CStr(5), ResourceStrings.agff(28224))
        DataGridView1.Columns.Add(CStr(6), ResourceStrings.agff(28208))
        DataGridView1.Columns.Add(CStr(7), ResourceStrings.agff(28200))
        DataGridView1.Columns.Add(CStr(8), ResourceStrings.agff(28118))
        DataGridView1.Columns.Add(CStr(9), ResourceStrings.agff(49770))
        DataGridView1.Columns.Add(CStr(10), ResourceStrings.agff(28216))
        DataGridView1.Columns.Add(CStr(11), ResourceStrings.agff(50922))
        DataGridView1.Columns(0).Width = 80
        DataGridView1.Columns(1).Width = 70
        ' Disabling header sorting stops users from reordering the lines by clicking column
        ' headers.
        For i = 0 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DataGridView1.Columns(0).ReadOnly = True
        DataGridView1.Columns(1).ReadOnly = True
        DataGridView1.Columns(2).ReadOnly = True
        DataGridView1.Columns(3).ReadOnly = True
        DataGridView1.Columns(4).ReadOnly = True
        DataGridView1.Columns(5).ReadOnly = True
        DataGridView1.Columns(6).ReadOnly = True
        DataGridView1.Columns(7).ReadOnly = True
        DataGridView1.Columns(8).ReadOnly = True
        ' Column 9 holds the count that pxf increments, and it is the only column the user can
        ' edit.
        DataGridView1.Columns(9).ReadOnly = False
        DataGridView1.Columns(10).ReadOnly = True
        DataGridView1.Columns(11).ReadOnly = True
    End Sub

    Private Sub OnRowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim col As New DataGridViewTextBoxColumn
        Dim i As Int32
        ' Stopping at Count - 2 leaves the blank last row unnumbered. For example, two records
        ' plus the blank row give headers "1" and "2". The whole grid is renumbered so that a
        ' removal closes the gap.
        For i = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
    End Sub

    Private Sub OnRowsRemoved(sender As Object, e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim col As New DataGridViewTextBoxColumn
        Dim i As Int32
        For i = 0 To DataGridView1.Rows.Count - 2
            DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
    End Sub

    Private Sub ValidateLastRow(sender As Object, e As System.EventArgs) Handles DataGridView1.SelectionChanged
        Try
            ' When no row is selected, SelectedRows(0) throws, and the empty Catch leaves things
            ' unchanged.
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnMouseClick(sender As Object, e As MouseEventArgs) Handles MyLineTextBox4.MouseClick
        Dim boo As Boolean
        ' The code exits while the drop-down is open. Otherwise it focuses the picker and sends it
        ' a resource-supplied key sequence.
        boo = Not _designerReady
        If boo = False Then Exit Sub
        DateTimePicker1.Focus()
        My.Computer.Keyboard.SendKeys(ResourceStrings.agff(50482))
    End Sub

    Private Sub MarkMouseDown(sender As Object, e As EventArgs) Handles DateTimePicker1.DropDown
        _designerReady = True
    End Sub

    Private Sub ClearMouseDown(sender As Object, e As EventArgs) Handles DateTimePicker1.CloseUp
        _designerReady = False
    End Sub

    Private Sub OnRefreshClick(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        MyLineTextBox4.Text = Format(DateTimePicker1.Value, ResourceStrings.agff(50408))
    End Sub

    Private Sub OpenDataFile()
        Dim browser As RecordBrowser.RecordBrowserForm
        Dim allowed As Boolean
        Dim notice As Global.Dialogs.TitleDragForm
        allowed = EvaluateFlag(ResourceStrings.agff(4400), AppCore.Settings2.Slot09.gwk, AppCore.Settings2.Slot09.gwi)
        If allowed Then
            ' A fresh instance is set first, so the nzh check below does not re-read values left
            ' on the previous instance.
            AppCore.Settings2.Slot24 = New dd.AppState()
            browser = New RecordBrowser.RecordBrowserForm(Trim(MyTextBox3.Text))
            browser.ShowDialog()
            ' A non-empty nzh is what counts as a pick. When the dialog ends without one, the grid
            ' and MyTextBox3 stay as they were.
            If AppCore.Settings2.Slot24.nzh <> "" Then
                pxf(AppCore.Settings2.Slot24)
                MyTextBox3.Focus()
                MyTextBox3.Text = ""
            End If
        Else
            notice = New Global.Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            notice.ShowDialog()
        End If
    End Sub

    Private Sub OnKeyPressEnter(sender As Object, e As KeyPressEventArgs) Handles MyTextBox3.KeyPress
        ' ChrW(13) is Enter. Marking it handled keeps the key from reaching the text box, and
        ' blank text never opens the browser.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            If Trim(MyTextBox3.Text) <> "" Then
                OpenDataFile()
            End If
        End If
    End Sub

    Private Sub OnOpenClick(sender As Object, e As MouseEventArgs) Handles CrystalButton2.MouseClick
        OpenDataFile()
    End Sub

    Private Sub OnSaveClick(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim confirm As App.Dialogs2.ConfirmDialog
        Dim allowed As Boolean
        Dim notice As Global.Dialogs.TitleDragForm
        ' Uses the same gate as OpenDataFile; when it fails, the same notice dialog is shown.
        allowed = EvaluateFlag(ResourceStrings.agff(4400), AppCore.Settings2.Slot09.gwk, AppCore.Settings2.Slot09.gwi)
        If allowed Then
            confirm = New App.Dialogs2.ConfirmDialog(ResourceStrings.agff(50500), ResourceStrings.agff(12512))
            If confirm.ShowDialog() = DialogResult.OK Then
                ' After confirmation, the grid is rebuilt and emptied, and the text fields go back
                ' to their load-time values, with MyLineTextBox2 cleared.
                ConfigureColumns()
                pxg()
                MyLineTextBox3.Text = GetStoredValue()
                MyLineTextBox4.Text = Format(DateTimePicker1.Value, ResourceStrings.agff(50408))
                MyLineTextBox2.Text = ""
            End If
        Else
            notice = New Global.Dialogs.TitleDragForm(ResourceStrings.agff(4242), ResourceStrings.agff(4188))
            notice.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Leaves the grid with only the blank last row that numbering, sizing and saving skip.
    ''' </summary>
    Private Sub pxg()
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Add()
    End Sub

    ''' <summary>
    ''' Adds one line above the blank last row, its cells in the order ReadEntry reads them back.
    ''' </summary>
    Private Sub pxe(ByVal line As TimedRecords.TimedRecord)
        ' Inserting at Count - 1 places the record just above the blank row. This relies on pxg
        ' having left at least that row.
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count - 1, line.Region, line.Owner, line.Channel, line.Reference, line.Remarks, line.Summary, line.Details, line.Source, line.Ratio, line.Weight, line.Tag, line.Score)
    End Sub

    ''' <summary>
    ''' A picked item (fields as BuildReportData writes them back) counts one more on its line when
    ''' the grid already holds it, and otherwise becomes a new line of one.
    ''' </summary>
    Private Sub pxf(ByVal state As dd.AppState)
        ' Val reads only a leading number, so "12abc" gives 12 and "" gives 0. A new line starts
        ' with Weight 1 and no Score.
        Dim line As New TimedRecords.TimedRecord With {.Region = state.nzh, .Owner = state.nzi, .Channel = state.nzl, .Reference = state.nzm, .Remarks = state.nzo, .Summary = state.nzp, .Details = state.nzq, .Source = state.nzr, .Ratio = Val(state.nzv), .Weight = 1, .Tag = state.nzt}
        For i As Integer = 0 To DataGridView1.Rows.Count - 2
            Dim entry As TimedRecords.TimedRecord = ReadEntry(i)
            ' Ratio, Weight and Score are not compared. Two picks that differ only in those fields
            ' fall on the same line, and the existing line's Ratio is kept.
            If entry.Region = line.Region And entry.Owner = line.Owner And entry.Channel = line.Channel And entry.Reference = line.Reference And entry.Remarks = line.Remarks And entry.Summary = line.Summary And entry.Details = line.Details And entry.Source = line.Source And entry.Tag = line.Tag Then
                ' A line already at 2 becomes 3. Moving CurrentCell to the count cell puts it in
                ' view for editing.
                DataGridView1.Rows(i).Cells(9).Value = entry.Weight + 1
                DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells(9)
                Return
            End If
        Next
        pxe(line)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        ' The row comes from the current cell, not from the selection that ValidateLastRow may
        ' have cleared.
        Dim row As Integer = DataGridView1.CurrentCell.RowIndex
        ' The blank last row stays.
        If row < DataGridView1.Rows.Count - 1 Then
            DataGridView1.Rows.RemoveAt(row)
        End If
    End Sub

    ''' <summary>
    ''' BackgroundWorker1 is WithEvents, so any Handles BackgroundWorker1 subscriptions in the class
    ''' follow the newly assigned worker.
    ''' </summary>
    Friend Sub SetWorker(ByVal worker As System.ComponentModel.BackgroundWorker)
        BackgroundWorker1 = worker
    End Sub
End Class
End Namespace

' A single form for browsing records in a grid and for adding, editing and removing one record
' through a text box holding its label. BackgroundWorker1 reloads the grid after load and after
' each successful remove or save: DatabaseHelper.LoadTable runs on the worker thread, and the
' table is then bound on the UI thread. The completed handler turns the grid's last row into a
' read-only filler. The grid's own handlers number the other rows and keep the filler from being
' selected. The toolbar switches between browse mode (text box read-only; ToolStripLabel1,
' ToolStripLabel2 and ToolStripButton2 enabled) and edit mode (text box editable; ToolStripButton1
' and ToolStripButton3 enabled). Every toolbar action first passes al.AccessChecker.edk and
' otherwise only shows a message; m_Current and m_IsNew carry state between the actions.
Imports System.ComponentModel
Namespace Catalog
Partial Class RecordBrowserForm

    ''' <summary>
    ''' The record last taken from a grid click or saved in edit mode. ToolStripButton1 restores it,
    ''' the edit-mode save passes its label to InsertEntity, and a successful remove resets it.
    ''' </summary>
    Private m_Current As App.Session.SessionState = New App.Session.SessionState()
    ''' <summary>
    ''' Set True by ToolStripLabel1 and False by ToolStripLabel2; only ToolStripButton3 reads it, to
    ''' pick its branch.
    ''' </summary>
    Private m_IsNew As Boolean

    Public Sub New()
        AppHost2.StartupHelper.aghp()
        InitializeInstance(Me)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The IsBusy guard matters because RunWorkerAsync throws while the worker is running, so a
    ''' reload asked for during another is skipped, not queued. Locking input opens the form in
    ''' browse mode.
    ''' </summary>
    Private Sub RecordBrowserForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy = True Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        LockInput()
    End Sub

    Private Sub LockInput()
        MyTextBox1.ReadOnly = True
    End Sub
    Private Sub UnlockInput()
        MyTextBox1.ReadOnly = False
    End Sub
    ''' <summary>
    ''' Builds a new SessionState and copies only Label from the text box; any other field keeps
    ''' whatever the constructor gives it.
    ''' </summary>
    Private Function ReadForm() As App.Session.SessionState
        Dim k As New App.Session.SessionState
        k.Label = MyTextBox1.Text
        Return k
    End Function
    ''' <summary>
    ''' Shows only Label; the handlers pass a new SessionState to reset the box.
    ''' </summary>
    Private Sub ShowRecord(ByVal k As App.Session.SessionState)
        MyTextBox1.Text = k.Label
    End Sub

    ''' <summary>
    ''' Removes the record named by the text box, not by the grid selection; in browse mode the box
    ''' is read-only, so it holds the record last shown. An empty label ends the handler without any
    ''' message.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim selectObj As App.Session.SessionState
        If al.AccessChecker.edk(Localization.ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            selectObj = New App.Session.SessionState
            selectObj = ReadForm()
            If selectObj.Label <> "" Then
                Dim confirm As New App.Dialogs2.ConfirmDialog(Localization.ResourceStrings.agff(34466) & selectObj.Label, Localization.ResourceStrings.agff(12512))
                If confirm.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' On success the grid reloads and both m_Current and the box are reset; on
                    ' failure neither changes and only a message is shown.
                    If App.Data5.DatabaseHelper.RemoveEntity(selectObj.Label) Then
                        BackgroundWorker1.WorkerReportsProgress = True
                        BackgroundWorker1.WorkerSupportsCancellation = True
                        If Not BackgroundWorker1.IsBusy = True Then
                            BackgroundWorker1.RunWorkerAsync()
                        End If
                        m_Current = New App.Session.SessionState
                        ShowRecord(New App.Session.SessionState)
                        Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25170), Localization.ResourceStrings.agff(4188))
                        msg.ShowDialog()
                    Else
                        Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25184), Localization.ResourceStrings.agff(4188))
                        msg.ShowDialog()
                    End If
                End If
            End If
        Else
            Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
            msg.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Enters edit mode only when the box holds a label, keeping the shown text as the starting
    ''' point; with an empty box nothing happens and no message appears.
    ''' </summary>
    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        Dim editObj As App.Session.SessionState
        If al.AccessChecker.edk(Localization.ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            editObj = New App.Session.SessionState
            editObj = ReadForm()
            If editObj.Label <> "" Then
                m_IsNew = False
                UnlockInput()
                ToolStripLabel1.Enabled = False
                ToolStripLabel2.Enabled = False
                ToolStripButton2.Enabled = False
                ToolStripButton1.Enabled = True
                ToolStripButton3.Enabled = True
            End If
        Else
            Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
            msg.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Leaves edit mode without touching the database, discarding typed text by showing m_Current's
    ''' label again.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If al.AccessChecker.edk(Localization.ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            LockInput()
            ToolStripLabel1.Enabled = True
            ToolStripLabel2.Enabled = True
            ToolStripButton2.Enabled = True
            ToolStripButton1.Enabled = False
            ToolStripButton3.Enabled = False
            ShowRecord(m_Current)
        Else
            Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
            msg.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Enters edit mode for a new record and clears the box; m_Current is left as it was.
    ''' </summary>
    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        If al.AccessChecker.edk(Localization.ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            m_IsNew = True
            UnlockInput()
            ToolStripLabel1.Enabled = False
            ToolStripLabel2.Enabled = False
            ToolStripButton2.Enabled = False
            ToolStripButton1.Enabled = True
            ToolStripButton3.Enabled = True
            ShowRecord(New App.Session.SessionState)
        Else
            Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
            msg.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Save. In new mode the label is rejected if blank after Trim (so "   " counts as blank) or if
    ''' CheckExists reports it; otherwise it goes to UpdateEntity. In edit mode the form goes to
    ''' InsertEntity with m_Current's label and has no blank check. Any rejection or failure keeps
    ''' edit mode so the user can retry.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If al.AccessChecker.edk(Localization.ResourceStrings.agff(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            If m_IsNew Then
                Dim newObj As App.Session.SessionState
                newObj = New App.Session.SessionState
                newObj = ReadForm()
                ' Only the trimmed text is tested; the untrimmed label is what UpdateEntity
                ' receives.
                If newObj.Label.Trim() = "" Then
                    Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(34484), Localization.ResourceStrings.agff(4188))
                    msg.ShowDialog()
                ElseIf App.Data5.DatabaseHelper.CheckExists(newObj.Label) Then
                    Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(34506), Localization.ResourceStrings.agff(4188))
                    msg.ShowDialog()
                ElseIf App.Data5.DatabaseHelper.UpdateEntity(newObj) Then
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not BackgroundWorker1.IsBusy = True Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                    Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25264), Localization.ResourceStrings.agff(4188))
                    msg.ShowDialog()
                    LockInput()
                    ToolStripLabel1.Enabled = True
                    ToolStripLabel2.Enabled = True
                    ToolStripButton2.Enabled = True
                    ToolStripButton1.Enabled = False
                    ToolStripButton3.Enabled = False
                    ' A save in new mode clears the box but leaves m_Current unchanged, so
                    ' ToolStripButton1 later shows the earlier record.
                    ShowRecord(New App.Session.SessionState)
                Else
                    Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25278), Localization.ResourceStrings.agff(4188))
                    msg.ShowDialog()
                End If
            Else
                Dim editObj As App.Session.SessionState
                editObj = New App.Session.SessionState
                editObj = ReadForm()
                If App.Data5.DatabaseHelper.InsertEntity(editObj, m_Current.Label) Then
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not BackgroundWorker1.IsBusy = True Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                    Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25292), Localization.ResourceStrings.agff(4188))
                    msg.ShowDialog()
                    LockInput()
                    ToolStripLabel1.Enabled = True
                    ToolStripLabel2.Enabled = True
                    ToolStripButton2.Enabled = True
                    ToolStripButton1.Enabled = False
                    ToolStripButton3.Enabled = False
                    ' m_Current takes the saved form, so the next edit-mode save passes this label
                    ' as its second argument.
                    m_Current = editObj
                    ShowRecord(m_Current)
                Else
                    Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(25306), Localization.ResourceStrings.agff(4188))
                    msg.ShowDialog()
                End If
            End If
        Else
            Dim msg As New Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
            msg.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Reached only through Invoke, so the DataSource is set on the UI thread; the table arrives as
    ''' the first argument.
    ''' </summary>
    Private Sub themeToData(ByVal data As DataTable, ByVal e As EventArgs)
        DataGridView1.DataSource = data
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' LoadTable is evaluated as an argument on the worker thread before Invoke, so only the
        ' binding is marshalled; Invoke blocks the worker until the UI thread has bound the table.
        Me.Invoke(New EventHandler(AddressOf themeToData), New Object() {App.Data5.DatabaseHelper.LoadTable(), EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after binding. The final row is treated as a filler: read-only and
    ''' sized to the height left over, or 10 pixels once the other rows overflow.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Dim TabHeadHeight As Integer
        Dim rowsHeight As Integer
        Dim lastRow As Integer
        TabHeadHeight = DataGridView1.ColumnHeadersHeight
        rowsHeight = DataGridView1.RowTemplate.Height
        ' Late-bound: reads a property named by a resource string from the DataSource, then calls
        ' a method named by another resource string on the result with one empty-string argument.
        CallByName(CallByName(DataGridView1.DataSource, Localization.ResourceStrings.agff(25320), CallType.Get), Localization.ResourceStrings.agff(8066), CallType.Method, "")
        lastRow = DataGridView1.RowCount - 1
        Try
            ' A failure here is swallowed so the row sizing below still runs.
            For i1 As Integer = 0 To DataGridView1.Columns.Count - 1
                DataGridView1.Columns(i1).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
        End Try
        Try
            ' With Height 300, header 25, row height 22 and RowCount 5: lastRow is 4, 25+4*22=113
            ' is not above 300, so the filler gets 300-25-88-2=185. With RowCount 15, 25+14*22=333
            ' exceeds 300, so the filler gets 10. With no rows lastRow is -1, Rows(-2) throws and
            ' the Catch ends the handler.
            Dim onlyRow As Boolean = lastRow = 0
            If onlyRow Then
                DataGridView1.Rows(lastRow).Height = DataGridView1.Height - TabHeadHeight - (DataGridView1.RowCount - 1) * rowsHeight - 2
                DataGridView1.Rows(lastRow).ReadOnly = True
            Else
                ' Gives the row before the filler the template height and makes it editable again.
                DataGridView1.Rows(lastRow - 1).ReadOnly = False
                DataGridView1.Rows(lastRow - 1).Height = rowsHeight
                Dim MAXheight As Boolean = TabHeadHeight + (DataGridView1.RowCount - 1) * rowsHeight > DataGridView1.Height
                If MAXheight Then
                    DataGridView1.Rows(lastRow).Height = 10
                    DataGridView1.Rows(lastRow).ReadOnly = True
                Else
                    DataGridView1.Rows(lastRow).Height = DataGridView1.Height - TabHeadHeight - (DataGridView1.RowCount - 1) * rowsHeight - 2
                    DataGridView1.Rows(lastRow).ReadOnly = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Numbers the header cells 1 to Count-1, leaving the last row unnumbered. Each add event
    ''' renumbers every row, so numbers follow position; with one row or none the loop does not run.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Dim lastIndex As Integer
        Dim number As Integer
        lastIndex = DataGridView1.Rows.Count - 2
        For i1 As Integer = 0 To lastIndex
            number = i1 + 1
            DataGridView1.Rows(i1).HeaderCell.Value = number.ToString()
        Next
    End Sub

    ''' <summary>
    ''' Same renumbering after removal, so later rows shift down to close any gap.
    ''' </summary>
    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        Dim lastIndex As Integer
        Dim number As Integer
        lastIndex = DataGridView1.Rows.Count - 2
        For i1 As Integer = 0 To lastIndex
            number = i1 + 1
            DataGridView1.Rows(i1).HeaderCell.Value = number.ToString()
        Next
    End Sub

    ''' <summary>
    ''' Keeps the filler row from staying selected. With no row selected, SelectedRows(0) throws and
    ''' the Catch ignores it.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SelectionChanged
        Try
            If DataGridView1.SelectedRows(0).Index = DataGridView1.Rows.Count - 1 Then
                DataGridView1.ClearSelection()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the full record keyed by the first cell of the current row. Any exception, for example
    ''' no current cell, is swallowed, so the click then changes nothing.
    ''' </summary>
    Private Sub DataGridView1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseClick
        Dim rowObj As App.Session.SessionState
        Dim key As String
        Try
            Dim rowIndex As Long = -1
            rowIndex = DataGridView1.CurrentCell.RowIndex
            rowObj = New App.Session.SessionState
            key = ""
            key = CStr(DataGridView1.Rows(CInt(rowIndex)).Cells(0).Value)
            rowObj = App.Data5.DatabaseHelper.LoadEntity(key)
            ' m_Current, the form and the buttons change only for a non-empty label. A click on a
            ' real row leaves edit mode.
            If rowObj.Label <> "" Then
                m_Current = rowObj
                ShowRecord(rowObj)
                LockInput()
                ToolStripLabel1.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton1.Enabled = False
                ToolStripButton3.Enabled = False
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace

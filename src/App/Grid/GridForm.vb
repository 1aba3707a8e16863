' Shows account records in a grid and lets the user add, edit or delete one through two text boxes
' and a toolbar. BackgroundWorker1 fills the grid: the table is read on the worker thread and
' bound on the UI thread, and the completion handler then resizes the last row to fill the rest of
' the grid. Each successful save or delete restarts the worker, but only if it is not already
' running. Clicking a row loads that account into currentRecord and the text boxes. Add and Edit
' unlock the boxes and enable Save and Cancel, isAdding decides whether Save inserts or updates,
' and Cancel restores the boxes from currentRecord.
Imports System.ComponentModel
Imports al
Imports bi
Imports App.Database
Imports App.Dialogs2
Imports App.Models
Imports AppCore
Imports Dialogs

Namespace App.Grid
    Partial Friend Class GridForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The last account loaded from the grid or saved by an update, which Cancel puts back into
        ''' the text boxes; it is held as Object and cast back to AccountRecord wherever it is read.
        ''' </summary>
        Private currentRecord As Object = New AccountRecord()
        ''' <summary>
        ''' Set by Add (True) and Edit (False) and read only by Save, so it must be set before Save
        ''' is enabled.
        ''' </summary>
        Private isAdding As Boolean

        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Starts the first grid load in the background and opens the form read-only, since no
        ''' account is selected yet.
        ''' </summary>
        Private Sub GridForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If Not BackgroundWorker1.IsBusy Then
                BackgroundWorker1.RunWorkerAsync()
            End If
            LockInputs()
        End Sub

        Private Sub LockInputs()
            MyTextBox1.ReadOnly = True
            MyTextBox2.ReadOnly = True
        End Sub

        Private Sub UnlockInputs()
            MyTextBox1.ReadOnly = False
            MyTextBox2.ReadOnly = False
        End Sub

        ''' <summary>
        ''' Builds a fresh record from whatever the text boxes hold, so callers see unsaved edits
        ''' rather than currentRecord.
        ''' </summary>
        Private Function ReadRecord() As AccountRecord
            Dim record As New AccountRecord()
            record.UserName = MyTextBox1.Text
            record.Email = MyTextBox2.Text
            Return record
        End Function

        Private Sub ShowRecord(ByVal record As AccountRecord)
            MyTextBox1.Text = record.UserName
            MyTextBox2.Text = record.Email
        End Sub

        ''' <summary>
        ''' Deletes the account whose name is in the first text box. With an empty name it does
        ''' nothing, and it deletes only after the user confirms with OK. On success it reloads the
        ''' grid and clears both currentRecord and the boxes so the deleted account cannot be
        ''' restored by Cancel.
        ''' </summary>
        Private Sub DeleteRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
            ' The same permission check guards every toolbar action; when it fails, only a message
            ' dialog is shown and no state changes.
            If AccessChecker.HasPermission(Localization.ResourceStrings.GetString(4280), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
                Dim record As New AccountRecord()
                record = ReadRecord()
                If record.UserName <> "" Then
                    Dim confirm As New ConfirmDialog(Localization.ResourceStrings.GetString(36158) & record.UserName, Localization.ResourceStrings.GetString(12512))
                    If confirm.ShowDialog() = DialogResult.OK Then
                        If OleDbGateway.DeleteRecord(record.UserName) Then
                            BackgroundWorker1.WorkerReportsProgress = True
                            BackgroundWorker1.WorkerSupportsCancellation = True
                            If Not BackgroundWorker1.IsBusy Then
                                BackgroundWorker1.RunWorkerAsync()
                            End If
                            currentRecord = New AccountRecord()
                            ShowRecord(New AccountRecord())
                            Dim deleted As New TitleDragForm(Localization.ResourceStrings.GetString(25170), Localization.ResourceStrings.GetString(4188))
                            deleted.ShowDialog()
                        Else
                            Dim failed As New TitleDragForm(Localization.ResourceStrings.GetString(25184), Localization.ResourceStrings.GetString(4188))
                            failed.ShowDialog()
                        End If
                    End If
                End If
            Else
                Dim denied As New TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
                denied.ShowDialog()
            End If
        End Sub

        ''' <summary>
        ''' Editing needs an account already shown, so an empty name leaves the toolbar and inputs
        ''' untouched.
        ''' </summary>
        Private Sub EditRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
            If AccessChecker.HasPermission(Localization.ResourceStrings.GetString(4280), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
                Dim record As New AccountRecord()
                record = ReadRecord()
                If record.UserName <> "" Then
                    isAdding = False
                    UnlockInputs()
                    ' The account name is the update key, so it stays read-only while editing.
                    MyTextBox1.ReadOnly = True
                    ' Edit mode: Add, Edit and Delete are disabled and Cancel and Save enabled;
                    ' the browse state reverses all five.
                    ToolStripLabel1.Enabled = False
                    ToolStripLabel2.Enabled = False
                    ToolStripButton2.Enabled = False
                    ToolStripButton1.Enabled = True
                    ToolStripButton3.Enabled = True
                End If
            Else
                Dim denied As New TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
                denied.ShowDialog()
            End If
        End Sub

        ''' <summary>
        ''' Returns to browse mode and redisplays currentRecord, discarding anything typed since Add
        ''' or Edit.
        ''' </summary>
        Private Sub CancelEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
            If AccessChecker.HasPermission(Localization.ResourceStrings.GetString(4280), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
                LockInputs()
                ToolStripLabel1.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton1.Enabled = False
                ToolStripButton3.Enabled = False
                ShowRecord(CType(currentRecord, AccountRecord))
            Else
                Dim denied As New TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
                denied.ShowDialog()
            End If
        End Sub

        ''' <summary>
        ''' Clears the boxes for a new entry but leaves currentRecord alone, so Cancel brings back
        ''' the previously selected account.
        ''' </summary>
        Private Sub AddRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
            If AccessChecker.HasPermission(Localization.ResourceStrings.GetString(4280), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
                isAdding = True
                UnlockInputs()
                ToolStripLabel1.Enabled = False
                ToolStripLabel2.Enabled = False
                ToolStripButton2.Enabled = False
                ToolStripButton1.Enabled = True
                ToolStripButton3.Enabled = True
                ShowRecord(New AccountRecord())
            Else
                Dim denied As New TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
                denied.ShowDialog()
            End If
        End Sub

        Private Sub SaveRecord_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
            If Not AccessChecker.HasPermission(Localization.ResourceStrings.GetString(4280), CType(Settings2.Slot09, AppSettings).gwk, CType(Settings2.Slot09, AppSettings).gwi) Then
                Dim denied As New TitleDragForm(Localization.ResourceStrings.GetString(4242), Localization.ResourceStrings.GetString(4188))
                denied.ShowDialog()
                Return
            End If

            ' Insert path: rejects a name that is blank after trimming or already present, and in
            ' both cases the form stays in edit mode so the user can correct it.
            If isAdding Then
                Dim record As New AccountRecord()
                record = ReadRecord()
                ' The trim applies only to this check; the record passed on keeps the text exactly
                ' as typed.
                If record.UserName.Trim() = "" Then
                    Dim emptyName As New TitleDragForm(Localization.ResourceStrings.GetString(35968), Localization.ResourceStrings.GetString(4188))
                    emptyName.ShowDialog()
                    Return
                End If
                If OleDbGateway.CheckExists(record.UserName) Then
                    Dim exists As New TitleDragForm(Localization.ResourceStrings.GetString(35990), Localization.ResourceStrings.GetString(4188))
                    exists.ShowDialog()
                    Return
                End If
                If OleDbGateway.InsertRecord(record) Then
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not BackgroundWorker1.IsBusy Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                    Dim saved As New TitleDragForm(Localization.ResourceStrings.GetString(25264), Localization.ResourceStrings.GetString(4188))
                    saved.ShowDialog()
                    LockInputs()
                    ToolStripLabel1.Enabled = True
                    ToolStripLabel2.Enabled = True
                    ToolStripButton2.Enabled = True
                    ToolStripButton1.Enabled = False
                    ToolStripButton3.Enabled = False
                    ' After an insert the boxes are cleared and currentRecord is not changed, so
                    ' the new account shows only through the reloaded grid.
                    ShowRecord(New AccountRecord())
                Else
                    Dim failed As New TitleDragForm(Localization.ResourceStrings.GetString(25278), Localization.ResourceStrings.GetString(4188))
                    failed.ShowDialog()
                End If
            Else
                ' Update path: the name box is read-only in edit mode, so the name read here is
                ' the one that was loaded and serves as the key for the update.
                Dim record As New AccountRecord()
                record = ReadRecord()
                If OleDbGateway.UpdateRecord(record) Then
                    BackgroundWorker1.WorkerReportsProgress = True
                    BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not BackgroundWorker1.IsBusy Then
                        BackgroundWorker1.RunWorkerAsync()
                    End If
                    Dim updated As New TitleDragForm(Localization.ResourceStrings.GetString(25292), Localization.ResourceStrings.GetString(4188))
                    updated.ShowDialog()
                    LockInputs()
                    ToolStripLabel1.Enabled = True
                    ToolStripLabel2.Enabled = True
                    ToolStripButton2.Enabled = True
                    ToolStripButton1.Enabled = False
                    ToolStripButton3.Enabled = False
                    ' Keeping the saved values as currentRecord means a later Cancel shows them
                    ' rather than the older values.
                    currentRecord = record
                    ShowRecord(CType(currentRecord, AccountRecord))
                Else
                    Dim failed As New TitleDragForm(Localization.ResourceStrings.GetString(25306), Localization.ResourceStrings.GetString(4188))
                    failed.ShowDialog()
                End If
            End If
        End Sub

        Private Sub BindTable(ByVal table As DataTable, ByVal e As System.EventArgs)
            DataGridView1.DataSource = table
        End Sub

        ''' <summary>
        ''' GetTable runs here on the worker thread, before Invoke, so the database read does not
        ''' block the UI.
        ''' </summary>
        Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            ' The table goes as the sender and EventArgs.Empty as e, so the table arrives as
            ' BindTable's first parameter. Invoke also
            ' blocks until binding finishes, so RunWorkerCompleted sees the new rows.
            Me.Invoke(New EventHandler(AddressOf BindTable), New Object() {OleDbGateway.GetTable(), EventArgs.Empty})
        End Sub

        '完成事件
        Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            '设置高度
            Dim headerHeight As Integer = Me.DataGridView1.ColumnHeadersHeight
            ' Captured before any row heights change; both values feed the filler-row height
            ' arithmetic below.
            Dim rowHeight As Integer = Me.DataGridView1.RowTemplate.Height
            ' A late-bound property read on the bound object followed by a method call with an
            ' empty string, both named by resource strings. This call is outside the Try blocks
            ' below, so a failure here is not swallowed by them.
            CallByName(CallByName(DataGridView1.DataSource, Localization.ResourceStrings.GetString(25320), CallType.Get), Localization.ResourceStrings.GetString(8066), CallType.Method, "")
            ' -1 when the grid has no rows; the Try below then fails on Rows(-2) and the catch
            ' leaves all heights as they were.
            Dim lastIndex As Integer = DataGridView1.RowCount - 1

            Try
                ' Turning off sorting keeps the rows in table order, which the code below relies
                ' on because it treats the last index as special.
                For i As Integer = 0 To DataGridView1.Columns.Count - 1
                    DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            Catch ex As Exception
            End Try

            Try
                ' With only one row, that row is stretched to fill the grid below the header (2 px
                ' short) and made read-only.
                Dim isSingleRow As Boolean = (lastIndex = 0)
                If isSingleRow Then
                    DataGridView1.Rows(lastIndex).Height = DataGridView1.Height - headerHeight - (DataGridView1.RowCount - 1) * rowHeight - 2
                    DataGridView1.Rows(lastIndex).ReadOnly = True
                Else
                    ' The row before the last may have been the stretched row from an earlier
                    ' load, so it is reset to normal height and made editable again.
                    DataGridView1.Rows(lastIndex - 1).ReadOnly = False
                    DataGridView1.Rows(lastIndex - 1).Height = rowHeight
                    ' Example: Height 300, header 25, row 22 and RowCount 5 give 25 + 4*22 = 113,
                    ' which is not over 300, so the last row gets 300 - 25 - 88 - 2 = 185 px. Once
                    ' the other rows exceed the grid, the last row shrinks to 10 px instead.
                    Dim overflows As Boolean = headerHeight + (DataGridView1.RowCount - 1) * rowHeight > DataGridView1.Height
                    If overflows Then
                        DataGridView1.Rows(lastIndex).Height = 10
                        DataGridView1.Rows(lastIndex).ReadOnly = True
                    Else
                        DataGridView1.Rows(lastIndex).Height = DataGridView1.Height - headerHeight - (DataGridView1.RowCount - 1) * rowHeight - 2
                        DataGridView1.Rows(lastIndex).ReadOnly = True
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Renumbers every row header except the last, so four rows get 1, 2 and 3 and the last
        ''' stays blank; the loop repeats in full on each add and on each remove below.
        ''' </summary>
        Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
            For i As Integer = 0 To DataGridView1.Rows.Count - 2
                Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
            Next
        End Sub

        Private Sub DataGridView1_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
            For i As Integer = 0 To DataGridView1.Rows.Count - 2
                Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
            Next
        End Sub

        ''' <summary>
        ''' Stops the last row from staying selected. With no selected row, SelectedRows(0) throws,
        ''' and the catch ignores the exception.
        ''' </summary>
        Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
            Try
                Dim isLastRow As Boolean = DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1
                If isLastRow Then
                    DataGridView1.ClearSelection()
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Loads the account keyed by the first cell of the clicked row and assigns it to
        ''' currentRecord even when its name is empty. Only a non-empty name is shown, and it puts
        ''' the form back into read-only browse mode. Any exception, such as no current cell, is
        ''' swallowed, leaving the form unchanged.
        ''' </summary>
        Private Sub DataGridView1_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseClick
            Try
                Dim rowIndex As Long = -1
                rowIndex = DataGridView1.CurrentCell.RowIndex
                Dim record As New AccountRecord()
                Dim key As String = ""
                key = CStr(DataGridView1.Rows(CInt(rowIndex)).Cells(0).Value)
                record = CType(OleDbGateway.ReadAccount(key), AccountRecord)
                currentRecord = record
                If record.UserName <> "" Then
                    ShowRecord(record)
                    LockInputs()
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

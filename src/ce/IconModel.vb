' Shows a table of records in a grid and lets the user add, edit or delete one record, keyed by
' its title and holding an amount that must lie between 0 and 1. BackgroundWorker1 loads the table
' when the form opens and again after each successful delete or save, and its completion handler
' sizes the grid's last row to fill the leftover height. currentItem holds the record last
' clicked, edited or deleted, and isNew tells Save whether to insert or update. Add and Edit lock
' the first three toolbar items and enable Cancel and Save; Cancel, a successful Save and a row
' click reverse that. Every toolbar handler first passes an access check through edk and shows a
' denial dialog when it fails.
Namespace ce
    Friend Class IconModel

        ''' <summary>
        ''' Declared as Object and cast back with DirectCast wherever it is read. It starts as a new
        ''' holder, so Cancel before any row click shows a new holder's values.
        ''' </summary>
        Private currentItem As Object = New App.Models4.StateHolder()
        ''' <summary>
        ''' Set True by Add and False by Edit; Save reads it to choose the insert path or the update
        ''' path.
        ''' </summary>
        Private isNew As Boolean

#Region "窗体事件和函数"
        ''' <summary>
        ''' Loads the grid as soon as the form opens, and keeps the text boxes read-only until Add
        ''' or Edit unlocks them.
        ''' </summary>
        Private Sub IconModel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            Me.BackgroundWorker1.WorkerReportsProgress = True
            Me.BackgroundWorker1.WorkerSupportsCancellation = True
            ' RunWorkerAsync throws if the worker is still running, so this guard skips a reload
            ' that is requested while one is in progress rather than queuing it.
            If Not Me.BackgroundWorker1.IsBusy Then
                Me.BackgroundWorker1.RunWorkerAsync()
            End If
            LockInputs()
        End Sub

        Private Sub LockInputs()
            Me.MyTextBox1.ReadOnly = True
            Me.MyTextBox2.ReadOnly = True
        End Sub

        Private Sub UnlockInputs()
            Me.MyTextBox1.ReadOnly = False
            Me.MyTextBox2.ReadOnly = False
        End Sub

        Private Function ReadInputs() As App.Models4.StateHolder
            Dim item As New App.Models4.StateHolder()
            item.Title = Me.MyTextBox1.Text
            ' Val reads only the leading number and returns 0 when there is none, so "0.5x" gives
            ' 0.5 and a blank or "abc" gives 0, which then passes the 0 to 1 range check.
            item.Amount = Val(Me.MyTextBox2.Text)
            Return item
        End Function

        Private Sub ShowItem(ByVal item As App.Models4.StateHolder)
            Me.MyTextBox1.Text = item.Title
            Me.MyTextBox2.Text = CStr(item.Amount)
        End Sub
#End Region

#Region "tool bar"
        ''' <summary>
        ''' The title to delete comes from the text box, not from the grid selection; when it is
        ''' empty, nothing happens and no message is shown.
        ''' </summary>
        Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
            If al.AccessChecker.edk(ho.ResourceStrings.agff(4280), DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwk, DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
                Dim item As New App.Models4.StateHolder()
                item = ReadInputs()
                If item.Title <> "" Then
                    Dim confirm As New App.Dialogs2.ConfirmDialog(ho.ResourceStrings.agff(33620) & item.Title, ho.ResourceStrings.agff(12512))
                    If confirm.ShowDialog() = DialogResult.OK Then
                        ' The Boolean returned here alone decides whether the success or the
                        ' failure dialog is shown.
                        If Persistence.OleDbHelpers.HasMatchingRows(item.Title) Then
                            Me.BackgroundWorker1.WorkerReportsProgress = True
                            Me.BackgroundWorker1.WorkerSupportsCancellation = True
                            If Not Me.BackgroundWorker1.IsBusy Then
                                Me.BackgroundWorker1.RunWorkerAsync()
                            End If
                            ' Clearing currentItem keeps a later Cancel from putting the deleted
                            ' record back into the fields.
                            currentItem = New App.Models4.StateHolder()
                            ShowItem(New App.Models4.StateHolder())
                            Dim doneForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(25170), ho.ResourceStrings.agff(4188))
                            doneForm.ShowDialog()
                        Else
                            Dim failForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(25184), ho.ResourceStrings.agff(4188))
                            failForm.ShowDialog()
                        End If
                    End If
                End If
            Else
                Dim deniedForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(4242), ho.ResourceStrings.agff(4188))
                deniedForm.ShowDialog()
            End If
        End Sub

        ''' <summary>
        ''' Edit mode starts only when a title is showing, which normally means a row was clicked
        ''' first.
        ''' </summary>
        Private Sub EditButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLabel2.Click
            If al.AccessChecker.edk(ho.ResourceStrings.agff(4280), DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwk, DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
                Dim item As New App.Models4.StateHolder()
                item = ReadInputs()
                If item.Title <> "" Then
                    Me.isNew = False
                    UnlockInputs()
                    ' The title stays read-only, so only the amount can change; Save then passes
                    ' the title held in currentItem to UpdateRecord as its second argument.
                    Me.MyTextBox1.ReadOnly = True
                    Me.ToolStripLabel1.Enabled = False
                    Me.ToolStripLabel2.Enabled = False
                    Me.ToolStripButton2.Enabled = False
                    Me.ToolStripButton1.Enabled = True
                    Me.ToolStripButton3.Enabled = True
                End If
            Else
                Dim deniedForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(4242), ho.ResourceStrings.agff(4188))
                deniedForm.ShowDialog()
            End If
        End Sub

        ''' <summary>
        ''' Returns to browse mode and puts currentItem back into the fields, discarding anything
        ''' typed since Add or Edit.
        ''' </summary>
        Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
            If al.AccessChecker.edk(ho.ResourceStrings.agff(4280), DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwk, DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
                LockInputs()
                Me.ToolStripLabel1.Enabled = True
                Me.ToolStripLabel2.Enabled = True
                Me.ToolStripButton2.Enabled = True
                Me.ToolStripButton1.Enabled = False
                Me.ToolStripButton3.Enabled = False
                ShowItem(DirectCast(currentItem, App.Models4.StateHolder))
            Else
                Dim deniedForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(4242), ho.ResourceStrings.agff(4188))
                deniedForm.ShowDialog()
            End If
        End Sub

        ''' <summary>
        ''' Clears the fields so a new record starts from an empty holder.
        ''' </summary>
        Private Sub AddButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripLabel1.Click
            If al.AccessChecker.edk(ho.ResourceStrings.agff(4280), DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwk, DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
                Me.isNew = True
                UnlockInputs()
                Me.ToolStripLabel1.Enabled = False
                Me.ToolStripLabel2.Enabled = False
                Me.ToolStripButton2.Enabled = False
                Me.ToolStripButton1.Enabled = True
                Me.ToolStripButton3.Enabled = True
                ShowItem(New App.Models4.StateHolder())
            Else
                Dim deniedForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(4242), ho.ResourceStrings.agff(4188))
                deniedForm.ShowDialog()
            End If
        End Sub

        Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click
            If Not al.AccessChecker.edk(ho.ResourceStrings.agff(4280), DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwk, DirectCast(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
                Dim deniedForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(4242), ho.ResourceStrings.agff(4188))
                deniedForm.ShowDialog()
                Return
            End If

            ' On the insert path, checks run in this order and each failure returns with its own
            ' message: blank title, existing title, then amount out of range.
            If Me.isNew Then
                Dim item As New App.Models4.StateHolder()
                item = ReadInputs()
                ' The blank test trims, but the record is saved with the title exactly as typed,
                ' including any spaces around it.
                If item.Title.Trim() = "" Then
                    Dim emptyForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(33644), ho.ResourceStrings.agff(4188))
                    emptyForm.ShowDialog()
                    Return
                End If
                If Persistence.OleDbHelpers.RecordExistsByKey(item.Title) Then
                    Dim existsForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(33672), ho.ResourceStrings.agff(4188))
                    existsForm.ShowDialog()
                    Return
                End If
                ' Keeps the amount between 0 and 1 inclusive: 1 and 0 pass, while 1.5 and -0.1 are
                ' rejected.
                If item.Amount > 1 Or item.Amount < 0 Then
                    Dim rangeForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(33696), ho.ResourceStrings.agff(4188))
                    rangeForm.ShowDialog()
                    Return
                End If
                ' After a successful insert, the grid reloads, the form returns to browse mode and
                ' the fields are cleared; currentItem keeps its earlier value.
                If Persistence.OleDbHelpers.SaveRecord(item) Then
                    Me.BackgroundWorker1.WorkerReportsProgress = True
                    Me.BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not Me.BackgroundWorker1.IsBusy Then
                        Me.BackgroundWorker1.RunWorkerAsync()
                    End If
                    Dim doneForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(25264), ho.ResourceStrings.agff(4188))
                    doneForm.ShowDialog()
                    LockInputs()
                    Me.ToolStripLabel1.Enabled = True
                    Me.ToolStripLabel2.Enabled = True
                    Me.ToolStripButton2.Enabled = True
                    Me.ToolStripButton1.Enabled = False
                    Me.ToolStripButton3.Enabled = False
                    ShowItem(New App.Models4.StateHolder())
                Else
                    Dim failForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(25278), ho.ResourceStrings.agff(4188))
                    failForm.ShowDialog()
                End If
            Else
                ' The edit path checks only the range, because the title cannot be changed while
                ' editing.
                Dim edited As New App.Models4.StateHolder()
                edited = ReadInputs()
                If edited.Amount > 1 Or edited.Amount < 0 Then
                    Dim rangeForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(33696), ho.ResourceStrings.agff(4188))
                    rangeForm.ShowDialog()
                ElseIf Persistence.OleDbHelpers.UpdateRecord(edited, DirectCast(currentItem, App.Models4.StateHolder).Title) Then
                    Me.BackgroundWorker1.WorkerReportsProgress = True
                    Me.BackgroundWorker1.WorkerSupportsCancellation = True
                    If Not Me.BackgroundWorker1.IsBusy Then
                        Me.BackgroundWorker1.RunWorkerAsync()
                    End If
                    Dim doneForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(25292), ho.ResourceStrings.agff(4188))
                    doneForm.ShowDialog()
                    LockInputs()
                    Me.ToolStripLabel1.Enabled = True
                    Me.ToolStripLabel2.Enabled = True
                    Me.ToolStripButton2.Enabled = True
                    Me.ToolStripButton1.Enabled = False
                    Me.ToolStripButton3.Enabled = False
                    ' Storing the edited values as currentItem means a later Cancel shows what was
                    ' saved, not what was loaded earlier.
                    currentItem = edited
                    ShowItem(DirectCast(currentItem, App.Models4.StateHolder))
                Else
                    Dim failForm As New Dialogs.TitleDragForm(ho.ResourceStrings.agff(25306), ho.ResourceStrings.agff(4188))
                    failForm.ShowDialog()
                End If
            End If
        End Sub
#End Region

#Region "datagridview "
        ''' <summary>
        ''' The signature matches EventHandler so the worker can marshal this call with Invoke.
        ''' Replacing DataSource raises the row added and removed events, which renumber the row
        ''' headers.
        ''' </summary>
        Private Sub BindTable(ByVal table As DataTable, ByVal e As EventArgs)
            Me.DataGridView1.DataSource = table
        End Sub

        Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            ' The table is loaded here on the worker thread, and only the binding is passed to the
            ' UI thread, because grid members may only be touched there. The table goes as the
            ' sender and EventArgs.Empty as e, which is how the table reaches BindTable.
            Me.Invoke(New EventHandler(AddressOf BindTable), New Object() {Persistence.OleDbHelpers.LoadDataTable(), EventArgs.Empty})
        End Sub

        ''' <summary>
        ''' Runs on the UI thread once DoWork ends. An exception thrown while loading or binding
        ''' arrives here as e.Error and stops the sizing below.
        ''' </summary>
        Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
            If e.Error IsNot Nothing Then
                Dim loadFailForm As New Dialogs.TitleDragForm(e.Error.Message, ho.ResourceStrings.agff(4188))
                loadFailForm.ShowDialog()
                Return
            End If
            Dim headerHeight As Integer = Me.DataGridView1.ColumnHeadersHeight
            Dim rowHeight As Integer = Me.DataGridView1.RowTemplate.Height
            ' Calls a method on a property of the bound source, passing an empty string; both the
            ' property and the method are resolved at run time from names in the string table.
            CallByName(CallByName(Me.DataGridView1.DataSource, ho.ResourceStrings.agff(25320), CallType.Get), ho.ResourceStrings.agff(8066), CallType.Method, "")
            ' The last grid row is treated as filler, and the code below sizes it and makes it
            ' read-only.
            Dim lastIndex As Integer = Me.DataGridView1.RowCount - 1
            Try
                ' Every column is made non-sortable, so clicking a header cannot reorder the rows.
                For i As Integer = 0 To Me.DataGridView1.Columns.Count - 1
                    Me.DataGridView1.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            Catch ex As Exception
            End Try
            Try
                ' With a grid height of 300, a header of 25 and rows of 22, one row gets
                ' 300-25-0-2=273. With five rows, 25+4*22=113 fits, so the last row gets
                ' 300-25-88-2=185. With twenty rows, 25+19*22=443 exceeds 300, so the last row
                ' shrinks to 10. With no rows, lastIndex is -1, the indexer throws and the empty
                ' Catch leaves the grid unsized.
                If lastIndex = 0 Then
                    Me.DataGridView1.Rows(lastIndex).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                    Me.DataGridView1.Rows(lastIndex).ReadOnly = True
                Else
                    ' The row before the filler is set back to the standard height and made
                    ' editable.
                    Me.DataGridView1.Rows(lastIndex - 1).ReadOnly = False
                    Me.DataGridView1.Rows(lastIndex - 1).Height = rowHeight
                    If headerHeight + (Me.DataGridView1.RowCount - 1) * rowHeight > Me.DataGridView1.Height Then
                        Me.DataGridView1.Rows(lastIndex).Height = 10
                        Me.DataGridView1.Rows(lastIndex).ReadOnly = True
                    Else
                        Me.DataGridView1.Rows(lastIndex).Height = Me.DataGridView1.Height - headerHeight - (Me.DataGridView1.RowCount - 1) * rowHeight - 2
                        Me.DataGridView1.Rows(lastIndex).ReadOnly = True
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
            ' Numbers every row except the last one, so with four rows the headers read 1, 2 and 3
            ' and the filler row stays blank.
            For i As Integer = 0 To Me.DataGridView1.Rows.Count - 2
                Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
            Next
        End Sub

        Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
            ' Renumbers after a removal so the header numbers stay consecutive.
            For i As Integer = 0 To Me.DataGridView1.Rows.Count - 2
                Me.DataGridView1.Rows(i).HeaderCell.Value = (i + 1).ToString()
            Next
        End Sub

        Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridView1.SelectionChanged
            Try
                ' Selecting the last row clears the selection, so the filler row never stays
                ' selected. When nothing is selected, SelectedRows(0) throws and the empty Catch
                ' ignores it.
                Dim isLastRow As Boolean = Me.DataGridView1.SelectedRows(0).Index = Me.DataGridView1.Rows.Count - 1
                If isLastRow Then
                    Me.DataGridView1.ClearSelection()
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub DataGridView1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseClick
            Try
                Dim rowIndex As Long = -1
                ' When there is no current cell, this throws and the click is ignored by the empty
                ' Catch, as is a failed cast of what ReadRecord returns.
                rowIndex = Me.DataGridView1.CurrentCell.RowIndex
                Dim item As New App.Models4.StateHolder()
                Dim key As String = ""
                ' The first cell of the clicked row is used as the key passed to ReadRecord.
                key = CStr(Me.DataGridView1.Rows(CInt(rowIndex)).Cells(0).Value)
                item = DirectCast(Persistence.OleDbHelpers.ReadRecord(key), App.Models4.StateHolder)
                ' currentItem, the fields and the buttons change only when the record has a title.
                ' Clicking a row discards any unsaved Add or Edit input and leaves edit mode.
                If item.Title <> "" Then
                    currentItem = item
                    ShowItem(item)
                    LockInputs()
                    Me.ToolStripLabel1.Enabled = True
                    Me.ToolStripLabel2.Enabled = True
                    Me.ToolStripButton2.Enabled = True
                    Me.ToolStripButton1.Enabled = False
                    Me.ToolStripButton3.Enabled = False
                End If
            Catch ex As Exception
            End Try
        End Sub
#End Region

    End Class
End Namespace

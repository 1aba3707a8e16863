' The control passes its grid's mouse and column-width events on as its own events, and it loads
' records through two background workers. When PagingEnabled is true, loading and every navigation
' button run BackgroundWorker1 and share the _currentPage, _numberOfPages and _itemCount fields.
' Otherwise BackgroundWorker2 runs with no page state. Each start disables Panel1, starts
' ProgressIndicator1 and shows Panel5, and ReloadView is the member here that re-enables Panel1.
' Navigation handlers change the page before checking whether the worker is free.
Namespace App.Browser2
Partial Class DashboardControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raises ScanCompleted on the grid's MouseDown, passing the grid's sender and arguments
    ''' through unchanged.
    ''' </summary>
    Private Sub RaiseMouseDown(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDown
        RaiseEvent ScanCompleted(sender, e)
    End Sub
    ''' <summary>
    ''' Raises ScanProgressed on the grid's MouseUp, passing the sender and arguments through
    ''' unchanged.
    ''' </summary>
    Private Sub RaiseMouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseUp
        RaiseEvent ScanProgressed(sender, e)
    End Sub
    ''' <summary>
    ''' Raises ScanCancelled on every grid MouseMove, so it can fire many times during one pointer
    ''' movement.
    ''' </summary>
    Private Sub RaiseMouseMove(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseMove
        RaiseEvent ScanCancelled(sender, e)
    End Sub
    ''' <summary>
    ''' Despite its name, this handler runs on ColumnWidthChanged rather than a click, and raises
    ''' SelectionChanged with the column arguments.
    ''' </summary>
    Private Sub RaiseColumnClick(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        RaiseEvent SelectionChanged(sender, e)
    End Sub

    ''' <summary>
    ''' In paging mode this starts again from page 1 with zero items and zero pages. If the chosen
    ''' worker is busy, the call does nothing and the counters are left untouched.
    ''' </summary>
    Public Sub LoadRecords()
        If PagingEnabled Then
            ' Both flags are set before each run because BackgroundWorker throws on ReportProgress
            ' or CancelAsync when they are false.
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If Not BackgroundWorker1.IsBusy Then
                Panel1.Enabled = False
                ProgressIndicator1.Start()
                Panel5.Visible = True
                _itemCount = 0
                _currentPage = 1
                _numberOfPages = 0
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            If Not BackgroundWorker2.IsBusy Then
                Panel1.Enabled = False
                ProgressIndicator1.Start()
                Panel5.Visible = True
                BackgroundWorker2.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This follows the same path as LoadRecords but first detaches the grid from its data source.
    ''' Any exception from detaching is swallowed, so the load still starts.
    ''' </summary>
    Public Sub SaveRecords()
        Try
            DataGridView1.DataSource = Nothing
        Catch ex As Exception
        End Try
        If PagingEnabled Then
            BackgroundWorker1.WorkerReportsProgress = True
            BackgroundWorker1.WorkerSupportsCancellation = True
            If Not BackgroundWorker1.IsBusy Then
                Panel1.Enabled = False
                ProgressIndicator1.Start()
                Panel5.Visible = True
                _itemCount = 0
                _currentPage = 1
                _numberOfPages = 0
                BackgroundWorker1.RunWorkerAsync()
            End If
        Else
            BackgroundWorker2.WorkerReportsProgress = True
            BackgroundWorker2.WorkerSupportsCancellation = True
            If Not BackgroundWorker2.IsBusy Then
                Panel1.Enabled = False
                ProgressIndicator1.Start()
                Panel5.Visible = True
                BackgroundWorker2.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only stores the connection; nothing here opens it or checks it.
    ''' </summary>
    Public Sub SetConnection(connection As System.Data.OleDb.OleDbConnection)
        _connection = connection
    End Sub

    ''' <summary>
    ''' Shows the busy indicator without starting a worker or disabling Panel1.
    ''' </summary>
    Public Sub RefreshView()
        ProgressIndicator1.Start()
        Panel5.Visible = True
    End Sub

    ''' <summary>
    ''' Re-enables Panel1 only, leaving ProgressIndicator1 running and Panel5 as it is.
    ''' </summary>
    Public Sub ReloadView()
        Panel1.Enabled = True
    End Sub

    ''' <summary>
    ''' The page is incremented before the busy check, so a click while BackgroundWorker1 runs still
    ''' changes _currentPage but starts no new load.
    ''' </summary>
    Private Sub MoveNext(sender As Object, e As EventArgs) Handles Button1.Click
        _currentPage += 1
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            Panel1.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same order as MoveNext: decrement first, then start the worker only if it is idle.
    ''' </summary>
    Private Sub MovePrevious(sender As Object, e As EventArgs) Handles Button4.Click
        _currentPage -= 1
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            Panel1.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub ApplyChanges(sender As Object, e As EventArgs) Handles Button6.Click
        ' Returns to page 1 but, unlike LoadRecords, keeps _itemCount and _numberOfPages.
        _currentPage = 1
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            Panel1.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub MoveLast(sender As Object, e As EventArgs) Handles Button3.Click
        ' Jumps to the last page, _numberOfPages, which LoadRecords and SaveRecords reset to 0.
        _currentPage = _numberOfPages
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            Panel1.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub RetreatPosition(sender As Object, e As EventArgs) Handles Button5.Click
        ' Steps back three pages with a floor of 1, so page 5 goes to 2 and page 2 goes to 1. IIf
        ' evaluates both branches and returns Object, so CInt converts the result back to Integer.
        _currentPage = CInt(IIf(_currentPage - 3 >= 1, _currentPage - 3, 1))
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            Panel1.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub

    Private Sub AdvancePosition(sender As Object, e As EventArgs) Handles Button2.Click
        ' Steps forward three pages, capped at _numberOfPages: with _numberOfPages 10, page 4 goes to 7 and
        ' page 9 goes to 10.
        _currentPage = CInt(IIf(_currentPage + 3 > _numberOfPages, _numberOfPages, _currentPage + 3))
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            Panel1.Enabled = False
            ProgressIndicator1.Start()
            Panel5.Visible = True
            BackgroundWorker1.RunWorkerAsync()
        End If
    End Sub
End Class
End Namespace

' Loads a data table off the UI thread when the form opens and binds it to the grid. A grid click
' then reads one record, keyed by the clicked row's first cell, and switches the toolbar into a
' browse layout. The BackgroundWorker1 property routes through GetWorker and SetWorker, so
' assigning a worker also wires its DoWork and RunWorkerCompleted events to this form's handlers.
' Load configures and starts the worker the property already holds, and the grid stays unbound
' until RunWorkerCompleted runs.
Namespace ControlPanel
Partial Class OptionsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MyPanel1 As FormControls.HoverTrackingPanel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents MyPanel2 As FormControls.HoverTrackingPanel
    Friend WithEvents MyPanel3 As FormControls.HoverTrackingPanel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents MyTextBox1 As InputControls.CustomTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox2 As InputControls.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox3 As InputControls.CustomTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox5 As InputControls.CustomTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox4 As InputControls.CustomTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MyTextBox8 As InputControls.CustomTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label

    ''' <summary>
    ''' Wraps the backing field so that every assignment goes through SetWorker, which keeps the
    ''' event wiring matched to the current worker.
    ''' </summary>
    Friend Overridable Property BackgroundWorker1 As System.ComponentModel.BackgroundWorker
        Get
            Return GetWorker()
        End Get
        Set(ByVal value As System.ComponentModel.BackgroundWorker)
            SetWorker(value)
        End Set
    End Property

    Friend Overridable Function GetWorker() As System.ComponentModel.BackgroundWorker
        Return _backgroundWorker1
    End Function

    ''' <summary>
    ''' Synchronized locks on the instance, so two assignments cannot interleave their detach and
    ''' attach steps. RemoveHandler matches delegates by target and method, so the freshly built
    ''' delegates still remove the ones added earlier. Assigning Nothing only detaches the old
    ''' worker, so a replaced worker no longer writes into this grid.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)>
    Friend Overridable Sub SetWorker(ByVal worker As System.ComponentModel.BackgroundWorker)
        Dim doWorkHandler As System.ComponentModel.DoWorkEventHandler = AddressOf BackgroundWorker1_DoWork
        Dim completedHandler As System.ComponentModel.RunWorkerCompletedEventHandler = AddressOf BackgroundWorker1_RunWorkerCompleted
        If _backgroundWorker1 IsNot Nothing Then
            RemoveHandler _backgroundWorker1.DoWork, doWorkHandler
            RemoveHandler _backgroundWorker1.RunWorkerCompleted, completedHandler
        End If
        _backgroundWorker1 = worker
        If _backgroundWorker1 IsNot Nothing Then
            AddHandler _backgroundWorker1.DoWork, doWorkHandler
            AddHandler _backgroundWorker1.RunWorkerCompleted, completedHandler
        End If
    End Sub

    Private Sub OptionsForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' RunWorkerAsync throws InvalidOperationException on a worker that is already running, so
        ' a busy worker is left alone.
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If
        ' Runs right after the load starts, so control states are applied before any data arrives.
        ApplyControlStates()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Runs on a thread-pool thread, where controls must not be touched, so the table goes back
        ' through e.Result.
        e.Result = Database.OleDbRecordAccess.LoadDataTable()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Raised on the UI thread that started the worker, so binding here is allowed. If DoWork
        ' threw, reading e.Result rethrows that error wrapped in a TargetInvocationException.
        DataGridView1.DataSource = e.Result
    End Sub

    ''' <summary>
    ''' Shows the operator of the clicked row, found by its first column, in browse mode.
    ''' </summary>
    Private Sub DataGridView1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DataGridView1.MouseClick
        ' Any exception, such as having no current cell, is caught and the click changes nothing.
        Try
            ' The first cell's value becomes the key through CStr, and a DBNull cell makes CStr
            ' throw into the catch.
            Dim record As bi.AppSettings = Database.OleDbRecordAccess.ReadRecord(CStr(DataGridView1.Rows(DataGridView1.CurrentCell.RowIndex).Cells(0).Value))
            ' Only a record with a non-empty gwf is stored or changes the toolbar.
            If record.gwf <> "" Then
                ' Stored before ApplyControlStates so that call sees the newly picked record.
                _pendingRecord = record
                ApplyControlStates()
                ' These five settings come after ApplyControlStates, so they override whatever it
                ' set for these buttons.
                ToolStripLabel1.Enabled = True
                ToolStripLabel2.Enabled = True
                ToolStripButton2.Enabled = True
                ToolStripButton1.Enabled = False
                ToolStripButton3.Enabled = False
                lri(record)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton

    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
End Class
End Namespace

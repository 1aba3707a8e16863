Imports System.ComponentModel
Imports System.Reflection
Imports Mono.Data.Sqlite

' Drives the record, statistics and upkeep screens as a user would, behind the login: a shop
' database made from the shipped schema on Settings2.Slot12, an operator in Settings2.Slot09, each
' screen hosted in a tab host as the main window hosts it, its workers waited for and the dialogs
' it opens answered.
Friend Module RecordScreens
    Friend Function UseDatabase(ParamArray statements As String()) As String
        Dim path As String = IO.Path.GetTempFileName()
        Using connection As New SqliteConnection("Data Source=" & path)
            connection.Open()
            Dim schema As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "schema.sqlite.sql"))
            For Each text As String In {schema}.Concat(statements)
                Using command As New SqliteCommand(text, connection)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
        Assert.True(AppCore.Settings2.Slot12.TryConnect(path, ""))
        Return path
    End Function

    ' The operator as the login leaves it: gwk the ticked rights, gwi a role that is not the
    ' administrator's.
    Friend Sub SignIn(ByVal rights As String)
        AppCore.Settings2.Slot09 = New bi.AppSettings() With {.gwf = "店员甲", .gwk = rights, .gwi = "店员"}
    End Sub

    ' What reached Application.OnThreadException (under Mono an exception in a Load handler
    ' does; without a handler the test host would quit every window).
    Friend ReadOnly Failures As New List(Of Exception)

    Sub New()
        AddHandler Application.ThreadException, Sub(sender, e) Failures.Add(e.Exception)
    End Sub

    ' Hosts a tab screen in a tab host, as the main window does.
    Friend Function Open(ByVal screen As Form, Optional ByVal width As Integer = 1100) As Form
        Dim window As New Form() With {.Size = New Size(width, 700)}
        Dim tabs As New i.TabControlHost() With {.Dock = DockStyle.Fill}
        window.Controls.Add(tabs)
        Present(window)
        tabs.TabHost.AddPage(screen)
        Return window
    End Function

    ' Shows a window; its workers report back through the UI thread's context, as in the program.
    Friend Function Present(ByVal window As Form) As Form
        ' Mono installs its own context as a control is made, unless told not to.
        WindowsFormsSynchronizationContext.AutoInstall = False
        Threading.SynchronizationContext.SetSynchronizationContext(New RecordingContext())
        Failures.Clear()
        window.Show()
        WindowsFormsSynchronizationContext.AutoInstall = True
        Return window
    End Function

    ' The UI thread's context, recording what a posted callback throws: Mono drops an exception of a
    ' worker's RunWorkerCompleted without a word, where .NET hands it on to the user.
    Private Class RecordingContext
        Inherits Threading.SynchronizationContext
        Private ReadOnly _loop As New WindowsFormsSynchronizationContext()

        Public Overrides Sub Post(ByVal callback As Threading.SendOrPostCallback, ByVal state As Object)
            _loop.Post(Sub(value)
                           Try
                               callback(value)
                           Catch ex As Exception
                               Failures.Add(ex)
                           End Try
                       End Sub, state)
        End Sub
    End Class

    Friend Sub WaitFor(ByVal worker As BackgroundWorker)
        Dim until As Date = Now.AddSeconds(20)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While worker.IsBusy AndAlso Now < until
        Application.DoEvents()
    End Sub

    ' Runs act and closes every window it opens (message boxes and file dialogs cancelled, the
    ' program's own dialogs answered OK); gives back the types of the windows it closed.
    Friend Function Answering(ByVal act As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim closer As New Timer() With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each window As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                        Dim own As Boolean = TypeOf window Is App.Dialogs2.ConfirmDialog
                                        If Not (own OrElse window.Modal OrElse window.GetType().Name = "MessageBoxForm") OrElse window.Tag Is seen Then Continue For
                                        window.Tag = seen
                                        seen.Add(window.GetType().Name)
                                        Dim target As Form = window
                                        target.BeginInvoke(New MethodInvoker(Sub()
                                                                                 target.DialogResult = If(own, DialogResult.OK, DialogResult.Cancel)
                                                                                 target.Close()
                                                                             End Sub))
                                    Next
                                End Sub
        closer.Start()
        Try
            act()
        Finally
            closer.Stop()
        End Try
        Return seen
    End Function

    Friend Sub Click(ByVal target As Control)
        Raise(target, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ' Types into a box as a user does: focus in, text, focus out (the hint boxes read their text
    ' only after that).
    Friend Sub Type(ByVal box As Control, ByVal text As String)
        Raise(box, "OnGotFocus", EventArgs.Empty)
        box.Text = text
        Raise(box, "OnLostFocus", EventArgs.Empty)
    End Sub

    Friend Sub DoubleClickRow(ByVal grid As DataGridView, ByVal row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(0)
        Raise(grid, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
    End Sub

    Friend Function Column(ByVal grid As DataGridView, ByVal name As String) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) If(TypeOf r.Cells(name).Value Is DBNull, "", CStr(r.Cells(name).Value))).ToArray()
    End Function

    Private Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub
End Module

Public Class RecordsTests
    Private Shared ReadOnly Today As String = Format(Now, "yyyy-MM-dd")
    ' Mono's DataGridView rounds its Fill columns up, past the grid's width, and once the rows fill
    ' its height (as the sales records' filler row does) it shows and hides its scroll bars for
    ' ever. At this width the bill list's six columns and the bill lines' four fit.
    Private Const FillingWidth As Integer = 1098

    <Fact>
    Public Sub SalesRecordsListTheDaysBillsAndASearchShowsOneBillsLines()
        UseDatabase("INSERT INTO charge (billdate, billidentity, customerid, totalamount) VALUES ('" & Today & "', 'XS001', 'C1', 120), ('" & Today & "', 'XS002', 'C2', 80), ('2001-01-01', 'XS000', 'C1', 10)",
                    "INSERT INTO chargedetail VALUES ('XS001', '" & Today & "', 'G1'), ('XS001', '" & Today & "', 'G2'), ('XS002', '" & Today & "', 'G1')",
                    "INSERT INTO base_goodsinfo VALUES ('G1', '长袖衬衫'), ('G2', '牛仔裤')")
        SignIn("定制配货查询")
        Dim screen As New hm.ReportForm()
        Using Open(screen, FillingWidth)
            WaitFor(screen.BackgroundWorker1)
            ' Today's two bills, the blank filler row, and the columns made unsortable.
            Assert.Empty(Failures)
            Assert.Equal({"XS001", "XS002", ""}, Column(screen.DataGridView1, "billidentity"))
            Assert.Equal(DataGridViewColumnSortMode.NotSortable, screen.DataGridView1.Columns(0).SortMode)
            Type(screen.MyTextBox1, "XS001")
            Click(screen.CrystalButton1)
            WaitFor(screen.BackgroundWorker2)
            ' The bill's two lines with their goods' names, and the blank filler row.
            Assert.Equal({"长袖衬衫", "牛仔裤", ""}, Column(screen.DataGridView1, "goodsname"))
            ' 选择 exports: the save dialog opens (and is cancelled here).
            Assert.Equal({"DialogForm"}, Answering(Sub() screen.ToolStripButton1.PerformClick()))
            ' 取消 reloads the day's bills.
            screen.ToolStripButton2.PerformClick()
            WaitFor(screen.BackgroundWorker1)
            Assert.Equal({"XS001", "XS002", ""}, Column(screen.DataGridView1, "billidentity"))
        End Using
    End Sub

    <Fact>
    Public Sub SalesRecordsRefuseAClerkWithoutTheRight()
        UseDatabase("INSERT INTO charge (billdate, billidentity) VALUES ('" & Today & "', 'XS001')")
        SignIn("商品资料")
        Dim screen As New hm.ReportForm()
        Using Open(screen, FillingWidth)
            WaitFor(screen.BackgroundWorker1)
            Type(screen.MyTextBox1, "XS001")
            Assert.Equal({"TitleDragForm", "TitleDragForm", "TitleDragForm"}, Answering(Sub()
                Click(screen.CrystalButton1)
                screen.ToolStripButton1.PerformClick()
                screen.ToolStripButton2.PerformClick()
            End Sub))
            Assert.False(screen.BackgroundWorker2.IsBusy)
            Assert.Equal({"XS001", ""}, Column(screen.DataGridView1, "billidentity"))
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseRecordsRunToTheirHiddenTableAndShowTheError()
        UseDatabase()
        SignIn("")
        Dim screen As New DataViewer.MainForm()
        Using Open(screen)
            ' The ledger's table name is hidden: the query fails and its helper shows the error.
            Assert.Equal({"MessageBoxForm"}, Answering(Sub() WaitFor(screen.BackgroundWorker1)))
            Assert.Equal(0, CType(screen.DataGridView1.DataSource, DataTable).Rows.Count)
            Assert.Equal({"MessageBoxForm"}, Answering(Sub()
                Click(screen.CrystalButton1)
                WaitFor(screen.BackgroundWorker1)
            End Sub))
        End Using
    End Sub

    <Fact>
    Public Sub PurchaseRecordDetailsAndExportsRunToTheirData()
        UseDatabase()
        SignIn("")
        Dim screen As New DataViewer.MainForm()
        Using Open(screen)
            Answering(Sub() WaitFor(screen.BackgroundWorker1))
            ' A bill row as the hidden ledger query would give it; its detail query is hidden too.
            screen.DataGridView1.DataSource = Bills("CG001")
            DoubleClickRow(screen.DataGridView1, 0)
            WaitFor(screen.BackgroundWorker2)
            Assert.Equal(0, CType(screen.DataGridView2.DataSource, DataTable).Rows.Count)
            ' The ledger exports through the save dialog; the empty detail says there is nothing.
            Assert.Equal({"DialogForm"}, Answering(Sub() Click(screen.CrystalButton2)))
            Assert.Equal({"TitleDragForm"}, Answering(Sub() Click(screen.CrystalButton3)))
            SignIn("商品资料")
            Assert.Equal({"TitleDragForm"}, Answering(Sub() Click(screen.CrystalButton2)))
        End Using
    End Sub

    <Fact>
    Public Sub ReturnRecordsRunToTheirHiddenQueriesAndShowTheError()
        UseDatabase()
        SignIn("")
        Dim screen As New GridViews.DataBrowserForm()
        Using Open(screen)
            Assert.Equal({"MessageBoxForm"}, Answering(Sub() WaitFor(screen.BackgroundWorker1)))
            screen.DataGridView1.DataSource = Bills("TH001")
            DoubleClickRow(screen.DataGridView1, 0)
            WaitFor(screen.BackgroundWorker2)
            Assert.Equal(0, CType(screen.DataGridView2.DataSource, DataTable).Rows.Count)
            Assert.Equal({"DialogForm"}, Answering(Sub() Click(screen.CrystalButton2)))
            SignIn("商品资料")
            Assert.Equal({"TitleDragForm", "TitleDragForm"}, Answering(Sub()
                Click(screen.CrystalButton1)
                Click(screen.CrystalButton3)
            End Sub))
            Assert.False(screen.BackgroundWorker1.IsBusy)
        End Using
    End Sub

    <Fact>
    Public Sub ShiftHandOverRunsToItsHiddenNamesAndStops()
        UseDatabase("INSERT INTO 编码数据库 VALUES ('6109100022', '棉制针织T恤衫')")
        SignIn("")
        Dim screen As New ReportViewer.ReportForm()
        Using Open(screen)
            WaitFor(screen.BackgroundWorker1)
            WaitFor(screen.BackgroundWorker2)
            ' The code table is read under a hidden table name, so the grid gets an empty table;
            ' the remark list's query is hidden; the completion stops at the filler row's hidden
            ' member names before it shows the balance.
            Assert.Equal(0, CType(screen.DataGridView1.DataSource, DataTable).Rows.Count)
            Assert.Equal(0, screen.MyComboBox1.Items.Count)
            Assert.Equal("", screen.MyTextBox1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ShiftHandOverSaveWantsARemarkAndPackingSizesOpenTheirDialog()
        UseDatabase()
        SignIn("")
        Dim screen As New ReportViewer.ReportForm()
        Using Open(screen)
            WaitFor(screen.BackgroundWorker1)
            Assert.Equal({"TitleDragForm"}, Answering(Sub() screen.ToolStripButton2.PerformClick()))
            screen.MyComboBox1.Text = "早班"
            ' With a remark the save reloads first; that reload stops at the hidden filler row, so
            ' no confirmation comes.
            Assert.Empty(Answering(Sub()
                screen.ToolStripButton2.PerformClick()
                WaitFor(screen.BackgroundWorker3)
            End Sub))
            Assert.Equal({"ResultsForm"}, Answering(Sub() screen.ToolStripButton3.PerformClick()))
            SignIn("商品资料")
            Assert.Equal({"TitleDragForm"}, Answering(Sub() screen.ToolStripButton1.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub PackingSizesReloadAndExportTheirHiddenQuery()
        UseDatabase()
        SignIn("")
        Dim sizes As New ReportViewer2.ResultsForm()
        Using Open(sizes)
            WaitFor(sizes.BackgroundWorker1)
            Assert.Equal(0, CType(sizes.DataGridView1.DataSource, DataTable).Rows.Count)
            Click(sizes.CrystalButton1)
            WaitFor(sizes.BackgroundWorker1)
            Assert.Equal({"TitleDragForm"}, Answering(Sub() Click(sizes.CrystalButton2)))
        End Using
    End Sub

    Private Shared Function Bills(ByVal number As String) As DataTable
        Dim table As New DataTable()
        table.Columns.Add("单据编号")
        table.Rows.Add(number)
        Return table
    End Function
End Class

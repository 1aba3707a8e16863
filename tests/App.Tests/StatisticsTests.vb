' The statistics tabs, driven as in RecordsTests (its RecordScreens module).
Public Class StatisticsTests
    Private Shared ReadOnly Today As String = Format(Now, "yyyy-MM-dd")

    <Fact>
    Public Sub PurchaseStatisticsListTheDaysPurchasesAndRunToTheHiddenDetail()
        UseDatabase("INSERT INTO 采购单 VALUES ('CG001', '" & Today & "'), ('CG002', '" & Today & "'), ('CG000', '2001-01-01')",
                    "INSERT INTO 配置基本信息 (id, gipc, gidxj, girjj, 单据日期) VALUES (7, 5, 200, 495, '" & Today & "')")
        SignIn("")
        Dim screen As New gb.GridDataForm()
        Using Open(screen)
            ' The load stops where the hidden date format leaves a time before the end-of-day
            ' suffix, before the footer columns are made.
            Assert.IsType(Of InvalidCastException)(Failures.Single())
            Click(screen.CrystalButton1)
            WaitFor(screen.DataWorker)
            ' Today's two purchases and the blank filler row, with no extra column.
            Assert.Equal({"CG001", "CG002", ""}, Column(screen.DataGridView1, "手提条码"))
            Assert.Equal(2, screen.DataGridView1.Columns.Count)
            ' The footer's totals come from the days' summary row: its quantity, amount and sum.
            Dim totals As App.Sessions.SessionRecord = CType(GetType(gb.GridDataForm).GetField("sessionRecord", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), App.Sessions.SessionRecord)
            Assert.Equal({5.0, 200.0, 495.0}, {totals.Total, totals.Average, totals.Rate})
            ' The detail's order query is hidden: an empty detail, also for one purchase.
            Assert.Equal(0, CType(screen.DataGridView4.DataSource, DataTable).Rows.Count)
            DoubleClickRow(screen.DataGridView1, 0)
            WaitFor(screen.ReportWorker)
            Assert.Equal(0, CType(screen.DataGridView4.DataSource, DataTable).Rows.Count)
            Assert.Equal({"DialogForm"}, Answering(Sub() Click(screen.CrystalButton2)))
            Assert.Equal({"TitleDragForm"}, Answering(Sub() Click(screen.CrystalButton3)))
            SignIn("商品资料")
            Assert.Equal({"TitleDragForm"}, Answering(Sub() Click(screen.CrystalButton1)))
        End Using
    End Sub

    <Fact>
    Public Sub SalesStatisticsRunToTheirHiddenSummaryQuery()
        UseDatabase()
        SignIn("")
        Dim screen As New gc.SplitReportForm()
        Using Open(screen)
            Click(screen.CrystalButton1)
            WaitFor(screen.BackgroundWorker1)
            Assert.Equal(0, CType(screen.DataGridView1.DataSource, DataTable).Rows.Count)
            Assert.Equal({"0", "0", "0"}, {6, 5, 4}.Select(Function(i) screen.DataGridView2.Columns(i).HeaderText).ToArray())
            SignIn("商品资料")
            Assert.Equal({"TitleDragForm", "TitleDragForm"}, Answering(Sub()
                Click(screen.CrystalButton1)
                Click(screen.CrystalButton2)
            End Sub))
        End Using
    End Sub

    <Fact>
    Public Sub SalesStatisticsDetailShowsOneBillsLinesAndTotals()
        UseDatabase("INSERT INTO charge (billdate, billidentity, customerid, totalamount, realcash, debt) VALUES ('" & Today & "', 'XS001', 'XS001', 120, 100, 20)",
                    "INSERT INTO chargedetail VALUES ('XS001', '" & Today & "', 'G1'), ('XS001', '" & Today & "', 'G2'), ('XS002', '" & Today & "', 'G1')")
        SignIn("")
        Dim screen As New gc.SplitReportForm()
        Using Open(screen)
            ' A summary row as the hidden summary query would give it.
            Dim summary As New DataTable()
            summary.Columns.Add("单据编号")
            summary.Rows.Add("XS001")
            screen.DataGridView1.DataSource = summary
            DoubleClickRow(screen.DataGridView1, 0)
            WaitFor(screen.BackgroundWorker2)
            Assert.Equal({"G1", "G2"}, Column(screen.DataGridView4, "goodsid"))
            Assert.Equal({"20", "100", "120"}, {13, 12, 10}.Select(Function(i) screen.DataGridView3.Columns(i).HeaderText).ToArray())
            Assert.Equal({"DialogForm"}, Answering(Sub() Click(screen.CrystalButton3)))
        End Using
    End Sub

    <Fact>
    Public Sub StockStatisticsRunToTheirCodeListQuery()
        UseDatabase()
        SignIn("")
        Dim screen As New GridReports.ReportGridForm()
        Using Open(screen)
            ' Only the filler row before any query.
            Assert.Equal(1, screen.DataGridView1.Rows.Count)
            screen.RadioButton2.Checked = True
            Click(screen.CrystalButton1)
            WaitFor(screen.BackgroundWorker1)
            ' The code list's query is Access's (ISNULL with a default): it fails here, so the
            ' summary keeps only its filler row and the totals are zero.
            Assert.Equal(1, screen.DataGridView1.Rows.Count)
            Assert.Equal({"0", "0", "0", "0", "0"}, {1, 2, 3, 4, 5}.Select(Function(i) screen.DataGridView2.Columns(i).HeaderText).ToArray())
            Assert.Equal({"DialogForm"}, Answering(Sub() Click(screen.CrystalButton2)))
            Assert.Equal({"TitleDragForm"}, Answering(Sub() Click(screen.CrystalButton3)))
        End Using
    End Sub
End Class

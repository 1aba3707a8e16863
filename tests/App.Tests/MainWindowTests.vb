Imports System.Reflection
Imports AppCore

' The main window App.Forms4.MainForm, made as the login makes it (My.Forms.BSForm) behind the
' login: the operator in Settings2.Slot09, the local database on a SQLite file (RecordScreens),
' no server.
Public Class MainWindowTests
    Inherits ScreenDriver

    Private Shared Function OpenMainWindow(ByVal role As String) As App.Forms4.MainForm
        UseDatabase()
        Settings2.Slot09 = NewOperator(role, "")
        Dim main As App.Forms4.MainForm = d.AppContext.Current.BSForm
        main.Show()
        Pump(300)
        Return main
    End Function

    ' Closing the window would end the program (its exit does), so the test lets go of its
    ' workers, whose retries with no server would otherwise go on, and disposes it.
    Private Shared Sub Leave(ByVal main As App.Forms4.MainForm)
        main.BackgroundWorker1 = Nothing
        main.BackgroundWorker2 = Nothing
        main.Dispose()
    End Sub

    Private Shared Function Front(ByVal main As App.Forms4.MainForm) As Form
        Return main.TabControl1.Controls.OfType(Of k.BillingData)().Single(Function(page) page.Visible).Form
    End Function

    <Fact>
    Public Sub MenuOpensItsTabOnceAndBringsItBack()
        Dim main As App.Forms4.MainForm = OpenMainWindow("")
        Try
            Assert.IsType(Of Dashboard.MainForm)(Front(main))
            Dim pages As Integer = main.TabControl1.Controls.Count
            main.打印模板ToolStripMenuItem.PerformClick()
            Dim template As Form = Front(main)
            Assert.IsType(Of WC_PrintTemplate.打印模板)(template)
            main.TabControl1.ShowPage(CType(main.SessionInfo, k.BillingData))
            main.打印模板ToolStripMenuItem.PerformClick()
            Assert.Same(template, Front(main))
            Assert.Equal(pages + 1, main.TabControl1.Controls.Count)
            ' A template closed on its tab is made again.
            template.Close()
            main.打印模板ToolStripMenuItem.PerformClick()
            Assert.IsType(Of WC_PrintTemplate.打印模板)(Front(main))
            Assert.NotSame(template, Front(main))
            Assert.Equal(pages + 1, main.TabControl1.Controls.Count)
        Finally
            Leave(main)
        End Try
    End Sub

    <Fact>
    Public Sub AScreenClosedOnItsTabIsMadeAgainByItsMenu()
        Dim main As App.Forms4.MainForm = OpenMainWindow("")
        Try
            Using notices As New Watcher(Of Form)(Sub(w) If TypeOf w Is App.Dialogs2.ConfirmDialog OrElse w.GetType().Name = "MessageBoxForm" Then w.Close())
                For Each item As ToolStripMenuItem In {main.VIP管理ToolStripMenuItem, main.商品信息维护ToolStripMenuItem, main.采购进货ToolStripMenuItem, main.采购退货ToolStripMenuItem, main.进货记录ToolStripMenuItem, main.退货记录ToolStripMenuItem, main.前台销售ToolStripMenuItem, main.销售记录ToolStripMenuItem, main.交班管理ToolStripMenuItem, main.库存调整ToolStripMenuItem, main.库存盘存ToolStripMenuItem, main.库存查询ToolStripMenuItem, main.销售统计ToolStripMenuItem, main.进货统计ToolStripMenuItem, main.库存统计ToolStripMenuItem}
                    item.PerformClick()
                    Pump(200)
                    Dim first As Form = Front(main)
                    ' Its closing clears the main window's flag for it, so the menu makes a new one.
                    first.Close()
                    Pump(200)
                    item.PerformClick()
                    Pump(200)
                    Assert.IsType(first.GetType(), Front(main))
                    Assert.NotSame(first, Front(main))
                Next
            End Using
        Finally
            Leave(main)
        End Try
    End Sub

    <Fact>
    Public Sub NavigationButtonOpensTheSameTabAsItsMenuItem()
        Dim main As App.Forms4.MainForm = OpenMainWindow("")
        Try
            Dim pages As Integer = main.TabControl1.Controls.Count
            Click(main.BsImgButton1)
            Pump(300)
            Dim purchase As Form = Front(main)
            Assert.IsType(Of TagPrinting3.MainForm)(purchase)
            main.TabControl1.ShowPage(CType(main.SessionInfo, k.BillingData))
            main.采购进货ToolStripMenuItem.PerformClick()
            Assert.Same(purchase, Front(main))
            Assert.Equal(pages + 1, main.TabControl1.Controls.Count)
        Finally
            Leave(main)
        End Try
    End Sub

    <Fact>
    Public Sub ToolbarButtonsOpenTheirDialogAndTabs()
        Dim main As App.Forms4.MainForm = OpenMainWindow("")
        Try
            Using dialogs As New Watcher(Of fz.FormatRule)(Sub(dialog) dialog.Close())
                main.ToolStripButton1.PerformClick()
                Assert.Single(dialogs.Seen)
            End Using
            main.ToolStripButton3.PerformClick()
            Pump(300)
            Assert.IsType(Of gc.SplitReportForm)(Front(main))
        Finally
            Leave(main)
        End Try
    End Sub

    <Fact>
    Public Sub HelpAndPasswordMenusOpenTheirWindowsModally()
        Dim main As App.Forms4.MainForm = OpenMainWindow("")
        Try
            Dim modal As New List(Of Type)
            Using windows As New Watcher(Of Form)(Sub(window)
                                                      If window.Modal Then
                                                          modal.Add(window.GetType())
                                                          window.Close()
                                                      End If
                                                  End Sub)
                main.关于ToolStripMenuItem.PerformClick()
                main.购买续费ToolStripMenuItem.PerformClick()
                main.更新升级ToolStripMenuItem.PerformClick()
                main.修改密码ToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal({GetType(cx.WelcomeForm), GetType(ShopBrowser.ShopBrowserForm), GetType(App.Updater.UpdateForm), GetType(CaptchaForms.CaptchaForm)}, modal)
        Finally
            Leave(main)
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseUpkeepStaysTheAdministratorsWhateverTheCodes()
        Dim clerk As App.Forms4.MainForm = OpenMainWindow("店员")
        Try
            Assert.True(clerk.VIP管理ToolStripMenuItem.Available)
            Assert.False(clerk.数据库维护ToolStripMenuItem.Available)
            Assert.False(clerk.修改密码ToolStripMenuItem.Available)
        Finally
            Leave(clerk)
        End Try
        Dim administrator As App.Forms4.MainForm = OpenMainWindow(Localization.ResourceStrings.agff(3330))
        Try
            Assert.True(administrator.数据库维护ToolStripMenuItem.Available)
            Assert.True(administrator.修改密码ToolStripMenuItem.Available)
        Finally
            Leave(administrator)
        End Try
    End Sub

    <Fact>
    Public Sub WithNoServerTheStartCheckRetriesAndTheClockCountsOn()
        Dim loginTime As Date = Settings2.StartTime
        Settings2.StartTime = #1/2/2025 9:00:00 AM#
        Dim main As App.Forms4.MainForm = OpenMainWindow("")
        Try
            Dim checks As Integer = 0
            AddHandler main.BackgroundWorker1.RunWorkerCompleted, Sub() checks += 1
            Assert.True(PumpUntil(Function() checks >= 2))
            ' Only a server's answer arms the 10-second check and the expiry check.
            Assert.False(main.Timer2.Enabled)
            Assert.Empty(Application.OpenForms.OfType(Of ShopBrowser.ShopBrowserForm)())
            Assert.True(PumpUntil(Function() Settings2.StartTime >= #1/2/2025 9:00:02 AM#))
            Assert.EndsWith(Settings2.StartTime.ToString(), main.ToolStripStatusLabel1.Text)
        Finally
            Leave(main)
            Settings2.StartTime = loginTime
        End Try
    End Sub

    <Fact>
    Public Sub WithNoServerTheTerminalCheckHandsBackAndNothingEnds()
        Dim main As App.Forms4.MainForm = OpenMainWindow("")
        Try
            Using notices As New Watcher(Of Dialogs.TitleDragForm)(Sub(notice) Throw New StopHere())
                Dim checks As Integer = 0
                AddHandler main.BackgroundWorker2.RunWorkerCompleted, Sub() checks += 1
                GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main.Timer2, New Object() {EventArgs.Empty})
                Assert.True(PumpUntil(Function() checks = 1))
                Pump(300)
                Assert.Empty(notices.Seen)
                Assert.Empty(Application.OpenForms.OfType(Of ShopBrowser.ShopBrowserForm)())
                Assert.True(main.Visible)
            End Using
        Finally
            Leave(main)
        End Try
    End Sub
End Class

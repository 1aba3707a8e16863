' Main window that, on load, hosts a dashboard form in a tab control, runs a status-bar clock,
' applies a report filter and starts a background worker. The worker checks the database connector
' and, if that check passes, replaces the shared Settings2.StartTime with the time read from the
' server and reloads the session state. The timer tick and the worker both write
' Settings2.StartTime, so the clock label jumps to server time once the sync finishes. On closing,
' a setting looked up through a path built from the startup path decides whether a modal loading
' form appears before the application ends.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports MySql.Data.MySqlClient

Namespace App.Forms4
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Session holds the hosted dashboard form and SessionInfo holds what ShowFormInHost
        ''' returned for it; both are set only on the first load.
        ''' </summary>
        Public Session As Object
        Public SessionInfo As Object
        Public IsInitialized As Boolean
        Public Cashier As Object
        Public CashDrawer As Object
        Public IsCashDrawerOpen As Boolean
        Public ReceiptPrinter As Object
        Public ScaleDevice As Object
        Public IsScaleConnected As Boolean
        Public BarcodeReader As Object
        Public CustomerDisplay As Object
        Public IsCustomerDisplayOn As Boolean
        Public CustomerSource As Object = New Global.TagPrinting3.MainForm()
        Public DiscountRules As Object = New Global.TagPrinting2.MainForm()
        Public PaymentTerminal As Object
        Public IsPaymentEnabled As Boolean
        Public Layout As Object = New Global.DataViewer.MainForm()
        Public LayoutBinding As Object
        Public IsStockLedgerOpen As Boolean
        Public Header As Object = New Global.GridViews.DataBrowserForm()
        Public HeaderBinding As Object
        Public HeaderLoaded As Boolean
        Public Footer As Object = New Global.Sales.MainForm()
        Public Filter As Object = New Global.ReportViewer.ReportForm()
        Public FilterBinding As Object
        Public FilterLoaded As Boolean
        Public Options As Object = New Global.hm.ReportForm()
        Public OptionsBinding As Object
        Public IsSupplierListLoaded As Boolean
        Public Inventory As Object = New Global.App.Browser.MainForm()
        Public Preview As Object = New Global.App.Forms3.MainForm()
        Public PreviewBinding As Object
        Public IsRolesLoaded As Boolean
        Public Accounts As Object = New Global.App.Records2.MainForm()
        Public PrintTemplates As Object = New Global.gc.SplitReportForm()
        Public Dashboard As Object = New Global.gb.GridDataForm()
        Public Backups As Object = New Global.GridReports.ReportGridForm()
        Private _isDirty As Boolean = False
        Private _hasError As Boolean = False
        Private _sessionState As Object = New Global.UserAccounts.AccountInfo()
        Private _cacheStore As Object = New Global.Licensing.LicenseInfo()
        Private _isCompleted As Boolean = False
        Private _isAlertShown As Boolean = False
        ''' <summary>
        ''' The MySQL-mode connector whose session feeds ApplyReportFilter on load and whose
        ''' GetProductInfo result serves as the worker's connection.
        ''' </summary>
        Private _dbConnection As Object = New Global.DataAccess9.DatabaseConnector(Global.DataAccess9.DatabaseConnector.ConnectionMode.Mysql)

        ''' <summary>
        ''' Field initializers have already run here, so every form-valued field exists before
        ''' startup, attaching and component setup happen, in that order.
        ''' </summary>
        Public Sub New()
            StartApplication()
            AttachForm(Me)
            InitializeComponent2()
        End Sub

        Private Sub ConfirmExit(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
            Dim settingValue As String = ""
            settingValue = DirectCast(InvokeSqlHelper(ConcatStrings(GetStartupPath(), Global.Localization.ResourceStrings.GetString(3934)), Global.Localization.ResourceStrings.GetString(3960), Global.Localization.ResourceStrings.GetString(3976), ""), String)
            ' A value that parses to 0 skips the loading form; any other number shows it.
            ' ShowModal blocks until that form closes, so EndApplication runs afterwards in both
            ' cases.
            If ParseNumber(settingValue) <> 0 Then
                Dim loading As New Global.LoadingScreens.LoadingForm()
                ShowModal(loading)
            End If
            EndApplication()
        End Sub

        Private Sub LoadSettingsAndStart(sender As Object, e As EventArgs) Handles MyBase.Load
            ' IsInitialized separates the first load, which creates and hosts the dashboard, from
            ' later loads, which only rebind the stored SessionInfo.
            If Not IsInitialized Then
                Session = New Global.Dashboard.MainForm()
                SessionInfo = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Session)
                IsInitialized = True
            Else
                ' On later loads SessionInfo is reused, so what ShowFormInHost returned on the
                ' first load must be a k.BillingData, or this cast throws.
                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(SessionInfo, k.BillingData))
            End If
            SetTimerEnabled(GetDesignerControl(Me), True)
            SetItemText(GetStatusLabel1(Me), ConcatStrings(Global.Localization.ResourceStrings.GetString(3994), Global.AppCore.Settings2.StartTime.ToString()))
            ApplyReportFilter(DirectCast(_dbConnection, Global.DataAccess9.DatabaseConnector)._mySqlSession, Global.AppCore.Settings2.Slot14)
            SetTimerEnabled(GetDesignerControl(Me), True)
            SetWorkerReportsProgress(GetDesignerStatus(Me), True)
            SetWorkerSupportsCancellation(GetDesignerStatus(Me), True)
            ' The busy check keeps a load from starting the worker while an earlier run is still
            ' going.
            If Not IsWorkerBusy(GetDesignerStatus(Me)) Then
                RunWorker(GetDesignerStatus(Me))
            End If
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Sets points 1 and 2 of the tab's point array relative to the item count: a count of 40
        ''' gives (38,2) and (42,0), a small shape four units wide.
        ''' </summary>
        Private Sub ResizeTabArrow(sender As Object, e As i.TabControlHost.TabShape) Handles TabControl1.CreateTabShape
            DirectCast(GetBillingItemName(e), Point())(1) = New Point(GetBillingItemCount(e) - 2, 2)
            DirectCast(GetBillingItemName(e), Point())(2) = New Point(GetBillingItemCount(e) + 2, 0)
        End Sub

        '============================底部登录登出时间统计================================================
        Private Sub UpdateClock(sender As Object, e As EventArgs) Handles Timer1.Tick
            ' The displayed time is StartTime advanced one second per tick, whatever the timer
            ' interval is. Starting at 10:00:00, five ticks show 10:00:05.
            Global.AppCore.Settings2.StartTime = Global.AppCore.Settings2.StartTime.AddSeconds(1)
            SetItemText(GetStatusLabel1(Me), ConcatStrings(Global.Localization.ResourceStrings.GetString(3994), Global.AppCore.Settings2.StartTime.ToString()))
        End Sub

        ''' <summary>
        ''' Reads the first column of the first row as a date into serverTime by reference. Returns
        ''' True only when a row was read. If no row comes back or anything throws, it returns False
        ''' and serverTime keeps its old value.
        ''' </summary>
        Private Function SyncServerTime(ByRef serverTime As Date, connection As MySqlConnection) As Boolean
            Dim command As MySqlCommand
            Dim reader As MySqlDataReader
            Try
                Dim sql As String = Global.Localization.ResourceStrings.GetString(4008)
                command = New MySqlCommand(sql, connection)
                reader = DirectCast(ExecuteReader17(command), MySqlDataReader)
                If ReadRecord(reader) Then
                    serverTime = GetRecordDateTime(reader, 0)
                    CloseReader(reader)
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The worker reports no result. Every exception is swallowed, so a failed check or query
        ''' leaves StartTime and _sessionState as they were.
        ''' </summary>
        Private Sub RunBackgroundSync(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
            Try
                _isCompleted = IsProductActive(_dbConnection)
                If _isCompleted Then
                    ' StartTime goes in by reference, so a successful sync resets the clock that
                    ' UpdateClock keeps advancing. The Boolean result is ignored.
                    SyncServerTime(Global.AppCore.Settings2.StartTime, DirectCast(GetProductInfo(_dbConnection), MySqlConnection))
                    ' Runs only when the product check passed. It replaces the session state with
                    ' the query result for Slot04 on the same connection.
                    _sessionState = QueryDataAccess(Global.AppCore.Settings2.Slot04, GetProductInfo(_dbConnection))
                End If
            Catch ex As Exception
            End Try
        End Sub
    End Class
End Namespace

' Runs a repeating expiry and identity check for the main window and opens its other screens from
' menu items. When the first load worker completes, OnLoadCompleted turns on a timer. Each Timer2
' tick starts another worker, and that worker's DoWork (LoadDataInBackground) fills _isAlertShown,
' _cacheStore and _sessionState. OnDataLoaded reads those fields when the worker completes. The
' two completion handlers share two flags: _isDirty marks an expiry browser as open, and _hasError
' records that expiry was already found by the first load. Menu handlers either show a dialog
' modally, or place a form in the billing panel once and bring that same form back on later
' clicks.
Imports MySql.Data.MySqlClient

Namespace App.Forms4
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Branches on _isCompleted. When it is set, this handler turns on the periodic check and
        ''' runs an immediate expiry test. When it is not set, it only updates the status label and
        ''' starts the GetDesignerStatus worker.
        ''' </summary>
        Private Sub OnLoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

            If _isCompleted Then

                SetItemText(GetStatusLabel2(Me), Localization.ResourceStrings.agff(4056))
                SetTimerEnabled(GetDesignerLabel(Me), True)
                ' From here on, further checks come from timer ticks, so an unexpired session
                ' waits for the first tick before it is checked again.
                SetTimerInterval(GetDesignerLabel(Me), 10110)

                ' The raw expiry value in _sessionState is parsed, reformatted with a resource
                ' format string and converted back to a date. This puts it in the same form that
                ' CompareDates uses against StartTime.
                Dim expiryDate As DateTime = ToDate(FormatValue(ParseDateTime(GetExpiryDate(_sessionState)), Localization.ResourceStrings.agff(4084)))

                ' A positive result means StartTime comes after the expiry date. For example, a
                ' start time of the 10th against an expiry of the 9th takes this branch.
                If CompareDates(AppCore.Settings2.StartTime, expiryDate) > 0 Then

                    _isDirty = True
                    ' Setting _hasError here means OnDataLoaded ends the application the next time
                    ' it finds the session expired, instead of showing the browser again.
                    _hasError = True

                    Dim browser As New ShopBrowser.ShopBrowserForm()
                    ShowModal(browser)

                    ' _isDirty stays True only while the modal browser is open, so any completion
                    ' handled during that time skips its own expiry test.
                    _isDirty = False

                    SetWorkerReportsProgress(GetDesignerText(Me), True)
                    SetWorkerSupportsCancellation(GetDesignerText(Me), True)

                    ' The busy check stops a second start while a run is still in progress.
                    If Not IsWorkerBusy(GetDesignerText(Me)) Then
                        RunWorker(GetDesignerText(Me))
                    End If

                End If

            Else

                SetItemText(GetStatusLabel2(Me), Localization.ResourceStrings.agff(4126))
                SetWorkerReportsProgress(GetDesignerStatus(Me), True)
                SetWorkerSupportsCancellation(GetDesignerStatus(Me), True)

                If Not IsWorkerBusy(GetDesignerStatus(Me)) Then
                    RunWorker(GetDesignerStatus(Me))
                End If

            End If

        End Sub

        ''' <summary>
        ''' Runs on every Timer2 tick and restarts the GetDesignerText worker only when it is idle,
        ''' so ticks never stack up overlapping runs.
        ''' </summary>
        Private Sub OnRefreshClick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer2.Tick

            Try

                SetWorkerReportsProgress(GetDesignerText(Me), True)
                SetWorkerSupportsCancellation(GetDesignerText(Me), True)

                If Not IsWorkerBusy(GetDesignerText(Me)) Then
                    RunWorker(GetDesignerText(Me))
                End If

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Runs off the UI thread. It only computes and stores results in fields; all dialogs and
        ''' exits happen later in OnDataLoaded.
        ''' </summary>
        Private Sub LoadDataInBackground(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork

            ' The time sync result decides whether the remaining queries run at all. If it is
            ' False, _cacheStore and _sessionState keep their previous values.
            _isAlertShown = SyncServerTime(AppCore.Settings2.StartTime, CType(GetProductInfo(_dbConnection), MySqlConnection))

            If _isAlertShown Then

                ' CheckDateUtils is called before the two queries, so the values read below come
                ' after that call.
                CheckDateUtils(AppCore.Settings2.Slot04, AppCore.Settings2.StartTime, GetProductInfo(_dbConnection))
                _cacheStore = QueryDateUtils(AppCore.Settings2.Slot04, GetProductInfo(_dbConnection))
                _sessionState = QueryDataAccess(AppCore.Settings2.Slot04, GetProductInfo(_dbConnection))

            End If

        End Sub

        ''' <summary>
        ''' Reads the fields set by LoadDataInBackground. When the sync failed, it falls back to the
        ''' same status path as the incomplete branch of OnLoadCompleted.
        ''' </summary>
        Private Sub OnDataLoaded(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted

            If Not _isAlertShown Then

                SetItemText(GetStatusLabel2(Me), Localization.ResourceStrings.agff(4126))
                SetWorkerReportsProgress(GetDesignerStatus(Me), True)
                SetWorkerSupportsCancellation(GetDesignerStatus(Me), True)

                If Not IsWorkerBusy(GetDesignerStatus(Me)) Then
                    RunWorker(GetDesignerStatus(Me))
                End If

            Else

                ' The code from _cacheStore must match Slot01. On a mismatch, the timer is stopped
                ' first so no tick can start new work while the notice is shown, and then the
                ' application is ended.
                If CompareStrings(GetTerminalCode(_cacheStore), AppCore.Settings2.Slot01, False) <> 0 Then

                    SetTimerEnabled(GetDesignerLabel(Me), False)

                    Dim notice As New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4160), Localization.ResourceStrings.agff(4188))
                    ShowModal(notice)

                    EndApplication()

                End If

                ' This is skipped while an expiry browser from either handler is still open, so a
                ' tick during that window cannot open a second one.
                If Not _isDirty Then

                    Dim expiryDate As DateTime = ToDate(FormatValue(ParseDateTime(GetExpiryDate(_sessionState)), Localization.ResourceStrings.agff(4084)))

                    ' Same comparison as in OnLoadCompleted. Once expired, a first detection here
                    ' (with _hasError False) shows the browser and leaves _hasError unchanged.
                    ' After an expiry at the first load, detection ends the application instead.
                    If CompareDates(AppCore.Settings2.StartTime, expiryDate) > 0 Then

                        _isDirty = True

                        If _hasError Then

                            Dim warning As New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4196), Localization.ResourceStrings.agff(4188))
                            ShowModal(warning)

                            EndApplication()

                        End If

                        Dim browser As New ShopBrowser.ShopBrowserForm()
                        ShowModal(browser)

                        ' Cleared after the modal browser closes, so the next completion tests
                        ' expiry again.
                        _isDirty = False

                    End If

                End If

            End If

        End Sub

        ''' <summary>
        ''' Menu handlers from here through OnOpenFooterClick each create a new dialog on every
        ''' click and show it modally.
        ''' </summary>
        Private Sub OnOpenTemplateClick(ByVal sender As Object, ByVal e As EventArgs) Handles 关于ToolStripMenuItem.Click

            Dim welcome As New cx.WelcomeForm()
            ShowModal(welcome)

        End Sub

        Private Sub OnOpenReportClick(ByVal sender As Object, ByVal e As EventArgs) Handles 购买续费ToolStripMenuItem.Click

            Dim browser As New ShopBrowser.ShopBrowserForm()
            ShowModal(browser)

        End Sub

        Private Sub OnEditLayoutClick(ByVal sender As Object, ByVal e As EventArgs) Handles 修改密码ToolStripMenuItem.Click

            Dim captcha As New CaptchaForms.CaptchaForm()
            ShowModal(captcha)

        End Sub

        Private Sub OnAddFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click

            ' Logs a resource message before the format rule dialog opens.
            LogError(Localization.ResourceStrings.agff(4224))

            Dim rule As New fz.FormatRule()
            ShowModal(rule)

        End Sub

        Private Sub OnOpenHeaderClick(ByVal sender As Object, ByVal e As EventArgs) Handles 更新升级ToolStripMenuItem.Click

            Dim updater As New App.Updater.UpdateForm()
            ShowModal(updater)

        End Sub

        Private Sub OnOpenFooterClick(ByVal sender As Object, ByVal e As EventArgs) Handles 数据库维护ToolStripMenuItem.Click

            Dim dialog As New TabbedDialogs.MainForm()
            ShowModal(dialog)

        End Sub

        ''' <summary>
        ''' Hosts the print template form in the billing panel of the tab control. ShowFormInHost
        ''' returns a handle, which is kept in CashDrawer for later reselection.
        ''' </summary>
        Private Sub OnBindTemplate(ByVal sender As Object, ByVal e As EventArgs) Handles 打印模板ToolStripMenuItem.Click

            ' The form is recreated both when none exists yet and when the earlier one has been
            ' disposed. Only this handler tests for disposal; the others below rely on their
            ' boolean flag alone.
            If Cashier Is Nothing Then

                Cashier = New WC_PrintTemplate.打印模板()
                CashDrawer = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Cashier)
                IsCashDrawerOpen = True

            ElseIf IsControlDisposed(Cashier) Then

                Cashier = New WC_PrintTemplate.打印模板()
                CashDrawer = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Cashier)
                IsCashDrawerOpen = True

            Else

                ' With a live form already hosted, the stored handle is cast to k.BillingData and
                ' passed back to the panel, so that form is shown again rather than a new one
                ' created.
                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(CashDrawer, k.BillingData))

            End If

        End Sub

        ''' <summary>
        ''' Follows the one-time hosting pattern: the first click creates and hosts the form and
        ''' sets the flag, and later clicks reselect the saved handle. The same pattern repeats in
        ''' each OnBind handler that follows.
        ''' </summary>
        Private Sub OnBindSource(ByVal sender As Object, ByVal e As EventArgs) Handles VIP管理ToolStripMenuItem.Click

            If Not IsScaleConnected Then

                ReceiptPrinter = New App.Forms.DataEntryForm()
                ScaleDevice = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), ReceiptPrinter)
                IsScaleConnected = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(ScaleDevice, k.BillingData))

            End If

        End Sub

        Private Sub OnShowMessage(ByVal sender As Object, ByVal e As EventArgs) Handles 基础信息维护ToolStripMenuItem.Click

            Dim client As New ClientUi.MainForm("")
            ShowModal(client)

        End Sub

        ''' <summary>
        ''' Sets the window title, substituting a default resource string when the message is blank.
        ''' </summary>
        Public Sub ShowStatus(ByVal message As String)

            ' Trimming first means a message of only spaces, such as "   ", counts as empty and
            ' gets the default title.
            If CompareStrings(TrimText(message), "", False) <> 0 Then
                SetFormText(Me, message)
            Else
                SetFormText(Me, Localization.ResourceStrings.agff(3498))
            End If

        End Sub

        ''' <summary>
        ''' Opens the settings screen only after a permission check. Otherwise it shows a notice
        ''' dialog instead.
        ''' </summary>
        Private Sub OnPrintPreviewClick(ByVal sender As Object, ByVal e As EventArgs) Handles 本店信息维护ToolStripMenuItem.Click

            ' The check takes a resource key plus the gwk and gwi values of the AppSettings held
            ' in Slot09.
            If CheckPermission(Localization.ResourceStrings.agff(4230), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then

                Dim form As New App.Ui2.MainForm()
                ShowModal(form)

            Else

                Dim notice As New Global.Dialogs.TitleDragForm(Localization.ResourceStrings.agff(4242), Localization.ResourceStrings.agff(4188))
                ShowModal(notice)

            End If

        End Sub

        ''' <summary>
        ''' Hosts the data browser once, with IsCustomerDisplayOn as the flag and CustomerDisplay as
        ''' the saved handle.
        ''' </summary>
        Private Sub OnBindItems(ByVal sender As Object, ByVal e As EventArgs) Handles 商品信息维护ToolStripMenuItem.Click

            If Not IsCustomerDisplayOn Then

                BarcodeReader = New TagPrinting.DataBrowserForm()
                CustomerDisplay = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), BarcodeReader)
                IsCustomerDisplayOn = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(CustomerDisplay, k.BillingData))

            End If

        End Sub

        ''' <summary>
        ''' Uses CustomerBound and CustomerBinding to host and later reselect its form.
        ''' </summary>
        Private Sub OnBindReport(ByVal sender As Object, ByVal e As EventArgs) Handles 采购进货ToolStripMenuItem.Click

            If Not CustomerBound Then

                CustomerSource = New TagPrinting3.MainForm()
                CustomerBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), CustomerSource)
                CustomerBound = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(CustomerBinding, k.BillingData))

            End If

        End Sub

        ''' <summary>
        ''' Uses IsPaymentEnabled and PaymentTerminal to host and later reselect its form.
        ''' </summary>
        Private Sub OnBindPrinter(ByVal sender As Object, ByVal e As EventArgs) Handles 采购退货ToolStripMenuItem.Click

            If Not IsPaymentEnabled Then

                DiscountRules = New TagPrinting2.MainForm()
                PaymentTerminal = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), DiscountRules)
                IsPaymentEnabled = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(PaymentTerminal, k.BillingData))

            End If

        End Sub

        ''' <summary>
        ''' Uses IsStockLedgerOpen and LayoutBinding to host and later reselect its form.
        ''' </summary>
        Private Sub OnBindLayout(ByVal sender As Object, ByVal e As EventArgs) Handles 进货记录ToolStripMenuItem.Click

            If Not IsStockLedgerOpen Then

                Layout = New DataViewer.MainForm()
                LayoutBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Layout)
                IsStockLedgerOpen = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(LayoutBinding, k.BillingData))

            End If

        End Sub

        ''' <summary>
        ''' Uses HeaderLoaded and HeaderBinding to host and later reselect its form.
        ''' </summary>
        Private Sub OnBindHeader(ByVal sender As Object, ByVal e As EventArgs) Handles 退货记录ToolStripMenuItem.Click

            If Not HeaderLoaded Then

                Header = New GridViews.DataBrowserForm()
                HeaderBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Header)
                HeaderLoaded = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(HeaderBinding, k.BillingData))

            End If

        End Sub

        ''' <summary>
        ''' Uses FooterLoaded and FooterBinding to host and later reselect its form.
        ''' </summary>
        Private Sub OnBindFooter(ByVal sender As Object, ByVal e As EventArgs) Handles 前台销售ToolStripMenuItem.Click

            If Not FooterLoaded Then

                Footer = New Sales.MainForm()
                FooterBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Footer)
                FooterLoaded = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(FooterBinding, k.BillingData))

            End If

        End Sub

        ''' <summary>
        ''' Uses IsSupplierListLoaded and OptionsBinding to host and later reselect its form.
        ''' </summary>
        Private Sub OnBindOptions(ByVal sender As Object, ByVal e As EventArgs) Handles 销售记录ToolStripMenuItem.Click

            If Not IsSupplierListLoaded Then

                Options = New hm.ReportForm()
                OptionsBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Options)
                IsSupplierListLoaded = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(OptionsBinding, k.BillingData))

            End If

        End Sub

        ''' <summary>
        ''' Uses FilterLoaded and FilterBinding to host and later reselect its form.
        ''' </summary>
        Private Sub OnBindFilter(ByVal sender As Object, ByVal e As EventArgs) Handles 交班管理ToolStripMenuItem.Click

            If Not FilterLoaded Then

                Filter = New ReportViewer.ReportForm()
                FilterBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Filter)
                FilterLoaded = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(FilterBinding, k.BillingData))

            End If

        End Sub

        ''' <summary>
        ''' Uses IsRolesLoaded and PreviewBinding to host and later reselect its form.
        ''' </summary>
        Private Sub OnBindPreview(ByVal sender As Object, ByVal e As EventArgs) Handles 库存调整ToolStripMenuItem.Click

            If Not IsRolesLoaded Then

                Preview = New App.Forms3.MainForm()
                PreviewBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Preview)
                IsRolesLoaded = True

            Else

                SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(PreviewBinding, k.BillingData))

            End If

        End Sub

    End Class
End Namespace

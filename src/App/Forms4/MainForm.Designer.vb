Namespace App.Forms4
Friend Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Public CustomerBinding As Object
    Public CustomerBound As Boolean
    Public FooterBinding As Object
    Public FooterLoaded As Boolean
    Public ItemBinding As Object
    Public IsVendorListLoaded As Boolean
    Public InvoiceBinding As Object
    Public InvoiceBound As Boolean
    Public Receipts As Object
    Public IsReceiptsLoaded As Boolean
    Public ReceiptBinding As Object
    Public IsReportsLoaded As Boolean
    Public Exports As Object
    Public IsExportsLoaded As Boolean

    'Required by the Windows Form Designer
    Private _pendingQueue As Object

    Private Sub HandleInvoiceSave(ByVal sender As Object, ByVal e As EventArgs) Handles 库存盘存ToolStripMenuItem.Click
        If Not InvoiceBound Then
            Accounts = New App.Records2.MainForm()
            InvoiceBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Accounts)
            InvoiceBound = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(InvoiceBinding, k.BillingData))
        End If
    End Sub

    Private Sub HandleItemSave(ByVal sender As Object, ByVal e As EventArgs) Handles 库存查询ToolStripMenuItem.Click
        If Not IsVendorListLoaded Then
            Inventory = New App.Browser.MainForm()
            ItemBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Inventory)
            IsVendorListLoaded = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(ItemBinding, k.BillingData))
        End If
    End Sub

    Private Sub HandleShipmentSave(ByVal sender As Object, ByVal e As EventArgs) Handles 销售统计ToolStripMenuItem.Click
        If Not IsReceiptsLoaded Then
            PrintTemplates = New gc.SplitReportForm()
            Receipts = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), PrintTemplates)
            IsReceiptsLoaded = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(Receipts, k.BillingData))
        End If
    End Sub

    Private Sub HandleReceiptSave(ByVal sender As Object, ByVal e As EventArgs) Handles 进货统计ToolStripMenuItem.Click
        If Not IsReportsLoaded Then
            Dashboard = New gb.GridDataForm()
            ReceiptBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Dashboard)
            IsReportsLoaded = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(ReceiptBinding, k.BillingData))
        End If
    End Sub

    Private Sub HandleRefundSave(ByVal sender As Object, ByVal e As EventArgs) Handles 库存统计ToolStripMenuItem.Click
        If Not IsExportsLoaded Then
            Backups = New GridReports.ReportGridForm()
            Exports = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Backups)
            IsExportsLoaded = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(Exports, k.BillingData))
        End If
    End Sub

    Private Sub HandleCustomerSave(ByVal sender As Object, ByVal e As EventArgs) Handles BsImgButton1.Clicked
        If Not CustomerBound Then
            CustomerSource = New TagPrinting3.MainForm()
            CustomerBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), CustomerSource)
            CustomerBound = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(CustomerBinding, k.BillingData))
        End If
    End Sub

    Private Sub HandleOrderSave(ByVal sender As Object, ByVal e As EventArgs) Handles BsImgButton2.Clicked
        If Not FooterLoaded Then
            Footer = New Sales.MainForm()
            FooterBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Footer)
            FooterLoaded = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(FooterBinding, k.BillingData))
        End If
    End Sub

    Private Sub HandleItemLoad(ByVal sender As Object, ByVal e As EventArgs) Handles BsImgButton4.Clicked
        If Not IsVendorListLoaded Then
            Inventory = New App.Browser.MainForm()
            ItemBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Inventory)
            IsVendorListLoaded = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(ItemBinding, k.BillingData))
        End If
    End Sub

    Private Sub HandleReceiptLoad(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click
        If Not IsReportsLoaded Then
            Dashboard = New gb.GridDataForm()
            ReceiptBinding = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), Dashboard)
            IsReportsLoaded = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(ReceiptBinding, k.BillingData))
        End If
    End Sub

    Private Sub HandleShipmentLoad(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click
        If Not IsReceiptsLoaded Then
            PrintTemplates = New gc.SplitReportForm()
            Receipts = ShowFormInHost(GetBillingPanelValue(GetTabControl(Me)), PrintTemplates)
            IsReceiptsLoaded = True
        Else
            SetHostBillingData(GetBillingPanelValue(GetTabControl(Me)), CType(Receipts, k.BillingData))
        End If
    End Sub

    Private Sub InitializeComponent()
        If CompareStrings(CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi, Localization.ResourceStrings.GetString(3330), False) = 0 Then
            SetItemVisible(GetChangePasswordMenuItem(Me), True)
            SetItemVisible(GetDatabaseMaintenanceMenuItem(Me), True)
        Else
            SetItemVisible(GetChangePasswordMenuItem(Me), False)
            SetItemVisible(GetDatabaseMaintenanceMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4256), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetVipMenuItem(Me), True)
        Else
            SetItemVisible(GetVipMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4268), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetProductInfoMenuItem(Me), True)
        Else
            SetItemVisible(GetProductInfoMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4280), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetBasicInfoMenuItem(Me), True)
        Else
            SetItemVisible(GetBasicInfoMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4292), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetPrintTemplateMenuItem(Me), True)
        Else
            SetItemVisible(GetPrintTemplateMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4230), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetStoreInfoMenuItem(Me), True)
        Else
            SetItemVisible(GetStoreInfoMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4304), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) And CompareStrings(CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi, Localization.ResourceStrings.GetString(3330), False) = 0 Then
            SetItemVisible(GetDatabaseMaintenanceMenuItem(Me), True)
        Else
            SetItemVisible(GetDatabaseMaintenanceMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4316), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetPurchaseInMenuItem(Me), True)
            SetControlVisible(GetImgButton1(Me), True)
        Else
            SetItemVisible(GetPurchaseInMenuItem(Me), False)
            SetControlVisible(GetImgButton1(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4328), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetPurchaseRecordMenuItem(Me), True)
        Else
            SetItemVisible(GetPurchaseRecordMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4340), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetPurchaseReturnMenuItem(Me), True)
        Else
            SetItemVisible(GetPurchaseReturnMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4352), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetReturnRecordMenuItem(Me), True)
        Else
            SetItemVisible(GetReturnRecordMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4364), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetFrontSalesMenuItem(Me), True)
            SetControlVisible(GetImgButton2(Me), True)
        Else
            SetItemVisible(GetFrontSalesMenuItem(Me), False)
            SetControlVisible(GetImgButton2(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4376), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetSalesRecordMenuItem(Me), True)
        Else
            SetItemVisible(GetSalesRecordMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4388), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetShiftManagementMenuItem(Me), True)
        Else
            SetItemVisible(GetShiftManagementMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4400), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetStockAdjustMenuItem(Me), True)
        Else
            SetItemVisible(GetStockAdjustMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4412), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetStockCountMenuItem(Me), True)
        Else
            SetItemVisible(GetStockCountMenuItem(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4424), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetStockQueryMenuItem(Me), True)
            SetControlVisible(GetImgButton4(Me), True)
        Else
            SetItemVisible(GetStockQueryMenuItem(Me), False)
            SetControlVisible(GetImgButton4(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4436), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetSalesStatsMenuItem(Me), True)
            SetItemVisible(GetToolStripButton3(Me), True)
            SetItemVisible(GetToolStripSeparator2(Me), True)
        Else
            SetItemVisible(GetSalesStatsMenuItem(Me), False)
            SetItemVisible(GetToolStripButton3(Me), False)
            SetItemVisible(GetToolStripSeparator2(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4448), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetPurchaseStatsMenuItem(Me), True)
            SetItemVisible(GetToolStripButton2(Me), True)
            SetItemVisible(GetToolStripSeparator1(Me), True)
        Else
            SetItemVisible(GetPurchaseStatsMenuItem(Me), False)
            SetItemVisible(GetToolStripButton2(Me), False)
            SetItemVisible(GetToolStripSeparator1(Me), False)
        End If

        If CheckPermission(Localization.ResourceStrings.GetString(4460), CType(AppCore.Settings2.Slot09, bi.AppSettings).gwk, CType(AppCore.Settings2.Slot09, bi.AppSettings).gwi) Then
            SetItemVisible(GetStockStatsMenuItem(Me), True)
        Else
            SetItemVisible(GetStockStatsMenuItem(Me), False)
        End If
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _pendingQueue IsNot Nothing Then
                _pendingQueue.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace

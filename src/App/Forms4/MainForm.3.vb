Imports Localization

Namespace App.Forms4
    Partial Friend Class MainForm
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent2()
            Dim resources As System.ComponentModel.ComponentResourceManager
            _pendingQueue = New System.ComponentModel.Container()
            resources = New System.ComponentModel.ComponentResourceManager(TypeFromHandle(ResolveTypeHandle(33554473)))
            SetMainMenuStrip(Me, New System.Windows.Forms.MenuStrip())
            SetSystemSettingsMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetChangePasswordMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetDatabaseMaintenanceMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetPrintTemplateMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetVipManagementMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetProductInfoMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetBasicInfoMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetStoreInfoMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetPurchaseManagementMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetPurchaseInMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetPurchaseRecordMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetPurchaseReturnMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetReturnRecordMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetSalesManagementMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetFrontSalesMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetSalesRecordMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetShiftManagementMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetStockManagementMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetStockAdjustMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetStockCountMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetStockQueryMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetDataStatsMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetSalesStatsMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetPurchaseStatsMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetStockStatsMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetHelpMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetAboutMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetRenewalMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetUpdateMenuItem(Me, New System.Windows.Forms.ToolStripMenuItem())
            SetToolStrip(Me, New System.Windows.Forms.ToolStrip())
            SetToolStripButton1(Me, New System.Windows.Forms.ToolStripButton())
            SetToolStripSeparator1(Me, New System.Windows.Forms.ToolStripSeparator())
            SetToolStripButton2(Me, New System.Windows.Forms.ToolStripButton())
            SetToolStripSeparator2(Me, New System.Windows.Forms.ToolStripSeparator())
            SetToolStripButton3(Me, New System.Windows.Forms.ToolStripButton())
            SetStatusStrip(Me, New System.Windows.Forms.StatusStrip())
            SetStatusLabel1(Me, New System.Windows.Forms.ToolStripStatusLabel())
            SetStatusLabel2(Me, New System.Windows.Forms.ToolStripStatusLabel())
            SetNaviBar(Me, New BS.NavigationBar.NaviBar(_pendingQueue))
            SetNaviBand(Me, New BS.NavigationBar.NaviBand(_pendingQueue))
            SetFlowLayoutPanel(Me, New System.Windows.Forms.FlowLayoutPanel())
            SetImgButton1(Me, New Buttons.ImageButton())
            SetImgButton2(Me, New Buttons.ImageButton())
            SetImgButton4(Me, New Buttons.ImageButton())
            SetTimer(Me, New System.Windows.Forms.Timer(_pendingQueue))
            SetBackgroundWorker(Me, New System.ComponentModel.BackgroundWorker())
            SetTimer2(Me, New System.Windows.Forms.Timer(_pendingQueue))
            SetBackgroundWorker2(Me, New System.ComponentModel.BackgroundWorker())
            SetToolTip(Me, New System.Windows.Forms.ToolTip(_pendingQueue))
            SetTabControl(Me, New i.TabControlHost())
            SetSplitter(Me, New Splitters.ThreeDSplitter())
            SuspendControlLayout(GetMainMenuStrip(Me))
            SuspendControlLayout(GetToolStrip(Me))
            SuspendControlLayout(GetStatusStrip(Me))
            BeginComponentInit(GetNaviBar(Me))
            SuspendControlLayout(GetNaviBar(Me))
            SuspendControlLayout(GetNaviBandClientArea(GetNaviBand(Me)))
            SuspendControlLayout(GetNaviBand(Me))
            SuspendControlLayout(GetFlowLayoutPanel(Me))
            SuspendOwnerLayout(Me)
            AddToolStripItems(GetToolStripItems(GetMainMenuStrip(Me)), New System.Windows.Forms.ToolStripItem() {GetSystemSettingsMenuItem(Me), GetPurchaseManagementMenuItem(Me), GetSalesManagementMenuItem(Me), GetStockManagementMenuItem(Me), GetDataStatsMenuItem(Me), GetHelpMenuItem(Me)})
            SetControlLocation(GetMainMenuStrip(Me), New System.Drawing.Point(0, 0))
            SetControlName(GetMainMenuStrip(Me), ResourceStrings.GetString(4472))
            SetControlSize(GetMainMenuStrip(Me), New System.Drawing.Size(1084, 25))
            SetControlTabIndex(GetMainMenuStrip(Me), 0)
            SetControlText(GetMainMenuStrip(Me), ResourceStrings.GetString(4472))
            AddToolStripItems(GetDropDownItems(GetSystemSettingsMenuItem(Me)), New System.Windows.Forms.ToolStripItem() {GetChangePasswordMenuItem(Me), GetDatabaseMaintenanceMenuItem(Me), GetPrintTemplateMenuItem(Me), GetVipMenuItem(Me), GetProductInfoMenuItem(Me), GetBasicInfoMenuItem(Me), GetStoreInfoMenuItem(Me)})
            SetItemName(GetSystemSettingsMenuItem(Me), ResourceStrings.GetString(4496))
            SetItemSize(GetSystemSettingsMenuItem(Me), New System.Drawing.Size(83, 21))
            SetItemText(GetSystemSettingsMenuItem(Me), ResourceStrings.GetString(4542))
            SetItemImage(GetChangePasswordMenuItem(Me), GetResourceObject1())
            SetItemName(GetChangePasswordMenuItem(Me), ResourceStrings.GetString(4562))
            SetItemSize(GetChangePasswordMenuItem(Me), New System.Drawing.Size(152, 22))
            SetItemText(GetChangePasswordMenuItem(Me), ResourceStrings.GetString(4608))
            SetItemImage(GetDatabaseMaintenanceMenuItem(Me), GetResourceObject2())
            SetItemName(GetDatabaseMaintenanceMenuItem(Me), ResourceStrings.GetString(4624))
            SetItemSize(GetDatabaseMaintenanceMenuItem(Me), New System.Drawing.Size(152, 22))
            SetItemText(GetDatabaseMaintenanceMenuItem(Me), ResourceStrings.GetString(4672))
            SetItemImage(GetPrintTemplateMenuItem(Me), GetResourceObject3())
            SetItemName(GetPrintTemplateMenuItem(Me), ResourceStrings.GetString(4686))
            SetItemSize(GetPrintTemplateMenuItem(Me), New System.Drawing.Size(152, 22))
            SetItemText(GetPrintTemplateMenuItem(Me), ResourceStrings.GetString(4732))
            SetItemName(GetVipMenuItem(Me), ResourceStrings.GetString(4744))
            SetItemSize(GetVipMenuItem(Me), New System.Drawing.Size(152, 22))
            SetItemText(GetVipMenuItem(Me), ResourceStrings.GetString(4792))
            SetItemName(GetProductInfoMenuItem(Me), ResourceStrings.GetString(4806))
            SetItemSize(GetProductInfoMenuItem(Me), New System.Drawing.Size(152, 22))
            SetItemText(GetProductInfoMenuItem(Me), ResourceStrings.GetString(4856))
            SetItemName(GetBasicInfoMenuItem(Me), ResourceStrings.GetString(4872))
            SetItemSize(GetBasicInfoMenuItem(Me), New System.Drawing.Size(152, 22))
            SetItemText(GetBasicInfoMenuItem(Me), ResourceStrings.GetString(4922))
            SetItemName(GetStoreInfoMenuItem(Me), ResourceStrings.GetString(4938))
            SetItemSize(GetStoreInfoMenuItem(Me), New System.Drawing.Size(152, 22))
            SetItemText(GetStoreInfoMenuItem(Me), ResourceStrings.GetString(4988))
            AddToolStripItems(GetDropDownItems(GetPurchaseManagementMenuItem(Me)), New System.Windows.Forms.ToolStripItem() {GetPurchaseInMenuItem(Me), GetPurchaseRecordMenuItem(Me), GetPurchaseReturnMenuItem(Me), GetReturnRecordMenuItem(Me)})
            SetItemName(GetPurchaseManagementMenuItem(Me), ResourceStrings.GetString(5004))
            SetItemSize(GetPurchaseManagementMenuItem(Me), New System.Drawing.Size(80, 21))
            SetItemText(GetPurchaseManagementMenuItem(Me), ResourceStrings.GetString(5050))
            SetItemName(GetPurchaseInMenuItem(Me), ResourceStrings.GetString(5070))
            SetItemSize(GetPurchaseInMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetPurchaseInMenuItem(Me), ResourceStrings.GetString(5116))
            SetItemName(GetPurchaseRecordMenuItem(Me), ResourceStrings.GetString(5128))
            SetItemSize(GetPurchaseRecordMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetPurchaseRecordMenuItem(Me), ResourceStrings.GetString(5174))
            SetItemName(GetPurchaseReturnMenuItem(Me), ResourceStrings.GetString(5186))
            SetItemSize(GetPurchaseReturnMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetPurchaseReturnMenuItem(Me), ResourceStrings.GetString(5232))
            SetItemName(GetReturnRecordMenuItem(Me), ResourceStrings.GetString(5244))
            SetItemSize(GetReturnRecordMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetReturnRecordMenuItem(Me), ResourceStrings.GetString(5290))
            AddToolStripItems(GetDropDownItems(GetSalesManagementMenuItem(Me)), New System.Windows.Forms.ToolStripItem() {GetFrontSalesMenuItem(Me), GetSalesRecordMenuItem(Me), GetShiftManagementMenuItem(Me)})
            SetItemName(GetSalesManagementMenuItem(Me), ResourceStrings.GetString(5302))
            SetItemSize(GetSalesManagementMenuItem(Me), New System.Drawing.Size(83, 21))
            SetItemText(GetSalesManagementMenuItem(Me), ResourceStrings.GetString(5348))
            SetItemName(GetFrontSalesMenuItem(Me), ResourceStrings.GetString(5368))
            SetItemSize(GetFrontSalesMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetFrontSalesMenuItem(Me), ResourceStrings.GetString(5414))
            SetItemName(GetSalesRecordMenuItem(Me), ResourceStrings.GetString(5426))
            SetItemSize(GetSalesRecordMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetSalesRecordMenuItem(Me), ResourceStrings.GetString(5472))
            SetItemName(GetShiftManagementMenuItem(Me), ResourceStrings.GetString(5484))
            SetItemSize(GetShiftManagementMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetShiftManagementMenuItem(Me), ResourceStrings.GetString(5530))
            AddToolStripItems(GetDropDownItems(GetStockManagementMenuItem(Me)), New System.Windows.Forms.ToolStripItem() {GetStockAdjustMenuItem(Me), GetStockCountMenuItem(Me), GetStockQueryMenuItem(Me)})
            SetItemName(GetStockManagementMenuItem(Me), ResourceStrings.GetString(5542))
            SetItemSize(GetStockManagementMenuItem(Me), New System.Drawing.Size(84, 21))
            SetItemText(GetStockManagementMenuItem(Me), ResourceStrings.GetString(5588))
            SetItemName(GetStockAdjustMenuItem(Me), ResourceStrings.GetString(5608))
            SetItemSize(GetStockAdjustMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetStockAdjustMenuItem(Me), ResourceStrings.GetString(5654))
            SetItemName(GetStockCountMenuItem(Me), ResourceStrings.GetString(5666))
            SetItemSize(GetStockCountMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetStockCountMenuItem(Me), ResourceStrings.GetString(5712))
            SetItemName(GetStockQueryMenuItem(Me), ResourceStrings.GetString(5724))
            SetItemSize(GetStockQueryMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetStockQueryMenuItem(Me), ResourceStrings.GetString(5770))
            AddToolStripItems(GetDropDownItems(GetDataStatsMenuItem(Me)), New System.Windows.Forms.ToolStripItem() {GetSalesStatsMenuItem(Me), GetPurchaseStatsMenuItem(Me), GetStockStatsMenuItem(Me)})
            SetItemName(GetDataStatsMenuItem(Me), ResourceStrings.GetString(5782))
            SetItemSize(GetDataStatsMenuItem(Me), New System.Drawing.Size(83, 21))
            SetItemText(GetDataStatsMenuItem(Me), ResourceStrings.GetString(5828))
            SetItemName(GetSalesStatsMenuItem(Me), ResourceStrings.GetString(5848))
            SetItemSize(GetSalesStatsMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetSalesStatsMenuItem(Me), ResourceStrings.GetString(5894))
            SetItemName(GetPurchaseStatsMenuItem(Me), ResourceStrings.GetString(5906))
            SetItemSize(GetPurchaseStatsMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetPurchaseStatsMenuItem(Me), ResourceStrings.GetString(5952))
            SetItemName(GetStockStatsMenuItem(Me), ResourceStrings.GetString(5964))
            SetItemSize(GetStockStatsMenuItem(Me), New System.Drawing.Size(124, 22))
            SetItemText(GetStockStatsMenuItem(Me), ResourceStrings.GetString(6010))
            AddToolStripItems(GetDropDownItems(GetHelpMenuItem(Me)), New System.Windows.Forms.ToolStripItem() {GetAboutMenuItem(Me), GetRenewalMenuItem(Me), GetUpdateMenuItem(Me)})
            SetItemName(GetHelpMenuItem(Me), ResourceStrings.GetString(6022))
            SetItemSize(GetHelpMenuItem(Me), New System.Drawing.Size(61, 21))
            SetItemText(GetHelpMenuItem(Me), ResourceStrings.GetString(6064))
            SetItemName(GetAboutMenuItem(Me), ResourceStrings.GetString(6080))
            SetItemSize(GetAboutMenuItem(Me), New System.Drawing.Size(140, 22))
            SetItemText(GetAboutMenuItem(Me), ResourceStrings.GetString(6122))
            SetItemName(GetRenewalMenuItem(Me), ResourceStrings.GetString(6138))
            SetItemSize(GetRenewalMenuItem(Me), New System.Drawing.Size(140, 22))
            SetItemText(GetRenewalMenuItem(Me), ResourceStrings.GetString(6184))
            SetItemImage(GetUpdateMenuItem(Me), GetResourceObject4())
            SetItemName(GetUpdateMenuItem(Me), ResourceStrings.GetString(6204))
            SetItemSize(GetUpdateMenuItem(Me), New System.Drawing.Size(140, 22))
            SetItemText(GetUpdateMenuItem(Me), ResourceStrings.GetString(6250))
            AddToolStripItems(GetToolStripItems(GetToolStrip(Me)), New System.Windows.Forms.ToolStripItem() {GetToolStripButton1(Me), GetToolStripSeparator1(Me), GetToolStripButton2(Me), GetToolStripSeparator2(Me), GetToolStripButton3(Me)})
            SetControlLocation(GetToolStrip(Me), New System.Drawing.Point(0, 25))
            SetControlName(GetToolStrip(Me), ResourceStrings.GetString(6262))
            SetControlSize(GetToolStrip(Me), New System.Drawing.Size(1084, 40))
            SetControlTabIndex(GetToolStrip(Me), 1)
            SetControlText(GetToolStrip(Me), ResourceStrings.GetString(6262))
            SetItemImage(GetToolStripButton1(Me), GetResourceObject5())
            SetItemTransparentColor(GetToolStripButton1(Me), GetTransparentColor())
            SetItemName(GetToolStripButton1(Me), ResourceStrings.GetString(6286))
            SetItemSize(GetToolStripButton1(Me), New System.Drawing.Size(36, 37))
            SetItemText(GetToolStripButton1(Me), ResourceStrings.GetString(6322))
            SetItemTextImageRelation(GetToolStripButton1(Me), System.Windows.Forms.TextImageRelation.ImageAboveText)
            SetItemName(GetToolStripSeparator1(Me), ResourceStrings.GetString(6330))
            SetItemSize(GetToolStripSeparator1(Me), New System.Drawing.Size(6, 40))
            SetItemImage(GetToolStripButton2(Me), GetResourceObject6())
            SetItemTransparentColor(GetToolStripButton2(Me), GetTransparentColor())
            SetItemName(GetToolStripButton2(Me), ResourceStrings.GetString(6372))
            SetItemSize(GetToolStripButton2(Me), New System.Drawing.Size(60, 37))
            SetItemText(GetToolStripButton2(Me), ResourceStrings.GetString(5952))
            SetItemTextImageRelation(GetToolStripButton2(Me), System.Windows.Forms.TextImageRelation.ImageAboveText)
            SetItemName(GetToolStripSeparator2(Me), ResourceStrings.GetString(6408))
            SetItemSize(GetToolStripSeparator2(Me), New System.Drawing.Size(6, 40))
            SetItemImage(GetToolStripButton3(Me), GetResourceObject6())
            SetItemTransparentColor(GetToolStripButton3(Me), GetTransparentColor())
            SetItemName(GetToolStripButton3(Me), ResourceStrings.GetString(6450))
            SetItemSize(GetToolStripButton3(Me), New System.Drawing.Size(60, 37))
            SetItemText(GetToolStripButton3(Me), ResourceStrings.GetString(5894))
            SetItemTextImageRelation(GetToolStripButton3(Me), System.Windows.Forms.TextImageRelation.ImageAboveText)
            AddToolStripItems(GetToolStripItems(GetStatusStrip(Me)), New System.Windows.Forms.ToolStripItem() {GetStatusLabel1(Me), GetStatusLabel2(Me)})
            SetControlLocation(GetStatusStrip(Me), New System.Drawing.Point(0, 656))
            SetControlName(GetStatusStrip(Me), ResourceStrings.GetString(6486))
            SetControlSize(GetStatusStrip(Me), New System.Drawing.Size(1084, 26))
            SetControlTabIndex(GetStatusStrip(Me), 2)
            SetControlText(GetStatusStrip(Me), ResourceStrings.GetString(6486))
            SetStatusLabelBorderSides(GetStatusLabel1(Me), System.Windows.Forms.ToolStripStatusLabelBorderSides.Right)
            SetItemName(GetStatusLabel1(Me), ResourceStrings.GetString(6514))
            SetItemSize(GetStatusLabel1(Me), New System.Drawing.Size(138, 21))
            SetItemText(GetStatusLabel1(Me), ResourceStrings.GetString(6560))
            SetItemToolTipText(GetStatusLabel1(Me), ResourceStrings.GetString(6590))
            SetItemName(GetStatusLabel2(Me), ResourceStrings.GetString(6650))
            SetItemSize(GetStatusLabel2(Me), New System.Drawing.Size(137, 21))
            SetItemText(GetStatusLabel2(Me), ResourceStrings.GetString(6696))
            SetNaviBarActiveBand(GetNaviBar(Me), GetNaviBand(Me))
            AddControl(GetControls(GetNaviBar(Me)), GetNaviBand(Me))
            SetControlDock(GetNaviBar(Me), System.Windows.Forms.DockStyle.Left)
            SetNaviControlLayoutStyle(GetNaviBar(Me), CType(5, BS.NavigationBar.NaviLayoutStyle))
            SetControlLocation(GetNaviBar(Me), New System.Drawing.Point(0, 65))
            SetControlName(GetNaviBar(Me), ResourceStrings.GetString(6726))
            SetControlSize(GetNaviBar(Me), New System.Drawing.Size(113, 591))
            SetControlTabIndex(GetNaviBar(Me), 3)
            SetControlText(GetNaviBar(Me), ResourceStrings.GetString(6726))
            SetNaviBarVisibleLargeButtons(GetNaviBar(Me), 1)
            AddControl(GetControls(GetNaviBandClientArea(GetNaviBand(Me))), GetFlowLayoutPanel(Me))
            SetControlLocation(GetNaviBandClientArea(GetNaviBand(Me)), New System.Drawing.Point(0, 0))
            SetControlName(GetNaviBandClientArea(GetNaviBand(Me)), ResourceStrings.GetString(6746))
            SetControlSize(GetNaviBandClientArea(GetNaviBand(Me)), New System.Drawing.Size(111, 492))
            SetControlTabIndex(GetNaviBandClientArea(GetNaviBand(Me)), 0)
            SetNaviControlLayoutStyle(GetNaviBand(Me), CType(5, BS.NavigationBar.NaviLayoutStyle))
            SetControlLocation(GetNaviBand(Me), New System.Drawing.Point(1, 27))
            SetControlName(GetNaviBand(Me), ResourceStrings.GetString(6770))
            SetControlSize(GetNaviBand(Me), New System.Drawing.Size(111, 492))
            SetNaviBandSmallImage(GetNaviBand(Me), GetResourceObject7())
            SetControlTabIndex(GetNaviBand(Me), 0)
            SetControlText(GetNaviBand(Me), ResourceStrings.GetString(6792))
            SetControlBackgroundImageLayout(GetFlowLayoutPanel(Me), System.Windows.Forms.ImageLayout.None)
            AddControl(GetControls(GetFlowLayoutPanel(Me)), GetImgButton1(Me))
            AddControl(GetControls(GetFlowLayoutPanel(Me)), GetImgButton2(Me))
            AddControl(GetControls(GetFlowLayoutPanel(Me)), GetImgButton4(Me))
            SetControlDock(GetFlowLayoutPanel(Me), System.Windows.Forms.DockStyle.Fill)
            SetControlLocation(GetFlowLayoutPanel(Me), New System.Drawing.Point(0, 0))
            SetControlName(GetFlowLayoutPanel(Me), ResourceStrings.GetString(6804))
            SetControlPadding(GetFlowLayoutPanel(Me), New System.Windows.Forms.Padding(15, 10, 0, 0))
            SetControlSize(GetFlowLayoutPanel(Me), New System.Drawing.Size(111, 492))
            SetControlTabIndex(GetFlowLayoutPanel(Me), 0)
            SetControlBackColor(GetImgButton1(Me), GetTransparentColor2())
            SetControlBackgroundImage(GetImgButton1(Me), GetPrimaryResource())
            SetCustomControlVisualFlag(GetImgButton1(Me), False)
            SetCustomControlNormalImage(GetImgButton1(Me), Nothing)
            SetCustomControlHoverImage(GetImgButton1(Me), GetSecondaryResource())
            SetCustomControlText(GetImgButton1(Me), ResourceStrings.GetString(6840))
            SetCustomControlPressedImage(GetImgButton1(Me), GetTertiaryResource())
            SetCustomControlBorderWidth(GetImgButton1(Me), 255)
            SetCustomControlBorderColor(GetImgButton1(Me), GetBlackColor())
            SetCustomControlIcon(GetImgButton1(Me), GetPrimaryResource())
            SetCustomControlDisabledImage(GetImgButton1(Me), GetQuaternaryResource())
            SetControlLocation(GetImgButton1(Me), New System.Drawing.Point(18, 13))
            SetControlName(GetImgButton1(Me), ResourceStrings.GetString(6848))
            SetControlSize(GetImgButton1(Me), New System.Drawing.Size(80, 80))
            SetControlTabIndex(GetImgButton1(Me), 0)
            SetControlBackColor(GetImgButton2(Me), GetTransparentColor2())
            SetControlBackgroundImage(GetImgButton2(Me), GetPrimaryResource())
            SetCustomControlVisualFlag(GetImgButton2(Me), False)
            SetCustomControlNormalImage(GetImgButton2(Me), Nothing)
            SetCustomControlHoverImage(GetImgButton2(Me), GetSecondaryResource())
            SetCustomControlText(GetImgButton2(Me), ResourceStrings.GetString(6876))
            SetCustomControlPressedImage(GetImgButton2(Me), GetTertiaryResource())
            SetCustomControlBorderWidth(GetImgButton2(Me), 255)
            SetCustomControlBorderColor(GetImgButton2(Me), GetBlackColor())
            SetCustomControlIcon(GetImgButton2(Me), GetPrimaryResource())
            SetCustomControlDisabledImage(GetImgButton2(Me), GetQuinaryResource())
            SetControlLocation(GetImgButton2(Me), New System.Drawing.Point(18, 99))
            SetControlName(GetImgButton2(Me), ResourceStrings.GetString(6884))
            SetControlSize(GetImgButton2(Me), New System.Drawing.Size(80, 80))
            SetControlTabIndex(GetImgButton2(Me), 1)
            SetControlBackColor(GetImgButton4(Me), GetTransparentColor2())
            SetControlBackgroundImage(GetImgButton4(Me), GetPrimaryResource())
            SetCustomControlVisualFlag(GetImgButton4(Me), False)
            SetCustomControlNormalImage(GetImgButton4(Me), Nothing)
            SetCustomControlHoverImage(GetImgButton4(Me), GetSecondaryResource())
            SetCustomControlText(GetImgButton4(Me), ResourceStrings.GetString(6912))
            SetCustomControlPressedImage(GetImgButton4(Me), GetTertiaryResource())
            SetCustomControlBorderWidth(GetImgButton4(Me), 255)
            SetCustomControlBorderColor(GetImgButton4(Me), GetBlackColor())
            SetCustomControlIcon(GetImgButton4(Me), GetPrimaryResource())
            SetCustomControlDisabledImage(GetImgButton4(Me), GetSenaryResource())
            SetControlLocation(GetImgButton4(Me), New System.Drawing.Point(18, 185))
            SetControlName(GetImgButton4(Me), ResourceStrings.GetString(6920))
            SetControlSize(GetImgButton4(Me), New System.Drawing.Size(80, 80))
            SetControlTabIndex(GetImgButton4(Me), 3)
            SetTimerInterval(GetDesignerControl(Me), 1000)
            SetTimerInterval(GetDesignerLabel(Me), 10000)
            SetControlBackColor(GetTabControl(Me), GetTransparentColor2())
            SetIdPrimaryColor(GetTabControl(Me), GetTransparentColor2())
            SetIdSecondaryColor(GetTabControl(Me), GetWhiteColor())
            SetIdHighlightColor(GetTabControl(Me), GetColorFromRgb(141, 178, 227))
            SetIdBorderColor(GetTabControl(Me), GetColorFromRgb(141, 178, 227))
            SetIdEnabledFlag(GetTabControl(Me), True)
            SetControlDock(GetTabControl(Me), System.Windows.Forms.DockStyle.Fill)
            SetIdVisibleFlag(GetTabControl(Me), False)
            SetIdCheckedFlag(GetTabControl(Me), False)
            SetControlLocation(GetTabControl(Me), New System.Drawing.Point(117, 65))
            SetIdRenderer(GetTabControl(Me), Nothing)
            SetControlName(GetTabControl(Me), ResourceStrings.GetString(6948))
            SetControlSize(GetTabControl(Me), New System.Drawing.Size(967, 591))
            SetIdSmoothingMode(GetTabControl(Me), System.Drawing.Drawing2D.SmoothingMode.HighQuality)
            SetIdGradientStartColor(GetTabControl(Me), GetWhiteColor())
            SetIdGradientEndColor(GetTabControl(Me), GetWhiteColor())
            SetIdHoverColor(GetTabControl(Me), GetColorFromRgb(240, 250, 250))
            SetIdPressedColor(GetTabControl(Me), GetColorFromRgb(191, 219, 254))
            SetIdAutoSizeFlag(GetTabControl(Me), True)
            SetIdBackgroundImage(GetTabControl(Me), Nothing)
            SetIdHoverImage(GetTabControl(Me), Nothing)
            SetIdPressedImage(GetTabControl(Me), Nothing)
            SetIdImageSize(GetTabControl(Me), New System.Drawing.Size(14, 14))
            SetIdShowTextFlag(GetTabControl(Me), False)
            SetIdWrapFlag(GetTabControl(Me), True)
            SetIdSpacing(GetTabControl(Me), 25)
            SetIdMinimumSize(GetTabControl(Me), New System.Drawing.Size(0, 0))
            SetControlTabIndex(GetTabControl(Me), 8)
            SetIdMaxWidth(GetTabControl(Me), 1)
            SetIdIndex(GetTabControl(Me), 80)
            SetIdOffset(GetTabControl(Me), -8)
            SetIdLevel(GetTabControl(Me), 20)
            SetIdDepth(GetTabControl(Me), 1)
            SetIdTransparentFlag(GetTabControl(Me), False)
            SetControlCursor(GetSplitter(Me), GetSizeWECursor())
            SetControlLocation(GetSplitter(Me), New System.Drawing.Point(113, 65))
            SetControlName(GetSplitter(Me), ResourceStrings.GetString(6974))
            SetControlSize(GetSplitter(Me), New System.Drawing.Size(4, 591))
            SetColorThemePrimaryColor(GetSplitter(Me), GetTransparentColor2())
            SetColorThemeSecondaryColor(GetSplitter(Me), GetColorFromRgb(189, 189, 189))
            SetColorThemeTertiaryColor(GetSplitter(Me), GetButtonHighlightColor())
            SetColorThemeScale(GetSplitter(Me), 90.0F)
            SetControlTabIndex(GetSplitter(Me), 4)
            SetSplitterTabStop(GetSplitter(Me), False)
            SetAutoScaleDimensions(Me, New System.Drawing.SizeF(6.0F, 12.0F))
            SetAutoScaleMode(Me, System.Windows.Forms.AutoScaleMode.Font)
            SetFormClientSize(Me, New System.Drawing.Size(1084, 682))
            AddControl(GetControlCollection(Me), GetTabControl(Me))
            AddControl(GetControlCollection(Me), GetSplitter(Me))
            AddControl(GetControlCollection(Me), GetNaviBar(Me))
            AddControl(GetControlCollection(Me), GetStatusStrip(Me))
            AddControl(GetControlCollection(Me), GetToolStrip(Me))
            AddControl(GetControlCollection(Me), GetMainMenuStrip(Me))
            SetFormIcon(Me, GetResourceObject(resources, ResourceStrings.GetString(7000)))
            SetFormKeyPreview(Me, True)
            SetFormMainMenuStrip(Me, GetMainMenuStrip(Me))
            SetFormMinimumSize(Me, New System.Drawing.Size(800, 500))
            SetControlName2(Me, ResourceStrings.GetString(7024))
            SetFormStartPosition(Me, System.Windows.Forms.FormStartPosition.CenterScreen)
            SetFormText(Me, ResourceStrings.GetString(3498))
            ResumeControlLayout(GetMainMenuStrip(Me), False)
            PerformControlLayout(GetMainMenuStrip(Me))
            ResumeControlLayout(GetToolStrip(Me), False)
            PerformControlLayout(GetToolStrip(Me))
            ResumeControlLayout(GetStatusStrip(Me), False)
            PerformControlLayout(GetStatusStrip(Me))
            EndComponentInit(GetNaviBar(Me))
            ResumeControlLayout(GetNaviBar(Me), False)
            ResumeControlLayout(GetNaviBandClientArea(GetNaviBand(Me)), False)
            ResumeControlLayout(GetNaviBand(Me), False)
            ResumeControlLayout(GetFlowLayoutPanel(Me), False)
            ResumeControlLayoutAlt(Me, False)
            PerformControlLayoutAlt(Me)
        End Sub

        ''' <summary>
        ''' The shared helpers below cast with DirectCast, so a target or value of the wrong type throws
        ''' InvalidCastException. The menu, toolbar and navigation images are missing art, so their
        ''' getters give Nothing.
        ''' </summary>
        Friend Shared Sub StartApplication()
            AppHost2.StartupHelper.aghp()
        End Sub

        Friend Shared Sub AttachForm(ByVal target As Object)
            AppHost2.StartupHelper.RegisterForm(target)
        End Sub

        Friend Shared Sub EndApplication()
            End
        End Sub

        Friend Shared Sub ShowModal(ByVal target As Object)
            DirectCast(target, System.Windows.Forms.Form).ShowDialog()
        End Sub

        Friend Shared Function GetBillingPanelValue(ByVal target As Object) As Object
            Return DirectCast(target, i.TabControlHost).TabHost
        End Function

        Friend Shared Function ShowFormInHost(ByVal host As Object, ByVal form As Object) As Object
            Return DirectCast(host, i.TabControlHost).AddPage(DirectCast(form, System.Windows.Forms.Form))
        End Function

        Friend Shared Sub SetHostBillingData(ByVal host As Object, ByVal page As k.BillingData)
            DirectCast(host, i.TabControlHost).ShowPage(page)
        End Sub

        Friend Shared Function GetBillingItemName(ByVal target As Object) As Object
            Return DirectCast(target, i.TabControlHost.TabShape).Points
        End Function

        Friend Shared Function GetBillingItemCount(ByVal target As Object) As Integer
            Return DirectCast(target, i.TabControlHost.TabShape).Width
        End Function

        Friend Shared Function CheckPermission(ByVal code As String, ByVal rights As String, ByVal role As String) As Boolean
            Return al.AccessChecker.edk(code, rights, role)
        End Function

        Friend Shared Sub SetItemVisible(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.Windows.Forms.ToolStripItem).Visible = value
        End Sub

        Friend Shared Sub SetControlVisible(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.Windows.Forms.Control).Visible = value
        End Sub

        Friend Shared Function IsControlDisposed(ByVal target As Object) As Boolean
            Return DirectCast(target, System.Windows.Forms.Control).IsDisposed
        End Function

        Friend Shared Function GetStartupPath() As String
            Return System.Windows.Forms.Application.StartupPath
        End Function

        Friend Shared Function InvokeSqlHelper(ByVal path As String, ByVal section As String, ByVal key As String, ByVal defaultValue As String) As Object
            Return Global.Interop.IniFileApi.dpy(path, section, key, defaultValue)
        End Function

        Friend Shared Function ParseNumber(ByVal text As String) As Double
            Return Conversion.Val(text)
        End Function

        Friend Shared Function ConcatStrings(ByVal first As String, ByVal second As String) As String
            Return String.Concat(first, second)
        End Function

        Friend Shared Function CompareStrings(ByVal first As String, ByVal second As String, ByVal textCompare As Boolean) As Integer
            Return Microsoft.VisualBasic.CompilerServices.Operators.CompareString(first, second, textCompare)
        End Function

        Friend Shared Function TrimText(ByVal text As String) As String
            Return Strings.Trim(text)
        End Function

        Friend Shared Sub SetItemText(ByVal target As Object, ByVal value As String)
            DirectCast(target, System.Windows.Forms.ToolStripItem).Text = value
        End Sub

        Friend Shared Sub SetFormText(ByVal target As Object, ByVal value As String)
            DirectCast(target, System.Windows.Forms.Form).Text = value
        End Sub

        Friend Shared Sub SetTimerEnabled(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.Windows.Forms.Timer).Enabled = value
        End Sub

        Friend Shared Sub SetTimerInterval(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, System.Windows.Forms.Timer).Interval = value
        End Sub

        Friend Shared Sub SetWorkerReportsProgress(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
        End Sub

        Friend Shared Sub SetWorkerSupportsCancellation(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
        End Sub

        Friend Shared Function IsWorkerBusy(ByVal target As Object) As Boolean
            Return DirectCast(target, System.ComponentModel.BackgroundWorker).IsBusy
        End Function

        Friend Shared Sub RunWorker(ByVal target As Object)
            DirectCast(target, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub

        Friend Shared Sub ApplyReportFilter(ByVal session As Object, ByVal settings As Object)
            DirectCast(session, App.MySql.MySqlConnectionManager).ApplyInfo(DirectCast(settings, Configuration.SettingsLoader))
        End Sub

        Friend Shared Function IsProductActive(ByVal target As Object) As Boolean
            Return DirectCast(target, DataAccess9.DatabaseConnector).TryOpen()
        End Function

        Friend Shared Function GetProductInfo(ByVal target As Object) As Object
            Return DirectCast(target, DataAccess9.DatabaseConnector).GetMySqlConnection()
        End Function

        Friend Shared Function QueryDataAccess(ByVal key As Object, ByVal connection As Object) As Object
            Return AccountData2.AccountRepository.MapRowToAccount(key, connection)
        End Function

        Friend Shared Function QueryDateUtils(ByVal key As Object, ByVal connection As Object) As Object
            Return App.Data.MySqlDataAccess.MapReaderToRecord(key, connection)
        End Function

        Friend Shared Function CheckDateUtils(ByVal key As Object, ByVal value As Date, ByVal connection As Object) As Boolean
            Return App.Data.MySqlDataAccess.SaveDateRecord(key, value, connection)
        End Function

        Friend Shared Function GetExpiryDate(ByVal target As Object) As String
            Return DirectCast(target, UserAccounts.AccountInfo).ExpiryDate
        End Function

        Friend Shared Function GetTerminalCode(ByVal target As Object) As String
            Return DirectCast(target, Licensing.LicenseInfo).DianNaoShiBieMa
        End Function

        Friend Shared Function ParseDateTime(ByVal value As Object) As Date
            Return Convert.ToDateTime(value)
        End Function

        Friend Shared Function FormatValue(ByVal value As Object, ByVal style As String) As String
            Return Strings.Format(value, style)
        End Function

        Friend Shared Function ToDate(ByVal value As Object) As Date
            Return Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(value)
        End Function

        Friend Shared Function CompareDates(ByVal first As Date, ByVal second As Date) As Integer
            Return Date.Compare(first, second)
        End Function

        Friend Shared Function ExecuteReader17(ByVal target As Object) As Object
            Return DirectCast(target, Global.MySql.Data.MySqlClient.MySqlCommand).ExecuteReader()
        End Function

        Friend Shared Function ReadRecord(ByVal target As Object) As Boolean
            Return DirectCast(target, Global.MySql.Data.MySqlClient.MySqlDataReader).Read()
        End Function

        Friend Shared Function GetRecordDateTime(ByVal target As Object, ByVal index As Integer) As Date
            Return DirectCast(target, Global.MySql.Data.MySqlClient.MySqlDataReader).GetDateTime(index)
        End Function

        Friend Shared Sub CloseReader(ByVal target As Object)
            DirectCast(target, Global.MySql.Data.MySqlClient.MySqlDataReader).Close()
        End Sub

        Friend Shared Sub LogError(ByVal message As String)
            System.Diagnostics.Trace.WriteLine(message)
        End Sub

        Friend Shared Sub SetMainMenuStrip(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).MenuStrip1 = DirectCast(value, System.Windows.Forms.MenuStrip)
        End Sub

        Friend Shared Function GetMainMenuStrip(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MenuStrip1
        End Function

        Friend Shared Sub SetSystemSettingsMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).系统设置ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetSystemSettingsMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).系统设置ToolStripMenuItem
        End Function

        Friend Shared Sub SetChangePasswordMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).修改密码ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetChangePasswordMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).修改密码ToolStripMenuItem
        End Function

        Friend Shared Sub SetDatabaseMaintenanceMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).数据库维护ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetDatabaseMaintenanceMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).数据库维护ToolStripMenuItem
        End Function

        Friend Shared Sub SetPrintTemplateMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).打印模板ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetPrintTemplateMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).打印模板ToolStripMenuItem
        End Function

        Friend Shared Sub SetVipManagementMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).VIP管理ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetVipMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).VIP管理ToolStripMenuItem
        End Function

        Friend Shared Sub SetProductInfoMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).商品信息维护ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetProductInfoMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).商品信息维护ToolStripMenuItem
        End Function

        Friend Shared Sub SetBasicInfoMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).基础信息维护ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetBasicInfoMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).基础信息维护ToolStripMenuItem
        End Function

        Friend Shared Sub SetStoreInfoMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).本店信息维护ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetStoreInfoMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).本店信息维护ToolStripMenuItem
        End Function

        Friend Shared Sub SetPurchaseManagementMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).进货管理ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetPurchaseManagementMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).进货管理ToolStripMenuItem
        End Function

        Friend Shared Sub SetPurchaseInMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).采购进货ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetPurchaseInMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).采购进货ToolStripMenuItem
        End Function

        Friend Shared Sub SetPurchaseRecordMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).进货记录ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetPurchaseRecordMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).进货记录ToolStripMenuItem
        End Function

        Friend Shared Sub SetPurchaseReturnMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).采购退货ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetPurchaseReturnMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).采购退货ToolStripMenuItem
        End Function

        Friend Shared Sub SetReturnRecordMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).退货记录ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetReturnRecordMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).退货记录ToolStripMenuItem
        End Function

        Friend Shared Sub SetSalesManagementMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).销售管理ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetSalesManagementMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).销售管理ToolStripMenuItem
        End Function

        Friend Shared Sub SetFrontSalesMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).前台销售ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetFrontSalesMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).前台销售ToolStripMenuItem
        End Function

        Friend Shared Sub SetSalesRecordMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).销售记录ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetSalesRecordMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).销售记录ToolStripMenuItem
        End Function

        Friend Shared Sub SetShiftManagementMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).交班管理ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetShiftManagementMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).交班管理ToolStripMenuItem
        End Function

        Friend Shared Sub SetStockManagementMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).库存管理ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetStockManagementMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).库存管理ToolStripMenuItem
        End Function

        Friend Shared Sub SetStockAdjustMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).库存调整ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetStockAdjustMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).库存调整ToolStripMenuItem
        End Function

        Friend Shared Sub SetStockCountMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).库存盘存ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetStockCountMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).库存盘存ToolStripMenuItem
        End Function

        Friend Shared Sub SetStockQueryMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).库存查询ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetStockQueryMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).库存查询ToolStripMenuItem
        End Function

        Friend Shared Sub SetDataStatsMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).数据统计ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetDataStatsMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).数据统计ToolStripMenuItem
        End Function

        Friend Shared Sub SetSalesStatsMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).销售统计ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetSalesStatsMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).销售统计ToolStripMenuItem
        End Function

        Friend Shared Sub SetPurchaseStatsMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).进货统计ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetPurchaseStatsMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).进货统计ToolStripMenuItem
        End Function

        Friend Shared Sub SetStockStatsMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).库存统计ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetStockStatsMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).库存统计ToolStripMenuItem
        End Function

        Friend Shared Sub SetHelpMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).帮助ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetHelpMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).帮助ToolStripMenuItem
        End Function

        Friend Shared Sub SetAboutMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).关于ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetAboutMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).关于ToolStripMenuItem
        End Function

        Friend Shared Sub SetRenewalMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).购买续费ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetRenewalMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).购买续费ToolStripMenuItem
        End Function

        Friend Shared Sub SetUpdateMenuItem(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).更新升级ToolStripMenuItem = DirectCast(value, System.Windows.Forms.ToolStripMenuItem)
        End Sub

        Friend Shared Function GetUpdateMenuItem(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).更新升级ToolStripMenuItem
        End Function

        Friend Shared Sub SetToolStrip(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStrip1 = DirectCast(value, System.Windows.Forms.ToolStrip)
        End Sub

        Friend Shared Function GetToolStrip(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ToolStrip1
        End Function

        Friend Shared Sub SetToolStripButton1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton1 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Function GetToolStripButton1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ToolStripButton1
        End Function

        Friend Shared Sub SetToolStripSeparator1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripSeparator1 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
        End Sub

        Friend Shared Function GetToolStripSeparator1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ToolStripSeparator1
        End Function

        Friend Shared Sub SetToolStripButton2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton2 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Function GetToolStripButton2(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ToolStripButton2
        End Function

        Friend Shared Sub SetToolStripSeparator2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripSeparator2 = DirectCast(value, System.Windows.Forms.ToolStripSeparator)
        End Sub

        Friend Shared Function GetToolStripSeparator2(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ToolStripSeparator2
        End Function

        Friend Shared Sub SetToolStripButton3(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripButton3 = DirectCast(value, System.Windows.Forms.ToolStripButton)
        End Sub

        Friend Shared Function GetToolStripButton3(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ToolStripButton3
        End Function

        Friend Shared Sub SetStatusStrip(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).StatusStrip1 = DirectCast(value, System.Windows.Forms.StatusStrip)
        End Sub

        Friend Shared Function GetStatusStrip(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).StatusStrip1
        End Function

        Friend Shared Sub SetStatusLabel1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripStatusLabel1 = DirectCast(value, System.Windows.Forms.ToolStripStatusLabel)
        End Sub

        Friend Shared Function GetStatusLabel1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ToolStripStatusLabel1
        End Function

        Friend Shared Sub SetStatusLabel2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolStripStatusLabel2 = DirectCast(value, System.Windows.Forms.ToolStripStatusLabel)
        End Sub

        Friend Shared Function GetStatusLabel2(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).ToolStripStatusLabel2
        End Function

        Friend Shared Sub SetNaviBar(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).NaviBar1 = DirectCast(value, BS.NavigationBar.NaviBar)
        End Sub

        Friend Shared Function GetNaviBar(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).NaviBar1
        End Function

        Friend Shared Sub SetNaviBand(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).NaviBand1 = DirectCast(value, BS.NavigationBar.NaviBand)
        End Sub

        Friend Shared Function GetNaviBand(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).NaviBand1
        End Function

        Friend Shared Sub SetFlowLayoutPanel(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).FlowLayoutPanel1 = DirectCast(value, System.Windows.Forms.FlowLayoutPanel)
        End Sub

        Friend Shared Function GetFlowLayoutPanel(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).FlowLayoutPanel1
        End Function

        Friend Shared Sub SetImgButton1(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).BsImgButton1 = DirectCast(value, Buttons.ImageButton)
        End Sub

        Friend Shared Function GetImgButton1(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).BsImgButton1
        End Function

        Friend Shared Sub SetImgButton2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).BsImgButton2 = DirectCast(value, Buttons.ImageButton)
        End Sub

        Friend Shared Function GetImgButton2(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).BsImgButton2
        End Function

        Friend Shared Sub SetImgButton4(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).BsImgButton4 = DirectCast(value, Buttons.ImageButton)
        End Sub

        Friend Shared Function GetImgButton4(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).BsImgButton4
        End Function

        Friend Shared Sub SetTimer(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).Timer1 = DirectCast(value, System.Windows.Forms.Timer)
        End Sub

        Friend Shared Function GetDesignerControl(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).Timer1
        End Function

        Friend Shared Sub SetBackgroundWorker(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).BackgroundWorker1 = DirectCast(value, System.ComponentModel.BackgroundWorker)
        End Sub

        Friend Shared Function GetDesignerStatus(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).BackgroundWorker1
        End Function

        Friend Shared Sub SetTimer2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).Timer2 = DirectCast(value, System.Windows.Forms.Timer)
        End Sub

        Friend Shared Function GetDesignerLabel(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).Timer2
        End Function

        Friend Shared Sub SetBackgroundWorker2(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).BackgroundWorker2 = DirectCast(value, System.ComponentModel.BackgroundWorker)
        End Sub

        Friend Shared Function GetDesignerText(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).BackgroundWorker2
        End Function

        Friend Shared Sub SetToolTip(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).ToolTip1 = DirectCast(value, System.Windows.Forms.ToolTip)
        End Sub

        Friend Shared Sub SetTabControl(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).TabControl1 = DirectCast(value, i.TabControlHost)
        End Sub

        Friend Shared Function GetTabControl(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).TabControl1
        End Function

        Friend Shared Sub SetSplitter(ByVal target As Object, ByVal value As Object)
            DirectCast(target, MainForm).MtSplitter1 = DirectCast(value, Splitters.ThreeDSplitter)
        End Sub

        Friend Shared Function GetSplitter(ByVal target As Object) As Object
            Return DirectCast(target, MainForm).MtSplitter1
        End Function

        Friend Shared Function ResolveTypeHandle(ByVal token As Integer) As System.RuntimeTypeHandle
            Return GetType(MainForm).TypeHandle
        End Function

        Friend Shared Function TypeFromHandle(ByVal handle As System.RuntimeTypeHandle) As System.Type
            Return System.Type.GetTypeFromHandle(handle)
        End Function

        Friend Shared Function GetResourceObject(ByVal resources As Object, ByVal name As String) As Object
            Return DirectCast(resources, System.ComponentModel.ComponentResourceManager).GetObject(name)
        End Function

        Friend Shared Sub SuspendControlLayout(ByVal target As Object)
            DirectCast(target, System.Windows.Forms.Control).SuspendLayout()
        End Sub

        Friend Shared Sub SuspendOwnerLayout(ByVal target As Object)
            DirectCast(target, System.Windows.Forms.Control).SuspendLayout()
        End Sub

        Friend Shared Sub ResumeControlLayout(ByVal target As Object, ByVal performLayout As Boolean)
            DirectCast(target, System.Windows.Forms.Control).ResumeLayout(performLayout)
        End Sub

        Friend Shared Sub ResumeControlLayoutAlt(ByVal target As Object, ByVal performLayout As Boolean)
            DirectCast(target, System.Windows.Forms.Control).ResumeLayout(performLayout)
        End Sub

        Friend Shared Sub PerformControlLayout(ByVal target As Object)
            DirectCast(target, System.Windows.Forms.Control).PerformLayout()
        End Sub

        Friend Shared Sub PerformControlLayoutAlt(ByVal target As Object)
            DirectCast(target, System.Windows.Forms.Control).PerformLayout()
        End Sub

        Friend Shared Sub BeginComponentInit(ByVal target As Object)
            DirectCast(target, System.ComponentModel.ISupportInitialize).BeginInit()
        End Sub

        Friend Shared Sub EndComponentInit(ByVal target As Object)
            DirectCast(target, System.ComponentModel.ISupportInitialize).EndInit()
        End Sub

        Friend Shared Function GetControls(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.Control).Controls
        End Function

        Friend Shared Function GetControlCollection(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.Control).Controls
        End Function

        Friend Shared Sub AddControl(ByVal target As Object, ByVal value As Object)
            DirectCast(target, System.Windows.Forms.Control.ControlCollection).Add(DirectCast(value, System.Windows.Forms.Control))
        End Sub

        Friend Shared Function GetToolStripItems(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.ToolStrip).Items
        End Function

        Friend Shared Function GetDropDownItems(ByVal target As Object) As Object
            Return DirectCast(target, System.Windows.Forms.ToolStripMenuItem).DropDownItems
        End Function

        Friend Shared Sub AddToolStripItems(ByVal target As Object, ByVal items As System.Windows.Forms.ToolStripItem())
            DirectCast(target, System.Windows.Forms.ToolStripItemCollection).AddRange(items)
        End Sub

        Friend Shared Sub SetControlLocation(ByVal target As Object, ByVal value As System.Drawing.Point)
            DirectCast(target, System.Windows.Forms.Control).Location = value
        End Sub

        Friend Shared Sub SetControlName(ByVal target As Object, ByVal value As String)
            DirectCast(target, System.Windows.Forms.Control).Name = value
        End Sub

        Friend Shared Sub SetControlSize(ByVal target As Object, ByVal value As System.Drawing.Size)
            DirectCast(target, System.Windows.Forms.Control).Size = value
        End Sub

        Friend Shared Sub SetControlTabIndex(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, System.Windows.Forms.Control).TabIndex = value
        End Sub

        Friend Shared Sub SetControlText(ByVal target As Object, ByVal value As String)
            DirectCast(target, System.Windows.Forms.Control).Text = value
        End Sub

        Friend Shared Sub SetControlDock(ByVal target As Object, ByVal value As System.Windows.Forms.DockStyle)
            DirectCast(target, System.Windows.Forms.Control).Dock = value
        End Sub

        Friend Shared Sub SetControlBackColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, System.Windows.Forms.Control).BackColor = value
        End Sub

        Friend Shared Sub SetControlBackgroundImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, System.Windows.Forms.Control).BackgroundImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetControlBackgroundImageLayout(ByVal target As Object, ByVal value As System.Windows.Forms.ImageLayout)
            DirectCast(target, System.Windows.Forms.Control).BackgroundImageLayout = value
        End Sub

        Friend Shared Sub SetControlPadding(ByVal target As Object, ByVal value As System.Windows.Forms.Padding)
            DirectCast(target, System.Windows.Forms.Control).Padding = value
        End Sub

        Friend Shared Sub SetControlCursor(ByVal target As Object, ByVal value As System.Windows.Forms.Cursor)
            DirectCast(target, System.Windows.Forms.Control).Cursor = value
        End Sub

        Friend Shared Sub SetControlName2(ByVal target As Object, ByVal value As String)
            DirectCast(target, System.Windows.Forms.Control).Name = value
        End Sub

        Friend Shared Sub SetItemName(ByVal target As Object, ByVal value As String)
            DirectCast(target, System.Windows.Forms.ToolStripItem).Name = value
        End Sub

        Friend Shared Sub SetItemSize(ByVal target As Object, ByVal value As System.Drawing.Size)
            DirectCast(target, System.Windows.Forms.ToolStripItem).Size = value
        End Sub

        Friend Shared Sub SetItemImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, System.Windows.Forms.ToolStripItem).Image = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetItemTransparentColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, System.Windows.Forms.ToolStripItem).ImageTransparentColor = value
        End Sub

        Friend Shared Sub SetItemTextImageRelation(ByVal target As Object, ByVal value As System.Windows.Forms.TextImageRelation)
            DirectCast(target, System.Windows.Forms.ToolStripItem).TextImageRelation = value
        End Sub

        Friend Shared Sub SetItemToolTipText(ByVal target As Object, ByVal value As String)
            DirectCast(target, System.Windows.Forms.ToolStripItem).ToolTipText = value
        End Sub

        Friend Shared Sub SetStatusLabelBorderSides(ByVal target As Object, ByVal value As System.Windows.Forms.ToolStripStatusLabelBorderSides)
            DirectCast(target, System.Windows.Forms.ToolStripStatusLabel).BorderSides = value
        End Sub

        Friend Shared Function GetNaviBandClientArea(ByVal target As Object) As Object
            Return DirectCast(target, BS.NavigationBar.NaviBand).ClientArea
        End Function

        Friend Shared Sub SetNaviBarActiveBand(ByVal target As Object, ByVal value As Object)
            DirectCast(target, BS.NavigationBar.NaviBar).ActiveBand = DirectCast(value, BS.NavigationBar.NaviBand)
        End Sub

        Friend Shared Sub SetNaviBarVisibleLargeButtons(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, BS.NavigationBar.NaviBar).VisibleLargeButtons = value
        End Sub

        Friend Shared Sub SetNaviControlLayoutStyle(ByVal target As Object, ByVal value As BS.NavigationBar.NaviLayoutStyle)
            target.LayoutStyle = value
        End Sub

        Friend Shared Sub SetNaviBandSmallImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, BS.NavigationBar.NaviBand).SmallImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetCustomControlVisualFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, Buttons.ImageButton).IsSelected = value
        End Sub

        Friend Shared Sub SetCustomControlNormalImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Buttons.ImageButton).NormalImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetCustomControlHoverImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Buttons.ImageButton).HoverImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetCustomControlText(ByVal target As Object, ByVal value As String)
            DirectCast(target, Buttons.ImageButton).CaptionText = value
        End Sub

        Friend Shared Sub SetCustomControlPressedImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Buttons.ImageButton).PressedImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetCustomControlBorderWidth(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, Buttons.ImageButton).Alpha = value
        End Sub

        Friend Shared Sub SetCustomControlBorderColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, Buttons.ImageButton).CaptionColor = value
        End Sub

        Friend Shared Sub SetCustomControlIcon(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Buttons.ImageButton).SelectedImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetCustomControlDisabledImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, Buttons.ImageButton).DisabledImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetIdPrimaryColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, i.TabControlHost).HeaderColor = value
        End Sub

        Friend Shared Sub SetIdSecondaryColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, i.TabControlHost).InactiveTabColor = value
        End Sub

        Friend Shared Sub SetIdHighlightColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, i.TabControlHost).BorderColor = value
        End Sub

        Friend Shared Sub SetIdBorderColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, i.TabControlHost).HoverColor = value
        End Sub

        Friend Shared Sub SetIdEnabledFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, i.TabControlHost).Enabled = value
        End Sub

        Friend Shared Sub SetIdVisibleFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, i.TabControlHost).ShowCloseButton = value
        End Sub

        Friend Shared Sub SetIdCheckedFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, i.TabControlHost).Multiline = value
        End Sub

        Friend Shared Sub SetIdRenderer(ByVal target As Object, ByVal value As Object)
            DirectCast(target, i.TabControlHost).Renderer = value
        End Sub

        Friend Shared Sub SetIdSmoothingMode(ByVal target As Object, ByVal value As System.Drawing.Drawing2D.SmoothingMode)
            DirectCast(target, i.TabControlHost).Smoothing = value
        End Sub

        Friend Shared Sub SetIdGradientStartColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, i.TabControlHost).TextColor = value
        End Sub

        Friend Shared Sub SetIdGradientEndColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, i.TabControlHost).DisabledColor = value
        End Sub

        Friend Shared Sub SetIdHoverColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, i.TabControlHost).ShadowColor = value
        End Sub

        Friend Shared Sub SetIdPressedColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, i.TabControlHost).FocusColor = value
        End Sub

        Friend Shared Sub SetIdAutoSizeFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, i.TabControlHost).AutoSize = value
        End Sub

        Friend Shared Sub SetIdBackgroundImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, i.TabControlHost).TabBackgroundImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetIdHoverImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, i.TabControlHost).NormalImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetIdPressedImage(ByVal target As Object, ByVal value As Object)
            DirectCast(target, i.TabControlHost).HoverImage = DirectCast(value, System.Drawing.Image)
        End Sub

        Friend Shared Sub SetIdImageSize(ByVal target As Object, ByVal value As System.Drawing.Size)
            DirectCast(target, i.TabControlHost).ImageSize = value
        End Sub

        Friend Shared Sub SetIdShowTextFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, i.TabControlHost).ShowFocus = value
        End Sub

        Friend Shared Sub SetIdWrapFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, i.TabControlHost).Wrap = value
        End Sub

        Friend Shared Sub SetIdSpacing(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, i.TabControlHost).ItemHeight = value
        End Sub

        Friend Shared Sub SetIdMinimumSize(ByVal target As Object, ByVal value As System.Drawing.Size)
            DirectCast(target, i.TabControlHost).ItemSize = value
        End Sub

        Friend Shared Sub SetIdMaxWidth(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, i.TabControlHost).MaxWidth = value
        End Sub

        Friend Shared Sub SetIdIndex(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, i.TabControlHost).TabWidth = value
        End Sub

        Friend Shared Sub SetIdOffset(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, i.TabControlHost).TabMargin = value
        End Sub

        Friend Shared Sub SetIdLevel(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, i.TabControlHost).Spacing = value
        End Sub

        Friend Shared Sub SetIdDepth(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, i.TabControlHost).ColumnCount = value
        End Sub

        Friend Shared Sub SetIdTransparentFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, i.TabControlHost).AllowReorder = value
        End Sub

        Friend Shared Sub SetColorThemePrimaryColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, Splitters.ThreeDSplitter).OutlineColor = value
        End Sub

        Friend Shared Sub SetColorThemeSecondaryColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, Splitters.ThreeDSplitter).DarkColor = value
        End Sub

        Friend Shared Sub SetColorThemeTertiaryColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, Splitters.ThreeDSplitter).LightColor = value
        End Sub

        Friend Shared Sub SetColorThemeScale(ByVal target As Object, ByVal value As Single)
            DirectCast(target, Splitters.ThreeDSplitter).GradientAngle = value
        End Sub

        Friend Shared Sub SetSplitterTabStop(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, Splitters.ThreeDSplitter).TabStop = value
        End Sub

        Friend Shared Sub SetAutoScaleDimensions(ByVal target As Object, ByVal value As System.Drawing.SizeF)
            DirectCast(target, System.Windows.Forms.Form).AutoScaleDimensions = value
        End Sub

        Friend Shared Sub SetAutoScaleMode(ByVal target As Object, ByVal value As System.Windows.Forms.AutoScaleMode)
            DirectCast(target, System.Windows.Forms.Form).AutoScaleMode = value
        End Sub

        Friend Shared Sub SetFormClientSize(ByVal target As Object, ByVal value As System.Drawing.Size)
            DirectCast(target, System.Windows.Forms.Form).ClientSize = value
        End Sub

        Friend Shared Sub SetFormIcon(ByVal target As Object, ByVal value As Object)
            DirectCast(target, System.Windows.Forms.Form).Icon = DirectCast(value, System.Drawing.Icon)
        End Sub

        Friend Shared Sub SetFormKeyPreview(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, System.Windows.Forms.Form).KeyPreview = value
        End Sub

        Friend Shared Sub SetFormMainMenuStrip(ByVal target As Object, ByVal value As Object)
            DirectCast(target, System.Windows.Forms.Form).MainMenuStrip = DirectCast(value, System.Windows.Forms.MenuStrip)
        End Sub

        Friend Shared Sub SetFormMinimumSize(ByVal target As Object, ByVal value As System.Drawing.Size)
            DirectCast(target, System.Windows.Forms.Form).MinimumSize = value
        End Sub

        Friend Shared Sub SetFormStartPosition(ByVal target As Object, ByVal value As System.Windows.Forms.FormStartPosition)
            DirectCast(target, System.Windows.Forms.Form).StartPosition = value
        End Sub

        Friend Shared Function GetColorFromRgb(ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer) As System.Drawing.Color
            Return System.Drawing.Color.FromArgb(red, green, blue)
        End Function

        Friend Shared Function GetTransparentColor() As System.Drawing.Color
            Return System.Drawing.Color.Magenta
        End Function

        Friend Shared Function GetTransparentColor2() As System.Drawing.Color
            Return System.Drawing.Color.Transparent
        End Function

        Friend Shared Function GetWhiteColor() As System.Drawing.Color
            Return System.Drawing.Color.White
        End Function

        Friend Shared Function GetBlackColor() As System.Drawing.Color
            Return System.Drawing.Color.Black
        End Function

        Friend Shared Function GetButtonHighlightColor() As System.Drawing.Color
            Return System.Drawing.SystemColors.ButtonHighlight
        End Function

        Friend Shared Function GetSizeWECursor() As System.Windows.Forms.Cursor
            Return System.Windows.Forms.Cursors.SizeWE
        End Function

        Friend Shared Function GetResourceObject1() As Object
            Return Nothing
        End Function

        Friend Shared Function GetResourceObject2() As Object
            Return Nothing
        End Function

        Friend Shared Function GetResourceObject3() As Object
            Return Nothing
        End Function

        Friend Shared Function GetResourceObject4() As Object
            Return Nothing
        End Function

        Friend Shared Function GetResourceObject5() As Object
            Return Nothing
        End Function

        Friend Shared Function GetResourceObject6() As Object
            Return Nothing
        End Function

        Friend Shared Function GetResourceObject7() As Object
            Return Nothing
        End Function

        Friend Shared Function GetPrimaryResource() As Object
            Return Nothing
        End Function

        Friend Shared Function GetSecondaryResource() As Object
            Return Nothing
        End Function

        Friend Shared Function GetTertiaryResource() As Object
            Return Nothing
        End Function

        Friend Shared Function GetQuaternaryResource() As Object
            Return Nothing
        End Function

        Friend Shared Function GetQuinaryResource() As Object
            Return Nothing
        End Function

        Friend Shared Function GetSenaryResource() As Object
            Return Nothing
        End Function
    End Class
End Namespace

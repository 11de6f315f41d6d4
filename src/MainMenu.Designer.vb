Partial Class MainMenu
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainMenu))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.CurrencyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PaymentsCategoriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AccountsTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PurchaseTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PurchaseLimitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WarehouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InventoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InventoryDifferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TitlesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OccupationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SizesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZonesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BinsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoyaltiCardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GiftCardsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ServiceCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PicturesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PartnersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjectTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjectClassToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TransferAccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.SecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EventSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewCompanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActivitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasswordVaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangeCompanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjectsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EstimationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataCollectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SynchronizeDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LogOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InvoicingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReceiptsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.PurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReturnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.CreditNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConsignmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DestructionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrderTakingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaleOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProformaInvoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.StockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChangePriceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CoeffecientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ManualPriceChangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.CountriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BrandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DosageFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.MedicalInformationsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WghtVolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TherapeuticFamilyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GenericNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DiseasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.FormulasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WarehouseTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InventoryCountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AccountingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListOfSalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListOfCollectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CashMovementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.StatementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatementofAccountToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.StatementofDebtorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatementOfCreditorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VATReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.BankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepositToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReturnedChecksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ChecksReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GlobalReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.PaymentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExpensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.PreviousBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ChartOfAccountsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JournalVoucherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GeneralLedgerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportQBooksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatementOfAccountToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TrialBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProfitandLossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BalanceSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReportsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MovementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExpiryDatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MissingItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OffersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ItemsListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.GraphsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.YearlyTurnoverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NbrOfClientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InvertoryAtADateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.BelbeNorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ThirdPartyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClientsFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OrganizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SuppliersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContractorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WorkersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.EmployeesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SalesmanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.PatientProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AttendanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnterTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TimeReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnnouncementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RecurringServicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RFQToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemarksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.GetLatestVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SoftwareMaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PublishAndUploadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DownloadFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SendReceiveDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnderConstructionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LicensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SoftwareConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ServerConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FTPServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TCPServerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TCPClientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CustomReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CallerIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjectsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripTxtEmpName = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripTxtYear = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SideBar = New System.Windows.Forms.ToolStrip
        Me.ToolStripBtnProject = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnDelivery = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnCalls = New System.Windows.Forms.ToolStripButton
        Me.btnTest = New System.Windows.Forms.ToolStripButton
        Me.btnStock = New System.Windows.Forms.ToolStripButton
        Me.btnPurchase = New System.Windows.Forms.ToolStripButton
        Me.btnSales = New System.Windows.Forms.ToolStripButton
        Me.btnReceipts = New System.Windows.Forms.ToolStripButton
        Me.btnPayment = New System.Windows.Forms.ToolStripButton
        Me.btnListOfSales = New System.Windows.Forms.ToolStripButton
        Me.btnCash = New System.Windows.Forms.ToolStripButton
        Me.btnCalculator = New System.Windows.Forms.ToolStripButton
        Me.ToolStripBtnReservations = New System.Windows.Forms.ToolStripButton
        Me.btnExit = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripProgressBar2 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.BannersTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBoxBanners = New System.Windows.Forms.PictureBox
        Me.btnPlay = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.PanelBannersNavigator = New System.Windows.Forms.Panel
        Me.SynchTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BWorkerSoftwareUpdate = New System.ComponentModel.BackgroundWorker
        Me.BWorkerUpdate = New System.ComponentModel.BackgroundWorker
        Me.AttendanceTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.SideBar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBoxBanners, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBannersNavigator.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip
        Me.MenuStrip.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.InvoicingToolStripMenuItem, Me.StockToolStripMenuItem, Me.AccountingToolStripMenuItem, Me.ReportsToolStripMenuItem1, Me.ThirdPartyToolStripMenuItem, Me.HelpMenu, Me.WindowsMenu, Me.ToolStripTxtEmpName, Me.ToolStripTxtYear, New System.Windows.Forms.ToolStripControlHost(Me.nupYears) With {.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right}})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip.Size = New System.Drawing.Size(1014, 26)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        'FileMenu
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationToolStripMenuItem, Me.ChangeCompanyToolStripMenuItem, Me.ProjectsToolStripMenuItem, Me.EstimationsToolStripMenuItem, Me.ToolStripSeparator3, Me.ImportExportToolStripMenuItem, Me.DataCollectorToolStripMenuItem, Me.SynchronizeDataToolStripMenuItem, Me.BackupToolStripMenuItem, Me.ToolStripSeparator4, Me.ChangePasswordToolStripMenuItem, Me.LogOffToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 22)
        Me.FileMenu.Text = "&File"
        'ConfigurationToolStripMenuItem
        Me.ConfigurationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SoftwareToolStripMenuItem, Me.CompanyToolStripMenuItem, Me.DisplayToolStripMenuItem, Me.ToolStripSeparator18, Me.CurrencyToolStripMenuItem, Me.PaymentsCategoriesToolStripMenuItem, Me.AccountsTypeToolStripMenuItem, Me.PurchaseTypeToolStripMenuItem, Me.PurchaseLimitToolStripMenuItem, Me.WarehouseToolStripMenuItem, Me.InventoryToolStripMenuItem, Me.InventoryDifferenceToolStripMenuItem, Me.TitlesToolStripMenuItem, Me.OccupationsToolStripMenuItem, Me.SizesToolStripMenuItem, Me.ColorsToolStripMenuItem, Me.ZonesToolStripMenuItem, Me.BinsToolStripMenuItem, Me.LoyaltiCardsToolStripMenuItem, Me.GiftCardsToolStripMenuItem, Me.ServiceCategoryToolStripMenuItem, Me.PicturesToolStripMenuItem, Me.PartnersToolStripMenuItem, Me.ProjectTypeToolStripMenuItem, Me.ProjectClassToolStripMenuItem, Me.TransferAccountsToolStripMenuItem, Me.ToolStripSeparator19, Me.SecurityToolStripMenuItem, Me.EventSetupToolStripMenuItem, Me.NewCompanyToolStripMenuItem, Me.ActivitiesToolStripMenuItem, Me.MonitorToolStripMenuItem, Me.PasswordVaultToolStripMenuItem})
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        'SoftwareToolStripMenuItem
        Me.SoftwareToolStripMenuItem.Name = "SoftwareToolStripMenuItem"
        Me.SoftwareToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.SoftwareToolStripMenuItem.Text = "Software"
        'CompanyToolStripMenuItem
        Me.CompanyToolStripMenuItem.Name = "CompanyToolStripMenuItem"
        Me.CompanyToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CompanyToolStripMenuItem.Text = "Company"
        'DisplayToolStripMenuItem
        Me.DisplayToolStripMenuItem.Image = My.Resources.Resources.colors32
        Me.DisplayToolStripMenuItem.Name = "DisplayToolStripMenuItem"
        Me.DisplayToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.DisplayToolStripMenuItem.Text = "Display"
        'ToolStripSeparator18
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(181, 6)
        'CurrencyToolStripMenuItem
        Me.CurrencyToolStripMenuItem.Name = "CurrencyToolStripMenuItem"
        Me.CurrencyToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.CurrencyToolStripMenuItem.Text = "Currency"
        'PaymentsCategoriesToolStripMenuItem
        Me.PaymentsCategoriesToolStripMenuItem.Name = "PaymentsCategoriesToolStripMenuItem"
        Me.PaymentsCategoriesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PaymentsCategoriesToolStripMenuItem.Text = "Payment Categories"
        'AccountsTypeToolStripMenuItem
        Me.AccountsTypeToolStripMenuItem.Name = "AccountsTypeToolStripMenuItem"
        Me.AccountsTypeToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.AccountsTypeToolStripMenuItem.Text = "Accounts Type"
        'PurchaseTypeToolStripMenuItem
        Me.PurchaseTypeToolStripMenuItem.Name = "PurchaseTypeToolStripMenuItem"
        Me.PurchaseTypeToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PurchaseTypeToolStripMenuItem.Text = "Purchase Type"
        'PurchaseLimitToolStripMenuItem
        Me.PurchaseLimitToolStripMenuItem.Name = "PurchaseLimitToolStripMenuItem"
        Me.PurchaseLimitToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PurchaseLimitToolStripMenuItem.Text = "Purchase Limit"
        'WarehouseToolStripMenuItem
        Me.WarehouseToolStripMenuItem.Name = "WarehouseToolStripMenuItem"
        Me.WarehouseToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.WarehouseToolStripMenuItem.Text = "Warehouse"
        'InventoryToolStripMenuItem
        Me.InventoryToolStripMenuItem.Name = "InventoryToolStripMenuItem"
        Me.InventoryToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.InventoryToolStripMenuItem.Text = "Inventory"
        'InventoryDifferenceToolStripMenuItem
        Me.InventoryDifferenceToolStripMenuItem.Name = "InventoryDifferenceToolStripMenuItem"
        Me.InventoryDifferenceToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.InventoryDifferenceToolStripMenuItem.Text = "Inventory Difference"
        'TitlesToolStripMenuItem
        Me.TitlesToolStripMenuItem.Name = "TitlesToolStripMenuItem"
        Me.TitlesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.TitlesToolStripMenuItem.Text = "Titles"
        'OccupationsToolStripMenuItem
        Me.OccupationsToolStripMenuItem.Name = "OccupationsToolStripMenuItem"
        Me.OccupationsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.OccupationsToolStripMenuItem.Text = "Occupations"
        'SizesToolStripMenuItem
        Me.SizesToolStripMenuItem.Name = "SizesToolStripMenuItem"
        Me.SizesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.SizesToolStripMenuItem.Text = "Sizes"
        Me.SizesToolStripMenuItem.Visible = False
        'ColorsToolStripMenuItem
        Me.ColorsToolStripMenuItem.Name = "ColorsToolStripMenuItem"
        Me.ColorsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ColorsToolStripMenuItem.Text = "Colors"
        Me.ColorsToolStripMenuItem.Visible = False
        'ZonesToolStripMenuItem
        Me.ZonesToolStripMenuItem.Name = "ZonesToolStripMenuItem"
        Me.ZonesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ZonesToolStripMenuItem.Text = "Zones"
        'BinsToolStripMenuItem
        Me.BinsToolStripMenuItem.Name = "BinsToolStripMenuItem"
        Me.BinsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.BinsToolStripMenuItem.Text = "Bins"
        'LoyaltiCardsToolStripMenuItem
        Me.LoyaltiCardsToolStripMenuItem.Name = "LoyaltiCardsToolStripMenuItem"
        Me.LoyaltiCardsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.LoyaltiCardsToolStripMenuItem.Text = "Loyalty Cards"
        'GiftCardsToolStripMenuItem
        Me.GiftCardsToolStripMenuItem.Name = "GiftCardsToolStripMenuItem"
        Me.GiftCardsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.GiftCardsToolStripMenuItem.Text = "Gift Cards"
        'ServiceCategoryToolStripMenuItem
        Me.ServiceCategoryToolStripMenuItem.Name = "ServiceCategoryToolStripMenuItem"
        Me.ServiceCategoryToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ServiceCategoryToolStripMenuItem.Text = "Service Category"
        'PicturesToolStripMenuItem
        Me.PicturesToolStripMenuItem.Name = "PicturesToolStripMenuItem"
        Me.PicturesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PicturesToolStripMenuItem.Text = "Pictures"
        'PartnersToolStripMenuItem
        Me.PartnersToolStripMenuItem.Name = "PartnersToolStripMenuItem"
        Me.PartnersToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PartnersToolStripMenuItem.Text = "Partners"
        'ProjectTypeToolStripMenuItem
        Me.ProjectTypeToolStripMenuItem.Name = "ProjectTypeToolStripMenuItem"
        Me.ProjectTypeToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ProjectTypeToolStripMenuItem.Text = "Project Type"
        'ProjectClassToolStripMenuItem
        Me.ProjectClassToolStripMenuItem.Name = "ProjectClassToolStripMenuItem"
        Me.ProjectClassToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ProjectClassToolStripMenuItem.Text = "Project Class"
        'TransferAccountsToolStripMenuItem
        Me.TransferAccountsToolStripMenuItem.Name = "TransferAccountsToolStripMenuItem"
        Me.TransferAccountsToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.TransferAccountsToolStripMenuItem.Text = "Transfer Accounts"
        'ToolStripSeparator19
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(181, 6)
        'SecurityToolStripMenuItem
        Me.SecurityToolStripMenuItem.Name = "SecurityToolStripMenuItem"
        Me.SecurityToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.SecurityToolStripMenuItem.Text = "Security/Permissions"
        'EventSetupToolStripMenuItem
        Me.EventSetupToolStripMenuItem.Name = "EventSetupToolStripMenuItem"
        Me.EventSetupToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EventSetupToolStripMenuItem.Text = "Event Setup"
        'NewCompanyToolStripMenuItem
        Me.NewCompanyToolStripMenuItem.Name = "NewCompanyToolStripMenuItem"
        Me.NewCompanyToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.NewCompanyToolStripMenuItem.Text = "New Company..."
        'ActivitiesToolStripMenuItem
        Me.ActivitiesToolStripMenuItem.Name = "ActivitiesToolStripMenuItem"
        Me.ActivitiesToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ActivitiesToolStripMenuItem.Text = "Activities"
        'MonitorToolStripMenuItem
        Me.MonitorToolStripMenuItem.Name = "MonitorToolStripMenuItem"
        Me.MonitorToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.MonitorToolStripMenuItem.Text = "Monitor"
        'PasswordVaultToolStripMenuItem
        Me.PasswordVaultToolStripMenuItem.Name = "PasswordVaultToolStripMenuItem"
        Me.PasswordVaultToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.PasswordVaultToolStripMenuItem.Text = "Password Vault"
        Me.PasswordVaultToolStripMenuItem.Visible = False
        'ChangeCompanyToolStripMenuItem
        Me.ChangeCompanyToolStripMenuItem.Name = "ChangeCompanyToolStripMenuItem"
        Me.ChangeCompanyToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ChangeCompanyToolStripMenuItem.Text = "Change Company"
        'ProjectsToolStripMenuItem
        Me.ProjectsToolStripMenuItem.Name = "ProjectsToolStripMenuItem"
        Me.ProjectsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ProjectsToolStripMenuItem.Text = "Project"
        'EstimationsToolStripMenuItem
        Me.EstimationsToolStripMenuItem.Name = "EstimationsToolStripMenuItem"
        Me.EstimationsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.EstimationsToolStripMenuItem.Text = "Estimations"
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(167, 6)
        'ImportExportToolStripMenuItem
        Me.ImportExportToolStripMenuItem.Name = "ImportExportToolStripMenuItem"
        Me.ImportExportToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ImportExportToolStripMenuItem.Text = "Import / Export"
        'DataCollectorToolStripMenuItem
        Me.DataCollectorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToolStripMenuItem, Me.ImportToolStripMenuItem})
        Me.DataCollectorToolStripMenuItem.Name = "DataCollectorToolStripMenuItem"
        Me.DataCollectorToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.DataCollectorToolStripMenuItem.Text = "Data Collector"
        'ExportToolStripMenuItem
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        'ImportToolStripMenuItem
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(110, 22)
        Me.ImportToolStripMenuItem.Text = "Import"
        'SynchronizeDataToolStripMenuItem
        Me.SynchronizeDataToolStripMenuItem.Name = "SynchronizeDataToolStripMenuItem"
        Me.SynchronizeDataToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SynchronizeDataToolStripMenuItem.Text = "Synchronize Data"
        'BackupToolStripMenuItem
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.BackupToolStripMenuItem.Text = "Backup"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(167, 6)
        'ChangePasswordToolStripMenuItem
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ChangePasswordToolStripMenuItem.Text = "Change Password"
        'LogOffToolStripMenuItem
        Me.LogOffToolStripMenuItem.Name = "LogOffToolStripMenuItem"
        Me.LogOffToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.LogOffToolStripMenuItem.Tag = "1"
        Me.LogOffToolStripMenuItem.Text = "Log Off"
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        'InvoicingToolStripMenuItem
        Me.InvoicingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesToolStripMenuItem, Me.ReceiptsToolStripMenuItem, Me.ToolStripSeparator7, Me.PurchaseToolStripMenuItem, Me.ReturnsToolStripMenuItem, Me.ToolStripSeparator6, Me.CreditNoteToolStripMenuItem, Me.ConsignmentToolStripMenuItem, Me.ProductionsToolStripMenuItem, Me.DestructionsToolStripMenuItem, Me.OrderTakingToolStripMenuItem, Me.SaleOrderToolStripMenuItem, Me.ProformaInvoiceToolStripMenuItem, Me.TestToolStripMenuItem1})
        Me.InvoicingToolStripMenuItem.Name = "InvoicingToolStripMenuItem"
        Me.InvoicingToolStripMenuItem.Size = New System.Drawing.Size(68, 22)
        Me.InvoicingToolStripMenuItem.Text = "&Invoicing"
        'SalesToolStripMenuItem
        Me.SalesToolStripMenuItem.Name = "SalesToolStripMenuItem"
        Me.SalesToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SalesToolStripMenuItem.Text = "Sales"
        'ReceiptsToolStripMenuItem
        Me.ReceiptsToolStripMenuItem.Name = "ReceiptsToolStripMenuItem"
        Me.ReceiptsToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ReceiptsToolStripMenuItem.Text = "Receipts"
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(162, 6)
        'PurchaseToolStripMenuItem
        Me.PurchaseToolStripMenuItem.Name = "PurchaseToolStripMenuItem"
        Me.PurchaseToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.PurchaseToolStripMenuItem.Text = "Purchases"
        'ReturnsToolStripMenuItem
        Me.ReturnsToolStripMenuItem.Name = "ReturnsToolStripMenuItem"
        Me.ReturnsToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ReturnsToolStripMenuItem.Text = "Returns"
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(162, 6)
        'CreditNoteToolStripMenuItem
        Me.CreditNoteToolStripMenuItem.Name = "CreditNoteToolStripMenuItem"
        Me.CreditNoteToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.CreditNoteToolStripMenuItem.Text = "Credit Note"
        'ConsignmentToolStripMenuItem
        Me.ConsignmentToolStripMenuItem.Name = "ConsignmentToolStripMenuItem"
        Me.ConsignmentToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ConsignmentToolStripMenuItem.Text = "Consignment"
        'ProductionsToolStripMenuItem
        Me.ProductionsToolStripMenuItem.Name = "ProductionsToolStripMenuItem"
        Me.ProductionsToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ProductionsToolStripMenuItem.Text = "Productions"
        'DestructionsToolStripMenuItem
        Me.DestructionsToolStripMenuItem.Name = "DestructionsToolStripMenuItem"
        Me.DestructionsToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.DestructionsToolStripMenuItem.Text = "Destructions"
        'OrderTakingToolStripMenuItem
        Me.OrderTakingToolStripMenuItem.Name = "OrderTakingToolStripMenuItem"
        Me.OrderTakingToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.OrderTakingToolStripMenuItem.Text = "Purchase Orders"
        'SaleOrderToolStripMenuItem
        Me.SaleOrderToolStripMenuItem.Name = "SaleOrderToolStripMenuItem"
        Me.SaleOrderToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SaleOrderToolStripMenuItem.Text = "Sale Orders"
        'ProformaInvoiceToolStripMenuItem
        Me.ProformaInvoiceToolStripMenuItem.Name = "ProformaInvoiceToolStripMenuItem"
        Me.ProformaInvoiceToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ProformaInvoiceToolStripMenuItem.Text = "Proforma Invoice"
        'TestToolStripMenuItem1
        Me.TestToolStripMenuItem1.Name = "TestToolStripMenuItem1"
        Me.TestToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.TestToolStripMenuItem1.Text = "Test"
        'StockToolStripMenuItem
        Me.StockToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemsToolStripMenuItem, Me.ChangePriceToolStripMenuItem, Me.ToolStripSeparator11, Me.CountriesToolStripMenuItem, Me.BrandsToolStripMenuItem, Me.DosageFormToolStripMenuItem, Me.ToolStripSeparator12, Me.MedicalInformationsToolStripMenuItem, Me.ToolStripSeparator13, Me.FormulasToolStripMenuItem, Me.WarehouseTransferToolStripMenuItem, Me.InventoryCountToolStripMenuItem})
        Me.StockToolStripMenuItem.Name = "StockToolStripMenuItem"
        Me.StockToolStripMenuItem.Size = New System.Drawing.Size(48, 22)
        Me.StockToolStripMenuItem.Text = "S&tock"
        'ItemsToolStripMenuItem
        Me.ItemsToolStripMenuItem.Name = "ItemsToolStripMenuItem"
        Me.ItemsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ItemsToolStripMenuItem.Text = "Items"
        'ChangePriceToolStripMenuItem
        Me.ChangePriceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CoeffecientToolStripMenuItem, Me.ManualPriceChangeToolStripMenuItem})
        Me.ChangePriceToolStripMenuItem.Name = "ChangePriceToolStripMenuItem"
        Me.ChangePriceToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ChangePriceToolStripMenuItem.Text = "Change Prices"
        'CoeffecientToolStripMenuItem
        Me.CoeffecientToolStripMenuItem.Name = "CoeffecientToolStripMenuItem"
        Me.CoeffecientToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.CoeffecientToolStripMenuItem.Text = "Coefficient"
        'ManualPriceChangeToolStripMenuItem
        Me.ManualPriceChangeToolStripMenuItem.Name = "ManualPriceChangeToolStripMenuItem"
        Me.ManualPriceChangeToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ManualPriceChangeToolStripMenuItem.Text = "Manual"
        'ToolStripSeparator11
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(184, 6)
        'CountriesToolStripMenuItem
        Me.CountriesToolStripMenuItem.Name = "CountriesToolStripMenuItem"
        Me.CountriesToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.CountriesToolStripMenuItem.Text = "Countries"
        'BrandsToolStripMenuItem
        Me.BrandsToolStripMenuItem.Name = "BrandsToolStripMenuItem"
        Me.BrandsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.BrandsToolStripMenuItem.Text = "Brands"
        'DosageFormToolStripMenuItem
        Me.DosageFormToolStripMenuItem.Name = "DosageFormToolStripMenuItem"
        Me.DosageFormToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DosageFormToolStripMenuItem.Text = "Dosage Form"
        'ToolStripSeparator12
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(184, 6)
        'MedicalInformationsToolStripMenuItem
        Me.MedicalInformationsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TypeToolStripMenuItem, Me.WghtVolToolStripMenuItem, Me.TherapeuticFamilyToolStripMenuItem, Me.GenericNameToolStripMenuItem, Me.DiseasesToolStripMenuItem})
        Me.MedicalInformationsToolStripMenuItem.Name = "MedicalInformationsToolStripMenuItem"
        Me.MedicalInformationsToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.MedicalInformationsToolStripMenuItem.Text = "Medical Informations"
        'TypeToolStripMenuItem
        Me.TypeToolStripMenuItem.Name = "TypeToolStripMenuItem"
        Me.TypeToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.TypeToolStripMenuItem.Text = "Products Type"
        'WghtVolToolStripMenuItem
        Me.WghtVolToolStripMenuItem.Name = "WghtVolToolStripMenuItem"
        Me.WghtVolToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.WghtVolToolStripMenuItem.Text = "Weight and Volume"
        'TherapeuticFamilyToolStripMenuItem
        Me.TherapeuticFamilyToolStripMenuItem.Name = "TherapeuticFamilyToolStripMenuItem"
        Me.TherapeuticFamilyToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.TherapeuticFamilyToolStripMenuItem.Text = "Therapeutic Family"
        'GenericNameToolStripMenuItem
        Me.GenericNameToolStripMenuItem.Name = "GenericNameToolStripMenuItem"
        Me.GenericNameToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.GenericNameToolStripMenuItem.Text = "Generic Name and Drug Interactions"
        'DiseasesToolStripMenuItem
        Me.DiseasesToolStripMenuItem.Name = "DiseasesToolStripMenuItem"
        Me.DiseasesToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.DiseasesToolStripMenuItem.Text = "Diseases"
        'ToolStripSeparator13
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(184, 6)
        'FormulasToolStripMenuItem
        Me.FormulasToolStripMenuItem.Name = "FormulasToolStripMenuItem"
        Me.FormulasToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.FormulasToolStripMenuItem.Text = "Formulas"
        'WarehouseTransferToolStripMenuItem
        Me.WarehouseTransferToolStripMenuItem.Name = "WarehouseTransferToolStripMenuItem"
        Me.WarehouseTransferToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.WarehouseTransferToolStripMenuItem.Text = "Warehouse Transfer"
        'InventoryCountToolStripMenuItem
        Me.InventoryCountToolStripMenuItem.Name = "InventoryCountToolStripMenuItem"
        Me.InventoryCountToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.InventoryCountToolStripMenuItem.Text = "Inventory Count"
        'AccountingToolStripMenuItem
        Me.AccountingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListOfSalesToolStripMenuItem, Me.ListOfCollectionsToolStripMenuItem, Me.CashMovementsToolStripMenuItem, Me.ToolStripSeparator22, Me.StatementsToolStripMenuItem, Me.VATReportToolStripMenuItem, Me.ToolStripSeparator15, Me.BankToolStripMenuItem, Me.ToolStripSeparator21, Me.PaymentsToolStripMenuItem, Me.ExpensesToolStripMenuItem, Me.ToolStripSeparator14, Me.PreviousBalanceToolStripMenuItem, Me.ChartOfAccountsToolStripMenuItem, Me.JournalVoucherToolStripMenuItem, Me.GeneralLedgerToolStripMenuItem, Me.ExportQBooksToolStripMenuItem, Me.StatementOfAccountToolStripMenuItem, Me.TrialBalanceToolStripMenuItem, Me.ProfitandLossToolStripMenuItem, Me.BalanceSheetToolStripMenuItem})
        Me.AccountingToolStripMenuItem.Name = "AccountingToolStripMenuItem"
        Me.AccountingToolStripMenuItem.Size = New System.Drawing.Size(81, 22)
        Me.AccountingToolStripMenuItem.Text = "Accounting"
        'ListOfSalesToolStripMenuItem
        Me.ListOfSalesToolStripMenuItem.Name = "ListOfSalesToolStripMenuItem"
        Me.ListOfSalesToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ListOfSalesToolStripMenuItem.Text = "List of Sales"
        'ListOfCollectionsToolStripMenuItem
        Me.ListOfCollectionsToolStripMenuItem.Name = "ListOfCollectionsToolStripMenuItem"
        Me.ListOfCollectionsToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ListOfCollectionsToolStripMenuItem.Text = "List of Collect. \ Paym. \ Expens."
        'CashMovementsToolStripMenuItem
        Me.CashMovementsToolStripMenuItem.Name = "CashMovementsToolStripMenuItem"
        Me.CashMovementsToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.CashMovementsToolStripMenuItem.Text = "Cash Movements"
        'ToolStripSeparator22
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(241, 6)
        'StatementsToolStripMenuItem
        Me.StatementsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatementofAccountToolStripMenuItem1, Me.StatementofDebtorsToolStripMenuItem, Me.StatementOfCreditorsToolStripMenuItem})
        Me.StatementsToolStripMenuItem.Name = "StatementsToolStripMenuItem"
        Me.StatementsToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.StatementsToolStripMenuItem.Text = "Statements"
        'StatementofAccountToolStripMenuItem1
        Me.StatementofAccountToolStripMenuItem1.Name = "StatementofAccountToolStripMenuItem1"
        Me.StatementofAccountToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
        Me.StatementofAccountToolStripMenuItem1.Text = "Statement of Account"
        'StatementofDebtorsToolStripMenuItem
        Me.StatementofDebtorsToolStripMenuItem.Name = "StatementofDebtorsToolStripMenuItem"
        Me.StatementofDebtorsToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.StatementofDebtorsToolStripMenuItem.Text = "Statement of Debtors"
        'StatementOfCreditorsToolStripMenuItem
        Me.StatementOfCreditorsToolStripMenuItem.Name = "StatementOfCreditorsToolStripMenuItem"
        Me.StatementOfCreditorsToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.StatementOfCreditorsToolStripMenuItem.Text = "Statement of Creditors"
        'VATReportToolStripMenuItem
        Me.VATReportToolStripMenuItem.Name = "VATReportToolStripMenuItem"
        Me.VATReportToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.VATReportToolStripMenuItem.Text = "VAT Report"
        'ToolStripSeparator15
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(241, 6)
        'BankToolStripMenuItem
        Me.BankToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.DepositToolStripMenuItem, Me.ReturnedChecksToolStripMenuItem, Me.ToolStripSeparator10, Me.ChecksReportToolStripMenuItem, Me.GlobalReportToolStripMenuItem})
        Me.BankToolStripMenuItem.Name = "BankToolStripMenuItem"
        Me.BankToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.BankToolStripMenuItem.Text = "Bank"
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.FileToolStripMenuItem.Text = "Bank \ Accounts File"
        'DepositToolStripMenuItem
        Me.DepositToolStripMenuItem.Name = "DepositToolStripMenuItem"
        Me.DepositToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DepositToolStripMenuItem.Text = "Deposit \ Withdrawal"
        'ReturnedChecksToolStripMenuItem
        Me.ReturnedChecksToolStripMenuItem.Name = "ReturnedChecksToolStripMenuItem"
        Me.ReturnedChecksToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ReturnedChecksToolStripMenuItem.Text = "Returned Checks"
        'ToolStripSeparator10
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(182, 6)
        'ChecksReportToolStripMenuItem
        Me.ChecksReportToolStripMenuItem.Name = "ChecksReportToolStripMenuItem"
        Me.ChecksReportToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ChecksReportToolStripMenuItem.Text = "Checks Report"
        'GlobalReportToolStripMenuItem
        Me.GlobalReportToolStripMenuItem.Name = "GlobalReportToolStripMenuItem"
        Me.GlobalReportToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.GlobalReportToolStripMenuItem.Text = "Bank Report"
        'ToolStripSeparator21
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(241, 6)
        'PaymentsToolStripMenuItem
        Me.PaymentsToolStripMenuItem.Name = "PaymentsToolStripMenuItem"
        Me.PaymentsToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PaymentsToolStripMenuItem.Text = "Payments"
        'ExpensesToolStripMenuItem
        Me.ExpensesToolStripMenuItem.Name = "ExpensesToolStripMenuItem"
        Me.ExpensesToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ExpensesToolStripMenuItem.Text = "Expenses \ Pay To"
        'ToolStripSeparator14
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(241, 6)
        'PreviousBalanceToolStripMenuItem
        Me.PreviousBalanceToolStripMenuItem.Name = "PreviousBalanceToolStripMenuItem"
        Me.PreviousBalanceToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.PreviousBalanceToolStripMenuItem.Text = "Previous Balance"
        'ChartOfAccountsToolStripMenuItem
        Me.ChartOfAccountsToolStripMenuItem.Name = "ChartOfAccountsToolStripMenuItem"
        Me.ChartOfAccountsToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ChartOfAccountsToolStripMenuItem.Text = "Chart of Accounts"
        'JournalVoucherToolStripMenuItem
        Me.JournalVoucherToolStripMenuItem.Name = "JournalVoucherToolStripMenuItem"
        Me.JournalVoucherToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.JournalVoucherToolStripMenuItem.Text = "Journal Voucher"
        'GeneralLedgerToolStripMenuItem
        Me.GeneralLedgerToolStripMenuItem.Name = "GeneralLedgerToolStripMenuItem"
        Me.GeneralLedgerToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.GeneralLedgerToolStripMenuItem.Text = "General Ledger"
        'ExportQBooksToolStripMenuItem
        Me.ExportQBooksToolStripMenuItem.Name = "ExportQBooksToolStripMenuItem"
        Me.ExportQBooksToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ExportQBooksToolStripMenuItem.Text = "Export to QuickBooks"
        'StatementOfAccountToolStripMenuItem
        Me.StatementOfAccountToolStripMenuItem.Name = "StatementOfAccountToolStripMenuItem"
        Me.StatementOfAccountToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.StatementOfAccountToolStripMenuItem.Text = "Statement of Account"
        'TrialBalanceToolStripMenuItem
        Me.TrialBalanceToolStripMenuItem.Name = "TrialBalanceToolStripMenuItem"
        Me.TrialBalanceToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.TrialBalanceToolStripMenuItem.Text = "Trial Balance"
        'ProfitandLossToolStripMenuItem
        Me.ProfitandLossToolStripMenuItem.Name = "ProfitandLossToolStripMenuItem"
        Me.ProfitandLossToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.ProfitandLossToolStripMenuItem.Text = "Profit and Loss"
        'BalanceSheetToolStripMenuItem
        Me.BalanceSheetToolStripMenuItem.Name = "BalanceSheetToolStripMenuItem"
        Me.BalanceSheetToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.BalanceSheetToolStripMenuItem.Text = "Balance Sheet"
        'ReportsToolStripMenuItem1
        Me.ReportsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MovementsToolStripMenuItem, Me.ExpiryDatesToolStripMenuItem, Me.MissingItemsToolStripMenuItem, Me.OffersToolStripMenuItem, Me.ToolStripSeparator17, Me.ItemsListToolStripMenuItem, Me.ToolStripSeparator5, Me.GraphsToolStripMenuItem, Me.InvertoryAtADateToolStripMenuItem, Me.ToolStripSeparator16, Me.BelbeNorToolStripMenuItem})
        Me.ReportsToolStripMenuItem1.Name = "ReportsToolStripMenuItem1"
        Me.ReportsToolStripMenuItem1.Size = New System.Drawing.Size(59, 22)
        Me.ReportsToolStripMenuItem1.Text = "Reports"
        'MovementsToolStripMenuItem
        Me.MovementsToolStripMenuItem.Name = "MovementsToolStripMenuItem"
        Me.MovementsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.MovementsToolStripMenuItem.Text = "Movements"
        'ExpiryDatesToolStripMenuItem
        Me.ExpiryDatesToolStripMenuItem.Name = "ExpiryDatesToolStripMenuItem"
        Me.ExpiryDatesToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ExpiryDatesToolStripMenuItem.Text = "Expiry Dates"
        'MissingItemsToolStripMenuItem
        Me.MissingItemsToolStripMenuItem.Name = "MissingItemsToolStripMenuItem"
        Me.MissingItemsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.MissingItemsToolStripMenuItem.Text = "Items Out of Stock"
        'OffersToolStripMenuItem
        Me.OffersToolStripMenuItem.Name = "OffersToolStripMenuItem"
        Me.OffersToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.OffersToolStripMenuItem.Text = "Offers"
        'ToolStripSeparator17
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(206, 6)
        'ItemsListToolStripMenuItem
        Me.ItemsListToolStripMenuItem.Name = "ItemsListToolStripMenuItem"
        Me.ItemsListToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ItemsListToolStripMenuItem.Text = "Items List"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(206, 6)
        'GraphsToolStripMenuItem
        Me.GraphsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YearlyTurnoverToolStripMenuItem, Me.NbrOfClientsToolStripMenuItem})
        Me.GraphsToolStripMenuItem.Name = "GraphsToolStripMenuItem"
        Me.GraphsToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.GraphsToolStripMenuItem.Text = "Graph Management"
        'YearlyTurnoverToolStripMenuItem
        Me.YearlyTurnoverToolStripMenuItem.Name = "YearlyTurnoverToolStripMenuItem"
        Me.YearlyTurnoverToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.YearlyTurnoverToolStripMenuItem.Text = "Yearly Turnover"
        'NbrOfClientsToolStripMenuItem
        Me.NbrOfClientsToolStripMenuItem.Name = "NbrOfClientsToolStripMenuItem"
        Me.NbrOfClientsToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.NbrOfClientsToolStripMenuItem.Text = "Nbr. of Clients"
        Me.NbrOfClientsToolStripMenuItem.Visible = False
        'InvertoryAtADateToolStripMenuItem
        Me.InvertoryAtADateToolStripMenuItem.Name = "InvertoryAtADateToolStripMenuItem"
        Me.InvertoryAtADateToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.InvertoryAtADateToolStripMenuItem.Text = "Invertory at a Date"
        'ToolStripSeparator16
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(206, 6)
        'BelbeNorToolStripMenuItem
        Me.BelbeNorToolStripMenuItem.Name = "BelbeNorToolStripMenuItem"
        Me.BelbeNorToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.BelbeNorToolStripMenuItem.Text = "Daily and Monthly Report"
        Me.BelbeNorToolStripMenuItem.Visible = False
        'ThirdPartyToolStripMenuItem
        Me.ThirdPartyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientsFileToolStripMenuItem, Me.OrganizationToolStripMenuItem, Me.SuppliersToolStripMenuItem1, Me.ContractorsToolStripMenuItem, Me.WorkersToolStripMenuItem, Me.ToolStripSeparator9, Me.EmployeesToolStripMenuItem, Me.SalesmanToolStripMenuItem, Me.ToolStripSeparator20, Me.PatientProfileToolStripMenuItem, Me.AttendanceToolStripMenuItem, Me.AnnouncementToolStripMenuItem, Me.RecurringServicesToolStripMenuItem, Me.RFQToolStripMenuItem, Me.RemarksToolStripMenuItem})
        Me.ThirdPartyToolStripMenuItem.Name = "ThirdPartyToolStripMenuItem"
        Me.ThirdPartyToolStripMenuItem.Size = New System.Drawing.Size(76, 22)
        Me.ThirdPartyToolStripMenuItem.Text = "Third Party"
        'ClientsFileToolStripMenuItem
        Me.ClientsFileToolStripMenuItem.Name = "ClientsFileToolStripMenuItem"
        Me.ClientsFileToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ClientsFileToolStripMenuItem.Text = "Clients"
        'OrganizationToolStripMenuItem
        Me.OrganizationToolStripMenuItem.Name = "OrganizationToolStripMenuItem"
        Me.OrganizationToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.OrganizationToolStripMenuItem.Text = "Organizations"
        'SuppliersToolStripMenuItem1
        Me.SuppliersToolStripMenuItem1.Name = "SuppliersToolStripMenuItem1"
        Me.SuppliersToolStripMenuItem1.Size = New System.Drawing.Size(170, 22)
        Me.SuppliersToolStripMenuItem1.Text = "Suppliers"
        'ContractorsToolStripMenuItem
        Me.ContractorsToolStripMenuItem.Name = "ContractorsToolStripMenuItem"
        Me.ContractorsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ContractorsToolStripMenuItem.Text = "Contractors"
        'WorkersToolStripMenuItem
        Me.WorkersToolStripMenuItem.Name = "WorkersToolStripMenuItem"
        Me.WorkersToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.WorkersToolStripMenuItem.Text = "Workers"
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(167, 6)
        'EmployeesToolStripMenuItem
        Me.EmployeesToolStripMenuItem.Name = "EmployeesToolStripMenuItem"
        Me.EmployeesToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.EmployeesToolStripMenuItem.Text = "Users"
        'SalesmanToolStripMenuItem
        Me.SalesmanToolStripMenuItem.Name = "SalesmanToolStripMenuItem"
        Me.SalesmanToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SalesmanToolStripMenuItem.Text = "Salesman"
        'ToolStripSeparator20
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(167, 6)
        'PatientProfileToolStripMenuItem
        Me.PatientProfileToolStripMenuItem.Name = "PatientProfileToolStripMenuItem"
        Me.PatientProfileToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.PatientProfileToolStripMenuItem.Text = "Patient Profile"
        Me.PatientProfileToolStripMenuItem.Visible = False
        'AttendanceToolStripMenuItem
        Me.AttendanceToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnterTimeToolStripMenuItem, Me.TimeReportToolStripMenuItem})
        Me.AttendanceToolStripMenuItem.Name = "AttendanceToolStripMenuItem"
        Me.AttendanceToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.AttendanceToolStripMenuItem.Text = "Attendance"
        'EnterTimeToolStripMenuItem
        Me.EnterTimeToolStripMenuItem.Name = "EnterTimeToolStripMenuItem"
        Me.EnterTimeToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.EnterTimeToolStripMenuItem.Text = "In and Out"
        'TimeReportToolStripMenuItem
        Me.TimeReportToolStripMenuItem.Name = "TimeReportToolStripMenuItem"
        Me.TimeReportToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.TimeReportToolStripMenuItem.Text = "Time Report"
        'AnnouncementToolStripMenuItem
        Me.AnnouncementToolStripMenuItem.Name = "AnnouncementToolStripMenuItem"
        Me.AnnouncementToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.AnnouncementToolStripMenuItem.Text = "Announcement"
        'RecurringServicesToolStripMenuItem
        Me.RecurringServicesToolStripMenuItem.Name = "RecurringServicesToolStripMenuItem"
        Me.RecurringServicesToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RecurringServicesToolStripMenuItem.Text = "Recurring Services"
        'RFQToolStripMenuItem
        Me.RFQToolStripMenuItem.Name = "RFQToolStripMenuItem"
        Me.RFQToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RFQToolStripMenuItem.Text = "R.F.Q"
        'RemarksToolStripMenuItem
        Me.RemarksToolStripMenuItem.Name = "RemarksToolStripMenuItem"
        Me.RemarksToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.RemarksToolStripMenuItem.Text = "Remarks"
        'HelpMenu
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.GetLatestVersionToolStripMenuItem, Me.CheckForUpdateToolStripMenuItem, Me.AboutToolStripMenuItem, Me.SoftwareMaintenanceToolStripMenuItem, Me.PublishAndUploadToolStripMenuItem, Me.SendFileToolStripMenuItem, Me.DownloadFileToolStripMenuItem, Me.SendReceiveDataToolStripMenuItem, Me.UpdateDataToolStripMenuItem, Me.UnderConstructionsToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 22)
        Me.HelpMenu.Text = "&Help"
        'ContentsToolStripMenuItem
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        'IndexToolStripMenuItem
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        'SearchToolStripMenuItem
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(189, 6)
        'GetLatestVersionToolStripMenuItem
        Me.GetLatestVersionToolStripMenuItem.Name = "GetLatestVersionToolStripMenuItem"
        Me.GetLatestVersionToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.GetLatestVersionToolStripMenuItem.Text = "Get latest Version"
        'CheckForUpdateToolStripMenuItem
        Me.CheckForUpdateToolStripMenuItem.Name = "CheckForUpdateToolStripMenuItem"
        Me.CheckForUpdateToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.CheckForUpdateToolStripMenuItem.Text = "Check for update..."
        'AboutToolStripMenuItem
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        'SoftwareMaintenanceToolStripMenuItem
        Me.SoftwareMaintenanceToolStripMenuItem.Image = CType(resources.GetObject("SoftwareMaintenanceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SoftwareMaintenanceToolStripMenuItem.Name = "SoftwareMaintenanceToolStripMenuItem"
        Me.SoftwareMaintenanceToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SoftwareMaintenanceToolStripMenuItem.Text = "Software Maintenance"
        'PublishAndUploadToolStripMenuItem
        Me.PublishAndUploadToolStripMenuItem.Name = "PublishAndUploadToolStripMenuItem"
        Me.PublishAndUploadToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PublishAndUploadToolStripMenuItem.Text = "Publish and Upload"
        'SendFileToolStripMenuItem
        Me.SendFileToolStripMenuItem.Name = "SendFileToolStripMenuItem"
        Me.SendFileToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SendFileToolStripMenuItem.Text = "Send File"
        'DownloadFileToolStripMenuItem
        Me.DownloadFileToolStripMenuItem.Name = "DownloadFileToolStripMenuItem"
        Me.DownloadFileToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.DownloadFileToolStripMenuItem.Text = "Download File"
        'SendReceiveDataToolStripMenuItem
        Me.SendReceiveDataToolStripMenuItem.Name = "SendReceiveDataToolStripMenuItem"
        Me.SendReceiveDataToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SendReceiveDataToolStripMenuItem.Tag = "0"
        Me.SendReceiveDataToolStripMenuItem.Text = "Send/Receive Data"
        'UpdateDataToolStripMenuItem
        Me.UpdateDataToolStripMenuItem.Name = "UpdateDataToolStripMenuItem"
        Me.UpdateDataToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.UpdateDataToolStripMenuItem.Text = "Update Data"
        'UnderConstructionsToolStripMenuItem
        Me.UnderConstructionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LicensesToolStripMenuItem, Me.SoftwareConfigurationToolStripMenuItem, Me.ServerConfigurationToolStripMenuItem, Me.FTPServerToolStripMenuItem, Me.TestToolStripMenuItem, Me.CustomReportToolStripMenuItem, Me.CallerIDToolStripMenuItem, Me.ProjectsToolStripMenuItem1})
        Me.UnderConstructionsToolStripMenuItem.Name = "UnderConstructionsToolStripMenuItem"
        Me.UnderConstructionsToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.UnderConstructionsToolStripMenuItem.Text = "Under Constructions"
        'LicensesToolStripMenuItem
        Me.LicensesToolStripMenuItem.Name = "LicensesToolStripMenuItem"
        Me.LicensesToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.LicensesToolStripMenuItem.Text = "Licenses"
        'SoftwareConfigurationToolStripMenuItem
        Me.SoftwareConfigurationToolStripMenuItem.Name = "SoftwareConfigurationToolStripMenuItem"
        Me.SoftwareConfigurationToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.SoftwareConfigurationToolStripMenuItem.Text = "Software Configuration"
        'ServerConfigurationToolStripMenuItem
        Me.ServerConfigurationToolStripMenuItem.Name = "ServerConfigurationToolStripMenuItem"
        Me.ServerConfigurationToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ServerConfigurationToolStripMenuItem.Text = "Server Configuration"
        'FTPServerToolStripMenuItem
        Me.FTPServerToolStripMenuItem.Name = "FTPServerToolStripMenuItem"
        Me.FTPServerToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.FTPServerToolStripMenuItem.Text = "FTP Server"
        'TestToolStripMenuItem
        Me.TestToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TCPServerToolStripMenuItem, Me.TCPClientToolStripMenuItem})
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.TestToolStripMenuItem.Text = "Test"
        'TCPServerToolStripMenuItem
        Me.TCPServerToolStripMenuItem.Name = "TCPServerToolStripMenuItem"
        Me.TCPServerToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.TCPServerToolStripMenuItem.Text = "TCP Server"
        'TCPClientToolStripMenuItem
        Me.TCPClientToolStripMenuItem.Name = "TCPClientToolStripMenuItem"
        Me.TCPClientToolStripMenuItem.Size = New System.Drawing.Size(129, 22)
        Me.TCPClientToolStripMenuItem.Text = "TCP Client"
        'CustomReportToolStripMenuItem
        Me.CustomReportToolStripMenuItem.Name = "CustomReportToolStripMenuItem"
        Me.CustomReportToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CustomReportToolStripMenuItem.Text = "Custom Report"
        'CallerIDToolStripMenuItem
        Me.CallerIDToolStripMenuItem.Name = "CallerIDToolStripMenuItem"
        Me.CallerIDToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CallerIDToolStripMenuItem.Text = "Caller ID"
        'ProjectsToolStripMenuItem1
        Me.ProjectsToolStripMenuItem1.Name = "ProjectsToolStripMenuItem1"
        Me.ProjectsToolStripMenuItem1.Size = New System.Drawing.Size(197, 22)
        Me.ProjectsToolStripMenuItem1.Text = "Projects"
        'WindowsMenu
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(68, 22)
        Me.WindowsMenu.Text = "&Windows"
        Me.WindowsMenu.Visible = False
        'CascadeToolStripMenuItem
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        Me.CascadeToolStripMenuItem.Visible = False
        'TileVerticalToolStripMenuItem
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        Me.TileVerticalToolStripMenuItem.Visible = False
        'TileHorizontalToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        Me.TileHorizontalToolStripMenuItem.Visible = False
        'CloseAllToolStripMenuItem
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        'ToolStripTxtEmpName
        Me.ToolStripTxtEmpName.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripTxtEmpName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripTxtEmpName.Name = "ToolStripTxtEmpName"
        Me.ToolStripTxtEmpName.ReadOnly = True
        Me.ToolStripTxtEmpName.Size = New System.Drawing.Size(300, 22)
        Me.ToolStripTxtEmpName.Text = "EmpName"
        Me.ToolStripTxtEmpName.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'ToolStripTxtYear
        Me.ToolStripTxtYear.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripTxtYear.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripTxtYear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripTxtYear.Name = "ToolStripTxtYear"
        Me.ToolStripTxtYear.ReadOnly = True
        Me.ToolStripTxtYear.Size = New System.Drawing.Size(350, 22)
        Me.ToolStripTxtYear.Text = "Company Name"
        Me.ToolStripTxtYear.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 35)
        'ToolStripStatusLabel
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(36, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        'SideBar
        Me.SideBar.AutoSize = False
        Me.SideBar.BackColor = System.Drawing.Color.Transparent
        Me.SideBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.SideBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.SideBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnProject, Me.ToolStripBtnDelivery, Me.ToolStripBtnCalls, Me.btnTest, Me.btnStock, Me.btnPurchase, Me.btnSales, Me.btnReceipts, Me.btnPayment, Me.btnListOfSales, Me.btnCash, Me.btnCalculator, Me.ToolStripBtnReservations, Me.btnExit})
        Me.SideBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.SideBar.Location = New System.Drawing.Point(0, 26)
        Me.SideBar.Name = "SideBar"
        Me.SideBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.SideBar.Size = New System.Drawing.Size(57, 666)
        Me.SideBar.Stretch = True
        Me.SideBar.TabIndex = 35
        Me.SideBar.Text = "SideBar"
        'ToolStripBtnProject
        Me.ToolStripBtnProject.AutoSize = False
        Me.ToolStripBtnProject.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripBtnProject.Image = My.Resources.Resources.Proj
        Me.ToolStripBtnProject.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnProject.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnProject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnProject.Name = "ToolStripBtnProject"
        Me.ToolStripBtnProject.Size = New System.Drawing.Size(55, 57)
        Me.ToolStripBtnProject.Text = "Project"
        Me.ToolStripBtnProject.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripBtnProject.Visible = False
        'ToolStripBtnDelivery
        Me.ToolStripBtnDelivery.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripBtnDelivery.Image = My.Resources.Resources.Delivery
        Me.ToolStripBtnDelivery.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnDelivery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnDelivery.Name = "ToolStripBtnDelivery"
        Me.ToolStripBtnDelivery.Size = New System.Drawing.Size(55, 69)
        Me.ToolStripBtnDelivery.Text = "Delivery"
        Me.ToolStripBtnDelivery.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripBtnDelivery.ToolTipText = "Delivery"
        Me.ToolStripBtnDelivery.Visible = False
        'ToolStripBtnCalls
        Me.ToolStripBtnCalls.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripBtnCalls.Image = My.Resources.Resources.Modem
        Me.ToolStripBtnCalls.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnCalls.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnCalls.Name = "ToolStripBtnCalls"
        Me.ToolStripBtnCalls.Size = New System.Drawing.Size(55, 69)
        Me.ToolStripBtnCalls.Text = "Calls"
        Me.ToolStripBtnCalls.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripBtnCalls.ToolTipText = "Calls History"
        Me.ToolStripBtnCalls.Visible = False
        'btnTest
        Me.btnTest.Image = My.Resources.Resources.cCholest
        Me.btnTest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnTest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(55, 64)
        Me.btnTest.Text = "&Test"
        Me.btnTest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTest.Visible = False
        'btnStock
        Me.btnStock.AutoSize = False
        Me.btnStock.BackColor = System.Drawing.SystemColors.Control
        Me.btnStock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnStock.ForeColor = System.Drawing.Color.Black
        Me.btnStock.Image = My.Resources.Resources.STOC
        Me.btnStock.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnStock.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnStock.Name = "btnStock"
        Me.btnStock.Size = New System.Drawing.Size(55, 57)
        Me.btnStock.Text = "I&tems"
        Me.btnStock.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.btnStock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'btnPurchase
        Me.btnPurchase.AutoSize = False
        Me.btnPurchase.BackColor = System.Drawing.SystemColors.Control
        Me.btnPurchase.Image = My.Resources.Resources.Purch
        Me.btnPurchase.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPurchase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Size = New System.Drawing.Size(55, 57)
        Me.btnPurchase.Text = "&Purchase"
        Me.btnPurchase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'btnSales
        Me.btnSales.AutoSize = False
        Me.btnSales.BackColor = System.Drawing.SystemColors.Control
        Me.btnSales.Image = My.Resources.Resources.VENTE
        Me.btnSales.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSales.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSales.Name = "btnSales"
        Me.btnSales.Size = New System.Drawing.Size(55, 57)
        Me.btnSales.Text = "&Sales"
        Me.btnSales.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'btnReceipts
        Me.btnReceipts.AutoSize = False
        Me.btnReceipts.BackColor = System.Drawing.SystemColors.Control
        Me.btnReceipts.Image = My.Resources.Resources.RECU
        Me.btnReceipts.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnReceipts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReceipts.Name = "btnReceipts"
        Me.btnReceipts.Size = New System.Drawing.Size(55, 57)
        Me.btnReceipts.Text = "Receipts"
        Me.btnReceipts.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'btnPayment
        Me.btnPayment.AutoSize = False
        Me.btnPayment.BackColor = System.Drawing.SystemColors.Control
        Me.btnPayment.Image = My.Resources.Resources.Paym
        Me.btnPayment.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnPayment.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnPayment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPayment.Name = "btnPayment"
        Me.btnPayment.Size = New System.Drawing.Size(55, 55)
        Me.btnPayment.Text = "Payments"
        Me.btnPayment.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'btnListOfSales
        Me.btnListOfSales.AutoSize = False
        Me.btnListOfSales.BackColor = System.Drawing.SystemColors.Control
        Me.btnListOfSales.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.btnListOfSales.Image = My.Resources.Resources.STAVN
        Me.btnListOfSales.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnListOfSales.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnListOfSales.Name = "btnListOfSales"
        Me.btnListOfSales.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnListOfSales.Size = New System.Drawing.Size(55, 55)
        Me.btnListOfSales.Text = "List of Sale"
        Me.btnListOfSales.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.btnListOfSales.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnListOfSales.ToolTipText = "List of Sales"
        'btnCash
        Me.btnCash.AutoSize = False
        Me.btnCash.BackColor = System.Drawing.SystemColors.Control
        Me.btnCash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCash.ForeColor = System.Drawing.Color.Black
        Me.btnCash.Image = My.Resources.Resources.caiss
        Me.btnCash.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCash.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCash.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(55, 55)
        Me.btnCash.Text = "Cash"
        Me.btnCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'btnCalculator
        Me.btnCalculator.AutoSize = False
        Me.btnCalculator.BackColor = System.Drawing.Color.Gainsboro
        Me.btnCalculator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCalculator.Font = New System.Drawing.Font("Segoe UI", 7.8!)
        Me.btnCalculator.ForeColor = System.Drawing.Color.Black
        Me.btnCalculator.Image = My.Resources.Resources.Calculator
        Me.btnCalculator.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculator.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCalculator.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCalculator.Name = "btnCalculator"
        Me.btnCalculator.Size = New System.Drawing.Size(55, 55)
        Me.btnCalculator.Text = "Calculator"
        Me.btnCalculator.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'ToolStripBtnReservations
        Me.ToolStripBtnReservations.AutoSize = False
        Me.ToolStripBtnReservations.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripBtnReservations.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripBtnReservations.Image = My.Resources.Resources.EventLayout2
        Me.ToolStripBtnReservations.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ToolStripBtnReservations.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnReservations.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnReservations.Name = "ToolStripBtnReservations"
        Me.ToolStripBtnReservations.Size = New System.Drawing.Size(55, 60)
        Me.ToolStripBtnReservations.Text = "Reserve"
        Me.ToolStripBtnReservations.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripBtnReservations.ToolTipText = "Reservations"
        Me.ToolStripBtnReservations.Visible = False
        'btnExit
        Me.btnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnExit.BackColor = System.Drawing.Color.Gainsboro
        Me.btnExit.ForeColor = System.Drawing.Color.Black
        Me.btnExit.Image = My.Resources.Resources.ExitFile
        Me.btnExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(55, 57)
        Me.btnExit.Text = "Exit"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        'OpenToolStripButton
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 32)
        Me.OpenToolStripButton.Text = "Open"
        'SaveToolStripButton
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 32)
        Me.SaveToolStripButton.Text = "Save"
        'PrintToolStripButton
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 32)
        Me.PrintToolStripButton.Text = "Print"
        'PrintPreviewToolStripButton
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 32)
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        'HelpToolStripButton
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 32)
        Me.HelpToolStripButton.Text = "Help"
        'BottomToolStripPanel
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        'TopToolStripPanel
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        'RightToolStripPanel
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        'LeftToolStripPanel
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        'ContentPanel
        Me.ContentPanel.Size = New System.Drawing.Size(97, 488)
        'StatusStrip1
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripProgressBar2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 692)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip1.Size = New System.Drawing.Size(1014, 22)
        Me.StatusStrip1.TabIndex = 226
        Me.StatusStrip1.Text = "StatusStrip1"
        'ToolStripProgressBar1
        Me.ToolStripProgressBar1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Step = 1
        Me.ToolStripProgressBar1.Visible = False
        'ToolStripProgressBar2
        Me.ToolStripProgressBar2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripProgressBar2.Name = "ToolStripProgressBar2"
        Me.ToolStripProgressBar2.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar2.Step = 1
        Me.ToolStripProgressBar2.Visible = False
        'ToolStripStatusLabel1
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        'BannersTimer
        Me.BannersTimer.Interval = 1000
        'PictureBoxBanners
        Me.PictureBoxBanners.BackColor = System.Drawing.Color.Transparent
        Me.PictureBoxBanners.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBoxBanners.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBoxBanners.Location = New System.Drawing.Point(57, 26)
        Me.PictureBoxBanners.Name = "PictureBoxBanners"
        Me.PictureBoxBanners.Size = New System.Drawing.Size(957, 20)
        Me.PictureBoxBanners.TabIndex = 232
        Me.PictureBoxBanners.TabStop = False
        'btnPlay
        Me.btnPlay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlay.Image = My.Resources.Resources.Pause
        Me.btnPlay.Location = New System.Drawing.Point(26, 2)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(25, 21)
        Me.btnPlay.TabIndex = 235
        Me.btnPlay.Tag = "0"
        Me.btnPlay.UseVisualStyleBackColor = True
        'btnNext
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = My.Resources.Resources._Next
        Me.btnNext.Location = New System.Drawing.Point(51, 2)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(25, 21)
        Me.btnNext.TabIndex = 239
        Me.btnNext.UseVisualStyleBackColor = True
        'btnPrevious
        Me.btnPrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevious.Image = My.Resources.Resources.Previous
        Me.btnPrevious.Location = New System.Drawing.Point(1, 2)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(25, 21)
        Me.btnPrevious.TabIndex = 241
        Me.btnPrevious.UseVisualStyleBackColor = True
        'PanelBannersNavigator
        Me.PanelBannersNavigator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelBannersNavigator.Controls.Add(Me.btnPlay)
        Me.PanelBannersNavigator.Controls.Add(Me.btnPrevious)
        Me.PanelBannersNavigator.Controls.Add(Me.btnNext)
        Me.PanelBannersNavigator.Location = New System.Drawing.Point(59, 48)
        Me.PanelBannersNavigator.Name = "PanelBannersNavigator"
        Me.PanelBannersNavigator.Size = New System.Drawing.Size(80, 28)
        Me.PanelBannersNavigator.TabIndex = 243
        Me.PanelBannersNavigator.Visible = False
        'SynchTimer
        Me.SynchTimer.Enabled = True
        Me.SynchTimer.Interval = 60000
        'AttendanceTimer
        Me.AttendanceTimer.Enabled = True
        Me.AttendanceTimer.Interval = 1000
        'MainMenu
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1014, 714)
        Me.Controls.Add(Me.PanelBannersNavigator)
        Me.Controls.Add(Me.PictureBoxBanners)
        Me.Controls.Add(Me.SideBar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.SideBar.ResumeLayout(False)
        Me.SideBar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBoxBanners, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBannersNavigator.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

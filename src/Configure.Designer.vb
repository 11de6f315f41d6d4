Partial Class Configure
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ckPMCurr = New System.Windows.Forms.CheckBox()
        Me.ckPMWare = New System.Windows.Forms.CheckBox()
        Me.ckStokListFilter = New System.Windows.Forms.CheckBox()
        Me.ckAutoNewSale = New System.Windows.Forms.CheckBox()
        Me.ckAutoExpdate = New System.Windows.Forms.CheckBox()
        Me.ckSTQtyExist = New System.Windows.Forms.CheckBox()
        Me.grBxMainConfig = New System.Windows.Forms.GroupBox()
        Me.ckRenamePurchaseSale = New System.Windows.Forms.CheckBox()
        Me.ckWithoutPrices = New System.Windows.Forms.CheckBox()
        Me.ckProforma = New System.Windows.Forms.CheckBox()
        Me.ckAccounting = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckBelbeNor = New System.Windows.Forms.CheckBox()
        Me.ckLaboratory = New System.Windows.Forms.CheckBox()
        Me.ckAttendance = New System.Windows.Forms.CheckBox()
        Me.ckOnlyAccounting = New System.Windows.Forms.CheckBox()
        Me.ckDeliverySystem = New System.Windows.Forms.CheckBox()
        Me.ckConstruction = New System.Windows.Forms.CheckBox()
        Me.ckHideDiscount = New System.Windows.Forms.CheckBox()
        Me.ckSynchData = New System.Windows.Forms.CheckBox()
        Me.ckAutoAccounting = New System.Windows.Forms.CheckBox()
        Me.ckMultiCurrAccount = New System.Windows.Forms.CheckBox()
        Me.cboAcc2ndCurr = New System.Windows.Forms.ComboBox()
        Me.ckExportQBooks = New System.Windows.Forms.CheckBox()
        Me.ckInsuranceComp = New System.Windows.Forms.CheckBox()
        Me.ckStockNoPriceChange = New System.Windows.Forms.CheckBox()
        Me.ckCNote = New System.Windows.Forms.CheckBox()
        Me.btnSaveAllAsJournal = New System.Windows.Forms.Button()
        Me.ckRestoreData = New System.Windows.Forms.CheckBox()
        Me.btnLinkedServer = New System.Windows.Forms.Button()
        Me.ckPartners = New System.Windows.Forms.CheckBox()
        Me.ckDecimalPurchQty = New System.Windows.Forms.CheckBox()
        Me.ckSalesman = New System.Windows.Forms.CheckBox()
        Me.ckClients = New System.Windows.Forms.CheckBox()
        Me.ckSecurity = New System.Windows.Forms.CheckBox()
        Me.ckExpiryDates = New System.Windows.Forms.CheckBox()
        Me.ckSizCol = New System.Windows.Forms.CheckBox()
        Me.ckVAT = New System.Windows.Forms.CheckBox()
        Me.ckEAN13Barcode = New System.Windows.Forms.CheckBox()
        Me.ckPrintBarcode = New System.Windows.Forms.CheckBox()
        Me.ckGCard = New System.Windows.Forms.CheckBox()
        Me.ckMultiPrice = New System.Windows.Forms.CheckBox()
        Me.ckPreviousBalance = New System.Windows.Forms.CheckBox()
        Me.ckRecvChecks = New System.Windows.Forms.CheckBox()
        Me.ckPayChecks = New System.Windows.Forms.CheckBox()
        Me.ckBank = New System.Windows.Forms.CheckBox()
        Me.ckExpenses = New System.Windows.Forms.CheckBox()
        Me.ckStatofAccounts = New System.Windows.Forms.CheckBox()
        Me.ckPayments = New System.Windows.Forms.CheckBox()
        Me.ckReceipts = New System.Windows.Forms.CheckBox()
        Me.ckCashMov = New System.Windows.Forms.CheckBox()
        Me.ckStockMultiBarcode = New System.Windows.Forms.CheckBox()
        Me.ckStockBarcode = New System.Windows.Forms.CheckBox()
        Me.ckPurchOrder = New System.Windows.Forms.CheckBox()
        Me.ckSalesOrder = New System.Windows.Forms.CheckBox()
        Me.ckCOffer = New System.Windows.Forms.CheckBox()
        Me.ckCDisc = New System.Windows.Forms.CheckBox()
        Me.ckWholeSale = New System.Windows.Forms.CheckBox()
        Me.ckMedicalInfo = New System.Windows.Forms.CheckBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.ckProduction = New System.Windows.Forms.CheckBox()
        Me.ckLabConnPharmacy = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cboLinkedServerName = New System.Windows.Forms.ComboBox()
        Me.ckEvents = New System.Windows.Forms.CheckBox()
        Me.ckClientsConnectToServer = New System.Windows.Forms.CheckBox()
        Me.ckEventsPOS = New System.Windows.Forms.CheckBox()
        Me.ckEventConnectToServer = New System.Windows.Forms.CheckBox()
        Me.ckTransferImportCom = New System.Windows.Forms.CheckBox()
        Me.ckInactiveProducts = New System.Windows.Forms.CheckBox()
        Me.lblAppType = New System.Windows.Forms.Label()
        Me.cboAppType = New System.Windows.Forms.ComboBox()
        Me.ckCreditors = New System.Windows.Forms.CheckBox()
        Me.ckItemsSerialNumber = New System.Windows.Forms.CheckBox()
        Me.ckIncreaseStockPrice = New System.Windows.Forms.CheckBox()
        Me.ckCalcAvgSale = New System.Windows.Forms.CheckBox()
        Me.ckConsignment = New System.Windows.Forms.CheckBox()
        Me.ckOrg = New System.Windows.Forms.CheckBox()
        Me.ckLCard = New System.Windows.Forms.CheckBox()
        Me.ckZones = New System.Windows.Forms.CheckBox()
        Me.ckBins = New System.Windows.Forms.CheckBox()
        Me.ckPurchOffer = New System.Windows.Forms.CheckBox()
        Me.ckInitialCost = New System.Windows.Forms.CheckBox()
        Me.ckMultiCompany = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.ckPurchaseMultiWare = New System.Windows.Forms.CheckBox()
        Me.cboWare = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ckTouchSceen = New System.Windows.Forms.CheckBox()
        Me.ckUpdateDatabase = New System.Windows.Forms.CheckBox()
        Me.cboCurrSettl = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboCurrDefault = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ckIncreaseQtyInSales = New System.Windows.Forms.CheckBox()
        Me.ckGrdCode = New System.Windows.Forms.CheckBox()
        Me.ckCalculateProfitCost = New System.Windows.Forms.CheckBox()
        Me.nupExpMonths = New System.Windows.Forms.NumericUpDown()
        Me.ckAutoPrint = New System.Windows.Forms.CheckBox()
        Me.ckDiscount = New System.Windows.Forms.CheckBox()
        Me.ckCash = New System.Windows.Forms.CheckBox()
        Me.ckCreditCard = New System.Windows.Forms.CheckBox()
        Me.ckShowProfitOnSale = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ckStokListCode = New System.Windows.Forms.CheckBox()
        Me.ckStBarcode = New System.Windows.Forms.CheckBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblLabelPrinter = New System.Windows.Forms.Label()
        Me.cboLabelPrinter = New System.Windows.Forms.ComboBox()
        Me.lblPrinterError = New System.Windows.Forms.Label()
        Me.cboBarcode = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtOnReceipt = New System.Windows.Forms.TextBox()
        Me.ckBarcodeThermal = New System.Windows.Forms.CheckBox()
        Me.ckPrintPreview = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboReceiptPrinter = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboBarcodePrinter = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboLaserPrinter = New System.Windows.Forms.ComboBox()
        Me.btnLabelConfig = New System.Windows.Forms.Button()
        Me.ckPrintWholeSale = New System.Windows.Forms.CheckBox()
        Me.btnSynchConfig = New System.Windows.Forms.Button()
        Me.ProfConfig = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboDrwSerialPort = New System.Windows.Forms.ComboBox()
        Me.RBtnDrw6pin = New System.Windows.Forms.RadioButton()
        Me.RBtnDrwSerial = New System.Windows.Forms.RadioButton()
        Me.RBtnDrwUSB = New System.Windows.Forms.RadioButton()
        Me.ckDrawer = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMsg2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMsg1 = New System.Windows.Forms.TextBox()
        Me.cboDspSerialPort = New System.Windows.Forms.ComboBox()
        Me.ckDisplay = New System.Windows.Forms.CheckBox()
        Me.ckSaleByCard = New System.Windows.Forms.CheckBox()
        Me.ckShowBanners = New System.Windows.Forms.CheckBox()
        Me.ckBarcodeReaderAdd0 = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.GroupBoxSettlement = New System.Windows.Forms.GroupBox()
        Me.txtRoundValue = New System.Windows.Forms.TextBox()
        Me.ckAutoIncrement = New System.Windows.Forms.CheckBox()
        Me.nupRoundDown = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nupRoundUp = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ckRoundNbrs = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ckReturnDoNotChangePrice = New System.Windows.Forms.CheckBox()
        Me.lblExpDatesNotification = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ckPrintDiscount = New System.Windows.Forms.CheckBox()
        Me.ckMiniReceipt = New System.Windows.Forms.CheckBox()
        Me.ckSaleUnit = New System.Windows.Forms.CheckBox()
        Me.ckSaleOrganizations = New System.Windows.Forms.CheckBox()
        Me.ckSaleContra = New System.Windows.Forms.CheckBox()
        Me.ckSaleDiseases = New System.Windows.Forms.CheckBox()
        Me.ckSaleLesserExpDate = New System.Windows.Forms.CheckBox()
        Me.ckSaleQtyMin = New System.Windows.Forms.CheckBox()
        Me.TabPagePeripherals = New System.Windows.Forms.TabPage()
        Me.gBoxSettings = New System.Windows.Forms.GroupBox()
        Me.TabPageAccounting = New System.Windows.Forms.TabPage()
        Me.TabControlAccounting = New System.Windows.Forms.TabControl()
        Me.TabPageSettPay = New System.Windows.Forms.TabPage()
        Me.grdSettlAccConfig = New System.Windows.Forms.DataGridView()
        Me.TabPageAllTransactions = New System.Windows.Forms.TabPage()
        Me.grdAccConfig = New System.Windows.Forms.DataGridView()
        Me.TabPageAccHelp = New System.Windows.Forms.TabPage()
        Me.TabControlAccHelp = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.grdInvAccConfig = New System.Windows.Forms.DataGridView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.grdTypeAccConfig = New System.Windows.Forms.DataGridView()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.grdBankAccConfig = New System.Windows.Forms.DataGridView()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.grdPartAccConfig = New System.Windows.Forms.DataGridView()
        Me.TabPageProduction = New System.Windows.Forms.TabPage()
        Me.grpProdFormula = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtProdFVolNo = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.NupProdProfitPer = New System.Windows.Forms.NumericUpDown()
        Me.txtProdFTypeNo = New System.Windows.Forms.TextBox()
        Me.txtProdFSupNo = New System.Windows.Forms.TextBox()
        Me.grpProdPurchases = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtProdIWareNo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtProdIVolNo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtProdITypeNo = New System.Windows.Forms.TextBox()
        Me.CkProdAutoPurchase = New System.Windows.Forms.CheckBox()
        Me.txtProdISupNo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtProdDataBaseName = New System.Windows.Forms.TextBox()
        Me.grpProdSales = New System.Windows.Forms.GroupBox()
        Me.NupProdSpecialDisc = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CkProdAutoSale = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CkProdCredit = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboProdSalePrice = New System.Windows.Forms.ComboBox()
        Me.txtProdClientNo = New System.Windows.Forms.TextBox()
        Me.TabPageEmail = New System.Windows.Forms.TabPage()
        Me.ckFollowup = New System.Windows.Forms.CheckBox()
        Me.ckEmailSSL = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtEmailAdmin = New System.Windows.Forms.TextBox()
        Me.GroupBoxRecurringServices = New System.Windows.Forms.GroupBox()
        Me.ckNotifyClients = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtEmailPortNumber = New System.Windows.Forms.TextBox()
        Me.txtEmailUserName = New System.Windows.Forms.TextBox()
        Me.txtEmailPassword = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEmailAddress = New System.Windows.Forms.TextBox()
        Me.txtEmailServerName = New System.Windows.Forms.TextBox()
        Me.txtEmailName = New System.Windows.Forms.TextBox()
        Me.TabPageOther = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nupLockoutDuration = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.nupLockoutThreshold = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.nupMinimumLength = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.nupMaximumAge = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.nupMinimumAge = New System.Windows.Forms.NumericUpDown()
        Me.btnSetSalesProfitDisc = New System.Windows.Forms.Button()
        Me.btnSystemLogs = New System.Windows.Forms.Button()
        Me.btnCopyConfigure = New System.Windows.Forms.Button()
        Me.cboStations = New System.Windows.Forms.ComboBox()
        Me.PanelCreateAutoJournals = New System.Windows.Forms.Panel()
        Me.ckExpensesJv = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnStopSaveAllJournal = New System.Windows.Forms.Button()
        Me.lblSaveAllJournal = New System.Windows.Forms.Label()
        Me.ckBanksJv = New System.Windows.Forms.CheckBox()
        Me.ckPaymentsJV = New System.Windows.Forms.CheckBox()
        Me.ckReceiptsJV = New System.Windows.Forms.CheckBox()
        Me.ckPurchasesJV = New System.Windows.Forms.CheckBox()
        Me.btnSaveAllTrsAsJournal = New System.Windows.Forms.Button()
        Me.ckSalesJV = New System.Windows.Forms.CheckBox()
        Me.ckReturnsJV = New System.Windows.Forms.CheckBox()
        Me.btnChangeSaleNumber = New System.Windows.Forms.Button()
        Me.TabPageSoftware = New System.Windows.Forms.TabPage()
        Me.grBxMainConfig.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.nupExpMonths, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.GroupBoxSettlement.SuspendLayout()
        CType(Me.nupRoundDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupRoundUp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPagePeripherals.SuspendLayout()
        Me.gBoxSettings.SuspendLayout()
        Me.TabPageAccounting.SuspendLayout()
        Me.TabControlAccounting.SuspendLayout()
        Me.TabPageSettPay.SuspendLayout()
        CType(Me.grdSettlAccConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAllTransactions.SuspendLayout()
        CType(Me.grdAccConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAccHelp.SuspendLayout()
        Me.TabControlAccHelp.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.grdInvAccConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.grdTypeAccConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.grdBankAccConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.grdPartAccConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageProduction.SuspendLayout()
        Me.grpProdFormula.SuspendLayout()
        CType(Me.NupProdProfitPer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpProdPurchases.SuspendLayout()
        Me.grpProdSales.SuspendLayout()
        CType(Me.NupProdSpecialDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageEmail.SuspendLayout()
        Me.GroupBoxRecurringServices.SuspendLayout()
        Me.TabPageOther.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nupLockoutDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupLockoutThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupMinimumLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupMaximumAge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupMinimumAge, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelCreateAutoJournals.SuspendLayout()
        Me.TabPageSoftware.SuspendLayout()
        Me.SuspendLayout()
        '
        'ckPMCurr
        '
        Me.ckPMCurr.AutoSize = True
        Me.ckPMCurr.Location = New System.Drawing.Point(5, 140)
        Me.ckPMCurr.Name = "ckPMCurr"
        Me.ckPMCurr.Size = New System.Drawing.Size(93, 17)
        Me.ckPMCurr.TabIndex = 0
        Me.ckPMCurr.Text = "Multi Currency"
        Me.ckPMCurr.UseVisualStyleBackColor = True
        '
        'ckPMWare
        '
        Me.ckPMWare.AutoSize = True
        Me.ckPMWare.Location = New System.Drawing.Point(6, 23)
        Me.ckPMWare.Name = "ckPMWare"
        Me.ckPMWare.Size = New System.Drawing.Size(106, 17)
        Me.ckPMWare.TabIndex = 1
        Me.ckPMWare.Text = "Multi Warehouse"
        Me.ckPMWare.UseVisualStyleBackColor = True
        '
        'ckStokListFilter
        '
        Me.ckStokListFilter.AutoSize = True
        Me.ckStokListFilter.Location = New System.Drawing.Point(13, 82)
        Me.ckStokListFilter.Name = "ckStokListFilter"
        Me.ckStokListFilter.Size = New System.Drawing.Size(100, 17)
        Me.ckStokListFilter.TabIndex = 3
        Me.ckStokListFilter.Text = "Default By Filter"
        Me.ckStokListFilter.UseVisualStyleBackColor = True
        '
        'ckAutoNewSale
        '
        Me.ckAutoNewSale.AutoSize = True
        Me.ckAutoNewSale.Location = New System.Drawing.Point(16, 18)
        Me.ckAutoNewSale.Name = "ckAutoNewSale"
        Me.ckAutoNewSale.Size = New System.Drawing.Size(154, 17)
        Me.ckAutoNewSale.TabIndex = 2
        Me.ckAutoNewSale.Text = "Open New Sale After Save"
        Me.ckAutoNewSale.UseVisualStyleBackColor = True
        '
        'ckAutoExpdate
        '
        Me.ckAutoExpdate.AutoSize = True
        Me.ckAutoExpdate.Location = New System.Drawing.Point(16, 41)
        Me.ckAutoExpdate.Name = "ckAutoExpdate"
        Me.ckAutoExpdate.Size = New System.Drawing.Size(172, 17)
        Me.ckAutoExpdate.TabIndex = 7
        Me.ckAutoExpdate.Text = "Auto Select Lesser Expiry Date"
        Me.ckAutoExpdate.UseVisualStyleBackColor = True
        '
        'ckSTQtyExist
        '
        Me.ckSTQtyExist.AutoSize = True
        Me.ckSTQtyExist.Location = New System.Drawing.Point(13, 20)
        Me.ckSTQtyExist.Name = "ckSTQtyExist"
        Me.ckSTQtyExist.Size = New System.Drawing.Size(133, 17)
        Me.ckSTQtyExist.TabIndex = 4
        Me.ckSTQtyExist.Text = "Show Existing Qty only"
        Me.ckSTQtyExist.UseVisualStyleBackColor = True
        '
        'grBxMainConfig
        '
        Me.grBxMainConfig.BackColor = System.Drawing.SystemColors.Control
        Me.grBxMainConfig.Controls.Add(Me.ckRenamePurchaseSale)
        Me.grBxMainConfig.Controls.Add(Me.ckWithoutPrices)
        Me.grBxMainConfig.Controls.Add(Me.ckProforma)
        Me.grBxMainConfig.Controls.Add(Me.ckAccounting)
        Me.grBxMainConfig.Controls.Add(Me.GroupBox1)
        Me.grBxMainConfig.Controls.Add(Me.ckInsuranceComp)
        Me.grBxMainConfig.Controls.Add(Me.ckStockNoPriceChange)
        Me.grBxMainConfig.Controls.Add(Me.ckCNote)
        Me.grBxMainConfig.Controls.Add(Me.btnSaveAllAsJournal)
        Me.grBxMainConfig.Controls.Add(Me.ckRestoreData)
        Me.grBxMainConfig.Controls.Add(Me.btnLinkedServer)
        Me.grBxMainConfig.Controls.Add(Me.ckPMCurr)
        Me.grBxMainConfig.Controls.Add(Me.ckPartners)
        Me.grBxMainConfig.Controls.Add(Me.ckDecimalPurchQty)
        Me.grBxMainConfig.Controls.Add(Me.ckSalesman)
        Me.grBxMainConfig.Controls.Add(Me.ckClients)
        Me.grBxMainConfig.Controls.Add(Me.ckSecurity)
        Me.grBxMainConfig.Controls.Add(Me.ckExpiryDates)
        Me.grBxMainConfig.Controls.Add(Me.ckSizCol)
        Me.grBxMainConfig.Controls.Add(Me.ckVAT)
        Me.grBxMainConfig.Controls.Add(Me.ckEAN13Barcode)
        Me.grBxMainConfig.Controls.Add(Me.ckPrintBarcode)
        Me.grBxMainConfig.Controls.Add(Me.ckGCard)
        Me.grBxMainConfig.Controls.Add(Me.ckMultiPrice)
        Me.grBxMainConfig.Controls.Add(Me.ckPreviousBalance)
        Me.grBxMainConfig.Controls.Add(Me.ckRecvChecks)
        Me.grBxMainConfig.Controls.Add(Me.ckPayChecks)
        Me.grBxMainConfig.Controls.Add(Me.ckBank)
        Me.grBxMainConfig.Controls.Add(Me.ckExpenses)
        Me.grBxMainConfig.Controls.Add(Me.ckStatofAccounts)
        Me.grBxMainConfig.Controls.Add(Me.ckPayments)
        Me.grBxMainConfig.Controls.Add(Me.ckReceipts)
        Me.grBxMainConfig.Controls.Add(Me.ckCashMov)
        Me.grBxMainConfig.Controls.Add(Me.ckStockMultiBarcode)
        Me.grBxMainConfig.Controls.Add(Me.ckStockBarcode)
        Me.grBxMainConfig.Controls.Add(Me.ckPurchOrder)
        Me.grBxMainConfig.Controls.Add(Me.ckSalesOrder)
        Me.grBxMainConfig.Controls.Add(Me.ckCOffer)
        Me.grBxMainConfig.Controls.Add(Me.ckCDisc)
        Me.grBxMainConfig.Controls.Add(Me.ckWholeSale)
        Me.grBxMainConfig.Controls.Add(Me.ckMedicalInfo)
        Me.grBxMainConfig.Controls.Add(Me.GroupBox11)
        Me.grBxMainConfig.Controls.Add(Me.GroupBox10)
        Me.grBxMainConfig.Controls.Add(Me.ckTransferImportCom)
        Me.grBxMainConfig.Controls.Add(Me.ckInactiveProducts)
        Me.grBxMainConfig.Controls.Add(Me.lblAppType)
        Me.grBxMainConfig.Controls.Add(Me.cboAppType)
        Me.grBxMainConfig.Controls.Add(Me.ckCreditors)
        Me.grBxMainConfig.Controls.Add(Me.ckItemsSerialNumber)
        Me.grBxMainConfig.Controls.Add(Me.ckIncreaseStockPrice)
        Me.grBxMainConfig.Controls.Add(Me.ckCalcAvgSale)
        Me.grBxMainConfig.Controls.Add(Me.ckConsignment)
        Me.grBxMainConfig.Controls.Add(Me.ckOrg)
        Me.grBxMainConfig.Controls.Add(Me.ckLCard)
        Me.grBxMainConfig.Controls.Add(Me.ckZones)
        Me.grBxMainConfig.Controls.Add(Me.ckBins)
        Me.grBxMainConfig.Controls.Add(Me.ckPurchOffer)
        Me.grBxMainConfig.Controls.Add(Me.ckInitialCost)
        Me.grBxMainConfig.Controls.Add(Me.ckMultiCompany)
        Me.grBxMainConfig.Controls.Add(Me.GroupBox9)
        Me.grBxMainConfig.Location = New System.Drawing.Point(4, 6)
        Me.grBxMainConfig.Name = "grBxMainConfig"
        Me.grBxMainConfig.Size = New System.Drawing.Size(670, 402)
        Me.grBxMainConfig.TabIndex = 8
        Me.grBxMainConfig.TabStop = False
        Me.grBxMainConfig.Text = "Main Configurations"
        '
        'ckRenamePurchaseSale
        '
        Me.ckRenamePurchaseSale.AutoSize = True
        Me.ckRenamePurchaseSale.Location = New System.Drawing.Point(519, 371)
        Me.ckRenamePurchaseSale.Name = "ckRenamePurchaseSale"
        Me.ckRenamePurchaseSale.Size = New System.Drawing.Size(135, 17)
        Me.ckRenamePurchaseSale.TabIndex = 394
        Me.ckRenamePurchaseSale.Text = "Rename Purchae/Sale"
        Me.ckRenamePurchaseSale.UseVisualStyleBackColor = True
        '
        'ckWithoutPrices
        '
        Me.ckWithoutPrices.AutoSize = True
        Me.ckWithoutPrices.Location = New System.Drawing.Point(529, 302)
        Me.ckWithoutPrices.Name = "ckWithoutPrices"
        Me.ckWithoutPrices.Size = New System.Drawing.Size(95, 17)
        Me.ckWithoutPrices.TabIndex = 393
        Me.ckWithoutPrices.Text = "Without Prices"
        Me.ckWithoutPrices.UseVisualStyleBackColor = True
        '
        'ckProforma
        '
        Me.ckProforma.AutoSize = True
        Me.ckProforma.Location = New System.Drawing.Point(460, 348)
        Me.ckProforma.Name = "ckProforma"
        Me.ckProforma.Size = New System.Drawing.Size(68, 17)
        Me.ckProforma.TabIndex = 392
        Me.ckProforma.Text = "Proforma"
        Me.ckProforma.UseVisualStyleBackColor = True
        '
        'ckAccounting
        '
        Me.ckAccounting.AutoSize = True
        Me.ckAccounting.Location = New System.Drawing.Point(126, 140)
        Me.ckAccounting.Name = "ckAccounting"
        Me.ckAccounting.Size = New System.Drawing.Size(80, 17)
        Me.ckAccounting.TabIndex = 391
        Me.ckAccounting.Text = "Accounting"
        Me.ckAccounting.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckBelbeNor)
        Me.GroupBox1.Controls.Add(Me.ckLaboratory)
        Me.GroupBox1.Controls.Add(Me.ckAttendance)
        Me.GroupBox1.Controls.Add(Me.ckOnlyAccounting)
        Me.GroupBox1.Controls.Add(Me.ckDeliverySystem)
        Me.GroupBox1.Controls.Add(Me.ckConstruction)
        Me.GroupBox1.Controls.Add(Me.ckHideDiscount)
        Me.GroupBox1.Controls.Add(Me.ckSynchData)
        Me.GroupBox1.Controls.Add(Me.ckAutoAccounting)
        Me.GroupBox1.Controls.Add(Me.ckMultiCurrAccount)
        Me.GroupBox1.Controls.Add(Me.cboAcc2ndCurr)
        Me.GroupBox1.Controls.Add(Me.ckExportQBooks)
        Me.GroupBox1.Location = New System.Drawing.Point(426, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(233, 160)
        Me.GroupBox1.TabIndex = 390
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Major"
        '
        'ckBelbeNor
        '
        Me.ckBelbeNor.AutoSize = True
        Me.ckBelbeNor.ForeColor = System.Drawing.Color.Blue
        Me.ckBelbeNor.Location = New System.Drawing.Point(6, 88)
        Me.ckBelbeNor.Name = "ckBelbeNor"
        Me.ckBelbeNor.Size = New System.Drawing.Size(64, 17)
        Me.ckBelbeNor.TabIndex = 395
        Me.ckBelbeNor.Text = "BelbeNor"
        Me.ckBelbeNor.UseVisualStyleBackColor = True
        '
        'ckLaboratory
        '
        Me.ckLaboratory.AutoSize = True
        Me.ckLaboratory.Location = New System.Drawing.Point(6, 111)
        Me.ckLaboratory.Name = "ckLaboratory"
        Me.ckLaboratory.Size = New System.Drawing.Size(76, 17)
        Me.ckLaboratory.TabIndex = 393
        Me.ckLaboratory.Text = "Laboratory"
        Me.ckLaboratory.UseVisualStyleBackColor = True
        '
        'ckAttendance
        '
        Me.ckAttendance.AutoSize = True
        Me.ckAttendance.Location = New System.Drawing.Point(6, 134)
        Me.ckAttendance.Name = "ckAttendance"
        Me.ckAttendance.Size = New System.Drawing.Size(81, 17)
        Me.ckAttendance.TabIndex = 393
        Me.ckAttendance.Text = "Attendance"
        Me.ckAttendance.UseVisualStyleBackColor = True
        '
        'ckOnlyAccounting
        '
        Me.ckOnlyAccounting.AutoSize = True
        Me.ckOnlyAccounting.Location = New System.Drawing.Point(6, 19)
        Me.ckOnlyAccounting.Name = "ckOnlyAccounting"
        Me.ckOnlyAccounting.Size = New System.Drawing.Size(104, 17)
        Me.ckOnlyAccounting.TabIndex = 383
        Me.ckOnlyAccounting.Text = "Only Accounting"
        Me.ckOnlyAccounting.UseVisualStyleBackColor = True
        '
        'ckDeliverySystem
        '
        Me.ckDeliverySystem.AutoSize = True
        Me.ckDeliverySystem.Location = New System.Drawing.Point(6, 42)
        Me.ckDeliverySystem.Name = "ckDeliverySystem"
        Me.ckDeliverySystem.Size = New System.Drawing.Size(101, 17)
        Me.ckDeliverySystem.TabIndex = 385
        Me.ckDeliverySystem.Text = "Delivery System"
        Me.ckDeliverySystem.UseVisualStyleBackColor = True
        '
        'ckConstruction
        '
        Me.ckConstruction.AutoSize = True
        Me.ckConstruction.Location = New System.Drawing.Point(6, 65)
        Me.ckConstruction.Name = "ckConstruction"
        Me.ckConstruction.Size = New System.Drawing.Size(85, 17)
        Me.ckConstruction.TabIndex = 378
        Me.ckConstruction.Text = "Construction"
        Me.ckConstruction.UseVisualStyleBackColor = True
        '
        'ckHideDiscount
        '
        Me.ckHideDiscount.AutoSize = True
        Me.ckHideDiscount.Location = New System.Drawing.Point(134, 134)
        Me.ckHideDiscount.Name = "ckHideDiscount"
        Me.ckHideDiscount.Size = New System.Drawing.Size(93, 17)
        Me.ckHideDiscount.TabIndex = 384
        Me.ckHideDiscount.Text = "Hide Discount"
        Me.ckHideDiscount.UseVisualStyleBackColor = True
        '
        'ckSynchData
        '
        Me.ckSynchData.AutoSize = True
        Me.ckSynchData.Location = New System.Drawing.Point(110, 111)
        Me.ckSynchData.Name = "ckSynchData"
        Me.ckSynchData.Size = New System.Drawing.Size(110, 17)
        Me.ckSynchData.TabIndex = 349
        Me.ckSynchData.Text = "Synchronize Data"
        Me.ckSynchData.UseVisualStyleBackColor = True
        '
        'ckAutoAccounting
        '
        Me.ckAutoAccounting.AutoSize = True
        Me.ckAutoAccounting.Location = New System.Drawing.Point(112, 19)
        Me.ckAutoAccounting.Name = "ckAutoAccounting"
        Me.ckAutoAccounting.Size = New System.Drawing.Size(105, 17)
        Me.ckAutoAccounting.TabIndex = 381
        Me.ckAutoAccounting.Text = "Auto Accounting"
        Me.ckAutoAccounting.UseVisualStyleBackColor = True
        '
        'ckMultiCurrAccount
        '
        Me.ckMultiCurrAccount.AutoSize = True
        Me.ckMultiCurrAccount.Location = New System.Drawing.Point(110, 42)
        Me.ckMultiCurrAccount.Name = "ckMultiCurrAccount"
        Me.ckMultiCurrAccount.Size = New System.Drawing.Size(113, 17)
        Me.ckMultiCurrAccount.TabIndex = 348
        Me.ckMultiCurrAccount.Text = "Multi Curr Account"
        Me.ckMultiCurrAccount.UseVisualStyleBackColor = True
        '
        'cboAcc2ndCurr
        '
        Me.cboAcc2ndCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAcc2ndCurr.FormattingEnabled = True
        Me.cboAcc2ndCurr.Location = New System.Drawing.Point(155, 60)
        Me.cboAcc2ndCurr.Name = "cboAcc2ndCurr"
        Me.cboAcc2ndCurr.Size = New System.Drawing.Size(62, 21)
        Me.cboAcc2ndCurr.TabIndex = 346
        '
        'ckExportQBooks
        '
        Me.ckExportQBooks.AutoSize = True
        Me.ckExportQBooks.Location = New System.Drawing.Point(110, 91)
        Me.ckExportQBooks.Name = "ckExportQBooks"
        Me.ckExportQBooks.Size = New System.Drawing.Size(117, 17)
        Me.ckExportQBooks.TabIndex = 376
        Me.ckExportQBooks.Text = "Export QuickBooks"
        Me.ckExportQBooks.UseVisualStyleBackColor = True
        '
        'ckInsuranceComp
        '
        Me.ckInsuranceComp.AutoSize = True
        Me.ckInsuranceComp.Location = New System.Drawing.Point(126, 233)
        Me.ckInsuranceComp.Name = "ckInsuranceComp"
        Me.ckInsuranceComp.Size = New System.Drawing.Size(103, 17)
        Me.ckInsuranceComp.TabIndex = 388
        Me.ckInsuranceComp.Text = "Insurance Comp"
        Me.ckInsuranceComp.UseVisualStyleBackColor = True
        '
        'ckStockNoPriceChange
        '
        Me.ckStockNoPriceChange.AutoSize = True
        Me.ckStockNoPriceChange.Location = New System.Drawing.Point(126, 163)
        Me.ckStockNoPriceChange.Name = "ckStockNoPriceChange"
        Me.ckStockNoPriceChange.Size = New System.Drawing.Size(138, 17)
        Me.ckStockNoPriceChange.TabIndex = 387
        Me.ckStockNoPriceChange.Text = "Stock No Price Change"
        Me.ckStockNoPriceChange.UseVisualStyleBackColor = True
        '
        'ckCNote
        '
        Me.ckCNote.AutoSize = True
        Me.ckCNote.Location = New System.Drawing.Point(461, 187)
        Me.ckCNote.Name = "ckCNote"
        Me.ckCNote.Size = New System.Drawing.Size(59, 17)
        Me.ckCNote.TabIndex = 386
        Me.ckCNote.Text = "C.Note"
        Me.ckCNote.UseVisualStyleBackColor = True
        '
        'btnSaveAllAsJournal
        '
        Me.btnSaveAllAsJournal.ForeColor = System.Drawing.Color.Red
        Me.btnSaveAllAsJournal.Location = New System.Drawing.Point(578, 209)
        Me.btnSaveAllAsJournal.Name = "btnSaveAllAsJournal"
        Me.btnSaveAllAsJournal.Size = New System.Drawing.Size(86, 48)
        Me.btnSaveAllAsJournal.TabIndex = 331
        Me.btnSaveAllAsJournal.Text = "Save all Transactions as Journal"
        Me.btnSaveAllAsJournal.UseVisualStyleBackColor = True
        '
        'ckRestoreData
        '
        Me.ckRestoreData.AutoSize = True
        Me.ckRestoreData.Location = New System.Drawing.Point(461, 256)
        Me.ckRestoreData.Name = "ckRestoreData"
        Me.ckRestoreData.Size = New System.Drawing.Size(89, 17)
        Me.ckRestoreData.TabIndex = 382
        Me.ckRestoreData.Text = "Restore Data"
        Me.ckRestoreData.UseVisualStyleBackColor = True
        '
        'btnLinkedServer
        '
        Me.btnLinkedServer.ForeColor = System.Drawing.Color.Blue
        Me.btnLinkedServer.Location = New System.Drawing.Point(578, 181)
        Me.btnLinkedServer.Name = "btnLinkedServer"
        Me.btnLinkedServer.Size = New System.Drawing.Size(86, 22)
        Me.btnLinkedServer.TabIndex = 344
        Me.btnLinkedServer.Text = "Linked Servers"
        Me.btnLinkedServer.UseVisualStyleBackColor = True
        '
        'ckPartners
        '
        Me.ckPartners.AutoSize = True
        Me.ckPartners.Location = New System.Drawing.Point(461, 325)
        Me.ckPartners.Name = "ckPartners"
        Me.ckPartners.Size = New System.Drawing.Size(65, 17)
        Me.ckPartners.TabIndex = 380
        Me.ckPartners.Text = "Partners"
        Me.ckPartners.UseVisualStyleBackColor = True
        '
        'ckDecimalPurchQty
        '
        Me.ckDecimalPurchQty.AutoSize = True
        Me.ckDecimalPurchQty.Location = New System.Drawing.Point(529, 325)
        Me.ckDecimalPurchQty.Name = "ckDecimalPurchQty"
        Me.ckDecimalPurchQty.Size = New System.Drawing.Size(114, 17)
        Me.ckDecimalPurchQty.TabIndex = 379
        Me.ckDecimalPurchQty.Text = "Decimal Purch Qty"
        Me.ckDecimalPurchQty.UseVisualStyleBackColor = True
        '
        'ckSalesman
        '
        Me.ckSalesman.AutoSize = True
        Me.ckSalesman.Location = New System.Drawing.Point(461, 302)
        Me.ckSalesman.Name = "ckSalesman"
        Me.ckSalesman.Size = New System.Drawing.Size(72, 17)
        Me.ckSalesman.TabIndex = 375
        Me.ckSalesman.Text = "Salesman"
        Me.ckSalesman.UseVisualStyleBackColor = True
        '
        'ckClients
        '
        Me.ckClients.AutoSize = True
        Me.ckClients.Location = New System.Drawing.Point(461, 210)
        Me.ckClients.Name = "ckClients"
        Me.ckClients.Size = New System.Drawing.Size(57, 17)
        Me.ckClients.TabIndex = 374
        Me.ckClients.Text = "Clients"
        Me.ckClients.UseVisualStyleBackColor = True
        '
        'ckSecurity
        '
        Me.ckSecurity.AutoSize = True
        Me.ckSecurity.Location = New System.Drawing.Point(461, 279)
        Me.ckSecurity.Name = "ckSecurity"
        Me.ckSecurity.Size = New System.Drawing.Size(64, 17)
        Me.ckSecurity.TabIndex = 373
        Me.ckSecurity.Text = "Security"
        Me.ckSecurity.UseVisualStyleBackColor = True
        '
        'ckExpiryDates
        '
        Me.ckExpiryDates.AutoSize = True
        Me.ckExpiryDates.Location = New System.Drawing.Point(245, 233)
        Me.ckExpiryDates.Name = "ckExpiryDates"
        Me.ckExpiryDates.Size = New System.Drawing.Size(85, 17)
        Me.ckExpiryDates.TabIndex = 324
        Me.ckExpiryDates.Text = "Expiry Dates"
        Me.ckExpiryDates.UseVisualStyleBackColor = True
        '
        'ckSizCol
        '
        Me.ckSizCol.AutoSize = True
        Me.ckSizCol.Location = New System.Drawing.Point(245, 256)
        Me.ckSizCol.Name = "ckSizCol"
        Me.ckSizCol.Size = New System.Drawing.Size(94, 17)
        Me.ckSizCol.TabIndex = 316
        Me.ckSizCol.Text = "Size and Color"
        Me.ckSizCol.UseVisualStyleBackColor = True
        '
        'ckVAT
        '
        Me.ckVAT.AutoSize = True
        Me.ckVAT.Location = New System.Drawing.Point(245, 279)
        Me.ckVAT.Name = "ckVAT"
        Me.ckVAT.Size = New System.Drawing.Size(47, 17)
        Me.ckVAT.TabIndex = 259
        Me.ckVAT.Text = "VAT"
        Me.ckVAT.UseVisualStyleBackColor = True
        '
        'ckEAN13Barcode
        '
        Me.ckEAN13Barcode.AutoSize = True
        Me.ckEAN13Barcode.Location = New System.Drawing.Point(245, 210)
        Me.ckEAN13Barcode.Name = "ckEAN13Barcode"
        Me.ckEAN13Barcode.Size = New System.Drawing.Size(103, 17)
        Me.ckEAN13Barcode.TabIndex = 345
        Me.ckEAN13Barcode.Text = "EAN13 Barcode"
        Me.ckEAN13Barcode.UseVisualStyleBackColor = True
        '
        'ckPrintBarcode
        '
        Me.ckPrintBarcode.AutoSize = True
        Me.ckPrintBarcode.Location = New System.Drawing.Point(245, 187)
        Me.ckPrintBarcode.Name = "ckPrintBarcode"
        Me.ckPrintBarcode.Size = New System.Drawing.Size(90, 17)
        Me.ckPrintBarcode.TabIndex = 9
        Me.ckPrintBarcode.Text = "Print Barcode"
        Me.ckPrintBarcode.UseVisualStyleBackColor = True
        '
        'ckGCard
        '
        Me.ckGCard.AutoSize = True
        Me.ckGCard.Location = New System.Drawing.Point(126, 325)
        Me.ckGCard.Name = "ckGCard"
        Me.ckGCard.Size = New System.Drawing.Size(67, 17)
        Me.ckGCard.TabIndex = 10
        Me.ckGCard.Text = "Gift Card"
        Me.ckGCard.UseVisualStyleBackColor = True
        '
        'ckMultiPrice
        '
        Me.ckMultiPrice.AutoSize = True
        Me.ckMultiPrice.Location = New System.Drawing.Point(126, 210)
        Me.ckMultiPrice.Name = "ckMultiPrice"
        Me.ckMultiPrice.Size = New System.Drawing.Size(106, 17)
        Me.ckMultiPrice.TabIndex = 322
        Me.ckMultiPrice.Text = "Stock Multi Price"
        Me.ckMultiPrice.UseVisualStyleBackColor = True
        '
        'ckPreviousBalance
        '
        Me.ckPreviousBalance.AutoSize = True
        Me.ckPreviousBalance.Location = New System.Drawing.Point(363, 371)
        Me.ckPreviousBalance.Name = "ckPreviousBalance"
        Me.ckPreviousBalance.Size = New System.Drawing.Size(109, 17)
        Me.ckPreviousBalance.TabIndex = 372
        Me.ckPreviousBalance.Text = "Previous Balance"
        Me.ckPreviousBalance.UseVisualStyleBackColor = True
        '
        'ckRecvChecks
        '
        Me.ckRecvChecks.AutoSize = True
        Me.ckRecvChecks.Location = New System.Drawing.Point(363, 348)
        Me.ckRecvChecks.Name = "ckRecvChecks"
        Me.ckRecvChecks.Size = New System.Drawing.Size(94, 17)
        Me.ckRecvChecks.TabIndex = 11
        Me.ckRecvChecks.Text = "Recv. Checks"
        Me.ckRecvChecks.UseVisualStyleBackColor = True
        '
        'ckPayChecks
        '
        Me.ckPayChecks.AutoSize = True
        Me.ckPayChecks.Location = New System.Drawing.Point(363, 325)
        Me.ckPayChecks.Name = "ckPayChecks"
        Me.ckPayChecks.Size = New System.Drawing.Size(83, 17)
        Me.ckPayChecks.TabIndex = 371
        Me.ckPayChecks.Text = "Pay Checks"
        Me.ckPayChecks.UseVisualStyleBackColor = True
        '
        'ckBank
        '
        Me.ckBank.AutoSize = True
        Me.ckBank.Location = New System.Drawing.Point(363, 302)
        Me.ckBank.Name = "ckBank"
        Me.ckBank.Size = New System.Drawing.Size(51, 17)
        Me.ckBank.TabIndex = 370
        Me.ckBank.Text = "Bank"
        Me.ckBank.UseVisualStyleBackColor = True
        '
        'ckExpenses
        '
        Me.ckExpenses.AutoSize = True
        Me.ckExpenses.Location = New System.Drawing.Point(363, 279)
        Me.ckExpenses.Name = "ckExpenses"
        Me.ckExpenses.Size = New System.Drawing.Size(72, 17)
        Me.ckExpenses.TabIndex = 369
        Me.ckExpenses.Text = "Expenses"
        Me.ckExpenses.UseVisualStyleBackColor = True
        '
        'ckStatofAccounts
        '
        Me.ckStatofAccounts.AutoSize = True
        Me.ckStatofAccounts.Location = New System.Drawing.Point(363, 256)
        Me.ckStatofAccounts.Name = "ckStatofAccounts"
        Me.ckStatofAccounts.Size = New System.Drawing.Size(97, 17)
        Me.ckStatofAccounts.TabIndex = 368
        Me.ckStatofAccounts.Text = "Stat.ofAccount"
        Me.ckStatofAccounts.UseVisualStyleBackColor = True
        '
        'ckPayments
        '
        Me.ckPayments.AutoSize = True
        Me.ckPayments.Location = New System.Drawing.Point(363, 210)
        Me.ckPayments.Name = "ckPayments"
        Me.ckPayments.Size = New System.Drawing.Size(72, 17)
        Me.ckPayments.TabIndex = 367
        Me.ckPayments.Text = "Payments"
        Me.ckPayments.UseVisualStyleBackColor = True
        '
        'ckReceipts
        '
        Me.ckReceipts.AutoSize = True
        Me.ckReceipts.Location = New System.Drawing.Point(363, 233)
        Me.ckReceipts.Name = "ckReceipts"
        Me.ckReceipts.Size = New System.Drawing.Size(68, 17)
        Me.ckReceipts.TabIndex = 366
        Me.ckReceipts.Text = "Receipts"
        Me.ckReceipts.UseVisualStyleBackColor = True
        '
        'ckCashMov
        '
        Me.ckCashMov.AutoSize = True
        Me.ckCashMov.Location = New System.Drawing.Point(363, 187)
        Me.ckCashMov.Name = "ckCashMov"
        Me.ckCashMov.Size = New System.Drawing.Size(77, 17)
        Me.ckCashMov.TabIndex = 365
        Me.ckCashMov.Text = "Cash Mov."
        Me.ckCashMov.UseVisualStyleBackColor = True
        '
        'ckStockMultiBarcode
        '
        Me.ckStockMultiBarcode.AutoSize = True
        Me.ckStockMultiBarcode.Location = New System.Drawing.Point(5, 325)
        Me.ckStockMultiBarcode.Name = "ckStockMultiBarcode"
        Me.ckStockMultiBarcode.Size = New System.Drawing.Size(122, 17)
        Me.ckStockMultiBarcode.TabIndex = 364
        Me.ckStockMultiBarcode.Text = "Stock Multi Barcode"
        Me.ckStockMultiBarcode.UseVisualStyleBackColor = True
        '
        'ckStockBarcode
        '
        Me.ckStockBarcode.AutoSize = True
        Me.ckStockBarcode.Location = New System.Drawing.Point(5, 302)
        Me.ckStockBarcode.Name = "ckStockBarcode"
        Me.ckStockBarcode.Size = New System.Drawing.Size(97, 17)
        Me.ckStockBarcode.TabIndex = 363
        Me.ckStockBarcode.Text = "Stock Barcode"
        Me.ckStockBarcode.UseVisualStyleBackColor = True
        '
        'ckPurchOrder
        '
        Me.ckPurchOrder.AutoSize = True
        Me.ckPurchOrder.Location = New System.Drawing.Point(245, 348)
        Me.ckPurchOrder.Name = "ckPurchOrder"
        Me.ckPurchOrder.Size = New System.Drawing.Size(100, 17)
        Me.ckPurchOrder.TabIndex = 362
        Me.ckPurchOrder.Text = "Purchase Order"
        Me.ckPurchOrder.UseVisualStyleBackColor = True
        '
        'ckSalesOrder
        '
        Me.ckSalesOrder.AutoSize = True
        Me.ckSalesOrder.Location = New System.Drawing.Point(245, 371)
        Me.ckSalesOrder.Name = "ckSalesOrder"
        Me.ckSalesOrder.Size = New System.Drawing.Size(81, 17)
        Me.ckSalesOrder.TabIndex = 361
        Me.ckSalesOrder.Text = "Sales Order"
        Me.ckSalesOrder.UseVisualStyleBackColor = True
        '
        'ckCOffer
        '
        Me.ckCOffer.AutoSize = True
        Me.ckCOffer.Location = New System.Drawing.Point(5, 256)
        Me.ckCOffer.Name = "ckCOffer"
        Me.ckCOffer.Size = New System.Drawing.Size(80, 17)
        Me.ckCOffer.TabIndex = 360
        Me.ckCOffer.Text = "Stock Offer"
        Me.ckCOffer.UseVisualStyleBackColor = True
        '
        'ckCDisc
        '
        Me.ckCDisc.AutoSize = True
        Me.ckCDisc.Location = New System.Drawing.Point(5, 233)
        Me.ckCDisc.Name = "ckCDisc"
        Me.ckCDisc.Size = New System.Drawing.Size(81, 17)
        Me.ckCDisc.TabIndex = 359
        Me.ckCDisc.Text = "Stock Disc."
        Me.ckCDisc.UseVisualStyleBackColor = True
        '
        'ckWholeSale
        '
        Me.ckWholeSale.AutoSize = True
        Me.ckWholeSale.Location = New System.Drawing.Point(5, 279)
        Me.ckWholeSale.Name = "ckWholeSale"
        Me.ckWholeSale.Size = New System.Drawing.Size(112, 17)
        Me.ckWholeSale.TabIndex = 358
        Me.ckWholeSale.Text = "Stock Whole Sale"
        Me.ckWholeSale.UseVisualStyleBackColor = True
        '
        'ckMedicalInfo
        '
        Me.ckMedicalInfo.AutoSize = True
        Me.ckMedicalInfo.Location = New System.Drawing.Point(5, 187)
        Me.ckMedicalInfo.Name = "ckMedicalInfo"
        Me.ckMedicalInfo.Size = New System.Drawing.Size(118, 17)
        Me.ckMedicalInfo.TabIndex = 357
        Me.ckMedicalInfo.Text = "Stock Medical Info."
        Me.ckMedicalInfo.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.ckProduction)
        Me.GroupBox11.Controls.Add(Me.ckLabConnPharmacy)
        Me.GroupBox11.Location = New System.Drawing.Point(163, 39)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(87, 87)
        Me.GroupBox11.TabIndex = 356
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Production"
        '
        'ckProduction
        '
        Me.ckProduction.AutoSize = True
        Me.ckProduction.Location = New System.Drawing.Point(6, 16)
        Me.ckProduction.Name = "ckProduction"
        Me.ckProduction.Size = New System.Drawing.Size(77, 17)
        Me.ckProduction.TabIndex = 328
        Me.ckProduction.Text = "Production"
        Me.ckProduction.UseVisualStyleBackColor = True
        '
        'ckLabConnPharmacy
        '
        Me.ckLabConnPharmacy.AutoSize = True
        Me.ckLabConnPharmacy.Location = New System.Drawing.Point(6, 41)
        Me.ckLabConnPharmacy.Name = "ckLabConnPharmacy"
        Me.ckLabConnPharmacy.Size = New System.Drawing.Size(79, 30)
        Me.ckLabConnPharmacy.TabIndex = 329
        Me.ckLabConnPharmacy.Text = "Laboratory " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Connected"
        Me.ckLabConnPharmacy.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cboLinkedServerName)
        Me.GroupBox10.Controls.Add(Me.ckEvents)
        Me.GroupBox10.Controls.Add(Me.ckClientsConnectToServer)
        Me.GroupBox10.Controls.Add(Me.ckEventsPOS)
        Me.GroupBox10.Controls.Add(Me.ckEventConnectToServer)
        Me.GroupBox10.Location = New System.Drawing.Point(253, 15)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(169, 112)
        Me.GroupBox10.TabIndex = 355
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Events"
        '
        'cboLinkedServerName
        '
        Me.cboLinkedServerName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLinkedServerName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboLinkedServerName.FormattingEnabled = True
        Me.cboLinkedServerName.Location = New System.Drawing.Point(6, 86)
        Me.cboLinkedServerName.Name = "cboLinkedServerName"
        Me.cboLinkedServerName.Size = New System.Drawing.Size(152, 21)
        Me.cboLinkedServerName.TabIndex = 344
        '
        'ckEvents
        '
        Me.ckEvents.AutoSize = True
        Me.ckEvents.Location = New System.Drawing.Point(6, 18)
        Me.ckEvents.Name = "ckEvents"
        Me.ckEvents.Size = New System.Drawing.Size(59, 17)
        Me.ckEvents.TabIndex = 337
        Me.ckEvents.Text = "Events"
        Me.ckEvents.UseVisualStyleBackColor = True
        '
        'ckClientsConnectToServer
        '
        Me.ckClientsConnectToServer.AutoSize = True
        Me.ckClientsConnectToServer.Location = New System.Drawing.Point(5, 66)
        Me.ckClientsConnectToServer.Name = "ckClientsConnectToServer"
        Me.ckClientsConnectToServer.Size = New System.Drawing.Size(162, 17)
        Me.ckClientsConnectToServer.TabIndex = 341
        Me.ckClientsConnectToServer.Text = "Clients Connected To Server"
        Me.ckClientsConnectToServer.UseVisualStyleBackColor = True
        '
        'ckEventsPOS
        '
        Me.ckEventsPOS.AutoSize = True
        Me.ckEventsPOS.Location = New System.Drawing.Point(66, 20)
        Me.ckEventsPOS.Name = "ckEventsPOS"
        Me.ckEventsPOS.Size = New System.Drawing.Size(100, 17)
        Me.ckEventsPOS.TabIndex = 340
        Me.ckEventsPOS.Text = "POS Box Office"
        Me.ckEventsPOS.UseVisualStyleBackColor = True
        '
        'ckEventConnectToServer
        '
        Me.ckEventConnectToServer.AutoSize = True
        Me.ckEventConnectToServer.Location = New System.Drawing.Point(6, 43)
        Me.ckEventConnectToServer.Name = "ckEventConnectToServer"
        Me.ckEventConnectToServer.Size = New System.Drawing.Size(153, 17)
        Me.ckEventConnectToServer.TabIndex = 338
        Me.ckEventConnectToServer.Text = "POS Connected To Server"
        Me.ckEventConnectToServer.UseVisualStyleBackColor = True
        '
        'ckTransferImportCom
        '
        Me.ckTransferImportCom.AutoSize = True
        Me.ckTransferImportCom.Location = New System.Drawing.Point(529, 348)
        Me.ckTransferImportCom.Name = "ckTransferImportCom"
        Me.ckTransferImportCom.Size = New System.Drawing.Size(145, 17)
        Me.ckTransferImportCom.TabIndex = 352
        Me.ckTransferImportCom.Text = "Transfer Import Purchase"
        Me.ckTransferImportCom.UseVisualStyleBackColor = True
        '
        'ckInactiveProducts
        '
        Me.ckInactiveProducts.AutoSize = True
        Me.ckInactiveProducts.Location = New System.Drawing.Point(5, 348)
        Me.ckInactiveProducts.Name = "ckInactiveProducts"
        Me.ckInactiveProducts.Size = New System.Drawing.Size(95, 17)
        Me.ckInactiveProducts.TabIndex = 350
        Me.ckInactiveProducts.Text = "Stock Inactive"
        Me.ckInactiveProducts.UseVisualStyleBackColor = True
        '
        'lblAppType
        '
        Me.lblAppType.AutoSize = True
        Me.lblAppType.Location = New System.Drawing.Point(7, 20)
        Me.lblAppType.Name = "lblAppType"
        Me.lblAppType.Size = New System.Drawing.Size(86, 13)
        Me.lblAppType.TabIndex = 342
        Me.lblAppType.Text = "Application Type"
        '
        'cboAppType
        '
        Me.cboAppType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAppType.FormattingEnabled = True
        Me.cboAppType.Location = New System.Drawing.Point(94, 16)
        Me.cboAppType.Name = "cboAppType"
        Me.cboAppType.Size = New System.Drawing.Size(95, 21)
        Me.cboAppType.TabIndex = 341
        '
        'ckCreditors
        '
        Me.ckCreditors.AutoSize = True
        Me.ckCreditors.Location = New System.Drawing.Point(461, 233)
        Me.ckCreditors.Name = "ckCreditors"
        Me.ckCreditors.Size = New System.Drawing.Size(67, 17)
        Me.ckCreditors.TabIndex = 336
        Me.ckCreditors.Text = "Creditors"
        Me.ckCreditors.UseVisualStyleBackColor = True
        '
        'ckItemsSerialNumber
        '
        Me.ckItemsSerialNumber.AutoSize = True
        Me.ckItemsSerialNumber.Location = New System.Drawing.Point(126, 187)
        Me.ckItemsSerialNumber.Name = "ckItemsSerialNumber"
        Me.ckItemsSerialNumber.Size = New System.Drawing.Size(93, 17)
        Me.ckItemsSerialNumber.TabIndex = 335
        Me.ckItemsSerialNumber.Text = "Stock Serial #"
        Me.ckItemsSerialNumber.UseVisualStyleBackColor = True
        '
        'ckIncreaseStockPrice
        '
        Me.ckIncreaseStockPrice.AutoSize = True
        Me.ckIncreaseStockPrice.Location = New System.Drawing.Point(5, 210)
        Me.ckIncreaseStockPrice.Name = "ckIncreaseStockPrice"
        Me.ckIncreaseStockPrice.Size = New System.Drawing.Size(125, 17)
        Me.ckIncreaseStockPrice.TabIndex = 331
        Me.ckIncreaseStockPrice.Text = "Stock Increase Price"
        Me.ckIncreaseStockPrice.UseVisualStyleBackColor = True
        '
        'ckCalcAvgSale
        '
        Me.ckCalcAvgSale.AutoSize = True
        Me.ckCalcAvgSale.Location = New System.Drawing.Point(5, 371)
        Me.ckCalcAvgSale.Name = "ckCalcAvgSale"
        Me.ckCalcAvgSale.Size = New System.Drawing.Size(100, 17)
        Me.ckCalcAvgSale.TabIndex = 330
        Me.ckCalcAvgSale.Text = "Stock Avg Sale"
        Me.ckCalcAvgSale.UseVisualStyleBackColor = True
        '
        'ckConsignment
        '
        Me.ckConsignment.AutoSize = True
        Me.ckConsignment.Location = New System.Drawing.Point(126, 256)
        Me.ckConsignment.Name = "ckConsignment"
        Me.ckConsignment.Size = New System.Drawing.Size(87, 17)
        Me.ckConsignment.TabIndex = 327
        Me.ckConsignment.Text = "Consignment"
        Me.ckConsignment.UseVisualStyleBackColor = True
        '
        'ckOrg
        '
        Me.ckOrg.AutoSize = True
        Me.ckOrg.Location = New System.Drawing.Point(126, 279)
        Me.ckOrg.Name = "ckOrg"
        Me.ckOrg.Size = New System.Drawing.Size(90, 17)
        Me.ckOrg.TabIndex = 8
        Me.ckOrg.Text = "Organizations"
        Me.ckOrg.UseVisualStyleBackColor = True
        '
        'ckLCard
        '
        Me.ckLCard.AutoSize = True
        Me.ckLCard.Location = New System.Drawing.Point(126, 302)
        Me.ckLCard.Name = "ckLCard"
        Me.ckLCard.Size = New System.Drawing.Size(84, 17)
        Me.ckLCard.TabIndex = 9
        Me.ckLCard.Text = "Loyalty Card"
        Me.ckLCard.UseVisualStyleBackColor = True
        '
        'ckZones
        '
        Me.ckZones.AutoSize = True
        Me.ckZones.Location = New System.Drawing.Point(126, 371)
        Me.ckZones.Name = "ckZones"
        Me.ckZones.Size = New System.Drawing.Size(56, 17)
        Me.ckZones.TabIndex = 7
        Me.ckZones.Text = "Zones"
        Me.ckZones.UseVisualStyleBackColor = True
        '
        'ckBins
        '
        Me.ckBins.AutoSize = True
        Me.ckBins.Location = New System.Drawing.Point(126, 348)
        Me.ckBins.Name = "ckBins"
        Me.ckBins.Size = New System.Drawing.Size(46, 17)
        Me.ckBins.TabIndex = 6
        Me.ckBins.Text = "Bins"
        Me.ckBins.UseVisualStyleBackColor = True
        '
        'ckPurchOffer
        '
        Me.ckPurchOffer.AutoSize = True
        Me.ckPurchOffer.Location = New System.Drawing.Point(245, 325)
        Me.ckPurchOffer.Name = "ckPurchOffer"
        Me.ckPurchOffer.Size = New System.Drawing.Size(97, 17)
        Me.ckPurchOffer.TabIndex = 319
        Me.ckPurchOffer.Text = "Purchase Offer"
        Me.ckPurchOffer.UseVisualStyleBackColor = True
        '
        'ckInitialCost
        '
        Me.ckInitialCost.AutoSize = True
        Me.ckInitialCost.Location = New System.Drawing.Point(245, 302)
        Me.ckInitialCost.Name = "ckInitialCost"
        Me.ckInitialCost.Size = New System.Drawing.Size(123, 17)
        Me.ckInitialCost.TabIndex = 318
        Me.ckInitialCost.Text = "Purch Local/Foreign"
        Me.ckInitialCost.UseVisualStyleBackColor = True
        '
        'ckMultiCompany
        '
        Me.ckMultiCompany.AutoSize = True
        Me.ckMultiCompany.Location = New System.Drawing.Point(5, 163)
        Me.ckMultiCompany.Name = "ckMultiCompany"
        Me.ckMultiCompany.Size = New System.Drawing.Size(110, 17)
        Me.ckMultiCompany.TabIndex = 323
        Me.ckMultiCompany.Text = "Change Company"
        Me.ckMultiCompany.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ckPMWare)
        Me.GroupBox9.Controls.Add(Me.ckPurchaseMultiWare)
        Me.GroupBox9.Location = New System.Drawing.Point(5, 38)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(156, 88)
        Me.GroupBox9.TabIndex = 354
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Warehouse"
        '
        'ckPurchaseMultiWare
        '
        Me.ckPurchaseMultiWare.AutoSize = True
        Me.ckPurchaseMultiWare.Location = New System.Drawing.Point(6, 55)
        Me.ckPurchaseMultiWare.Name = "ckPurchaseMultiWare"
        Me.ckPurchaseMultiWare.Size = New System.Drawing.Size(148, 17)
        Me.ckPurchaseMultiWare.TabIndex = 351
        Me.ckPurchaseMultiWare.Text = "Purchase Multi Warhouse"
        Me.ckPurchaseMultiWare.UseVisualStyleBackColor = True
        '
        'cboWare
        '
        Me.cboWare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWare.FormattingEnabled = True
        Me.cboWare.Location = New System.Drawing.Point(103, 144)
        Me.cboWare.Name = "cboWare"
        Me.cboWare.Size = New System.Drawing.Size(106, 21)
        Me.cboWare.TabIndex = 320
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 326
        Me.Label9.Text = "Default Warehouse"
        '
        'ckTouchSceen
        '
        Me.ckTouchSceen.AutoSize = True
        Me.ckTouchSceen.Location = New System.Drawing.Point(160, 133)
        Me.ckTouchSceen.Name = "ckTouchSceen"
        Me.ckTouchSceen.Size = New System.Drawing.Size(94, 17)
        Me.ckTouchSceen.TabIndex = 377
        Me.ckTouchSceen.Text = "Touch Screen"
        Me.ckTouchSceen.UseVisualStyleBackColor = True
        '
        'ckUpdateDatabase
        '
        Me.ckUpdateDatabase.AutoSize = True
        Me.ckUpdateDatabase.Location = New System.Drawing.Point(6, 10)
        Me.ckUpdateDatabase.Name = "ckUpdateDatabase"
        Me.ckUpdateDatabase.Size = New System.Drawing.Size(110, 17)
        Me.ckUpdateDatabase.TabIndex = 389
        Me.ckUpdateDatabase.Text = "Update Database"
        Me.ckUpdateDatabase.UseVisualStyleBackColor = True
        '
        'cboCurrSettl
        '
        Me.cboCurrSettl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrSettl.FormattingEnabled = True
        Me.cboCurrSettl.Location = New System.Drawing.Point(127, 104)
        Me.cboCurrSettl.Name = "cboCurrSettl"
        Me.cboCurrSettl.Size = New System.Drawing.Size(71, 21)
        Me.cboCurrSettl.TabIndex = 257
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(33, 108)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 13)
        Me.Label8.TabIndex = 325
        Me.Label8.Text = "Default Settlement"
        '
        'cboCurrDefault
        '
        Me.cboCurrDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrDefault.FormattingEnabled = True
        Me.cboCurrDefault.Location = New System.Drawing.Point(104, 117)
        Me.cboCurrDefault.Name = "cboCurrDefault"
        Me.cboCurrDefault.Size = New System.Drawing.Size(71, 21)
        Me.cboCurrDefault.TabIndex = 332
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 120)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(86, 13)
        Me.Label24.TabIndex = 333
        Me.Label24.Text = "Default Currency"
        '
        'ckIncreaseQtyInSales
        '
        Me.ckIncreaseQtyInSales.AutoSize = True
        Me.ckIncreaseQtyInSales.Location = New System.Drawing.Point(16, 64)
        Me.ckIncreaseQtyInSales.Name = "ckIncreaseQtyInSales"
        Me.ckIncreaseQtyInSales.Size = New System.Drawing.Size(134, 17)
        Me.ckIncreaseQtyInSales.TabIndex = 334
        Me.ckIncreaseQtyInSales.Text = "Auto Increase Quantity"
        Me.ckIncreaseQtyInSales.UseVisualStyleBackColor = True
        '
        'ckGrdCode
        '
        Me.ckGrdCode.AutoSize = True
        Me.ckGrdCode.Location = New System.Drawing.Point(13, 71)
        Me.ckGrdCode.Name = "ckGrdCode"
        Me.ckGrdCode.Size = New System.Drawing.Size(157, 17)
        Me.ckGrdCode.TabIndex = 317
        Me.ckGrdCode.Text = "Show Code Column in Grids"
        Me.ckGrdCode.UseVisualStyleBackColor = True
        '
        'ckCalculateProfitCost
        '
        Me.ckCalculateProfitCost.AutoSize = True
        Me.ckCalculateProfitCost.Location = New System.Drawing.Point(13, 47)
        Me.ckCalculateProfitCost.Name = "ckCalculateProfitCost"
        Me.ckCalculateProfitCost.Size = New System.Drawing.Size(147, 17)
        Me.ckCalculateProfitCost.TabIndex = 315
        Me.ckCalculateProfitCost.Text = "Calculate Profit Form Cost"
        Me.ckCalculateProfitCost.UseVisualStyleBackColor = True
        '
        'nupExpMonths
        '
        Me.nupExpMonths.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupExpMonths.Location = New System.Drawing.Point(138, 16)
        Me.nupExpMonths.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nupExpMonths.Name = "nupExpMonths"
        Me.nupExpMonths.ReadOnly = True
        Me.nupExpMonths.Size = New System.Drawing.Size(39, 21)
        Me.nupExpMonths.TabIndex = 313
        Me.nupExpMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckAutoPrint
        '
        Me.ckAutoPrint.AutoSize = True
        Me.ckAutoPrint.Location = New System.Drawing.Point(16, 87)
        Me.ckAutoPrint.Name = "ckAutoPrint"
        Me.ckAutoPrint.Size = New System.Drawing.Size(138, 17)
        Me.ckAutoPrint.TabIndex = 15
        Me.ckAutoPrint.Text = "Print Directly After Save"
        Me.ckAutoPrint.UseVisualStyleBackColor = True
        '
        'ckDiscount
        '
        Me.ckDiscount.AutoSize = True
        Me.ckDiscount.Location = New System.Drawing.Point(16, 43)
        Me.ckDiscount.Name = "ckDiscount"
        Me.ckDiscount.Size = New System.Drawing.Size(47, 17)
        Me.ckDiscount.TabIndex = 14
        Me.ckDiscount.Text = "Disc"
        Me.ckDiscount.UseVisualStyleBackColor = True
        '
        'ckCash
        '
        Me.ckCash.AutoSize = True
        Me.ckCash.Location = New System.Drawing.Point(16, 18)
        Me.ckCash.Name = "ckCash"
        Me.ckCash.Size = New System.Drawing.Size(50, 17)
        Me.ckCash.TabIndex = 13
        Me.ckCash.Text = "Cash"
        Me.ckCash.UseVisualStyleBackColor = True
        '
        'ckCreditCard
        '
        Me.ckCreditCard.AutoSize = True
        Me.ckCreditCard.Location = New System.Drawing.Point(16, 68)
        Me.ckCreditCard.Name = "ckCreditCard"
        Me.ckCreditCard.Size = New System.Drawing.Size(78, 17)
        Me.ckCreditCard.TabIndex = 12
        Me.ckCreditCard.Text = "Credit Card"
        Me.ckCreditCard.UseVisualStyleBackColor = True
        '
        'ckShowProfitOnSale
        '
        Me.ckShowProfitOnSale.AutoSize = True
        Me.ckShowProfitOnSale.Location = New System.Drawing.Point(16, 133)
        Me.ckShowProfitOnSale.Name = "ckShowProfitOnSale"
        Me.ckShowProfitOnSale.Size = New System.Drawing.Size(119, 17)
        Me.ckShowProfitOnSale.TabIndex = 8
        Me.ckShowProfitOnSale.Text = "Show Profit on Sale"
        Me.ckShowProfitOnSale.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ckStokListCode)
        Me.GroupBox3.Controls.Add(Me.ckStBarcode)
        Me.GroupBox3.Controls.Add(Me.ckStokListFilter)
        Me.GroupBox3.Controls.Add(Me.ckSTQtyExist)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(306, 120)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Stock List"
        '
        'ckStokListCode
        '
        Me.ckStokListCode.AutoSize = True
        Me.ckStokListCode.Location = New System.Drawing.Point(160, 82)
        Me.ckStokListCode.Name = "ckStokListCode"
        Me.ckStokListCode.Size = New System.Drawing.Size(103, 17)
        Me.ckStokListCode.TabIndex = 6
        Me.ckStokListCode.Text = "Default By Code"
        Me.ckStokListCode.UseVisualStyleBackColor = True
        '
        'ckStBarcode
        '
        Me.ckStBarcode.AutoSize = True
        Me.ckStBarcode.Location = New System.Drawing.Point(13, 43)
        Me.ckStBarcode.Name = "ckStBarcode"
        Me.ckStBarcode.Size = New System.Drawing.Size(134, 17)
        Me.ckStBarcode.TabIndex = 5
        Me.ckStBarcode.Text = "Show Barcode Column"
        Me.ckStBarcode.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSave.Location = New System.Drawing.Point(162, 482)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 57)
        Me.btnSave.TabIndex = 256
        Me.btnSave.Text = "Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblLabelPrinter)
        Me.GroupBox4.Controls.Add(Me.cboLabelPrinter)
        Me.GroupBox4.Controls.Add(Me.lblPrinterError)
        Me.GroupBox4.Controls.Add(Me.cboBarcode)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtOnReceipt)
        Me.GroupBox4.Controls.Add(Me.ckBarcodeThermal)
        Me.GroupBox4.Controls.Add(Me.ckPrintPreview)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.cboReceiptPrinter)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.cboBarcodePrinter)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.cboLaserPrinter)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(665, 196)
        Me.GroupBox4.TabIndex = 257
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Printers"
        '
        'lblLabelPrinter
        '
        Me.lblLabelPrinter.AutoSize = True
        Me.lblLabelPrinter.Location = New System.Drawing.Point(35, 100)
        Me.lblLabelPrinter.Name = "lblLabelPrinter"
        Me.lblLabelPrinter.Size = New System.Drawing.Size(66, 13)
        Me.lblLabelPrinter.TabIndex = 331
        Me.lblLabelPrinter.Text = "Label Printer"
        '
        'cboLabelPrinter
        '
        Me.cboLabelPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLabelPrinter.FormattingEnabled = True
        Me.cboLabelPrinter.Location = New System.Drawing.Point(105, 96)
        Me.cboLabelPrinter.Name = "cboLabelPrinter"
        Me.cboLabelPrinter.Size = New System.Drawing.Size(253, 21)
        Me.cboLabelPrinter.TabIndex = 330
        '
        'lblPrinterError
        '
        Me.lblPrinterError.AutoSize = True
        Me.lblPrinterError.ForeColor = System.Drawing.Color.Red
        Me.lblPrinterError.Location = New System.Drawing.Point(364, 73)
        Me.lblPrinterError.Name = "lblPrinterError"
        Me.lblPrinterError.Size = New System.Drawing.Size(62, 13)
        Me.lblPrinterError.TabIndex = 329
        Me.lblPrinterError.Text = "Printer Error"
        '
        'cboBarcode
        '
        Me.cboBarcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarcode.FormattingEnabled = True
        Me.cboBarcode.Location = New System.Drawing.Point(421, 43)
        Me.cboBarcode.Name = "cboBarcode"
        Me.cboBarcode.Size = New System.Drawing.Size(238, 21)
        Me.cboBarcode.TabIndex = 328
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 133)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 323
        Me.Label10.Text = "Text on Receipt"
        '
        'txtOnReceipt
        '
        Me.txtOnReceipt.Location = New System.Drawing.Point(105, 130)
        Me.txtOnReceipt.Multiline = True
        Me.txtOnReceipt.Name = "txtOnReceipt"
        Me.txtOnReceipt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtOnReceipt.Size = New System.Drawing.Size(253, 60)
        Me.txtOnReceipt.TabIndex = 322
        '
        'ckBarcodeThermal
        '
        Me.ckBarcodeThermal.AutoSize = True
        Me.ckBarcodeThermal.Location = New System.Drawing.Point(361, 45)
        Me.ckBarcodeThermal.Name = "ckBarcodeThermal"
        Me.ckBarcodeThermal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckBarcodeThermal.Size = New System.Drawing.Size(64, 17)
        Me.ckBarcodeThermal.TabIndex = 321
        Me.ckBarcodeThermal.Text = "Thermal"
        Me.ckBarcodeThermal.UseVisualStyleBackColor = True
        '
        'ckPrintPreview
        '
        Me.ckPrintPreview.AutoSize = True
        Me.ckPrintPreview.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckPrintPreview.Location = New System.Drawing.Point(361, 17)
        Me.ckPrintPreview.Name = "ckPrintPreview"
        Me.ckPrintPreview.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ckPrintPreview.Size = New System.Drawing.Size(88, 17)
        Me.ckPrintPreview.TabIndex = 320
        Me.ckPrintPreview.Text = "Print Preview"
        Me.ckPrintPreview.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Receipt Printer"
        '
        'cboReceiptPrinter
        '
        Me.cboReceiptPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReceiptPrinter.FormattingEnabled = True
        Me.cboReceiptPrinter.Location = New System.Drawing.Point(105, 69)
        Me.cboReceiptPrinter.Name = "cboReceiptPrinter"
        Me.cboReceiptPrinter.Size = New System.Drawing.Size(253, 21)
        Me.cboReceiptPrinter.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Barcode Printer"
        '
        'cboBarcodePrinter
        '
        Me.cboBarcodePrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBarcodePrinter.FormattingEnabled = True
        Me.cboBarcodePrinter.Location = New System.Drawing.Point(105, 42)
        Me.cboBarcodePrinter.Name = "cboBarcodePrinter"
        Me.cboBarcodePrinter.Size = New System.Drawing.Size(253, 21)
        Me.cboBarcodePrinter.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(35, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Laser Printer"
        '
        'cboLaserPrinter
        '
        Me.cboLaserPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLaserPrinter.FormattingEnabled = True
        Me.cboLaserPrinter.Location = New System.Drawing.Point(105, 15)
        Me.cboLaserPrinter.Name = "cboLaserPrinter"
        Me.cboLaserPrinter.Size = New System.Drawing.Size(253, 21)
        Me.cboLaserPrinter.TabIndex = 2
        '
        'btnLabelConfig
        '
        Me.btnLabelConfig.Location = New System.Drawing.Point(6, 93)
        Me.btnLabelConfig.Name = "btnLabelConfig"
        Me.btnLabelConfig.Size = New System.Drawing.Size(174, 23)
        Me.btnLabelConfig.TabIndex = 327
        Me.btnLabelConfig.Text = "Label Configuration"
        Me.btnLabelConfig.UseVisualStyleBackColor = True
        '
        'ckPrintWholeSale
        '
        Me.ckPrintWholeSale.AutoSize = True
        Me.ckPrintWholeSale.Location = New System.Drawing.Point(6, 209)
        Me.ckPrintWholeSale.Name = "ckPrintWholeSale"
        Me.ckPrintWholeSale.Size = New System.Drawing.Size(242, 17)
        Me.ckPrintWholeSale.TabIndex = 324
        Me.ckPrintWholeSale.Text = "Print Whole Sale on Barcode Instead Supplier"
        Me.ckPrintWholeSale.UseVisualStyleBackColor = True
        '
        'btnSynchConfig
        '
        Me.btnSynchConfig.Location = New System.Drawing.Point(6, 33)
        Me.btnSynchConfig.Name = "btnSynchConfig"
        Me.btnSynchConfig.Size = New System.Drawing.Size(174, 24)
        Me.btnSynchConfig.TabIndex = 326
        Me.btnSynchConfig.Text = "Synchronize Configuration"
        Me.btnSynchConfig.UseVisualStyleBackColor = True
        '
        'ProfConfig
        '
        Me.ProfConfig.Location = New System.Drawing.Point(6, 63)
        Me.ProfConfig.Name = "ProfConfig"
        Me.ProfConfig.Size = New System.Drawing.Size(174, 24)
        Me.ProfConfig.TabIndex = 325
        Me.ProfConfig.Text = "Proforma Configuration"
        Me.ProfConfig.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboDrwSerialPort)
        Me.GroupBox5.Controls.Add(Me.RBtnDrw6pin)
        Me.GroupBox5.Controls.Add(Me.RBtnDrwSerial)
        Me.GroupBox5.Controls.Add(Me.RBtnDrwUSB)
        Me.GroupBox5.Controls.Add(Me.ckDrawer)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 204)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(665, 46)
        Me.GroupBox5.TabIndex = 258
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Cash Drawer"
        '
        'cboDrwSerialPort
        '
        Me.cboDrwSerialPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrwSerialPort.FormattingEnabled = True
        Me.cboDrwSerialPort.Location = New System.Drawing.Point(352, 18)
        Me.cboDrwSerialPort.Name = "cboDrwSerialPort"
        Me.cboDrwSerialPort.Size = New System.Drawing.Size(76, 21)
        Me.cboDrwSerialPort.TabIndex = 320
        '
        'RBtnDrw6pin
        '
        Me.RBtnDrw6pin.AutoSize = True
        Me.RBtnDrw6pin.Location = New System.Drawing.Point(222, 20)
        Me.RBtnDrw6pin.Name = "RBtnDrw6pin"
        Me.RBtnDrw6pin.Size = New System.Drawing.Size(49, 17)
        Me.RBtnDrw6pin.TabIndex = 323
        Me.RBtnDrw6pin.Text = "6 Pin"
        Me.RBtnDrw6pin.UseVisualStyleBackColor = True
        '
        'RBtnDrwSerial
        '
        Me.RBtnDrwSerial.AutoSize = True
        Me.RBtnDrwSerial.Checked = True
        Me.RBtnDrwSerial.Location = New System.Drawing.Point(293, 20)
        Me.RBtnDrwSerial.Name = "RBtnDrwSerial"
        Me.RBtnDrwSerial.Size = New System.Drawing.Size(51, 17)
        Me.RBtnDrwSerial.TabIndex = 322
        Me.RBtnDrwSerial.TabStop = True
        Me.RBtnDrwSerial.Text = "Serial"
        Me.RBtnDrwSerial.UseVisualStyleBackColor = True
        '
        'RBtnDrwUSB
        '
        Me.RBtnDrwUSB.AutoSize = True
        Me.RBtnDrwUSB.Location = New System.Drawing.Point(152, 20)
        Me.RBtnDrwUSB.Name = "RBtnDrwUSB"
        Me.RBtnDrwUSB.Size = New System.Drawing.Size(47, 17)
        Me.RBtnDrwUSB.TabIndex = 321
        Me.RBtnDrwUSB.Text = "USB"
        Me.RBtnDrwUSB.UseVisualStyleBackColor = True
        '
        'ckDrawer
        '
        Me.ckDrawer.AutoSize = True
        Me.ckDrawer.Location = New System.Drawing.Point(8, 20)
        Me.ckDrawer.Name = "ckDrawer"
        Me.ckDrawer.Size = New System.Drawing.Size(106, 17)
        Me.ckDrawer.TabIndex = 320
        Me.ckDrawer.Text = "Drawer Attached"
        Me.ckDrawer.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(227, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(233, 26)
        Me.Label7.TabIndex = 320
        Me.Label7.Text = "Software Configuration"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(693, 31)
        Me.Panel1.TabIndex = 320
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(475, 482)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 446
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.txtMsg2)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.txtMsg1)
        Me.GroupBox6.Controls.Add(Me.cboDspSerialPort)
        Me.GroupBox6.Controls.Add(Me.ckDisplay)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 252)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(665, 78)
        Me.GroupBox6.TabIndex = 324
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Customer Display"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(134, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 324
        Me.Label5.Text = "Message Line 2:"
        '
        'txtMsg2
        '
        Me.txtMsg2.Location = New System.Drawing.Point(220, 49)
        Me.txtMsg2.Name = "txtMsg2"
        Me.txtMsg2.Size = New System.Drawing.Size(261, 20)
        Me.txtMsg2.TabIndex = 323
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(134, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 322
        Me.Label4.Text = "Message Line 1:"
        '
        'txtMsg1
        '
        Me.txtMsg1.Location = New System.Drawing.Point(220, 23)
        Me.txtMsg1.Name = "txtMsg1"
        Me.txtMsg1.Size = New System.Drawing.Size(261, 20)
        Me.txtMsg1.TabIndex = 321
        '
        'cboDspSerialPort
        '
        Me.cboDspSerialPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDspSerialPort.FormattingEnabled = True
        Me.cboDspSerialPort.Location = New System.Drawing.Point(28, 48)
        Me.cboDspSerialPort.Name = "cboDspSerialPort"
        Me.cboDspSerialPort.Size = New System.Drawing.Size(76, 21)
        Me.cboDspSerialPort.TabIndex = 320
        '
        'ckDisplay
        '
        Me.ckDisplay.AutoSize = True
        Me.ckDisplay.Location = New System.Drawing.Point(7, 25)
        Me.ckDisplay.Name = "ckDisplay"
        Me.ckDisplay.Size = New System.Drawing.Size(106, 17)
        Me.ckDisplay.TabIndex = 320
        Me.ckDisplay.Text = "Display Attached"
        Me.ckDisplay.UseVisualStyleBackColor = True
        '
        'ckSaleByCard
        '
        Me.ckSaleByCard.AutoSize = True
        Me.ckSaleByCard.Location = New System.Drawing.Point(165, 35)
        Me.ckSaleByCard.Name = "ckSaleByCard"
        Me.ckSaleByCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckSaleByCard.Size = New System.Drawing.Size(87, 17)
        Me.ckSaleByCard.TabIndex = 328
        Me.ckSaleByCard.Text = "Sale By Card"
        Me.ckSaleByCard.UseVisualStyleBackColor = True
        '
        'ckShowBanners
        '
        Me.ckShowBanners.AutoSize = True
        Me.ckShowBanners.Location = New System.Drawing.Point(273, 35)
        Me.ckShowBanners.Name = "ckShowBanners"
        Me.ckShowBanners.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckShowBanners.Size = New System.Drawing.Size(95, 17)
        Me.ckShowBanners.TabIndex = 327
        Me.ckShowBanners.Text = "Show Banners"
        Me.ckShowBanners.UseVisualStyleBackColor = True
        '
        'ckBarcodeReaderAdd0
        '
        Me.ckBarcodeReaderAdd0.AutoSize = True
        Me.ckBarcodeReaderAdd0.Location = New System.Drawing.Point(8, 35)
        Me.ckBarcodeReaderAdd0.Name = "ckBarcodeReaderAdd0"
        Me.ckBarcodeReaderAdd0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckBarcodeReaderAdd0.Size = New System.Drawing.Size(135, 17)
        Me.ckBarcodeReaderAdd0.TabIndex = 326
        Me.ckBarcodeReaderAdd0.Text = "Barcode Reader Add 0"
        Me.ckBarcodeReaderAdd0.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageGeneral)
        Me.TabControl1.Controls.Add(Me.TabPagePeripherals)
        Me.TabControl1.Controls.Add(Me.TabPageAccounting)
        Me.TabControl1.Controls.Add(Me.TabPageProduction)
        Me.TabControl1.Controls.Add(Me.TabPageEmail)
        Me.TabControl1.Controls.Add(Me.TabPageOther)
        Me.TabControl1.Controls.Add(Me.TabPageSoftware)
        Me.TabControl1.Location = New System.Drawing.Point(6, 38)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(685, 438)
        Me.TabControl1.TabIndex = 10
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageGeneral.Controls.Add(Me.GroupBoxSettlement)
        Me.TabPageGeneral.Controls.Add(Me.GroupBox7)
        Me.TabPageGeneral.Controls.Add(Me.GroupBox2)
        Me.TabPageGeneral.Controls.Add(Me.GroupBox3)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 22)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageGeneral.Size = New System.Drawing.Size(677, 412)
        Me.TabPageGeneral.TabIndex = 1
        Me.TabPageGeneral.Text = "General"
        '
        'GroupBoxSettlement
        '
        Me.GroupBoxSettlement.Controls.Add(Me.txtRoundValue)
        Me.GroupBoxSettlement.Controls.Add(Me.cboCurrSettl)
        Me.GroupBoxSettlement.Controls.Add(Me.Label8)
        Me.GroupBoxSettlement.Controls.Add(Me.ckAutoIncrement)
        Me.GroupBoxSettlement.Controls.Add(Me.nupRoundDown)
        Me.GroupBoxSettlement.Controls.Add(Me.Label12)
        Me.GroupBoxSettlement.Controls.Add(Me.nupRoundUp)
        Me.GroupBoxSettlement.Controls.Add(Me.Label11)
        Me.GroupBoxSettlement.Controls.Add(Me.ckRoundNbrs)
        Me.GroupBoxSettlement.Controls.Add(Me.ckDiscount)
        Me.GroupBoxSettlement.Controls.Add(Me.ckCash)
        Me.GroupBoxSettlement.Controls.Add(Me.ckCreditCard)
        Me.GroupBoxSettlement.Location = New System.Drawing.Point(373, 189)
        Me.GroupBoxSettlement.Name = "GroupBoxSettlement"
        Me.GroupBoxSettlement.Size = New System.Drawing.Size(280, 215)
        Me.GroupBoxSettlement.TabIndex = 314
        Me.GroupBoxSettlement.TabStop = False
        Me.GroupBoxSettlement.Text = "Settlement"
        '
        'txtRoundValue
        '
        Me.txtRoundValue.Enabled = False
        Me.txtRoundValue.Location = New System.Drawing.Point(127, 131)
        Me.txtRoundValue.Name = "txtRoundValue"
        Me.txtRoundValue.Size = New System.Drawing.Size(82, 20)
        Me.txtRoundValue.TabIndex = 319
        '
        'ckAutoIncrement
        '
        Me.ckAutoIncrement.AutoSize = True
        Me.ckAutoIncrement.Checked = True
        Me.ckAutoIncrement.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckAutoIncrement.Location = New System.Drawing.Point(215, 134)
        Me.ckAutoIncrement.Name = "ckAutoIncrement"
        Me.ckAutoIncrement.Size = New System.Drawing.Size(15, 14)
        Me.ckAutoIncrement.TabIndex = 325
        Me.ckAutoIncrement.UseVisualStyleBackColor = True
        '
        'nupRoundDown
        '
        Me.nupRoundDown.Enabled = False
        Me.nupRoundDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupRoundDown.ForeColor = System.Drawing.Color.Red
        Me.nupRoundDown.Location = New System.Drawing.Point(190, 184)
        Me.nupRoundDown.Name = "nupRoundDown"
        Me.nupRoundDown.ReadOnly = True
        Me.nupRoundDown.Size = New System.Drawing.Size(42, 21)
        Me.nupRoundDown.TabIndex = 323
        Me.nupRoundDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(21, 188)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(150, 13)
        Me.Label12.TabIndex = 324
        Me.Label12.Text = "Round up and down Return %"
        '
        'nupRoundUp
        '
        Me.nupRoundUp.Enabled = False
        Me.nupRoundUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupRoundUp.ForeColor = System.Drawing.Color.Blue
        Me.nupRoundUp.Location = New System.Drawing.Point(190, 157)
        Me.nupRoundUp.Name = "nupRoundUp"
        Me.nupRoundUp.ReadOnly = True
        Me.nupRoundUp.Size = New System.Drawing.Size(42, 21)
        Me.nupRoundUp.TabIndex = 318
        Me.nupRoundUp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(21, 161)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(168, 13)
        Me.Label11.TabIndex = 322
        Me.Label11.Text = "Round up and down Settlement %"
        '
        'ckRoundNbrs
        '
        Me.ckRoundNbrs.AutoSize = True
        Me.ckRoundNbrs.Location = New System.Drawing.Point(31, 133)
        Me.ckRoundNbrs.Name = "ckRoundNbrs"
        Me.ckRoundNbrs.Size = New System.Drawing.Size(97, 17)
        Me.ckRoundNbrs.TabIndex = 321
        Me.ckRoundNbrs.Text = "Round Amount"
        Me.ckRoundNbrs.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ckReturnDoNotChangePrice)
        Me.GroupBox7.Controls.Add(Me.cboWare)
        Me.GroupBox7.Controls.Add(Me.Label9)
        Me.GroupBox7.Controls.Add(Me.lblExpDatesNotification)
        Me.GroupBox7.Controls.Add(Me.nupExpMonths)
        Me.GroupBox7.Controls.Add(Me.ckCalculateProfitCost)
        Me.GroupBox7.Controls.Add(Me.ckGrdCode)
        Me.GroupBox7.Controls.Add(Me.cboCurrDefault)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Location = New System.Drawing.Point(373, 7)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(280, 176)
        Me.GroupBox7.TabIndex = 12
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Purchase"
        '
        'ckReturnDoNotChangePrice
        '
        Me.ckReturnDoNotChangePrice.AutoSize = True
        Me.ckReturnDoNotChangePrice.Location = New System.Drawing.Point(13, 94)
        Me.ckReturnDoNotChangePrice.Name = "ckReturnDoNotChangePrice"
        Me.ckReturnDoNotChangePrice.Size = New System.Drawing.Size(218, 17)
        Me.ckReturnDoNotChangePrice.TabIndex = 334
        Me.ckReturnDoNotChangePrice.Text = "Do Not Change Price while in Return (In)"
        Me.ckReturnDoNotChangePrice.UseVisualStyleBackColor = True
        '
        'lblExpDatesNotification
        '
        Me.lblExpDatesNotification.AutoSize = True
        Me.lblExpDatesNotification.Location = New System.Drawing.Point(11, 20)
        Me.lblExpDatesNotification.Name = "lblExpDatesNotification"
        Me.lblExpDatesNotification.Size = New System.Drawing.Size(122, 13)
        Me.lblExpDatesNotification.TabIndex = 15
        Me.lblExpDatesNotification.Text = "Expiry Dates Notification"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ckPrintDiscount)
        Me.GroupBox2.Controls.Add(Me.ckTouchSceen)
        Me.GroupBox2.Controls.Add(Me.ckMiniReceipt)
        Me.GroupBox2.Controls.Add(Me.ckSaleUnit)
        Me.GroupBox2.Controls.Add(Me.ckSaleOrganizations)
        Me.GroupBox2.Controls.Add(Me.ckSaleContra)
        Me.GroupBox2.Controls.Add(Me.ckSaleDiseases)
        Me.GroupBox2.Controls.Add(Me.ckSaleLesserExpDate)
        Me.GroupBox2.Controls.Add(Me.ckIncreaseQtyInSales)
        Me.GroupBox2.Controls.Add(Me.ckSaleQtyMin)
        Me.GroupBox2.Controls.Add(Me.ckShowProfitOnSale)
        Me.GroupBox2.Controls.Add(Me.ckAutoNewSale)
        Me.GroupBox2.Controls.Add(Me.ckAutoExpdate)
        Me.GroupBox2.Controls.Add(Me.ckAutoPrint)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 133)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(306, 273)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sale"
        '
        'ckPrintDiscount
        '
        Me.ckPrintDiscount.AutoSize = True
        Me.ckPrintDiscount.Location = New System.Drawing.Point(160, 110)
        Me.ckPrintDiscount.Name = "ckPrintDiscount"
        Me.ckPrintDiscount.Size = New System.Drawing.Size(92, 17)
        Me.ckPrintDiscount.TabIndex = 363
        Me.ckPrintDiscount.Text = "Print Discount"
        Me.ckPrintDiscount.UseVisualStyleBackColor = True
        '
        'ckMiniReceipt
        '
        Me.ckMiniReceipt.AutoSize = True
        Me.ckMiniReceipt.Location = New System.Drawing.Point(160, 87)
        Me.ckMiniReceipt.Name = "ckMiniReceipt"
        Me.ckMiniReceipt.Size = New System.Drawing.Size(122, 17)
        Me.ckMiniReceipt.TabIndex = 362
        Me.ckMiniReceipt.Text = "Default Mini Receipt"
        Me.ckMiniReceipt.UseVisualStyleBackColor = True
        '
        'ckSaleUnit
        '
        Me.ckSaleUnit.AutoSize = True
        Me.ckSaleUnit.Location = New System.Drawing.Point(16, 110)
        Me.ckSaleUnit.Name = "ckSaleUnit"
        Me.ckSaleUnit.Size = New System.Drawing.Size(96, 17)
        Me.ckSaleUnit.TabIndex = 361
        Me.ckSaleUnit.Text = "Sale by Pieces"
        Me.ckSaleUnit.UseVisualStyleBackColor = True
        '
        'ckSaleOrganizations
        '
        Me.ckSaleOrganizations.AutoSize = True
        Me.ckSaleOrganizations.Location = New System.Drawing.Point(16, 247)
        Me.ckSaleOrganizations.Name = "ckSaleOrganizations"
        Me.ckSaleOrganizations.Size = New System.Drawing.Size(251, 17)
        Me.ckSaleOrganizations.TabIndex = 20
        Me.ckSaleOrganizations.Text = "Show Message Covered Items by Organizations"
        Me.ckSaleOrganizations.UseVisualStyleBackColor = True
        '
        'ckSaleContra
        '
        Me.ckSaleContra.AutoSize = True
        Me.ckSaleContra.Location = New System.Drawing.Point(16, 225)
        Me.ckSaleContra.Name = "ckSaleContra"
        Me.ckSaleContra.Size = New System.Drawing.Size(183, 17)
        Me.ckSaleContra.TabIndex = 19
        Me.ckSaleContra.Text = "Show Message Contraindications"
        Me.ckSaleContra.UseVisualStyleBackColor = True
        '
        'ckSaleDiseases
        '
        Me.ckSaleDiseases.AutoSize = True
        Me.ckSaleDiseases.Location = New System.Drawing.Point(16, 202)
        Me.ckSaleDiseases.Name = "ckSaleDiseases"
        Me.ckSaleDiseases.Size = New System.Drawing.Size(145, 17)
        Me.ckSaleDiseases.TabIndex = 18
        Me.ckSaleDiseases.Text = "Show Message Diseases"
        Me.ckSaleDiseases.UseVisualStyleBackColor = True
        '
        'ckSaleLesserExpDate
        '
        Me.ckSaleLesserExpDate.AutoSize = True
        Me.ckSaleLesserExpDate.Location = New System.Drawing.Point(16, 179)
        Me.ckSaleLesserExpDate.Name = "ckSaleLesserExpDate"
        Me.ckSaleLesserExpDate.Size = New System.Drawing.Size(195, 17)
        Me.ckSaleLesserExpDate.TabIndex = 17
        Me.ckSaleLesserExpDate.Text = "Show Message Lesser Expiry Dates"
        Me.ckSaleLesserExpDate.UseVisualStyleBackColor = True
        '
        'ckSaleQtyMin
        '
        Me.ckSaleQtyMin.AutoSize = True
        Me.ckSaleQtyMin.Location = New System.Drawing.Point(16, 156)
        Me.ckSaleQtyMin.Name = "ckSaleQtyMin"
        Me.ckSaleQtyMin.Size = New System.Drawing.Size(162, 17)
        Me.ckSaleQtyMin.TabIndex = 16
        Me.ckSaleQtyMin.Text = "Show Message Minimum Qty"
        Me.ckSaleQtyMin.UseVisualStyleBackColor = True
        '
        'TabPagePeripherals
        '
        Me.TabPagePeripherals.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagePeripherals.Controls.Add(Me.gBoxSettings)
        Me.TabPagePeripherals.Controls.Add(Me.GroupBox6)
        Me.TabPagePeripherals.Controls.Add(Me.GroupBox5)
        Me.TabPagePeripherals.Controls.Add(Me.GroupBox4)
        Me.TabPagePeripherals.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePeripherals.Name = "TabPagePeripherals"
        Me.TabPagePeripherals.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePeripherals.Size = New System.Drawing.Size(677, 412)
        Me.TabPagePeripherals.TabIndex = 0
        Me.TabPagePeripherals.Text = "Peripherals"
        '
        'gBoxSettings
        '
        Me.gBoxSettings.Controls.Add(Me.ckShowBanners)
        Me.gBoxSettings.Controls.Add(Me.ckSaleByCard)
        Me.gBoxSettings.Controls.Add(Me.ckBarcodeReaderAdd0)
        Me.gBoxSettings.Location = New System.Drawing.Point(6, 330)
        Me.gBoxSettings.Name = "gBoxSettings"
        Me.gBoxSettings.Size = New System.Drawing.Size(665, 78)
        Me.gBoxSettings.TabIndex = 325
        Me.gBoxSettings.TabStop = False
        Me.gBoxSettings.Text = "Settings"
        '
        'TabPageAccounting
        '
        Me.TabPageAccounting.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageAccounting.Controls.Add(Me.TabControlAccounting)
        Me.TabPageAccounting.Controls.Add(Me.TabControl2)
        Me.TabPageAccounting.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAccounting.Name = "TabPageAccounting"
        Me.TabPageAccounting.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccounting.Size = New System.Drawing.Size(677, 412)
        Me.TabPageAccounting.TabIndex = 3
        Me.TabPageAccounting.Text = "Accounting"
        '
        'TabControlAccounting
        '
        Me.TabControlAccounting.Controls.Add(Me.TabPageSettPay)
        Me.TabControlAccounting.Controls.Add(Me.TabPageAllTransactions)
        Me.TabControlAccounting.Controls.Add(Me.TabPageAccHelp)
        Me.TabControlAccounting.Location = New System.Drawing.Point(3, 6)
        Me.TabControlAccounting.Name = "TabControlAccounting"
        Me.TabControlAccounting.SelectedIndex = 0
        Me.TabControlAccounting.Size = New System.Drawing.Size(671, 403)
        Me.TabControlAccounting.TabIndex = 5
        '
        'TabPageSettPay
        '
        Me.TabPageSettPay.Controls.Add(Me.grdSettlAccConfig)
        Me.TabPageSettPay.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSettPay.Name = "TabPageSettPay"
        Me.TabPageSettPay.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSettPay.Size = New System.Drawing.Size(663, 377)
        Me.TabPageSettPay.TabIndex = 0
        Me.TabPageSettPay.Text = "Settlements/Payments"
        Me.TabPageSettPay.UseVisualStyleBackColor = True
        '
        'grdSettlAccConfig
        '
        Me.grdSettlAccConfig.AllowUserToAddRows = False
        Me.grdSettlAccConfig.AllowUserToDeleteRows = False
        Me.grdSettlAccConfig.AllowUserToResizeRows = False
        Me.grdSettlAccConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSettlAccConfig.Location = New System.Drawing.Point(1, 1)
        Me.grdSettlAccConfig.MultiSelect = False
        Me.grdSettlAccConfig.Name = "grdSettlAccConfig"
        Me.grdSettlAccConfig.RowHeadersVisible = False
        Me.grdSettlAccConfig.Size = New System.Drawing.Size(660, 375)
        Me.grdSettlAccConfig.TabIndex = 2
        '
        'TabPageAllTransactions
        '
        Me.TabPageAllTransactions.Controls.Add(Me.grdAccConfig)
        Me.TabPageAllTransactions.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAllTransactions.Name = "TabPageAllTransactions"
        Me.TabPageAllTransactions.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAllTransactions.Size = New System.Drawing.Size(663, 377)
        Me.TabPageAllTransactions.TabIndex = 1
        Me.TabPageAllTransactions.Text = "Transactions"
        Me.TabPageAllTransactions.UseVisualStyleBackColor = True
        '
        'grdAccConfig
        '
        Me.grdAccConfig.AllowUserToAddRows = False
        Me.grdAccConfig.AllowUserToDeleteRows = False
        Me.grdAccConfig.AllowUserToResizeRows = False
        Me.grdAccConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAccConfig.Location = New System.Drawing.Point(1, 1)
        Me.grdAccConfig.MultiSelect = False
        Me.grdAccConfig.Name = "grdAccConfig"
        Me.grdAccConfig.RowHeadersVisible = False
        Me.grdAccConfig.Size = New System.Drawing.Size(661, 375)
        Me.grdAccConfig.TabIndex = 6
        '
        'TabPageAccHelp
        '
        Me.TabPageAccHelp.Controls.Add(Me.TabControlAccHelp)
        Me.TabPageAccHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPageAccHelp.Location = New System.Drawing.Point(4, 22)
        Me.TabPageAccHelp.Name = "TabPageAccHelp"
        Me.TabPageAccHelp.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccHelp.Size = New System.Drawing.Size(663, 377)
        Me.TabPageAccHelp.TabIndex = 2
        Me.TabPageAccHelp.Text = "Help"
        Me.TabPageAccHelp.UseVisualStyleBackColor = True
        '
        'TabControlAccHelp
        '
        Me.TabControlAccHelp.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControlAccHelp.Controls.Add(Me.TabPage5)
        Me.TabControlAccHelp.Controls.Add(Me.TabPage9)
        Me.TabControlAccHelp.Location = New System.Drawing.Point(-1, 2)
        Me.TabControlAccHelp.Name = "TabControlAccHelp"
        Me.TabControlAccHelp.SelectedIndex = 0
        Me.TabControlAccHelp.Size = New System.Drawing.Size(658, 373)
        Me.TabControlAccHelp.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.PictureBox2)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(650, 344)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "Sample Settlements/Payments"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.HelpAccSettl
        Me.PictureBox2.Location = New System.Drawing.Point(0, -1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(650, 348)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.PictureBox1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(650, 344)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "Sample Transactions"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.HelpAccTrs
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(650, 348)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Location = New System.Drawing.Point(3, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(668, 405)
        Me.TabControl2.TabIndex = 4
        Me.TabControl2.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.grdInvAccConfig)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(660, 379)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Accounts"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'grdInvAccConfig
        '
        Me.grdInvAccConfig.AllowUserToAddRows = False
        Me.grdInvAccConfig.AllowUserToDeleteRows = False
        Me.grdInvAccConfig.AllowUserToResizeRows = False
        Me.grdInvAccConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdInvAccConfig.Location = New System.Drawing.Point(2, 2)
        Me.grdInvAccConfig.MultiSelect = False
        Me.grdInvAccConfig.Name = "grdInvAccConfig"
        Me.grdInvAccConfig.RowHeadersVisible = False
        Me.grdInvAccConfig.Size = New System.Drawing.Size(655, 375)
        Me.grdInvAccConfig.TabIndex = 1
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.grdTypeAccConfig)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(660, 379)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Products Type"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'grdTypeAccConfig
        '
        Me.grdTypeAccConfig.AllowUserToAddRows = False
        Me.grdTypeAccConfig.AllowUserToDeleteRows = False
        Me.grdTypeAccConfig.AllowUserToResizeRows = False
        Me.grdTypeAccConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTypeAccConfig.Location = New System.Drawing.Point(2, 2)
        Me.grdTypeAccConfig.MultiSelect = False
        Me.grdTypeAccConfig.Name = "grdTypeAccConfig"
        Me.grdTypeAccConfig.RowHeadersVisible = False
        Me.grdTypeAccConfig.Size = New System.Drawing.Size(655, 375)
        Me.grdTypeAccConfig.TabIndex = 3
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.grdBankAccConfig)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(660, 379)
        Me.TabPage7.TabIndex = 3
        Me.TabPage7.Text = "Bank Accounts"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'grdBankAccConfig
        '
        Me.grdBankAccConfig.AllowUserToAddRows = False
        Me.grdBankAccConfig.AllowUserToDeleteRows = False
        Me.grdBankAccConfig.AllowUserToResizeRows = False
        Me.grdBankAccConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdBankAccConfig.Location = New System.Drawing.Point(3, 2)
        Me.grdBankAccConfig.MultiSelect = False
        Me.grdBankAccConfig.Name = "grdBankAccConfig"
        Me.grdBankAccConfig.RowHeadersVisible = False
        Me.grdBankAccConfig.Size = New System.Drawing.Size(655, 375)
        Me.grdBankAccConfig.TabIndex = 4
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.grdPartAccConfig)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(660, 379)
        Me.TabPage8.TabIndex = 4
        Me.TabPage8.Text = "Partners"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'grdPartAccConfig
        '
        Me.grdPartAccConfig.AllowUserToAddRows = False
        Me.grdPartAccConfig.AllowUserToDeleteRows = False
        Me.grdPartAccConfig.AllowUserToResizeRows = False
        Me.grdPartAccConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPartAccConfig.Location = New System.Drawing.Point(3, 2)
        Me.grdPartAccConfig.MultiSelect = False
        Me.grdPartAccConfig.Name = "grdPartAccConfig"
        Me.grdPartAccConfig.RowHeadersVisible = False
        Me.grdPartAccConfig.Size = New System.Drawing.Size(655, 375)
        Me.grdPartAccConfig.TabIndex = 5
        '
        'TabPageProduction
        '
        Me.TabPageProduction.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageProduction.Controls.Add(Me.grpProdFormula)
        Me.TabPageProduction.Controls.Add(Me.grpProdPurchases)
        Me.TabPageProduction.Controls.Add(Me.grpProdSales)
        Me.TabPageProduction.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProduction.Name = "TabPageProduction"
        Me.TabPageProduction.Size = New System.Drawing.Size(677, 412)
        Me.TabPageProduction.TabIndex = 4
        Me.TabPageProduction.Text = "Production"
        '
        'grpProdFormula
        '
        Me.grpProdFormula.Controls.Add(Me.Label22)
        Me.grpProdFormula.Controls.Add(Me.txtProdFVolNo)
        Me.grpProdFormula.Controls.Add(Me.Label13)
        Me.grpProdFormula.Controls.Add(Me.Label19)
        Me.grpProdFormula.Controls.Add(Me.Label23)
        Me.grpProdFormula.Controls.Add(Me.NupProdProfitPer)
        Me.grpProdFormula.Controls.Add(Me.txtProdFTypeNo)
        Me.grpProdFormula.Controls.Add(Me.txtProdFSupNo)
        Me.grpProdFormula.Location = New System.Drawing.Point(6, 11)
        Me.grpProdFormula.Name = "grpProdFormula"
        Me.grpProdFormula.Size = New System.Drawing.Size(666, 64)
        Me.grpProdFormula.TabIndex = 338
        Me.grpProdFormula.TabStop = False
        Me.grpProdFormula.Text = "Formula"
        Me.grpProdFormula.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(352, 28)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 13)
        Me.Label22.TabIndex = 345
        Me.Label22.Text = "Volume No:"
        '
        'txtProdFVolNo
        '
        Me.txtProdFVolNo.Location = New System.Drawing.Point(415, 25)
        Me.txtProdFVolNo.Name = "txtProdFVolNo"
        Me.txtProdFVolNo.Size = New System.Drawing.Size(41, 20)
        Me.txtProdFVolNo.TabIndex = 344
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 13)
        Me.Label13.TabIndex = 330
        Me.Label13.Text = "Default Profit:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(141, 28)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 13)
        Me.Label19.TabIndex = 337
        Me.Label19.Text = "Supplier No:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(254, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(51, 13)
        Me.Label23.TabIndex = 343
        Me.Label23.Text = "Type No:"
        '
        'NupProdProfitPer
        '
        Me.NupProdProfitPer.DecimalPlaces = 2
        Me.NupProdProfitPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NupProdProfitPer.Location = New System.Drawing.Point(75, 24)
        Me.NupProdProfitPer.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NupProdProfitPer.Name = "NupProdProfitPer"
        Me.NupProdProfitPer.ReadOnly = True
        Me.NupProdProfitPer.Size = New System.Drawing.Size(60, 21)
        Me.NupProdProfitPer.TabIndex = 329
        Me.NupProdProfitPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProdFTypeNo
        '
        Me.txtProdFTypeNo.Location = New System.Drawing.Point(305, 25)
        Me.txtProdFTypeNo.Name = "txtProdFTypeNo"
        Me.txtProdFTypeNo.Size = New System.Drawing.Size(41, 20)
        Me.txtProdFTypeNo.TabIndex = 342
        '
        'txtProdFSupNo
        '
        Me.txtProdFSupNo.Location = New System.Drawing.Point(206, 25)
        Me.txtProdFSupNo.Name = "txtProdFSupNo"
        Me.txtProdFSupNo.Size = New System.Drawing.Size(41, 20)
        Me.txtProdFSupNo.TabIndex = 336
        '
        'grpProdPurchases
        '
        Me.grpProdPurchases.Controls.Add(Me.Label25)
        Me.grpProdPurchases.Controls.Add(Me.txtProdIWareNo)
        Me.grpProdPurchases.Controls.Add(Me.Label21)
        Me.grpProdPurchases.Controls.Add(Me.txtProdIVolNo)
        Me.grpProdPurchases.Controls.Add(Me.Label20)
        Me.grpProdPurchases.Controls.Add(Me.Label18)
        Me.grpProdPurchases.Controls.Add(Me.txtProdITypeNo)
        Me.grpProdPurchases.Controls.Add(Me.CkProdAutoPurchase)
        Me.grpProdPurchases.Controls.Add(Me.txtProdISupNo)
        Me.grpProdPurchases.Controls.Add(Me.Label15)
        Me.grpProdPurchases.Controls.Add(Me.txtProdDataBaseName)
        Me.grpProdPurchases.Location = New System.Drawing.Point(6, 262)
        Me.grpProdPurchases.Name = "grpProdPurchases"
        Me.grpProdPurchases.Size = New System.Drawing.Size(666, 143)
        Me.grpProdPurchases.TabIndex = 337
        Me.grpProdPurchases.TabStop = False
        Me.grpProdPurchases.Text = "Purchase"
        Me.grpProdPurchases.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(338, 64)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(82, 13)
        Me.Label25.TabIndex = 343
        Me.Label25.Text = "Warehouse No:"
        '
        'txtProdIWareNo
        '
        Me.txtProdIWareNo.Enabled = False
        Me.txtProdIWareNo.Location = New System.Drawing.Point(424, 61)
        Me.txtProdIWareNo.Name = "txtProdIWareNo"
        Me.txtProdIWareNo.Size = New System.Drawing.Size(35, 20)
        Me.txtProdIWareNo.TabIndex = 342
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(227, 64)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 13)
        Me.Label21.TabIndex = 341
        Me.Label21.Text = "Volume No:"
        '
        'txtProdIVolNo
        '
        Me.txtProdIVolNo.Enabled = False
        Me.txtProdIVolNo.Location = New System.Drawing.Point(290, 61)
        Me.txtProdIVolNo.Name = "txtProdIVolNo"
        Me.txtProdIVolNo.Size = New System.Drawing.Size(41, 20)
        Me.txtProdIVolNo.TabIndex = 340
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(123, 64)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 13)
        Me.Label20.TabIndex = 339
        Me.Label20.Text = "Type No:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 335
        Me.Label18.Text = "Supplier No:"
        '
        'txtProdITypeNo
        '
        Me.txtProdITypeNo.Enabled = False
        Me.txtProdITypeNo.Location = New System.Drawing.Point(174, 61)
        Me.txtProdITypeNo.Name = "txtProdITypeNo"
        Me.txtProdITypeNo.Size = New System.Drawing.Size(41, 20)
        Me.txtProdITypeNo.TabIndex = 338
        '
        'CkProdAutoPurchase
        '
        Me.CkProdAutoPurchase.AutoSize = True
        Me.CkProdAutoPurchase.Location = New System.Drawing.Point(14, 24)
        Me.CkProdAutoPurchase.Name = "CkProdAutoPurchase"
        Me.CkProdAutoPurchase.Size = New System.Drawing.Size(96, 17)
        Me.CkProdAutoPurchase.TabIndex = 2
        Me.CkProdAutoPurchase.Text = "Auto Purchase"
        Me.CkProdAutoPurchase.UseVisualStyleBackColor = True
        '
        'txtProdISupNo
        '
        Me.txtProdISupNo.Enabled = False
        Me.txtProdISupNo.Location = New System.Drawing.Point(68, 61)
        Me.txtProdISupNo.Name = "txtProdISupNo"
        Me.txtProdISupNo.Size = New System.Drawing.Size(41, 20)
        Me.txtProdISupNo.TabIndex = 326
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 121)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 332
        Me.Label15.Text = "Database:"
        '
        'txtProdDataBaseName
        '
        Me.txtProdDataBaseName.Enabled = False
        Me.txtProdDataBaseName.Location = New System.Drawing.Point(68, 118)
        Me.txtProdDataBaseName.Name = "txtProdDataBaseName"
        Me.txtProdDataBaseName.Size = New System.Drawing.Size(113, 20)
        Me.txtProdDataBaseName.TabIndex = 327
        '
        'grpProdSales
        '
        Me.grpProdSales.Controls.Add(Me.NupProdSpecialDisc)
        Me.grpProdSales.Controls.Add(Me.Label14)
        Me.grpProdSales.Controls.Add(Me.CkProdAutoSale)
        Me.grpProdSales.Controls.Add(Me.Label17)
        Me.grpProdSales.Controls.Add(Me.CkProdCredit)
        Me.grpProdSales.Controls.Add(Me.Label16)
        Me.grpProdSales.Controls.Add(Me.cboProdSalePrice)
        Me.grpProdSales.Controls.Add(Me.txtProdClientNo)
        Me.grpProdSales.Location = New System.Drawing.Point(6, 108)
        Me.grpProdSales.Name = "grpProdSales"
        Me.grpProdSales.Size = New System.Drawing.Size(666, 120)
        Me.grpProdSales.TabIndex = 336
        Me.grpProdSales.TabStop = False
        Me.grpProdSales.Text = "Sales"
        Me.grpProdSales.Visible = False
        '
        'NupProdSpecialDisc
        '
        Me.NupProdSpecialDisc.DecimalPlaces = 2
        Me.NupProdSpecialDisc.Enabled = False
        Me.NupProdSpecialDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NupProdSpecialDisc.Location = New System.Drawing.Point(242, 88)
        Me.NupProdSpecialDisc.Name = "NupProdSpecialDisc"
        Me.NupProdSpecialDisc.ReadOnly = True
        Me.NupProdSpecialDisc.Size = New System.Drawing.Size(60, 21)
        Me.NupProdSpecialDisc.TabIndex = 331
        Me.NupProdSpecialDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 13)
        Me.Label14.TabIndex = 331
        Me.Label14.Text = "Sale Price:"
        '
        'CkProdAutoSale
        '
        Me.CkProdAutoSale.AutoSize = True
        Me.CkProdAutoSale.Location = New System.Drawing.Point(8, 19)
        Me.CkProdAutoSale.Name = "CkProdAutoSale"
        Me.CkProdAutoSale.Size = New System.Drawing.Size(72, 17)
        Me.CkProdAutoSale.TabIndex = 1
        Me.CkProdAutoSale.Text = "Auto Sale"
        Me.CkProdAutoSale.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 54)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 334
        Me.Label17.Text = "Client No:"
        '
        'CkProdCredit
        '
        Me.CkProdCredit.AutoSize = True
        Me.CkProdCredit.Enabled = False
        Me.CkProdCredit.Location = New System.Drawing.Point(129, 54)
        Me.CkProdCredit.Name = "CkProdCredit"
        Me.CkProdCredit.Size = New System.Drawing.Size(91, 17)
        Me.CkProdCredit.TabIndex = 3
        Me.CkProdCredit.Text = "Credit Invoice"
        Me.CkProdCredit.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(167, 92)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 13)
        Me.Label16.TabIndex = 333
        Me.Label16.Text = "Special Disc:"
        '
        'cboProdSalePrice
        '
        Me.cboProdSalePrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProdSalePrice.Enabled = False
        Me.cboProdSalePrice.FormattingEnabled = True
        Me.cboProdSalePrice.Location = New System.Drawing.Point(75, 88)
        Me.cboProdSalePrice.Name = "cboProdSalePrice"
        Me.cboProdSalePrice.Size = New System.Drawing.Size(84, 21)
        Me.cboProdSalePrice.TabIndex = 324
        '
        'txtProdClientNo
        '
        Me.txtProdClientNo.Enabled = False
        Me.txtProdClientNo.Location = New System.Drawing.Point(64, 51)
        Me.txtProdClientNo.Name = "txtProdClientNo"
        Me.txtProdClientNo.Size = New System.Drawing.Size(41, 20)
        Me.txtProdClientNo.TabIndex = 325
        '
        'TabPageEmail
        '
        Me.TabPageEmail.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageEmail.Controls.Add(Me.ckFollowup)
        Me.TabPageEmail.Controls.Add(Me.ckEmailSSL)
        Me.TabPageEmail.Controls.Add(Me.Label31)
        Me.TabPageEmail.Controls.Add(Me.txtEmailAdmin)
        Me.TabPageEmail.Controls.Add(Me.GroupBoxRecurringServices)
        Me.TabPageEmail.Controls.Add(Me.Label27)
        Me.TabPageEmail.Controls.Add(Me.txtEmailPortNumber)
        Me.TabPageEmail.Controls.Add(Me.txtEmailUserName)
        Me.TabPageEmail.Controls.Add(Me.txtEmailPassword)
        Me.TabPageEmail.Controls.Add(Me.Label30)
        Me.TabPageEmail.Controls.Add(Me.Label29)
        Me.TabPageEmail.Controls.Add(Me.Label28)
        Me.TabPageEmail.Controls.Add(Me.Label26)
        Me.TabPageEmail.Controls.Add(Me.Label6)
        Me.TabPageEmail.Controls.Add(Me.txtEmailAddress)
        Me.TabPageEmail.Controls.Add(Me.txtEmailServerName)
        Me.TabPageEmail.Controls.Add(Me.txtEmailName)
        Me.TabPageEmail.Location = New System.Drawing.Point(4, 22)
        Me.TabPageEmail.Name = "TabPageEmail"
        Me.TabPageEmail.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageEmail.Size = New System.Drawing.Size(677, 412)
        Me.TabPageEmail.TabIndex = 6
        Me.TabPageEmail.Text = "Email"
        '
        'ckFollowup
        '
        Me.ckFollowup.AutoSize = True
        Me.ckFollowup.Location = New System.Drawing.Point(398, 76)
        Me.ckFollowup.Name = "ckFollowup"
        Me.ckFollowup.Size = New System.Drawing.Size(124, 17)
        Me.ckFollowup.TabIndex = 395
        Me.ckFollowup.Text = "Show Follow up form"
        Me.ckFollowup.UseVisualStyleBackColor = True
        '
        'ckEmailSSL
        '
        Me.ckEmailSSL.AutoSize = True
        Me.ckEmailSSL.Location = New System.Drawing.Point(236, 107)
        Me.ckEmailSSL.Name = "ckEmailSSL"
        Me.ckEmailSSL.Size = New System.Drawing.Size(46, 17)
        Me.ckEmailSSL.TabIndex = 395
        Me.ckEmailSSL.Text = "SSL"
        Me.ckEmailSSL.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(21, 194)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(130, 13)
        Me.Label31.TabIndex = 397
        Me.Label31.Text = "Admin Bcc Email Address:"
        '
        'txtEmailAdmin
        '
        Me.txtEmailAdmin.Location = New System.Drawing.Point(24, 210)
        Me.txtEmailAdmin.Multiline = True
        Me.txtEmailAdmin.Name = "txtEmailAdmin"
        Me.txtEmailAdmin.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtEmailAdmin.Size = New System.Drawing.Size(258, 60)
        Me.txtEmailAdmin.TabIndex = 396
        '
        'GroupBoxRecurringServices
        '
        Me.GroupBoxRecurringServices.Controls.Add(Me.ckNotifyClients)
        Me.GroupBoxRecurringServices.Location = New System.Drawing.Point(396, 6)
        Me.GroupBoxRecurringServices.Name = "GroupBoxRecurringServices"
        Me.GroupBoxRecurringServices.Size = New System.Drawing.Size(275, 61)
        Me.GroupBoxRecurringServices.TabIndex = 395
        Me.GroupBoxRecurringServices.TabStop = False
        Me.GroupBoxRecurringServices.Text = "Recurring Services"
        '
        'ckNotifyClients
        '
        Me.ckNotifyClients.AutoSize = True
        Me.ckNotifyClients.Location = New System.Drawing.Point(17, 25)
        Me.ckNotifyClients.Name = "ckNotifyClients"
        Me.ckNotifyClients.Size = New System.Drawing.Size(129, 17)
        Me.ckNotifyClients.TabIndex = 394
        Me.ckNotifyClients.Text = "Turn On Notify Clients"
        Me.ckNotifyClients.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(21, 106)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(69, 13)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "Port Number:"
        '
        'txtEmailPortNumber
        '
        Me.txtEmailPortNumber.Location = New System.Drawing.Point(102, 104)
        Me.txtEmailPortNumber.Name = "txtEmailPortNumber"
        Me.txtEmailPortNumber.Size = New System.Drawing.Size(118, 20)
        Me.txtEmailPortNumber.TabIndex = 12
        '
        'txtEmailUserName
        '
        Me.txtEmailUserName.Location = New System.Drawing.Point(102, 133)
        Me.txtEmailUserName.Name = "txtEmailUserName"
        Me.txtEmailUserName.Size = New System.Drawing.Size(180, 20)
        Me.txtEmailUserName.TabIndex = 11
        '
        'txtEmailPassword
        '
        Me.txtEmailPassword.Location = New System.Drawing.Point(102, 161)
        Me.txtEmailPassword.Name = "txtEmailPassword"
        Me.txtEmailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEmailPassword.Size = New System.Drawing.Size(180, 20)
        Me.txtEmailPassword.TabIndex = 10
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(21, 165)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(56, 13)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "Password:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(21, 136)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(63, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "User Name:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(21, 77)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(63, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "Mail Server:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(21, 48)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(79, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "E-mail Address:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Your Name:"
        '
        'txtEmailAddress
        '
        Me.txtEmailAddress.Location = New System.Drawing.Point(102, 47)
        Me.txtEmailAddress.Name = "txtEmailAddress"
        Me.txtEmailAddress.Size = New System.Drawing.Size(180, 20)
        Me.txtEmailAddress.TabIndex = 3
        '
        'txtEmailServerName
        '
        Me.txtEmailServerName.Location = New System.Drawing.Point(102, 75)
        Me.txtEmailServerName.Name = "txtEmailServerName"
        Me.txtEmailServerName.Size = New System.Drawing.Size(180, 20)
        Me.txtEmailServerName.TabIndex = 1
        '
        'txtEmailName
        '
        Me.txtEmailName.Location = New System.Drawing.Point(102, 19)
        Me.txtEmailName.Name = "txtEmailName"
        Me.txtEmailName.Size = New System.Drawing.Size(180, 20)
        Me.txtEmailName.TabIndex = 0
        '
        'TabPageOther
        '
        Me.TabPageOther.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageOther.Controls.Add(Me.GroupBox8)
        Me.TabPageOther.Controls.Add(Me.btnSetSalesProfitDisc)
        Me.TabPageOther.Controls.Add(Me.btnSystemLogs)
        Me.TabPageOther.Controls.Add(Me.btnCopyConfigure)
        Me.TabPageOther.Controls.Add(Me.btnLabelConfig)
        Me.TabPageOther.Controls.Add(Me.cboStations)
        Me.TabPageOther.Controls.Add(Me.PanelCreateAutoJournals)
        Me.TabPageOther.Controls.Add(Me.ckUpdateDatabase)
        Me.TabPageOther.Controls.Add(Me.btnChangeSaleNumber)
        Me.TabPageOther.Controls.Add(Me.btnSynchConfig)
        Me.TabPageOther.Controls.Add(Me.ProfConfig)
        Me.TabPageOther.Controls.Add(Me.ckPrintWholeSale)
        Me.TabPageOther.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOther.Name = "TabPageOther"
        Me.TabPageOther.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOther.Size = New System.Drawing.Size(677, 412)
        Me.TabPageOther.TabIndex = 5
        Me.TabPageOther.Text = "Other"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.nupLockoutDuration)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.nupLockoutThreshold)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.nupMinimumLength)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.nupMaximumAge)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.nupMinimumAge)
        Me.GroupBox8.Location = New System.Drawing.Point(402, 10)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(265, 178)
        Me.GroupBox8.TabIndex = 395
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Password Policy"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(7, 134)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(182, 13)
        Me.Label37.TabIndex = 340
        Me.Label37.Text = "Account Lockout Duration (minutes):"
        '
        'nupLockoutDuration
        '
        Me.nupLockoutDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupLockoutDuration.Location = New System.Drawing.Point(195, 130)
        Me.nupLockoutDuration.Name = "nupLockoutDuration"
        Me.nupLockoutDuration.ReadOnly = True
        Me.nupLockoutDuration.Size = New System.Drawing.Size(60, 21)
        Me.nupLockoutDuration.TabIndex = 339
        Me.nupLockoutDuration.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(7, 107)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(182, 13)
        Me.Label36.TabIndex = 338
        Me.Label36.Text = "Account Lockout Threshold:"
        '
        'nupLockoutThreshold
        '
        Me.nupLockoutThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupLockoutThreshold.Location = New System.Drawing.Point(195, 103)
        Me.nupLockoutThreshold.Name = "nupLockoutThreshold"
        Me.nupLockoutThreshold.ReadOnly = True
        Me.nupLockoutThreshold.Size = New System.Drawing.Size(60, 21)
        Me.nupLockoutThreshold.TabIndex = 337
        Me.nupLockoutThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(7, 80)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(182, 13)
        Me.Label35.TabIndex = 336
        Me.Label35.Text = "Minimum Length (characters):"
        '
        'nupMinimumLength
        '
        Me.nupMinimumLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupMinimumLength.Location = New System.Drawing.Point(195, 76)
        Me.nupMinimumLength.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupMinimumLength.Name = "nupMinimumLength"
        Me.nupMinimumLength.ReadOnly = True
        Me.nupMinimumLength.Size = New System.Drawing.Size(60, 21)
        Me.nupMinimumLength.TabIndex = 335
        Me.nupMinimumLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupMinimumLength.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(7, 53)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(182, 13)
        Me.Label34.TabIndex = 334
        Me.Label34.Text = "Maximum Age (days):"
        '
        'nupMaximumAge
        '
        Me.nupMaximumAge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupMaximumAge.Location = New System.Drawing.Point(195, 49)
        Me.nupMaximumAge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nupMaximumAge.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupMaximumAge.Name = "nupMaximumAge"
        Me.nupMaximumAge.ReadOnly = True
        Me.nupMaximumAge.Size = New System.Drawing.Size(60, 21)
        Me.nupMaximumAge.TabIndex = 333
        Me.nupMaximumAge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupMaximumAge.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(6, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(183, 13)
        Me.Label33.TabIndex = 332
        Me.Label33.Text = "Minimum Age (days):"
        '
        'nupMinimumAge
        '
        Me.nupMinimumAge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupMinimumAge.Location = New System.Drawing.Point(195, 22)
        Me.nupMinimumAge.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nupMinimumAge.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupMinimumAge.Name = "nupMinimumAge"
        Me.nupMinimumAge.ReadOnly = True
        Me.nupMinimumAge.Size = New System.Drawing.Size(60, 21)
        Me.nupMinimumAge.TabIndex = 331
        Me.nupMinimumAge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupMinimumAge.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnSetSalesProfitDisc
        '
        Me.btnSetSalesProfitDisc.Location = New System.Drawing.Point(6, 124)
        Me.btnSetSalesProfitDisc.Name = "btnSetSalesProfitDisc"
        Me.btnSetSalesProfitDisc.Size = New System.Drawing.Size(174, 24)
        Me.btnSetSalesProfitDisc.TabIndex = 394
        Me.btnSetSalesProfitDisc.Text = "Set Sales Profit and Disc"
        Me.btnSetSalesProfitDisc.UseVisualStyleBackColor = True
        '
        'btnSystemLogs
        '
        Me.btnSystemLogs.Location = New System.Drawing.Point(6, 371)
        Me.btnSystemLogs.Name = "btnSystemLogs"
        Me.btnSystemLogs.Size = New System.Drawing.Size(174, 24)
        Me.btnSystemLogs.TabIndex = 393
        Me.btnSystemLogs.Text = "System Logs"
        Me.btnSystemLogs.UseVisualStyleBackColor = True
        '
        'btnCopyConfigure
        '
        Me.btnCopyConfigure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyConfigure.ForeColor = System.Drawing.Color.Blue
        Me.btnCopyConfigure.Location = New System.Drawing.Point(154, 241)
        Me.btnCopyConfigure.Name = "btnCopyConfigure"
        Me.btnCopyConfigure.Size = New System.Drawing.Size(112, 23)
        Me.btnCopyConfigure.TabIndex = 392
        Me.btnCopyConfigure.Text = "Add New Station"
        Me.btnCopyConfigure.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCopyConfigure.UseVisualStyleBackColor = True
        '
        'cboStations
        '
        Me.cboStations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStations.FormattingEnabled = True
        Me.cboStations.Location = New System.Drawing.Point(6, 242)
        Me.cboStations.Name = "cboStations"
        Me.cboStations.Size = New System.Drawing.Size(143, 21)
        Me.cboStations.TabIndex = 391
        '
        'PanelCreateAutoJournals
        '
        Me.PanelCreateAutoJournals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCreateAutoJournals.Controls.Add(Me.ckExpensesJv)
        Me.PanelCreateAutoJournals.Controls.Add(Me.DateTimePicker1)
        Me.PanelCreateAutoJournals.Controls.Add(Me.lblDate)
        Me.PanelCreateAutoJournals.Controls.Add(Me.DateTimePicker2)
        Me.PanelCreateAutoJournals.Controls.Add(Me.Label32)
        Me.PanelCreateAutoJournals.Controls.Add(Me.btnStopSaveAllJournal)
        Me.PanelCreateAutoJournals.Controls.Add(Me.lblSaveAllJournal)
        Me.PanelCreateAutoJournals.Controls.Add(Me.ckBanksJv)
        Me.PanelCreateAutoJournals.Controls.Add(Me.ckPaymentsJV)
        Me.PanelCreateAutoJournals.Controls.Add(Me.ckReceiptsJV)
        Me.PanelCreateAutoJournals.Controls.Add(Me.ckPurchasesJV)
        Me.PanelCreateAutoJournals.Controls.Add(Me.btnSaveAllTrsAsJournal)
        Me.PanelCreateAutoJournals.Controls.Add(Me.ckSalesJV)
        Me.PanelCreateAutoJournals.Controls.Add(Me.ckReturnsJV)
        Me.PanelCreateAutoJournals.Location = New System.Drawing.Point(432, 194)
        Me.PanelCreateAutoJournals.Name = "PanelCreateAutoJournals"
        Me.PanelCreateAutoJournals.Size = New System.Drawing.Size(239, 204)
        Me.PanelCreateAutoJournals.TabIndex = 354
        '
        'ckExpensesJv
        '
        Me.ckExpensesJv.AutoSize = True
        Me.ckExpensesJv.Location = New System.Drawing.Point(155, 49)
        Me.ckExpensesJv.Name = "ckExpensesJv"
        Me.ckExpensesJv.Size = New System.Drawing.Size(72, 17)
        Me.ckExpensesJv.TabIndex = 363
        Me.ckExpensesJv.Text = "Expenses"
        Me.ckExpensesJv.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(46, 104)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker1.TabIndex = 359
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(6, 106)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate.Size = New System.Drawing.Size(42, 16)
        Me.lblDate.TabIndex = 360
        Me.lblDate.Text = "From:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(46, 129)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DateTimePicker2.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker2.TabIndex = 361
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(23, 131)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(25, 16)
        Me.Label32.TabIndex = 362
        Me.Label32.Text = "To:"
        '
        'btnStopSaveAllJournal
        '
        Me.btnStopSaveAllJournal.Enabled = False
        Me.btnStopSaveAllJournal.ForeColor = System.Drawing.Color.Red
        Me.btnStopSaveAllJournal.Location = New System.Drawing.Point(192, 173)
        Me.btnStopSaveAllJournal.Name = "btnStopSaveAllJournal"
        Me.btnStopSaveAllJournal.Size = New System.Drawing.Size(39, 24)
        Me.btnStopSaveAllJournal.TabIndex = 358
        Me.btnStopSaveAllJournal.Text = "Stop"
        Me.btnStopSaveAllJournal.UseVisualStyleBackColor = True
        Me.btnStopSaveAllJournal.Visible = False
        '
        'lblSaveAllJournal
        '
        Me.lblSaveAllJournal.AutoSize = True
        Me.lblSaveAllJournal.Location = New System.Drawing.Point(18, 156)
        Me.lblSaveAllJournal.Name = "lblSaveAllJournal"
        Me.lblSaveAllJournal.Size = New System.Drawing.Size(24, 13)
        Me.lblSaveAllJournal.TabIndex = 357
        Me.lblSaveAllJournal.Text = "0/0"
        '
        'ckBanksJv
        '
        Me.ckBanksJv.AutoSize = True
        Me.ckBanksJv.Location = New System.Drawing.Point(155, 72)
        Me.ckBanksJv.Name = "ckBanksJv"
        Me.ckBanksJv.Size = New System.Drawing.Size(51, 17)
        Me.ckBanksJv.TabIndex = 356
        Me.ckBanksJv.Text = "Bank"
        Me.ckBanksJv.UseVisualStyleBackColor = True
        '
        'ckPaymentsJV
        '
        Me.ckPaymentsJV.AutoSize = True
        Me.ckPaymentsJV.Location = New System.Drawing.Point(155, 26)
        Me.ckPaymentsJV.Name = "ckPaymentsJV"
        Me.ckPaymentsJV.Size = New System.Drawing.Size(72, 17)
        Me.ckPaymentsJV.TabIndex = 355
        Me.ckPaymentsJV.Text = "Payments"
        Me.ckPaymentsJV.UseVisualStyleBackColor = True
        '
        'ckReceiptsJV
        '
        Me.ckReceiptsJV.AutoSize = True
        Me.ckReceiptsJV.Location = New System.Drawing.Point(155, 4)
        Me.ckReceiptsJV.Name = "ckReceiptsJV"
        Me.ckReceiptsJV.Size = New System.Drawing.Size(68, 17)
        Me.ckReceiptsJV.TabIndex = 354
        Me.ckReceiptsJV.Text = "Receipts"
        Me.ckReceiptsJV.UseVisualStyleBackColor = True
        '
        'ckPurchasesJV
        '
        Me.ckPurchasesJV.AutoSize = True
        Me.ckPurchasesJV.Location = New System.Drawing.Point(4, 4)
        Me.ckPurchasesJV.Name = "ckPurchasesJV"
        Me.ckPurchasesJV.Size = New System.Drawing.Size(76, 17)
        Me.ckPurchasesJV.TabIndex = 350
        Me.ckPurchasesJV.Text = "Purchases"
        Me.ckPurchasesJV.UseVisualStyleBackColor = True
        '
        'btnSaveAllTrsAsJournal
        '
        Me.btnSaveAllTrsAsJournal.Location = New System.Drawing.Point(4, 173)
        Me.btnSaveAllTrsAsJournal.Name = "btnSaveAllTrsAsJournal"
        Me.btnSaveAllTrsAsJournal.Size = New System.Drawing.Size(183, 24)
        Me.btnSaveAllTrsAsJournal.TabIndex = 353
        Me.btnSaveAllTrsAsJournal.Text = "Save all as Journal"
        Me.btnSaveAllTrsAsJournal.UseVisualStyleBackColor = True
        '
        'ckSalesJV
        '
        Me.ckSalesJV.AutoSize = True
        Me.ckSalesJV.Location = New System.Drawing.Point(4, 49)
        Me.ckSalesJV.Name = "ckSalesJV"
        Me.ckSalesJV.Size = New System.Drawing.Size(52, 17)
        Me.ckSalesJV.TabIndex = 351
        Me.ckSalesJV.Text = "Sales"
        Me.ckSalesJV.UseVisualStyleBackColor = True
        '
        'ckReturnsJV
        '
        Me.ckReturnsJV.AutoSize = True
        Me.ckReturnsJV.Location = New System.Drawing.Point(4, 26)
        Me.ckReturnsJV.Name = "ckReturnsJV"
        Me.ckReturnsJV.Size = New System.Drawing.Size(63, 17)
        Me.ckReturnsJV.TabIndex = 352
        Me.ckReturnsJV.Text = "Returns"
        Me.ckReturnsJV.UseVisualStyleBackColor = True
        '
        'btnChangeSaleNumber
        '
        Me.btnChangeSaleNumber.Location = New System.Drawing.Point(6, 163)
        Me.btnChangeSaleNumber.Name = "btnChangeSaleNumber"
        Me.btnChangeSaleNumber.Size = New System.Drawing.Size(174, 24)
        Me.btnChangeSaleNumber.TabIndex = 349
        Me.btnChangeSaleNumber.Text = "Change Sale Number"
        Me.btnChangeSaleNumber.UseVisualStyleBackColor = True
        '
        'TabPageSoftware
        '
        Me.TabPageSoftware.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageSoftware.Controls.Add(Me.grBxMainConfig)
        Me.TabPageSoftware.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSoftware.Name = "TabPageSoftware"
        Me.TabPageSoftware.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSoftware.Size = New System.Drawing.Size(677, 412)
        Me.TabPageSoftware.TabIndex = 2
        Me.TabPageSoftware.Text = "Software"
        '
        'Configure
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 544)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Configure"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.grBxMainConfig.ResumeLayout(False)
        Me.grBxMainConfig.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.nupExpMonths, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.GroupBoxSettlement.ResumeLayout(False)
        Me.GroupBoxSettlement.PerformLayout()
        CType(Me.nupRoundDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupRoundUp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPagePeripherals.ResumeLayout(False)
        Me.gBoxSettings.ResumeLayout(False)
        Me.gBoxSettings.PerformLayout()
        Me.TabPageAccounting.ResumeLayout(False)
        Me.TabControlAccounting.ResumeLayout(False)
        Me.TabPageSettPay.ResumeLayout(False)
        CType(Me.grdSettlAccConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAllTransactions.ResumeLayout(False)
        CType(Me.grdAccConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAccHelp.ResumeLayout(False)
        Me.TabControlAccHelp.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.grdInvAccConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.grdTypeAccConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.grdBankAccConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.grdPartAccConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageProduction.ResumeLayout(False)
        Me.grpProdFormula.ResumeLayout(False)
        Me.grpProdFormula.PerformLayout()
        CType(Me.NupProdProfitPer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpProdPurchases.ResumeLayout(False)
        Me.grpProdPurchases.PerformLayout()
        Me.grpProdSales.ResumeLayout(False)
        Me.grpProdSales.PerformLayout()
        CType(Me.NupProdSpecialDisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageEmail.ResumeLayout(False)
        Me.TabPageEmail.PerformLayout()
        Me.GroupBoxRecurringServices.ResumeLayout(False)
        Me.GroupBoxRecurringServices.PerformLayout()
        Me.TabPageOther.ResumeLayout(False)
        Me.TabPageOther.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.nupLockoutDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupLockoutThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupMinimumLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupMaximumAge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupMinimumAge, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelCreateAutoJournals.ResumeLayout(False)
        Me.PanelCreateAutoJournals.PerformLayout()
        Me.TabPageSoftware.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class

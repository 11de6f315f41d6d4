Partial Class Stock
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabPageDrugInteraction = New System.Windows.Forms.TabPage()
        Me.TabControlPriceQty = New System.Windows.Forms.TabControl()
        Me.TabPagePriceDetails = New System.Windows.Forms.TabPage()
        Me.TabPageQuantityDetails = New System.Windows.Forms.TabPage()
        Me.TabPageOffers = New System.Windows.Forms.TabPage()
        Me.TabPageInsurance = New System.Windows.Forms.TabPage()
        Me.TabPagePicture = New System.Windows.Forms.TabPage()
        Me.ProdPicture = New System.Windows.Forms.PictureBox()
        Me.btnRemovePicture = New System.Windows.Forms.Button()
        Me.btnAddPicture = New System.Windows.Forms.Button()
        Me.grBxPictureSize = New System.Windows.Forms.GroupBox()
        Me.rbtnViewNormal = New System.Windows.Forms.RadioButton()
        Me.rbtnViewZoom = New System.Windows.Forms.RadioButton()
        Me.rbtnViewCenter = New System.Windows.Forms.RadioButton()
        Me.rbtnViewStretch = New System.Windows.Forms.RadioButton()
        Me.ckAllowDiscount = New System.Windows.Forms.CheckBox()
        Me.lblParent = New System.Windows.Forms.Label()
        Me.cboParentItem = New System.Windows.Forms.ComboBox()
        Me.TabPageDetails = New System.Windows.Forms.TabPage()
        Me.txtProductDetails = New System.Windows.Forms.TextBox()
        Me.btnMoveLastPic = New System.Windows.Forms.Button()
        Me.btnMoveNextPic = New System.Windows.Forms.Button()
        Me.txtPicturePosition = New System.Windows.Forms.TextBox()
        Me.btnMoveFirstPic = New System.Windows.Forms.Button()
        Me.btnMovePreviousPic = New System.Windows.Forms.Button()
        Me.lnkWebsiteLink = New System.Windows.Forms.LinkLabel()
        Me.txtWebsite = New System.Windows.Forms.TextBox()
        Me.lblWebsite = New System.Windows.Forms.Label()
        Me.PanelPriceDetails = New System.Windows.Forms.Panel()
        Me.lblRealCost = New System.Windows.Forms.Label()
        Me.txtRealCost = New System.Windows.Forms.TextBox()
        Me.btnZoneAndBin = New System.Windows.Forms.Button()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.btnDifference = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.txtProdName = New System.Windows.Forms.TextBox()
        Me.txtProdNumber = New System.Windows.Forms.TextBox()
        Me.lblSale = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.lblProductType = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.lblBrand = New System.Windows.Forms.Label()
        Me.lblDosageForm = New System.Windows.Forms.Label()
        Me.lblWeightVol = New System.Windows.Forms.Label()
        Me.txtProdInside = New System.Windows.Forms.TextBox()
        Me.lblTherapeuticFamily = New System.Windows.Forms.Label()
        Me.lblNbOfUnits = New System.Windows.Forms.Label()
        Me.lblGenericName = New System.Windows.Forms.Label()
        Me.lblAverageCost = New System.Windows.Forms.Label()
        Me.lblLastCost = New System.Windows.Forms.Label()
        Me.lblDiscount = New System.Windows.Forms.Label()
        Me.lblVAT = New System.Windows.Forms.Label()
        Me.CkbNSSF = New System.Windows.Forms.CheckBox()
        Me.cboCountry = New System.Windows.Forms.ComboBox()
        Me.cboDosageForm = New System.Windows.Forms.ComboBox()
        Me.cboBrand = New System.Windows.Forms.ComboBox()
        Me.cboWeightVol = New System.Windows.Forms.ComboBox()
        Me.cboAvgCostCurr = New System.Windows.Forms.ComboBox()
        Me.cboLastCostCurr = New System.Windows.Forms.ComboBox()
        Me.cboSaleCurr = New System.Windows.Forms.ComboBox()
        Me.cboProdType = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grdFamily = New System.Windows.Forms.DataGridView()
        Me.grdGeneric = New System.Windows.Forms.DataGridView()
        Me.btnDelFam = New System.Windows.Forms.Button()
        Me.btnAddFam = New System.Windows.Forms.Button()
        Me.btnAddGener = New System.Windows.Forms.Button()
        Me.btnDelGener = New System.Windows.Forms.Button()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.btnBarcode = New System.Windows.Forms.Button()
        Me.btnBasket = New System.Windows.Forms.Button()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnViewList = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.PanelTitle = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtQtyMax = New System.Windows.Forms.TextBox()
        Me.lblQtyMax = New System.Windows.Forms.Label()
        Me.txtQtyMin = New System.Windows.Forms.TextBox()
        Me.lblQtyMin = New System.Windows.Forms.Label()
        Me.txtQtyAvg = New System.Windows.Forms.TextBox()
        Me.lblQtyAvg = New System.Windows.Forms.Label()
        Me.grdQty = New System.Windows.Forms.DataGridView()
        Me.txtQtyExist = New System.Windows.Forms.TextBox()
        Me.lblQtyExist = New System.Windows.Forms.Label()
        Me.lblIntroDate = New System.Windows.Forms.Label()
        Me.txtIntroDate = New System.Windows.Forms.DateTimePicker()
        Me.btnSupplier = New System.Windows.Forms.Button()
        Me.txtSupName = New System.Windows.Forms.TextBox()
        Me.txtSupNo = New System.Windows.Forms.TextBox()
        Me.lblSupplier = New System.Windows.Forms.Label()
        Me.txtAverageCost = New System.Windows.Forms.TextBox()
        Me.txtLastCost = New System.Windows.Forms.TextBox()
        Me.txtVAT = New System.Windows.Forms.TextBox()
        Me.txtDiscount = New System.Windows.Forms.TextBox()
        Me.GrpBxSort = New System.Windows.Forms.GroupBox()
        Me.RbtnCode = New System.Windows.Forms.RadioButton()
        Me.RbtnDesc = New System.Windows.Forms.RadioButton()
        Me.grdAltenative = New System.Windows.Forms.DataGridView()
        Me.lblDrugAltern = New System.Windows.Forms.Label()
        Me.grdInteract = New System.Windows.Forms.DataGridView()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.lblWSale = New System.Windows.Forms.Label()
        Me.cboWSaleCurr = New System.Windows.Forms.ComboBox()
        Me.txtWSale = New System.Windows.Forms.TextBox()
        Me.grdBarcode = New System.Windows.Forms.DataGridView()
        Me.lblBarcode2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnContra = New System.Windows.Forms.Button()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.lblLocation = New System.Windows.Forms.Label()
        Me.btnMouvement = New System.Windows.Forms.Button()
        Me.grBxAltern1 = New System.Windows.Forms.GroupBox()
        Me.RbtnGenAltrn = New System.Windows.Forms.RadioButton()
        Me.RbtnFamAltrn = New System.Windows.Forms.RadioButton()
        Me.TabControlMovements = New System.Windows.Forms.TabControl()
        Me.TabPageSales = New System.Windows.Forms.TabPage()
        Me.grdMovSaleD = New System.Windows.Forms.DataGridView()
        Me.grdMovSales = New System.Windows.Forms.DataGridView()
        Me.TabPagePurchase = New System.Windows.Forms.TabPage()
        Me.grdMovPurchaseD = New System.Windows.Forms.DataGridView()
        Me.grdMovPurchase = New System.Windows.Forms.DataGridView()
        Me.TabPageReturn = New System.Windows.Forms.TabPage()
        Me.grdMovReturn = New System.Windows.Forms.DataGridView()
        Me.grdMovReturnD = New System.Windows.Forms.DataGridView()
        Me.TabPageDes = New System.Windows.Forms.TabPage()
        Me.grdMovDes = New System.Windows.Forms.DataGridView()
        Me.grdMovDesD = New System.Windows.Forms.DataGridView()
        Me.TabPageTrans = New System.Windows.Forms.TabPage()
        Me.grdMovTransfer = New System.Windows.Forms.DataGridView()
        Me.grdMovTransferD = New System.Windows.Forms.DataGridView()
        Me.TabPageCons = New System.Windows.Forms.TabPage()
        Me.grdMovCons = New System.Windows.Forms.DataGridView()
        Me.grdMovConsD = New System.Windows.Forms.DataGridView()
        Me.TabPageWare = New System.Windows.Forms.TabPage()
        Me.grdMovWare = New System.Windows.Forms.DataGridView()
        Me.grdMovWareD = New System.Windows.Forms.DataGridView()
        Me.btnAddIns = New System.Windows.Forms.Button()
        Me.btnDelIns = New System.Windows.Forms.Button()
        Me.grdInsurance = New System.Windows.Forms.DataGridView()
        Me.btnAdSearch = New System.Windows.Forms.Button()
        Me.btnTurnover = New System.Windows.Forms.Button()
        Me.grdOffers = New System.Windows.Forms.DataGridView()
        Me.txtCDiscount = New System.Windows.Forms.TextBox()
        Me.lblCDiscount = New System.Windows.Forms.Label()
        Me.lblBins = New System.Windows.Forms.Label()
        Me.cboBins = New System.Windows.Forms.ComboBox()
        Me.lblZones = New System.Windows.Forms.Label()
        Me.cboZones = New System.Windows.Forms.ComboBox()
        Me.btnIngredient = New System.Windows.Forms.Button()
        Me.TabPageProduction = New System.Windows.Forms.TabPage()
        Me.grdMovProd = New System.Windows.Forms.DataGridView()
        Me.grdMovProdD = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.ckBxPrint = New System.Windows.Forms.CheckBox()
        Me.lblProfitPer = New System.Windows.Forms.Label()
        Me.btnRecommendList = New System.Windows.Forms.Button()
        Me.PanelRecomm = New System.Windows.Forms.Panel()
        Me.PanelInactive = New System.Windows.Forms.Panel()
        Me.btnInactiveList = New System.Windows.Forms.Button()
        Me.ckRecomm = New System.Windows.Forms.CheckBox()
        Me.ckInactive = New System.Windows.Forms.CheckBox()
        Me.TabPageInventory = New System.Windows.Forms.TabPage()
        Me.grdMovInv = New System.Windows.Forms.DataGridView()
        Me.grdMovInvD = New System.Windows.Forms.DataGridView()
        Me.lblSaleTTC = New System.Windows.Forms.Label()
        Me.txtSaleTTC = New System.Windows.Forms.TextBox()
        Me.lblPiece = New System.Windows.Forms.Label()
        Me.nupUnits = New System.Windows.Forms.NumericUpDown()
        Me.lblAttention = New System.Windows.Forms.Label()
        Me.grBxAltern2 = New System.Windows.Forms.GroupBox()
        Me.rBtnDrgEquivalent = New System.Windows.Forms.RadioButton()
        Me.rBtnDrgAltern = New System.Windows.Forms.RadioButton()
        Me.rBtnDrgSame = New System.Windows.Forms.RadioButton()
        Me.txtProdBarcode = New System.Windows.Forms.TextBox()
        Me.lblBarcode1 = New System.Windows.Forms.Label()
        Me.txtSale = New System.Windows.Forms.TextBox()
        Me.grBxRawMat = New System.Windows.Forms.GroupBox()
        Me.rBtnFinalProduct = New System.Windows.Forms.RadioButton()
        Me.rBtnRawMaterial = New System.Windows.Forms.RadioButton()
        Me.btnReader = New System.Windows.Forms.Button()
        Me.btnQtyHistory = New System.Windows.Forms.Button()
        Me.btnAddType = New System.Windows.Forms.Button()
        Me.btnAddSupplier = New System.Windows.Forms.Button()
        Me.btnAddBrand = New System.Windows.Forms.Button()
        Me.btnAddCountry = New System.Windows.Forms.Button()
        Me.btnAddWeightVol = New System.Windows.Forms.Button()
        Me.btnAddForm = New System.Windows.Forms.Button()
        Me.TabControlAll = New System.Windows.Forms.TabControl()
        Me.TabPageMovements = New System.Windows.Forms.TabPage()
        Me.TabPageMedicalInfo = New System.Windows.Forms.TabPage()
        Me.TabPageDrugAlternative = New System.Windows.Forms.TabPage()
        Me.Panel1.SuspendLayout()
        Me.PanelTitle.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TabControlPriceQty.SuspendLayout()
        Me.TabPagePriceDetails.SuspendLayout()
        Me.PanelPriceDetails.SuspendLayout()
        Me.TabPageQuantityDetails.SuspendLayout()
        Me.TabControlAll.SuspendLayout()
        Me.TabPagePicture.SuspendLayout()
        Me.grBxPictureSize.SuspendLayout()
        Me.TabPageDetails.SuspendLayout()
        Me.TabPageMovements.SuspendLayout()
        Me.TabControlMovements.SuspendLayout()
        Me.TabPagePurchase.SuspendLayout()
        Me.TabPageSales.SuspendLayout()
        Me.TabPageReturn.SuspendLayout()
        Me.TabPageInventory.SuspendLayout()
        Me.TabPageTrans.SuspendLayout()
        Me.TabPageWare.SuspendLayout()
        Me.TabPageProduction.SuspendLayout()
        Me.TabPageCons.SuspendLayout()
        Me.TabPageDes.SuspendLayout()
        Me.TabPageMedicalInfo.SuspendLayout()
        Me.TabPageDrugAlternative.SuspendLayout()
        Me.grBxAltern1.SuspendLayout()
        Me.grBxAltern2.SuspendLayout()
        Me.TabPageDrugInteraction.SuspendLayout()
        Me.TabPageOffers.SuspendLayout()
        Me.TabPageInsurance.SuspendLayout()
        Me.grBxRawMat.SuspendLayout()
        Me.PanelRecomm.SuspendLayout()
        Me.PanelInactive.SuspendLayout()
        Me.GrpBxSort.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.grdBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupUnits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFamily, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGeneric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdQty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProdPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovPurchaseD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovPurchase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovSaleD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovSales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovReturn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovReturnD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovInvD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovTransfer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovTransferD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovWare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovWareD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovProd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovProdD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovCons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovConsD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovDes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMovDesD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdAltenative, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdInteract, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOffers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdInsurance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblCode)
        Me.Panel1.Controls.Add(Me.txtProdNumber)
        Me.Panel1.Controls.Add(Me.lblDescription)
        Me.Panel1.Controls.Add(Me.txtProdName)
        Me.Panel1.Controls.Add(Me.lblBarcode1)
        Me.Panel1.Controls.Add(Me.txtProdBarcode)
        Me.Panel1.Controls.Add(Me.lblBarcode2)
        Me.Panel1.Controls.Add(Me.grdBarcode)
        Me.Panel1.Controls.Add(Me.ckBxPrint)
        Me.Panel1.Controls.Add(Me.lblProductType)
        Me.Panel1.Controls.Add(Me.cboProdType)
        Me.Panel1.Controls.Add(Me.btnAddType)
        Me.Panel1.Controls.Add(Me.lblCountry)
        Me.Panel1.Controls.Add(Me.cboCountry)
        Me.Panel1.Controls.Add(Me.btnAddCountry)
        Me.Panel1.Controls.Add(Me.lblBrand)
        Me.Panel1.Controls.Add(Me.cboBrand)
        Me.Panel1.Controls.Add(Me.btnAddBrand)
        Me.Panel1.Controls.Add(Me.lblNbOfUnits)
        Me.Panel1.Controls.Add(Me.txtProdInside)
        Me.Panel1.Controls.Add(Me.lblPiece)
        Me.Panel1.Controls.Add(Me.nupUnits)
        Me.Panel1.Controls.Add(Me.lblSupplier)
        Me.Panel1.Controls.Add(Me.txtSupNo)
        Me.Panel1.Controls.Add(Me.txtSupName)
        Me.Panel1.Controls.Add(Me.btnSupplier)
        Me.Panel1.Controls.Add(Me.btnAddSupplier)
        Me.Panel1.Controls.Add(Me.lblWebsite)
        Me.Panel1.Controls.Add(Me.lnkWebsiteLink)
        Me.Panel1.Controls.Add(Me.txtWebsite)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(1, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 95)
        Me.Panel1.TabIndex = 0
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCode.Location = New System.Drawing.Point(3, 8)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(40, 17)
        Me.lblCode.TabIndex = 501
        Me.lblCode.Text = "Code"
        '
        'txtProdNumber
        '
        Me.txtProdNumber.Location = New System.Drawing.Point(88, 6)
        Me.txtProdNumber.Name = "txtProdNumber"
        Me.txtProdNumber.ReadOnly = True
        Me.txtProdNumber.Size = New System.Drawing.Size(90, 20)
        Me.txtProdNumber.TabIndex = 0
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(185, 8)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(79, 17)
        Me.lblDescription.TabIndex = 502
        Me.lblDescription.Text = "Description"
        '
        'txtProdName
        '
        Me.txtProdName.Location = New System.Drawing.Point(268, 6)
        Me.txtProdName.Name = "txtProdName"
        Me.txtProdName.ReadOnly = True
        Me.txtProdName.Size = New System.Drawing.Size(330, 20)
        Me.txtProdName.TabIndex = 1
        '
        'lblBarcode1
        '
        Me.lblBarcode1.AutoSize = True
        Me.lblBarcode1.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarcode1.Location = New System.Drawing.Point(604, 8)
        Me.lblBarcode1.Name = "lblBarcode1"
        Me.lblBarcode1.Size = New System.Drawing.Size(56, 17)
        Me.lblBarcode1.TabIndex = 503
        Me.lblBarcode1.Text = "Barcode"
        Me.lblBarcode1.Visible = False
        '
        'txtProdBarcode
        '
        Me.txtProdBarcode.Location = New System.Drawing.Point(662, 6)
        Me.txtProdBarcode.Name = "txtProdBarcode"
        Me.txtProdBarcode.ReadOnly = True
        Me.txtProdBarcode.Size = New System.Drawing.Size(150, 20)
        Me.txtProdBarcode.TabIndex = 2
        Me.txtProdBarcode.Visible = False
        '
        'lblBarcode2
        '
        Me.lblBarcode2.AutoSize = True
        Me.lblBarcode2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBarcode2.Location = New System.Drawing.Point(604, 8)
        Me.lblBarcode2.Name = "lblBarcode2"
        Me.lblBarcode2.Size = New System.Drawing.Size(56, 17)
        Me.lblBarcode2.TabIndex = 504
        Me.lblBarcode2.Text = "Barcode"
        Me.lblBarcode2.Visible = False
        '
        'grdBarcode
        '
        Me.grdBarcode.AllowUserToResizeColumns = False
        Me.grdBarcode.AllowUserToResizeRows = False
        Me.grdBarcode.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdBarcode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdBarcode.ColumnHeadersVisible = False
        Me.grdBarcode.Location = New System.Drawing.Point(662, 29)
        Me.grdBarcode.MultiSelect = False
        Me.grdBarcode.Name = "grdBarcode"
        Me.grdBarcode.ReadOnly = True
        Me.grdBarcode.RowHeadersVisible = False
        Me.grdBarcode.RowTemplate.Height = 17
        Me.grdBarcode.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdBarcode.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdBarcode.Size = New System.Drawing.Size(150, 58)
        Me.grdBarcode.TabIndex = 3
        Me.grdBarcode.Visible = False
        '
        'ckBxPrint
        '
        Me.ckBxPrint.AutoSize = True
        Me.ckBxPrint.Enabled = False
        Me.ckBxPrint.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBxPrint.Location = New System.Drawing.Point(820, 7)
        Me.ckBxPrint.Name = "ckBxPrint"
        Me.ckBxPrint.Size = New System.Drawing.Size(105, 21)
        Me.ckBxPrint.TabIndex = 505
        Me.ckBxPrint.Text = "Print Label"
        Me.ckBxPrint.UseVisualStyleBackColor = True
        '
        'lblProductType
        '
        Me.lblProductType.AutoSize = True
        Me.lblProductType.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductType.Location = New System.Drawing.Point(3, 35)
        Me.lblProductType.Name = "lblProductType"
        Me.lblProductType.Size = New System.Drawing.Size(39, 17)
        Me.lblProductType.TabIndex = 506
        Me.lblProductType.Text = "Type"
        '
        'cboProdType
        '
        Me.cboProdType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProdType.Enabled = False
        Me.cboProdType.FormattingEnabled = True
        Me.cboProdType.Location = New System.Drawing.Point(88, 33)
        Me.cboProdType.Name = "cboProdType"
        Me.cboProdType.Size = New System.Drawing.Size(128, 21)
        Me.cboProdType.TabIndex = 4
        '
        'btnAddType
        '
        Me.btnAddType.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddType.ForeColor = System.Drawing.Color.Red
        Me.btnAddType.Location = New System.Drawing.Point(218, 32)
        Me.btnAddType.Name = "btnAddType"
        Me.btnAddType.Size = New System.Drawing.Size(18, 22)
        Me.btnAddType.TabIndex = 507
        Me.btnAddType.Text = "+"
        Me.btnAddType.UseVisualStyleBackColor = True
        Me.btnAddType.Visible = False
        '
        'lblCountry
        '
        Me.lblCountry.AutoSize = True
        Me.lblCountry.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCountry.Location = New System.Drawing.Point(240, 35)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(58, 17)
        Me.lblCountry.TabIndex = 508
        Me.lblCountry.Text = "Country"
        '
        'cboCountry
        '
        Me.cboCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCountry.Enabled = False
        Me.cboCountry.FormattingEnabled = True
        Me.cboCountry.Location = New System.Drawing.Point(300, 33)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(130, 21)
        Me.cboCountry.TabIndex = 5
        '
        'btnAddCountry
        '
        Me.btnAddCountry.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddCountry.ForeColor = System.Drawing.Color.Red
        Me.btnAddCountry.Location = New System.Drawing.Point(432, 32)
        Me.btnAddCountry.Name = "btnAddCountry"
        Me.btnAddCountry.Size = New System.Drawing.Size(18, 22)
        Me.btnAddCountry.TabIndex = 509
        Me.btnAddCountry.Text = "+"
        Me.btnAddCountry.UseVisualStyleBackColor = True
        Me.btnAddCountry.Visible = False
        '
        'lblBrand
        '
        Me.lblBrand.AutoSize = True
        Me.lblBrand.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBrand.Location = New System.Drawing.Point(454, 35)
        Me.lblBrand.Name = "lblBrand"
        Me.lblBrand.Size = New System.Drawing.Size(45, 17)
        Me.lblBrand.TabIndex = 510
        Me.lblBrand.Text = "Brand"
        '
        'cboBrand
        '
        Me.cboBrand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBrand.Enabled = False
        Me.cboBrand.FormattingEnabled = True
        Me.cboBrand.Location = New System.Drawing.Point(505, 33)
        Me.cboBrand.Name = "cboBrand"
        Me.cboBrand.Size = New System.Drawing.Size(128, 21)
        Me.cboBrand.TabIndex = 6
        '
        'btnAddBrand
        '
        Me.btnAddBrand.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddBrand.ForeColor = System.Drawing.Color.Red
        Me.btnAddBrand.Location = New System.Drawing.Point(635, 32)
        Me.btnAddBrand.Name = "btnAddBrand"
        Me.btnAddBrand.Size = New System.Drawing.Size(18, 22)
        Me.btnAddBrand.TabIndex = 511
        Me.btnAddBrand.Text = "+"
        Me.btnAddBrand.UseVisualStyleBackColor = True
        Me.btnAddBrand.Visible = False
        '
        'lblNbOfUnits
        '
        Me.lblNbOfUnits.AutoSize = True
        Me.lblNbOfUnits.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNbOfUnits.Location = New System.Drawing.Point(820, 35)
        Me.lblNbOfUnits.Name = "lblNbOfUnits"
        Me.lblNbOfUnits.Size = New System.Drawing.Size(40, 17)
        Me.lblNbOfUnits.TabIndex = 512
        Me.lblNbOfUnits.Text = "Units"
        '
        'txtProdInside
        '
        Me.txtProdInside.Location = New System.Drawing.Point(862, 33)
        Me.txtProdInside.Name = "txtProdInside"
        Me.txtProdInside.ReadOnly = True
        Me.txtProdInside.Size = New System.Drawing.Size(70, 20)
        Me.txtProdInside.TabIndex = 7
        Me.txtProdInside.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSupplier
        '
        Me.lblSupplier.AutoSize = True
        Me.lblSupplier.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupplier.Location = New System.Drawing.Point(3, 62)
        Me.lblSupplier.Name = "lblSupplier"
        Me.lblSupplier.Size = New System.Drawing.Size(60, 17)
        Me.lblSupplier.TabIndex = 513
        Me.lblSupplier.Text = "Supplier"
        '
        'txtSupNo
        '
        Me.txtSupNo.Location = New System.Drawing.Point(88, 60)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.ReadOnly = True
        Me.txtSupNo.Size = New System.Drawing.Size(50, 20)
        Me.txtSupNo.TabIndex = 8
        '
        'txtSupName
        '
        Me.txtSupName.Location = New System.Drawing.Point(141, 60)
        Me.txtSupName.Name = "txtSupName"
        Me.txtSupName.ReadOnly = True
        Me.txtSupName.Size = New System.Drawing.Size(300, 20)
        Me.txtSupName.TabIndex = 9
        '
        'btnSupplier
        '
        Me.btnSupplier.Enabled = False
        Me.btnSupplier.Location = New System.Drawing.Point(444, 59)
        Me.btnSupplier.Name = "btnSupplier"
        Me.btnSupplier.Size = New System.Drawing.Size(65, 22)
        Me.btnSupplier.TabIndex = 10
        Me.btnSupplier.Text = "Supplier"
        Me.btnSupplier.UseVisualStyleBackColor = True
        '
        'btnAddSupplier
        '
        Me.btnAddSupplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddSupplier.ForeColor = System.Drawing.Color.Red
        Me.btnAddSupplier.Location = New System.Drawing.Point(511, 59)
        Me.btnAddSupplier.Name = "btnAddSupplier"
        Me.btnAddSupplier.Size = New System.Drawing.Size(18, 22)
        Me.btnAddSupplier.TabIndex = 514
        Me.btnAddSupplier.Text = "+"
        Me.btnAddSupplier.UseVisualStyleBackColor = True
        Me.btnAddSupplier.Visible = False
        '
        'lblPiece
        '
        Me.lblPiece.AutoSize = True
        Me.lblPiece.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPiece.Location = New System.Drawing.Point(820, 62)
        Me.lblPiece.Name = "lblPiece"
        Me.lblPiece.Size = New System.Drawing.Size(40, 17)
        Me.lblPiece.TabIndex = 515
        Me.lblPiece.Text = "Piece"
        '
        'nupUnits
        '
        Me.nupUnits.Enabled = False
        Me.nupUnits.Location = New System.Drawing.Point(862, 60)
        Me.nupUnits.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nupUnits.Name = "nupUnits"
        Me.nupUnits.Size = New System.Drawing.Size(70, 20)
        Me.nupUnits.TabIndex = 11
        Me.nupUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWebsite
        '
        Me.lblWebsite.AutoSize = True
        Me.lblWebsite.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebsite.Location = New System.Drawing.Point(537, 62)
        Me.lblWebsite.Name = "lblWebsite"
        Me.lblWebsite.Size = New System.Drawing.Size(58, 17)
        Me.lblWebsite.TabIndex = 516
        Me.lblWebsite.Text = "Website"
        Me.lblWebsite.Visible = False
        '
        'lnkWebsiteLink
        '
        Me.lnkWebsiteLink.AutoSize = True
        Me.lnkWebsiteLink.Location = New System.Drawing.Point(598, 64)
        Me.lnkWebsiteLink.Name = "lnkWebsiteLink"
        Me.lnkWebsiteLink.Size = New System.Drawing.Size(0, 13)
        Me.lnkWebsiteLink.TabIndex = 517
        Me.lnkWebsiteLink.TabStop = True
        Me.lnkWebsiteLink.Visible = False
        '
        'txtWebsite
        '
        Me.txtWebsite.Location = New System.Drawing.Point(598, 60)
        Me.txtWebsite.Name = "txtWebsite"
        Me.txtWebsite.ReadOnly = True
        Me.txtWebsite.Size = New System.Drawing.Size(214, 20)
        Me.txtWebsite.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(0, 0)
        Me.Panel2.TabIndex = 518
        Me.Panel2.Visible = False
        '
        'lblAverageCost
        '
        Me.lblAverageCost.AutoSize = True
        Me.lblAverageCost.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAverageCost.Location = New System.Drawing.Point(3, 9)
        Me.lblAverageCost.Name = "lblAverageCost"
        Me.lblAverageCost.Size = New System.Drawing.Size(120, 17)
        Me.lblAverageCost.TabIndex = 519
        Me.lblAverageCost.Text = "Average Cost"
        '
        'txtAverageCost
        '
        Me.txtAverageCost.Location = New System.Drawing.Point(137, 8)
        Me.txtAverageCost.Name = "txtAverageCost"
        Me.txtAverageCost.ReadOnly = True
        Me.txtAverageCost.Size = New System.Drawing.Size(100, 20)
        Me.txtAverageCost.TabIndex = 20
        Me.txtAverageCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboAvgCostCurr
        '
        Me.cboAvgCostCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAvgCostCurr.Enabled = False
        Me.cboAvgCostCurr.FormattingEnabled = True
        Me.cboAvgCostCurr.Location = New System.Drawing.Point(240, 7)
        Me.cboAvgCostCurr.Name = "cboAvgCostCurr"
        Me.cboAvgCostCurr.Size = New System.Drawing.Size(60, 21)
        Me.cboAvgCostCurr.TabIndex = 21
        '
        'lblLastCost
        '
        Me.lblLastCost.AutoSize = True
        Me.lblLastCost.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastCost.Location = New System.Drawing.Point(3, 61)
        Me.lblLastCost.Name = "lblLastCost"
        Me.lblLastCost.Size = New System.Drawing.Size(120, 17)
        Me.lblLastCost.TabIndex = 520
        Me.lblLastCost.Text = "Last Cost"
        '
        'txtLastCost
        '
        Me.txtLastCost.Location = New System.Drawing.Point(137, 60)
        Me.txtLastCost.Name = "txtLastCost"
        Me.txtLastCost.ReadOnly = True
        Me.txtLastCost.Size = New System.Drawing.Size(100, 20)
        Me.txtLastCost.TabIndex = 22
        Me.txtLastCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboLastCostCurr
        '
        Me.cboLastCostCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLastCostCurr.Enabled = False
        Me.cboLastCostCurr.FormattingEnabled = True
        Me.cboLastCostCurr.Location = New System.Drawing.Point(240, 59)
        Me.cboLastCostCurr.Name = "cboLastCostCurr"
        Me.cboLastCostCurr.Size = New System.Drawing.Size(60, 21)
        Me.cboLastCostCurr.TabIndex = 23
        '
        'lblDiscount
        '
        Me.lblDiscount.AutoSize = True
        Me.lblDiscount.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscount.Location = New System.Drawing.Point(3, 87)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(120, 17)
        Me.lblDiscount.TabIndex = 521
        Me.lblDiscount.Text = "Discount %"
        '
        'txtDiscount
        '
        Me.txtDiscount.Location = New System.Drawing.Point(137, 86)
        Me.txtDiscount.Name = "txtDiscount"
        Me.txtDiscount.ReadOnly = True
        Me.txtDiscount.Size = New System.Drawing.Size(100, 20)
        Me.txtDiscount.TabIndex = 24
        Me.txtDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCDiscount
        '
        Me.lblCDiscount.AutoSize = True
        Me.lblCDiscount.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCDiscount.Location = New System.Drawing.Point(3, 113)
        Me.lblCDiscount.Name = "lblCDiscount"
        Me.lblCDiscount.Size = New System.Drawing.Size(120, 17)
        Me.lblCDiscount.TabIndex = 522
        Me.lblCDiscount.Text = "Client Discount %"
        '
        'txtCDiscount
        '
        Me.txtCDiscount.Location = New System.Drawing.Point(137, 112)
        Me.txtCDiscount.Name = "txtCDiscount"
        Me.txtCDiscount.ReadOnly = True
        Me.txtCDiscount.Size = New System.Drawing.Size(100, 20)
        Me.txtCDiscount.TabIndex = 25
        Me.txtCDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVAT
        '
        Me.lblVAT.AutoSize = True
        Me.lblVAT.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVAT.Location = New System.Drawing.Point(3, 165)
        Me.lblVAT.Name = "lblVAT"
        Me.lblVAT.Size = New System.Drawing.Size(120, 17)
        Me.lblVAT.TabIndex = 523
        Me.lblVAT.Text = "VAT %"
        '
        'txtVAT
        '
        Me.txtVAT.Location = New System.Drawing.Point(137, 164)
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.ReadOnly = True
        Me.txtVAT.Size = New System.Drawing.Size(100, 20)
        Me.txtVAT.TabIndex = 26
        Me.txtVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSale
        '
        Me.lblSale.AutoSize = True
        Me.lblSale.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSale.Location = New System.Drawing.Point(3, 191)
        Me.lblSale.Name = "lblSale"
        Me.lblSale.Size = New System.Drawing.Size(120, 17)
        Me.lblSale.TabIndex = 524
        Me.lblSale.Text = "Sale"
        '
        'txtSale
        '
        Me.txtSale.Location = New System.Drawing.Point(137, 190)
        Me.txtSale.Name = "txtSale"
        Me.txtSale.ReadOnly = True
        Me.txtSale.Size = New System.Drawing.Size(100, 20)
        Me.txtSale.TabIndex = 27
        Me.txtSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboSaleCurr
        '
        Me.cboSaleCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSaleCurr.Enabled = False
        Me.cboSaleCurr.FormattingEnabled = True
        Me.cboSaleCurr.Location = New System.Drawing.Point(240, 189)
        Me.cboSaleCurr.Name = "cboSaleCurr"
        Me.cboSaleCurr.Size = New System.Drawing.Size(60, 21)
        Me.cboSaleCurr.TabIndex = 28
        '
        'lblSaleTTC
        '
        Me.lblSaleTTC.AutoSize = True
        Me.lblSaleTTC.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaleTTC.Location = New System.Drawing.Point(3, 217)
        Me.lblSaleTTC.Name = "lblSaleTTC"
        Me.lblSaleTTC.Size = New System.Drawing.Size(120, 17)
        Me.lblSaleTTC.TabIndex = 525
        Me.lblSaleTTC.Text = "Sale TTC"
        '
        'txtSaleTTC
        '
        Me.txtSaleTTC.Location = New System.Drawing.Point(137, 216)
        Me.txtSaleTTC.Name = "txtSaleTTC"
        Me.txtSaleTTC.ReadOnly = True
        Me.txtSaleTTC.Size = New System.Drawing.Size(100, 20)
        Me.txtSaleTTC.TabIndex = 29
        Me.txtSaleTTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblWSale
        '
        Me.lblWSale.AutoSize = True
        Me.lblWSale.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWSale.Location = New System.Drawing.Point(3, 243)
        Me.lblWSale.Name = "lblWSale"
        Me.lblWSale.Size = New System.Drawing.Size(120, 17)
        Me.lblWSale.TabIndex = 526
        Me.lblWSale.Text = "Wholesale"
        '
        'txtWSale
        '
        Me.txtWSale.Location = New System.Drawing.Point(137, 242)
        Me.txtWSale.Name = "txtWSale"
        Me.txtWSale.ReadOnly = True
        Me.txtWSale.Size = New System.Drawing.Size(100, 20)
        Me.txtWSale.TabIndex = 30
        Me.txtWSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboWSaleCurr
        '
        Me.cboWSaleCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWSaleCurr.Enabled = False
        Me.cboWSaleCurr.FormattingEnabled = True
        Me.cboWSaleCurr.Location = New System.Drawing.Point(240, 241)
        Me.cboWSaleCurr.Name = "cboWSaleCurr"
        Me.cboWSaleCurr.Size = New System.Drawing.Size(60, 21)
        Me.cboWSaleCurr.TabIndex = 31
        '
        'lblProfitPer
        '
        Me.lblProfitPer.AutoSize = True
        Me.lblProfitPer.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitPer.Location = New System.Drawing.Point(137, 269)
        Me.lblProfitPer.Name = "lblProfitPer"
        Me.lblProfitPer.Size = New System.Drawing.Size(80, 17)
        Me.lblProfitPer.TabIndex = 527
        Me.lblProfitPer.Text = "Profit: 0 %"
        '
        'lblDosageForm
        '
        Me.lblDosageForm.AutoSize = True
        Me.lblDosageForm.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDosageForm.Location = New System.Drawing.Point(3, 8)
        Me.lblDosageForm.Name = "lblDosageForm"
        Me.lblDosageForm.Size = New System.Drawing.Size(80, 17)
        Me.lblDosageForm.TabIndex = 528
        Me.lblDosageForm.Text = "Dosage Form"
        '
        'cboDosageForm
        '
        Me.cboDosageForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDosageForm.Enabled = False
        Me.cboDosageForm.FormattingEnabled = True
        Me.cboDosageForm.Location = New System.Drawing.Point(88, 6)
        Me.cboDosageForm.Name = "cboDosageForm"
        Me.cboDosageForm.Size = New System.Drawing.Size(128, 21)
        Me.cboDosageForm.TabIndex = 0
        '
        'lblWeightVol
        '
        Me.lblWeightVol.AutoSize = True
        Me.lblWeightVol.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeightVol.Location = New System.Drawing.Point(240, 8)
        Me.lblWeightVol.Name = "lblWeightVol"
        Me.lblWeightVol.Size = New System.Drawing.Size(58, 17)
        Me.lblWeightVol.TabIndex = 529
        Me.lblWeightVol.Text = "Wt-Vol"
        '
        'cboWeightVol
        '
        Me.cboWeightVol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeightVol.Enabled = False
        Me.cboWeightVol.FormattingEnabled = True
        Me.cboWeightVol.Location = New System.Drawing.Point(300, 6)
        Me.cboWeightVol.Name = "cboWeightVol"
        Me.cboWeightVol.Size = New System.Drawing.Size(130, 21)
        Me.cboWeightVol.TabIndex = 1
        '
        'lblIntroDate
        '
        Me.lblIntroDate.AutoSize = True
        Me.lblIntroDate.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntroDate.Location = New System.Drawing.Point(722, 8)
        Me.lblIntroDate.Name = "lblIntroDate"
        Me.lblIntroDate.Size = New System.Drawing.Size(73, 17)
        Me.lblIntroDate.TabIndex = 530
        Me.lblIntroDate.Text = "Intro Date"
        '
        'txtIntroDate
        '
        Me.txtIntroDate.CustomFormat = "dd/MM/yyyy"
        Me.txtIntroDate.Enabled = False
        Me.txtIntroDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtIntroDate.Location = New System.Drawing.Point(798, 6)
        Me.txtIntroDate.Name = "txtIntroDate"
        Me.txtIntroDate.Size = New System.Drawing.Size(130, 20)
        Me.txtIntroDate.TabIndex = 4
        '
        'lblTherapeuticFamily
        '
        Me.lblTherapeuticFamily.AutoSize = True
        Me.lblTherapeuticFamily.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTherapeuticFamily.Location = New System.Drawing.Point(3, 4)
        Me.lblTherapeuticFamily.Name = "lblTherapeuticFamily"
        Me.lblTherapeuticFamily.Size = New System.Drawing.Size(128, 17)
        Me.lblTherapeuticFamily.TabIndex = 531
        Me.lblTherapeuticFamily.Text = "Therapeutic Family"
        '
        'grdFamily
        '
        Me.grdFamily.AllowUserToAddRows = False
        Me.grdFamily.AllowUserToDeleteRows = False
        Me.grdFamily.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdFamily.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdFamily.ColumnHeadersVisible = False
        Me.grdFamily.Location = New System.Drawing.Point(3, 24)
        Me.grdFamily.MultiSelect = False
        Me.grdFamily.Name = "grdFamily"
        Me.grdFamily.ReadOnly = True
        Me.grdFamily.RowHeadersVisible = False
        Me.grdFamily.RowTemplate.Height = 17
        Me.grdFamily.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdFamily.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdFamily.Size = New System.Drawing.Size(505, 137)
        Me.grdFamily.TabIndex = 108
        '
        'lblGenericName
        '
        Me.lblGenericName.AutoSize = True
        Me.lblGenericName.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenericName.Location = New System.Drawing.Point(3, 166)
        Me.lblGenericName.Name = "lblGenericName"
        Me.lblGenericName.Size = New System.Drawing.Size(99, 17)
        Me.lblGenericName.TabIndex = 532
        Me.lblGenericName.Text = "Generic Name"
        '
        'CkbNSSF
        '
        Me.CkbNSSF.AutoSize = True
        Me.CkbNSSF.Enabled = False
        Me.CkbNSSF.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkbNSSF.Location = New System.Drawing.Point(3, 2)
        Me.CkbNSSF.Name = "CkbNSSF"
        Me.CkbNSSF.Size = New System.Drawing.Size(60, 21)
        Me.CkbNSSF.TabIndex = 533
        Me.CkbNSSF.Text = "NSSF"
        Me.CkbNSSF.UseVisualStyleBackColor = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class

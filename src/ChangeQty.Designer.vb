Partial Class ChangeQty
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.PanelAdSearch = New System.Windows.Forms.Panel()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.btnSize = New System.Windows.Forms.Button()
        Me.txtSize = New System.Windows.Forms.TextBox()
        Me.txtSizeNo = New System.Windows.Forms.TextBox()
        Me.txtColor = New System.Windows.Forms.TextBox()
        Me.txtColorNo = New System.Windows.Forms.TextBox()
        Me.txtItemName = New System.Windows.Forms.TextBox()
        Me.btnItem = New System.Windows.Forms.Button()
        Me.txtItemNo = New System.Windows.Forms.TextBox()
        Me.txtBin = New System.Windows.Forms.TextBox()
        Me.txtBinNo = New System.Windows.Forms.TextBox()
        Me.btnBin = New System.Windows.Forms.Button()
        Me.txtZone = New System.Windows.Forms.TextBox()
        Me.txtZoneNo = New System.Windows.Forms.TextBox()
        Me.btnZone = New System.Windows.Forms.Button()
        Me.txtWarehouse = New System.Windows.Forms.TextBox()
        Me.txtFamily = New System.Windows.Forms.TextBox()
        Me.txtWarehouseNo = New System.Windows.Forms.TextBox()
        Me.txtFamilyNo = New System.Windows.Forms.TextBox()
        Me.btnWarehouse = New System.Windows.Forms.Button()
        Me.btnFamily = New System.Windows.Forms.Button()
        Me.txtGeneric = New System.Windows.Forms.TextBox()
        Me.txtWtVol = New System.Windows.Forms.TextBox()
        Me.txtForm = New System.Windows.Forms.TextBox()
        Me.txtGenericNo = New System.Windows.Forms.TextBox()
        Me.txtWtVolNo = New System.Windows.Forms.TextBox()
        Me.txtFormNo = New System.Windows.Forms.TextBox()
        Me.btnGeneric = New System.Windows.Forms.Button()
        Me.btnWtVol = New System.Windows.Forms.Button()
        Me.btnForm = New System.Windows.Forms.Button()
        Me.txtTyp = New System.Windows.Forms.TextBox()
        Me.txtBrand = New System.Windows.Forms.TextBox()
        Me.txtCount = New System.Windows.Forms.TextBox()
        Me.txtSup = New System.Windows.Forms.TextBox()
        Me.txtTypNo = New System.Windows.Forms.TextBox()
        Me.txtBrandNo = New System.Windows.Forms.TextBox()
        Me.txtCountNo = New System.Windows.Forms.TextBox()
        Me.txtSupNo = New System.Windows.Forms.TextBox()
        Me.btnTyp = New System.Windows.Forms.Button()
        Me.btnBrand = New System.Windows.Forms.Button()
        Me.btnCount = New System.Windows.Forms.Button()
        Me.btnSup = New System.Windows.Forms.Button()
        Me.GroupBoxDetails = New System.Windows.Forms.GroupBox()
        Me.cboCategory = New System.Windows.Forms.ComboBox()
        Me.ckBxCateg = New System.Windows.Forms.CheckBox()
        Me.ckBxDisc = New System.Windows.Forms.CheckBox()
        Me.cboAllowDisc = New System.Windows.Forms.ComboBox()
        Me.cboProductions = New System.Windows.Forms.ComboBox()
        Me.cboVat = New System.Windows.Forms.ComboBox()
        Me.ckBxVAT = New System.Windows.Forms.CheckBox()
        Me.txtPrice2 = New System.Windows.Forms.TextBox()
        Me.cboPrice2 = New System.Windows.Forms.ComboBox()
        Me.txtPrice1 = New System.Windows.Forms.TextBox()
        Me.cboQty1 = New System.Windows.Forms.ComboBox()
        Me.cboPrice1 = New System.Windows.Forms.ComboBox()
        Me.txtQty1 = New System.Windows.Forms.TextBox()
        Me.ckBxPrice = New System.Windows.Forms.CheckBox()
        Me.cboQty2 = New System.Windows.Forms.ComboBox()
        Me.txtQty2 = New System.Windows.Forms.TextBox()
        Me.ckBxQty = New System.Windows.Forms.CheckBox()
        Me.ckBxAllZones = New System.Windows.Forms.CheckBox()
        Me.ckBxAllWarehouses = New System.Windows.Forms.CheckBox()
        Me.ckBxColor = New System.Windows.Forms.CheckBox()
        Me.ckBxSize = New System.Windows.Forms.CheckBox()
        Me.ckBxItem = New System.Windows.Forms.CheckBox()
        Me.ckBxBin = New System.Windows.Forms.CheckBox()
        Me.ckBxZone = New System.Windows.Forms.CheckBox()
        Me.ckBxFamily = New System.Windows.Forms.CheckBox()
        Me.ckBxGeneric = New System.Windows.Forms.CheckBox()
        Me.ckBxWtVol = New System.Windows.Forms.CheckBox()
        Me.ckBxForm = New System.Windows.Forms.CheckBox()
        Me.ckBxTyp = New System.Windows.Forms.CheckBox()
        Me.ckBxBrand = New System.Windows.Forms.CheckBox()
        Me.ckBxCount = New System.Windows.Forms.CheckBox()
        Me.ckBxSup = New System.Windows.Forms.CheckBox()
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox()
        Me.cboWarehouse = New System.Windows.Forms.ComboBox()
        Me.dtpAddExpiryDate = New System.Windows.Forms.DateTimePicker()
        Me.btnAddItem = New System.Windows.Forms.Button()
        Me.btnDelItem = New System.Windows.Forms.Button()
        Me.btnTransfer = New System.Windows.Forms.Button()
        Me.grdListStock = New System.Windows.Forms.DataGridView()
        Me.btnViewDetails = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtTotItems = New System.Windows.Forms.TextBox()
        Me.txtTotQty = New System.Windows.Forms.TextBox()
        Me.PanelModify = New System.Windows.Forms.Panel()
        Me.GroupBoxMain = New System.Windows.Forms.GroupBox()
        Me.btnChangePrices = New System.Windows.Forms.Button()
        Me.btnAddOffer = New System.Windows.Forms.Button()
        Me.cboOffersToAdd = New System.Windows.Forms.ComboBox()
        Me.rbtnOffers = New System.Windows.Forms.RadioButton()
        Me.rbtnStockAdjustment = New System.Windows.Forms.RadioButton()
        Me.rbtnTransfer = New System.Windows.Forms.RadioButton()
        Me.GroupBoxOffers = New System.Windows.Forms.GroupBox()
        Me.rbtnOldPrices = New System.Windows.Forms.RadioButton()
        Me.rbtnNewPrices = New System.Windows.Forms.RadioButton()
        Me.btnViewOffersList = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAddToOffer = New System.Windows.Forms.Button()
        Me.nupDiscount = New System.Windows.Forms.NumericUpDown()
        Me.btnChangeDiscount = New System.Windows.Forms.Button()
        Me.btnChangeVAT = New System.Windows.Forms.Button()
        Me.nupVAT = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBtnEnding = New System.Windows.Forms.RadioButton()
        Me.RBtnIncluding = New System.Windows.Forms.RadioButton()
        Me.RBtnStarting = New System.Windows.Forms.RadioButton()
        Me.chbxSelectAll = New System.Windows.Forms.CheckBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.PanelAdSearch.SuspendLayout()
        Me.GroupBoxDetails.SuspendLayout()
        CType(Me.grdListStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.PanelModify.SuspendLayout()
        Me.GroupBoxMain.SuspendLayout()
        Me.GroupBoxOffers.SuspendLayout()
        CType(Me.nupDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupVAT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(942, 30)
        Me.Panel1.TabIndex = 20
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(374, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(190, 27)
        Me.lblTitle.TabIndex = 17
        Me.lblTitle.Text = "General Change"
        '
        'PanelAdSearch
        '
        Me.PanelAdSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAdSearch.Controls.Add(Me.btnColor)
        Me.PanelAdSearch.Controls.Add(Me.btnSize)
        Me.PanelAdSearch.Controls.Add(Me.txtSize)
        Me.PanelAdSearch.Controls.Add(Me.txtSizeNo)
        Me.PanelAdSearch.Controls.Add(Me.txtColor)
        Me.PanelAdSearch.Controls.Add(Me.txtColorNo)
        Me.PanelAdSearch.Controls.Add(Me.txtItemName)
        Me.PanelAdSearch.Controls.Add(Me.btnItem)
        Me.PanelAdSearch.Controls.Add(Me.txtItemNo)
        Me.PanelAdSearch.Controls.Add(Me.txtBin)
        Me.PanelAdSearch.Controls.Add(Me.txtBinNo)
        Me.PanelAdSearch.Controls.Add(Me.btnBin)
        Me.PanelAdSearch.Controls.Add(Me.txtZone)
        Me.PanelAdSearch.Controls.Add(Me.txtZoneNo)
        Me.PanelAdSearch.Controls.Add(Me.btnZone)
        Me.PanelAdSearch.Controls.Add(Me.txtWarehouse)
        Me.PanelAdSearch.Controls.Add(Me.txtFamily)
        Me.PanelAdSearch.Controls.Add(Me.txtWarehouseNo)
        Me.PanelAdSearch.Controls.Add(Me.txtFamilyNo)
        Me.PanelAdSearch.Controls.Add(Me.btnWarehouse)
        Me.PanelAdSearch.Controls.Add(Me.btnFamily)
        Me.PanelAdSearch.Controls.Add(Me.txtGeneric)
        Me.PanelAdSearch.Controls.Add(Me.txtWtVol)
        Me.PanelAdSearch.Controls.Add(Me.txtForm)
        Me.PanelAdSearch.Controls.Add(Me.txtGenericNo)
        Me.PanelAdSearch.Controls.Add(Me.txtWtVolNo)
        Me.PanelAdSearch.Controls.Add(Me.txtFormNo)
        Me.PanelAdSearch.Controls.Add(Me.btnGeneric)
        Me.PanelAdSearch.Controls.Add(Me.btnWtVol)
        Me.PanelAdSearch.Controls.Add(Me.btnForm)
        Me.PanelAdSearch.Controls.Add(Me.txtTyp)
        Me.PanelAdSearch.Controls.Add(Me.txtBrand)
        Me.PanelAdSearch.Controls.Add(Me.txtCount)
        Me.PanelAdSearch.Controls.Add(Me.txtSup)
        Me.PanelAdSearch.Controls.Add(Me.txtTypNo)
        Me.PanelAdSearch.Controls.Add(Me.txtBrandNo)
        Me.PanelAdSearch.Controls.Add(Me.txtCountNo)
        Me.PanelAdSearch.Controls.Add(Me.txtSupNo)
        Me.PanelAdSearch.Controls.Add(Me.btnTyp)
        Me.PanelAdSearch.Controls.Add(Me.btnBrand)
        Me.PanelAdSearch.Controls.Add(Me.btnCount)
        Me.PanelAdSearch.Controls.Add(Me.btnSup)
        Me.PanelAdSearch.Controls.Add(Me.GroupBoxDetails)
        Me.PanelAdSearch.Controls.Add(Me.ckBxColor)
        Me.PanelAdSearch.Controls.Add(Me.ckBxSize)
        Me.PanelAdSearch.Controls.Add(Me.ckBxItem)
        Me.PanelAdSearch.Controls.Add(Me.ckBxBin)
        Me.PanelAdSearch.Controls.Add(Me.ckBxZone)
        Me.PanelAdSearch.Controls.Add(Me.ckBxFamily)
        Me.PanelAdSearch.Controls.Add(Me.ckBxGeneric)
        Me.PanelAdSearch.Controls.Add(Me.ckBxWtVol)
        Me.PanelAdSearch.Controls.Add(Me.ckBxForm)
        Me.PanelAdSearch.Controls.Add(Me.ckBxTyp)
        Me.PanelAdSearch.Controls.Add(Me.ckBxBrand)
        Me.PanelAdSearch.Controls.Add(Me.ckBxCount)
        Me.PanelAdSearch.Controls.Add(Me.ckBxSup)
        Me.PanelAdSearch.Controls.Add(Me.ckBxWarehouse)
        Me.PanelAdSearch.Location = New System.Drawing.Point(625, 112)
        Me.PanelAdSearch.Name = "PanelAdSearch"
        Me.PanelAdSearch.Size = New System.Drawing.Size(318, 421)
        Me.PanelAdSearch.TabIndex = 321
        '
        'btnColor
        '
        Me.btnColor.Enabled = False
        Me.btnColor.Location = New System.Drawing.Point(231, 179)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(28, 23)
        Me.btnColor.TabIndex = 362
        Me.btnColor.Text = "O"
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'btnSize
        '
        Me.btnSize.Enabled = False
        Me.btnSize.Location = New System.Drawing.Point(100, 179)
        Me.btnSize.Name = "btnSize"
        Me.btnSize.Size = New System.Drawing.Size(28, 22)
        Me.btnSize.TabIndex = 358
        Me.btnSize.Text = "O"
        Me.btnSize.UseVisualStyleBackColor = True
        '
        'txtSize
        '
        Me.txtSize.BackColor = System.Drawing.SystemColors.Window
        Me.txtSize.Location = New System.Drawing.Point(131, 179)
        Me.txtSize.Name = "txtSize"
        Me.txtSize.ReadOnly = True
        Me.txtSize.Size = New System.Drawing.Size(50, 20)
        Me.txtSize.TabIndex = 359
        '
        'txtSizeNo
        '
        Me.txtSizeNo.Location = New System.Drawing.Point(161, 179)
        Me.txtSizeNo.Name = "txtSizeNo"
        Me.txtSizeNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSizeNo.TabIndex = 361
        '
        'txtColor
        '
        Me.txtColor.BackColor = System.Drawing.SystemColors.Window
        Me.txtColor.Location = New System.Drawing.Point(261, 179)
        Me.txtColor.Name = "txtColor"
        Me.txtColor.ReadOnly = True
        Me.txtColor.Size = New System.Drawing.Size(50, 20)
        Me.txtColor.TabIndex = 363
        '
        'txtColorNo
        '
        Me.txtColorNo.Location = New System.Drawing.Point(290, 179)
        Me.txtColorNo.Name = "txtColorNo"
        Me.txtColorNo.Size = New System.Drawing.Size(20, 20)
        Me.txtColorNo.TabIndex = 365
        '
        'txtItemName
        '
        Me.txtItemName.BackColor = System.Drawing.SystemColors.Window
        Me.txtItemName.Location = New System.Drawing.Point(131, 269)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ReadOnly = True
        Me.txtItemName.Size = New System.Drawing.Size(180, 20)
        Me.txtItemName.TabIndex = 351
        '
        'btnItem
        '
        Me.btnItem.Enabled = False
        Me.btnItem.Location = New System.Drawing.Point(100, 269)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(28, 22)
        Me.btnItem.TabIndex = 350
        Me.btnItem.Text = "O"
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'txtItemNo
        '
        Me.txtItemNo.Location = New System.Drawing.Point(285, 269)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(20, 20)
        Me.txtItemNo.TabIndex = 353
        '
        'txtBin
        '
        Me.txtBin.BackColor = System.Drawing.SystemColors.Window
        Me.txtBin.Location = New System.Drawing.Point(131, 225)
        Me.txtBin.Name = "txtBin"
        Me.txtBin.ReadOnly = True
        Me.txtBin.Size = New System.Drawing.Size(180, 20)
        Me.txtBin.TabIndex = 347
        '
        'txtBinNo
        '
        Me.txtBinNo.Location = New System.Drawing.Point(285, 225)
        Me.txtBinNo.Name = "txtBinNo"
        Me.txtBinNo.Size = New System.Drawing.Size(20, 20)
        Me.txtBinNo.TabIndex = 349
        '
        'btnBin
        '
        Me.btnBin.Enabled = False
        Me.btnBin.Location = New System.Drawing.Point(100, 225)
        Me.btnBin.Name = "btnBin"
        Me.btnBin.Size = New System.Drawing.Size(28, 22)
        Me.btnBin.TabIndex = 346
        Me.btnBin.Text = "O"
        Me.btnBin.UseVisualStyleBackColor = True
        '
        'txtZone
        '
        Me.txtZone.BackColor = System.Drawing.SystemColors.Window
        Me.txtZone.Location = New System.Drawing.Point(131, 203)
        Me.txtZone.Name = "txtZone"
        Me.txtZone.ReadOnly = True
        Me.txtZone.Size = New System.Drawing.Size(180, 20)
        Me.txtZone.TabIndex = 343
        '
        'txtZoneNo
        '
        Me.txtZoneNo.Location = New System.Drawing.Point(285, 203)
        Me.txtZoneNo.Name = "txtZoneNo"
        Me.txtZoneNo.Size = New System.Drawing.Size(20, 20)
        Me.txtZoneNo.TabIndex = 345
        '
        'btnZone
        '
        Me.btnZone.Enabled = False
        Me.btnZone.Location = New System.Drawing.Point(100, 202)
        Me.btnZone.Name = "btnZone"
        Me.btnZone.Size = New System.Drawing.Size(28, 22)
        Me.btnZone.TabIndex = 342
        Me.btnZone.Text = "O"
        Me.btnZone.UseVisualStyleBackColor = True
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.Window
        Me.txtWarehouse.Location = New System.Drawing.Point(131, 247)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(180, 20)
        Me.txtWarehouse.TabIndex = 330
        '
        'txtFamily
        '
        Me.txtFamily.BackColor = System.Drawing.SystemColors.Window
        Me.txtFamily.Location = New System.Drawing.Point(131, 157)
        Me.txtFamily.Name = "txtFamily"
        Me.txtFamily.ReadOnly = True
        Me.txtFamily.Size = New System.Drawing.Size(180, 20)
        Me.txtFamily.TabIndex = 327
        '
        'txtWarehouseNo
        '
        Me.txtWarehouseNo.Location = New System.Drawing.Point(285, 247)
        Me.txtWarehouseNo.Name = "txtWarehouseNo"
        Me.txtWarehouseNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWarehouseNo.TabIndex = 333
        '
        'txtFamilyNo
        '
        Me.txtFamilyNo.Location = New System.Drawing.Point(285, 157)
        Me.txtFamilyNo.Name = "txtFamilyNo"
        Me.txtFamilyNo.Size = New System.Drawing.Size(20, 20)
        Me.txtFamilyNo.TabIndex = 332
        '
        'btnWarehouse
        '
        Me.btnWarehouse.Enabled = False
        Me.btnWarehouse.Location = New System.Drawing.Point(100, 247)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(28, 22)
        Me.btnWarehouse.TabIndex = 329
        Me.btnWarehouse.Text = "O"
        Me.btnWarehouse.UseVisualStyleBackColor = True
        '
        'btnFamily
        '
        Me.btnFamily.Enabled = False
        Me.btnFamily.Location = New System.Drawing.Point(100, 157)
        Me.btnFamily.Name = "btnFamily"
        Me.btnFamily.Size = New System.Drawing.Size(28, 22)
        Me.btnFamily.TabIndex = 326
        Me.btnFamily.Text = "O"
        Me.btnFamily.UseVisualStyleBackColor = True
        '
        'txtGeneric
        '
        Me.txtGeneric.BackColor = System.Drawing.SystemColors.Window
        Me.txtGeneric.Location = New System.Drawing.Point(131, 135)
        Me.txtGeneric.Name = "txtGeneric"
        Me.txtGeneric.ReadOnly = True
        Me.txtGeneric.Size = New System.Drawing.Size(180, 20)
        Me.txtGeneric.TabIndex = 321
        '
        'txtWtVol
        '
        Me.txtWtVol.BackColor = System.Drawing.SystemColors.Window
        Me.txtWtVol.Location = New System.Drawing.Point(131, 113)
        Me.txtWtVol.Name = "txtWtVol"
        Me.txtWtVol.ReadOnly = True
        Me.txtWtVol.Size = New System.Drawing.Size(180, 20)
        Me.txtWtVol.TabIndex = 318
        '
        'txtForm
        '
        Me.txtForm.BackColor = System.Drawing.SystemColors.Window
        Me.txtForm.Location = New System.Drawing.Point(131, 91)
        Me.txtForm.Name = "txtForm"
        Me.txtForm.ReadOnly = True
        Me.txtForm.Size = New System.Drawing.Size(180, 20)
        Me.txtForm.TabIndex = 315
        '
        'txtGenericNo
        '
        Me.txtGenericNo.Location = New System.Drawing.Point(285, 135)
        Me.txtGenericNo.Name = "txtGenericNo"
        Me.txtGenericNo.Size = New System.Drawing.Size(20, 20)
        Me.txtGenericNo.TabIndex = 325
        '
        'txtWtVolNo
        '
        Me.txtWtVolNo.Location = New System.Drawing.Point(285, 113)
        Me.txtWtVolNo.Name = "txtWtVolNo"
        Me.txtWtVolNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWtVolNo.TabIndex = 324
        '
        'txtFormNo
        '
        Me.txtFormNo.Location = New System.Drawing.Point(285, 91)
        Me.txtFormNo.Name = "txtFormNo"
        Me.txtFormNo.Size = New System.Drawing.Size(20, 20)
        Me.txtFormNo.TabIndex = 323
        '
        'btnGeneric
        '
        Me.btnGeneric.Enabled = False
        Me.btnGeneric.Location = New System.Drawing.Point(100, 135)
        Me.btnGeneric.Name = "btnGeneric"
        Me.btnGeneric.Size = New System.Drawing.Size(28, 22)
        Me.btnGeneric.TabIndex = 320
        Me.btnGeneric.Text = "O"
        Me.btnGeneric.UseVisualStyleBackColor = True
        '
        'btnWtVol
        '
        Me.btnWtVol.Enabled = False
        Me.btnWtVol.Location = New System.Drawing.Point(100, 113)
        Me.btnWtVol.Name = "btnWtVol"
        Me.btnWtVol.Size = New System.Drawing.Size(28, 22)
        Me.btnWtVol.TabIndex = 317
        Me.btnWtVol.Text = "O"
        Me.btnWtVol.UseVisualStyleBackColor = True
        '
        'btnForm
        '
        Me.btnForm.Enabled = False
        Me.btnForm.Location = New System.Drawing.Point(100, 91)
        Me.btnForm.Name = "btnForm"
        Me.btnForm.Size = New System.Drawing.Size(28, 22)
        Me.btnForm.TabIndex = 314
        Me.btnForm.Text = "O"
        Me.btnForm.UseVisualStyleBackColor = True
        '
        'txtTyp
        '
        Me.txtTyp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTyp.Location = New System.Drawing.Point(131, 3)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.ReadOnly = True
        Me.txtTyp.Size = New System.Drawing.Size(180, 20)
        Me.txtTyp.TabIndex = 273
        '
        'txtBrand
        '
        Me.txtBrand.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrand.Location = New System.Drawing.Point(131, 69)
        Me.txtBrand.Name = "txtBrand"
        Me.txtBrand.ReadOnly = True
        Me.txtBrand.Size = New System.Drawing.Size(180, 20)
        Me.txtBrand.TabIndex = 270
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCount.Location = New System.Drawing.Point(131, 47)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(180, 20)
        Me.txtCount.TabIndex = 267
        '
        'txtSup
        '
        Me.txtSup.BackColor = System.Drawing.SystemColors.Window
        Me.txtSup.Location = New System.Drawing.Point(131, 25)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.txtSup.Size = New System.Drawing.Size(180, 20)
        Me.txtSup.TabIndex = 264
        '
        'txtTypNo
        '
        Me.txtTypNo.Location = New System.Drawing.Point(285, 3)
        Me.txtTypNo.Name = "txtTypNo"
        Me.txtTypNo.Size = New System.Drawing.Size(20, 20)
        Me.txtTypNo.TabIndex = 286
        '
        'txtBrandNo
        '
        Me.txtBrandNo.Location = New System.Drawing.Point(285, 69)
        Me.txtBrandNo.Name = "txtBrandNo"
        Me.txtBrandNo.Size = New System.Drawing.Size(20, 20)
        Me.txtBrandNo.TabIndex = 285
        '
        'txtCountNo
        '
        Me.txtCountNo.Location = New System.Drawing.Point(285, 47)
        Me.txtCountNo.Name = "txtCountNo"
        Me.txtCountNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCountNo.TabIndex = 284
        '
        'txtSupNo
        '
        Me.txtSupNo.Location = New System.Drawing.Point(285, 25)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSupNo.TabIndex = 283
        '
        'btnTyp
        '
        Me.btnTyp.Enabled = False
        Me.btnTyp.Location = New System.Drawing.Point(100, 2)
        Me.btnTyp.Name = "btnTyp"
        Me.btnTyp.Size = New System.Drawing.Size(28, 22)
        Me.btnTyp.TabIndex = 272
        Me.btnTyp.Text = "O"
        Me.btnTyp.UseVisualStyleBackColor = True
        '
        'btnBrand
        '
        Me.btnBrand.Enabled = False
        Me.btnBrand.Location = New System.Drawing.Point(100, 69)
        Me.btnBrand.Name = "btnBrand"
        Me.btnBrand.Size = New System.Drawing.Size(28, 22)
        Me.btnBrand.TabIndex = 269
        Me.btnBrand.Text = "O"
        Me.btnBrand.UseVisualStyleBackColor = True
        '
        'btnCount
        '
        Me.btnCount.Enabled = False
        Me.btnCount.Location = New System.Drawing.Point(100, 47)
        Me.btnCount.Name = "btnCount"
        Me.btnCount.Size = New System.Drawing.Size(28, 22)
        Me.btnCount.TabIndex = 266
        Me.btnCount.Text = "O"
        Me.btnCount.UseVisualStyleBackColor = True
        '
        'btnSup
        '
        Me.btnSup.Enabled = False
        Me.btnSup.Location = New System.Drawing.Point(100, 25)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(28, 22)
        Me.btnSup.TabIndex = 263
        Me.btnSup.Text = "O"
        Me.btnSup.UseVisualStyleBackColor = True
        '
        'GroupBoxDetails
        '
        Me.GroupBoxDetails.Controls.Add(Me.cboCategory)
        Me.GroupBoxDetails.Controls.Add(Me.ckBxCateg)
        Me.GroupBoxDetails.Controls.Add(Me.ckBxDisc)
        Me.GroupBoxDetails.Controls.Add(Me.cboAllowDisc)
        Me.GroupBoxDetails.Controls.Add(Me.cboProductions)
        Me.GroupBoxDetails.Controls.Add(Me.cboVat)
        Me.GroupBoxDetails.Controls.Add(Me.ckBxVAT)
        Me.GroupBoxDetails.Controls.Add(Me.txtPrice2)
        Me.GroupBoxDetails.Controls.Add(Me.cboPrice2)
        Me.GroupBoxDetails.Controls.Add(Me.txtPrice1)
        Me.GroupBoxDetails.Controls.Add(Me.cboQty1)
        Me.GroupBoxDetails.Controls.Add(Me.cboPrice1)
        Me.GroupBoxDetails.Controls.Add(Me.txtQty1)
        Me.GroupBoxDetails.Controls.Add(Me.ckBxPrice)
        Me.GroupBoxDetails.Controls.Add(Me.cboQty2)
        Me.GroupBoxDetails.Controls.Add(Me.txtQty2)
        Me.GroupBoxDetails.Controls.Add(Me.ckBxQty)
        Me.GroupBoxDetails.Controls.Add(Me.ckBxAllZones)
        Me.GroupBoxDetails.Controls.Add(Me.ckBxAllWarehouses)
        Me.GroupBoxDetails.Location = New System.Drawing.Point(1, 286)
        Me.GroupBoxDetails.Name = "GroupBoxDetails"
        Me.GroupBoxDetails.Size = New System.Drawing.Size(313, 133)
        Me.GroupBoxDetails.TabIndex = 354
        Me.GroupBoxDetails.TabStop = False
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.Enabled = False
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Items.AddRange(New Object() {"Allowed", "Not Allowed"})
        Me.cboCategory.Location = New System.Drawing.Point(212, 109)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(97, 21)
        Me.cboCategory.TabIndex = 456
        '
        'ckBxCateg
        '
        Me.ckBxCateg.AutoSize = True
        Me.ckBxCateg.Location = New System.Drawing.Point(159, 111)
        Me.ckBxCateg.Name = "ckBxCateg"
        Me.ckBxCateg.Size = New System.Drawing.Size(57, 17)
        Me.ckBxCateg.TabIndex = 455
        Me.ckBxCateg.Text = "Categ."
        Me.ckBxCateg.UseVisualStyleBackColor = True
        '
        'ckBxDisc
        '
        Me.ckBxDisc.AutoSize = True
        Me.ckBxDisc.Location = New System.Drawing.Point(4, 111)
        Me.ckBxDisc.Name = "ckBxDisc"
        Me.ckBxDisc.Size = New System.Drawing.Size(47, 17)
        Me.ckBxDisc.TabIndex = 5
        Me.ckBxDisc.Text = "Disc"
        Me.ckBxDisc.UseVisualStyleBackColor = True
        '
        'cboAllowDisc
        '
        Me.cboAllowDisc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllowDisc.Enabled = False
        Me.cboAllowDisc.FormattingEnabled = True
        Me.cboAllowDisc.Items.AddRange(New Object() {"Allowed", "Not Allowed", "Equal To Zero", "More Than Zero", "Less Than Zero"})
        Me.cboAllowDisc.Location = New System.Drawing.Point(66, 109)
        Me.cboAllowDisc.Name = "cboAllowDisc"
        Me.cboAllowDisc.Size = New System.Drawing.Size(88, 21)
        Me.cboAllowDisc.TabIndex = 454
        '
        'cboProductions
        '
        Me.cboProductions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProductions.FormattingEnabled = True
        Me.cboProductions.Items.AddRange(New Object() {"All Items", "Packages", "Items"})
        Me.cboProductions.Location = New System.Drawing.Point(189, 82)
        Me.cboProductions.Name = "cboProductions"
        Me.cboProductions.Size = New System.Drawing.Size(120, 21)
        Me.cboProductions.TabIndex = 449
        Me.cboProductions.Visible = False
        '
        'cboVat
        '
        Me.cboVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVat.Enabled = False
        Me.cboVat.FormattingEnabled = True
        Me.cboVat.Items.AddRange(New Object() {"Taxable/None-taxable", "Taxable", "None-taxable"})
        Me.cboVat.Location = New System.Drawing.Point(66, 82)
        Me.cboVat.Name = "cboVat"
        Me.cboVat.Size = New System.Drawing.Size(120, 21)
        Me.cboVat.TabIndex = 346
        '
        'ckBxVAT
        '
        Me.ckBxVAT.AutoSize = True
        Me.ckBxVAT.Location = New System.Drawing.Point(4, 85)
        Me.ckBxVAT.Name = "ckBxVAT"
        Me.ckBxVAT.Size = New System.Drawing.Size(47, 17)
        Me.ckBxVAT.TabIndex = 4
        Me.ckBxVAT.Text = "VAT"
        Me.ckBxVAT.UseVisualStyleBackColor = True
        '
        'txtPrice2
        '
        Me.txtPrice2.Enabled = False
        Me.txtPrice2.Location = New System.Drawing.Point(244, 57)
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.Size = New System.Drawing.Size(65, 20)
        Me.txtPrice2.TabIndex = 343
        Me.txtPrice2.Text = "0"
        Me.txtPrice2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboPrice2
        '
        Me.cboPrice2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrice2.Enabled = False
        Me.cboPrice2.FormattingEnabled = True
        Me.cboPrice2.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboPrice2.Location = New System.Drawing.Point(189, 57)
        Me.cboPrice2.Name = "cboPrice2"
        Me.cboPrice2.Size = New System.Drawing.Size(50, 21)
        Me.cboPrice2.TabIndex = 342
        '
        'txtPrice1
        '
        Me.txtPrice1.Enabled = False
        Me.txtPrice1.Location = New System.Drawing.Point(121, 58)
        Me.txtPrice1.Name = "txtPrice1"
        Me.txtPrice1.Size = New System.Drawing.Size(65, 20)
        Me.txtPrice1.TabIndex = 341
        Me.txtPrice1.Text = "0"
        Me.txtPrice1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboQty1
        '
        Me.cboQty1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQty1.Enabled = False
        Me.cboQty1.FormattingEnabled = True
        Me.cboQty1.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboQty1.Location = New System.Drawing.Point(66, 34)
        Me.cboQty1.Name = "cboQty1"
        Me.cboQty1.Size = New System.Drawing.Size(50, 21)
        Me.cboQty1.TabIndex = 335
        '
        'cboPrice1
        '
        Me.cboPrice1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrice1.Enabled = False
        Me.cboPrice1.FormattingEnabled = True
        Me.cboPrice1.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboPrice1.Location = New System.Drawing.Point(66, 58)
        Me.cboPrice1.Name = "cboPrice1"
        Me.cboPrice1.Size = New System.Drawing.Size(50, 21)
        Me.cboPrice1.TabIndex = 340
        '
        'txtQty1
        '
        Me.txtQty1.Enabled = False
        Me.txtQty1.Location = New System.Drawing.Point(121, 34)
        Me.txtQty1.Name = "txtQty1"
        Me.txtQty1.Size = New System.Drawing.Size(65, 20)
        Me.txtQty1.TabIndex = 336
        Me.txtQty1.Text = "0"
        Me.txtQty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckBxPrice
        '
        Me.ckBxPrice.AutoSize = True
        Me.ckBxPrice.Location = New System.Drawing.Point(3, 61)
        Me.ckBxPrice.Name = "ckBxPrice"
        Me.ckBxPrice.Size = New System.Drawing.Size(50, 17)
        Me.ckBxPrice.TabIndex = 3
        Me.ckBxPrice.Text = "Price"
        Me.ckBxPrice.UseVisualStyleBackColor = True
        '
        'cboQty2
        '
        Me.cboQty2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQty2.Enabled = False
        Me.cboQty2.FormattingEnabled = True
        Me.cboQty2.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboQty2.Location = New System.Drawing.Point(189, 34)
        Me.cboQty2.Name = "cboQty2"
        Me.cboQty2.Size = New System.Drawing.Size(50, 21)
        Me.cboQty2.TabIndex = 337
        '
        'txtQty2
        '
        Me.txtQty2.Enabled = False
        Me.txtQty2.Location = New System.Drawing.Point(244, 34)
        Me.txtQty2.Name = "txtQty2"
        Me.txtQty2.Size = New System.Drawing.Size(65, 20)
        Me.txtQty2.TabIndex = 338
        Me.txtQty2.Text = "0"
        Me.txtQty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckBxQty
        '
        Me.ckBxQty.AutoSize = True
        Me.ckBxQty.Location = New System.Drawing.Point(3, 37)
        Me.ckBxQty.Name = "ckBxQty"
        Me.ckBxQty.Size = New System.Drawing.Size(42, 17)
        Me.ckBxQty.TabIndex = 2
        Me.ckBxQty.Text = "Qty"
        Me.ckBxQty.UseVisualStyleBackColor = True
        '
        'ckBxAllZones
        '
        Me.ckBxAllZones.AutoSize = True
        Me.ckBxAllZones.Location = New System.Drawing.Point(88, 11)
        Me.ckBxAllZones.Name = "ckBxAllZones"
        Me.ckBxAllZones.Size = New System.Drawing.Size(72, 17)
        Me.ckBxAllZones.TabIndex = 1
        Me.ckBxAllZones.Text = "Locations"
        Me.ckBxAllZones.UseVisualStyleBackColor = True
        '
        'ckBxAllWarehouses
        '
        Me.ckBxAllWarehouses.AutoSize = True
        Me.ckBxAllWarehouses.Location = New System.Drawing.Point(3, 11)
        Me.ckBxAllWarehouses.Name = "ckBxAllWarehouses"
        Me.ckBxAllWarehouses.Size = New System.Drawing.Size(86, 17)
        Me.ckBxAllWarehouses.TabIndex = 0
        Me.ckBxAllWarehouses.Text = "Warehouses"
        Me.ckBxAllWarehouses.UseVisualStyleBackColor = True
        '
        'ckBxColor
        '
        Me.ckBxColor.AutoSize = True
        Me.ckBxColor.Location = New System.Drawing.Point(186, 181)
        Me.ckBxColor.Name = "ckBxColor"
        Me.ckBxColor.Size = New System.Drawing.Size(50, 17)
        Me.ckBxColor.TabIndex = 364
        Me.ckBxColor.Text = "Color"
        Me.ckBxColor.UseVisualStyleBackColor = True
        '
        'ckBxSize
        '
        Me.ckBxSize.AutoSize = True
        Me.ckBxSize.Location = New System.Drawing.Point(3, 181)
        Me.ckBxSize.Name = "ckBxSize"
        Me.ckBxSize.Size = New System.Drawing.Size(46, 17)
        Me.ckBxSize.TabIndex = 360
        Me.ckBxSize.Text = "Size"
        Me.ckBxSize.UseVisualStyleBackColor = True
        '
        'ckBxItem
        '
        Me.ckBxItem.AutoSize = True
        Me.ckBxItem.Location = New System.Drawing.Point(3, 271)
        Me.ckBxItem.Name = "ckBxItem"
        Me.ckBxItem.Size = New System.Drawing.Size(46, 17)
        Me.ckBxItem.TabIndex = 11
        Me.ckBxItem.Text = "Item"
        Me.ckBxItem.UseVisualStyleBackColor = True
        '
        'ckBxBin
        '
        Me.ckBxBin.AutoSize = True
        Me.ckBxBin.Location = New System.Drawing.Point(3, 227)
        Me.ckBxBin.Name = "ckBxBin"
        Me.ckBxBin.Size = New System.Drawing.Size(41, 17)
        Me.ckBxBin.TabIndex = 9
        Me.ckBxBin.Text = "Bin"
        Me.ckBxBin.UseVisualStyleBackColor = True
        '
        'ckBxZone
        '
        Me.ckBxZone.AutoSize = True
        Me.ckBxZone.Location = New System.Drawing.Point(3, 205)
        Me.ckBxZone.Name = "ckBxZone"
        Me.ckBxZone.Size = New System.Drawing.Size(51, 17)
        Me.ckBxZone.TabIndex = 8
        Me.ckBxZone.Text = "Zone"
        Me.ckBxZone.UseVisualStyleBackColor = True
        '
        'ckBxFamily
        '
        Me.ckBxFamily.AutoSize = True
        Me.ckBxFamily.Location = New System.Drawing.Point(3, 159)
        Me.ckBxFamily.Name = "ckBxFamily"
        Me.ckBxFamily.Size = New System.Drawing.Size(65, 17)
        Me.ckBxFamily.TabIndex = 7
        Me.ckBxFamily.Text = "T.Family"
        Me.ckBxFamily.UseVisualStyleBackColor = True
        '
        'ckBxGeneric
        '
        Me.ckBxGeneric.AutoSize = True
        Me.ckBxGeneric.Location = New System.Drawing.Point(3, 137)
        Me.ckBxGeneric.Name = "ckBxGeneric"
        Me.ckBxGeneric.Size = New System.Drawing.Size(63, 17)
        Me.ckBxGeneric.TabIndex = 6
        Me.ckBxGeneric.Text = "Generic"
        Me.ckBxGeneric.UseVisualStyleBackColor = True
        '
        'ckBxWtVol
        '
        Me.ckBxWtVol.AutoSize = True
        Me.ckBxWtVol.Location = New System.Drawing.Point(3, 115)
        Me.ckBxWtVol.Name = "ckBxWtVol"
        Me.ckBxWtVol.Size = New System.Drawing.Size(70, 17)
        Me.ckBxWtVol.TabIndex = 5
        Me.ckBxWtVol.Text = "Wht. Vol."
        Me.ckBxWtVol.UseVisualStyleBackColor = True
        '
        'ckBxForm
        '
        Me.ckBxForm.AutoSize = True
        Me.ckBxForm.Location = New System.Drawing.Point(3, 93)
        Me.ckBxForm.Name = "ckBxForm"
        Me.ckBxForm.Size = New System.Drawing.Size(49, 17)
        Me.ckBxForm.TabIndex = 4
        Me.ckBxForm.Text = "Form"
        Me.ckBxForm.UseVisualStyleBackColor = True
        '
        'ckBxTyp
        '
        Me.ckBxTyp.AutoSize = True
        Me.ckBxTyp.Location = New System.Drawing.Point(3, 5)
        Me.ckBxTyp.Name = "ckBxTyp"
        Me.ckBxTyp.Size = New System.Drawing.Size(50, 17)
        Me.ckBxTyp.TabIndex = 0
        Me.ckBxTyp.Text = "Type"
        Me.ckBxTyp.UseVisualStyleBackColor = True
        '
        'ckBxBrand
        '
        Me.ckBxBrand.AutoSize = True
        Me.ckBxBrand.Location = New System.Drawing.Point(3, 71)
        Me.ckBxBrand.Name = "ckBxBrand"
        Me.ckBxBrand.Size = New System.Drawing.Size(54, 17)
        Me.ckBxBrand.TabIndex = 3
        Me.ckBxBrand.Text = "Brand"
        Me.ckBxBrand.UseVisualStyleBackColor = True
        '
        'ckBxCount
        '
        Me.ckBxCount.AutoSize = True
        Me.ckBxCount.Location = New System.Drawing.Point(3, 49)
        Me.ckBxCount.Name = "ckBxCount"
        Me.ckBxCount.Size = New System.Drawing.Size(62, 17)
        Me.ckBxCount.TabIndex = 2
        Me.ckBxCount.Text = "Country"
        Me.ckBxCount.UseVisualStyleBackColor = True
        '
        'ckBxSup
        '
        Me.ckBxSup.AutoSize = True
        Me.ckBxSup.Location = New System.Drawing.Point(3, 27)
        Me.ckBxSup.Name = "ckBxSup"
        Me.ckBxSup.Size = New System.Drawing.Size(64, 17)
        Me.ckBxSup.TabIndex = 1
        Me.ckBxSup.Text = "Supplier"
        Me.ckBxSup.UseVisualStyleBackColor = True
        '
        'ckBxWarehouse
        '
        Me.ckBxWarehouse.AutoSize = True
        Me.ckBxWarehouse.Location = New System.Drawing.Point(3, 249)
        Me.ckBxWarehouse.Name = "ckBxWarehouse"
        Me.ckBxWarehouse.Size = New System.Drawing.Size(100, 17)
        Me.ckBxWarehouse.TabIndex = 10
        Me.ckBxWarehouse.Text = "Warehouse Qty"
        Me.ckBxWarehouse.UseVisualStyleBackColor = True
        '
        'cboWarehouse
        '
        Me.cboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarehouse.FormattingEnabled = True
        Me.cboWarehouse.Location = New System.Drawing.Point(122, 2)
        Me.cboWarehouse.Name = "cboWarehouse"
        Me.cboWarehouse.Size = New System.Drawing.Size(141, 21)
        Me.cboWarehouse.TabIndex = 479
        '
        'dtpAddExpiryDate
        '
        Me.dtpAddExpiryDate.Checked = False
        Me.dtpAddExpiryDate.CustomFormat = "MM/yyyy"
        Me.dtpAddExpiryDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpAddExpiryDate.Location = New System.Drawing.Point(39, 3)
        Me.dtpAddExpiryDate.Name = "dtpAddExpiryDate"
        Me.dtpAddExpiryDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.dtpAddExpiryDate.ShowCheckBox = True
        Me.dtpAddExpiryDate.Size = New System.Drawing.Size(80, 20)
        Me.dtpAddExpiryDate.TabIndex = 478
        '
        'btnAddItem
        '
        Me.btnAddItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.btnAddItem.Location = New System.Drawing.Point(1, 1)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Size = New System.Drawing.Size(37, 24)
        Me.btnAddItem.TabIndex = 364
        Me.btnAddItem.Text = "Add"
        Me.btnAddItem.UseVisualStyleBackColor = True
        '
        'btnDelItem
        '
        Me.btnDelItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelItem.ForeColor = System.Drawing.Color.Red
        Me.btnDelItem.Location = New System.Drawing.Point(264, 1)
        Me.btnDelItem.Name = "btnDelItem"
        Me.btnDelItem.Size = New System.Drawing.Size(51, 24)
        Me.btnDelItem.TabIndex = 365
        Me.btnDelItem.Text = "Delete"
        Me.btnDelItem.UseVisualStyleBackColor = True
        '
        'btnTransfer
        '
        Me.btnTransfer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnTransfer.Image = My.Resources.Resources.Ex
        Me.btnTransfer.Location = New System.Drawing.Point(686, 568)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnTransfer.Size = New System.Drawing.Size(57, 57)
        Me.btnTransfer.TabIndex = 476
        Me.btnTransfer.Text = "Transfer"
        Me.btnTransfer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTransfer.UseVisualStyleBackColor = True
        Me.btnTransfer.Visible = False
        '
        'grdListStock
        '
        Me.grdListStock.AllowUserToAddRows = False
        Me.grdListStock.AllowUserToDeleteRows = False
        Me.grdListStock.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdListStock.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdListStock.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdListStock.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdListStock.Location = New System.Drawing.Point(1, 57)
        Me.grdListStock.MultiSelect = False
        Me.grdListStock.Name = "grdListStock"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdListStock.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdListStock.RowHeadersVisible = False
        Me.grdListStock.Size = New System.Drawing.Size(620, 505)
        Me.grdListStock.TabIndex = 322
        '
        'btnViewDetails
        '
        Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
        Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDetails.Location = New System.Drawing.Point(627, 568)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
        Me.btnViewDetails.TabIndex = 0
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(883, 568)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.BackgroundImage = My.Resources.Resources._MOD
        Me.btnModify.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnModify.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModify.Location = New System.Drawing.Point(746, 568)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 325
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        Me.btnModify.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.txtTotItems)
        Me.Panel3.Controls.Add(Me.txtTotQty)
        Me.Panel3.Location = New System.Drawing.Point(1, 565)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(620, 64)
        Me.Panel3.TabIndex = 332
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(3, 3)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(255, 19)
        Me.txtTotItems.TabIndex = 322
        Me.txtTotItems.TabStop = False
        '
        'txtTotQty
        '
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQty.Location = New System.Drawing.Point(365, 3)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(248, 19)
        Me.txtTotQty.TabIndex = 320
        Me.txtTotQty.TabStop = False
        '
        'PanelModify
        '
        Me.PanelModify.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelModify.Controls.Add(Me.cboWarehouse)
        Me.PanelModify.Controls.Add(Me.btnAddItem)
        Me.PanelModify.Controls.Add(Me.dtpAddExpiryDate)
        Me.PanelModify.Controls.Add(Me.btnDelItem)
        Me.PanelModify.Enabled = False
        Me.PanelModify.Location = New System.Drawing.Point(625, 535)
        Me.PanelModify.Name = "PanelModify"
        Me.PanelModify.Size = New System.Drawing.Size(318, 28)
        Me.PanelModify.TabIndex = 477
        '
        'GroupBoxMain
        '
        Me.GroupBoxMain.Controls.Add(Me.btnChangePrices)
        Me.GroupBoxMain.Controls.Add(Me.btnAddOffer)
        Me.GroupBoxMain.Controls.Add(Me.cboOffersToAdd)
        Me.GroupBoxMain.Controls.Add(Me.rbtnOffers)
        Me.GroupBoxMain.Controls.Add(Me.rbtnStockAdjustment)
        Me.GroupBoxMain.Controls.Add(Me.rbtnTransfer)
        Me.GroupBoxMain.Controls.Add(Me.GroupBoxOffers)
        Me.GroupBoxMain.Location = New System.Drawing.Point(624, 26)
        Me.GroupBoxMain.Name = "GroupBoxMain"
        Me.GroupBoxMain.Size = New System.Drawing.Size(318, 86)
        Me.GroupBoxMain.TabIndex = 478
        Me.GroupBoxMain.TabStop = False
        '
        'btnChangePrices
        '
        Me.btnChangePrices.ForeColor = System.Drawing.Color.Red
        Me.btnChangePrices.Location = New System.Drawing.Point(231, 57)
        Me.btnChangePrices.Name = "btnChangePrices"
        Me.btnChangePrices.Size = New System.Drawing.Size(84, 23)
        Me.btnChangePrices.TabIndex = 482
        Me.btnChangePrices.Text = "Apply Prices"
        Me.btnChangePrices.UseVisualStyleBackColor = True
        Me.btnChangePrices.Visible = False
        '
        'btnAddOffer
        '
        Me.btnAddOffer.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddOffer.ForeColor = System.Drawing.Color.Blue
        Me.btnAddOffer.Location = New System.Drawing.Point(286, 31)
        Me.btnAddOffer.Name = "btnAddOffer"
        Me.btnAddOffer.Size = New System.Drawing.Size(29, 23)
        Me.btnAddOffer.TabIndex = 480
        Me.btnAddOffer.Text = "+"
        Me.btnAddOffer.UseVisualStyleBackColor = True
        Me.btnAddOffer.Visible = False
        '
        'cboOffersToAdd
        '
        Me.cboOffersToAdd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOffersToAdd.Enabled = False
        Me.cboOffersToAdd.FormattingEnabled = True
        Me.cboOffersToAdd.Items.AddRange(New Object() {"Allowed", "Not Allowed", "Equal To Zero", "More Than Zero", "Less Than Zero"})
        Me.cboOffersToAdd.Location = New System.Drawing.Point(65, 32)
        Me.cboOffersToAdd.Name = "cboOffersToAdd"
        Me.cboOffersToAdd.Size = New System.Drawing.Size(219, 21)
        Me.cboOffersToAdd.TabIndex = 459
        Me.cboOffersToAdd.Visible = False
        '
        'rbtnOffers
        '
        Me.rbtnOffers.AutoSize = True
        Me.rbtnOffers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnOffers.Location = New System.Drawing.Point(6, 33)
        Me.rbtnOffers.Name = "rbtnOffers"
        Me.rbtnOffers.Size = New System.Drawing.Size(59, 17)
        Me.rbtnOffers.TabIndex = 2
        Me.rbtnOffers.Text = "Offers"
        Me.rbtnOffers.UseVisualStyleBackColor = True
        '
        'rbtnStockAdjustment
        '
        Me.rbtnStockAdjustment.AutoSize = True
        Me.rbtnStockAdjustment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnStockAdjustment.Location = New System.Drawing.Point(173, 9)
        Me.rbtnStockAdjustment.Name = "rbtnStockAdjustment"
        Me.rbtnStockAdjustment.Size = New System.Drawing.Size(138, 17)
        Me.rbtnStockAdjustment.TabIndex = 1
        Me.rbtnStockAdjustment.Text = "Quantity Adjustment"
        Me.rbtnStockAdjustment.UseVisualStyleBackColor = True
        '
        'rbtnTransfer
        '
        Me.rbtnTransfer.AutoSize = True
        Me.rbtnTransfer.Checked = True
        Me.rbtnTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnTransfer.Location = New System.Drawing.Point(6, 8)
        Me.rbtnTransfer.Name = "rbtnTransfer"
        Me.rbtnTransfer.Size = New System.Drawing.Size(69, 17)
        Me.rbtnTransfer.TabIndex = 0
        Me.rbtnTransfer.TabStop = True
        Me.rbtnTransfer.Text = "General"
        Me.rbtnTransfer.UseVisualStyleBackColor = True
        '
        'GroupBoxOffers
        '
        Me.GroupBoxOffers.Controls.Add(Me.rbtnOldPrices)
        Me.GroupBoxOffers.Controls.Add(Me.rbtnNewPrices)
        Me.GroupBoxOffers.Controls.Add(Me.btnViewOffersList)
        Me.GroupBoxOffers.Location = New System.Drawing.Point(4, 49)
        Me.GroupBoxOffers.Name = "GroupBoxOffers"
        Me.GroupBoxOffers.Size = New System.Drawing.Size(224, 34)
        Me.GroupBoxOffers.TabIndex = 481
        Me.GroupBoxOffers.TabStop = False
        Me.GroupBoxOffers.Visible = False
        '
        'rbtnOldPrices
        '
        Me.rbtnOldPrices.AutoSize = True
        Me.rbtnOldPrices.Location = New System.Drawing.Point(89, 10)
        Me.rbtnOldPrices.Name = "rbtnOldPrices"
        Me.rbtnOldPrices.Size = New System.Drawing.Size(73, 17)
        Me.rbtnOldPrices.TabIndex = 1
        Me.rbtnOldPrices.Text = "Old Prices"
        Me.rbtnOldPrices.UseVisualStyleBackColor = True
        '
        'rbtnNewPrices
        '
        Me.rbtnNewPrices.AutoSize = True
        Me.rbtnNewPrices.Checked = True
        Me.rbtnNewPrices.Location = New System.Drawing.Point(5, 10)
        Me.rbtnNewPrices.Name = "rbtnNewPrices"
        Me.rbtnNewPrices.Size = New System.Drawing.Size(79, 17)
        Me.rbtnNewPrices.TabIndex = 0
        Me.rbtnNewPrices.TabStop = True
        Me.rbtnNewPrices.Text = "New Prices"
        Me.rbtnNewPrices.UseVisualStyleBackColor = True
        '
        'btnViewOffersList
        '
        Me.btnViewOffersList.Location = New System.Drawing.Point(163, 8)
        Me.btnViewOffersList.Name = "btnViewOffersList"
        Me.btnViewOffersList.Size = New System.Drawing.Size(57, 23)
        Me.btnViewOffersList.TabIndex = 460
        Me.btnViewOffersList.Text = "View List"
        Me.btnViewOffersList.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(76, 34)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(176, 20)
        Me.txtSearch.TabIndex = 479
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(37, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 480
        Me.Label1.Text = "Search"
        '
        'btnAddToOffer
        '
        Me.btnAddToOffer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddToOffer.Image = My.Resources.Resources.Disc
        Me.btnAddToOffer.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddToOffer.Location = New System.Drawing.Point(746, 568)
        Me.btnAddToOffer.Name = "btnAddToOffer"
        Me.btnAddToOffer.Size = New System.Drawing.Size(57, 57)
        Me.btnAddToOffer.TabIndex = 481
        Me.btnAddToOffer.Text = "Add"
        Me.btnAddToOffer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddToOffer.UseVisualStyleBackColor = True
        Me.btnAddToOffer.Visible = False
        '
        'nupDiscount
        '
        Me.nupDiscount.DecimalPlaces = 2
        Me.nupDiscount.Location = New System.Drawing.Point(461, 34)
        Me.nupDiscount.Name = "nupDiscount"
        Me.nupDiscount.Size = New System.Drawing.Size(55, 20)
        Me.nupDiscount.TabIndex = 482
        Me.nupDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupDiscount.Visible = False
        '
        'btnChangeDiscount
        '
        Me.btnChangeDiscount.Location = New System.Drawing.Point(415, 33)
        Me.btnChangeDiscount.Name = "btnChangeDiscount"
        Me.btnChangeDiscount.Size = New System.Drawing.Size(45, 22)
        Me.btnChangeDiscount.TabIndex = 483
        Me.btnChangeDiscount.Text = "Disc%"
        Me.btnChangeDiscount.UseVisualStyleBackColor = True
        Me.btnChangeDiscount.Visible = False
        '
        'btnChangeVAT
        '
        Me.btnChangeVAT.Location = New System.Drawing.Point(517, 33)
        Me.btnChangeVAT.Name = "btnChangeVAT"
        Me.btnChangeVAT.Size = New System.Drawing.Size(45, 22)
        Me.btnChangeVAT.TabIndex = 485
        Me.btnChangeVAT.Text = "VAT%"
        Me.btnChangeVAT.UseVisualStyleBackColor = True
        Me.btnChangeVAT.Visible = False
        '
        'nupVAT
        '
        Me.nupVAT.DecimalPlaces = 2
        Me.nupVAT.Location = New System.Drawing.Point(563, 34)
        Me.nupVAT.Name = "nupVAT"
        Me.nupVAT.Size = New System.Drawing.Size(55, 20)
        Me.nupVAT.TabIndex = 484
        Me.nupVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupVAT.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBtnEnding)
        Me.GroupBox1.Controls.Add(Me.RBtnIncluding)
        Me.GroupBox1.Controls.Add(Me.RBtnStarting)
        Me.GroupBox1.Location = New System.Drawing.Point(253, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(154, 30)
        Me.GroupBox1.TabIndex = 486
        Me.GroupBox1.TabStop = False
        '
        'RBtnEnding
        '
        Me.RBtnEnding.AutoSize = True
        Me.RBtnEnding.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnEnding.Location = New System.Drawing.Point(107, 10)
        Me.RBtnEnding.Name = "RBtnEnding"
        Me.RBtnEnding.Size = New System.Drawing.Size(44, 17)
        Me.RBtnEnding.TabIndex = 5
        Me.RBtnEnding.TabStop = True
        Me.RBtnEnding.Text = "End"
        Me.RBtnEnding.UseVisualStyleBackColor = True
        '
        'RBtnIncluding
        '
        Me.RBtnIncluding.AutoSize = True
        Me.RBtnIncluding.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnIncluding.Location = New System.Drawing.Point(50, 10)
        Me.RBtnIncluding.Name = "RBtnIncluding"
        Me.RBtnIncluding.Size = New System.Drawing.Size(59, 17)
        Me.RBtnIncluding.TabIndex = 4
        Me.RBtnIncluding.TabStop = True
        Me.RBtnIncluding.Text = "Include"
        Me.RBtnIncluding.UseVisualStyleBackColor = True
        '
        'RBtnStarting
        '
        Me.RBtnStarting.AutoSize = True
        Me.RBtnStarting.Checked = True
        Me.RBtnStarting.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnStarting.Location = New System.Drawing.Point(4, 10)
        Me.RBtnStarting.Name = "RBtnStarting"
        Me.RBtnStarting.Size = New System.Drawing.Size(47, 17)
        Me.RBtnStarting.TabIndex = 3
        Me.RBtnStarting.TabStop = True
        Me.RBtnStarting.Text = "Start"
        Me.RBtnStarting.UseVisualStyleBackColor = True
        '
        'chbxSelectAll
        '
        Me.chbxSelectAll.AutoSize = True
        Me.chbxSelectAll.Location = New System.Drawing.Point(17, 37)
        Me.chbxSelectAll.Name = "chbxSelectAll"
        Me.chbxSelectAll.Size = New System.Drawing.Size(15, 14)
        Me.chbxSelectAll.TabIndex = 366
        Me.chbxSelectAll.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(823, 568)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 487
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'ChangeQty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.chbxSelectAll)
        Me.Controls.Add(Me.btnChangeVAT)
        Me.Controls.Add(Me.nupVAT)
        Me.Controls.Add(Me.btnChangeDiscount)
        Me.Controls.Add(Me.nupDiscount)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.PanelModify)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnTransfer)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grdListStock)
        Me.Controls.Add(Me.PanelAdSearch)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAddToOffer)
        Me.Controls.Add(Me.GroupBoxMain)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ChangeQty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelAdSearch.ResumeLayout(False)
        Me.PanelAdSearch.PerformLayout()
        Me.GroupBoxDetails.ResumeLayout(False)
        Me.GroupBoxDetails.PerformLayout()
        CType(Me.grdListStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelModify.ResumeLayout(False)
        Me.GroupBoxMain.ResumeLayout(False)
        Me.GroupBoxMain.PerformLayout()
        Me.GroupBoxOffers.ResumeLayout(False)
        Me.GroupBoxOffers.PerformLayout()
        CType(Me.nupDiscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupVAT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

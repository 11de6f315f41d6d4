Partial Class Movements
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnViewAll = New System.Windows.Forms.Button
        Me.lblSearch = New System.Windows.Forms.Label
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.grdListMove = New System.Windows.Forms.DataGridView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.lblDate = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.btnEmp = New System.Windows.Forms.Button
        Me.ckBxEmp = New System.Windows.Forms.CheckBox
        Me.btnSup = New System.Windows.Forms.Button
        Me.ckBxSup = New System.Windows.Forms.CheckBox
        Me.btnCount = New System.Windows.Forms.Button
        Me.ckBxCount = New System.Windows.Forms.CheckBox
        Me.btnBrand = New System.Windows.Forms.Button
        Me.txtEmpNo = New System.Windows.Forms.TextBox
        Me.ckBxBrand = New System.Windows.Forms.CheckBox
        Me.btnTyp = New System.Windows.Forms.Button
        Me.txtSupNo = New System.Windows.Forms.TextBox
        Me.ckBxTyp = New System.Windows.Forms.CheckBox
        Me.txtCountNo = New System.Windows.Forms.TextBox
        Me.ckBxStation = New System.Windows.Forms.CheckBox
        Me.txtBrandNo = New System.Windows.Forms.TextBox
        Me.txtTypNo = New System.Windows.Forms.TextBox
        Me.btnViewDetails = New System.Windows.Forms.Button
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.txtSup = New System.Windows.Forms.TextBox
        Me.txtCount = New System.Windows.Forms.TextBox
        Me.txtBrand = New System.Windows.Forms.TextBox
        Me.txtTyp = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckBxTransfers = New System.Windows.Forms.CheckBox
        Me.ckBxProforma = New System.Windows.Forms.CheckBox
        Me.ckBxSales = New System.Windows.Forms.CheckBox
        Me.ckBxAllMove = New System.Windows.Forms.CheckBox
        Me.ckBxDestructions = New System.Windows.Forms.CheckBox
        Me.ckBxPurchases = New System.Windows.Forms.CheckBox
        Me.ckBxReturns = New System.Windows.Forms.CheckBox
        Me.cboStation = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RbtnDetails = New System.Windows.Forms.RadioButton
        Me.RbtnSummary = New System.Windows.Forms.RadioButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ckBxSupplierPurchase = New System.Windows.Forms.CheckBox
        Me.txtSalesmanName = New System.Windows.Forms.TextBox
        Me.txtSalesmanNo = New System.Windows.Forms.TextBox
        Me.ckSalesman = New System.Windows.Forms.CheckBox
        Me.btnSalesman = New System.Windows.Forms.Button
        Me.cboCurr = New System.Windows.Forms.ComboBox
        Me.cboVat = New System.Windows.Forms.ComboBox
        Me.cboWarehouse = New System.Windows.Forms.ComboBox
        Me.PanelDates = New System.Windows.Forms.Panel
        Me.grBxDates = New System.Windows.Forms.GroupBox
        Me.rbtnRequestDate = New System.Windows.Forms.RadioButton
        Me.rbtnAllDates = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RBtnMovements = New System.Windows.Forms.RadioButton
        Me.RBtnInventory = New System.Windows.Forms.RadioButton
        Me.RBtnOffers = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RbtnMonth = New System.Windows.Forms.RadioButton
        Me.RbtnYear = New System.Windows.Forms.RadioButton
        Me.RbtnDay = New System.Windows.Forms.RadioButton
        Me.lblTotalsIn = New System.Windows.Forms.Label
        Me.txtItem = New System.Windows.Forms.TextBox
        Me.txtItemNo = New System.Windows.Forms.TextBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.ckBxItem = New System.Windows.Forms.CheckBox
        Me.txtFamily = New System.Windows.Forms.TextBox
        Me.btnItem = New System.Windows.Forms.Button
        Me.txtWarehouseNo = New System.Windows.Forms.TextBox
        Me.txtFamilyNo = New System.Windows.Forms.TextBox
        Me.btnWarehouse = New System.Windows.Forms.Button
        Me.ckBxFamily = New System.Windows.Forms.CheckBox
        Me.btnFamily = New System.Windows.Forms.Button
        Me.txtGeneric = New System.Windows.Forms.TextBox
        Me.txtWtVol = New System.Windows.Forms.TextBox
        Me.txtForm = New System.Windows.Forms.TextBox
        Me.txtGenericNo = New System.Windows.Forms.TextBox
        Me.txtWtVolNo = New System.Windows.Forms.TextBox
        Me.txtFormNo = New System.Windows.Forms.TextBox
        Me.ckBxGeneric = New System.Windows.Forms.CheckBox
        Me.btnGeneric = New System.Windows.Forms.Button
        Me.ckBxWtVol = New System.Windows.Forms.CheckBox
        Me.btnWtVol = New System.Windows.Forms.Button
        Me.ckBxForm = New System.Windows.Forms.CheckBox
        Me.btnForm = New System.Windows.Forms.Button
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox
        Me.ckBoxWithoutZone = New System.Windows.Forms.CheckBox
        Me.ckBxGroup = New System.Windows.Forms.CheckBox
        Me.txtTotSalesQty = New System.Windows.Forms.TextBox
        Me.txtTotReturnsQty = New System.Windows.Forms.TextBox
        Me.txtTotPurchasesQty = New System.Windows.Forms.TextBox
        Me.txtTotDestructionsQty = New System.Windows.Forms.TextBox
        Me.txtTotSalesCost = New System.Windows.Forms.TextBox
        Me.txtTotSalesSale = New System.Windows.Forms.TextBox
        Me.txtTotPurchasesCost = New System.Windows.Forms.TextBox
        Me.txtTotPurchasesSale = New System.Windows.Forms.TextBox
        Me.txtTotReturnsCost = New System.Windows.Forms.TextBox
        Me.txtTotReturnsSale = New System.Windows.Forms.TextBox
        Me.txtTotDestructionsCost = New System.Windows.Forms.TextBox
        Me.txtTotDestructionsSale = New System.Windows.Forms.TextBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnGraph = New System.Windows.Forms.Button
        Me.txtTotProformasCost = New System.Windows.Forms.TextBox
        Me.txtTotProformasSale = New System.Windows.Forms.TextBox
        Me.txtTotProformasQty = New System.Windows.Forms.TextBox
        Me.txtTotTransfersQty = New System.Windows.Forms.TextBox
        Me.txtTotTransfersCost = New System.Windows.Forms.TextBox
        Me.txtTotTransfersSale = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCost = New System.Windows.Forms.Label
        Me.lblSales = New System.Windows.Forms.Label
        Me.lblQty = New System.Windows.Forms.Label
        Me.btnExport = New System.Windows.Forms.Button
        CType(Me.grdListMove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelDates.SuspendLayout()
        Me.grBxDates.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnViewAll
        '
        Me.btnViewAll.Location = New System.Drawing.Point(607, 27)
        Me.btnViewAll.Name = "btnViewAll"
        Me.btnViewAll.Size = New System.Drawing.Size(75, 23)
        Me.btnViewAll.TabIndex = 326
        Me.btnViewAll.Text = "View All"
        Me.btnViewAll.UseVisualStyleBackColor = True
        Me.btnViewAll.Visible = False
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(5, 30)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(69, 17)
        Me.lblSearch.TabIndex = 325
        Me.lblSearch.Text = "Search :"
        Me.lblSearch.Visible = False
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(74, 29)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(527, 20)
        Me.txtSearch.TabIndex = 324
        Me.txtSearch.Visible = False
        '
        'txtTotItems
        '
        Me.txtTotItems.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(580, 507)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(100, 16)
        Me.txtTotItems.TabIndex = 322
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "TotItems"
        Me.txtTotItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(254, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(431, 24)
        Me.lblTitle.TabIndex = 317
        Me.lblTitle.Text = "List of Movements"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grdListMove
        '
        Me.grdListMove.AllowUserToAddRows = False
        Me.grdListMove.AllowUserToDeleteRows = False
        Me.grdListMove.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdListMove.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdListMove.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdListMove.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdListMove.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdListMove.Location = New System.Drawing.Point(1, 52)
        Me.grdListMove.MultiSelect = False
        Me.grdListMove.Name = "grdListMove"
        Me.grdListMove.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdListMove.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdListMove.RowHeadersVisible = False
        Me.grdListMove.Size = New System.Drawing.Size(685, 452)
        Me.grdListMove.TabIndex = 313
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(942, 25)
        Me.Panel1.TabIndex = 318
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(892, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(50, 57)
        Me.btnClose.TabIndex = 316
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 16)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "To:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(46, 23)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker2.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(4, 4)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(45, 16)
        Me.lblDate.TabIndex = 248
        Me.lblDate.Text = "From:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(46, 2)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'btnEmp
        '
        Me.btnEmp.Enabled = False
        Me.btnEmp.Location = New System.Drawing.Point(83, 210)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(28, 23)
        Me.btnEmp.TabIndex = 254
        Me.btnEmp.Text = "O"
        Me.btnEmp.UseVisualStyleBackColor = True
        '
        'ckBxEmp
        '
        Me.ckBxEmp.AutoSize = True
        Me.ckBxEmp.Location = New System.Drawing.Point(4, 214)
        Me.ckBxEmp.Name = "ckBxEmp"
        Me.ckBxEmp.Size = New System.Drawing.Size(48, 17)
        Me.ckBxEmp.TabIndex = 256
        Me.ckBxEmp.Text = "User"
        Me.ckBxEmp.UseVisualStyleBackColor = True
        '
        'btnSup
        '
        Me.btnSup.Enabled = False
        Me.btnSup.Location = New System.Drawing.Point(83, 233)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(28, 23)
        Me.btnSup.TabIndex = 263
        Me.btnSup.Text = "O"
        Me.btnSup.UseVisualStyleBackColor = True
        '
        'ckBxSup
        '
        Me.ckBxSup.AutoSize = True
        Me.ckBxSup.Location = New System.Drawing.Point(4, 237)
        Me.ckBxSup.Name = "ckBxSup"
        Me.ckBxSup.Size = New System.Drawing.Size(64, 17)
        Me.ckBxSup.TabIndex = 265
        Me.ckBxSup.Text = "Supplier"
        Me.ckBxSup.UseVisualStyleBackColor = True
        '
        'btnCount
        '
        Me.btnCount.Enabled = False
        Me.btnCount.Location = New System.Drawing.Point(83, 325)
        Me.btnCount.Name = "btnCount"
        Me.btnCount.Size = New System.Drawing.Size(28, 23)
        Me.btnCount.TabIndex = 266
        Me.btnCount.Text = "O"
        Me.btnCount.UseVisualStyleBackColor = True
        '
        'ckBxCount
        '
        Me.ckBxCount.AutoSize = True
        Me.ckBxCount.Location = New System.Drawing.Point(4, 329)
        Me.ckBxCount.Name = "ckBxCount"
        Me.ckBxCount.Size = New System.Drawing.Size(62, 17)
        Me.ckBxCount.TabIndex = 268
        Me.ckBxCount.Text = "Country"
        Me.ckBxCount.UseVisualStyleBackColor = True
        '
        'btnBrand
        '
        Me.btnBrand.Enabled = False
        Me.btnBrand.Location = New System.Drawing.Point(83, 348)
        Me.btnBrand.Name = "btnBrand"
        Me.btnBrand.Size = New System.Drawing.Size(28, 23)
        Me.btnBrand.TabIndex = 269
        Me.btnBrand.Text = "O"
        Me.btnBrand.UseVisualStyleBackColor = True
        '
        'txtEmpNo
        '
        Me.txtEmpNo.Location = New System.Drawing.Point(221, 212)
        Me.txtEmpNo.Name = "txtEmpNo"
        Me.txtEmpNo.Size = New System.Drawing.Size(20, 20)
        Me.txtEmpNo.TabIndex = 281
        '
        'ckBxBrand
        '
        Me.ckBxBrand.AutoSize = True
        Me.ckBxBrand.Location = New System.Drawing.Point(4, 352)
        Me.ckBxBrand.Name = "ckBxBrand"
        Me.ckBxBrand.Size = New System.Drawing.Size(54, 17)
        Me.ckBxBrand.TabIndex = 271
        Me.ckBxBrand.Text = "Brand"
        Me.ckBxBrand.UseVisualStyleBackColor = True
        '
        'btnTyp
        '
        Me.btnTyp.Enabled = False
        Me.btnTyp.Location = New System.Drawing.Point(83, 302)
        Me.btnTyp.Name = "btnTyp"
        Me.btnTyp.Size = New System.Drawing.Size(28, 23)
        Me.btnTyp.TabIndex = 272
        Me.btnTyp.Text = "O"
        Me.btnTyp.UseVisualStyleBackColor = True
        '
        'txtSupNo
        '
        Me.txtSupNo.Location = New System.Drawing.Point(221, 235)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSupNo.TabIndex = 283
        '
        'ckBxTyp
        '
        Me.ckBxTyp.AutoSize = True
        Me.ckBxTyp.Location = New System.Drawing.Point(4, 306)
        Me.ckBxTyp.Name = "ckBxTyp"
        Me.ckBxTyp.Size = New System.Drawing.Size(50, 17)
        Me.ckBxTyp.TabIndex = 274
        Me.ckBxTyp.Text = "Type"
        Me.ckBxTyp.UseVisualStyleBackColor = True
        '
        'txtCountNo
        '
        Me.txtCountNo.Location = New System.Drawing.Point(221, 327)
        Me.txtCountNo.Name = "txtCountNo"
        Me.txtCountNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCountNo.TabIndex = 284
        '
        'ckBxStation
        '
        Me.ckBxStation.AutoSize = True
        Me.ckBxStation.Location = New System.Drawing.Point(4, 492)
        Me.ckBxStation.Name = "ckBxStation"
        Me.ckBxStation.Size = New System.Drawing.Size(59, 17)
        Me.ckBxStation.TabIndex = 277
        Me.ckBxStation.Text = "Station"
        Me.ckBxStation.UseVisualStyleBackColor = True
        '
        'txtBrandNo
        '
        Me.txtBrandNo.Location = New System.Drawing.Point(221, 350)
        Me.txtBrandNo.Name = "txtBrandNo"
        Me.txtBrandNo.Size = New System.Drawing.Size(20, 20)
        Me.txtBrandNo.TabIndex = 285
        '
        'txtTypNo
        '
        Me.txtTypNo.Location = New System.Drawing.Point(221, 304)
        Me.txtTypNo.Name = "txtTypNo"
        Me.txtTypNo.Size = New System.Drawing.Size(20, 20)
        Me.txtTypNo.TabIndex = 286
        '
        'btnViewDetails
        '
        Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
        Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnViewDetails.Location = New System.Drawing.Point(688, 570)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(51, 57)
        Me.btnViewDetails.TabIndex = 253
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'txtEmp
        '
        Me.txtEmp.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmp.Location = New System.Drawing.Point(116, 212)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.ReadOnly = True
        Me.txtEmp.Size = New System.Drawing.Size(127, 20)
        Me.txtEmp.TabIndex = 255
        '
        'txtSup
        '
        Me.txtSup.BackColor = System.Drawing.SystemColors.Window
        Me.txtSup.Location = New System.Drawing.Point(116, 235)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.txtSup.Size = New System.Drawing.Size(127, 20)
        Me.txtSup.TabIndex = 264
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCount.Location = New System.Drawing.Point(116, 327)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(127, 20)
        Me.txtCount.TabIndex = 267
        '
        'txtBrand
        '
        Me.txtBrand.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrand.Location = New System.Drawing.Point(116, 350)
        Me.txtBrand.Name = "txtBrand"
        Me.txtBrand.ReadOnly = True
        Me.txtBrand.Size = New System.Drawing.Size(127, 20)
        Me.txtBrand.TabIndex = 270
        '
        'txtTyp
        '
        Me.txtTyp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTyp.Location = New System.Drawing.Point(116, 304)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.ReadOnly = True
        Me.txtTyp.Size = New System.Drawing.Size(127, 20)
        Me.txtTyp.TabIndex = 273
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckBxTransfers)
        Me.GroupBox1.Controls.Add(Me.ckBxProforma)
        Me.GroupBox1.Controls.Add(Me.ckBxSales)
        Me.GroupBox1.Controls.Add(Me.ckBxAllMove)
        Me.GroupBox1.Controls.Add(Me.ckBxDestructions)
        Me.GroupBox1.Controls.Add(Me.ckBxPurchases)
        Me.GroupBox1.Controls.Add(Me.ckBxReturns)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 92)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(242, 72)
        Me.GroupBox1.TabIndex = 313
        Me.GroupBox1.TabStop = False
        '
        'ckBxTransfers
        '
        Me.ckBxTransfers.AutoSize = True
        Me.ckBxTransfers.ForeColor = System.Drawing.Color.OrangeRed
        Me.ckBxTransfers.Location = New System.Drawing.Point(161, 30)
        Me.ckBxTransfers.Name = "ckBxTransfers"
        Me.ckBxTransfers.Size = New System.Drawing.Size(70, 17)
        Me.ckBxTransfers.TabIndex = 322
        Me.ckBxTransfers.Text = "Transfers"
        Me.ckBxTransfers.UseVisualStyleBackColor = True
        '
        'ckBxProforma
        '
        Me.ckBxProforma.AutoSize = True
        Me.ckBxProforma.ForeColor = System.Drawing.Color.Brown
        Me.ckBxProforma.Location = New System.Drawing.Point(75, 50)
        Me.ckBxProforma.Name = "ckBxProforma"
        Me.ckBxProforma.Size = New System.Drawing.Size(73, 17)
        Me.ckBxProforma.TabIndex = 321
        Me.ckBxProforma.Text = "Proformas"
        Me.ckBxProforma.UseVisualStyleBackColor = True
        '
        'ckBxSales
        '
        Me.ckBxSales.AutoSize = True
        Me.ckBxSales.ForeColor = System.Drawing.Color.Red
        Me.ckBxSales.Location = New System.Drawing.Point(75, 30)
        Me.ckBxSales.Name = "ckBxSales"
        Me.ckBxSales.Size = New System.Drawing.Size(52, 17)
        Me.ckBxSales.TabIndex = 315
        Me.ckBxSales.Text = "Sales"
        Me.ckBxSales.UseVisualStyleBackColor = True
        '
        'ckBxAllMove
        '
        Me.ckBxAllMove.AutoSize = True
        Me.ckBxAllMove.Checked = True
        Me.ckBxAllMove.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckBxAllMove.Location = New System.Drawing.Point(74, 7)
        Me.ckBxAllMove.Name = "ckBxAllMove"
        Me.ckBxAllMove.Size = New System.Drawing.Size(95, 17)
        Me.ckBxAllMove.TabIndex = 320
        Me.ckBxAllMove.Text = "All Movements"
        Me.ckBxAllMove.UseVisualStyleBackColor = True
        '
        'ckBxDestructions
        '
        Me.ckBxDestructions.AutoSize = True
        Me.ckBxDestructions.ForeColor = System.Drawing.Color.Violet
        Me.ckBxDestructions.Location = New System.Drawing.Point(161, 50)
        Me.ckBxDestructions.Name = "ckBxDestructions"
        Me.ckBxDestructions.Size = New System.Drawing.Size(80, 17)
        Me.ckBxDestructions.TabIndex = 319
        Me.ckBxDestructions.Text = "Destruction"
        Me.ckBxDestructions.UseVisualStyleBackColor = True
        '
        'ckBxPurchases
        '
        Me.ckBxPurchases.AutoSize = True
        Me.ckBxPurchases.ForeColor = System.Drawing.Color.Blue
        Me.ckBxPurchases.Location = New System.Drawing.Point(3, 30)
        Me.ckBxPurchases.Name = "ckBxPurchases"
        Me.ckBxPurchases.Size = New System.Drawing.Size(76, 17)
        Me.ckBxPurchases.TabIndex = 317
        Me.ckBxPurchases.Text = "Purchases"
        Me.ckBxPurchases.UseVisualStyleBackColor = True
        '
        'ckBxReturns
        '
        Me.ckBxReturns.AutoSize = True
        Me.ckBxReturns.ForeColor = System.Drawing.Color.DarkGreen
        Me.ckBxReturns.Location = New System.Drawing.Point(3, 50)
        Me.ckBxReturns.Name = "ckBxReturns"
        Me.ckBxReturns.Size = New System.Drawing.Size(63, 17)
        Me.ckBxReturns.TabIndex = 318
        Me.ckBxReturns.Text = "Returns"
        Me.ckBxReturns.UseVisualStyleBackColor = True
        '
        'cboStation
        '
        Me.cboStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStation.Enabled = False
        Me.cboStation.FormattingEnabled = True
        Me.cboStation.Location = New System.Drawing.Point(84, 488)
        Me.cboStation.Name = "cboStation"
        Me.cboStation.Size = New System.Drawing.Size(159, 21)
        Me.cboStation.TabIndex = 313
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbtnDetails)
        Me.GroupBox2.Controls.Add(Me.RbtnSummary)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 181)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(241, 30)
        Me.GroupBox2.TabIndex = 314
        Me.GroupBox2.TabStop = False
        '
        'RbtnDetails
        '
        Me.RbtnDetails.AutoSize = True
        Me.RbtnDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnDetails.Location = New System.Drawing.Point(156, 8)
        Me.RbtnDetails.Name = "RbtnDetails"
        Me.RbtnDetails.Size = New System.Drawing.Size(64, 17)
        Me.RbtnDetails.TabIndex = 0
        Me.RbtnDetails.Text = "Details"
        Me.RbtnDetails.UseVisualStyleBackColor = True
        '
        'RbtnSummary
        '
        Me.RbtnSummary.AutoSize = True
        Me.RbtnSummary.Checked = True
        Me.RbtnSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnSummary.Location = New System.Drawing.Point(10, 8)
        Me.RbtnSummary.Name = "RbtnSummary"
        Me.RbtnSummary.Size = New System.Drawing.Size(75, 17)
        Me.RbtnSummary.TabIndex = 1
        Me.RbtnSummary.TabStop = True
        Me.RbtnSummary.Text = "Summary"
        Me.RbtnSummary.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ckBxSupplierPurchase)
        Me.Panel2.Controls.Add(Me.txtSalesmanName)
        Me.Panel2.Controls.Add(Me.txtSalesmanNo)
        Me.Panel2.Controls.Add(Me.ckSalesman)
        Me.Panel2.Controls.Add(Me.btnSalesman)
        Me.Panel2.Controls.Add(Me.cboCurr)
        Me.Panel2.Controls.Add(Me.cboVat)
        Me.Panel2.Controls.Add(Me.cboWarehouse)
        Me.Panel2.Controls.Add(Me.PanelDates)
        Me.Panel2.Controls.Add(Me.grBxDates)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.lblTotalsIn)
        Me.Panel2.Controls.Add(Me.txtItem)
        Me.Panel2.Controls.Add(Me.txtItemNo)
        Me.Panel2.Controls.Add(Me.txtRate)
        Me.Panel2.Controls.Add(Me.txtWarehouse)
        Me.Panel2.Controls.Add(Me.lblRate)
        Me.Panel2.Controls.Add(Me.ckBxItem)
        Me.Panel2.Controls.Add(Me.txtFamily)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.btnItem)
        Me.Panel2.Controls.Add(Me.txtWarehouseNo)
        Me.Panel2.Controls.Add(Me.cboStation)
        Me.Panel2.Controls.Add(Me.txtFamilyNo)
        Me.Panel2.Controls.Add(Me.btnWarehouse)
        Me.Panel2.Controls.Add(Me.txtTyp)
        Me.Panel2.Controls.Add(Me.ckBxFamily)
        Me.Panel2.Controls.Add(Me.txtBrand)
        Me.Panel2.Controls.Add(Me.btnFamily)
        Me.Panel2.Controls.Add(Me.txtCount)
        Me.Panel2.Controls.Add(Me.txtGeneric)
        Me.Panel2.Controls.Add(Me.txtSup)
        Me.Panel2.Controls.Add(Me.txtWtVol)
        Me.Panel2.Controls.Add(Me.txtForm)
        Me.Panel2.Controls.Add(Me.txtEmp)
        Me.Panel2.Controls.Add(Me.txtGenericNo)
        Me.Panel2.Controls.Add(Me.txtWtVolNo)
        Me.Panel2.Controls.Add(Me.txtTypNo)
        Me.Panel2.Controls.Add(Me.txtFormNo)
        Me.Panel2.Controls.Add(Me.ckBxGeneric)
        Me.Panel2.Controls.Add(Me.txtBrandNo)
        Me.Panel2.Controls.Add(Me.btnGeneric)
        Me.Panel2.Controls.Add(Me.ckBxStation)
        Me.Panel2.Controls.Add(Me.ckBxWtVol)
        Me.Panel2.Controls.Add(Me.txtCountNo)
        Me.Panel2.Controls.Add(Me.btnWtVol)
        Me.Panel2.Controls.Add(Me.ckBxTyp)
        Me.Panel2.Controls.Add(Me.ckBxForm)
        Me.Panel2.Controls.Add(Me.txtSupNo)
        Me.Panel2.Controls.Add(Me.btnForm)
        Me.Panel2.Controls.Add(Me.btnTyp)
        Me.Panel2.Controls.Add(Me.ckBxBrand)
        Me.Panel2.Controls.Add(Me.txtEmpNo)
        Me.Panel2.Controls.Add(Me.btnBrand)
        Me.Panel2.Controls.Add(Me.ckBxCount)
        Me.Panel2.Controls.Add(Me.btnCount)
        Me.Panel2.Controls.Add(Me.ckBxSup)
        Me.Panel2.Controls.Add(Me.btnSup)
        Me.Panel2.Controls.Add(Me.ckBxEmp)
        Me.Panel2.Controls.Add(Me.btnEmp)
        Me.Panel2.Controls.Add(Me.ckBxWarehouse)
        Me.Panel2.Controls.Add(Me.ckBoxWithoutZone)
        Me.Panel2.Controls.Add(Me.ckBxGroup)
        Me.Panel2.Location = New System.Drawing.Point(688, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(254, 538)
        Me.Panel2.TabIndex = 319
        '
        'ckBxSupplierPurchase
        '
        Me.ckBxSupplierPurchase.AutoSize = True
        Me.ckBxSupplierPurchase.Enabled = False
        Me.ckBxSupplierPurchase.Location = New System.Drawing.Point(66, 238)
        Me.ckBxSupplierPurchase.Name = "ckBxSupplierPurchase"
        Me.ckBxSupplierPurchase.Size = New System.Drawing.Size(15, 14)
        Me.ckBxSupplierPurchase.TabIndex = 460
        Me.ckBxSupplierPurchase.UseVisualStyleBackColor = True
        '
        'txtSalesmanName
        '
        Me.txtSalesmanName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSalesmanName.Location = New System.Drawing.Point(116, 258)
        Me.txtSalesmanName.Name = "txtSalesmanName"
        Me.txtSalesmanName.ReadOnly = True
        Me.txtSalesmanName.Size = New System.Drawing.Size(127, 20)
        Me.txtSalesmanName.TabIndex = 457
        '
        'txtSalesmanNo
        '
        Me.txtSalesmanNo.Location = New System.Drawing.Point(221, 258)
        Me.txtSalesmanNo.Name = "txtSalesmanNo"
        Me.txtSalesmanNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSalesmanNo.TabIndex = 459
        '
        'ckSalesman
        '
        Me.ckSalesman.AutoSize = True
        Me.ckSalesman.Location = New System.Drawing.Point(4, 260)
        Me.ckSalesman.Name = "ckSalesman"
        Me.ckSalesman.Size = New System.Drawing.Size(72, 17)
        Me.ckSalesman.TabIndex = 458
        Me.ckSalesman.Text = "Salesman"
        Me.ckSalesman.UseVisualStyleBackColor = True
        '
        'btnSalesman
        '
        Me.btnSalesman.Enabled = False
        Me.btnSalesman.Location = New System.Drawing.Point(83, 256)
        Me.btnSalesman.Name = "btnSalesman"
        Me.btnSalesman.Size = New System.Drawing.Size(28, 23)
        Me.btnSalesman.TabIndex = 456
        Me.btnSalesman.Text = "O"
        Me.btnSalesman.UseVisualStyleBackColor = True
        '
        'cboCurr
        '
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(61, 513)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(64, 21)
        Me.cboCurr.TabIndex = 449
        Me.cboCurr.Visible = False
        '
        'cboVat
        '
        Me.cboVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVat.Enabled = False
        Me.cboVat.FormattingEnabled = True
        Me.cboVat.Items.AddRange(New Object() {"VAT Taxable/None-taxable", "Taxable", "None-taxable"})
        Me.cboVat.Location = New System.Drawing.Point(127, 513)
        Me.cboVat.Name = "cboVat"
        Me.cboVat.Size = New System.Drawing.Size(117, 21)
        Me.cboVat.TabIndex = 455
        '
        'cboWarehouse
        '
        Me.cboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarehouse.Enabled = False
        Me.cboWarehouse.FormattingEnabled = True
        Me.cboWarehouse.Location = New System.Drawing.Point(116, 488)
        Me.cboWarehouse.Name = "cboWarehouse"
        Me.cboWarehouse.Size = New System.Drawing.Size(127, 21)
        Me.cboWarehouse.TabIndex = 454
        Me.cboWarehouse.Visible = False
        '
        'PanelDates
        '
        Me.PanelDates.Controls.Add(Me.DateTimePicker1)
        Me.PanelDates.Controls.Add(Me.DateTimePicker2)
        Me.PanelDates.Controls.Add(Me.Label1)
        Me.PanelDates.Controls.Add(Me.lblDate)
        Me.PanelDates.Enabled = False
        Me.PanelDates.Location = New System.Drawing.Point(6, 25)
        Me.PanelDates.Name = "PanelDates"
        Me.PanelDates.Size = New System.Drawing.Size(239, 45)
        Me.PanelDates.TabIndex = 452
        '
        'grBxDates
        '
        Me.grBxDates.Controls.Add(Me.rbtnRequestDate)
        Me.grBxDates.Controls.Add(Me.rbtnAllDates)
        Me.grBxDates.Location = New System.Drawing.Point(6, -4)
        Me.grBxDates.Name = "grBxDates"
        Me.grBxDates.Size = New System.Drawing.Size(242, 29)
        Me.grBxDates.TabIndex = 316
        Me.grBxDates.TabStop = False
        '
        'rbtnRequestDate
        '
        Me.rbtnRequestDate.AutoSize = True
        Me.rbtnRequestDate.Checked = True
        Me.rbtnRequestDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnRequestDate.Location = New System.Drawing.Point(111, 10)
        Me.rbtnRequestDate.Name = "rbtnRequestDate"
        Me.rbtnRequestDate.Size = New System.Drawing.Size(117, 17)
        Me.rbtnRequestDate.TabIndex = 2
        Me.rbtnRequestDate.TabStop = True
        Me.rbtnRequestDate.Text = "Requested Date"
        Me.rbtnRequestDate.UseVisualStyleBackColor = True
        '
        'rbtnAllDates
        '
        Me.rbtnAllDates.AutoSize = True
        Me.rbtnAllDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnAllDates.Location = New System.Drawing.Point(9, 10)
        Me.rbtnAllDates.Name = "rbtnAllDates"
        Me.rbtnAllDates.Size = New System.Drawing.Size(76, 17)
        Me.rbtnAllDates.TabIndex = 1
        Me.rbtnAllDates.Text = "All Dates"
        Me.rbtnAllDates.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RBtnMovements)
        Me.GroupBox3.Controls.Add(Me.RBtnInventory)
        Me.GroupBox3.Controls.Add(Me.RBtnOffers)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 67)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(242, 30)
        Me.GroupBox3.TabIndex = 315
        Me.GroupBox3.TabStop = False
        '
        'RBtnMovements
        '
        Me.RBtnMovements.AutoSize = True
        Me.RBtnMovements.Checked = True
        Me.RBtnMovements.Location = New System.Drawing.Point(4, 9)
        Me.RBtnMovements.Name = "RBtnMovements"
        Me.RBtnMovements.Size = New System.Drawing.Size(80, 17)
        Me.RBtnMovements.TabIndex = 1
        Me.RBtnMovements.TabStop = True
        Me.RBtnMovements.Text = "Movements"
        Me.RBtnMovements.UseVisualStyleBackColor = True
        '
        'RBtnInventory
        '
        Me.RBtnInventory.AutoSize = True
        Me.RBtnInventory.Location = New System.Drawing.Point(166, 9)
        Me.RBtnInventory.Name = "RBtnInventory"
        Me.RBtnInventory.Size = New System.Drawing.Size(69, 17)
        Me.RBtnInventory.TabIndex = 2
        Me.RBtnInventory.Text = "Inventory"
        Me.RBtnInventory.UseVisualStyleBackColor = True
        '
        'RBtnOffers
        '
        Me.RBtnOffers.AutoSize = True
        Me.RBtnOffers.Location = New System.Drawing.Point(95, 9)
        Me.RBtnOffers.Name = "RBtnOffers"
        Me.RBtnOffers.Size = New System.Drawing.Size(53, 17)
        Me.RBtnOffers.TabIndex = 0
        Me.RBtnOffers.Text = "Offers"
        Me.RBtnOffers.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RbtnMonth)
        Me.GroupBox4.Controls.Add(Me.RbtnYear)
        Me.GroupBox4.Controls.Add(Me.RbtnDay)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Location = New System.Drawing.Point(82, 158)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(165, 29)
        Me.GroupBox4.TabIndex = 315
        Me.GroupBox4.TabStop = False
        '
        'RbtnMonth
        '
        Me.RbtnMonth.AutoSize = True
        Me.RbtnMonth.Location = New System.Drawing.Point(51, 8)
        Me.RbtnMonth.Name = "RbtnMonth"
        Me.RbtnMonth.Size = New System.Drawing.Size(55, 17)
        Me.RbtnMonth.TabIndex = 2
        Me.RbtnMonth.Text = "Month"
        Me.RbtnMonth.UseVisualStyleBackColor = True
        '
        'RbtnYear
        '
        Me.RbtnYear.AutoSize = True
        Me.RbtnYear.Location = New System.Drawing.Point(112, 8)
        Me.RbtnYear.Name = "RbtnYear"
        Me.RbtnYear.Size = New System.Drawing.Size(47, 17)
        Me.RbtnYear.TabIndex = 0
        Me.RbtnYear.Text = "Year"
        Me.RbtnYear.UseVisualStyleBackColor = True
        '
        'RbtnDay
        '
        Me.RbtnDay.AutoSize = True
        Me.RbtnDay.Checked = True
        Me.RbtnDay.Location = New System.Drawing.Point(2, 8)
        Me.RbtnDay.Name = "RbtnDay"
        Me.RbtnDay.Size = New System.Drawing.Size(44, 17)
        Me.RbtnDay.TabIndex = 1
        Me.RbtnDay.TabStop = True
        Me.RbtnDay.Text = "Day"
        Me.RbtnDay.UseVisualStyleBackColor = True
        '
        'lblTotalsIn
        '
        Me.lblTotalsIn.AutoSize = True
        Me.lblTotalsIn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalsIn.Location = New System.Drawing.Point(3, 516)
        Me.lblTotalsIn.Name = "lblTotalsIn"
        Me.lblTotalsIn.Size = New System.Drawing.Size(60, 16)
        Me.lblTotalsIn.TabIndex = 448
        Me.lblTotalsIn.Text = "Totals in:"
        Me.lblTotalsIn.Visible = False
        '
        'txtItem
        '
        Me.txtItem.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem.Location = New System.Drawing.Point(116, 281)
        Me.txtItem.Name = "txtItem"
        Me.txtItem.ReadOnly = True
        Me.txtItem.Size = New System.Drawing.Size(127, 20)
        Me.txtItem.TabIndex = 355
        '
        'txtItemNo
        '
        Me.txtItemNo.Location = New System.Drawing.Point(223, 281)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(20, 20)
        Me.txtItemNo.TabIndex = 357
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(183, 516)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(64, 15)
        Me.txtRate.TabIndex = 450
        Me.txtRate.TabStop = False
        Me.txtRate.Visible = False
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.Window
        Me.txtWarehouse.Location = New System.Drawing.Point(116, 465)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(127, 20)
        Me.txtWarehouse.TabIndex = 350
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(135, 516)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(43, 16)
        Me.lblRate.TabIndex = 451
        Me.lblRate.Text = "Rate :"
        Me.lblRate.Visible = False
        '
        'ckBxItem
        '
        Me.ckBxItem.AutoSize = True
        Me.ckBxItem.Location = New System.Drawing.Point(4, 283)
        Me.ckBxItem.Name = "ckBxItem"
        Me.ckBxItem.Size = New System.Drawing.Size(46, 17)
        Me.ckBxItem.TabIndex = 356
        Me.ckBxItem.Text = "Item"
        Me.ckBxItem.UseVisualStyleBackColor = True
        '
        'txtFamily
        '
        Me.txtFamily.BackColor = System.Drawing.SystemColors.Window
        Me.txtFamily.Location = New System.Drawing.Point(116, 442)
        Me.txtFamily.Name = "txtFamily"
        Me.txtFamily.ReadOnly = True
        Me.txtFamily.Size = New System.Drawing.Size(127, 20)
        Me.txtFamily.TabIndex = 347
        '
        'btnItem
        '
        Me.btnItem.Enabled = False
        Me.btnItem.Location = New System.Drawing.Point(83, 279)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(28, 23)
        Me.btnItem.TabIndex = 354
        Me.btnItem.Text = "O"
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'txtWarehouseNo
        '
        Me.txtWarehouseNo.Location = New System.Drawing.Point(223, 465)
        Me.txtWarehouseNo.Name = "txtWarehouseNo"
        Me.txtWarehouseNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWarehouseNo.TabIndex = 353
        '
        'txtFamilyNo
        '
        Me.txtFamilyNo.Location = New System.Drawing.Point(223, 442)
        Me.txtFamilyNo.Name = "txtFamilyNo"
        Me.txtFamilyNo.Size = New System.Drawing.Size(20, 20)
        Me.txtFamilyNo.TabIndex = 352
        '
        'btnWarehouse
        '
        Me.btnWarehouse.Enabled = False
        Me.btnWarehouse.Location = New System.Drawing.Point(83, 463)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(28, 23)
        Me.btnWarehouse.TabIndex = 349
        Me.btnWarehouse.Text = "O"
        Me.btnWarehouse.UseVisualStyleBackColor = True
        '
        'ckBxFamily
        '
        Me.ckBxFamily.AutoSize = True
        Me.ckBxFamily.Location = New System.Drawing.Point(4, 444)
        Me.ckBxFamily.Name = "ckBxFamily"
        Me.ckBxFamily.Size = New System.Drawing.Size(65, 17)
        Me.ckBxFamily.TabIndex = 348
        Me.ckBxFamily.Text = "T.Family"
        Me.ckBxFamily.UseVisualStyleBackColor = True
        '
        'btnFamily
        '
        Me.btnFamily.Enabled = False
        Me.btnFamily.Location = New System.Drawing.Point(83, 440)
        Me.btnFamily.Name = "btnFamily"
        Me.btnFamily.Size = New System.Drawing.Size(28, 23)
        Me.btnFamily.TabIndex = 346
        Me.btnFamily.Text = "O"
        Me.btnFamily.UseVisualStyleBackColor = True
        '
        'txtGeneric
        '
        Me.txtGeneric.BackColor = System.Drawing.SystemColors.Window
        Me.txtGeneric.Location = New System.Drawing.Point(116, 419)
        Me.txtGeneric.Name = "txtGeneric"
        Me.txtGeneric.ReadOnly = True
        Me.txtGeneric.Size = New System.Drawing.Size(127, 20)
        Me.txtGeneric.TabIndex = 341
        '
        'txtWtVol
        '
        Me.txtWtVol.BackColor = System.Drawing.SystemColors.Window
        Me.txtWtVol.Location = New System.Drawing.Point(116, 396)
        Me.txtWtVol.Name = "txtWtVol"
        Me.txtWtVol.ReadOnly = True
        Me.txtWtVol.Size = New System.Drawing.Size(127, 20)
        Me.txtWtVol.TabIndex = 338
        '
        'txtForm
        '
        Me.txtForm.BackColor = System.Drawing.SystemColors.Window
        Me.txtForm.Location = New System.Drawing.Point(116, 373)
        Me.txtForm.Name = "txtForm"
        Me.txtForm.ReadOnly = True
        Me.txtForm.Size = New System.Drawing.Size(127, 20)
        Me.txtForm.TabIndex = 335
        '
        'txtGenericNo
        '
        Me.txtGenericNo.Location = New System.Drawing.Point(223, 419)
        Me.txtGenericNo.Name = "txtGenericNo"
        Me.txtGenericNo.Size = New System.Drawing.Size(20, 20)
        Me.txtGenericNo.TabIndex = 345
        '
        'txtWtVolNo
        '
        Me.txtWtVolNo.Location = New System.Drawing.Point(223, 396)
        Me.txtWtVolNo.Name = "txtWtVolNo"
        Me.txtWtVolNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWtVolNo.TabIndex = 344
        '
        'txtFormNo
        '
        Me.txtFormNo.Location = New System.Drawing.Point(223, 373)
        Me.txtFormNo.Name = "txtFormNo"
        Me.txtFormNo.Size = New System.Drawing.Size(20, 20)
        Me.txtFormNo.TabIndex = 343
        '
        'ckBxGeneric
        '
        Me.ckBxGeneric.AutoSize = True
        Me.ckBxGeneric.Location = New System.Drawing.Point(4, 421)
        Me.ckBxGeneric.Name = "ckBxGeneric"
        Me.ckBxGeneric.Size = New System.Drawing.Size(63, 17)
        Me.ckBxGeneric.TabIndex = 342
        Me.ckBxGeneric.Text = "Generic"
        Me.ckBxGeneric.UseVisualStyleBackColor = True
        '
        'btnGeneric
        '
        Me.btnGeneric.Enabled = False
        Me.btnGeneric.Location = New System.Drawing.Point(83, 417)
        Me.btnGeneric.Name = "btnGeneric"
        Me.btnGeneric.Size = New System.Drawing.Size(28, 23)
        Me.btnGeneric.TabIndex = 340
        Me.btnGeneric.Text = "O"
        Me.btnGeneric.UseVisualStyleBackColor = True
        '
        'ckBxWtVol
        '
        Me.ckBxWtVol.AutoSize = True
        Me.ckBxWtVol.Location = New System.Drawing.Point(4, 398)
        Me.ckBxWtVol.Name = "ckBxWtVol"
        Me.ckBxWtVol.Size = New System.Drawing.Size(70, 17)
        Me.ckBxWtVol.TabIndex = 339
        Me.ckBxWtVol.Text = "Wht. Vol."
        Me.ckBxWtVol.UseVisualStyleBackColor = True
        '
        'btnWtVol
        '
        Me.btnWtVol.Enabled = False
        Me.btnWtVol.Location = New System.Drawing.Point(83, 394)
        Me.btnWtVol.Name = "btnWtVol"
        Me.btnWtVol.Size = New System.Drawing.Size(28, 23)
        Me.btnWtVol.TabIndex = 337
        Me.btnWtVol.Text = "O"
        Me.btnWtVol.UseVisualStyleBackColor = True
        '
        'ckBxForm
        '
        Me.ckBxForm.AutoSize = True
        Me.ckBxForm.Location = New System.Drawing.Point(4, 375)
        Me.ckBxForm.Name = "ckBxForm"
        Me.ckBxForm.Size = New System.Drawing.Size(49, 17)
        Me.ckBxForm.TabIndex = 336
        Me.ckBxForm.Text = "Form"
        Me.ckBxForm.UseVisualStyleBackColor = True
        '
        'btnForm
        '
        Me.btnForm.Enabled = False
        Me.btnForm.Location = New System.Drawing.Point(83, 371)
        Me.btnForm.Name = "btnForm"
        Me.btnForm.Size = New System.Drawing.Size(28, 23)
        Me.btnForm.TabIndex = 334
        Me.btnForm.Text = "O"
        Me.btnForm.UseVisualStyleBackColor = True
        '
        'ckBxWarehouse
        '
        Me.ckBxWarehouse.AutoSize = True
        Me.ckBxWarehouse.Location = New System.Drawing.Point(4, 467)
        Me.ckBxWarehouse.Name = "ckBxWarehouse"
        Me.ckBxWarehouse.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWarehouse.TabIndex = 351
        Me.ckBxWarehouse.Text = "Warehouse"
        Me.ckBxWarehouse.UseVisualStyleBackColor = True
        '
        'ckBoxWithoutZone
        '
        Me.ckBoxWithoutZone.AutoSize = True
        Me.ckBoxWithoutZone.Enabled = False
        Me.ckBoxWithoutZone.Location = New System.Drawing.Point(4, 492)
        Me.ckBoxWithoutZone.Name = "ckBoxWithoutZone"
        Me.ckBoxWithoutZone.Size = New System.Drawing.Size(103, 17)
        Me.ckBoxWithoutZone.TabIndex = 453
        Me.ckBoxWithoutZone.Text = "Missing Zone in "
        Me.ckBoxWithoutZone.UseVisualStyleBackColor = True
        Me.ckBoxWithoutZone.Visible = False
        '
        'ckBxGroup
        '
        Me.ckBxGroup.AutoSize = True
        Me.ckBxGroup.ForeColor = System.Drawing.Color.Blue
        Me.ckBxGroup.Location = New System.Drawing.Point(8, 166)
        Me.ckBxGroup.Name = "ckBxGroup"
        Me.ckBxGroup.Size = New System.Drawing.Size(78, 17)
        Me.ckBxGroup.TabIndex = 321
        Me.ckBxGroup.Text = "Division By"
        Me.ckBxGroup.UseVisualStyleBackColor = True
        '
        'txtTotSalesQty
        '
        Me.txtTotSalesQty.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotSalesQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotSalesQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotSalesQty.ForeColor = System.Drawing.Color.Red
        Me.txtTotSalesQty.Location = New System.Drawing.Point(4, 530)
        Me.txtTotSalesQty.Name = "txtTotSalesQty"
        Me.txtTotSalesQty.ReadOnly = True
        Me.txtTotSalesQty.Size = New System.Drawing.Size(155, 16)
        Me.txtTotSalesQty.TabIndex = 330
        Me.txtTotSalesQty.Text = "Sales:"
        '
        'txtTotReturnsQty
        '
        Me.txtTotReturnsQty.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotReturnsQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotReturnsQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotReturnsQty.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtTotReturnsQty.Location = New System.Drawing.Point(4, 562)
        Me.txtTotReturnsQty.Name = "txtTotReturnsQty"
        Me.txtTotReturnsQty.ReadOnly = True
        Me.txtTotReturnsQty.Size = New System.Drawing.Size(155, 16)
        Me.txtTotReturnsQty.TabIndex = 331
        Me.txtTotReturnsQty.Text = "Returns:"
        '
        'txtTotPurchasesQty
        '
        Me.txtTotPurchasesQty.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotPurchasesQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotPurchasesQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotPurchasesQty.ForeColor = System.Drawing.Color.Blue
        Me.txtTotPurchasesQty.Location = New System.Drawing.Point(4, 546)
        Me.txtTotPurchasesQty.Name = "txtTotPurchasesQty"
        Me.txtTotPurchasesQty.ReadOnly = True
        Me.txtTotPurchasesQty.Size = New System.Drawing.Size(155, 16)
        Me.txtTotPurchasesQty.TabIndex = 332
        Me.txtTotPurchasesQty.Text = "Purchases:"
        '
        'txtTotDestructionsQty
        '
        Me.txtTotDestructionsQty.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotDestructionsQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotDestructionsQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDestructionsQty.ForeColor = System.Drawing.Color.Violet
        Me.txtTotDestructionsQty.Location = New System.Drawing.Point(4, 578)
        Me.txtTotDestructionsQty.Name = "txtTotDestructionsQty"
        Me.txtTotDestructionsQty.ReadOnly = True
        Me.txtTotDestructionsQty.Size = New System.Drawing.Size(155, 16)
        Me.txtTotDestructionsQty.TabIndex = 333
        Me.txtTotDestructionsQty.Text = "Destructions:"
        '
        'txtTotSalesCost
        '
        Me.txtTotSalesCost.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotSalesCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotSalesCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotSalesCost.ForeColor = System.Drawing.Color.Red
        Me.txtTotSalesCost.Location = New System.Drawing.Point(165, 530)
        Me.txtTotSalesCost.Name = "txtTotSalesCost"
        Me.txtTotSalesCost.ReadOnly = True
        Me.txtTotSalesCost.Size = New System.Drawing.Size(220, 16)
        Me.txtTotSalesCost.TabIndex = 334
        Me.txtTotSalesCost.TabStop = False
        Me.txtTotSalesCost.Text = "TotSalesCost"
        Me.txtTotSalesCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotSalesSale
        '
        Me.txtTotSalesSale.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotSalesSale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotSalesSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotSalesSale.ForeColor = System.Drawing.Color.Red
        Me.txtTotSalesSale.Location = New System.Drawing.Point(393, 530)
        Me.txtTotSalesSale.Name = "txtTotSalesSale"
        Me.txtTotSalesSale.ReadOnly = True
        Me.txtTotSalesSale.Size = New System.Drawing.Size(220, 16)
        Me.txtTotSalesSale.TabIndex = 335
        Me.txtTotSalesSale.TabStop = False
        Me.txtTotSalesSale.Text = "TotSalesSale"
        Me.txtTotSalesSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotPurchasesCost
        '
        Me.txtTotPurchasesCost.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotPurchasesCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotPurchasesCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotPurchasesCost.ForeColor = System.Drawing.Color.Blue
        Me.txtTotPurchasesCost.Location = New System.Drawing.Point(165, 546)
        Me.txtTotPurchasesCost.Name = "txtTotPurchasesCost"
        Me.txtTotPurchasesCost.ReadOnly = True
        Me.txtTotPurchasesCost.Size = New System.Drawing.Size(220, 16)
        Me.txtTotPurchasesCost.TabIndex = 336
        Me.txtTotPurchasesCost.TabStop = False
        Me.txtTotPurchasesCost.Text = "TotPurchasesCost"
        Me.txtTotPurchasesCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotPurchasesSale
        '
        Me.txtTotPurchasesSale.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotPurchasesSale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotPurchasesSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotPurchasesSale.ForeColor = System.Drawing.Color.Blue
        Me.txtTotPurchasesSale.Location = New System.Drawing.Point(393, 546)
        Me.txtTotPurchasesSale.Name = "txtTotPurchasesSale"
        Me.txtTotPurchasesSale.ReadOnly = True
        Me.txtTotPurchasesSale.Size = New System.Drawing.Size(220, 16)
        Me.txtTotPurchasesSale.TabIndex = 337
        Me.txtTotPurchasesSale.TabStop = False
        Me.txtTotPurchasesSale.Text = "TotPurchasesSale"
        Me.txtTotPurchasesSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotReturnsCost
        '
        Me.txtTotReturnsCost.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotReturnsCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotReturnsCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotReturnsCost.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtTotReturnsCost.Location = New System.Drawing.Point(165, 562)
        Me.txtTotReturnsCost.Name = "txtTotReturnsCost"
        Me.txtTotReturnsCost.ReadOnly = True
        Me.txtTotReturnsCost.Size = New System.Drawing.Size(220, 16)
        Me.txtTotReturnsCost.TabIndex = 338
        Me.txtTotReturnsCost.TabStop = False
        Me.txtTotReturnsCost.Text = "TotReturnsCost"
        Me.txtTotReturnsCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotReturnsSale
        '
        Me.txtTotReturnsSale.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotReturnsSale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotReturnsSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotReturnsSale.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtTotReturnsSale.Location = New System.Drawing.Point(393, 562)
        Me.txtTotReturnsSale.Name = "txtTotReturnsSale"
        Me.txtTotReturnsSale.ReadOnly = True
        Me.txtTotReturnsSale.Size = New System.Drawing.Size(220, 16)
        Me.txtTotReturnsSale.TabIndex = 339
        Me.txtTotReturnsSale.TabStop = False
        Me.txtTotReturnsSale.Text = "TotReturnsSale"
        Me.txtTotReturnsSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDestructionsCost
        '
        Me.txtTotDestructionsCost.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotDestructionsCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotDestructionsCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDestructionsCost.ForeColor = System.Drawing.Color.Violet
        Me.txtTotDestructionsCost.Location = New System.Drawing.Point(165, 578)
        Me.txtTotDestructionsCost.Name = "txtTotDestructionsCost"
        Me.txtTotDestructionsCost.ReadOnly = True
        Me.txtTotDestructionsCost.Size = New System.Drawing.Size(220, 16)
        Me.txtTotDestructionsCost.TabIndex = 340
        Me.txtTotDestructionsCost.TabStop = False
        Me.txtTotDestructionsCost.Text = "TotDestructionsCost"
        Me.txtTotDestructionsCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDestructionsSale
        '
        Me.txtTotDestructionsSale.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotDestructionsSale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotDestructionsSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDestructionsSale.ForeColor = System.Drawing.Color.Violet
        Me.txtTotDestructionsSale.Location = New System.Drawing.Point(393, 578)
        Me.txtTotDestructionsSale.Name = "txtTotDestructionsSale"
        Me.txtTotDestructionsSale.ReadOnly = True
        Me.txtTotDestructionsSale.Size = New System.Drawing.Size(220, 16)
        Me.txtTotDestructionsSale.TabIndex = 341
        Me.txtTotDestructionsSale.TabStop = False
        Me.txtTotDestructionsSale.Text = "TotDestructionsSale"
        Me.txtTotDestructionsSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(839, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrint.Size = New System.Drawing.Size(51, 57)
        Me.btnPrint.TabIndex = 359
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnGraph
        '
        Me.btnGraph.Enabled = False
        Me.btnGraph.Image = My.Resources.Resources.Graph
        Me.btnGraph.Location = New System.Drawing.Point(740, 570)
        Me.btnGraph.Name = "btnGraph"
        Me.btnGraph.Size = New System.Drawing.Size(48, 57)
        Me.btnGraph.TabIndex = 361
        Me.btnGraph.Text = "&Graph"
        Me.btnGraph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnGraph.UseVisualStyleBackColor = True
        '
        'txtTotProformasCost
        '
        Me.txtTotProformasCost.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotProformasCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotProformasCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotProformasCost.ForeColor = System.Drawing.Color.Brown
        Me.txtTotProformasCost.Location = New System.Drawing.Point(165, 594)
        Me.txtTotProformasCost.Name = "txtTotProformasCost"
        Me.txtTotProformasCost.ReadOnly = True
        Me.txtTotProformasCost.Size = New System.Drawing.Size(220, 16)
        Me.txtTotProformasCost.TabIndex = 362
        Me.txtTotProformasCost.TabStop = False
        Me.txtTotProformasCost.Text = "TotProformasCost"
        Me.txtTotProformasCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotProformasSale
        '
        Me.txtTotProformasSale.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotProformasSale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotProformasSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotProformasSale.ForeColor = System.Drawing.Color.Brown
        Me.txtTotProformasSale.Location = New System.Drawing.Point(393, 594)
        Me.txtTotProformasSale.Name = "txtTotProformasSale"
        Me.txtTotProformasSale.ReadOnly = True
        Me.txtTotProformasSale.Size = New System.Drawing.Size(220, 16)
        Me.txtTotProformasSale.TabIndex = 363
        Me.txtTotProformasSale.TabStop = False
        Me.txtTotProformasSale.Text = "TotProformasSale"
        Me.txtTotProformasSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotProformasQty
        '
        Me.txtTotProformasQty.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotProformasQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotProformasQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotProformasQty.ForeColor = System.Drawing.Color.Brown
        Me.txtTotProformasQty.Location = New System.Drawing.Point(4, 594)
        Me.txtTotProformasQty.Name = "txtTotProformasQty"
        Me.txtTotProformasQty.ReadOnly = True
        Me.txtTotProformasQty.Size = New System.Drawing.Size(155, 16)
        Me.txtTotProformasQty.TabIndex = 364
        Me.txtTotProformasQty.Text = "Proformas:"
        '
        'txtTotTransfersQty
        '
        Me.txtTotTransfersQty.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotTransfersQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotTransfersQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotTransfersQty.ForeColor = System.Drawing.Color.OrangeRed
        Me.txtTotTransfersQty.Location = New System.Drawing.Point(4, 610)
        Me.txtTotTransfersQty.Name = "txtTotTransfersQty"
        Me.txtTotTransfersQty.ReadOnly = True
        Me.txtTotTransfersQty.Size = New System.Drawing.Size(155, 16)
        Me.txtTotTransfersQty.TabIndex = 367
        Me.txtTotTransfersQty.Text = "Transfers:"
        '
        'txtTotTransfersCost
        '
        Me.txtTotTransfersCost.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotTransfersCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotTransfersCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotTransfersCost.ForeColor = System.Drawing.Color.OrangeRed
        Me.txtTotTransfersCost.Location = New System.Drawing.Point(165, 610)
        Me.txtTotTransfersCost.Name = "txtTotTransfersCost"
        Me.txtTotTransfersCost.ReadOnly = True
        Me.txtTotTransfersCost.Size = New System.Drawing.Size(220, 16)
        Me.txtTotTransfersCost.TabIndex = 365
        Me.txtTotTransfersCost.TabStop = False
        Me.txtTotTransfersCost.Text = "TotTransferCost"
        Me.txtTotTransfersCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotTransfersSale
        '
        Me.txtTotTransfersSale.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotTransfersSale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotTransfersSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotTransfersSale.ForeColor = System.Drawing.Color.OrangeRed
        Me.txtTotTransfersSale.Location = New System.Drawing.Point(393, 610)
        Me.txtTotTransfersSale.Name = "txtTotTransfersSale"
        Me.txtTotTransfersSale.ReadOnly = True
        Me.txtTotTransfersSale.Size = New System.Drawing.Size(220, 16)
        Me.txtTotTransfersSale.TabIndex = 366
        Me.txtTotTransfersSale.TabStop = False
        Me.txtTotTransfersSale.Text = "TotTransferSale"
        Me.txtTotTransfersSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(-2, 507)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 17)
        Me.Label2.TabIndex = 368
        Me.Label2.Text = "Total:"
        '
        'lblCost
        '
        Me.lblCost.AutoSize = True
        Me.lblCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCost.Location = New System.Drawing.Point(303, 507)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(40, 17)
        Me.lblCost.TabIndex = 369
        Me.lblCost.Text = "Cost"
        '
        'lblSales
        '
        Me.lblSales.AutoSize = True
        Me.lblSales.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSales.Location = New System.Drawing.Point(528, 507)
        Me.lblSales.Name = "lblSales"
        Me.lblSales.Size = New System.Drawing.Size(48, 17)
        Me.lblSales.TabIndex = 370
        Me.lblSales.Text = "Sales"
        '
        'lblQty
        '
        Me.lblQty.AutoSize = True
        Me.lblQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.Location = New System.Drawing.Point(80, 507)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(33, 17)
        Me.lblQty.TabIndex = 371
        Me.lblQty.Text = "Qty"
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(789, 570)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(49, 57)
        Me.btnExport.TabIndex = 473
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'Movements
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblSales)
        Me.Controls.Add(Me.lblCost)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTotTransfersQty)
        Me.Controls.Add(Me.txtTotTransfersCost)
        Me.Controls.Add(Me.txtTotTransfersSale)
        Me.Controls.Add(Me.txtTotProformasQty)
        Me.Controls.Add(Me.txtTotProformasCost)
        Me.Controls.Add(Me.txtTotProformasSale)
        Me.Controls.Add(Me.btnGraph)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.txtTotDestructionsCost)
        Me.Controls.Add(Me.txtTotDestructionsSale)
        Me.Controls.Add(Me.txtTotReturnsCost)
        Me.Controls.Add(Me.txtTotReturnsSale)
        Me.Controls.Add(Me.txtTotPurchasesCost)
        Me.Controls.Add(Me.txtTotPurchasesSale)
        Me.Controls.Add(Me.txtTotSalesCost)
        Me.Controls.Add(Me.txtTotSalesSale)
        Me.Controls.Add(Me.txtTotDestructionsQty)
        Me.Controls.Add(Me.txtTotPurchasesQty)
        Me.Controls.Add(Me.txtTotReturnsQty)
        Me.Controls.Add(Me.txtTotSalesQty)
        Me.Controls.Add(Me.btnViewAll)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.txtTotItems)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.grdListMove)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Movements"
        CType(Me.grdListMove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelDates.ResumeLayout(False)
        Me.PanelDates.PerformLayout()
        Me.grBxDates.ResumeLayout(False)
        Me.grBxDates.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

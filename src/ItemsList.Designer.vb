Partial Class ItemsList
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtSup = New System.Windows.Forms.TextBox
        Me.txtTypNo = New System.Windows.Forms.TextBox
        Me.txtBrandNo = New System.Windows.Forms.TextBox
        Me.txtCountNo = New System.Windows.Forms.TextBox
        Me.ckBxTyp = New System.Windows.Forms.CheckBox
        Me.txtSupNo = New System.Windows.Forms.TextBox
        Me.btnTyp = New System.Windows.Forms.Button
        Me.ckBxBrand = New System.Windows.Forms.CheckBox
        Me.btnBrand = New System.Windows.Forms.Button
        Me.ckBxCount = New System.Windows.Forms.CheckBox
        Me.btnCount = New System.Windows.Forms.Button
        Me.ckBxSup = New System.Windows.Forms.CheckBox
        Me.btnSup = New System.Windows.Forms.Button
        Me.btnViewAll = New System.Windows.Forms.Button
        Me.txtBrand = New System.Windows.Forms.TextBox
        Me.txtTyp = New System.Windows.Forms.TextBox
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.txtTotQty = New System.Windows.Forms.TextBox
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.txtCount = New System.Windows.Forms.TextBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.btnViewDetails = New System.Windows.Forms.Button
        Me.grdListStock = New System.Windows.Forms.DataGridView
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.lblDateTo = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.PanelAdSearch = New System.Windows.Forms.Panel
        Me.txtBin = New System.Windows.Forms.TextBox
        Me.txtBinNo = New System.Windows.Forms.TextBox
        Me.ckBxBin = New System.Windows.Forms.CheckBox
        Me.btnBin = New System.Windows.Forms.Button
        Me.txtZone = New System.Windows.Forms.TextBox
        Me.txtZoneNo = New System.Windows.Forms.TextBox
        Me.ckBxZone = New System.Windows.Forms.CheckBox
        Me.btnZone = New System.Windows.Forms.Button
        Me.txtOrgName = New System.Windows.Forms.TextBox
        Me.txtItemName = New System.Windows.Forms.TextBox
        Me.btnItem = New System.Windows.Forms.Button
        Me.ckBxItem = New System.Windows.Forms.CheckBox
        Me.txtItemNo = New System.Windows.Forms.TextBox
        Me.btnOrg = New System.Windows.Forms.Button
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.txtFamily = New System.Windows.Forms.TextBox
        Me.txtWarehouseNo = New System.Windows.Forms.TextBox
        Me.txtFamilyNo = New System.Windows.Forms.TextBox
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ckBxAllZones = New System.Windows.Forms.CheckBox
        Me.cboAllowDisc = New System.Windows.Forms.ComboBox
        Me.ckBxExpFrmTo = New System.Windows.Forms.CheckBox
        Me.cboCurr = New System.Windows.Forms.ComboBox
        Me.cboNSSF = New System.Windows.Forms.ComboBox
        Me.ckBxNSSF = New System.Windows.Forms.CheckBox
        Me.cboProductions = New System.Windows.Forms.ComboBox
        Me.ckBxAllWarehouses = New System.Windows.Forms.CheckBox
        Me.lblTotalsIn = New System.Windows.Forms.Label
        Me.cboVat = New System.Windows.Forms.ComboBox
        Me.ckBxVAT = New System.Windows.Forms.CheckBox
        Me.ckBxExpiry = New System.Windows.Forms.CheckBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.txtPrice2 = New System.Windows.Forms.TextBox
        Me.cboPrice2 = New System.Windows.Forms.ComboBox
        Me.txtPrice1 = New System.Windows.Forms.TextBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.cboQty1 = New System.Windows.Forms.ComboBox
        Me.cboPrice1 = New System.Windows.Forms.ComboBox
        Me.txtQty1 = New System.Windows.Forms.TextBox
        Me.ckBxPrice = New System.Windows.Forms.CheckBox
        Me.cboQty2 = New System.Windows.Forms.ComboBox
        Me.txtQty2 = New System.Windows.Forms.TextBox
        Me.ckCostMoreThanSale = New System.Windows.Forms.CheckBox
        Me.ckBxQty = New System.Windows.Forms.CheckBox
        Me.ckBxOrg = New System.Windows.Forms.CheckBox
        Me.txtOrgNo = New System.Windows.Forms.TextBox
        Me.txtTotCost = New System.Windows.Forms.TextBox
        Me.txtTotSale = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.grBxMoveItem = New System.Windows.Forms.GroupBox
        Me.btnSaveOrder = New System.Windows.Forms.Button
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnLast = New System.Windows.Forms.Button
        Me.btnFirst = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBtnSaleCurr = New System.Windows.Forms.RadioButton
        Me.RBtnCostCurr = New System.Windows.Forms.RadioButton
        Me.RBtnNo = New System.Windows.Forms.RadioButton
        Me.RBtnName = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.GroupBoxSearch = New System.Windows.Forms.GroupBox
        Me.rBtnFilter = New System.Windows.Forms.RadioButton
        Me.RbtnSearch = New System.Windows.Forms.RadioButton
        Me.btnAddItem = New System.Windows.Forms.Button
        Me.btnDelItem = New System.Windows.Forms.Button
        Me.btnStock = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        CType(Me.grdListStock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelAdSearch.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.grBxMoveItem.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtSup
        '
        Me.txtSup.BackColor = System.Drawing.SystemColors.Window
        Me.txtSup.Location = New System.Drawing.Point(120, 30)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.txtSup.Size = New System.Drawing.Size(180, 20)
        Me.txtSup.TabIndex = 264
        '
        'txtTypNo
        '
        Me.txtTypNo.Location = New System.Drawing.Point(274, 3)
        Me.txtTypNo.Name = "txtTypNo"
        Me.txtTypNo.Size = New System.Drawing.Size(20, 20)
        Me.txtTypNo.TabIndex = 286
        '
        'txtBrandNo
        '
        Me.txtBrandNo.Location = New System.Drawing.Point(274, 84)
        Me.txtBrandNo.Name = "txtBrandNo"
        Me.txtBrandNo.Size = New System.Drawing.Size(20, 20)
        Me.txtBrandNo.TabIndex = 285
        '
        'txtCountNo
        '
        Me.txtCountNo.Location = New System.Drawing.Point(274, 57)
        Me.txtCountNo.Name = "txtCountNo"
        Me.txtCountNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCountNo.TabIndex = 284
        '
        'ckBxTyp
        '
        Me.ckBxTyp.AutoSize = True
        Me.ckBxTyp.Location = New System.Drawing.Point(3, 5)
        Me.ckBxTyp.Name = "ckBxTyp"
        Me.ckBxTyp.Size = New System.Drawing.Size(50, 17)
        Me.ckBxTyp.TabIndex = 274
        Me.ckBxTyp.Text = "Type"
        Me.ckBxTyp.UseVisualStyleBackColor = True
        '
        'txtSupNo
        '
        Me.txtSupNo.Location = New System.Drawing.Point(274, 30)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSupNo.TabIndex = 283
        '
        'btnTyp
        '
        Me.btnTyp.Enabled = False
        Me.btnTyp.Location = New System.Drawing.Point(86, 1)
        Me.btnTyp.Name = "btnTyp"
        Me.btnTyp.Size = New System.Drawing.Size(28, 23)
        Me.btnTyp.TabIndex = 272
        Me.btnTyp.Text = "O"
        Me.btnTyp.UseVisualStyleBackColor = True
        '
        'ckBxBrand
        '
        Me.ckBxBrand.AutoSize = True
        Me.ckBxBrand.Location = New System.Drawing.Point(3, 86)
        Me.ckBxBrand.Name = "ckBxBrand"
        Me.ckBxBrand.Size = New System.Drawing.Size(54, 17)
        Me.ckBxBrand.TabIndex = 271
        Me.ckBxBrand.Text = "Brand"
        Me.ckBxBrand.UseVisualStyleBackColor = True
        '
        'btnBrand
        '
        Me.btnBrand.Enabled = False
        Me.btnBrand.Location = New System.Drawing.Point(86, 82)
        Me.btnBrand.Name = "btnBrand"
        Me.btnBrand.Size = New System.Drawing.Size(28, 23)
        Me.btnBrand.TabIndex = 269
        Me.btnBrand.Text = "O"
        Me.btnBrand.UseVisualStyleBackColor = True
        '
        'ckBxCount
        '
        Me.ckBxCount.AutoSize = True
        Me.ckBxCount.Location = New System.Drawing.Point(3, 59)
        Me.ckBxCount.Name = "ckBxCount"
        Me.ckBxCount.Size = New System.Drawing.Size(62, 17)
        Me.ckBxCount.TabIndex = 268
        Me.ckBxCount.Text = "Country"
        Me.ckBxCount.UseVisualStyleBackColor = True
        '
        'btnCount
        '
        Me.btnCount.Enabled = False
        Me.btnCount.Location = New System.Drawing.Point(86, 55)
        Me.btnCount.Name = "btnCount"
        Me.btnCount.Size = New System.Drawing.Size(28, 23)
        Me.btnCount.TabIndex = 266
        Me.btnCount.Text = "O"
        Me.btnCount.UseVisualStyleBackColor = True
        '
        'ckBxSup
        '
        Me.ckBxSup.AutoSize = True
        Me.ckBxSup.Location = New System.Drawing.Point(3, 32)
        Me.ckBxSup.Name = "ckBxSup"
        Me.ckBxSup.Size = New System.Drawing.Size(64, 17)
        Me.ckBxSup.TabIndex = 265
        Me.ckBxSup.Text = "Supplier"
        Me.ckBxSup.UseVisualStyleBackColor = True
        '
        'btnSup
        '
        Me.btnSup.Enabled = False
        Me.btnSup.Location = New System.Drawing.Point(86, 28)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(28, 23)
        Me.btnSup.TabIndex = 263
        Me.btnSup.Text = "O"
        Me.btnSup.UseVisualStyleBackColor = True
        '
        'btnViewAll
        '
        Me.btnViewAll.Location = New System.Drawing.Point(571, 27)
        Me.btnViewAll.Name = "btnViewAll"
        Me.btnViewAll.Size = New System.Drawing.Size(53, 23)
        Me.btnViewAll.TabIndex = 326
        Me.btnViewAll.Text = "View All"
        Me.btnViewAll.UseVisualStyleBackColor = True
        Me.btnViewAll.Visible = False
        '
        'txtBrand
        '
        Me.txtBrand.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrand.Location = New System.Drawing.Point(120, 84)
        Me.txtBrand.Name = "txtBrand"
        Me.txtBrand.ReadOnly = True
        Me.txtBrand.Size = New System.Drawing.Size(180, 20)
        Me.txtBrand.TabIndex = 270
        '
        'txtTyp
        '
        Me.txtTyp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTyp.Location = New System.Drawing.Point(120, 3)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.ReadOnly = True
        Me.txtTyp.Size = New System.Drawing.Size(180, 20)
        Me.txtTyp.TabIndex = 273
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(115, 29)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(139, 20)
        Me.txtSearch.TabIndex = 324
        Me.txtSearch.Visible = False
        '
        'txtTotQty
        '
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQty.Location = New System.Drawing.Point(272, 5)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(248, 19)
        Me.txtTotQty.TabIndex = 320
        Me.txtTotQty.TabStop = False
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(4, 5)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(215, 19)
        Me.txtTotItems.TabIndex = 322
        Me.txtTotItems.TabStop = False
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCount.Location = New System.Drawing.Point(120, 57)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(180, 20)
        Me.txtCount.TabIndex = 267
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "MM/yyyy"
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(141, 93)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker1.Size = New System.Drawing.Size(67, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'btnViewDetails
        '
        Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
        Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDetails.Location = New System.Drawing.Point(629, 570)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
        Me.btnViewDetails.TabIndex = 253
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewDetails.UseVisualStyleBackColor = True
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
        Me.grdListStock.Location = New System.Drawing.Point(3, 53)
        Me.grdListStock.MultiSelect = False
        Me.grdListStock.Name = "grdListStock"
        Me.grdListStock.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdListStock.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdListStock.RowHeadersVisible = False
        Me.grdListStock.Size = New System.Drawing.Size(620, 490)
        Me.grdListStock.TabIndex = 313
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "MM/yyyy"
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(230, 93)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker2.Size = New System.Drawing.Size(67, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'lblDateTo
        '
        Me.lblDateTo.AutoSize = True
        Me.lblDateTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Location = New System.Drawing.Point(207, 95)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(23, 13)
        Me.lblDateTo.TabIndex = 252
        Me.lblDateTo.Text = "To:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 25)
        Me.Panel1.TabIndex = 318
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(242, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(455, 24)
        Me.lblTitle.TabIndex = 317
        Me.lblTitle.Text = "Items List"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 316
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'PanelAdSearch
        '
        Me.PanelAdSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAdSearch.Controls.Add(Me.txtBin)
        Me.PanelAdSearch.Controls.Add(Me.txtBinNo)
        Me.PanelAdSearch.Controls.Add(Me.ckBxBin)
        Me.PanelAdSearch.Controls.Add(Me.btnBin)
        Me.PanelAdSearch.Controls.Add(Me.txtZone)
        Me.PanelAdSearch.Controls.Add(Me.txtZoneNo)
        Me.PanelAdSearch.Controls.Add(Me.ckBxZone)
        Me.PanelAdSearch.Controls.Add(Me.btnZone)
        Me.PanelAdSearch.Controls.Add(Me.txtOrgName)
        Me.PanelAdSearch.Controls.Add(Me.txtItemName)
        Me.PanelAdSearch.Controls.Add(Me.btnItem)
        Me.PanelAdSearch.Controls.Add(Me.ckBxItem)
        Me.PanelAdSearch.Controls.Add(Me.txtItemNo)
        Me.PanelAdSearch.Controls.Add(Me.btnOrg)
        Me.PanelAdSearch.Controls.Add(Me.txtWarehouse)
        Me.PanelAdSearch.Controls.Add(Me.txtFamily)
        Me.PanelAdSearch.Controls.Add(Me.txtWarehouseNo)
        Me.PanelAdSearch.Controls.Add(Me.txtFamilyNo)
        Me.PanelAdSearch.Controls.Add(Me.ckBxWarehouse)
        Me.PanelAdSearch.Controls.Add(Me.btnWarehouse)
        Me.PanelAdSearch.Controls.Add(Me.ckBxFamily)
        Me.PanelAdSearch.Controls.Add(Me.btnFamily)
        Me.PanelAdSearch.Controls.Add(Me.txtGeneric)
        Me.PanelAdSearch.Controls.Add(Me.txtWtVol)
        Me.PanelAdSearch.Controls.Add(Me.txtForm)
        Me.PanelAdSearch.Controls.Add(Me.txtGenericNo)
        Me.PanelAdSearch.Controls.Add(Me.txtWtVolNo)
        Me.PanelAdSearch.Controls.Add(Me.txtFormNo)
        Me.PanelAdSearch.Controls.Add(Me.ckBxGeneric)
        Me.PanelAdSearch.Controls.Add(Me.btnGeneric)
        Me.PanelAdSearch.Controls.Add(Me.ckBxWtVol)
        Me.PanelAdSearch.Controls.Add(Me.btnWtVol)
        Me.PanelAdSearch.Controls.Add(Me.ckBxForm)
        Me.PanelAdSearch.Controls.Add(Me.btnForm)
        Me.PanelAdSearch.Controls.Add(Me.txtTyp)
        Me.PanelAdSearch.Controls.Add(Me.txtBrand)
        Me.PanelAdSearch.Controls.Add(Me.txtCount)
        Me.PanelAdSearch.Controls.Add(Me.txtSup)
        Me.PanelAdSearch.Controls.Add(Me.txtTypNo)
        Me.PanelAdSearch.Controls.Add(Me.txtBrandNo)
        Me.PanelAdSearch.Controls.Add(Me.txtCountNo)
        Me.PanelAdSearch.Controls.Add(Me.ckBxTyp)
        Me.PanelAdSearch.Controls.Add(Me.txtSupNo)
        Me.PanelAdSearch.Controls.Add(Me.btnTyp)
        Me.PanelAdSearch.Controls.Add(Me.ckBxBrand)
        Me.PanelAdSearch.Controls.Add(Me.btnBrand)
        Me.PanelAdSearch.Controls.Add(Me.ckBxCount)
        Me.PanelAdSearch.Controls.Add(Me.btnCount)
        Me.PanelAdSearch.Controls.Add(Me.ckBxSup)
        Me.PanelAdSearch.Controls.Add(Me.btnSup)
        Me.PanelAdSearch.Controls.Add(Me.GroupBox2)
        Me.PanelAdSearch.Controls.Add(Me.ckBxOrg)
        Me.PanelAdSearch.Controls.Add(Me.txtOrgNo)
        Me.PanelAdSearch.Location = New System.Drawing.Point(629, 53)
        Me.PanelAdSearch.Name = "PanelAdSearch"
        Me.PanelAdSearch.Size = New System.Drawing.Size(307, 513)
        Me.PanelAdSearch.TabIndex = 319
        '
        'txtBin
        '
        Me.txtBin.BackColor = System.Drawing.SystemColors.Window
        Me.txtBin.Location = New System.Drawing.Point(120, 246)
        Me.txtBin.Name = "txtBin"
        Me.txtBin.ReadOnly = True
        Me.txtBin.Size = New System.Drawing.Size(180, 20)
        Me.txtBin.TabIndex = 347
        '
        'txtBinNo
        '
        Me.txtBinNo.Location = New System.Drawing.Point(274, 246)
        Me.txtBinNo.Name = "txtBinNo"
        Me.txtBinNo.Size = New System.Drawing.Size(20, 20)
        Me.txtBinNo.TabIndex = 349
        '
        'ckBxBin
        '
        Me.ckBxBin.AutoSize = True
        Me.ckBxBin.Location = New System.Drawing.Point(3, 248)
        Me.ckBxBin.Name = "ckBxBin"
        Me.ckBxBin.Size = New System.Drawing.Size(41, 17)
        Me.ckBxBin.TabIndex = 348
        Me.ckBxBin.Text = "Bin"
        Me.ckBxBin.UseVisualStyleBackColor = True
        '
        'btnBin
        '
        Me.btnBin.Enabled = False
        Me.btnBin.Location = New System.Drawing.Point(86, 244)
        Me.btnBin.Name = "btnBin"
        Me.btnBin.Size = New System.Drawing.Size(28, 23)
        Me.btnBin.TabIndex = 346
        Me.btnBin.Text = "O"
        Me.btnBin.UseVisualStyleBackColor = True
        '
        'txtZone
        '
        Me.txtZone.BackColor = System.Drawing.SystemColors.Window
        Me.txtZone.Location = New System.Drawing.Point(120, 219)
        Me.txtZone.Name = "txtZone"
        Me.txtZone.ReadOnly = True
        Me.txtZone.Size = New System.Drawing.Size(180, 20)
        Me.txtZone.TabIndex = 343
        '
        'txtZoneNo
        '
        Me.txtZoneNo.Location = New System.Drawing.Point(274, 219)
        Me.txtZoneNo.Name = "txtZoneNo"
        Me.txtZoneNo.Size = New System.Drawing.Size(20, 20)
        Me.txtZoneNo.TabIndex = 345
        '
        'ckBxZone
        '
        Me.ckBxZone.AutoSize = True
        Me.ckBxZone.Location = New System.Drawing.Point(3, 221)
        Me.ckBxZone.Name = "ckBxZone"
        Me.ckBxZone.Size = New System.Drawing.Size(51, 17)
        Me.ckBxZone.TabIndex = 344
        Me.ckBxZone.Text = "Zone"
        Me.ckBxZone.UseVisualStyleBackColor = True
        '
        'btnZone
        '
        Me.btnZone.Enabled = False
        Me.btnZone.Location = New System.Drawing.Point(86, 217)
        Me.btnZone.Name = "btnZone"
        Me.btnZone.Size = New System.Drawing.Size(28, 23)
        Me.btnZone.TabIndex = 342
        Me.btnZone.Text = "O"
        Me.btnZone.UseVisualStyleBackColor = True
        '
        'txtOrgName
        '
        Me.txtOrgName.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrgName.Location = New System.Drawing.Point(120, 300)
        Me.txtOrgName.Name = "txtOrgName"
        Me.txtOrgName.ReadOnly = True
        Me.txtOrgName.Size = New System.Drawing.Size(180, 20)
        Me.txtOrgName.TabIndex = 335
        '
        'txtItemName
        '
        Me.txtItemName.BackColor = System.Drawing.SystemColors.Window
        Me.txtItemName.Location = New System.Drawing.Point(120, 327)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ReadOnly = True
        Me.txtItemName.Size = New System.Drawing.Size(180, 20)
        Me.txtItemName.TabIndex = 339
        '
        'btnItem
        '
        Me.btnItem.Enabled = False
        Me.btnItem.Location = New System.Drawing.Point(86, 325)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(28, 23)
        Me.btnItem.TabIndex = 338
        Me.btnItem.Text = "O"
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'ckBxItem
        '
        Me.ckBxItem.AutoSize = True
        Me.ckBxItem.Location = New System.Drawing.Point(3, 329)
        Me.ckBxItem.Name = "ckBxItem"
        Me.ckBxItem.Size = New System.Drawing.Size(46, 17)
        Me.ckBxItem.TabIndex = 340
        Me.ckBxItem.Text = "Item"
        Me.ckBxItem.UseVisualStyleBackColor = True
        '
        'txtItemNo
        '
        Me.txtItemNo.Location = New System.Drawing.Point(274, 327)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(20, 20)
        Me.txtItemNo.TabIndex = 341
        '
        'btnOrg
        '
        Me.btnOrg.Enabled = False
        Me.btnOrg.Location = New System.Drawing.Point(86, 298)
        Me.btnOrg.Name = "btnOrg"
        Me.btnOrg.Size = New System.Drawing.Size(28, 23)
        Me.btnOrg.TabIndex = 334
        Me.btnOrg.Text = "O"
        Me.btnOrg.UseVisualStyleBackColor = True
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.Window
        Me.txtWarehouse.Location = New System.Drawing.Point(120, 273)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(180, 20)
        Me.txtWarehouse.TabIndex = 330
        '
        'txtFamily
        '
        Me.txtFamily.BackColor = System.Drawing.SystemColors.Window
        Me.txtFamily.Location = New System.Drawing.Point(120, 192)
        Me.txtFamily.Name = "txtFamily"
        Me.txtFamily.ReadOnly = True
        Me.txtFamily.Size = New System.Drawing.Size(180, 20)
        Me.txtFamily.TabIndex = 327
        '
        'txtWarehouseNo
        '
        Me.txtWarehouseNo.Location = New System.Drawing.Point(274, 273)
        Me.txtWarehouseNo.Name = "txtWarehouseNo"
        Me.txtWarehouseNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWarehouseNo.TabIndex = 333
        '
        'txtFamilyNo
        '
        Me.txtFamilyNo.Location = New System.Drawing.Point(274, 192)
        Me.txtFamilyNo.Name = "txtFamilyNo"
        Me.txtFamilyNo.Size = New System.Drawing.Size(20, 20)
        Me.txtFamilyNo.TabIndex = 332
        '
        'ckBxWarehouse
        '
        Me.ckBxWarehouse.AutoSize = True
        Me.ckBxWarehouse.Location = New System.Drawing.Point(3, 275)
        Me.ckBxWarehouse.Name = "ckBxWarehouse"
        Me.ckBxWarehouse.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWarehouse.TabIndex = 331
        Me.ckBxWarehouse.Text = "Warehouse"
        Me.ckBxWarehouse.UseVisualStyleBackColor = True
        '
        'btnWarehouse
        '
        Me.btnWarehouse.Enabled = False
        Me.btnWarehouse.Location = New System.Drawing.Point(86, 271)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(28, 23)
        Me.btnWarehouse.TabIndex = 329
        Me.btnWarehouse.Text = "O"
        Me.btnWarehouse.UseVisualStyleBackColor = True
        '
        'ckBxFamily
        '
        Me.ckBxFamily.AutoSize = True
        Me.ckBxFamily.Location = New System.Drawing.Point(3, 194)
        Me.ckBxFamily.Name = "ckBxFamily"
        Me.ckBxFamily.Size = New System.Drawing.Size(65, 17)
        Me.ckBxFamily.TabIndex = 328
        Me.ckBxFamily.Text = "T.Family"
        Me.ckBxFamily.UseVisualStyleBackColor = True
        '
        'btnFamily
        '
        Me.btnFamily.Enabled = False
        Me.btnFamily.Location = New System.Drawing.Point(86, 190)
        Me.btnFamily.Name = "btnFamily"
        Me.btnFamily.Size = New System.Drawing.Size(28, 23)
        Me.btnFamily.TabIndex = 326
        Me.btnFamily.Text = "O"
        Me.btnFamily.UseVisualStyleBackColor = True
        '
        'txtGeneric
        '
        Me.txtGeneric.BackColor = System.Drawing.SystemColors.Window
        Me.txtGeneric.Location = New System.Drawing.Point(120, 165)
        Me.txtGeneric.Name = "txtGeneric"
        Me.txtGeneric.ReadOnly = True
        Me.txtGeneric.Size = New System.Drawing.Size(180, 20)
        Me.txtGeneric.TabIndex = 321
        '
        'txtWtVol
        '
        Me.txtWtVol.BackColor = System.Drawing.SystemColors.Window
        Me.txtWtVol.Location = New System.Drawing.Point(120, 138)
        Me.txtWtVol.Name = "txtWtVol"
        Me.txtWtVol.ReadOnly = True
        Me.txtWtVol.Size = New System.Drawing.Size(180, 20)
        Me.txtWtVol.TabIndex = 318
        '
        'txtForm
        '
        Me.txtForm.BackColor = System.Drawing.SystemColors.Window
        Me.txtForm.Location = New System.Drawing.Point(120, 111)
        Me.txtForm.Name = "txtForm"
        Me.txtForm.ReadOnly = True
        Me.txtForm.Size = New System.Drawing.Size(180, 20)
        Me.txtForm.TabIndex = 315
        '
        'txtGenericNo
        '
        Me.txtGenericNo.Location = New System.Drawing.Point(274, 165)
        Me.txtGenericNo.Name = "txtGenericNo"
        Me.txtGenericNo.Size = New System.Drawing.Size(20, 20)
        Me.txtGenericNo.TabIndex = 325
        '
        'txtWtVolNo
        '
        Me.txtWtVolNo.Location = New System.Drawing.Point(274, 138)
        Me.txtWtVolNo.Name = "txtWtVolNo"
        Me.txtWtVolNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWtVolNo.TabIndex = 324
        '
        'txtFormNo
        '
        Me.txtFormNo.Location = New System.Drawing.Point(274, 111)
        Me.txtFormNo.Name = "txtFormNo"
        Me.txtFormNo.Size = New System.Drawing.Size(20, 20)
        Me.txtFormNo.TabIndex = 323
        '
        'ckBxGeneric
        '
        Me.ckBxGeneric.AutoSize = True
        Me.ckBxGeneric.Location = New System.Drawing.Point(3, 167)
        Me.ckBxGeneric.Name = "ckBxGeneric"
        Me.ckBxGeneric.Size = New System.Drawing.Size(63, 17)
        Me.ckBxGeneric.TabIndex = 322
        Me.ckBxGeneric.Text = "Generic"
        Me.ckBxGeneric.UseVisualStyleBackColor = True
        '
        'btnGeneric
        '
        Me.btnGeneric.Enabled = False
        Me.btnGeneric.Location = New System.Drawing.Point(86, 163)
        Me.btnGeneric.Name = "btnGeneric"
        Me.btnGeneric.Size = New System.Drawing.Size(28, 23)
        Me.btnGeneric.TabIndex = 320
        Me.btnGeneric.Text = "O"
        Me.btnGeneric.UseVisualStyleBackColor = True
        '
        'ckBxWtVol
        '
        Me.ckBxWtVol.AutoSize = True
        Me.ckBxWtVol.Location = New System.Drawing.Point(3, 140)
        Me.ckBxWtVol.Name = "ckBxWtVol"
        Me.ckBxWtVol.Size = New System.Drawing.Size(70, 17)
        Me.ckBxWtVol.TabIndex = 319
        Me.ckBxWtVol.Text = "Wht. Vol."
        Me.ckBxWtVol.UseVisualStyleBackColor = True
        '
        'btnWtVol
        '
        Me.btnWtVol.Enabled = False
        Me.btnWtVol.Location = New System.Drawing.Point(86, 136)
        Me.btnWtVol.Name = "btnWtVol"
        Me.btnWtVol.Size = New System.Drawing.Size(28, 23)
        Me.btnWtVol.TabIndex = 317
        Me.btnWtVol.Text = "O"
        Me.btnWtVol.UseVisualStyleBackColor = True
        '
        'ckBxForm
        '
        Me.ckBxForm.AutoSize = True
        Me.ckBxForm.Location = New System.Drawing.Point(3, 113)
        Me.ckBxForm.Name = "ckBxForm"
        Me.ckBxForm.Size = New System.Drawing.Size(49, 17)
        Me.ckBxForm.TabIndex = 316
        Me.ckBxForm.Text = "Form"
        Me.ckBxForm.UseVisualStyleBackColor = True
        '
        'btnForm
        '
        Me.btnForm.Enabled = False
        Me.btnForm.Location = New System.Drawing.Point(86, 109)
        Me.btnForm.Name = "btnForm"
        Me.btnForm.Size = New System.Drawing.Size(28, 23)
        Me.btnForm.TabIndex = 314
        Me.btnForm.Text = "O"
        Me.btnForm.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ckBxAllZones)
        Me.GroupBox2.Controls.Add(Me.cboAllowDisc)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox2.Controls.Add(Me.ckBxExpFrmTo)
        Me.GroupBox2.Controls.Add(Me.cboCurr)
        Me.GroupBox2.Controls.Add(Me.cboNSSF)
        Me.GroupBox2.Controls.Add(Me.ckBxNSSF)
        Me.GroupBox2.Controls.Add(Me.cboProductions)
        Me.GroupBox2.Controls.Add(Me.ckBxAllWarehouses)
        Me.GroupBox2.Controls.Add(Me.lblTotalsIn)
        Me.GroupBox2.Controls.Add(Me.cboVat)
        Me.GroupBox2.Controls.Add(Me.ckBxVAT)
        Me.GroupBox2.Controls.Add(Me.ckBxExpiry)
        Me.GroupBox2.Controls.Add(Me.txtRate)
        Me.GroupBox2.Controls.Add(Me.txtPrice2)
        Me.GroupBox2.Controls.Add(Me.cboPrice2)
        Me.GroupBox2.Controls.Add(Me.txtPrice1)
        Me.GroupBox2.Controls.Add(Me.lblRate)
        Me.GroupBox2.Controls.Add(Me.cboQty1)
        Me.GroupBox2.Controls.Add(Me.cboPrice1)
        Me.GroupBox2.Controls.Add(Me.txtQty1)
        Me.GroupBox2.Controls.Add(Me.ckBxPrice)
        Me.GroupBox2.Controls.Add(Me.cboQty2)
        Me.GroupBox2.Controls.Add(Me.txtQty2)
        Me.GroupBox2.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox2.Controls.Add(Me.lblDateTo)
        Me.GroupBox2.Controls.Add(Me.ckCostMoreThanSale)
        Me.GroupBox2.Controls.Add(Me.ckBxQty)
        Me.GroupBox2.Location = New System.Drawing.Point(2, 344)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(300, 165)
        Me.GroupBox2.TabIndex = 314
        Me.GroupBox2.TabStop = False
        '
        'ckBxAllZones
        '
        Me.ckBxAllZones.AutoSize = True
        Me.ckBxAllZones.Location = New System.Drawing.Point(1, 144)
        Me.ckBxAllZones.Name = "ckBxAllZones"
        Me.ckBxAllZones.Size = New System.Drawing.Size(67, 17)
        Me.ckBxAllZones.TabIndex = 455
        Me.ckBxAllZones.Text = "Location"
        Me.ckBxAllZones.UseVisualStyleBackColor = True
        '
        'cboAllowDisc
        '
        Me.cboAllowDisc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllowDisc.FormattingEnabled = True
        Me.cboAllowDisc.Items.AddRange(New Object() {"All Discount", "Allowed", "Not Allowed"})
        Me.cboAllowDisc.Location = New System.Drawing.Point(84, 117)
        Me.cboAllowDisc.Name = "cboAllowDisc"
        Me.cboAllowDisc.Size = New System.Drawing.Size(79, 21)
        Me.cboAllowDisc.TabIndex = 454
        '
        'ckBxExpFrmTo
        '
        Me.ckBxExpFrmTo.AutoSize = True
        Me.ckBxExpFrmTo.Enabled = False
        Me.ckBxExpFrmTo.Location = New System.Drawing.Point(93, 95)
        Me.ckBxExpFrmTo.Name = "ckBxExpFrmTo"
        Me.ckBxExpFrmTo.Size = New System.Drawing.Size(52, 17)
        Me.ckBxExpFrmTo.TabIndex = 452
        Me.ckBxExpFrmTo.Text = "From:"
        Me.ckBxExpFrmTo.UseVisualStyleBackColor = True
        '
        'cboCurr
        '
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(119, 141)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(70, 21)
        Me.cboCurr.TabIndex = 444
        Me.cboCurr.Visible = False
        '
        'cboNSSF
        '
        Me.cboNSSF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNSSF.Enabled = False
        Me.cboNSSF.FormattingEnabled = True
        Me.cboNSSF.Items.AddRange(New Object() {"All", "Covered", "Not Covered"})
        Me.cboNSSF.Location = New System.Drawing.Point(217, 119)
        Me.cboNSSF.Name = "cboNSSF"
        Me.cboNSSF.Size = New System.Drawing.Size(79, 21)
        Me.cboNSSF.TabIndex = 451
        '
        'ckBxNSSF
        '
        Me.ckBxNSSF.AutoSize = True
        Me.ckBxNSSF.Location = New System.Drawing.Point(168, 122)
        Me.ckBxNSSF.Name = "ckBxNSSF"
        Me.ckBxNSSF.Size = New System.Drawing.Size(54, 17)
        Me.ckBxNSSF.TabIndex = 450
        Me.ckBxNSSF.Text = "NSSF"
        Me.ckBxNSSF.UseVisualStyleBackColor = True
        '
        'cboProductions
        '
        Me.cboProductions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProductions.FormattingEnabled = True
        Me.cboProductions.Items.AddRange(New Object() {"All Items", "Final Products", "Raw Materials"})
        Me.cboProductions.Location = New System.Drawing.Point(180, 66)
        Me.cboProductions.Name = "cboProductions"
        Me.cboProductions.Size = New System.Drawing.Size(114, 21)
        Me.cboProductions.TabIndex = 449
        Me.cboProductions.Visible = False
        '
        'ckBxAllWarehouses
        '
        Me.ckBxAllWarehouses.AutoSize = True
        Me.ckBxAllWarehouses.Location = New System.Drawing.Point(2, 121)
        Me.ckBxAllWarehouses.Name = "ckBxAllWarehouses"
        Me.ckBxAllWarehouses.Size = New System.Drawing.Size(86, 17)
        Me.ckBxAllWarehouses.TabIndex = 448
        Me.ckBxAllWarehouses.Text = "Warehouses"
        Me.ckBxAllWarehouses.UseVisualStyleBackColor = True
        '
        'lblTotalsIn
        '
        Me.lblTotalsIn.AutoSize = True
        Me.lblTotalsIn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalsIn.Location = New System.Drawing.Point(68, 144)
        Me.lblTotalsIn.Name = "lblTotalsIn"
        Me.lblTotalsIn.Size = New System.Drawing.Size(53, 16)
        Me.lblTotalsIn.TabIndex = 345
        Me.lblTotalsIn.Text = "Total in:"
        Me.lblTotalsIn.Visible = False
        '
        'cboVat
        '
        Me.cboVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVat.Enabled = False
        Me.cboVat.FormattingEnabled = True
        Me.cboVat.Items.AddRange(New Object() {"Taxable/None-taxable", "Taxable", "None-taxable"})
        Me.cboVat.Location = New System.Drawing.Point(53, 66)
        Me.cboVat.Name = "cboVat"
        Me.cboVat.Size = New System.Drawing.Size(110, 21)
        Me.cboVat.TabIndex = 346
        '
        'ckBxVAT
        '
        Me.ckBxVAT.AutoSize = True
        Me.ckBxVAT.Location = New System.Drawing.Point(3, 68)
        Me.ckBxVAT.Name = "ckBxVAT"
        Me.ckBxVAT.Size = New System.Drawing.Size(47, 17)
        Me.ckBxVAT.TabIndex = 345
        Me.ckBxVAT.Text = "VAT"
        Me.ckBxVAT.UseVisualStyleBackColor = True
        '
        'ckBxExpiry
        '
        Me.ckBxExpiry.AutoSize = True
        Me.ckBxExpiry.Location = New System.Drawing.Point(3, 95)
        Me.ckBxExpiry.Name = "ckBxExpiry"
        Me.ckBxExpiry.Size = New System.Drawing.Size(80, 17)
        Me.ckBxExpiry.TabIndex = 344
        Me.ckBxExpiry.Text = "Expiry Date"
        Me.ckBxExpiry.UseVisualStyleBackColor = True
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(227, 144)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(68, 15)
        Me.txtRate.TabIndex = 446
        Me.txtRate.TabStop = False
        Me.txtRate.Visible = False
        '
        'txtPrice2
        '
        Me.txtPrice2.Enabled = False
        Me.txtPrice2.Location = New System.Drawing.Point(232, 38)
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
        Me.cboPrice2.Location = New System.Drawing.Point(177, 38)
        Me.cboPrice2.Name = "cboPrice2"
        Me.cboPrice2.Size = New System.Drawing.Size(50, 21)
        Me.cboPrice2.TabIndex = 342
        '
        'txtPrice1
        '
        Me.txtPrice1.Enabled = False
        Me.txtPrice1.Location = New System.Drawing.Point(109, 39)
        Me.txtPrice1.Name = "txtPrice1"
        Me.txtPrice1.Size = New System.Drawing.Size(65, 20)
        Me.txtPrice1.TabIndex = 341
        Me.txtPrice1.Text = "0"
        Me.txtPrice1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(190, 144)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(39, 16)
        Me.lblRate.TabIndex = 447
        Me.lblRate.Text = "Rate:"
        Me.lblRate.Visible = False
        '
        'cboQty1
        '
        Me.cboQty1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQty1.Enabled = False
        Me.cboQty1.FormattingEnabled = True
        Me.cboQty1.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboQty1.Location = New System.Drawing.Point(43, 12)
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
        Me.cboPrice1.Location = New System.Drawing.Point(54, 39)
        Me.cboPrice1.Name = "cboPrice1"
        Me.cboPrice1.Size = New System.Drawing.Size(50, 21)
        Me.cboPrice1.TabIndex = 340
        '
        'txtQty1
        '
        Me.txtQty1.Enabled = False
        Me.txtQty1.Location = New System.Drawing.Point(96, 12)
        Me.txtQty1.Name = "txtQty1"
        Me.txtQty1.Size = New System.Drawing.Size(32, 20)
        Me.txtQty1.TabIndex = 336
        Me.txtQty1.Text = "0"
        Me.txtQty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckBxPrice
        '
        Me.ckBxPrice.AutoSize = True
        Me.ckBxPrice.Location = New System.Drawing.Point(3, 42)
        Me.ckBxPrice.Name = "ckBxPrice"
        Me.ckBxPrice.Size = New System.Drawing.Size(50, 17)
        Me.ckBxPrice.TabIndex = 339
        Me.ckBxPrice.Text = "Price"
        Me.ckBxPrice.UseVisualStyleBackColor = True
        '
        'cboQty2
        '
        Me.cboQty2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQty2.Enabled = False
        Me.cboQty2.FormattingEnabled = True
        Me.cboQty2.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboQty2.Location = New System.Drawing.Point(130, 11)
        Me.cboQty2.Name = "cboQty2"
        Me.cboQty2.Size = New System.Drawing.Size(50, 21)
        Me.cboQty2.TabIndex = 337
        '
        'txtQty2
        '
        Me.txtQty2.Enabled = False
        Me.txtQty2.Location = New System.Drawing.Point(183, 11)
        Me.txtQty2.Name = "txtQty2"
        Me.txtQty2.Size = New System.Drawing.Size(32, 20)
        Me.txtQty2.TabIndex = 338
        Me.txtQty2.Text = "0"
        Me.txtQty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckCostMoreThanSale
        '
        Me.ckCostMoreThanSale.AutoSize = True
        Me.ckCostMoreThanSale.Location = New System.Drawing.Point(218, 14)
        Me.ckCostMoreThanSale.Name = "ckCostMoreThanSale"
        Me.ckCostMoreThanSale.Size = New System.Drawing.Size(80, 17)
        Me.ckCostMoreThanSale.TabIndex = 453
        Me.ckCostMoreThanSale.Text = "Cost > Sale"
        Me.ckCostMoreThanSale.UseVisualStyleBackColor = True
        '
        'ckBxQty
        '
        Me.ckBxQty.AutoSize = True
        Me.ckBxQty.Location = New System.Drawing.Point(3, 15)
        Me.ckBxQty.Name = "ckBxQty"
        Me.ckBxQty.Size = New System.Drawing.Size(42, 17)
        Me.ckBxQty.TabIndex = 334
        Me.ckBxQty.Text = "Qty"
        Me.ckBxQty.UseVisualStyleBackColor = True
        '
        'ckBxOrg
        '
        Me.ckBxOrg.AutoSize = True
        Me.ckBxOrg.Location = New System.Drawing.Point(3, 302)
        Me.ckBxOrg.Name = "ckBxOrg"
        Me.ckBxOrg.Size = New System.Drawing.Size(85, 17)
        Me.ckBxOrg.TabIndex = 336
        Me.ckBxOrg.Text = "Organization"
        Me.ckBxOrg.UseVisualStyleBackColor = True
        '
        'txtOrgNo
        '
        Me.txtOrgNo.Location = New System.Drawing.Point(274, 300)
        Me.txtOrgNo.Name = "txtOrgNo"
        Me.txtOrgNo.Size = New System.Drawing.Size(20, 20)
        Me.txtOrgNo.TabIndex = 337
        '
        'txtTotCost
        '
        Me.txtTotCost.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotCost.Location = New System.Drawing.Point(4, 39)
        Me.txtTotCost.Name = "txtTotCost"
        Me.txtTotCost.ReadOnly = True
        Me.txtTotCost.Size = New System.Drawing.Size(295, 19)
        Me.txtTotCost.TabIndex = 327
        Me.txtTotCost.TabStop = False
        '
        'txtTotSale
        '
        Me.txtTotSale.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotSale.Location = New System.Drawing.Point(308, 39)
        Me.txtTotSale.Name = "txtTotSale"
        Me.txtTotSale.ReadOnly = True
        Me.txtTotSale.Size = New System.Drawing.Size(304, 19)
        Me.txtTotSale.TabIndex = 329
        Me.txtTotSale.TabStop = False
        Me.txtTotSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.grBxMoveItem)
        Me.Panel3.Controls.Add(Me.txtTotCost)
        Me.Panel3.Controls.Add(Me.txtTotSale)
        Me.Panel3.Controls.Add(Me.txtTotItems)
        Me.Panel3.Controls.Add(Me.txtTotQty)
        Me.Panel3.Location = New System.Drawing.Point(3, 546)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(620, 80)
        Me.Panel3.TabIndex = 331
        '
        'grBxMoveItem
        '
        Me.grBxMoveItem.Controls.Add(Me.btnSaveOrder)
        Me.grBxMoveItem.Controls.Add(Me.btnUp)
        Me.grBxMoveItem.Controls.Add(Me.btnLast)
        Me.grBxMoveItem.Controls.Add(Me.btnFirst)
        Me.grBxMoveItem.Controls.Add(Me.btnDown)
        Me.grBxMoveItem.Location = New System.Drawing.Point(371, 6)
        Me.grBxMoveItem.Name = "grBxMoveItem"
        Me.grBxMoveItem.Size = New System.Drawing.Size(241, 67)
        Me.grBxMoveItem.TabIndex = 519
        Me.grBxMoveItem.TabStop = False
        Me.grBxMoveItem.Text = "Move Item to"
        Me.grBxMoveItem.Visible = False
        '
        'btnSaveOrder
        '
        Me.btnSaveOrder.ForeColor = System.Drawing.Color.Blue
        Me.btnSaveOrder.Location = New System.Drawing.Point(185, 25)
        Me.btnSaveOrder.Name = "btnSaveOrder"
        Me.btnSaveOrder.Size = New System.Drawing.Size(50, 23)
        Me.btnSaveOrder.TabIndex = 518
        Me.btnSaveOrder.Text = "Save"
        Me.btnSaveOrder.UseVisualStyleBackColor = True
        Me.btnSaveOrder.Visible = False
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(58, 14)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(50, 23)
        Me.btnUp.TabIndex = 514
        Me.btnUp.Text = "Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnLast
        '
        Me.btnLast.Location = New System.Drawing.Point(108, 25)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(50, 23)
        Me.btnLast.TabIndex = 517
        Me.btnLast.Text = "Last"
        Me.btnLast.UseVisualStyleBackColor = True
        '
        'btnFirst
        '
        Me.btnFirst.Location = New System.Drawing.Point(8, 25)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(50, 23)
        Me.btnFirst.TabIndex = 515
        Me.btnFirst.Text = "First"
        Me.btnFirst.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(58, 40)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(50, 23)
        Me.btnDown.TabIndex = 516
        Me.btnDown.Text = "Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBtnSaleCurr)
        Me.GroupBox1.Controls.Add(Me.RBtnCostCurr)
        Me.GroupBox1.Controls.Add(Me.RBtnNo)
        Me.GroupBox1.Controls.Add(Me.RBtnName)
        Me.GroupBox1.Location = New System.Drawing.Point(256, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 27)
        Me.GroupBox1.TabIndex = 332
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'RBtnSaleCurr
        '
        Me.RBtnSaleCurr.AutoSize = True
        Me.RBtnSaleCurr.Location = New System.Drawing.Point(238, 8)
        Me.RBtnSaleCurr.Name = "RBtnSaleCurr"
        Me.RBtnSaleCurr.Size = New System.Drawing.Size(71, 17)
        Me.RBtnSaleCurr.TabIndex = 6
        Me.RBtnSaleCurr.TabStop = True
        Me.RBtnSaleCurr.Text = "Sale Curr."
        Me.RBtnSaleCurr.UseVisualStyleBackColor = True
        '
        'RBtnCostCurr
        '
        Me.RBtnCostCurr.AutoSize = True
        Me.RBtnCostCurr.Location = New System.Drawing.Point(169, 8)
        Me.RBtnCostCurr.Name = "RBtnCostCurr"
        Me.RBtnCostCurr.Size = New System.Drawing.Size(71, 17)
        Me.RBtnCostCurr.TabIndex = 5
        Me.RBtnCostCurr.TabStop = True
        Me.RBtnCostCurr.Text = "Cost Curr."
        Me.RBtnCostCurr.UseVisualStyleBackColor = True
        '
        'RBtnNo
        '
        Me.RBtnNo.AutoSize = True
        Me.RBtnNo.Location = New System.Drawing.Point(104, 8)
        Me.RBtnNo.Name = "RBtnNo"
        Me.RBtnNo.Size = New System.Drawing.Size(50, 17)
        Me.RBtnNo.TabIndex = 4
        Me.RBtnNo.TabStop = True
        Me.RBtnNo.Text = "Code"
        Me.RBtnNo.UseVisualStyleBackColor = True
        '
        'RBtnName
        '
        Me.RBtnName.AutoSize = True
        Me.RBtnName.Checked = True
        Me.RBtnName.Location = New System.Drawing.Point(5, 8)
        Me.RBtnName.Name = "RBtnName"
        Me.RBtnName.Size = New System.Drawing.Size(93, 17)
        Me.RBtnName.TabIndex = 3
        Me.RBtnName.TabStop = True
        Me.RBtnName.Text = "By Description"
        Me.RBtnName.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(724, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 17)
        Me.Label1.TabIndex = 333
        Me.Label1.Text = "Advanced Search"
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(692, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 360
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'GroupBoxSearch
        '
        Me.GroupBoxSearch.Controls.Add(Me.rBtnFilter)
        Me.GroupBoxSearch.Controls.Add(Me.RbtnSearch)
        Me.GroupBoxSearch.Location = New System.Drawing.Point(2, 21)
        Me.GroupBoxSearch.Name = "GroupBoxSearch"
        Me.GroupBoxSearch.Size = New System.Drawing.Size(112, 29)
        Me.GroupBoxSearch.TabIndex = 361
        Me.GroupBoxSearch.TabStop = False
        Me.GroupBoxSearch.Visible = False
        '
        'rBtnFilter
        '
        Me.rBtnFilter.AutoSize = True
        Me.rBtnFilter.Location = New System.Drawing.Point(4, 9)
        Me.rBtnFilter.Name = "rBtnFilter"
        Me.rBtnFilter.Size = New System.Drawing.Size(47, 17)
        Me.rBtnFilter.TabIndex = 1
        Me.rBtnFilter.Text = "Filter"
        Me.rBtnFilter.UseVisualStyleBackColor = True
        '
        'RbtnSearch
        '
        Me.RbtnSearch.AutoSize = True
        Me.RbtnSearch.Checked = True
        Me.RbtnSearch.Location = New System.Drawing.Point(51, 9)
        Me.RbtnSearch.Name = "RbtnSearch"
        Me.RbtnSearch.Size = New System.Drawing.Size(59, 17)
        Me.RbtnSearch.TabIndex = 0
        Me.RbtnSearch.TabStop = True
        Me.RbtnSearch.Text = "Search"
        Me.RbtnSearch.UseVisualStyleBackColor = True
        '
        'btnAddItem
        '
        Me.btnAddItem.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.btnAddItem.Location = New System.Drawing.Point(630, 26)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Size = New System.Drawing.Size(22, 24)
        Me.btnAddItem.TabIndex = 362
        Me.btnAddItem.Text = "+"
        Me.btnAddItem.UseVisualStyleBackColor = True
        Me.btnAddItem.Visible = False
        '
        'btnDelItem
        '
        Me.btnDelItem.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelItem.ForeColor = System.Drawing.Color.Red
        Me.btnDelItem.Location = New System.Drawing.Point(654, 26)
        Me.btnDelItem.Name = "btnDelItem"
        Me.btnDelItem.Size = New System.Drawing.Size(22, 24)
        Me.btnDelItem.TabIndex = 363
        Me.btnDelItem.Text = "-"
        Me.btnDelItem.UseVisualStyleBackColor = True
        Me.btnDelItem.Visible = False
        '
        'btnStock
        '
        Me.btnStock.Enabled = False
        Me.btnStock.ForeColor = System.Drawing.Color.Red
        Me.btnStock.Image = My.Resources.Resources.STOC
        Me.btnStock.Location = New System.Drawing.Point(822, 570)
        Me.btnStock.Name = "btnStock"
        Me.btnStock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnStock.Size = New System.Drawing.Size(57, 57)
        Me.btnStock.TabIndex = 364
        Me.btnStock.Text = "&Stock"
        Me.btnStock.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStock.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(755, 570)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 474
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'ItemsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnStock)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBoxSearch)
        Me.Controls.Add(Me.btnAddItem)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnViewAll)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.grdListStock)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.PanelAdSearch)
        Me.Controls.Add(Me.btnDelItem)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ItemsList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "ListofItems"
        CType(Me.grdListStock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.PanelAdSearch.ResumeLayout(False)
        Me.PanelAdSearch.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.grBxMoveItem.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxSearch.ResumeLayout(False)
        Me.GroupBoxSearch.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

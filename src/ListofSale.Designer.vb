Partial Class ListofSale
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblDate = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.grdListSale = New System.Windows.Forms.DataGridView
        Me.grdSettl = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.lblSettlement = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PanelTime = New System.Windows.Forms.Panel
        Me.Time1 = New System.Windows.Forms.DateTimePicker
        Me.Time2 = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSalesman = New System.Windows.Forms.TextBox
        Me.txtSalesmanNo = New System.Windows.Forms.TextBox
        Me.ckBxSalesman = New System.Windows.Forms.CheckBox
        Me.btnSalesman = New System.Windows.Forms.Button
        Me.ckItemsNotSold = New System.Windows.Forms.CheckBox
        Me.cboStation = New System.Windows.Forms.ComboBox
        Me.GroupBoxSaleReturn = New System.Windows.Forms.GroupBox
        Me.rBtnReturns = New System.Windows.Forms.RadioButton
        Me.rBtnSales = New System.Windows.Forms.RadioButton
        Me.rBtnSaleReturn = New System.Windows.Forms.RadioButton
        Me.rBtnSumSalesReturns = New System.Windows.Forms.RadioButton
        Me.PanelGroup = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RBtnStock = New System.Windows.Forms.RadioButton
        Me.RBtnType = New System.Windows.Forms.RadioButton
        Me.RBtnSup = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RbtnYear = New System.Windows.Forms.RadioButton
        Me.RbtnMonth = New System.Windows.Forms.RadioButton
        Me.RbtnDate = New System.Windows.Forms.RadioButton
        Me.RbtnAll = New System.Windows.Forms.RadioButton
        Me.ckBxDivisionBy = New System.Windows.Forms.CheckBox
        Me.PanelDate = New System.Windows.Forms.Panel
        Me.ckBxReqDateTime = New System.Windows.Forms.CheckBox
        Me.ckBxReqDate = New System.Windows.Forms.CheckBox
        Me.DateTimePicker0 = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.txtWarehouseNo = New System.Windows.Forms.TextBox
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox
        Me.btnWarehouse = New System.Windows.Forms.Button
        Me.ckBxReqTime = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RbtnSummary = New System.Windows.Forms.RadioButton
        Me.RbtnDetails = New System.Windows.Forms.RadioButton
        Me.txtTyp = New System.Windows.Forms.TextBox
        Me.txtBrand = New System.Windows.Forms.TextBox
        Me.txtCount = New System.Windows.Forms.TextBox
        Me.txtSup = New System.Windows.Forms.TextBox
        Me.txtCli = New System.Windows.Forms.TextBox
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.txtTypNo = New System.Windows.Forms.TextBox
        Me.txtBrandNo = New System.Windows.Forms.TextBox
        Me.ckBxStation = New System.Windows.Forms.CheckBox
        Me.txtCountNo = New System.Windows.Forms.TextBox
        Me.ckBxTyp = New System.Windows.Forms.CheckBox
        Me.txtSupNo = New System.Windows.Forms.TextBox
        Me.btnTyp = New System.Windows.Forms.Button
        Me.txtCliNo = New System.Windows.Forms.TextBox
        Me.ckBxBrand = New System.Windows.Forms.CheckBox
        Me.txtEmpNo = New System.Windows.Forms.TextBox
        Me.btnBrand = New System.Windows.Forms.Button
        Me.ckBxCount = New System.Windows.Forms.CheckBox
        Me.btnCount = New System.Windows.Forms.Button
        Me.ckBxSup = New System.Windows.Forms.CheckBox
        Me.btnSup = New System.Windows.Forms.Button
        Me.ckBxCli = New System.Windows.Forms.CheckBox
        Me.btnCli = New System.Windows.Forms.Button
        Me.ckBxEmp = New System.Windows.Forms.CheckBox
        Me.btnEmp = New System.Windows.Forms.Button
        Me.ckBxCreditors = New System.Windows.Forms.CheckBox
        Me.btnGraph = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnViewDetails = New System.Windows.Forms.Button
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.lblTotQty = New System.Windows.Forms.Label
        Me.txtTotQty = New System.Windows.Forms.TextBox
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.lblTotSalesTTC = New System.Windows.Forms.Label
        Me.lblTotCollections = New System.Windows.Forms.Label
        Me.lblTopItems = New System.Windows.Forms.Label
        Me.txtTopItems = New System.Windows.Forms.TextBox
        Me.nupTopPercent = New System.Windows.Forms.NumericUpDown
        Me.lblPercentOfReport = New System.Windows.Forms.Label
        Me.lblTotCost = New System.Windows.Forms.Label
        Me.ckAvgMonth = New System.Windows.Forms.CheckBox
        Me.ckQtyMin = New System.Windows.Forms.CheckBox
        Me.ckProfit = New System.Windows.Forms.CheckBox
        Me.ckSalesPer = New System.Windows.Forms.CheckBox
        Me.ckCumulativePer = New System.Windows.Forms.CheckBox
        Me.cKQtyStock = New System.Windows.Forms.CheckBox
        Me.ckCost = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rBtnFilter = New System.Windows.Forms.RadioButton
        Me.RbtnSearch = New System.Windows.Forms.RadioButton
        Me.nupCumulativePer = New System.Windows.Forms.NumericUpDown
        Me.PanelForDetails = New System.Windows.Forms.Panel
        Me.lblTotProfit = New System.Windows.Forms.Label
        Me.lblTotSalesTHT = New System.Windows.Forms.Label
        Me.lblTotVAT = New System.Windows.Forms.Label
        Me.ckBxPrintSettl = New System.Windows.Forms.CheckBox
        Me.ckInvoicesCostsSales = New System.Windows.Forms.CheckBox
        Me.nupCostSalePercent = New System.Windows.Forms.NumericUpDown
        Me.cboCurr = New System.Windows.Forms.ComboBox
        Me.txtRate = New System.Windows.Forms.TextBox
        CType(Me.grdListSale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSettl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelTime.SuspendLayout()
        Me.GroupBoxSaleReturn.SuspendLayout()
        Me.PanelGroup.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PanelDate.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupTopPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nupCumulativePer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelForDetails.SuspendLayout()
        CType(Me.nupCostSalePercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(5, 4)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(45, 16)
        Me.lblDate.TabIndex = 248
        Me.lblDate.Text = "From:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(49, 2)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'grdListSale
        '
        Me.grdListSale.AllowUserToAddRows = False
        Me.grdListSale.AllowUserToDeleteRows = False
        Me.grdListSale.AllowUserToResizeRows = False
        Me.grdListSale.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdListSale.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdListSale.Location = New System.Drawing.Point(1, 82)
        Me.grdListSale.MultiSelect = False
        Me.grdListSale.Name = "grdListSale"
        Me.grdListSale.ReadOnly = True
        Me.grdListSale.RowHeadersVisible = False
        Me.grdListSale.Size = New System.Drawing.Size(685, 345)
        Me.grdListSale.TabIndex = 249
        '
        'grdSettl
        '
        Me.grdSettl.AllowUserToAddRows = False
        Me.grdSettl.AllowUserToDeleteRows = False
        Me.grdSettl.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSettl.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSettl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSettl.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdSettl.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSettl.Location = New System.Drawing.Point(3, 449)
        Me.grdSettl.MultiSelect = False
        Me.grdSettl.Name = "grdSettl"
        Me.grdSettl.ReadOnly = True
        Me.grdSettl.RowHeadersVisible = False
        Me.grdSettl.Size = New System.Drawing.Size(353, 177)
        Me.grdSettl.TabIndex = 250
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 16)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "To:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(49, 28)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker2.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'lblSettlement
        '
        Me.lblSettlement.AutoSize = True
        Me.lblSettlement.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettlement.Location = New System.Drawing.Point(126, 429)
        Me.lblSettlement.Name = "lblSettlement"
        Me.lblSettlement.Size = New System.Drawing.Size(97, 20)
        Me.lblSettlement.TabIndex = 254
        Me.lblSettlement.Text = "Settlement"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 569)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 255
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(406, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(127, 24)
        Me.lblTitle.TabIndex = 256
        Me.lblTitle.Text = "List of Sales"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 25)
        Me.Panel1.TabIndex = 257
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PanelTime)
        Me.Panel2.Controls.Add(Me.txtSalesman)
        Me.Panel2.Controls.Add(Me.txtSalesmanNo)
        Me.Panel2.Controls.Add(Me.ckBxSalesman)
        Me.Panel2.Controls.Add(Me.btnSalesman)
        Me.Panel2.Controls.Add(Me.ckItemsNotSold)
        Me.Panel2.Controls.Add(Me.cboStation)
        Me.Panel2.Controls.Add(Me.GroupBoxSaleReturn)
        Me.Panel2.Controls.Add(Me.PanelGroup)
        Me.Panel2.Controls.Add(Me.ckBxDivisionBy)
        Me.Panel2.Controls.Add(Me.PanelDate)
        Me.Panel2.Controls.Add(Me.ckBxReqDateTime)
        Me.Panel2.Controls.Add(Me.ckBxReqDate)
        Me.Panel2.Controls.Add(Me.DateTimePicker0)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtWarehouse)
        Me.Panel2.Controls.Add(Me.txtWarehouseNo)
        Me.Panel2.Controls.Add(Me.ckBxWarehouse)
        Me.Panel2.Controls.Add(Me.btnWarehouse)
        Me.Panel2.Controls.Add(Me.ckBxReqTime)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.txtTyp)
        Me.Panel2.Controls.Add(Me.txtBrand)
        Me.Panel2.Controls.Add(Me.txtCount)
        Me.Panel2.Controls.Add(Me.txtSup)
        Me.Panel2.Controls.Add(Me.txtCli)
        Me.Panel2.Controls.Add(Me.txtEmp)
        Me.Panel2.Controls.Add(Me.txtTypNo)
        Me.Panel2.Controls.Add(Me.txtBrandNo)
        Me.Panel2.Controls.Add(Me.ckBxStation)
        Me.Panel2.Controls.Add(Me.txtCountNo)
        Me.Panel2.Controls.Add(Me.ckBxTyp)
        Me.Panel2.Controls.Add(Me.txtSupNo)
        Me.Panel2.Controls.Add(Me.btnTyp)
        Me.Panel2.Controls.Add(Me.txtCliNo)
        Me.Panel2.Controls.Add(Me.txtEmpNo)
        Me.Panel2.Controls.Add(Me.btnBrand)
        Me.Panel2.Controls.Add(Me.ckBxCount)
        Me.Panel2.Controls.Add(Me.btnCount)
        Me.Panel2.Controls.Add(Me.ckBxSup)
        Me.Panel2.Controls.Add(Me.btnSup)
        Me.Panel2.Controls.Add(Me.ckBxCli)
        Me.Panel2.Controls.Add(Me.btnCli)
        Me.Panel2.Controls.Add(Me.ckBxEmp)
        Me.Panel2.Controls.Add(Me.btnEmp)
        Me.Panel2.Controls.Add(Me.ckBxBrand)
        Me.Panel2.Location = New System.Drawing.Point(688, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(253, 536)
        Me.Panel2.TabIndex = 259
        '
        'PanelTime
        '
        Me.PanelTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTime.Controls.Add(Me.Time1)
        Me.PanelTime.Controls.Add(Me.Time2)
        Me.PanelTime.Controls.Add(Me.Label4)
        Me.PanelTime.Controls.Add(Me.Label5)
        Me.PanelTime.Enabled = False
        Me.PanelTime.Location = New System.Drawing.Point(1, 121)
        Me.PanelTime.Name = "PanelTime"
        Me.PanelTime.Size = New System.Drawing.Size(243, 30)
        Me.PanelTime.TabIndex = 315
        '
        'Time1
        '
        Me.Time1.CustomFormat = "hh:mm tt"
        Me.Time1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time1.Location = New System.Drawing.Point(50, 4)
        Me.Time1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Time1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Time1.Name = "Time1"
        Me.Time1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Time1.ShowUpDown = True
        Me.Time1.Size = New System.Drawing.Size(71, 20)
        Me.Time1.TabIndex = 316
        '
        'Time2
        '
        Me.Time2.CustomFormat = "hh:mm tt"
        Me.Time2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time2.Location = New System.Drawing.Point(161, 4)
        Me.Time2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Time2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Time2.Name = "Time2"
        Me.Time2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Time2.ShowUpDown = True
        Me.Time2.Size = New System.Drawing.Size(71, 20)
        Me.Time2.TabIndex = 318
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(2, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 16)
        Me.Label4.TabIndex = 317
        Me.Label4.Text = "From:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(128, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 16)
        Me.Label5.TabIndex = 319
        Me.Label5.Text = "To:"
        '
        'txtSalesman
        '
        Me.txtSalesman.BackColor = System.Drawing.SystemColors.Window
        Me.txtSalesman.Location = New System.Drawing.Point(116, 325)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.ReadOnly = True
        Me.txtSalesman.Size = New System.Drawing.Size(127, 20)
        Me.txtSalesman.TabIndex = 376
        '
        'txtSalesmanNo
        '
        Me.txtSalesmanNo.Location = New System.Drawing.Point(221, 325)
        Me.txtSalesmanNo.Name = "txtSalesmanNo"
        Me.txtSalesmanNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSalesmanNo.TabIndex = 378
        '
        'ckBxSalesman
        '
        Me.ckBxSalesman.AutoSize = True
        Me.ckBxSalesman.Location = New System.Drawing.Point(2, 325)
        Me.ckBxSalesman.Name = "ckBxSalesman"
        Me.ckBxSalesman.Size = New System.Drawing.Size(72, 17)
        Me.ckBxSalesman.TabIndex = 377
        Me.ckBxSalesman.Text = "Salesman"
        Me.ckBxSalesman.UseVisualStyleBackColor = True
        '
        'btnSalesman
        '
        Me.btnSalesman.Enabled = False
        Me.btnSalesman.Location = New System.Drawing.Point(82, 323)
        Me.btnSalesman.Name = "btnSalesman"
        Me.btnSalesman.Size = New System.Drawing.Size(28, 23)
        Me.btnSalesman.TabIndex = 375
        Me.btnSalesman.Text = "O"
        Me.btnSalesman.UseVisualStyleBackColor = True
        '
        'ckItemsNotSold
        '
        Me.ckItemsNotSold.AutoSize = True
        Me.ckItemsNotSold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckItemsNotSold.Location = New System.Drawing.Point(137, 207)
        Me.ckItemsNotSold.Name = "ckItemsNotSold"
        Me.ckItemsNotSold.Size = New System.Drawing.Size(109, 17)
        Me.ckItemsNotSold.TabIndex = 374
        Me.ckItemsNotSold.Text = "Items Not Sold"
        Me.ckItemsNotSold.UseVisualStyleBackColor = True
        '
        'cboStation
        '
        Me.cboStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStation.Enabled = False
        Me.cboStation.FormattingEnabled = True
        Me.cboStation.Location = New System.Drawing.Point(82, 507)
        Me.cboStation.Name = "cboStation"
        Me.cboStation.Size = New System.Drawing.Size(159, 21)
        Me.cboStation.TabIndex = 313
        '
        'GroupBoxSaleReturn
        '
        Me.GroupBoxSaleReturn.Controls.Add(Me.rBtnReturns)
        Me.GroupBoxSaleReturn.Controls.Add(Me.rBtnSales)
        Me.GroupBoxSaleReturn.Controls.Add(Me.rBtnSaleReturn)
        Me.GroupBoxSaleReturn.Controls.Add(Me.rBtnSumSalesReturns)
        Me.GroupBoxSaleReturn.Location = New System.Drawing.Point(3, 147)
        Me.GroupBoxSaleReturn.Name = "GroupBoxSaleReturn"
        Me.GroupBoxSaleReturn.Size = New System.Drawing.Size(242, 30)
        Me.GroupBoxSaleReturn.TabIndex = 316
        Me.GroupBoxSaleReturn.TabStop = False
        '
        'rBtnReturns
        '
        Me.rBtnReturns.AutoSize = True
        Me.rBtnReturns.Location = New System.Drawing.Point(178, 10)
        Me.rBtnReturns.Name = "rBtnReturns"
        Me.rBtnReturns.Size = New System.Drawing.Size(62, 17)
        Me.rBtnReturns.TabIndex = 2
        Me.rBtnReturns.Text = "Returns"
        Me.rBtnReturns.UseVisualStyleBackColor = True
        '
        'rBtnSales
        '
        Me.rBtnSales.AutoSize = True
        Me.rBtnSales.Location = New System.Drawing.Point(129, 10)
        Me.rBtnSales.Name = "rBtnSales"
        Me.rBtnSales.Size = New System.Drawing.Size(51, 17)
        Me.rBtnSales.TabIndex = 0
        Me.rBtnSales.Text = "Sales"
        Me.rBtnSales.UseVisualStyleBackColor = True
        '
        'rBtnSaleReturn
        '
        Me.rBtnSaleReturn.AutoSize = True
        Me.rBtnSaleReturn.Location = New System.Drawing.Point(49, 10)
        Me.rBtnSaleReturn.Name = "rBtnSaleReturn"
        Me.rBtnSaleReturn.Size = New System.Drawing.Size(80, 17)
        Me.rBtnSaleReturn.TabIndex = 3
        Me.rBtnSaleReturn.Text = "Sale/Retun"
        Me.rBtnSaleReturn.UseVisualStyleBackColor = True
        '
        'rBtnSumSalesReturns
        '
        Me.rBtnSumSalesReturns.AutoSize = True
        Me.rBtnSumSalesReturns.Checked = True
        Me.rBtnSumSalesReturns.Location = New System.Drawing.Point(4, 10)
        Me.rBtnSumSalesReturns.Name = "rBtnSumSalesReturns"
        Me.rBtnSumSalesReturns.Size = New System.Drawing.Size(46, 17)
        Me.rBtnSumSalesReturns.TabIndex = 1
        Me.rBtnSumSalesReturns.TabStop = True
        Me.rBtnSumSalesReturns.Text = "Sum"
        Me.rBtnSumSalesReturns.UseVisualStyleBackColor = True
        '
        'PanelGroup
        '
        Me.PanelGroup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelGroup.Controls.Add(Me.GroupBox2)
        Me.PanelGroup.Controls.Add(Me.GroupBox3)
        Me.PanelGroup.Enabled = False
        Me.PanelGroup.Location = New System.Drawing.Point(1, 226)
        Me.PanelGroup.Name = "PanelGroup"
        Me.PanelGroup.Size = New System.Drawing.Size(246, 65)
        Me.PanelGroup.TabIndex = 364
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBtnStock)
        Me.GroupBox2.Controls.Add(Me.RBtnType)
        Me.GroupBox2.Controls.Add(Me.RBtnSup)
        Me.GroupBox2.Location = New System.Drawing.Point(2, -5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(239, 35)
        Me.GroupBox2.TabIndex = 314
        Me.GroupBox2.TabStop = False
        '
        'RBtnStock
        '
        Me.RBtnStock.AutoSize = True
        Me.RBtnStock.ForeColor = System.Drawing.Color.Blue
        Me.RBtnStock.Location = New System.Drawing.Point(174, 12)
        Me.RBtnStock.Name = "RBtnStock"
        Me.RBtnStock.Size = New System.Drawing.Size(50, 17)
        Me.RBtnStock.TabIndex = 2
        Me.RBtnStock.Text = "Items"
        Me.RBtnStock.UseVisualStyleBackColor = True
        '
        'RBtnType
        '
        Me.RBtnType.AutoSize = True
        Me.RBtnType.Checked = True
        Me.RBtnType.ForeColor = System.Drawing.Color.Blue
        Me.RBtnType.Location = New System.Drawing.Point(4, 12)
        Me.RBtnType.Name = "RBtnType"
        Me.RBtnType.Size = New System.Drawing.Size(54, 17)
        Me.RBtnType.TabIndex = 1
        Me.RBtnType.TabStop = True
        Me.RBtnType.Text = "Types"
        Me.RBtnType.UseVisualStyleBackColor = True
        '
        'RBtnSup
        '
        Me.RBtnSup.AutoSize = True
        Me.RBtnSup.ForeColor = System.Drawing.Color.Blue
        Me.RBtnSup.Location = New System.Drawing.Point(85, 12)
        Me.RBtnSup.Name = "RBtnSup"
        Me.RBtnSup.Size = New System.Drawing.Size(68, 17)
        Me.RBtnSup.TabIndex = 0
        Me.RBtnSup.Text = "Suppliers"
        Me.RBtnSup.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbtnYear)
        Me.GroupBox3.Controls.Add(Me.RbtnMonth)
        Me.GroupBox3.Controls.Add(Me.RbtnDate)
        Me.GroupBox3.Controls.Add(Me.RbtnAll)
        Me.GroupBox3.Location = New System.Drawing.Point(2, 26)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(239, 34)
        Me.GroupBox3.TabIndex = 363
        Me.GroupBox3.TabStop = False
        '
        'RbtnYear
        '
        Me.RbtnYear.AutoSize = True
        Me.RbtnYear.ForeColor = System.Drawing.Color.Blue
        Me.RbtnYear.Location = New System.Drawing.Point(186, 11)
        Me.RbtnYear.Name = "RbtnYear"
        Me.RbtnYear.Size = New System.Drawing.Size(47, 17)
        Me.RbtnYear.TabIndex = 3
        Me.RbtnYear.Text = "Year"
        Me.RbtnYear.UseVisualStyleBackColor = True
        '
        'RbtnMonth
        '
        Me.RbtnMonth.AutoSize = True
        Me.RbtnMonth.ForeColor = System.Drawing.Color.Blue
        Me.RbtnMonth.Location = New System.Drawing.Point(126, 11)
        Me.RbtnMonth.Name = "RbtnMonth"
        Me.RbtnMonth.Size = New System.Drawing.Size(55, 17)
        Me.RbtnMonth.TabIndex = 2
        Me.RbtnMonth.Text = "Month"
        Me.RbtnMonth.UseVisualStyleBackColor = True
        '
        'RbtnDate
        '
        Me.RbtnDate.AutoSize = True
        Me.RbtnDate.ForeColor = System.Drawing.Color.Blue
        Me.RbtnDate.Location = New System.Drawing.Point(70, 11)
        Me.RbtnDate.Name = "RbtnDate"
        Me.RbtnDate.Size = New System.Drawing.Size(48, 17)
        Me.RbtnDate.TabIndex = 0
        Me.RbtnDate.Text = "Date"
        Me.RbtnDate.UseVisualStyleBackColor = True
        '
        'RbtnAll
        '
        Me.RbtnAll.AutoSize = True
        Me.RbtnAll.Checked = True
        Me.RbtnAll.ForeColor = System.Drawing.Color.Blue
        Me.RbtnAll.Location = New System.Drawing.Point(6, 11)
        Me.RbtnAll.Name = "RbtnAll"
        Me.RbtnAll.Size = New System.Drawing.Size(53, 17)
        Me.RbtnAll.TabIndex = 1
        Me.RbtnAll.TabStop = True
        Me.RbtnAll.Text = "Name"
        Me.RbtnAll.UseVisualStyleBackColor = True
        '
        'ckBxDivisionBy
        '
        Me.ckBxDivisionBy.AutoSize = True
        Me.ckBxDivisionBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBxDivisionBy.ForeColor = System.Drawing.Color.Blue
        Me.ckBxDivisionBy.Location = New System.Drawing.Point(8, 205)
        Me.ckBxDivisionBy.Name = "ckBxDivisionBy"
        Me.ckBxDivisionBy.Size = New System.Drawing.Size(106, 21)
        Me.ckBxDivisionBy.TabIndex = 358
        Me.ckBxDivisionBy.Text = "Division by"
        Me.ckBxDivisionBy.UseVisualStyleBackColor = True
        '
        'PanelDate
        '
        Me.PanelDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelDate.Controls.Add(Me.DateTimePicker1)
        Me.PanelDate.Controls.Add(Me.DateTimePicker2)
        Me.PanelDate.Controls.Add(Me.Label1)
        Me.PanelDate.Controls.Add(Me.lblDate)
        Me.PanelDate.Enabled = False
        Me.PanelDate.Location = New System.Drawing.Point(1, 48)
        Me.PanelDate.Name = "PanelDate"
        Me.PanelDate.Size = New System.Drawing.Size(243, 53)
        Me.PanelDate.TabIndex = 314
        '
        'ckBxReqDateTime
        '
        Me.ckBxReqDateTime.AutoSize = True
        Me.ckBxReqDateTime.Enabled = False
        Me.ckBxReqDateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBxReqDateTime.Location = New System.Drawing.Point(156, 26)
        Me.ckBxReqDateTime.Name = "ckBxReqDateTime"
        Me.ckBxReqDateTime.Size = New System.Drawing.Size(62, 21)
        Me.ckBxReqDateTime.TabIndex = 361
        Me.ckBxReqDateTime.Text = "Time"
        Me.ckBxReqDateTime.UseVisualStyleBackColor = True
        '
        'ckBxReqDate
        '
        Me.ckBxReqDate.AutoSize = True
        Me.ckBxReqDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBxReqDate.Location = New System.Drawing.Point(8, 26)
        Me.ckBxReqDate.Name = "ckBxReqDate"
        Me.ckBxReqDate.Size = New System.Drawing.Size(144, 21)
        Me.ckBxReqDate.TabIndex = 360
        Me.ckBxReqDate.Text = "Requested Date"
        Me.ckBxReqDate.UseVisualStyleBackColor = True
        '
        'DateTimePicker0
        '
        Me.DateTimePicker0.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker0.Location = New System.Drawing.Point(50, 4)
        Me.DateTimePicker0.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker0.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker0.Name = "DateTimePicker0"
        Me.DateTimePicker0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker0.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker0.TabIndex = 313
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 16)
        Me.Label8.TabIndex = 314
        Me.Label8.Text = "Date:"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.Window
        Me.txtWarehouse.Location = New System.Drawing.Point(116, 483)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(127, 20)
        Me.txtWarehouse.TabIndex = 355
        '
        'txtWarehouseNo
        '
        Me.txtWarehouseNo.Location = New System.Drawing.Point(221, 483)
        Me.txtWarehouseNo.Name = "txtWarehouseNo"
        Me.txtWarehouseNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWarehouseNo.TabIndex = 357
        '
        'ckBxWarehouse
        '
        Me.ckBxWarehouse.AutoSize = True
        Me.ckBxWarehouse.Location = New System.Drawing.Point(2, 485)
        Me.ckBxWarehouse.Name = "ckBxWarehouse"
        Me.ckBxWarehouse.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWarehouse.TabIndex = 356
        Me.ckBxWarehouse.Text = "Warehouse"
        Me.ckBxWarehouse.UseVisualStyleBackColor = True
        '
        'btnWarehouse
        '
        Me.btnWarehouse.Enabled = False
        Me.btnWarehouse.Location = New System.Drawing.Point(82, 481)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(28, 23)
        Me.btnWarehouse.TabIndex = 354
        Me.btnWarehouse.Text = "O"
        Me.btnWarehouse.UseVisualStyleBackColor = True
        '
        'ckBxReqTime
        '
        Me.ckBxReqTime.AutoSize = True
        Me.ckBxReqTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBxReqTime.Location = New System.Drawing.Point(8, 102)
        Me.ckBxReqTime.Name = "ckBxReqTime"
        Me.ckBxReqTime.Size = New System.Drawing.Size(133, 21)
        Me.ckBxReqTime.TabIndex = 320
        Me.ckBxReqTime.Text = "Required Time"
        Me.ckBxReqTime.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtnSummary)
        Me.GroupBox1.Controls.Add(Me.RbtnDetails)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 172)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(242, 30)
        Me.GroupBox1.TabIndex = 313
        Me.GroupBox1.TabStop = False
        '
        'RbtnSummary
        '
        Me.RbtnSummary.AutoSize = True
        Me.RbtnSummary.Checked = True
        Me.RbtnSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnSummary.Location = New System.Drawing.Point(26, 9)
        Me.RbtnSummary.Name = "RbtnSummary"
        Me.RbtnSummary.Size = New System.Drawing.Size(75, 17)
        Me.RbtnSummary.TabIndex = 1
        Me.RbtnSummary.TabStop = True
        Me.RbtnSummary.Text = "Summary"
        Me.RbtnSummary.UseVisualStyleBackColor = True
        '
        'RbtnDetails
        '
        Me.RbtnDetails.AutoSize = True
        Me.RbtnDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnDetails.Location = New System.Drawing.Point(154, 9)
        Me.RbtnDetails.Name = "RbtnDetails"
        Me.RbtnDetails.Size = New System.Drawing.Size(64, 17)
        Me.RbtnDetails.TabIndex = 0
        Me.RbtnDetails.Text = "Details"
        Me.RbtnDetails.UseVisualStyleBackColor = True
        '
        'txtTyp
        '
        Me.txtTyp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTyp.Location = New System.Drawing.Point(116, 379)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.ReadOnly = True
        Me.txtTyp.Size = New System.Drawing.Size(127, 20)
        Me.txtTyp.TabIndex = 273
        '
        'txtBrand
        '
        Me.txtBrand.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrand.Location = New System.Drawing.Point(116, 457)
        Me.txtBrand.Name = "txtBrand"
        Me.txtBrand.ReadOnly = True
        Me.txtBrand.Size = New System.Drawing.Size(127, 20)
        Me.txtBrand.TabIndex = 270
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCount.Location = New System.Drawing.Point(116, 431)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(127, 20)
        Me.txtCount.TabIndex = 267
        '
        'txtSup
        '
        Me.txtSup.BackColor = System.Drawing.SystemColors.Window
        Me.txtSup.Location = New System.Drawing.Point(116, 405)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.txtSup.Size = New System.Drawing.Size(127, 20)
        Me.txtSup.TabIndex = 264
        '
        'txtCli
        '
        Me.txtCli.BackColor = System.Drawing.SystemColors.Window
        Me.txtCli.Location = New System.Drawing.Point(116, 353)
        Me.txtCli.Name = "txtCli"
        Me.txtCli.ReadOnly = True
        Me.txtCli.Size = New System.Drawing.Size(127, 20)
        Me.txtCli.TabIndex = 258
        '
        'txtEmp
        '
        Me.txtEmp.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmp.Location = New System.Drawing.Point(116, 297)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.ReadOnly = True
        Me.txtEmp.Size = New System.Drawing.Size(127, 20)
        Me.txtEmp.TabIndex = 255
        '
        'txtTypNo
        '
        Me.txtTypNo.Location = New System.Drawing.Point(221, 379)
        Me.txtTypNo.Name = "txtTypNo"
        Me.txtTypNo.Size = New System.Drawing.Size(20, 20)
        Me.txtTypNo.TabIndex = 286
        '
        'txtBrandNo
        '
        Me.txtBrandNo.Location = New System.Drawing.Point(221, 457)
        Me.txtBrandNo.Name = "txtBrandNo"
        Me.txtBrandNo.Size = New System.Drawing.Size(20, 20)
        Me.txtBrandNo.TabIndex = 285
        '
        'ckBxStation
        '
        Me.ckBxStation.AutoSize = True
        Me.ckBxStation.Location = New System.Drawing.Point(2, 511)
        Me.ckBxStation.Name = "ckBxStation"
        Me.ckBxStation.Size = New System.Drawing.Size(59, 17)
        Me.ckBxStation.TabIndex = 277
        Me.ckBxStation.Text = "Station"
        Me.ckBxStation.UseVisualStyleBackColor = True
        '
        'txtCountNo
        '
        Me.txtCountNo.Location = New System.Drawing.Point(221, 431)
        Me.txtCountNo.Name = "txtCountNo"
        Me.txtCountNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCountNo.TabIndex = 284
        '
        'ckBxTyp
        '
        Me.ckBxTyp.AutoSize = True
        Me.ckBxTyp.Location = New System.Drawing.Point(2, 381)
        Me.ckBxTyp.Name = "ckBxTyp"
        Me.ckBxTyp.Size = New System.Drawing.Size(50, 17)
        Me.ckBxTyp.TabIndex = 274
        Me.ckBxTyp.Text = "Type"
        Me.ckBxTyp.UseVisualStyleBackColor = True
        '
        'txtSupNo
        '
        Me.txtSupNo.Location = New System.Drawing.Point(221, 405)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSupNo.TabIndex = 283
        '
        'btnTyp
        '
        Me.btnTyp.Enabled = False
        Me.btnTyp.Location = New System.Drawing.Point(82, 377)
        Me.btnTyp.Name = "btnTyp"
        Me.btnTyp.Size = New System.Drawing.Size(28, 23)
        Me.btnTyp.TabIndex = 272
        Me.btnTyp.Text = "O"
        Me.btnTyp.UseVisualStyleBackColor = True
        '
        'txtCliNo
        '
        Me.txtCliNo.Location = New System.Drawing.Point(221, 353)
        Me.txtCliNo.Name = "txtCliNo"
        Me.txtCliNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCliNo.TabIndex = 282
        '
        'ckBxBrand
        '
        Me.ckBxBrand.AutoSize = True
        Me.ckBxBrand.Location = New System.Drawing.Point(2, 459)
        Me.ckBxBrand.Name = "ckBxBrand"
        Me.ckBxBrand.Size = New System.Drawing.Size(54, 17)
        Me.ckBxBrand.TabIndex = 271
        Me.ckBxBrand.Text = "Brand"
        Me.ckBxBrand.UseVisualStyleBackColor = True
        '
        'txtEmpNo
        '
        Me.txtEmpNo.Location = New System.Drawing.Point(221, 297)
        Me.txtEmpNo.Name = "txtEmpNo"
        Me.txtEmpNo.Size = New System.Drawing.Size(20, 20)
        Me.txtEmpNo.TabIndex = 281
        '
        'btnBrand
        '
        Me.btnBrand.Enabled = False
        Me.btnBrand.Location = New System.Drawing.Point(82, 455)
        Me.btnBrand.Name = "btnBrand"
        Me.btnBrand.Size = New System.Drawing.Size(28, 23)
        Me.btnBrand.TabIndex = 269
        Me.btnBrand.Text = "O"
        Me.btnBrand.UseVisualStyleBackColor = True
        '
        'ckBxCount
        '
        Me.ckBxCount.AutoSize = True
        Me.ckBxCount.Location = New System.Drawing.Point(2, 433)
        Me.ckBxCount.Name = "ckBxCount"
        Me.ckBxCount.Size = New System.Drawing.Size(62, 17)
        Me.ckBxCount.TabIndex = 268
        Me.ckBxCount.Text = "Country"
        Me.ckBxCount.UseVisualStyleBackColor = True
        '
        'btnCount
        '
        Me.btnCount.Enabled = False
        Me.btnCount.Location = New System.Drawing.Point(82, 429)
        Me.btnCount.Name = "btnCount"
        Me.btnCount.Size = New System.Drawing.Size(28, 23)
        Me.btnCount.TabIndex = 266
        Me.btnCount.Text = "O"
        Me.btnCount.UseVisualStyleBackColor = True
        '
        'ckBxSup
        '
        Me.ckBxSup.AutoSize = True
        Me.ckBxSup.Location = New System.Drawing.Point(2, 407)
        Me.ckBxSup.Name = "ckBxSup"
        Me.ckBxSup.Size = New System.Drawing.Size(64, 17)
        Me.ckBxSup.TabIndex = 265
        Me.ckBxSup.Text = "Supplier"
        Me.ckBxSup.UseVisualStyleBackColor = True
        '
        'btnSup
        '
        Me.btnSup.Enabled = False
        Me.btnSup.Location = New System.Drawing.Point(82, 403)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(28, 23)
        Me.btnSup.TabIndex = 263
        Me.btnSup.Text = "O"
        Me.btnSup.UseVisualStyleBackColor = True
        '
        'ckBxCli
        '
        Me.ckBxCli.AutoSize = True
        Me.ckBxCli.Location = New System.Drawing.Point(2, 353)
        Me.ckBxCli.Name = "ckBxCli"
        Me.ckBxCli.Size = New System.Drawing.Size(52, 17)
        Me.ckBxCli.TabIndex = 259
        Me.ckBxCli.Text = "Client"
        Me.ckBxCli.UseVisualStyleBackColor = True
        '
        'btnCli
        '
        Me.btnCli.Enabled = False
        Me.btnCli.Location = New System.Drawing.Point(82, 351)
        Me.btnCli.Name = "btnCli"
        Me.btnCli.Size = New System.Drawing.Size(28, 23)
        Me.btnCli.TabIndex = 257
        Me.btnCli.Text = "O"
        Me.btnCli.UseVisualStyleBackColor = True
        '
        'ckBxEmp
        '
        Me.ckBxEmp.AutoSize = True
        Me.ckBxEmp.Location = New System.Drawing.Point(2, 299)
        Me.ckBxEmp.Name = "ckBxEmp"
        Me.ckBxEmp.Size = New System.Drawing.Size(48, 17)
        Me.ckBxEmp.TabIndex = 256
        Me.ckBxEmp.Text = "User"
        Me.ckBxEmp.UseVisualStyleBackColor = True
        '
        'btnEmp
        '
        Me.btnEmp.Enabled = False
        Me.btnEmp.Location = New System.Drawing.Point(82, 295)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(28, 23)
        Me.btnEmp.TabIndex = 254
        Me.btnEmp.Text = "O"
        Me.btnEmp.UseVisualStyleBackColor = True
        '
        'ckBxCreditors
        '
        Me.ckBxCreditors.AutoSize = True
        Me.ckBxCreditors.Location = New System.Drawing.Point(603, 607)
        Me.ckBxCreditors.Name = "ckBxCreditors"
        Me.ckBxCreditors.Size = New System.Drawing.Size(89, 17)
        Me.ckBxCreditors.TabIndex = 315
        Me.ckBxCreditors.Text = "Creditors only"
        Me.ckBxCreditors.UseVisualStyleBackColor = True
        '
        'btnGraph
        '
        Me.btnGraph.Enabled = False
        Me.btnGraph.Image = My.Resources.Resources.Graph
        Me.btnGraph.Location = New System.Drawing.Point(820, 570)
        Me.btnGraph.Name = "btnGraph"
        Me.btnGraph.Size = New System.Drawing.Size(57, 57)
        Me.btnGraph.TabIndex = 362
        Me.btnGraph.Text = "&Graph"
        Me.btnGraph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnGraph.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(754, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 359
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnViewDetails
        '
        Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
        Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnViewDetails.Location = New System.Drawing.Point(688, 570)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
        Me.btnViewDetails.TabIndex = 314
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(414, 428)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(59, 20)
        Me.lblTotItems.TabIndex = 308
        Me.lblTotItems.Text = "Items:"
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(491, 429)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(68, 19)
        Me.txtTotItems.TabIndex = 307
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "0"
        '
        'lblTotQty
        '
        Me.lblTotQty.AutoSize = True
        Me.lblTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotQty.Location = New System.Drawing.Point(287, 428)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(41, 20)
        Me.lblTotQty.TabIndex = 306
        Me.lblTotQty.Text = "Qty:"
        '
        'txtTotQty
        '
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQty.Location = New System.Drawing.Point(326, 429)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(83, 19)
        Me.txtTotQty.TabIndex = 305
        Me.txtTotQty.TabStop = False
        Me.txtTotQty.Text = "0"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(122, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(112, 20)
        Me.txtSearch.TabIndex = 309
        '
        'lblTotSalesTTC
        '
        Me.lblTotSalesTTC.AutoSize = True
        Me.lblTotSalesTTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotSalesTTC.Location = New System.Drawing.Point(363, 458)
        Me.lblTotSalesTTC.Name = "lblTotSalesTTC"
        Me.lblTotSalesTTC.Size = New System.Drawing.Size(135, 18)
        Me.lblTotSalesTTC.TabIndex = 313
        Me.lblTotSalesTTC.Text = "Total Sales TTC:"
        '
        'lblTotCollections
        '
        Me.lblTotCollections.AutoSize = True
        Me.lblTotCollections.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotCollections.Location = New System.Drawing.Point(357, 530)
        Me.lblTotCollections.Name = "lblTotCollections"
        Me.lblTotCollections.Size = New System.Drawing.Size(141, 18)
        Me.lblTotCollections.TabIndex = 314
        Me.lblTotCollections.Text = "Total Collections:"
        '
        'lblTopItems
        '
        Me.lblTopItems.AutoSize = True
        Me.lblTopItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopItems.Location = New System.Drawing.Point(548, 4)
        Me.lblTopItems.Name = "lblTopItems"
        Me.lblTopItems.Size = New System.Drawing.Size(31, 15)
        Me.lblTopItems.TabIndex = 316
        Me.lblTopItems.Text = "Top:"
        '
        'txtTopItems
        '
        Me.txtTopItems.Location = New System.Drawing.Point(578, 3)
        Me.txtTopItems.Name = "txtTopItems"
        Me.txtTopItems.Size = New System.Drawing.Size(53, 20)
        Me.txtTopItems.TabIndex = 315
        Me.txtTopItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nupTopPercent
        '
        Me.nupTopPercent.DecimalPlaces = 2
        Me.nupTopPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupTopPercent.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupTopPercent.Location = New System.Drawing.Point(240, 2)
        Me.nupTopPercent.Name = "nupTopPercent"
        Me.nupTopPercent.Size = New System.Drawing.Size(59, 21)
        Me.nupTopPercent.TabIndex = 318
        Me.nupTopPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupTopPercent.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblPercentOfReport
        '
        Me.lblPercentOfReport.AutoSize = True
        Me.lblPercentOfReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercentOfReport.Location = New System.Drawing.Point(298, 6)
        Me.lblPercentOfReport.Name = "lblPercentOfReport"
        Me.lblPercentOfReport.Size = New System.Drawing.Size(56, 13)
        Me.lblPercentOfReport.TabIndex = 317
        Me.lblPercentOfReport.Text = "% of Sales"
        '
        'lblTotCost
        '
        Me.lblTotCost.AutoSize = True
        Me.lblTotCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotCost.Location = New System.Drawing.Point(406, 554)
        Me.lblTotCost.Name = "lblTotCost"
        Me.lblTotCost.Size = New System.Drawing.Size(92, 18)
        Me.lblTotCost.TabIndex = 319
        Me.lblTotCost.Text = "Total Cost:"
        '
        'ckAvgMonth
        '
        Me.ckAvgMonth.AutoSize = True
        Me.ckAvgMonth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckAvgMonth.Location = New System.Drawing.Point(4, 29)
        Me.ckAvgMonth.Name = "ckAvgMonth"
        Me.ckAvgMonth.Size = New System.Drawing.Size(77, 17)
        Me.ckAvgMonth.TabIndex = 365
        Me.ckAvgMonth.Text = "Avg/Month"
        Me.ckAvgMonth.UseVisualStyleBackColor = True
        '
        'ckQtyMin
        '
        Me.ckQtyMin.AutoSize = True
        Me.ckQtyMin.Checked = True
        Me.ckQtyMin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckQtyMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckQtyMin.Location = New System.Drawing.Point(205, 29)
        Me.ckQtyMin.Name = "ckQtyMin"
        Me.ckQtyMin.Size = New System.Drawing.Size(59, 17)
        Me.ckQtyMin.TabIndex = 366
        Me.ckQtyMin.Text = "Qty Min"
        Me.ckQtyMin.UseVisualStyleBackColor = True
        '
        'ckProfit
        '
        Me.ckProfit.AutoSize = True
        Me.ckProfit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckProfit.Location = New System.Drawing.Point(362, 29)
        Me.ckProfit.Name = "ckProfit"
        Me.ckProfit.Size = New System.Drawing.Size(55, 17)
        Me.ckProfit.TabIndex = 367
        Me.ckProfit.Text = "Profit%"
        Me.ckProfit.UseVisualStyleBackColor = True
        '
        'ckSalesPer
        '
        Me.ckSalesPer.AutoSize = True
        Me.ckSalesPer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckSalesPer.Location = New System.Drawing.Point(444, 29)
        Me.ckSalesPer.Name = "ckSalesPer"
        Me.ckSalesPer.Size = New System.Drawing.Size(57, 17)
        Me.ckSalesPer.TabIndex = 368
        Me.ckSalesPer.Text = "Sales%"
        Me.ckSalesPer.UseVisualStyleBackColor = True
        '
        'ckCumulativePer
        '
        Me.ckCumulativePer.AutoSize = True
        Me.ckCumulativePer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckCumulativePer.Location = New System.Drawing.Point(528, 29)
        Me.ckCumulativePer.Name = "ckCumulativePer"
        Me.ckCumulativePer.Size = New System.Drawing.Size(83, 17)
        Me.ckCumulativePer.TabIndex = 369
        Me.ckCumulativePer.Text = "Cumulative%"
        Me.ckCumulativePer.UseVisualStyleBackColor = True
        '
        'cKQtyStock
        '
        Me.cKQtyStock.AutoSize = True
        Me.cKQtyStock.Checked = True
        Me.cKQtyStock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cKQtyStock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cKQtyStock.Location = New System.Drawing.Point(108, 29)
        Me.cKQtyStock.Name = "cKQtyStock"
        Me.cKQtyStock.Size = New System.Drawing.Size(70, 17)
        Me.cKQtyStock.TabIndex = 370
        Me.cKQtyStock.Text = "Qty Stock"
        Me.cKQtyStock.UseVisualStyleBackColor = True
        '
        'ckCost
        '
        Me.ckCost.AutoSize = True
        Me.ckCost.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ckCost.Location = New System.Drawing.Point(291, 29)
        Me.ckCost.Name = "ckCost"
        Me.ckCost.Size = New System.Drawing.Size(44, 17)
        Me.ckCost.TabIndex = 371
        Me.ckCost.Text = "Cost"
        Me.ckCost.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(631, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 15)
        Me.Label6.TabIndex = 372
        Me.Label6.Text = "Record"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rBtnFilter)
        Me.GroupBox5.Controls.Add(Me.RbtnSearch)
        Me.GroupBox5.Location = New System.Drawing.Point(5, -5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(116, 29)
        Me.GroupBox5.TabIndex = 315
        Me.GroupBox5.TabStop = False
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
        Me.RbtnSearch.Location = New System.Drawing.Point(52, 9)
        Me.RbtnSearch.Name = "RbtnSearch"
        Me.RbtnSearch.Size = New System.Drawing.Size(59, 17)
        Me.RbtnSearch.TabIndex = 0
        Me.RbtnSearch.TabStop = True
        Me.RbtnSearch.Text = "Search"
        Me.RbtnSearch.UseVisualStyleBackColor = True
        '
        'nupCumulativePer
        '
        Me.nupCumulativePer.DecimalPlaces = 2
        Me.nupCumulativePer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupCumulativePer.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupCumulativePer.Location = New System.Drawing.Point(616, 26)
        Me.nupCumulativePer.Name = "nupCumulativePer"
        Me.nupCumulativePer.Size = New System.Drawing.Size(59, 21)
        Me.nupCumulativePer.TabIndex = 373
        Me.nupCumulativePer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupCumulativePer.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'PanelForDetails
        '
        Me.PanelForDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelForDetails.Controls.Add(Me.nupCumulativePer)
        Me.PanelForDetails.Controls.Add(Me.ckQtyMin)
        Me.PanelForDetails.Controls.Add(Me.GroupBox5)
        Me.PanelForDetails.Controls.Add(Me.ckSalesPer)
        Me.PanelForDetails.Controls.Add(Me.Label6)
        Me.PanelForDetails.Controls.Add(Me.ckAvgMonth)
        Me.PanelForDetails.Controls.Add(Me.txtTopItems)
        Me.PanelForDetails.Controls.Add(Me.lblTopItems)
        Me.PanelForDetails.Controls.Add(Me.ckCumulativePer)
        Me.PanelForDetails.Controls.Add(Me.ckProfit)
        Me.PanelForDetails.Controls.Add(Me.cKQtyStock)
        Me.PanelForDetails.Controls.Add(Me.nupTopPercent)
        Me.PanelForDetails.Controls.Add(Me.ckCost)
        Me.PanelForDetails.Controls.Add(Me.lblPercentOfReport)
        Me.PanelForDetails.Controls.Add(Me.txtSearch)
        Me.PanelForDetails.Location = New System.Drawing.Point(1, 28)
        Me.PanelForDetails.Name = "PanelForDetails"
        Me.PanelForDetails.Size = New System.Drawing.Size(685, 52)
        Me.PanelForDetails.TabIndex = 374
        '
        'lblTotProfit
        '
        Me.lblTotProfit.AutoSize = True
        Me.lblTotProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotProfit.ForeColor = System.Drawing.Color.Blue
        Me.lblTotProfit.Location = New System.Drawing.Point(401, 578)
        Me.lblTotProfit.Name = "lblTotProfit"
        Me.lblTotProfit.Size = New System.Drawing.Size(97, 18)
        Me.lblTotProfit.TabIndex = 376
        Me.lblTotProfit.Text = "Total Profit:"
        '
        'lblTotSalesTHT
        '
        Me.lblTotSalesTHT.AutoSize = True
        Me.lblTotSalesTHT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotSalesTHT.Location = New System.Drawing.Point(400, 506)
        Me.lblTotSalesTHT.Name = "lblTotSalesTHT"
        Me.lblTotSalesTHT.Size = New System.Drawing.Size(98, 18)
        Me.lblTotSalesTHT.TabIndex = 377
        Me.lblTotSalesTHT.Text = "Total Sales:"
        '
        'lblTotVAT
        '
        Me.lblTotVAT.AutoSize = True
        Me.lblTotVAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotVAT.Location = New System.Drawing.Point(412, 482)
        Me.lblTotVAT.Name = "lblTotVAT"
        Me.lblTotVAT.Size = New System.Drawing.Size(86, 18)
        Me.lblTotVAT.TabIndex = 378
        Me.lblTotVAT.Text = "Total VAT:"
        '
        'ckBxPrintSettl
        '
        Me.ckBxPrintSettl.AutoSize = True
        Me.ckBxPrintSettl.Location = New System.Drawing.Point(229, 431)
        Me.ckBxPrintSettl.Name = "ckBxPrintSettl"
        Me.ckBxPrintSettl.Size = New System.Drawing.Size(47, 17)
        Me.ckBxPrintSettl.TabIndex = 380
        Me.ckBxPrintSettl.Text = "Print"
        Me.ckBxPrintSettl.UseVisualStyleBackColor = True
        '
        'ckInvoicesCostsSales
        '
        Me.ckInvoicesCostsSales.AutoSize = True
        Me.ckInvoicesCostsSales.Location = New System.Drawing.Point(360, 607)
        Me.ckInvoicesCostsSales.Name = "ckInvoicesCostsSales"
        Me.ckInvoicesCostsSales.Size = New System.Drawing.Size(141, 17)
        Me.ckInvoicesCostsSales.TabIndex = 381
        Me.ckInvoicesCostsSales.Text = "Items Cost >= Sale Price"
        Me.ckInvoicesCostsSales.UseVisualStyleBackColor = True
        '
        'nupCostSalePercent
        '
        Me.nupCostSalePercent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.nupCostSalePercent.DecimalPlaces = 2
        Me.nupCostSalePercent.Location = New System.Drawing.Point(631, 585)
        Me.nupCostSalePercent.Name = "nupCostSalePercent"
        Me.nupCostSalePercent.Size = New System.Drawing.Size(51, 16)
        Me.nupCostSalePercent.TabIndex = 382
        Me.nupCostSalePercent.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nupCostSalePercent.Visible = False
        '
        'cboCurr
        '
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(566, 429)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(55, 21)
        Me.cboCurr.TabIndex = 448
        Me.cboCurr.Visible = False
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(625, 432)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(59, 15)
        Me.txtRate.TabIndex = 449
        Me.txtRate.TabStop = False
        Me.txtRate.Text = "1"
        Me.txtRate.Visible = False
        '
        'ListofSale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTotItems)
        Me.Controls.Add(Me.txtTotItems)
        Me.Controls.Add(Me.txtTotQty)
        Me.Controls.Add(Me.cboCurr)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.nupCostSalePercent)
        Me.Controls.Add(Me.ckInvoicesCostsSales)
        Me.Controls.Add(Me.lblSettlement)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.ckBxPrintSettl)
        Me.Controls.Add(Me.ckBxCreditors)
        Me.Controls.Add(Me.lblTotVAT)
        Me.Controls.Add(Me.lblTotSalesTHT)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblTotProfit)
        Me.Controls.Add(Me.btnGraph)
        Me.Controls.Add(Me.grdListSale)
        Me.Controls.Add(Me.PanelForDetails)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblTotCost)
        Me.Controls.Add(Me.lblTotCollections)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblTotSalesTTC)
        Me.Controls.Add(Me.lblTotQty)
        Me.Controls.Add(Me.grdSettl)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ListofSale"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.grdListSale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSettl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelTime.ResumeLayout(False)
        Me.PanelTime.PerformLayout()
        Me.GroupBoxSaleReturn.ResumeLayout(False)
        Me.GroupBoxSaleReturn.PerformLayout()
        Me.PanelGroup.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.PanelDate.ResumeLayout(False)
        Me.PanelDate.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupTopPercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nupCumulativePer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelForDetails.ResumeLayout(False)
        Me.PanelForDetails.PerformLayout()
        CType(Me.nupCostSalePercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

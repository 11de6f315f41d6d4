<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListofCollect
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.ckBxGroup = New System.Windows.Forms.CheckBox
        Me.PanelDate = New System.Windows.Forms.Panel
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.ckBxReqDate = New System.Windows.Forms.CheckBox
        Me.DateTimePicker0 = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox
        Me.txtWarehouseNo = New System.Windows.Forms.TextBox
        Me.btnWarehouse = New System.Windows.Forms.Button
        Me.btnViewDetails = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnGraph = New System.Windows.Forms.Button
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rBtnFilter = New System.Windows.Forms.RadioButton
        Me.RbtnSearch = New System.Windows.Forms.RadioButton
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.txtSalesman = New System.Windows.Forms.TextBox
        Me.PanelForDetails = New System.Windows.Forms.Panel
        Me.txtSalesmanNo = New System.Windows.Forms.TextBox
        Me.GrBxGroups = New System.Windows.Forms.GroupBox
        Me.RbtnYear = New System.Windows.Forms.RadioButton
        Me.RbtnMonth = New System.Windows.Forms.RadioButton
        Me.RbtnDate = New System.Windows.Forms.RadioButton
        Me.RbtnAll = New System.Windows.Forms.RadioButton
        Me.ckBxSalesman = New System.Windows.Forms.CheckBox
        Me.btnSalesman = New System.Windows.Forms.Button
        Me.lblTotCollect = New System.Windows.Forms.Label
        Me.grdListCollect = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtCategory = New System.Windows.Forms.TextBox
        Me.txtCategoryNo = New System.Windows.Forms.TextBox
        Me.ckCategory = New System.Windows.Forms.CheckBox
        Me.btnCategory = New System.Windows.Forms.Button
        Me.btnViewEmployeesHistory = New System.Windows.Forms.Button
        Me.txtSup = New System.Windows.Forms.TextBox
        Me.txtSupNo = New System.Windows.Forms.TextBox
        Me.ckBxSup = New System.Windows.Forms.CheckBox
        Me.btnSup = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbtnPayTo = New System.Windows.Forms.RadioButton
        Me.rBtnExpenses = New System.Windows.Forms.RadioButton
        Me.rBtnPayments = New System.Windows.Forms.RadioButton
        Me.rBtnCollections = New System.Windows.Forms.RadioButton
        Me.grBxSup = New System.Windows.Forms.GroupBox
        Me.rBtnSuppliers = New System.Windows.Forms.RadioButton
        Me.txtOrgName = New System.Windows.Forms.TextBox
        Me.grBxCliOrg = New System.Windows.Forms.GroupBox
        Me.RbtnOrganiz = New System.Windows.Forms.RadioButton
        Me.RbtnBoth = New System.Windows.Forms.RadioButton
        Me.RbtnClients = New System.Windows.Forms.RadioButton
        Me.btnOrg = New System.Windows.Forms.Button
        Me.ckBxOrg = New System.Windows.Forms.CheckBox
        Me.txtOrgNo = New System.Windows.Forms.TextBox
        Me.txtCli = New System.Windows.Forms.TextBox
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.txtCliNo = New System.Windows.Forms.TextBox
        Me.txtEmpNo = New System.Windows.Forms.TextBox
        Me.ckBxCli = New System.Windows.Forms.CheckBox
        Me.btnCli = New System.Windows.Forms.Button
        Me.ckBxEmp = New System.Windows.Forms.CheckBox
        Me.btnEmp = New System.Windows.Forms.Button
        Me.cboCurr = New System.Windows.Forms.ComboBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.grdSettl = New System.Windows.Forms.DataGridView
        Me.txtTotDisc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PanelDate.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.PanelForDetails.SuspendLayout()
        Me.GrBxGroups.SuspendLayout()
        CType(Me.grdListCollect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.grBxSup.SuspendLayout()
        Me.grBxCliOrg.SuspendLayout()
        CType(Me.grdSettl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ckBxGroup
        '
        Me.ckBxGroup.AutoSize = True
        Me.ckBxGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBxGroup.ForeColor = System.Drawing.Color.Green
        Me.ckBxGroup.Location = New System.Drawing.Point(6, 222)
        Me.ckBxGroup.Name = "ckBxGroup"
        Me.ckBxGroup.Size = New System.Drawing.Size(106, 21)
        Me.ckBxGroup.TabIndex = 358
        Me.ckBxGroup.Text = "Division by"
        Me.ckBxGroup.UseVisualStyleBackColor = True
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
        Me.PanelDate.Size = New System.Drawing.Size(246, 53)
        Me.PanelDate.TabIndex = 314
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
        Me.Label8.Location = New System.Drawing.Point(10, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 16)
        Me.Label8.TabIndex = 314
        Me.Label8.Text = "Date:"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.Window
        Me.txtWarehouse.Location = New System.Drawing.Point(116, 453)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(127, 20)
        Me.txtWarehouse.TabIndex = 355
        '
        'ckBxWarehouse
        '
        Me.ckBxWarehouse.AutoSize = True
        Me.ckBxWarehouse.Location = New System.Drawing.Point(2, 455)
        Me.ckBxWarehouse.Name = "ckBxWarehouse"
        Me.ckBxWarehouse.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWarehouse.TabIndex = 356
        Me.ckBxWarehouse.Text = "Warehouse"
        Me.ckBxWarehouse.UseVisualStyleBackColor = True
        '
        'txtWarehouseNo
        '
        Me.txtWarehouseNo.Location = New System.Drawing.Point(221, 453)
        Me.txtWarehouseNo.Name = "txtWarehouseNo"
        Me.txtWarehouseNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWarehouseNo.TabIndex = 357
        '
        'btnWarehouse
        '
        Me.btnWarehouse.Enabled = False
        Me.btnWarehouse.Location = New System.Drawing.Point(82, 451)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(28, 23)
        Me.btnWarehouse.TabIndex = 354
        Me.btnWarehouse.Text = "O"
        Me.btnWarehouse.UseVisualStyleBackColor = True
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
        Me.btnViewDetails.TabIndex = 393
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(754, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 396
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnGraph
        '
        Me.btnGraph.Image = My.Resources.Resources.Graph
        Me.btnGraph.Location = New System.Drawing.Point(820, 570)
        Me.btnGraph.Name = "btnGraph"
        Me.btnGraph.Size = New System.Drawing.Size(57, 57)
        Me.btnGraph.TabIndex = 397
        Me.btnGraph.Text = "&Graph"
        Me.btnGraph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnGraph.UseVisualStyleBackColor = True
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(546, 528)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(69, 18)
        Me.lblTotItems.TabIndex = 390
        Me.lblTotItems.Text = "Records:"
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(622, 529)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(62, 17)
        Me.txtTotItems.TabIndex = 389
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "0"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rBtnFilter)
        Me.GroupBox5.Controls.Add(Me.RbtnSearch)
        Me.GroupBox5.Location = New System.Drawing.Point(2, -5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(119, 29)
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
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(122, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(558, 20)
        Me.txtSearch.TabIndex = 309
        '
        'txtSalesman
        '
        Me.txtSalesman.BackColor = System.Drawing.SystemColors.Window
        Me.txtSalesman.Location = New System.Drawing.Point(116, 340)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.ReadOnly = True
        Me.txtSalesman.Size = New System.Drawing.Size(127, 20)
        Me.txtSalesman.TabIndex = 376
        '
        'PanelForDetails
        '
        Me.PanelForDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelForDetails.Controls.Add(Me.GroupBox5)
        Me.PanelForDetails.Controls.Add(Me.txtSearch)
        Me.PanelForDetails.Location = New System.Drawing.Point(1, 28)
        Me.PanelForDetails.Name = "PanelForDetails"
        Me.PanelForDetails.Size = New System.Drawing.Size(685, 28)
        Me.PanelForDetails.TabIndex = 398
        '
        'txtSalesmanNo
        '
        Me.txtSalesmanNo.Location = New System.Drawing.Point(221, 340)
        Me.txtSalesmanNo.Name = "txtSalesmanNo"
        Me.txtSalesmanNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSalesmanNo.TabIndex = 378
        '
        'GrBxGroups
        '
        Me.GrBxGroups.Controls.Add(Me.RbtnYear)
        Me.GrBxGroups.Controls.Add(Me.RbtnMonth)
        Me.GrBxGroups.Controls.Add(Me.RbtnDate)
        Me.GrBxGroups.Controls.Add(Me.RbtnAll)
        Me.GrBxGroups.Enabled = False
        Me.GrBxGroups.Location = New System.Drawing.Point(3, 237)
        Me.GrBxGroups.Name = "GrBxGroups"
        Me.GrBxGroups.Size = New System.Drawing.Size(239, 34)
        Me.GrBxGroups.TabIndex = 363
        Me.GrBxGroups.TabStop = False
        '
        'RbtnYear
        '
        Me.RbtnYear.AutoSize = True
        Me.RbtnYear.ForeColor = System.Drawing.Color.Green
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
        Me.RbtnMonth.ForeColor = System.Drawing.Color.Green
        Me.RbtnMonth.Location = New System.Drawing.Point(124, 11)
        Me.RbtnMonth.Name = "RbtnMonth"
        Me.RbtnMonth.Size = New System.Drawing.Size(55, 17)
        Me.RbtnMonth.TabIndex = 2
        Me.RbtnMonth.Text = "Month"
        Me.RbtnMonth.UseVisualStyleBackColor = True
        '
        'RbtnDate
        '
        Me.RbtnDate.AutoSize = True
        Me.RbtnDate.ForeColor = System.Drawing.Color.Green
        Me.RbtnDate.Location = New System.Drawing.Point(66, 11)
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
        Me.RbtnAll.ForeColor = System.Drawing.Color.Green
        Me.RbtnAll.Location = New System.Drawing.Point(6, 11)
        Me.RbtnAll.Name = "RbtnAll"
        Me.RbtnAll.Size = New System.Drawing.Size(53, 17)
        Me.RbtnAll.TabIndex = 1
        Me.RbtnAll.TabStop = True
        Me.RbtnAll.Text = "Name"
        Me.RbtnAll.UseVisualStyleBackColor = True
        '
        'ckBxSalesman
        '
        Me.ckBxSalesman.AutoSize = True
        Me.ckBxSalesman.Location = New System.Drawing.Point(2, 340)
        Me.ckBxSalesman.Name = "ckBxSalesman"
        Me.ckBxSalesman.Size = New System.Drawing.Size(72, 17)
        Me.ckBxSalesman.TabIndex = 377
        Me.ckBxSalesman.Text = "Salesman"
        Me.ckBxSalesman.UseVisualStyleBackColor = True
        '
        'btnSalesman
        '
        Me.btnSalesman.Enabled = False
        Me.btnSalesman.Location = New System.Drawing.Point(82, 338)
        Me.btnSalesman.Name = "btnSalesman"
        Me.btnSalesman.Size = New System.Drawing.Size(28, 23)
        Me.btnSalesman.TabIndex = 375
        Me.btnSalesman.Text = "O"
        Me.btnSalesman.UseVisualStyleBackColor = True
        '
        'lblTotCollect
        '
        Me.lblTotCollect.AutoSize = True
        Me.lblTotCollect.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotCollect.Location = New System.Drawing.Point(301, 588)
        Me.lblTotCollect.Name = "lblTotCollect"
        Me.lblTotCollect.Size = New System.Drawing.Size(51, 18)
        Me.lblTotCollect.TabIndex = 391
        Me.lblTotCollect.Text = "Total:"
        '
        'grdListCollect
        '
        Me.grdListCollect.AllowUserToAddRows = False
        Me.grdListCollect.AllowUserToDeleteRows = False
        Me.grdListCollect.AllowUserToResizeRows = False
        Me.grdListCollect.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdListCollect.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdListCollect.Location = New System.Drawing.Point(1, 58)
        Me.grdListCollect.MultiSelect = False
        Me.grdListCollect.Name = "grdListCollect"
        Me.grdListCollect.ReadOnly = True
        Me.grdListCollect.RowHeadersVisible = False
        Me.grdListCollect.Size = New System.Drawing.Size(685, 471)
        Me.grdListCollect.TabIndex = 381
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 569)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 384
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 25)
        Me.Panel1.TabIndex = 385
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(270, -1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(398, 24)
        Me.Label7.TabIndex = 256
        Me.Label7.Text = "List of Collections \ Payments \ Expenses"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtCategory)
        Me.Panel2.Controls.Add(Me.txtCategoryNo)
        Me.Panel2.Controls.Add(Me.ckCategory)
        Me.Panel2.Controls.Add(Me.btnCategory)
        Me.Panel2.Controls.Add(Me.btnViewEmployeesHistory)
        Me.Panel2.Controls.Add(Me.txtSup)
        Me.Panel2.Controls.Add(Me.txtSupNo)
        Me.Panel2.Controls.Add(Me.ckBxSup)
        Me.Panel2.Controls.Add(Me.btnSup)
        Me.Panel2.Controls.Add(Me.ckBxGroup)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.grBxSup)
        Me.Panel2.Controls.Add(Me.GrBxGroups)
        Me.Panel2.Controls.Add(Me.txtOrgName)
        Me.Panel2.Controls.Add(Me.PanelDate)
        Me.Panel2.Controls.Add(Me.grBxCliOrg)
        Me.Panel2.Controls.Add(Me.btnOrg)
        Me.Panel2.Controls.Add(Me.txtSalesman)
        Me.Panel2.Controls.Add(Me.ckBxOrg)
        Me.Panel2.Controls.Add(Me.txtSalesmanNo)
        Me.Panel2.Controls.Add(Me.txtOrgNo)
        Me.Panel2.Controls.Add(Me.ckBxSalesman)
        Me.Panel2.Controls.Add(Me.btnSalesman)
        Me.Panel2.Controls.Add(Me.ckBxReqDate)
        Me.Panel2.Controls.Add(Me.DateTimePicker0)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtWarehouse)
        Me.Panel2.Controls.Add(Me.txtWarehouseNo)
        Me.Panel2.Controls.Add(Me.ckBxWarehouse)
        Me.Panel2.Controls.Add(Me.btnWarehouse)
        Me.Panel2.Controls.Add(Me.txtCli)
        Me.Panel2.Controls.Add(Me.txtEmp)
        Me.Panel2.Controls.Add(Me.txtCliNo)
        Me.Panel2.Controls.Add(Me.txtEmpNo)
        Me.Panel2.Controls.Add(Me.ckBxCli)
        Me.Panel2.Controls.Add(Me.btnCli)
        Me.Panel2.Controls.Add(Me.ckBxEmp)
        Me.Panel2.Controls.Add(Me.btnEmp)
        Me.Panel2.Location = New System.Drawing.Point(688, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(253, 536)
        Me.Panel2.TabIndex = 386
        '
        'txtCategory
        '
        Me.txtCategory.BackColor = System.Drawing.SystemColors.Window
        Me.txtCategory.Location = New System.Drawing.Point(116, 284)
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.ReadOnly = True
        Me.txtCategory.Size = New System.Drawing.Size(127, 20)
        Me.txtCategory.TabIndex = 512
        '
        'txtCategoryNo
        '
        Me.txtCategoryNo.Location = New System.Drawing.Point(221, 284)
        Me.txtCategoryNo.Name = "txtCategoryNo"
        Me.txtCategoryNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCategoryNo.TabIndex = 514
        '
        'ckCategory
        '
        Me.ckCategory.AutoSize = True
        Me.ckCategory.Enabled = False
        Me.ckCategory.Location = New System.Drawing.Point(2, 286)
        Me.ckCategory.Name = "ckCategory"
        Me.ckCategory.Size = New System.Drawing.Size(68, 17)
        Me.ckCategory.TabIndex = 513
        Me.ckCategory.Text = "Category"
        Me.ckCategory.UseVisualStyleBackColor = True
        '
        'btnCategory
        '
        Me.btnCategory.Enabled = False
        Me.btnCategory.Location = New System.Drawing.Point(82, 282)
        Me.btnCategory.Name = "btnCategory"
        Me.btnCategory.Size = New System.Drawing.Size(28, 23)
        Me.btnCategory.TabIndex = 511
        Me.btnCategory.Text = "O"
        Me.btnCategory.UseVisualStyleBackColor = True
        '
        'btnViewEmployeesHistory
        '
        Me.btnViewEmployeesHistory.Location = New System.Drawing.Point(116, 508)
        Me.btnViewEmployeesHistory.Name = "btnViewEmployeesHistory"
        Me.btnViewEmployeesHistory.Size = New System.Drawing.Size(131, 23)
        Me.btnViewEmployeesHistory.TabIndex = 388
        Me.btnViewEmployeesHistory.Text = "View Employees History"
        Me.btnViewEmployeesHistory.UseVisualStyleBackColor = True
        '
        'txtSup
        '
        Me.txtSup.BackColor = System.Drawing.SystemColors.Window
        Me.txtSup.Location = New System.Drawing.Point(116, 369)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.txtSup.Size = New System.Drawing.Size(127, 20)
        Me.txtSup.TabIndex = 385
        '
        'txtSupNo
        '
        Me.txtSupNo.Location = New System.Drawing.Point(221, 369)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSupNo.TabIndex = 387
        '
        'ckBxSup
        '
        Me.ckBxSup.AutoSize = True
        Me.ckBxSup.Enabled = False
        Me.ckBxSup.Location = New System.Drawing.Point(2, 369)
        Me.ckBxSup.Name = "ckBxSup"
        Me.ckBxSup.Size = New System.Drawing.Size(64, 17)
        Me.ckBxSup.TabIndex = 386
        Me.ckBxSup.Text = "Supplier"
        Me.ckBxSup.UseVisualStyleBackColor = True
        '
        'btnSup
        '
        Me.btnSup.Enabled = False
        Me.btnSup.Location = New System.Drawing.Point(82, 367)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(28, 23)
        Me.btnSup.TabIndex = 384
        Me.btnSup.Text = "O"
        Me.btnSup.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtnPayTo)
        Me.GroupBox2.Controls.Add(Me.rBtnExpenses)
        Me.GroupBox2.Controls.Add(Me.rBtnPayments)
        Me.GroupBox2.Controls.Add(Me.rBtnCollections)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 102)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(247, 54)
        Me.GroupBox2.TabIndex = 380
        Me.GroupBox2.TabStop = False
        '
        'rbtnPayTo
        '
        Me.rbtnPayTo.AutoSize = True
        Me.rbtnPayTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnPayTo.ForeColor = System.Drawing.Color.Red
        Me.rbtnPayTo.Location = New System.Drawing.Point(175, 31)
        Me.rbtnPayTo.Name = "rbtnPayTo"
        Me.rbtnPayTo.Size = New System.Drawing.Size(65, 17)
        Me.rbtnPayTo.TabIndex = 3
        Me.rbtnPayTo.Text = "Pay To"
        Me.rbtnPayTo.UseVisualStyleBackColor = True
        '
        'rBtnExpenses
        '
        Me.rBtnExpenses.AutoSize = True
        Me.rBtnExpenses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnExpenses.ForeColor = System.Drawing.Color.Red
        Me.rBtnExpenses.Location = New System.Drawing.Point(91, 31)
        Me.rBtnExpenses.Name = "rBtnExpenses"
        Me.rBtnExpenses.Size = New System.Drawing.Size(79, 17)
        Me.rBtnExpenses.TabIndex = 2
        Me.rBtnExpenses.Text = "Expenses"
        Me.rBtnExpenses.UseVisualStyleBackColor = True
        '
        'rBtnPayments
        '
        Me.rBtnPayments.AutoSize = True
        Me.rBtnPayments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnPayments.ForeColor = System.Drawing.Color.Red
        Me.rBtnPayments.Location = New System.Drawing.Point(6, 31)
        Me.rBtnPayments.Name = "rBtnPayments"
        Me.rBtnPayments.Size = New System.Drawing.Size(79, 17)
        Me.rBtnPayments.TabIndex = 1
        Me.rBtnPayments.Text = "Payments"
        Me.rBtnPayments.UseVisualStyleBackColor = True
        '
        'rBtnCollections
        '
        Me.rBtnCollections.AutoSize = True
        Me.rBtnCollections.Checked = True
        Me.rBtnCollections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnCollections.ForeColor = System.Drawing.Color.Blue
        Me.rBtnCollections.Location = New System.Drawing.Point(6, 10)
        Me.rBtnCollections.Name = "rBtnCollections"
        Me.rBtnCollections.Size = New System.Drawing.Size(87, 17)
        Me.rBtnCollections.TabIndex = 0
        Me.rBtnCollections.TabStop = True
        Me.rBtnCollections.Text = "Collections"
        Me.rBtnCollections.UseVisualStyleBackColor = True
        '
        'grBxSup
        '
        Me.grBxSup.Controls.Add(Me.rBtnSuppliers)
        Me.grBxSup.Enabled = False
        Me.grBxSup.Location = New System.Drawing.Point(1, 188)
        Me.grBxSup.Name = "grBxSup"
        Me.grBxSup.Size = New System.Drawing.Size(243, 30)
        Me.grBxSup.TabIndex = 380
        Me.grBxSup.TabStop = False
        Me.grBxSup.Visible = False
        '
        'rBtnSuppliers
        '
        Me.rBtnSuppliers.AutoSize = True
        Me.rBtnSuppliers.Checked = True
        Me.rBtnSuppliers.ForeColor = System.Drawing.Color.Red
        Me.rBtnSuppliers.Location = New System.Drawing.Point(87, 9)
        Me.rBtnSuppliers.Name = "rBtnSuppliers"
        Me.rBtnSuppliers.Size = New System.Drawing.Size(68, 17)
        Me.rBtnSuppliers.TabIndex = 1
        Me.rBtnSuppliers.TabStop = True
        Me.rBtnSuppliers.Text = "Suppliers"
        Me.rBtnSuppliers.UseVisualStyleBackColor = True
        '
        'txtOrgName
        '
        Me.txtOrgName.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrgName.Location = New System.Drawing.Point(116, 425)
        Me.txtOrgName.Name = "txtOrgName"
        Me.txtOrgName.ReadOnly = True
        Me.txtOrgName.Size = New System.Drawing.Size(127, 20)
        Me.txtOrgName.TabIndex = 381
        '
        'grBxCliOrg
        '
        Me.grBxCliOrg.Controls.Add(Me.RbtnOrganiz)
        Me.grBxCliOrg.Controls.Add(Me.RbtnBoth)
        Me.grBxCliOrg.Controls.Add(Me.RbtnClients)
        Me.grBxCliOrg.Location = New System.Drawing.Point(1, 160)
        Me.grBxCliOrg.Name = "grBxCliOrg"
        Me.grBxCliOrg.Size = New System.Drawing.Size(247, 30)
        Me.grBxCliOrg.TabIndex = 379
        Me.grBxCliOrg.TabStop = False
        '
        'RbtnOrganiz
        '
        Me.RbtnOrganiz.AutoSize = True
        Me.RbtnOrganiz.ForeColor = System.Drawing.Color.Blue
        Me.RbtnOrganiz.Location = New System.Drawing.Point(149, 9)
        Me.RbtnOrganiz.Name = "RbtnOrganiz"
        Me.RbtnOrganiz.Size = New System.Drawing.Size(89, 17)
        Me.RbtnOrganiz.TabIndex = 2
        Me.RbtnOrganiz.Text = "Organizations"
        Me.RbtnOrganiz.UseVisualStyleBackColor = True
        '
        'RbtnBoth
        '
        Me.RbtnBoth.AutoSize = True
        Me.RbtnBoth.Checked = True
        Me.RbtnBoth.Location = New System.Drawing.Point(8, 9)
        Me.RbtnBoth.Name = "RbtnBoth"
        Me.RbtnBoth.Size = New System.Drawing.Size(36, 17)
        Me.RbtnBoth.TabIndex = 0
        Me.RbtnBoth.TabStop = True
        Me.RbtnBoth.Text = "All"
        Me.RbtnBoth.UseVisualStyleBackColor = True
        '
        'RbtnClients
        '
        Me.RbtnClients.AutoSize = True
        Me.RbtnClients.ForeColor = System.Drawing.Color.Blue
        Me.RbtnClients.Location = New System.Drawing.Point(77, 9)
        Me.RbtnClients.Name = "RbtnClients"
        Me.RbtnClients.Size = New System.Drawing.Size(56, 17)
        Me.RbtnClients.TabIndex = 1
        Me.RbtnClients.Text = "Clients"
        Me.RbtnClients.UseVisualStyleBackColor = True
        '
        'btnOrg
        '
        Me.btnOrg.Enabled = False
        Me.btnOrg.Location = New System.Drawing.Point(82, 423)
        Me.btnOrg.Name = "btnOrg"
        Me.btnOrg.Size = New System.Drawing.Size(28, 23)
        Me.btnOrg.TabIndex = 380
        Me.btnOrg.Text = "O"
        Me.btnOrg.UseVisualStyleBackColor = True
        '
        'ckBxOrg
        '
        Me.ckBxOrg.AutoSize = True
        Me.ckBxOrg.Location = New System.Drawing.Point(2, 427)
        Me.ckBxOrg.Name = "ckBxOrg"
        Me.ckBxOrg.Size = New System.Drawing.Size(85, 17)
        Me.ckBxOrg.TabIndex = 382
        Me.ckBxOrg.Text = "Organization"
        Me.ckBxOrg.UseVisualStyleBackColor = True
        '
        'txtOrgNo
        '
        Me.txtOrgNo.Location = New System.Drawing.Point(219, 425)
        Me.txtOrgNo.Name = "txtOrgNo"
        Me.txtOrgNo.Size = New System.Drawing.Size(20, 20)
        Me.txtOrgNo.TabIndex = 383
        '
        'txtCli
        '
        Me.txtCli.BackColor = System.Drawing.SystemColors.Window
        Me.txtCli.Location = New System.Drawing.Point(116, 398)
        Me.txtCli.Name = "txtCli"
        Me.txtCli.ReadOnly = True
        Me.txtCli.Size = New System.Drawing.Size(127, 20)
        Me.txtCli.TabIndex = 258
        '
        'txtEmp
        '
        Me.txtEmp.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmp.Location = New System.Drawing.Point(116, 312)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.ReadOnly = True
        Me.txtEmp.Size = New System.Drawing.Size(127, 20)
        Me.txtEmp.TabIndex = 255
        '
        'txtCliNo
        '
        Me.txtCliNo.Location = New System.Drawing.Point(221, 398)
        Me.txtCliNo.Name = "txtCliNo"
        Me.txtCliNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCliNo.TabIndex = 282
        '
        'txtEmpNo
        '
        Me.txtEmpNo.Location = New System.Drawing.Point(221, 312)
        Me.txtEmpNo.Name = "txtEmpNo"
        Me.txtEmpNo.Size = New System.Drawing.Size(20, 20)
        Me.txtEmpNo.TabIndex = 281
        '
        'ckBxCli
        '
        Me.ckBxCli.AutoSize = True
        Me.ckBxCli.Location = New System.Drawing.Point(2, 398)
        Me.ckBxCli.Name = "ckBxCli"
        Me.ckBxCli.Size = New System.Drawing.Size(52, 17)
        Me.ckBxCli.TabIndex = 259
        Me.ckBxCli.Text = "Client"
        Me.ckBxCli.UseVisualStyleBackColor = True
        '
        'btnCli
        '
        Me.btnCli.Enabled = False
        Me.btnCli.Location = New System.Drawing.Point(82, 396)
        Me.btnCli.Name = "btnCli"
        Me.btnCli.Size = New System.Drawing.Size(28, 23)
        Me.btnCli.TabIndex = 257
        Me.btnCli.Text = "O"
        Me.btnCli.UseVisualStyleBackColor = True
        '
        'ckBxEmp
        '
        Me.ckBxEmp.AutoSize = True
        Me.ckBxEmp.Location = New System.Drawing.Point(2, 314)
        Me.ckBxEmp.Name = "ckBxEmp"
        Me.ckBxEmp.Size = New System.Drawing.Size(72, 17)
        Me.ckBxEmp.TabIndex = 256
        Me.ckBxEmp.Text = "Employee"
        Me.ckBxEmp.UseVisualStyleBackColor = True
        '
        'btnEmp
        '
        Me.btnEmp.Enabled = False
        Me.btnEmp.Location = New System.Drawing.Point(82, 310)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(28, 23)
        Me.btnEmp.TabIndex = 254
        Me.btnEmp.Text = "O"
        Me.btnEmp.UseVisualStyleBackColor = True
        '
        'cboCurr
        '
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(404, 606)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(70, 21)
        Me.cboCurr.TabIndex = 449
        Me.cboCurr.Visible = False
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(516, 609)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(65, 15)
        Me.txtRate.TabIndex = 450
        Me.txtRate.TabStop = False
        Me.txtRate.Visible = False
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(480, 609)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(39, 16)
        Me.lblRate.TabIndex = 451
        Me.lblRate.Text = "Rate:"
        Me.lblRate.Visible = False
        '
        'txtTotal
        '
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(404, 577)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(270, 26)
        Me.txtTotal.TabIndex = 399
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0.00"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grdSettl
        '
        Me.grdSettl.AllowUserToAddRows = False
        Me.grdSettl.AllowUserToDeleteRows = False
        Me.grdSettl.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSettl.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdSettl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSettl.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdSettl.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSettl.Location = New System.Drawing.Point(1, 531)
        Me.grdSettl.MultiSelect = False
        Me.grdSettl.Name = "grdSettl"
        Me.grdSettl.ReadOnly = True
        Me.grdSettl.RowHeadersVisible = False
        Me.grdSettl.Size = New System.Drawing.Size(353, 97)
        Me.grdSettl.TabIndex = 452
        '
        'txtTotDisc
        '
        Me.txtTotDisc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDisc.Location = New System.Drawing.Point(404, 549)
        Me.txtTotDisc.Name = "txtTotDisc"
        Me.txtTotDisc.ReadOnly = True
        Me.txtTotDisc.Size = New System.Drawing.Size(270, 26)
        Me.txtTotDisc.TabIndex = 453
        Me.txtTotDisc.TabStop = False
        Me.txtTotDisc.Text = "0.00"
        Me.txtTotDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(353, 581)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 18)
        Me.Label2.TabIndex = 454
        Me.Label2.Text = "Total:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(357, 554)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 18)
        Me.Label3.TabIndex = 455
        Me.Label3.Text = "Disc:"
        '
        'ListofCollect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtTotDisc)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.grdSettl)
        Me.Controls.Add(Me.cboCurr)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnGraph)
        Me.Controls.Add(Me.PanelForDetails)
        Me.Controls.Add(Me.lblTotCollect)
        Me.Controls.Add(Me.grdListCollect)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTotItems)
        Me.Controls.Add(Me.txtTotItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ListofCollect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.PanelDate.ResumeLayout(False)
        Me.PanelDate.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.PanelForDetails.ResumeLayout(False)
        Me.PanelForDetails.PerformLayout()
        Me.GrBxGroups.ResumeLayout(False)
        Me.GrBxGroups.PerformLayout()
        CType(Me.grdListCollect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.grBxSup.ResumeLayout(False)
        Me.grBxSup.PerformLayout()
        Me.grBxCliOrg.ResumeLayout(False)
        Me.grBxCliOrg.PerformLayout()
        CType(Me.grdSettl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ckBxGroup As System.Windows.Forms.CheckBox
    Friend WithEvents PanelDate As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents ckBxReqDate As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker0 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtWarehouse As System.Windows.Forms.TextBox
    Friend WithEvents ckBxWarehouse As System.Windows.Forms.CheckBox
    Friend WithEvents txtWarehouseNo As System.Windows.Forms.TextBox
    Friend WithEvents btnWarehouse As System.Windows.Forms.Button
    Friend WithEvents btnViewDetails As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnGraph As System.Windows.Forms.Button
    Friend WithEvents lblTotItems As System.Windows.Forms.Label
    Friend WithEvents txtTotItems As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnFilter As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnSearch As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtSalesman As System.Windows.Forms.TextBox
    Friend WithEvents PanelForDetails As System.Windows.Forms.Panel
    Friend WithEvents txtSalesmanNo As System.Windows.Forms.TextBox
    Friend WithEvents GrBxGroups As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnYear As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnMonth As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnDate As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnAll As System.Windows.Forms.RadioButton
    Friend WithEvents ckBxSalesman As System.Windows.Forms.CheckBox
    Friend WithEvents btnSalesman As System.Windows.Forms.Button
    Friend WithEvents lblTotCollect As System.Windows.Forms.Label
    Friend WithEvents grdListCollect As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents txtCliNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxCli As System.Windows.Forms.CheckBox
    Friend WithEvents btnCli As System.Windows.Forms.Button
    Friend WithEvents ckBxEmp As System.Windows.Forms.CheckBox
    Friend WithEvents btnEmp As System.Windows.Forms.Button
    Friend WithEvents grBxCliOrg As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnOrganiz As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnBoth As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnClients As System.Windows.Forms.RadioButton
    Friend WithEvents txtOrgName As System.Windows.Forms.TextBox
    Friend WithEvents btnOrg As System.Windows.Forms.Button
    Friend WithEvents ckBxOrg As System.Windows.Forms.CheckBox
    Friend WithEvents txtOrgNo As System.Windows.Forms.TextBox
    Friend WithEvents cboCurr As System.Windows.Forms.ComboBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents grBxSup As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnSuppliers As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnCollections As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnPayments As System.Windows.Forms.RadioButton
    Friend WithEvents txtSup As System.Windows.Forms.TextBox
    Friend WithEvents txtSupNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxSup As System.Windows.Forms.CheckBox
    Friend WithEvents btnSup As System.Windows.Forms.Button
    Friend WithEvents grdSettl As System.Windows.Forms.DataGridView
    Friend WithEvents rBtnExpenses As System.Windows.Forms.RadioButton
    Friend WithEvents txtTotDisc As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbtnPayTo As System.Windows.Forms.RadioButton
    Friend WithEvents btnViewEmployeesHistory As System.Windows.Forms.Button
    Friend WithEvents txtCategory As System.Windows.Forms.TextBox
    Friend WithEvents txtCategoryNo As System.Windows.Forms.TextBox
    Friend WithEvents ckCategory As System.Windows.Forms.CheckBox
    Friend WithEvents btnCategory As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GeneralLedger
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
        Me.rBtnExpenses = New System.Windows.Forms.RadioButton
        Me.txtAccNo = New System.Windows.Forms.TextBox
        Me.rBtnPayments = New System.Windows.Forms.RadioButton
        Me.txtOrgName = New System.Windows.Forms.TextBox
        Me.grBxAllType = New System.Windows.Forms.GroupBox
        Me.cboJnvType = New System.Windows.Forms.ComboBox
        Me.RbtnBoth = New System.Windows.Forms.RadioButton
        Me.RbtnOnly = New System.Windows.Forms.RadioButton
        Me.btnOrg = New System.Windows.Forms.Button
        Me.ckBxOrg = New System.Windows.Forms.CheckBox
        Me.rBtnSuppliers = New System.Windows.Forms.RadioButton
        Me.ckBxAcc = New System.Windows.Forms.CheckBox
        Me.btnAcc = New System.Windows.Forms.Button
        Me.grBxSup = New System.Windows.Forms.GroupBox
        Me.PanelSearch = New System.Windows.Forms.Panel
        Me.cboSearch = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rBtnFilter = New System.Windows.Forms.RadioButton
        Me.RbtnSearch = New System.Windows.Forms.RadioButton
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rBtnCollections = New System.Windows.Forms.RadioButton
        Me.txtOrgNo = New System.Windows.Forms.TextBox
        Me.txtCli = New System.Windows.Forms.TextBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.txtCliNo = New System.Windows.Forms.TextBox
        Me.txtEmpNo = New System.Windows.Forms.TextBox
        Me.grd = New System.Windows.Forms.DataGridView
        Me.btnViewDetails = New System.Windows.Forms.Button
        Me.ckBxCli = New System.Windows.Forms.CheckBox
        Me.btnCli = New System.Windows.Forms.Button
        Me.ckBxEmp = New System.Windows.Forms.CheckBox
        Me.btnEmp = New System.Windows.Forms.Button
        Me.txtAcc = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ckBxGroup = New System.Windows.Forms.CheckBox
        Me.GrBxGroups = New System.Windows.Forms.GroupBox
        Me.RbtnYear = New System.Windows.Forms.RadioButton
        Me.RbtnMonth = New System.Windows.Forms.RadioButton
        Me.RbtnDate = New System.Windows.Forms.RadioButton
        Me.RbtnAll = New System.Windows.Forms.RadioButton
        Me.txtSalesman = New System.Windows.Forms.TextBox
        Me.txtSalesmanNo = New System.Windows.Forms.TextBox
        Me.ckBxSalesman = New System.Windows.Forms.CheckBox
        Me.btnSalesman = New System.Windows.Forms.Button
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.txtWarehouseNo = New System.Windows.Forms.TextBox
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox
        Me.btnWarehouse = New System.Windows.Forms.Button
        Me.PanelDate = New System.Windows.Forms.Panel
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.ckBxReqDate = New System.Windows.Forms.CheckBox
        Me.DateTimePicker0 = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rBtnJournals = New System.Windows.Forms.RadioButton
        Me.rBtnGlobal = New System.Windows.Forms.RadioButton
        Me.rBtnSummary = New System.Windows.Forms.RadioButton
        Me.rBtnDetails = New System.Windows.Forms.RadioButton
        Me.grBxAllCurr = New System.Windows.Forms.GroupBox
        Me.cboCurr = New System.Windows.Forms.ComboBox
        Me.rBtnAllCurr = New System.Windows.Forms.RadioButton
        Me.rBtnOnlyCurr = New System.Windows.Forms.RadioButton
        Me.ckBxWithOtherAccounts = New System.Windows.Forms.CheckBox
        Me.btnExport = New System.Windows.Forms.Button
        Me.grBxAllType.SuspendLayout()
        Me.grBxSup.SuspendLayout()
        Me.PanelSearch.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GrBxGroups.SuspendLayout()
        Me.PanelDate.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grBxAllCurr.SuspendLayout()
        Me.SuspendLayout()
        '
        'rBtnExpenses
        '
        Me.rBtnExpenses.AutoSize = True
        Me.rBtnExpenses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnExpenses.ForeColor = System.Drawing.Color.Red
        Me.rBtnExpenses.Location = New System.Drawing.Point(167, 10)
        Me.rBtnExpenses.Name = "rBtnExpenses"
        Me.rBtnExpenses.Size = New System.Drawing.Size(79, 17)
        Me.rBtnExpenses.TabIndex = 2
        Me.rBtnExpenses.Text = "Expenses"
        Me.rBtnExpenses.UseVisualStyleBackColor = True
        '
        'txtAccNo
        '
        Me.txtAccNo.Location = New System.Drawing.Point(467, 567)
        Me.txtAccNo.Name = "txtAccNo"
        Me.txtAccNo.Size = New System.Drawing.Size(20, 20)
        Me.txtAccNo.TabIndex = 387
        '
        'rBtnPayments
        '
        Me.rBtnPayments.AutoSize = True
        Me.rBtnPayments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnPayments.ForeColor = System.Drawing.Color.Red
        Me.rBtnPayments.Location = New System.Drawing.Point(89, 10)
        Me.rBtnPayments.Name = "rBtnPayments"
        Me.rBtnPayments.Size = New System.Drawing.Size(79, 17)
        Me.rBtnPayments.TabIndex = 1
        Me.rBtnPayments.Text = "Payments"
        Me.rBtnPayments.UseVisualStyleBackColor = True
        '
        'txtOrgName
        '
        Me.txtOrgName.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrgName.Location = New System.Drawing.Point(116, 405)
        Me.txtOrgName.Name = "txtOrgName"
        Me.txtOrgName.ReadOnly = True
        Me.txtOrgName.Size = New System.Drawing.Size(127, 20)
        Me.txtOrgName.TabIndex = 381
        '
        'grBxAllType
        '
        Me.grBxAllType.Controls.Add(Me.cboJnvType)
        Me.grBxAllType.Controls.Add(Me.RbtnBoth)
        Me.grBxAllType.Controls.Add(Me.RbtnOnly)
        Me.grBxAllType.Location = New System.Drawing.Point(228, 526)
        Me.grBxAllType.Name = "grBxAllType"
        Me.grBxAllType.Size = New System.Drawing.Size(206, 35)
        Me.grBxAllType.TabIndex = 379
        Me.grBxAllType.TabStop = False
        '
        'cboJnvType
        '
        Me.cboJnvType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJnvType.Enabled = False
        Me.cboJnvType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboJnvType.FormattingEnabled = True
        Me.cboJnvType.Location = New System.Drawing.Point(91, 10)
        Me.cboJnvType.Name = "cboJnvType"
        Me.cboJnvType.Size = New System.Drawing.Size(110, 21)
        Me.cboJnvType.TabIndex = 317
        '
        'RbtnBoth
        '
        Me.RbtnBoth.AutoSize = True
        Me.RbtnBoth.Checked = True
        Me.RbtnBoth.Location = New System.Drawing.Point(6, 12)
        Me.RbtnBoth.Name = "RbtnBoth"
        Me.RbtnBoth.Size = New System.Drawing.Size(36, 17)
        Me.RbtnBoth.TabIndex = 0
        Me.RbtnBoth.TabStop = True
        Me.RbtnBoth.Text = "All"
        Me.RbtnBoth.UseVisualStyleBackColor = True
        '
        'RbtnOnly
        '
        Me.RbtnOnly.AutoSize = True
        Me.RbtnOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RbtnOnly.Location = New System.Drawing.Point(44, 12)
        Me.RbtnOnly.Name = "RbtnOnly"
        Me.RbtnOnly.Size = New System.Drawing.Size(46, 17)
        Me.RbtnOnly.TabIndex = 1
        Me.RbtnOnly.Text = "Only"
        Me.RbtnOnly.UseVisualStyleBackColor = True
        '
        'btnOrg
        '
        Me.btnOrg.Enabled = False
        Me.btnOrg.Location = New System.Drawing.Point(82, 403)
        Me.btnOrg.Name = "btnOrg"
        Me.btnOrg.Size = New System.Drawing.Size(28, 23)
        Me.btnOrg.TabIndex = 380
        Me.btnOrg.Text = "O"
        Me.btnOrg.UseVisualStyleBackColor = True
        '
        'ckBxOrg
        '
        Me.ckBxOrg.AutoSize = True
        Me.ckBxOrg.Location = New System.Drawing.Point(2, 407)
        Me.ckBxOrg.Name = "ckBxOrg"
        Me.ckBxOrg.Size = New System.Drawing.Size(85, 17)
        Me.ckBxOrg.TabIndex = 382
        Me.ckBxOrg.Text = "Organization"
        Me.ckBxOrg.UseVisualStyleBackColor = True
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
        'ckBxAcc
        '
        Me.ckBxAcc.AutoSize = True
        Me.ckBxAcc.Location = New System.Drawing.Point(239, 568)
        Me.ckBxAcc.Name = "ckBxAcc"
        Me.ckBxAcc.Size = New System.Drawing.Size(66, 17)
        Me.ckBxAcc.TabIndex = 386
        Me.ckBxAcc.Text = "Account"
        Me.ckBxAcc.UseVisualStyleBackColor = True
        '
        'btnAcc
        '
        Me.btnAcc.Enabled = False
        Me.btnAcc.Location = New System.Drawing.Point(305, 565)
        Me.btnAcc.Name = "btnAcc"
        Me.btnAcc.Size = New System.Drawing.Size(28, 23)
        Me.btnAcc.TabIndex = 384
        Me.btnAcc.Text = "O"
        Me.btnAcc.UseVisualStyleBackColor = True
        '
        'grBxSup
        '
        Me.grBxSup.Controls.Add(Me.rBtnSuppliers)
        Me.grBxSup.Enabled = False
        Me.grBxSup.Location = New System.Drawing.Point(1, 174)
        Me.grBxSup.Name = "grBxSup"
        Me.grBxSup.Size = New System.Drawing.Size(243, 30)
        Me.grBxSup.TabIndex = 380
        Me.grBxSup.TabStop = False
        Me.grBxSup.Visible = False
        '
        'PanelSearch
        '
        Me.PanelSearch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSearch.Controls.Add(Me.cboSearch)
        Me.PanelSearch.Controls.Add(Me.GroupBox5)
        Me.PanelSearch.Controls.Add(Me.txtSearch)
        Me.PanelSearch.Location = New System.Drawing.Point(1, 28)
        Me.PanelSearch.Name = "PanelSearch"
        Me.PanelSearch.Size = New System.Drawing.Size(943, 28)
        Me.PanelSearch.TabIndex = 466
        Me.PanelSearch.Visible = False
        '
        'cboSearch
        '
        Me.cboSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboSearch.FormattingEnabled = True
        Me.cboSearch.Location = New System.Drawing.Point(122, 2)
        Me.cboSearch.Name = "cboSearch"
        Me.cboSearch.Size = New System.Drawing.Size(100, 21)
        Me.cboSearch.TabIndex = 316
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
        Me.txtSearch.Location = New System.Drawing.Point(224, 2)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(713, 20)
        Me.txtSearch.TabIndex = 309
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 569)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 457
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rBtnExpenses)
        Me.GroupBox2.Controls.Add(Me.rBtnPayments)
        Me.GroupBox2.Controls.Add(Me.rBtnCollections)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 105)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(249, 31)
        Me.GroupBox2.TabIndex = 380
        Me.GroupBox2.TabStop = False
        '
        'rBtnCollections
        '
        Me.rBtnCollections.AutoSize = True
        Me.rBtnCollections.Checked = True
        Me.rBtnCollections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnCollections.ForeColor = System.Drawing.Color.Blue
        Me.rBtnCollections.Location = New System.Drawing.Point(3, 10)
        Me.rBtnCollections.Name = "rBtnCollections"
        Me.rBtnCollections.Size = New System.Drawing.Size(87, 17)
        Me.rBtnCollections.TabIndex = 0
        Me.rBtnCollections.TabStop = True
        Me.rBtnCollections.Text = "Collections"
        Me.rBtnCollections.UseVisualStyleBackColor = True
        '
        'txtOrgNo
        '
        Me.txtOrgNo.Location = New System.Drawing.Point(219, 405)
        Me.txtOrgNo.Name = "txtOrgNo"
        Me.txtOrgNo.Size = New System.Drawing.Size(20, 20)
        Me.txtOrgNo.TabIndex = 383
        '
        'txtCli
        '
        Me.txtCli.BackColor = System.Drawing.SystemColors.Window
        Me.txtCli.Location = New System.Drawing.Point(116, 378)
        Me.txtCli.Name = "txtCli"
        Me.txtCli.ReadOnly = True
        Me.txtCli.Size = New System.Drawing.Size(127, 20)
        Me.txtCli.TabIndex = 258
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(822, 569)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 464
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'txtEmp
        '
        Me.txtEmp.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmp.Location = New System.Drawing.Point(116, 292)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.ReadOnly = True
        Me.txtEmp.Size = New System.Drawing.Size(127, 20)
        Me.txtEmp.TabIndex = 255
        '
        'txtCliNo
        '
        Me.txtCliNo.Location = New System.Drawing.Point(221, 378)
        Me.txtCliNo.Name = "txtCliNo"
        Me.txtCliNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCliNo.TabIndex = 282
        '
        'txtEmpNo
        '
        Me.txtEmpNo.Location = New System.Drawing.Point(221, 292)
        Me.txtEmpNo.Name = "txtEmpNo"
        Me.txtEmpNo.Size = New System.Drawing.Size(20, 20)
        Me.txtEmpNo.TabIndex = 281
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grd.Location = New System.Drawing.Point(1, 58)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(943, 471)
        Me.grd.TabIndex = 456
        '
        'btnViewDetails
        '
        Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
        Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnViewDetails.Location = New System.Drawing.Point(696, 569)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
        Me.btnViewDetails.TabIndex = 463
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'ckBxCli
        '
        Me.ckBxCli.AutoSize = True
        Me.ckBxCli.Location = New System.Drawing.Point(2, 378)
        Me.ckBxCli.Name = "ckBxCli"
        Me.ckBxCli.Size = New System.Drawing.Size(52, 17)
        Me.ckBxCli.TabIndex = 259
        Me.ckBxCli.Text = "Client"
        Me.ckBxCli.UseVisualStyleBackColor = True
        '
        'btnCli
        '
        Me.btnCli.Enabled = False
        Me.btnCli.Location = New System.Drawing.Point(82, 376)
        Me.btnCli.Name = "btnCli"
        Me.btnCli.Size = New System.Drawing.Size(28, 23)
        Me.btnCli.TabIndex = 257
        Me.btnCli.Text = "O"
        Me.btnCli.UseVisualStyleBackColor = True
        '
        'ckBxEmp
        '
        Me.ckBxEmp.AutoSize = True
        Me.ckBxEmp.Location = New System.Drawing.Point(2, 294)
        Me.ckBxEmp.Name = "ckBxEmp"
        Me.ckBxEmp.Size = New System.Drawing.Size(72, 17)
        Me.ckBxEmp.TabIndex = 256
        Me.ckBxEmp.Text = "Employee"
        Me.ckBxEmp.UseVisualStyleBackColor = True
        '
        'btnEmp
        '
        Me.btnEmp.Enabled = False
        Me.btnEmp.Location = New System.Drawing.Point(82, 290)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(28, 23)
        Me.btnEmp.TabIndex = 254
        Me.btnEmp.Text = "O"
        Me.btnEmp.UseVisualStyleBackColor = True
        '
        'txtAcc
        '
        Me.txtAcc.BackColor = System.Drawing.SystemColors.Window
        Me.txtAcc.Location = New System.Drawing.Point(335, 567)
        Me.txtAcc.Name = "txtAcc"
        Me.txtAcc.ReadOnly = True
        Me.txtAcc.Size = New System.Drawing.Size(153, 20)
        Me.txtAcc.TabIndex = 385
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ckBxGroup)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.grBxSup)
        Me.Panel2.Controls.Add(Me.GrBxGroups)
        Me.Panel2.Controls.Add(Me.txtOrgName)
        Me.Panel2.Controls.Add(Me.btnOrg)
        Me.Panel2.Controls.Add(Me.txtSalesman)
        Me.Panel2.Controls.Add(Me.ckBxOrg)
        Me.Panel2.Controls.Add(Me.txtSalesmanNo)
        Me.Panel2.Controls.Add(Me.txtOrgNo)
        Me.Panel2.Controls.Add(Me.ckBxSalesman)
        Me.Panel2.Controls.Add(Me.btnSalesman)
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
        Me.Panel2.Size = New System.Drawing.Size(253, 495)
        Me.Panel2.TabIndex = 459
        Me.Panel2.Visible = False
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
        'txtSalesman
        '
        Me.txtSalesman.BackColor = System.Drawing.SystemColors.Window
        Me.txtSalesman.Location = New System.Drawing.Point(116, 320)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.ReadOnly = True
        Me.txtSalesman.Size = New System.Drawing.Size(127, 20)
        Me.txtSalesman.TabIndex = 376
        '
        'txtSalesmanNo
        '
        Me.txtSalesmanNo.Location = New System.Drawing.Point(221, 320)
        Me.txtSalesmanNo.Name = "txtSalesmanNo"
        Me.txtSalesmanNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSalesmanNo.TabIndex = 378
        '
        'ckBxSalesman
        '
        Me.ckBxSalesman.AutoSize = True
        Me.ckBxSalesman.Location = New System.Drawing.Point(2, 320)
        Me.ckBxSalesman.Name = "ckBxSalesman"
        Me.ckBxSalesman.Size = New System.Drawing.Size(72, 17)
        Me.ckBxSalesman.TabIndex = 377
        Me.ckBxSalesman.Text = "Salesman"
        Me.ckBxSalesman.UseVisualStyleBackColor = True
        '
        'btnSalesman
        '
        Me.btnSalesman.Enabled = False
        Me.btnSalesman.Location = New System.Drawing.Point(82, 318)
        Me.btnSalesman.Name = "btnSalesman"
        Me.btnSalesman.Size = New System.Drawing.Size(28, 23)
        Me.btnSalesman.TabIndex = 375
        Me.btnSalesman.Text = "O"
        Me.btnSalesman.UseVisualStyleBackColor = True
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.Window
        Me.txtWarehouse.Location = New System.Drawing.Point(116, 433)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(127, 20)
        Me.txtWarehouse.TabIndex = 355
        '
        'txtWarehouseNo
        '
        Me.txtWarehouseNo.Location = New System.Drawing.Point(221, 433)
        Me.txtWarehouseNo.Name = "txtWarehouseNo"
        Me.txtWarehouseNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWarehouseNo.TabIndex = 357
        '
        'ckBxWarehouse
        '
        Me.ckBxWarehouse.AutoSize = True
        Me.ckBxWarehouse.Location = New System.Drawing.Point(2, 435)
        Me.ckBxWarehouse.Name = "ckBxWarehouse"
        Me.ckBxWarehouse.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWarehouse.TabIndex = 356
        Me.ckBxWarehouse.Text = "Warehouse"
        Me.ckBxWarehouse.UseVisualStyleBackColor = True
        '
        'btnWarehouse
        '
        Me.btnWarehouse.Enabled = False
        Me.btnWarehouse.Location = New System.Drawing.Point(82, 431)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(28, 23)
        Me.btnWarehouse.TabIndex = 354
        Me.btnWarehouse.Text = "O"
        Me.btnWarehouse.UseVisualStyleBackColor = True
        '
        'PanelDate
        '
        Me.PanelDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelDate.Controls.Add(Me.DateTimePicker1)
        Me.PanelDate.Controls.Add(Me.DateTimePicker2)
        Me.PanelDate.Controls.Add(Me.Label1)
        Me.PanelDate.Controls.Add(Me.lblDate)
        Me.PanelDate.Enabled = False
        Me.PanelDate.Location = New System.Drawing.Point(1, 576)
        Me.PanelDate.Name = "PanelDate"
        Me.PanelDate.Size = New System.Drawing.Size(229, 53)
        Me.PanelDate.TabIndex = 314
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(39, 2)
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
        Me.DateTimePicker2.Location = New System.Drawing.Point(39, 28)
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
        Me.Label1.Location = New System.Drawing.Point(15, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 16)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "To:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(-2, 4)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(45, 16)
        Me.lblDate.TabIndex = 248
        Me.lblDate.Text = "From:"
        '
        'ckBxReqDate
        '
        Me.ckBxReqDate.AutoSize = True
        Me.ckBxReqDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBxReqDate.Location = New System.Drawing.Point(6, 557)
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
        Me.DateTimePicker0.Location = New System.Drawing.Point(42, 535)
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
        Me.Label8.Location = New System.Drawing.Point(5, 537)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 16)
        Me.Label8.TabIndex = 314
        Me.Label8.Text = "Date:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 25)
        Me.Panel1.TabIndex = 458
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(392, -2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 24)
        Me.Label7.TabIndex = 256
        Me.Label7.Text = "General Ledger"
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(814, 531)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(69, 18)
        Me.lblTotItems.TabIndex = 461
        Me.lblTotItems.Text = "Records:"
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(882, 532)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(59, 17)
        Me.txtTotItems.TabIndex = 460
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "0"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rBtnJournals)
        Me.GroupBox1.Controls.Add(Me.rBtnGlobal)
        Me.GroupBox1.Controls.Add(Me.rBtnSummary)
        Me.GroupBox1.Controls.Add(Me.rBtnDetails)
        Me.GroupBox1.Location = New System.Drawing.Point(434, 526)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(346, 35)
        Me.GroupBox1.TabIndex = 471
        Me.GroupBox1.TabStop = False
        '
        'rBtnJournals
        '
        Me.rBtnJournals.AutoSize = True
        Me.rBtnJournals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnJournals.Location = New System.Drawing.Point(215, 13)
        Me.rBtnJournals.Name = "rBtnJournals"
        Me.rBtnJournals.Size = New System.Drawing.Size(72, 17)
        Me.rBtnJournals.TabIndex = 3
        Me.rBtnJournals.Text = "Journals"
        Me.rBtnJournals.UseVisualStyleBackColor = True
        '
        'rBtnGlobal
        '
        Me.rBtnGlobal.AutoSize = True
        Me.rBtnGlobal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnGlobal.Location = New System.Drawing.Point(148, 12)
        Me.rBtnGlobal.Name = "rBtnGlobal"
        Me.rBtnGlobal.Size = New System.Drawing.Size(61, 17)
        Me.rBtnGlobal.TabIndex = 2
        Me.rBtnGlobal.Text = "Global"
        Me.rBtnGlobal.UseVisualStyleBackColor = True
        '
        'rBtnSummary
        '
        Me.rBtnSummary.AutoSize = True
        Me.rBtnSummary.Checked = True
        Me.rBtnSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnSummary.Location = New System.Drawing.Point(5, 12)
        Me.rBtnSummary.Name = "rBtnSummary"
        Me.rBtnSummary.Size = New System.Drawing.Size(75, 17)
        Me.rBtnSummary.TabIndex = 1
        Me.rBtnSummary.TabStop = True
        Me.rBtnSummary.Text = "Summary"
        Me.rBtnSummary.UseVisualStyleBackColor = True
        '
        'rBtnDetails
        '
        Me.rBtnDetails.AutoSize = True
        Me.rBtnDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnDetails.Location = New System.Drawing.Point(80, 12)
        Me.rBtnDetails.Name = "rBtnDetails"
        Me.rBtnDetails.Size = New System.Drawing.Size(64, 17)
        Me.rBtnDetails.TabIndex = 0
        Me.rBtnDetails.Text = "Details"
        Me.rBtnDetails.UseVisualStyleBackColor = True
        '
        'grBxAllCurr
        '
        Me.grBxAllCurr.Controls.Add(Me.cboCurr)
        Me.grBxAllCurr.Controls.Add(Me.rBtnAllCurr)
        Me.grBxAllCurr.Controls.Add(Me.rBtnOnlyCurr)
        Me.grBxAllCurr.Location = New System.Drawing.Point(525, 591)
        Me.grBxAllCurr.Name = "grBxAllCurr"
        Me.grBxAllCurr.Size = New System.Drawing.Size(165, 35)
        Me.grBxAllCurr.TabIndex = 380
        Me.grBxAllCurr.TabStop = False
        '
        'cboCurr
        '
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurr.Enabled = False
        Me.cboCurr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(91, 10)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(70, 21)
        Me.cboCurr.TabIndex = 317
        '
        'rBtnAllCurr
        '
        Me.rBtnAllCurr.AutoSize = True
        Me.rBtnAllCurr.Checked = True
        Me.rBtnAllCurr.Location = New System.Drawing.Point(6, 12)
        Me.rBtnAllCurr.Name = "rBtnAllCurr"
        Me.rBtnAllCurr.Size = New System.Drawing.Size(36, 17)
        Me.rBtnAllCurr.TabIndex = 0
        Me.rBtnAllCurr.TabStop = True
        Me.rBtnAllCurr.Text = "All"
        Me.rBtnAllCurr.UseVisualStyleBackColor = True
        '
        'rBtnOnlyCurr
        '
        Me.rBtnOnlyCurr.AutoSize = True
        Me.rBtnOnlyCurr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rBtnOnlyCurr.Location = New System.Drawing.Point(44, 12)
        Me.rBtnOnlyCurr.Name = "rBtnOnlyCurr"
        Me.rBtnOnlyCurr.Size = New System.Drawing.Size(46, 17)
        Me.rBtnOnlyCurr.TabIndex = 1
        Me.rBtnOnlyCurr.Text = "Only"
        Me.rBtnOnlyCurr.UseVisualStyleBackColor = True
        '
        'ckBxWithOtherAccounts
        '
        Me.ckBxWithOtherAccounts.AutoSize = True
        Me.ckBxWithOtherAccounts.Location = New System.Drawing.Point(494, 569)
        Me.ckBxWithOtherAccounts.Name = "ckBxWithOtherAccounts"
        Me.ckBxWithOtherAccounts.Size = New System.Drawing.Size(122, 17)
        Me.ckBxWithOtherAccounts.TabIndex = 472
        Me.ckBxWithOtherAccounts.Text = "With other accounts"
        Me.ckBxWithOtherAccounts.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(759, 569)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 473
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'GeneralLedger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.ckBxWithOtherAccounts)
        Me.Controls.Add(Me.txtAcc)
        Me.Controls.Add(Me.txtTotItems)
        Me.Controls.Add(Me.txtAccNo)
        Me.Controls.Add(Me.PanelSearch)
        Me.Controls.Add(Me.ckBxAcc)
        Me.Controls.Add(Me.btnAcc)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblTotItems)
        Me.Controls.Add(Me.PanelDate)
        Me.Controls.Add(Me.DateTimePicker0)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ckBxReqDate)
        Me.Controls.Add(Me.grBxAllType)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grBxAllCurr)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "GeneralLedger"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.grBxAllType.ResumeLayout(False)
        Me.grBxAllType.PerformLayout()
        Me.grBxSup.ResumeLayout(False)
        Me.grBxSup.PerformLayout()
        Me.PanelSearch.ResumeLayout(False)
        Me.PanelSearch.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GrBxGroups.ResumeLayout(False)
        Me.GrBxGroups.PerformLayout()
        Me.PanelDate.ResumeLayout(False)
        Me.PanelDate.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grBxAllCurr.ResumeLayout(False)
        Me.grBxAllCurr.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rBtnExpenses As System.Windows.Forms.RadioButton
    Friend WithEvents txtAccNo As System.Windows.Forms.TextBox
    Friend WithEvents rBtnPayments As System.Windows.Forms.RadioButton
    Friend WithEvents txtOrgName As System.Windows.Forms.TextBox
    Friend WithEvents grBxAllType As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnBoth As System.Windows.Forms.RadioButton
    Friend WithEvents btnOrg As System.Windows.Forms.Button
    Friend WithEvents ckBxOrg As System.Windows.Forms.CheckBox
    Friend WithEvents rBtnSuppliers As System.Windows.Forms.RadioButton
    Friend WithEvents ckBxAcc As System.Windows.Forms.CheckBox
    Friend WithEvents btnAcc As System.Windows.Forms.Button
    Friend WithEvents grBxSup As System.Windows.Forms.GroupBox
    Friend WithEvents PanelSearch As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnFilter As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnSearch As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnCollections As System.Windows.Forms.RadioButton
    Friend WithEvents txtOrgNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCli As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents txtCliNo As System.Windows.Forms.TextBox
    Friend WithEvents txtEmpNo As System.Windows.Forms.TextBox
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents btnViewDetails As System.Windows.Forms.Button
    Friend WithEvents ckBxCli As System.Windows.Forms.CheckBox
    Friend WithEvents btnCli As System.Windows.Forms.Button
    Friend WithEvents ckBxEmp As System.Windows.Forms.CheckBox
    Friend WithEvents btnEmp As System.Windows.Forms.Button
    Friend WithEvents txtAcc As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ckBxGroup As System.Windows.Forms.CheckBox
    Friend WithEvents GrBxGroups As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnYear As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnMonth As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnDate As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnAll As System.Windows.Forms.RadioButton
    Friend WithEvents PanelDate As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtSalesman As System.Windows.Forms.TextBox
    Friend WithEvents txtSalesmanNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxSalesman As System.Windows.Forms.CheckBox
    Friend WithEvents btnSalesman As System.Windows.Forms.Button
    Friend WithEvents ckBxReqDate As System.Windows.Forms.CheckBox
    Friend WithEvents DateTimePicker0 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtWarehouse As System.Windows.Forms.TextBox
    Friend WithEvents txtWarehouseNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxWarehouse As System.Windows.Forms.CheckBox
    Friend WithEvents btnWarehouse As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTotItems As System.Windows.Forms.Label
    Friend WithEvents txtTotItems As System.Windows.Forms.TextBox
    Friend WithEvents cboSearch As System.Windows.Forms.ComboBox
    Friend WithEvents cboJnvType As System.Windows.Forms.ComboBox
    Friend WithEvents RbtnOnly As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnSummary As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnDetails As System.Windows.Forms.RadioButton
    Friend WithEvents grBxAllCurr As System.Windows.Forms.GroupBox
    Friend WithEvents cboCurr As System.Windows.Forms.ComboBox
    Friend WithEvents rBtnAllCurr As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnOnlyCurr As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnGlobal As System.Windows.Forms.RadioButton
    Friend WithEvents ckBxWithOtherAccounts As System.Windows.Forms.CheckBox
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents rBtnJournals As System.Windows.Forms.RadioButton
End Class

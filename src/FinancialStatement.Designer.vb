Partial Class FinancialStatement
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ckRevenues = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckCheckAll = New System.Windows.Forms.CheckBox
        Me.btnNextMonth = New System.Windows.Forms.Button
        Me.btnPreviousMonth = New System.Windows.Forms.Button
        Me.cboQuarter = New System.Windows.Forms.ComboBox
        Me.nupYear = New System.Windows.Forms.NumericUpDown
        Me.rBtnFromDates = New System.Windows.Forms.RadioButton
        Me.rbtnSelectedYear = New System.Windows.Forms.RadioButton
        Me.DateTimePicker0 = New System.Windows.Forms.DateTimePicker
        Me.rbtnSelectedDate = New System.Windows.Forms.RadioButton
        Me.PanelDate = New System.Windows.Forms.Panel
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.txtCategory = New System.Windows.Forms.TextBox
        Me.txtCategoryNo = New System.Windows.Forms.TextBox
        Me.ckCategory = New System.Windows.Forms.CheckBox
        Me.btnCategory = New System.Windows.Forms.Button
        Me.txtSup = New System.Windows.Forms.TextBox
        Me.txtSupNo = New System.Windows.Forms.TextBox
        Me.ckBxSup = New System.Windows.Forms.CheckBox
        Me.btnSup = New System.Windows.Forms.Button
        Me.ckGains = New System.Windows.Forms.CheckBox
        Me.ckProfile = New System.Windows.Forms.CheckBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.cboCurr = New System.Windows.Forms.ComboBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.lblProfit = New System.Windows.Forms.Label
        Me.lblAssets = New System.Windows.Forms.Label
        Me.txtOrgName = New System.Windows.Forms.TextBox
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
        Me.GrBxGroups = New System.Windows.Forms.GroupBox
        Me.rbtnTransaction = New System.Windows.Forms.RadioButton
        Me.ckName = New System.Windows.Forms.CheckBox
        Me.RbtnYear = New System.Windows.Forms.RadioButton
        Me.RbtnMonth = New System.Windows.Forms.RadioButton
        Me.RbtnDate = New System.Windows.Forms.RadioButton
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.rBtnFilter = New System.Windows.Forms.RadioButton
        Me.RbtnSearch = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.PanelFinancialStatment = New System.Windows.Forms.Panel
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.ckProfitAndLoss = New System.Windows.Forms.CheckBox
        Me.ckTotalCash = New System.Windows.Forms.CheckBox
        Me.ckCreditors = New System.Windows.Forms.CheckBox
        Me.ckDebtors = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.ckPaidFromPartners = New System.Windows.Forms.CheckBox
        Me.ckCashOut = New System.Windows.Forms.CheckBox
        Me.ckAssets = New System.Windows.Forms.CheckBox
        Me.ckCashIn = New System.Windows.Forms.CheckBox
        Me.ckLosses = New System.Windows.Forms.CheckBox
        Me.ckPurchases = New System.Windows.Forms.CheckBox
        Me.ckExpenses = New System.Windows.Forms.CheckBox
        Me.btnViewDetails = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.PanelForDetails = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.txtWarehouseNo = New System.Windows.Forms.TextBox
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox
        Me.btnWarehouse = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ckPercentage = New System.Windows.Forms.CheckBox
        Me.btnBack = New System.Windows.Forms.Button
        Me.grd = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.lblCash = New System.Windows.Forms.Label
        Me.txtTotalProfit = New System.Windows.Forms.TextBox
        Me.txtTotalCash = New System.Windows.Forms.TextBox
        Me.txtTotalAssets = New System.Windows.Forms.TextBox
        Me.grdDetails = New System.Windows.Forms.DataGridView
        Me.txtTotalPartners = New System.Windows.Forms.TextBox
        Me.lblPartners = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDate.SuspendLayout()
        Me.GrBxGroups.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.PanelFinancialStatment.SuspendLayout()
        Me.PanelForDetails.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ckRevenues
        '
        Me.ckRevenues.AutoSize = True
        Me.ckRevenues.Checked = True
        Me.ckRevenues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckRevenues.ForeColor = System.Drawing.Color.Blue
        Me.ckRevenues.Location = New System.Drawing.Point(2, 3)
        Me.ckRevenues.Name = "ckRevenues"
        Me.ckRevenues.Size = New System.Drawing.Size(75, 17)
        Me.ckRevenues.TabIndex = 517
        Me.ckRevenues.Tag = "1"
        Me.ckRevenues.Text = "Revenues"
        Me.ckRevenues.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckCheckAll)
        Me.GroupBox1.Controls.Add(Me.btnNextMonth)
        Me.GroupBox1.Controls.Add(Me.btnPreviousMonth)
        Me.GroupBox1.Controls.Add(Me.cboQuarter)
        Me.GroupBox1.Controls.Add(Me.nupYear)
        Me.GroupBox1.Controls.Add(Me.rBtnFromDates)
        Me.GroupBox1.Controls.Add(Me.rbtnSelectedYear)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker0)
        Me.GroupBox1.Controls.Add(Me.rbtnSelectedDate)
        Me.GroupBox1.Controls.Add(Me.PanelDate)
        Me.GroupBox1.Location = New System.Drawing.Point(1, -5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(249, 133)
        Me.GroupBox1.TabIndex = 522
        Me.GroupBox1.TabStop = False
        '
        'ckCheckAll
        '
        Me.ckCheckAll.AutoSize = True
        Me.ckCheckAll.Checked = True
        Me.ckCheckAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckCheckAll.ForeColor = System.Drawing.Color.Blue
        Me.ckCheckAll.Location = New System.Drawing.Point(229, 112)
        Me.ckCheckAll.Name = "ckCheckAll"
        Me.ckCheckAll.Size = New System.Drawing.Size(15, 14)
        Me.ckCheckAll.TabIndex = 529
        Me.ckCheckAll.Tag = "11"
        Me.ckCheckAll.UseVisualStyleBackColor = True
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Enabled = False
        Me.btnNextMonth.Location = New System.Drawing.Point(206, 30)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(30, 22)
        Me.btnNextMonth.TabIndex = 523
        Me.btnNextMonth.Text = ">"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnPreviousMonth
        '
        Me.btnPreviousMonth.Enabled = False
        Me.btnPreviousMonth.Location = New System.Drawing.Point(173, 30)
        Me.btnPreviousMonth.Name = "btnPreviousMonth"
        Me.btnPreviousMonth.Size = New System.Drawing.Size(30, 22)
        Me.btnPreviousMonth.TabIndex = 522
        Me.btnPreviousMonth.Text = "<"
        Me.btnPreviousMonth.UseVisualStyleBackColor = True
        '
        'cboQuarter
        '
        Me.cboQuarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQuarter.FormattingEnabled = True
        Me.cboQuarter.Items.AddRange(New Object() {"1st Quarter", "2nd Quarter", "3rd Quarter", "4th Quarter", "All"})
        Me.cboQuarter.Location = New System.Drawing.Point(102, 109)
        Me.cboQuarter.Name = "cboQuarter"
        Me.cboQuarter.Size = New System.Drawing.Size(121, 21)
        Me.cboQuarter.TabIndex = 519
        '
        'nupYear
        '
        Me.nupYear.Location = New System.Drawing.Point(52, 110)
        Me.nupYear.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nupYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nupYear.Name = "nupYear"
        Me.nupYear.Size = New System.Drawing.Size(47, 20)
        Me.nupYear.TabIndex = 517
        Me.nupYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'rBtnFromDates
        '
        Me.rBtnFromDates.AutoSize = True
        Me.rBtnFromDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnFromDates.Location = New System.Drawing.Point(3, 31)
        Me.rBtnFromDates.Name = "rBtnFromDates"
        Me.rBtnFromDates.Size = New System.Drawing.Size(115, 19)
        Me.rBtnFromDates.TabIndex = 520
        Me.rBtnFromDates.Text = "Requested Date"
        Me.rBtnFromDates.UseVisualStyleBackColor = True
        '
        'rbtnSelectedYear
        '
        Me.rbtnSelectedYear.AutoSize = True
        Me.rbtnSelectedYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnSelectedYear.Location = New System.Drawing.Point(5, 111)
        Me.rbtnSelectedYear.Name = "rbtnSelectedYear"
        Me.rbtnSelectedYear.Size = New System.Drawing.Size(50, 19)
        Me.rbtnSelectedYear.TabIndex = 518
        Me.rbtnSelectedYear.Text = "Year"
        Me.rbtnSelectedYear.UseVisualStyleBackColor = True
        '
        'DateTimePicker0
        '
        Me.DateTimePicker0.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker0.Location = New System.Drawing.Point(56, 9)
        Me.DateTimePicker0.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker0.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker0.Name = "DateTimePicker0"
        Me.DateTimePicker0.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker0.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker0.TabIndex = 313
        '
        'rbtnSelectedDate
        '
        Me.rbtnSelectedDate.AutoSize = True
        Me.rbtnSelectedDate.Checked = True
        Me.rbtnSelectedDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnSelectedDate.Location = New System.Drawing.Point(3, 10)
        Me.rbtnSelectedDate.Name = "rbtnSelectedDate"
        Me.rbtnSelectedDate.Size = New System.Drawing.Size(51, 19)
        Me.rbtnSelectedDate.TabIndex = 521
        Me.rbtnSelectedDate.TabStop = True
        Me.rbtnSelectedDate.Text = "Date"
        Me.rbtnSelectedDate.UseVisualStyleBackColor = True
        '
        'PanelDate
        '
        Me.PanelDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDate.Controls.Add(Me.DateTimePicker1)
        Me.PanelDate.Controls.Add(Me.DateTimePicker2)
        Me.PanelDate.Controls.Add(Me.Label1)
        Me.PanelDate.Controls.Add(Me.lblDate)
        Me.PanelDate.Enabled = False
        Me.PanelDate.Location = New System.Drawing.Point(2, 53)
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
        'txtCategory
        '
        Me.txtCategory.BackColor = System.Drawing.SystemColors.Window
        Me.txtCategory.Location = New System.Drawing.Point(116, 330)
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.ReadOnly = True
        Me.txtCategory.Size = New System.Drawing.Size(127, 20)
        Me.txtCategory.TabIndex = 512
        '
        'txtCategoryNo
        '
        Me.txtCategoryNo.Location = New System.Drawing.Point(221, 330)
        Me.txtCategoryNo.Name = "txtCategoryNo"
        Me.txtCategoryNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCategoryNo.TabIndex = 514
        '
        'ckCategory
        '
        Me.ckCategory.AutoSize = True
        Me.ckCategory.Enabled = False
        Me.ckCategory.Location = New System.Drawing.Point(2, 332)
        Me.ckCategory.Name = "ckCategory"
        Me.ckCategory.Size = New System.Drawing.Size(68, 17)
        Me.ckCategory.TabIndex = 513
        Me.ckCategory.Text = "Category"
        Me.ckCategory.UseVisualStyleBackColor = True
        '
        'btnCategory
        '
        Me.btnCategory.Enabled = False
        Me.btnCategory.Location = New System.Drawing.Point(82, 328)
        Me.btnCategory.Name = "btnCategory"
        Me.btnCategory.Size = New System.Drawing.Size(28, 23)
        Me.btnCategory.TabIndex = 511
        Me.btnCategory.Text = "O"
        Me.btnCategory.UseVisualStyleBackColor = True
        '
        'txtSup
        '
        Me.txtSup.BackColor = System.Drawing.SystemColors.Window
        Me.txtSup.Location = New System.Drawing.Point(116, 379)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.txtSup.Size = New System.Drawing.Size(127, 20)
        Me.txtSup.TabIndex = 385
        Me.txtSup.Visible = False
        '
        'txtSupNo
        '
        Me.txtSupNo.Location = New System.Drawing.Point(221, 379)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSupNo.TabIndex = 387
        Me.txtSupNo.Visible = False
        '
        'ckBxSup
        '
        Me.ckBxSup.AutoSize = True
        Me.ckBxSup.Enabled = False
        Me.ckBxSup.Location = New System.Drawing.Point(2, 379)
        Me.ckBxSup.Name = "ckBxSup"
        Me.ckBxSup.Size = New System.Drawing.Size(64, 17)
        Me.ckBxSup.TabIndex = 386
        Me.ckBxSup.Text = "Supplier"
        Me.ckBxSup.UseVisualStyleBackColor = True
        Me.ckBxSup.Visible = False
        '
        'btnSup
        '
        Me.btnSup.Enabled = False
        Me.btnSup.Location = New System.Drawing.Point(82, 377)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(28, 23)
        Me.btnSup.TabIndex = 384
        Me.btnSup.Text = "O"
        Me.btnSup.UseVisualStyleBackColor = True
        Me.btnSup.Visible = False
        '
        'ckGains
        '
        Me.ckGains.AutoSize = True
        Me.ckGains.Checked = True
        Me.ckGains.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckGains.ForeColor = System.Drawing.Color.Blue
        Me.ckGains.Location = New System.Drawing.Point(89, 4)
        Me.ckGains.Name = "ckGains"
        Me.ckGains.Size = New System.Drawing.Size(53, 17)
        Me.ckGains.TabIndex = 518
        Me.ckGains.Tag = "2"
        Me.ckGains.Text = "Gains"
        Me.ckGains.UseVisualStyleBackColor = True
        '
        'ckProfile
        '
        Me.ckProfile.AutoSize = True
        Me.ckProfile.Checked = True
        Me.ckProfile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckProfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckProfile.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ckProfile.Location = New System.Drawing.Point(53, 13)
        Me.ckProfile.Name = "ckProfile"
        Me.ckProfile.Size = New System.Drawing.Size(55, 17)
        Me.ckProfile.TabIndex = 524
        Me.ckProfile.Text = "Profile"
        Me.ckProfile.UseVisualStyleBackColor = True
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(610, 599)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(65, 15)
        Me.txtRate.TabIndex = 536
        Me.txtRate.TabStop = False
        Me.txtRate.Visible = False
        '
        'cboCurr
        '
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(498, 596)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(70, 23)
        Me.cboCurr.TabIndex = 535
        Me.cboCurr.Visible = False
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(574, 599)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(39, 16)
        Me.lblRate.TabIndex = 537
        Me.lblRate.Text = "Rate:"
        Me.lblRate.Visible = False
        '
        'lblProfit
        '
        Me.lblProfit.AutoSize = True
        Me.lblProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfit.ForeColor = System.Drawing.Color.Blue
        Me.lblProfit.Location = New System.Drawing.Point(3, 514)
        Me.lblProfit.Name = "lblProfit"
        Me.lblProfit.Size = New System.Drawing.Size(54, 18)
        Me.lblProfit.TabIndex = 541
        Me.lblProfit.Text = "Profit:"
        '
        'lblAssets
        '
        Me.lblAssets.AutoSize = True
        Me.lblAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAssets.ForeColor = System.Drawing.Color.Green
        Me.lblAssets.Location = New System.Drawing.Point(3, 541)
        Me.lblAssets.Name = "lblAssets"
        Me.lblAssets.Size = New System.Drawing.Size(64, 18)
        Me.lblAssets.TabIndex = 540
        Me.lblAssets.Text = "Assets:"
        '
        'txtOrgName
        '
        Me.txtOrgName.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrgName.Location = New System.Drawing.Point(116, 429)
        Me.txtOrgName.Name = "txtOrgName"
        Me.txtOrgName.ReadOnly = True
        Me.txtOrgName.Size = New System.Drawing.Size(127, 20)
        Me.txtOrgName.TabIndex = 381
        Me.txtOrgName.Visible = False
        '
        'btnOrg
        '
        Me.btnOrg.Enabled = False
        Me.btnOrg.Location = New System.Drawing.Point(82, 427)
        Me.btnOrg.Name = "btnOrg"
        Me.btnOrg.Size = New System.Drawing.Size(28, 23)
        Me.btnOrg.TabIndex = 380
        Me.btnOrg.Text = "O"
        Me.btnOrg.UseVisualStyleBackColor = True
        Me.btnOrg.Visible = False
        '
        'ckBxOrg
        '
        Me.ckBxOrg.AutoSize = True
        Me.ckBxOrg.Location = New System.Drawing.Point(2, 431)
        Me.ckBxOrg.Name = "ckBxOrg"
        Me.ckBxOrg.Size = New System.Drawing.Size(85, 17)
        Me.ckBxOrg.TabIndex = 382
        Me.ckBxOrg.Text = "Organization"
        Me.ckBxOrg.UseVisualStyleBackColor = True
        Me.ckBxOrg.Visible = False
        '
        'txtOrgNo
        '
        Me.txtOrgNo.Location = New System.Drawing.Point(219, 429)
        Me.txtOrgNo.Name = "txtOrgNo"
        Me.txtOrgNo.Size = New System.Drawing.Size(20, 20)
        Me.txtOrgNo.TabIndex = 383
        Me.txtOrgNo.Visible = False
        '
        'txtCli
        '
        Me.txtCli.BackColor = System.Drawing.SystemColors.Window
        Me.txtCli.Location = New System.Drawing.Point(116, 404)
        Me.txtCli.Name = "txtCli"
        Me.txtCli.ReadOnly = True
        Me.txtCli.Size = New System.Drawing.Size(127, 20)
        Me.txtCli.TabIndex = 258
        Me.txtCli.Visible = False
        '
        'txtEmp
        '
        Me.txtEmp.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmp.Location = New System.Drawing.Point(116, 354)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.ReadOnly = True
        Me.txtEmp.Size = New System.Drawing.Size(127, 20)
        Me.txtEmp.TabIndex = 255
        Me.txtEmp.Visible = False
        '
        'txtCliNo
        '
        Me.txtCliNo.Location = New System.Drawing.Point(221, 404)
        Me.txtCliNo.Name = "txtCliNo"
        Me.txtCliNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCliNo.TabIndex = 282
        Me.txtCliNo.Visible = False
        '
        'txtEmpNo
        '
        Me.txtEmpNo.Location = New System.Drawing.Point(221, 354)
        Me.txtEmpNo.Name = "txtEmpNo"
        Me.txtEmpNo.Size = New System.Drawing.Size(20, 20)
        Me.txtEmpNo.TabIndex = 281
        Me.txtEmpNo.Visible = False
        '
        'ckBxCli
        '
        Me.ckBxCli.AutoSize = True
        Me.ckBxCli.Location = New System.Drawing.Point(2, 404)
        Me.ckBxCli.Name = "ckBxCli"
        Me.ckBxCli.Size = New System.Drawing.Size(52, 17)
        Me.ckBxCli.TabIndex = 259
        Me.ckBxCli.Text = "Client"
        Me.ckBxCli.UseVisualStyleBackColor = True
        Me.ckBxCli.Visible = False
        '
        'btnCli
        '
        Me.btnCli.Enabled = False
        Me.btnCli.Location = New System.Drawing.Point(82, 402)
        Me.btnCli.Name = "btnCli"
        Me.btnCli.Size = New System.Drawing.Size(28, 23)
        Me.btnCli.TabIndex = 257
        Me.btnCli.Text = "O"
        Me.btnCli.UseVisualStyleBackColor = True
        Me.btnCli.Visible = False
        '
        'ckBxEmp
        '
        Me.ckBxEmp.AutoSize = True
        Me.ckBxEmp.Location = New System.Drawing.Point(2, 356)
        Me.ckBxEmp.Name = "ckBxEmp"
        Me.ckBxEmp.Size = New System.Drawing.Size(72, 17)
        Me.ckBxEmp.TabIndex = 256
        Me.ckBxEmp.Text = "Employee"
        Me.ckBxEmp.UseVisualStyleBackColor = True
        Me.ckBxEmp.Visible = False
        '
        'btnEmp
        '
        Me.btnEmp.Enabled = False
        Me.btnEmp.Location = New System.Drawing.Point(82, 352)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(28, 23)
        Me.btnEmp.TabIndex = 254
        Me.btnEmp.Text = "O"
        Me.btnEmp.UseVisualStyleBackColor = True
        Me.btnEmp.Visible = False
        '
        'GrBxGroups
        '
        Me.GrBxGroups.Controls.Add(Me.rbtnTransaction)
        Me.GrBxGroups.Controls.Add(Me.ckProfile)
        Me.GrBxGroups.Controls.Add(Me.ckName)
        Me.GrBxGroups.Controls.Add(Me.RbtnYear)
        Me.GrBxGroups.Controls.Add(Me.RbtnMonth)
        Me.GrBxGroups.Controls.Add(Me.RbtnDate)
        Me.GrBxGroups.Location = New System.Drawing.Point(3, 242)
        Me.GrBxGroups.Name = "GrBxGroups"
        Me.GrBxGroups.Size = New System.Drawing.Size(246, 61)
        Me.GrBxGroups.TabIndex = 363
        Me.GrBxGroups.TabStop = False
        '
        'rbtnTransaction
        '
        Me.rbtnTransaction.AutoSize = True
        Me.rbtnTransaction.ForeColor = System.Drawing.Color.Green
        Me.rbtnTransaction.Location = New System.Drawing.Point(4, 37)
        Me.rbtnTransaction.Name = "rbtnTransaction"
        Me.rbtnTransaction.Size = New System.Drawing.Size(81, 17)
        Me.rbtnTransaction.TabIndex = 526
        Me.rbtnTransaction.Text = "Transaction"
        Me.rbtnTransaction.UseVisualStyleBackColor = True
        '
        'ckName
        '
        Me.ckName.AutoSize = True
        Me.ckName.Checked = True
        Me.ckName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckName.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ckName.Location = New System.Drawing.Point(135, 13)
        Me.ckName.Name = "ckName"
        Me.ckName.Size = New System.Drawing.Size(54, 17)
        Me.ckName.TabIndex = 525
        Me.ckName.Text = "Name"
        Me.ckName.UseVisualStyleBackColor = True
        '
        'RbtnYear
        '
        Me.RbtnYear.AutoSize = True
        Me.RbtnYear.ForeColor = System.Drawing.Color.Green
        Me.RbtnYear.Location = New System.Drawing.Point(196, 37)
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
        Me.RbtnMonth.Location = New System.Drawing.Point(142, 37)
        Me.RbtnMonth.Name = "RbtnMonth"
        Me.RbtnMonth.Size = New System.Drawing.Size(55, 17)
        Me.RbtnMonth.TabIndex = 2
        Me.RbtnMonth.Text = "Month"
        Me.RbtnMonth.UseVisualStyleBackColor = True
        '
        'RbtnDate
        '
        Me.RbtnDate.AutoSize = True
        Me.RbtnDate.Checked = True
        Me.RbtnDate.ForeColor = System.Drawing.Color.Green
        Me.RbtnDate.Location = New System.Drawing.Point(89, 37)
        Me.RbtnDate.Name = "RbtnDate"
        Me.RbtnDate.Size = New System.Drawing.Size(48, 17)
        Me.RbtnDate.TabIndex = 0
        Me.RbtnDate.TabStop = True
        Me.RbtnDate.Text = "Date"
        Me.RbtnDate.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(122, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(558, 20)
        Me.txtSearch.TabIndex = 309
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
        'PanelFinancialStatment
        '
        Me.PanelFinancialStatment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelFinancialStatment.Controls.Add(Me.CheckBox3)
        Me.PanelFinancialStatment.Controls.Add(Me.ckProfitAndLoss)
        Me.PanelFinancialStatment.Controls.Add(Me.ckTotalCash)
        Me.PanelFinancialStatment.Controls.Add(Me.ckCreditors)
        Me.PanelFinancialStatment.Controls.Add(Me.ckDebtors)
        Me.PanelFinancialStatment.Controls.Add(Me.CheckBox1)
        Me.PanelFinancialStatment.Controls.Add(Me.ckPaidFromPartners)
        Me.PanelFinancialStatment.Controls.Add(Me.ckCashOut)
        Me.PanelFinancialStatment.Controls.Add(Me.ckAssets)
        Me.PanelFinancialStatment.Controls.Add(Me.ckCashIn)
        Me.PanelFinancialStatment.Controls.Add(Me.ckLosses)
        Me.PanelFinancialStatment.Controls.Add(Me.ckPurchases)
        Me.PanelFinancialStatment.Controls.Add(Me.ckExpenses)
        Me.PanelFinancialStatment.Controls.Add(Me.ckGains)
        Me.PanelFinancialStatment.Controls.Add(Me.ckRevenues)
        Me.PanelFinancialStatment.Location = New System.Drawing.Point(2, 129)
        Me.PanelFinancialStatment.Name = "PanelFinancialStatment"
        Me.PanelFinancialStatment.Size = New System.Drawing.Size(248, 117)
        Me.PanelFinancialStatment.TabIndex = 523
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.ForeColor = System.Drawing.Color.Blue
        Me.CheckBox3.Location = New System.Drawing.Point(176, 93)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox3.TabIndex = 531
        Me.CheckBox3.Tag = "13"
        Me.CheckBox3.Text = "Equity"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'ckProfitAndLoss
        '
        Me.ckProfitAndLoss.AutoSize = True
        Me.ckProfitAndLoss.Checked = True
        Me.ckProfitAndLoss.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckProfitAndLoss.ForeColor = System.Drawing.Color.Blue
        Me.ckProfitAndLoss.Location = New System.Drawing.Point(89, 93)
        Me.ckProfitAndLoss.Name = "ckProfitAndLoss"
        Me.ckProfitAndLoss.Size = New System.Drawing.Size(84, 17)
        Me.ckProfitAndLoss.TabIndex = 530
        Me.ckProfitAndLoss.Tag = "14"
        Me.ckProfitAndLoss.Text = "Profit && Loss"
        Me.ckProfitAndLoss.UseVisualStyleBackColor = True
        '
        'ckTotalCash
        '
        Me.ckTotalCash.AutoSize = True
        Me.ckTotalCash.Checked = True
        Me.ckTotalCash.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckTotalCash.ForeColor = System.Drawing.Color.Green
        Me.ckTotalCash.Location = New System.Drawing.Point(2, 93)
        Me.ckTotalCash.Name = "ckTotalCash"
        Me.ckTotalCash.Size = New System.Drawing.Size(92, 17)
        Me.ckTotalCash.TabIndex = 529
        Me.ckTotalCash.Tag = "13"
        Me.ckTotalCash.Text = "Cash Balance"
        Me.ckTotalCash.UseVisualStyleBackColor = True
        '
        'ckCreditors
        '
        Me.ckCreditors.AutoSize = True
        Me.ckCreditors.Checked = True
        Me.ckCreditors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckCreditors.ForeColor = System.Drawing.Color.Red
        Me.ckCreditors.Location = New System.Drawing.Point(176, 70)
        Me.ckCreditors.Name = "ckCreditors"
        Me.ckCreditors.Size = New System.Drawing.Size(67, 17)
        Me.ckCreditors.TabIndex = 528
        Me.ckCreditors.Tag = "12"
        Me.ckCreditors.Text = "Creditors"
        Me.ckCreditors.UseVisualStyleBackColor = True
        '
        'ckDebtors
        '
        Me.ckDebtors.AutoSize = True
        Me.ckDebtors.Checked = True
        Me.ckDebtors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckDebtors.ForeColor = System.Drawing.Color.Blue
        Me.ckDebtors.Location = New System.Drawing.Point(176, 50)
        Me.ckDebtors.Name = "ckDebtors"
        Me.ckDebtors.Size = New System.Drawing.Size(63, 17)
        Me.ckDebtors.TabIndex = 527
        Me.ckDebtors.Tag = "11"
        Me.ckDebtors.Text = "Debtors"
        Me.ckDebtors.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.ForeColor = System.Drawing.Color.Red
        Me.CheckBox1.Location = New System.Drawing.Point(89, 70)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 526
        Me.CheckBox1.Tag = "10"
        Me.CheckBox1.Text = "To Partners"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ckPaidFromPartners
        '
        Me.ckPaidFromPartners.AutoSize = True
        Me.ckPaidFromPartners.Checked = True
        Me.ckPaidFromPartners.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPaidFromPartners.ForeColor = System.Drawing.Color.Blue
        Me.ckPaidFromPartners.Location = New System.Drawing.Point(89, 50)
        Me.ckPaidFromPartners.Name = "ckPaidFromPartners"
        Me.ckPaidFromPartners.Size = New System.Drawing.Size(91, 17)
        Me.ckPaidFromPartners.TabIndex = 525
        Me.ckPaidFromPartners.Tag = "9"
        Me.ckPaidFromPartners.Text = "From Partners"
        Me.ckPaidFromPartners.UseVisualStyleBackColor = True
        '
        'ckCashOut
        '
        Me.ckCashOut.AutoSize = True
        Me.ckCashOut.Checked = True
        Me.ckCashOut.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckCashOut.ForeColor = System.Drawing.Color.Red
        Me.ckCashOut.Location = New System.Drawing.Point(2, 70)
        Me.ckCashOut.Name = "ckCashOut"
        Me.ckCashOut.Size = New System.Drawing.Size(70, 17)
        Me.ckCashOut.TabIndex = 524
        Me.ckCashOut.Tag = "8"
        Me.ckCashOut.Text = "Cash Out"
        Me.ckCashOut.UseVisualStyleBackColor = True
        '
        'ckAssets
        '
        Me.ckAssets.AutoSize = True
        Me.ckAssets.Checked = True
        Me.ckAssets.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckAssets.ForeColor = System.Drawing.Color.Green
        Me.ckAssets.Location = New System.Drawing.Point(176, 22)
        Me.ckAssets.Name = "ckAssets"
        Me.ckAssets.Size = New System.Drawing.Size(57, 17)
        Me.ckAssets.TabIndex = 523
        Me.ckAssets.Tag = "6"
        Me.ckAssets.Text = "Assets"
        Me.ckAssets.UseVisualStyleBackColor = True
        '
        'ckCashIn
        '
        Me.ckCashIn.AutoSize = True
        Me.ckCashIn.Checked = True
        Me.ckCashIn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckCashIn.ForeColor = System.Drawing.Color.Blue
        Me.ckCashIn.Location = New System.Drawing.Point(2, 50)
        Me.ckCashIn.Name = "ckCashIn"
        Me.ckCashIn.Size = New System.Drawing.Size(62, 17)
        Me.ckCashIn.TabIndex = 522
        Me.ckCashIn.Tag = "7"
        Me.ckCashIn.Text = "Cash In"
        Me.ckCashIn.UseVisualStyleBackColor = True
        '
        'ckLosses
        '
        Me.ckLosses.AutoSize = True
        Me.ckLosses.Checked = True
        Me.ckLosses.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckLosses.ForeColor = System.Drawing.Color.Red
        Me.ckLosses.Location = New System.Drawing.Point(89, 22)
        Me.ckLosses.Name = "ckLosses"
        Me.ckLosses.Size = New System.Drawing.Size(59, 17)
        Me.ckLosses.TabIndex = 521
        Me.ckLosses.Tag = "4"
        Me.ckLosses.Text = "Losses"
        Me.ckLosses.UseVisualStyleBackColor = True
        '
        'ckPurchases
        '
        Me.ckPurchases.AutoSize = True
        Me.ckPurchases.Checked = True
        Me.ckPurchases.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPurchases.ForeColor = System.Drawing.Color.Green
        Me.ckPurchases.Location = New System.Drawing.Point(176, 3)
        Me.ckPurchases.Name = "ckPurchases"
        Me.ckPurchases.Size = New System.Drawing.Size(76, 17)
        Me.ckPurchases.TabIndex = 520
        Me.ckPurchases.Tag = "5"
        Me.ckPurchases.Text = "Purchases"
        Me.ckPurchases.UseVisualStyleBackColor = True
        '
        'ckExpenses
        '
        Me.ckExpenses.AutoSize = True
        Me.ckExpenses.Checked = True
        Me.ckExpenses.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckExpenses.ForeColor = System.Drawing.Color.Red
        Me.ckExpenses.Location = New System.Drawing.Point(2, 22)
        Me.ckExpenses.Name = "ckExpenses"
        Me.ckExpenses.Size = New System.Drawing.Size(72, 17)
        Me.ckExpenses.TabIndex = 519
        Me.ckExpenses.Tag = "3"
        Me.ckExpenses.Text = "Expenses"
        Me.ckExpenses.UseVisualStyleBackColor = True
        '
        'btnViewDetails
        '
        Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
        Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnViewDetails.Location = New System.Drawing.Point(686, 568)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
        Me.btnViewDetails.TabIndex = 530
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PRIN_
        Me.btnPrint.Location = New System.Drawing.Point(749, 568)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 531
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        Me.btnPrint.Visible = False
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(543, 512)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(69, 18)
        Me.lblTotItems.TabIndex = 529
        Me.lblTotItems.Text = "Records:"
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(619, 513)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(62, 17)
        Me.txtTotItems.TabIndex = 528
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "0"
        '
        'PanelForDetails
        '
        Me.PanelForDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelForDetails.Controls.Add(Me.GroupBox5)
        Me.PanelForDetails.Controls.Add(Me.txtSearch)
        Me.PanelForDetails.Location = New System.Drawing.Point(-1, 26)
        Me.PanelForDetails.Name = "PanelForDetails"
        Me.PanelForDetails.Size = New System.Drawing.Size(685, 28)
        Me.PanelForDetails.TabIndex = 533
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(-1, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 25)
        Me.Panel1.TabIndex = 526
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(372, -1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(195, 24)
        Me.Label7.TabIndex = 256
        Me.Label7.Text = "Financial Statement"
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.Window
        Me.txtWarehouse.Location = New System.Drawing.Point(116, 453)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(127, 20)
        Me.txtWarehouse.TabIndex = 355
        Me.txtWarehouse.Visible = False
        '
        'txtWarehouseNo
        '
        Me.txtWarehouseNo.Location = New System.Drawing.Point(221, 453)
        Me.txtWarehouseNo.Name = "txtWarehouseNo"
        Me.txtWarehouseNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWarehouseNo.TabIndex = 357
        Me.txtWarehouseNo.Visible = False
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
        Me.ckBxWarehouse.Visible = False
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
        Me.btnWarehouse.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ckPercentage)
        Me.Panel2.Controls.Add(Me.btnBack)
        Me.Panel2.Controls.Add(Me.PanelFinancialStatment)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.txtCategory)
        Me.Panel2.Controls.Add(Me.txtCategoryNo)
        Me.Panel2.Controls.Add(Me.ckCategory)
        Me.Panel2.Controls.Add(Me.btnCategory)
        Me.Panel2.Controls.Add(Me.txtSup)
        Me.Panel2.Controls.Add(Me.txtSupNo)
        Me.Panel2.Controls.Add(Me.ckBxSup)
        Me.Panel2.Controls.Add(Me.btnSup)
        Me.Panel2.Controls.Add(Me.GrBxGroups)
        Me.Panel2.Controls.Add(Me.txtOrgName)
        Me.Panel2.Controls.Add(Me.btnOrg)
        Me.Panel2.Controls.Add(Me.ckBxOrg)
        Me.Panel2.Controls.Add(Me.txtOrgNo)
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
        Me.Panel2.Location = New System.Drawing.Point(686, 26)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(253, 536)
        Me.Panel2.TabIndex = 527
        '
        'ckPercentage
        '
        Me.ckPercentage.AutoSize = True
        Me.ckPercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPercentage.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ckPercentage.Location = New System.Drawing.Point(6, 306)
        Me.ckPercentage.Name = "ckPercentage"
        Me.ckPercentage.Size = New System.Drawing.Size(129, 17)
        Me.ckPercentage.TabIndex = 527
        Me.ckPercentage.Text = "Growth Percentage %"
        Me.ckPercentage.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Image = My.Resources.Resources.Back1
        Me.btnBack.Location = New System.Drawing.Point(4, 474)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(57, 57)
        Me.btnBack.TabIndex = 524
        Me.btnBack.Text = "Back"
        Me.btnBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Visible = False
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grd.Location = New System.Drawing.Point(0, 56)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(685, 450)
        Me.grd.TabIndex = 524
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(883, 567)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 525
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(816, 568)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 542
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'lblCash
        '
        Me.lblCash.AutoSize = True
        Me.lblCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCash.ForeColor = System.Drawing.Color.Blue
        Me.lblCash.Location = New System.Drawing.Point(3, 569)
        Me.lblCash.Name = "lblCash"
        Me.lblCash.Size = New System.Drawing.Size(52, 18)
        Me.lblCash.TabIndex = 544
        Me.lblCash.Text = "Cash:"
        '
        'txtTotalProfit
        '
        Me.txtTotalProfit.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalProfit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalProfit.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalProfit.Location = New System.Drawing.Point(76, 509)
        Me.txtTotalProfit.Name = "txtTotalProfit"
        Me.txtTotalProfit.Size = New System.Drawing.Size(260, 26)
        Me.txtTotalProfit.TabIndex = 545
        Me.txtTotalProfit.Text = "0.00"
        Me.txtTotalProfit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalCash
        '
        Me.txtTotalCash.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalCash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCash.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalCash.Location = New System.Drawing.Point(76, 567)
        Me.txtTotalCash.Name = "txtTotalCash"
        Me.txtTotalCash.Size = New System.Drawing.Size(260, 26)
        Me.txtTotalCash.TabIndex = 546
        Me.txtTotalCash.Text = "0.00"
        Me.txtTotalCash.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalAssets
        '
        Me.txtTotalAssets.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalAssets.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalAssets.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAssets.ForeColor = System.Drawing.Color.Green
        Me.txtTotalAssets.Location = New System.Drawing.Point(76, 538)
        Me.txtTotalAssets.Name = "txtTotalAssets"
        Me.txtTotalAssets.Size = New System.Drawing.Size(260, 26)
        Me.txtTotalAssets.TabIndex = 547
        Me.txtTotalAssets.Text = "0.00"
        Me.txtTotalAssets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grdDetails
        '
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToDeleteRows = False
        Me.grdDetails.AllowUserToResizeRows = False
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdDetails.Location = New System.Drawing.Point(0, 56)
        Me.grdDetails.MultiSelect = False
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.ReadOnly = True
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.Size = New System.Drawing.Size(685, 450)
        Me.grdDetails.TabIndex = 548
        Me.grdDetails.Visible = False
        '
        'txtTotalPartners
        '
        Me.txtTotalPartners.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalPartners.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotalPartners.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPartners.ForeColor = System.Drawing.Color.Blue
        Me.txtTotalPartners.Location = New System.Drawing.Point(76, 596)
        Me.txtTotalPartners.Name = "txtTotalPartners"
        Me.txtTotalPartners.Size = New System.Drawing.Size(260, 26)
        Me.txtTotalPartners.TabIndex = 550
        Me.txtTotalPartners.Text = "0.00"
        Me.txtTotalPartners.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPartners
        '
        Me.lblPartners.AutoSize = True
        Me.lblPartners.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartners.ForeColor = System.Drawing.Color.Blue
        Me.lblPartners.Location = New System.Drawing.Point(3, 598)
        Me.lblPartners.Name = "lblPartners"
        Me.lblPartners.Size = New System.Drawing.Size(77, 18)
        Me.lblPartners.TabIndex = 549
        Me.lblPartners.Text = "Partners:"
        '
        'FinancialStatement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 625)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtTotalPartners)
        Me.Controls.Add(Me.lblPartners)
        Me.Controls.Add(Me.txtTotalAssets)
        Me.Controls.Add(Me.txtTotalCash)
        Me.Controls.Add(Me.txtTotalProfit)
        Me.Controls.Add(Me.lblCash)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.cboCurr)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.lblProfit)
        Me.Controls.Add(Me.lblAssets)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.txtTotItems)
        Me.Controls.Add(Me.PanelForDetails)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblTotItems)
        Me.Controls.Add(Me.grdDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FinancialStatement"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDate.ResumeLayout(False)
        Me.PanelDate.PerformLayout()
        Me.GrBxGroups.ResumeLayout(False)
        Me.GrBxGroups.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.PanelFinancialStatment.ResumeLayout(False)
        Me.PanelFinancialStatment.PerformLayout()
        Me.PanelForDetails.ResumeLayout(False)
        Me.PanelForDetails.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

Partial Class AccStatement
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelTitle = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.grd = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblTotalDebit = New System.Windows.Forms.Label
        Me.lblTotalCredit = New System.Windows.Forms.Label
        Me.lblTotalBalance = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.btnView = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ckCompaireAccounts = New System.Windows.Forms.CheckBox
        Me.nupYear = New System.Windows.Forms.NumericUpDown
        Me.rbtnYear = New System.Windows.Forms.RadioButton
        Me.ckBxWithOldBalance = New System.Windows.Forms.CheckBox
        Me.btnNextMonth = New System.Windows.Forms.Button
        Me.btnPreviousMonth = New System.Windows.Forms.Button
        Me.ckDivisionByMonth = New System.Windows.Forms.CheckBox
        Me.rBtnAllDates = New System.Windows.Forms.RadioButton
        Me.rBtnFromDates = New System.Windows.Forms.RadioButton
        Me.btnExport = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rBtnCredit = New System.Windows.Forms.RadioButton
        Me.rBtnDebit = New System.Windows.Forms.RadioButton
        Me.rBtnAllDC = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rBtnCurrency = New System.Windows.Forms.RadioButton
        Me.rBtnAllCurr = New System.Windows.Forms.RadioButton
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.cboCurr = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnAccounts = New System.Windows.Forms.Button
        Me.lblAccountName = New System.Windows.Forms.Label
        Me.txtAccMap = New System.Windows.Forms.TextBox
        Me.txtAccId = New System.Windows.Forms.TextBox
        Me.lblAccountsCount = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.ckWithoutSubAcc = New System.Windows.Forms.CheckBox
        Me.txtStockAmount = New System.Windows.Forms.TextBox
        Me.nupAccDigitNo = New System.Windows.Forms.NumericUpDown
        Me.grpSumDetails = New System.Windows.Forms.GroupBox
        Me.rbtnNumberOfDigits = New System.Windows.Forms.RadioButton
        Me.rbtnDetails = New System.Windows.Forms.RadioButton
        Me.rbtnSummary = New System.Windows.Forms.RadioButton
        Me.ckAccFromTo = New System.Windows.Forms.CheckBox
        Me.txtFromAcc = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtToAcc = New System.Windows.Forms.TextBox
        Me.grBxAccFromTo = New System.Windows.Forms.GroupBox
        Me.ckSum = New System.Windows.Forms.CheckBox
        Me.btnGraph = New System.Windows.Forms.Button
        Me.grdAccouts = New System.Windows.Forms.DataGridView
        Me.btnAddAccount = New System.Windows.Forms.Button
        Me.PanelTitle.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nupAccDigitNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSumDetails.SuspendLayout()
        Me.grBxAccFromTo.SuspendLayout()
        CType(Me.grdAccouts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelTitle
        '
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTitle.Controls.Add(Me.lblTitle)
        Me.PanelTitle.Location = New System.Drawing.Point(1, 1)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(943, 25)
        Me.PanelTitle.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(365, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(209, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Statement of Account"
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grd.Location = New System.Drawing.Point(1, 52)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grd.Size = New System.Drawing.Size(942, 483)
        Me.grd.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Tag = "0"
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblTotalDebit
        '
        Me.lblTotalDebit.AutoSize = True
        Me.lblTotalDebit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDebit.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalDebit.Location = New System.Drawing.Point(8, 4)
        Me.lblTotalDebit.Name = "lblTotalDebit"
        Me.lblTotalDebit.Size = New System.Drawing.Size(131, 19)
        Me.lblTotalDebit.TabIndex = 6
        Me.lblTotalDebit.Text = "Total Debit: 0.00"
        '
        'lblTotalCredit
        '
        Me.lblTotalCredit.AutoSize = True
        Me.lblTotalCredit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCredit.ForeColor = System.Drawing.Color.Red
        Me.lblTotalCredit.Location = New System.Drawing.Point(324, 4)
        Me.lblTotalCredit.Name = "lblTotalCredit"
        Me.lblTotalCredit.Size = New System.Drawing.Size(137, 19)
        Me.lblTotalCredit.TabIndex = 7
        Me.lblTotalCredit.Text = "Total Credit: 0.00"
        '
        'lblTotalBalance
        '
        Me.lblTotalBalance.AutoSize = True
        Me.lblTotalBalance.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBalance.ForeColor = System.Drawing.Color.Green
        Me.lblTotalBalance.Location = New System.Drawing.Point(646, 4)
        Me.lblTotalBalance.Name = "lblTotalBalance"
        Me.lblTotalBalance.Size = New System.Drawing.Size(112, 19)
        Me.lblTotalBalance.TabIndex = 8
        Me.lblTotalBalance.Text = "Balance: 0.00"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MMM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(255, 10)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(119, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MMM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(255, 40)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(119, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(232, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 16)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "To"
        '
        'cboCurrency
        '
        Me.cboCurrency.BackColor = System.Drawing.SystemColors.Window
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(2, 42)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(70, 23)
        Me.cboCurrency.TabIndex = 316
        '
        'btnView
        '
        Me.btnView.Image = My.Resources.Resources.View
        Me.btnView.Location = New System.Drawing.Point(696, 570)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 57)
        Me.btnView.TabIndex = 316
        Me.btnView.Text = "View"
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnView.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckCompaireAccounts)
        Me.GroupBox1.Controls.Add(Me.nupYear)
        Me.GroupBox1.Controls.Add(Me.rbtnYear)
        Me.GroupBox1.Controls.Add(Me.ckBxWithOldBalance)
        Me.GroupBox1.Controls.Add(Me.btnNextMonth)
        Me.GroupBox1.Controls.Add(Me.btnPreviousMonth)
        Me.GroupBox1.Controls.Add(Me.ckDivisionByMonth)
        Me.GroupBox1.Controls.Add(Me.rBtnAllDates)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.rBtnFromDates)
        Me.GroupBox1.Location = New System.Drawing.Point(165, 559)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(417, 69)
        Me.GroupBox1.TabIndex = 318
        Me.GroupBox1.TabStop = False
        '
        'ckCompaireAccounts
        '
        Me.ckCompaireAccounts.AutoSize = True
        Me.ckCompaireAccounts.Location = New System.Drawing.Point(6, 8)
        Me.ckCompaireAccounts.Name = "ckCompaireAccounts"
        Me.ckCompaireAccounts.Size = New System.Drawing.Size(118, 17)
        Me.ckCompaireAccounts.TabIndex = 475
        Me.ckCompaireAccounts.Text = "Compaire Accounts"
        Me.ckCompaireAccounts.UseVisualStyleBackColor = True
        '
        'nupYear
        '
        Me.nupYear.Location = New System.Drawing.Point(172, 42)
        Me.nupYear.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nupYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nupYear.Name = "nupYear"
        Me.nupYear.Size = New System.Drawing.Size(47, 20)
        Me.nupYear.TabIndex = 473
        Me.nupYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'rbtnYear
        '
        Me.rbtnYear.AutoSize = True
        Me.rbtnYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnYear.Location = New System.Drawing.Point(124, 42)
        Me.rbtnYear.Name = "rbtnYear"
        Me.rbtnYear.Size = New System.Drawing.Size(49, 19)
        Me.rbtnYear.TabIndex = 474
        Me.rbtnYear.Text = "Year"
        Me.rbtnYear.UseVisualStyleBackColor = True
        '
        'ckBxWithOldBalance
        '
        Me.ckBxWithOldBalance.AutoSize = True
        Me.ckBxWithOldBalance.Location = New System.Drawing.Point(5, 30)
        Me.ckBxWithOldBalance.Name = "ckBxWithOldBalance"
        Me.ckBxWithOldBalance.Size = New System.Drawing.Size(106, 17)
        Me.ckBxWithOldBalance.TabIndex = 471
        Me.ckBxWithOldBalance.Text = "With old balance"
        Me.ckBxWithOldBalance.UseVisualStyleBackColor = True
        Me.ckBxWithOldBalance.Visible = False
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Enabled = False
        Me.btnNextMonth.Location = New System.Drawing.Point(377, 39)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(35, 22)
        Me.btnNextMonth.TabIndex = 470
        Me.btnNextMonth.Text = ">"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnPreviousMonth
        '
        Me.btnPreviousMonth.Enabled = False
        Me.btnPreviousMonth.Location = New System.Drawing.Point(377, 10)
        Me.btnPreviousMonth.Name = "btnPreviousMonth"
        Me.btnPreviousMonth.Size = New System.Drawing.Size(35, 22)
        Me.btnPreviousMonth.TabIndex = 469
        Me.btnPreviousMonth.Text = "<"
        Me.btnPreviousMonth.UseVisualStyleBackColor = True
        '
        'ckDivisionByMonth
        '
        Me.ckDivisionByMonth.AutoSize = True
        Me.ckDivisionByMonth.Location = New System.Drawing.Point(5, 49)
        Me.ckDivisionByMonth.Name = "ckDivisionByMonth"
        Me.ckDivisionByMonth.Size = New System.Drawing.Size(109, 17)
        Me.ckDivisionByMonth.TabIndex = 468
        Me.ckDivisionByMonth.Text = "Division by month"
        Me.ckDivisionByMonth.UseVisualStyleBackColor = True
        '
        'rBtnAllDates
        '
        Me.rBtnAllDates.AutoSize = True
        Me.rBtnAllDates.Checked = True
        Me.rBtnAllDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnAllDates.Location = New System.Drawing.Point(124, 10)
        Me.rBtnAllDates.Name = "rBtnAllDates"
        Me.rBtnAllDates.Size = New System.Drawing.Size(74, 19)
        Me.rBtnAllDates.TabIndex = 253
        Me.rBtnAllDates.TabStop = True
        Me.rBtnAllDates.Text = "All Dates"
        Me.rBtnAllDates.UseVisualStyleBackColor = True
        '
        'rBtnFromDates
        '
        Me.rBtnFromDates.AutoSize = True
        Me.rBtnFromDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnFromDates.Location = New System.Drawing.Point(203, 10)
        Me.rBtnFromDates.Name = "rBtnFromDates"
        Me.rBtnFromDates.Size = New System.Drawing.Size(54, 19)
        Me.rBtnFromDates.TabIndex = 254
        Me.rBtnFromDates.Text = "From"
        Me.rBtnFromDates.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(759, 570)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 472
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rBtnCredit)
        Me.GroupBox2.Controls.Add(Me.rBtnDebit)
        Me.GroupBox2.Controls.Add(Me.rBtnAllDC)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 559)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(63, 69)
        Me.GroupBox2.TabIndex = 319
        Me.GroupBox2.TabStop = False
        '
        'rBtnCredit
        '
        Me.rBtnCredit.AutoSize = True
        Me.rBtnCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnCredit.ForeColor = System.Drawing.Color.Red
        Me.rBtnCredit.Location = New System.Drawing.Point(3, 47)
        Me.rBtnCredit.Name = "rBtnCredit"
        Me.rBtnCredit.Size = New System.Drawing.Size(58, 19)
        Me.rBtnCredit.TabIndex = 2
        Me.rBtnCredit.TabStop = True
        Me.rBtnCredit.Text = "Credit"
        Me.rBtnCredit.UseVisualStyleBackColor = True
        '
        'rBtnDebit
        '
        Me.rBtnDebit.AutoSize = True
        Me.rBtnDebit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnDebit.ForeColor = System.Drawing.Color.Blue
        Me.rBtnDebit.Location = New System.Drawing.Point(3, 28)
        Me.rBtnDebit.Name = "rBtnDebit"
        Me.rBtnDebit.Size = New System.Drawing.Size(54, 19)
        Me.rBtnDebit.TabIndex = 1
        Me.rBtnDebit.TabStop = True
        Me.rBtnDebit.Text = "Debit"
        Me.rBtnDebit.UseVisualStyleBackColor = True
        '
        'rBtnAllDC
        '
        Me.rBtnAllDC.AutoSize = True
        Me.rBtnAllDC.Checked = True
        Me.rBtnAllDC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnAllDC.Location = New System.Drawing.Point(3, 8)
        Me.rBtnAllDC.Name = "rBtnAllDC"
        Me.rBtnAllDC.Size = New System.Drawing.Size(38, 19)
        Me.rBtnAllDC.TabIndex = 0
        Me.rBtnAllDC.TabStop = True
        Me.rBtnAllDC.Text = "All"
        Me.rBtnAllDC.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblTotalDebit)
        Me.Panel1.Controls.Add(Me.lblTotalCredit)
        Me.Panel1.Controls.Add(Me.lblTotalBalance)
        Me.Panel1.Location = New System.Drawing.Point(1, 537)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(942, 26)
        Me.Panel1.TabIndex = 320
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboCurrency)
        Me.GroupBox3.Controls.Add(Me.rBtnCurrency)
        Me.GroupBox3.Controls.Add(Me.rBtnAllCurr)
        Me.GroupBox3.Location = New System.Drawing.Point(82, 559)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(79, 69)
        Me.GroupBox3.TabIndex = 321
        Me.GroupBox3.TabStop = False
        '
        'rBtnCurrency
        '
        Me.rBtnCurrency.AutoSize = True
        Me.rBtnCurrency.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnCurrency.Location = New System.Drawing.Point(3, 24)
        Me.rBtnCurrency.Name = "rBtnCurrency"
        Me.rBtnCurrency.Size = New System.Drawing.Size(74, 19)
        Me.rBtnCurrency.TabIndex = 318
        Me.rBtnCurrency.Text = "Currency"
        Me.rBtnCurrency.UseVisualStyleBackColor = True
        '
        'rBtnAllCurr
        '
        Me.rBtnAllCurr.AutoSize = True
        Me.rBtnAllCurr.Checked = True
        Me.rBtnAllCurr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnAllCurr.Location = New System.Drawing.Point(3, 8)
        Me.rBtnAllCurr.Name = "rBtnAllCurr"
        Me.rBtnAllCurr.Size = New System.Drawing.Size(38, 19)
        Me.rBtnAllCurr.TabIndex = 255
        Me.rBtnAllCurr.TabStop = True
        Me.rBtnAllCurr.Text = "All"
        Me.rBtnAllCurr.UseVisualStyleBackColor = True
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(620, 609)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(68, 15)
        Me.txtRate.TabIndex = 464
        Me.txtRate.TabStop = False
        Me.txtRate.Text = "1.00"
        '
        'cboCurr
        '
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(588, 585)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(65, 21)
        Me.cboCurr.TabIndex = 463
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(585, 609)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 465
        Me.Label5.Text = "Rate:"
        '
        'btnAccounts
        '
        Me.btnAccounts.Location = New System.Drawing.Point(0, 27)
        Me.btnAccounts.Name = "btnAccounts"
        Me.btnAccounts.Size = New System.Drawing.Size(75, 23)
        Me.btnAccounts.TabIndex = 468
        Me.btnAccounts.Text = "Account"
        Me.btnAccounts.UseVisualStyleBackColor = True
        Me.btnAccounts.Visible = False
        '
        'lblAccountName
        '
        Me.lblAccountName.AutoSize = True
        Me.lblAccountName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountName.Location = New System.Drawing.Point(78, 31)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(0, 16)
        Me.lblAccountName.TabIndex = 467
        '
        'txtAccMap
        '
        Me.txtAccMap.Enabled = False
        Me.txtAccMap.Location = New System.Drawing.Point(759, 29)
        Me.txtAccMap.Name = "txtAccMap"
        Me.txtAccMap.ReadOnly = True
        Me.txtAccMap.Size = New System.Drawing.Size(43, 20)
        Me.txtAccMap.TabIndex = 470
        Me.txtAccMap.Visible = False
        '
        'txtAccId
        '
        Me.txtAccId.Enabled = False
        Me.txtAccId.Location = New System.Drawing.Point(710, 28)
        Me.txtAccId.Name = "txtAccId"
        Me.txtAccId.ReadOnly = True
        Me.txtAccId.Size = New System.Drawing.Size(43, 20)
        Me.txtAccId.TabIndex = 469
        Me.txtAccId.Visible = False
        '
        'lblAccountsCount
        '
        Me.lblAccountsCount.AutoSize = True
        Me.lblAccountsCount.Location = New System.Drawing.Point(587, 570)
        Me.lblAccountsCount.Name = "lblAccountsCount"
        Me.lblAccountsCount.Size = New System.Drawing.Size(47, 13)
        Me.lblAccountsCount.TabIndex = 471
        Me.lblAccountsCount.Text = "Count: 0"
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(822, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 472
        Me.btnPrint.Tag = "0"
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'ckWithoutSubAcc
        '
        Me.ckWithoutSubAcc.AutoSize = True
        Me.ckWithoutSubAcc.Location = New System.Drawing.Point(809, 31)
        Me.ckWithoutSubAcc.Name = "ckWithoutSubAcc"
        Me.ckWithoutSubAcc.Size = New System.Drawing.Size(133, 17)
        Me.ckWithoutSubAcc.TabIndex = 473
        Me.ckWithoutSubAcc.Text = "Without Sub Accounts"
        Me.ckWithoutSubAcc.UseVisualStyleBackColor = True
        Me.ckWithoutSubAcc.Visible = False
        '
        'txtStockAmount
        '
        Me.txtStockAmount.Location = New System.Drawing.Point(686, 28)
        Me.txtStockAmount.Name = "txtStockAmount"
        Me.txtStockAmount.Size = New System.Drawing.Size(116, 20)
        Me.txtStockAmount.TabIndex = 474
        Me.txtStockAmount.Text = "0.00"
        Me.txtStockAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtStockAmount.Visible = False
        '
        'nupAccDigitNo
        '
        Me.nupAccDigitNo.Enabled = False
        Me.nupAccDigitNo.Location = New System.Drawing.Point(264, 9)
        Me.nupAccDigitNo.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nupAccDigitNo.Name = "nupAccDigitNo"
        Me.nupAccDigitNo.ReadOnly = True
        Me.nupAccDigitNo.Size = New System.Drawing.Size(45, 20)
        Me.nupAccDigitNo.TabIndex = 475
        Me.nupAccDigitNo.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'grpSumDetails
        '
        Me.grpSumDetails.Controls.Add(Me.nupAccDigitNo)
        Me.grpSumDetails.Controls.Add(Me.rbtnNumberOfDigits)
        Me.grpSumDetails.Controls.Add(Me.rbtnDetails)
        Me.grpSumDetails.Controls.Add(Me.rbtnSummary)
        Me.grpSumDetails.Location = New System.Drawing.Point(134, 20)
        Me.grpSumDetails.Name = "grpSumDetails"
        Me.grpSumDetails.Size = New System.Drawing.Size(313, 31)
        Me.grpSumDetails.TabIndex = 320
        Me.grpSumDetails.TabStop = False
        Me.grpSumDetails.Visible = False
        '
        'rbtnNumberOfDigits
        '
        Me.rbtnNumberOfDigits.AutoSize = True
        Me.rbtnNumberOfDigits.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnNumberOfDigits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnNumberOfDigits.Location = New System.Drawing.Point(150, 8)
        Me.rbtnNumberOfDigits.Name = "rbtnNumberOfDigits"
        Me.rbtnNumberOfDigits.Size = New System.Drawing.Size(116, 19)
        Me.rbtnNumberOfDigits.TabIndex = 2
        Me.rbtnNumberOfDigits.TabStop = True
        Me.rbtnNumberOfDigits.Text = "Number of digits"
        Me.rbtnNumberOfDigits.UseVisualStyleBackColor = True
        '
        'rbtnDetails
        '
        Me.rbtnDetails.AutoSize = True
        Me.rbtnDetails.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnDetails.Location = New System.Drawing.Point(83, 8)
        Me.rbtnDetails.Name = "rbtnDetails"
        Me.rbtnDetails.Size = New System.Drawing.Size(64, 19)
        Me.rbtnDetails.TabIndex = 1
        Me.rbtnDetails.TabStop = True
        Me.rbtnDetails.Text = "Details"
        Me.rbtnDetails.UseVisualStyleBackColor = True
        '
        'rbtnSummary
        '
        Me.rbtnSummary.AutoSize = True
        Me.rbtnSummary.Checked = True
        Me.rbtnSummary.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnSummary.Location = New System.Drawing.Point(4, 8)
        Me.rbtnSummary.Name = "rbtnSummary"
        Me.rbtnSummary.Size = New System.Drawing.Size(78, 19)
        Me.rbtnSummary.TabIndex = 0
        Me.rbtnSummary.TabStop = True
        Me.rbtnSummary.Text = "Summary"
        Me.rbtnSummary.UseVisualStyleBackColor = True
        '
        'ckAccFromTo
        '
        Me.ckAccFromTo.AutoSize = True
        Me.ckAccFromTo.Location = New System.Drawing.Point(5, 11)
        Me.ckAccFromTo.Name = "ckAccFromTo"
        Me.ckAccFromTo.Size = New System.Drawing.Size(91, 17)
        Me.ckAccFromTo.TabIndex = 475
        Me.ckAccFromTo.Text = "From Acc. No"
        Me.ckAccFromTo.UseVisualStyleBackColor = True
        '
        'txtFromAcc
        '
        Me.txtFromAcc.Enabled = False
        Me.txtFromAcc.Location = New System.Drawing.Point(94, 9)
        Me.txtFromAcc.Name = "txtFromAcc"
        Me.txtFromAcc.Size = New System.Drawing.Size(62, 20)
        Me.txtFromAcc.TabIndex = 476
        Me.txtFromAcc.Text = "0"
        Me.txtFromAcc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(157, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 477
        Me.Label2.Text = "To Acc. No"
        '
        'txtToAcc
        '
        Me.txtToAcc.Enabled = False
        Me.txtToAcc.Location = New System.Drawing.Point(220, 9)
        Me.txtToAcc.Name = "txtToAcc"
        Me.txtToAcc.Size = New System.Drawing.Size(62, 20)
        Me.txtToAcc.TabIndex = 478
        Me.txtToAcc.Text = "0"
        Me.txtToAcc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grBxAccFromTo
        '
        Me.grBxAccFromTo.Controls.Add(Me.txtFromAcc)
        Me.grBxAccFromTo.Controls.Add(Me.ckAccFromTo)
        Me.grBxAccFromTo.Controls.Add(Me.txtToAcc)
        Me.grBxAccFromTo.Controls.Add(Me.Label2)
        Me.grBxAccFromTo.Location = New System.Drawing.Point(508, 20)
        Me.grBxAccFromTo.Name = "grBxAccFromTo"
        Me.grBxAccFromTo.Size = New System.Drawing.Size(285, 31)
        Me.grBxAccFromTo.TabIndex = 479
        Me.grBxAccFromTo.TabStop = False
        Me.grBxAccFromTo.Visible = False
        '
        'ckSum
        '
        Me.ckSum.AutoSize = True
        Me.ckSum.Checked = True
        Me.ckSum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckSum.Location = New System.Drawing.Point(453, 31)
        Me.ckSum.Name = "ckSum"
        Me.ckSum.Size = New System.Drawing.Size(47, 17)
        Me.ckSum.TabIndex = 480
        Me.ckSum.Text = "Sum"
        Me.ckSum.UseVisualStyleBackColor = True
        Me.ckSum.Visible = False
        '
        'btnGraph
        '
        Me.btnGraph.Enabled = False
        Me.btnGraph.Image = My.Resources.Resources.Graph
        Me.btnGraph.Location = New System.Drawing.Point(822, 570)
        Me.btnGraph.Name = "btnGraph"
        Me.btnGraph.Size = New System.Drawing.Size(57, 57)
        Me.btnGraph.TabIndex = 481
        Me.btnGraph.Text = "&Graph"
        Me.btnGraph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnGraph.UseVisualStyleBackColor = True
        Me.btnGraph.Visible = False
        '
        'grdAccouts
        '
        Me.grdAccouts.AllowUserToAddRows = False
        Me.grdAccouts.AllowUserToDeleteRows = False
        Me.grdAccouts.AllowUserToResizeRows = False
        Me.grdAccouts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAccouts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdAccouts.Location = New System.Drawing.Point(12, 72)
        Me.grdAccouts.MultiSelect = False
        Me.grdAccouts.Name = "grdAccouts"
        Me.grdAccouts.ReadOnly = True
        Me.grdAccouts.RowHeadersVisible = False
        Me.grdAccouts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdAccouts.Size = New System.Drawing.Size(407, 459)
        Me.grdAccouts.TabIndex = 482
        Me.grdAccouts.Visible = False
        '
        'btnAddAccount
        '
        Me.btnAddAccount.Location = New System.Drawing.Point(667, 595)
        Me.btnAddAccount.Name = "btnAddAccount"
        Me.btnAddAccount.Size = New System.Drawing.Size(23, 23)
        Me.btnAddAccount.TabIndex = 483
        Me.btnAddAccount.Text = "+"
        Me.btnAddAccount.UseVisualStyleBackColor = True
        Me.btnAddAccount.Visible = False
        '
        'AccStatement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAddAccount)
        Me.Controls.Add(Me.grdAccouts)
        Me.Controls.Add(Me.ckSum)
        Me.Controls.Add(Me.ckWithoutSubAcc)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblAccountsCount)
        Me.Controls.Add(Me.txtAccMap)
        Me.Controls.Add(Me.btnAccounts)
        Me.Controls.Add(Me.lblAccountName)
        Me.Controls.Add(Me.cboCurr)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.PanelTitle)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.grpSumDetails)
        Me.Controls.Add(Me.grBxAccFromTo)
        Me.Controls.Add(Me.txtStockAmount)
        Me.Controls.Add(Me.txtAccId)
        Me.Controls.Add(Me.btnGraph)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "AccStatement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitle.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nupAccDigitNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSumDetails.ResumeLayout(False)
        Me.grpSumDetails.PerformLayout()
        Me.grBxAccFromTo.ResumeLayout(False)
        Me.grBxAccFromTo.PerformLayout()
        CType(Me.grdAccouts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

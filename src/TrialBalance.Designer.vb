Partial Class TrialBalance
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.lblAccountsCount = New System.Windows.Forms.Label()
        Me.lblAccountName = New System.Windows.Forms.Label()
        Me.cboCurr = New System.Windows.Forms.ComboBox()
        Me.PanelTitle = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.ckDifferenceOfExchange = New System.Windows.Forms.CheckBox()
        Me.rBtnCurrency = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTotalDebit = New System.Windows.Forms.Label()
        Me.lblTotalCredit = New System.Windows.Forms.Label()
        Me.lblTotalBalance = New System.Windows.Forms.Label()
        Me.rBtnAllCurr = New System.Windows.Forms.RadioButton()
        Me.nupAccDigitNo = New System.Windows.Forms.NumericUpDown()
        Me.ckSum = New System.Windows.Forms.CheckBox()
        Me.btnView = New System.Windows.Forms.Button()
        Me.txtFromAcc = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.ckAccFromTo = New System.Windows.Forms.CheckBox()
        Me.rbtnNumberOfDigits = New System.Windows.Forms.RadioButton()
        Me.rbtnDetails = New System.Windows.Forms.RadioButton()
        Me.rbtnSummary = New System.Windows.Forms.RadioButton()
        Me.txtToAcc = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rBtnAllDC = New System.Windows.Forms.RadioButton()
        Me.rBtnDebit = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckEndOfYear = New System.Windows.Forms.CheckBox()
        Me.nupYear = New System.Windows.Forms.NumericUpDown()
        Me.rbtnYear = New System.Windows.Forms.RadioButton()
        Me.ckBxWithOldBalance = New System.Windows.Forms.CheckBox()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnPreviousMonth = New System.Windows.Forms.Button()
        Me.ckDivisionByMonth = New System.Windows.Forms.CheckBox()
        Me.rBtnAllDates = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.rBtnFromDates = New System.Windows.Forms.RadioButton()
        Me.grpSumDetails = New System.Windows.Forms.GroupBox()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.grBxAccFromTo = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rBtnCredit = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAccId = New System.Windows.Forms.TextBox()
        Me.ckNumberOfDigits = New System.Windows.Forms.CheckBox()
        Me.btnClosingYear = New System.Windows.Forms.Button()
        Me.btnOpeningYear = New System.Windows.Forms.Button()
        Me.PanelTitle.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nupAccDigitNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSumDetails.SuspendLayout()
        Me.grBxAccFromTo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(759, 570)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 500
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(822, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 499
        Me.btnPrint.Tag = "0"
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'lblAccountsCount
        '
        Me.lblAccountsCount.AutoSize = True
        Me.lblAccountsCount.Location = New System.Drawing.Point(587, 570)
        Me.lblAccountsCount.Name = "lblAccountsCount"
        Me.lblAccountsCount.Size = New System.Drawing.Size(47, 13)
        Me.lblAccountsCount.TabIndex = 498
        Me.lblAccountsCount.Text = "Count: 0"
        '
        'lblAccountName
        '
        Me.lblAccountName.AutoSize = True
        Me.lblAccountName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountName.Location = New System.Drawing.Point(78, 31)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(0, 16)
        Me.lblAccountName.TabIndex = 494
        '
        'cboCurr
        '
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(588, 585)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(65, 21)
        Me.cboCurr.TabIndex = 491
        '
        'PanelTitle
        '
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTitle.Controls.Add(Me.lblTitle)
        Me.PanelTitle.Location = New System.Drawing.Point(1, 1)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(943, 25)
        Me.PanelTitle.TabIndex = 482
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(404, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(131, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Trial Balance"
        '
        'ckDifferenceOfExchange
        '
        Me.ckDifferenceOfExchange.AutoSize = True
        Me.ckDifferenceOfExchange.Location = New System.Drawing.Point(154, 30)
        Me.ckDifferenceOfExchange.Name = "ckDifferenceOfExchange"
        Me.ckDifferenceOfExchange.Size = New System.Drawing.Size(138, 17)
        Me.ckDifferenceOfExchange.TabIndex = 1
        Me.ckDifferenceOfExchange.Text = "Difference of Exchange"
        Me.ckDifferenceOfExchange.UseVisualStyleBackColor = True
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
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblTotalDebit)
        Me.Panel1.Controls.Add(Me.lblTotalCredit)
        Me.Panel1.Controls.Add(Me.lblTotalBalance)
        Me.Panel1.Location = New System.Drawing.Point(1, 537)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(942, 26)
        Me.Panel1.TabIndex = 489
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
        'nupAccDigitNo
        '
        Me.nupAccDigitNo.Enabled = False
        Me.nupAccDigitNo.Location = New System.Drawing.Point(389, 28)
        Me.nupAccDigitNo.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nupAccDigitNo.Name = "nupAccDigitNo"
        Me.nupAccDigitNo.ReadOnly = True
        Me.nupAccDigitNo.Size = New System.Drawing.Size(45, 20)
        Me.nupAccDigitNo.TabIndex = 475
        Me.nupAccDigitNo.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'ckSum
        '
        Me.ckSum.AutoSize = True
        Me.ckSum.Checked = True
        Me.ckSum.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckSum.Location = New System.Drawing.Point(444, 31)
        Me.ckSum.Name = "ckSum"
        Me.ckSum.Size = New System.Drawing.Size(47, 17)
        Me.ckSum.TabIndex = 504
        Me.ckSum.Text = "Sum"
        Me.ckSum.UseVisualStyleBackColor = True
        Me.ckSum.Visible = False
        '
        'btnView
        '
        Me.btnView.Image = My.Resources.Resources.View
        Me.btnView.Location = New System.Drawing.Point(696, 570)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 57)
        Me.btnView.TabIndex = 485
        Me.btnView.Text = "View"
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnView.UseVisualStyleBackColor = True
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
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 484
        Me.btnClose.Tag = "0"
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grd.DefaultCellStyle = DataGridViewCellStyle2
        Me.grd.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grd.Location = New System.Drawing.Point(1, 52)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grd.RowHeadersVisible = False
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grd.Size = New System.Drawing.Size(942, 483)
        Me.grd.TabIndex = 483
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(157, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 477
        Me.Label2.Text = "To Acc. No"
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckEndOfYear)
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
        Me.GroupBox1.Location = New System.Drawing.Point(181, 559)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 69)
        Me.GroupBox1.TabIndex = 486
        Me.GroupBox1.TabStop = False
        '
        'ckEndOfYear
        '
        Me.ckEndOfYear.AutoSize = True
        Me.ckEndOfYear.Location = New System.Drawing.Point(5, 28)
        Me.ckEndOfYear.Name = "ckEndOfYear"
        Me.ckEndOfYear.Size = New System.Drawing.Size(80, 17)
        Me.ckEndOfYear.TabIndex = 475
        Me.ckEndOfYear.Text = "End of year"
        Me.ckEndOfYear.UseVisualStyleBackColor = True
        Me.ckEndOfYear.Visible = False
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
        Me.ckBxWithOldBalance.Location = New System.Drawing.Point(5, 47)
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
        Me.btnNextMonth.Location = New System.Drawing.Point(358, 39)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(35, 22)
        Me.btnNextMonth.TabIndex = 470
        Me.btnNextMonth.Text = ">"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnPreviousMonth
        '
        Me.btnPreviousMonth.Enabled = False
        Me.btnPreviousMonth.Location = New System.Drawing.Point(358, 9)
        Me.btnPreviousMonth.Name = "btnPreviousMonth"
        Me.btnPreviousMonth.Size = New System.Drawing.Size(35, 22)
        Me.btnPreviousMonth.TabIndex = 469
        Me.btnPreviousMonth.Text = "<"
        Me.btnPreviousMonth.UseVisualStyleBackColor = True
        '
        'ckDivisionByMonth
        '
        Me.ckDivisionByMonth.AutoSize = True
        Me.ckDivisionByMonth.Location = New System.Drawing.Point(5, 10)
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
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MMM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(249, 40)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(108, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(227, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 16)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "To"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MMM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(249, 10)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(108, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'rBtnFromDates
        '
        Me.rBtnFromDates.AutoSize = True
        Me.rBtnFromDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnFromDates.Location = New System.Drawing.Point(198, 10)
        Me.rBtnFromDates.Name = "rBtnFromDates"
        Me.rBtnFromDates.Size = New System.Drawing.Size(54, 19)
        Me.rBtnFromDates.TabIndex = 254
        Me.rBtnFromDates.Text = "From"
        Me.rBtnFromDates.UseVisualStyleBackColor = True
        '
        'grpSumDetails
        '
        Me.grpSumDetails.Controls.Add(Me.rbtnNumberOfDigits)
        Me.grpSumDetails.Controls.Add(Me.rbtnDetails)
        Me.grpSumDetails.Controls.Add(Me.rbtnSummary)
        Me.grpSumDetails.Location = New System.Drawing.Point(5, 20)
        Me.grpSumDetails.Name = "grpSumDetails"
        Me.grpSumDetails.Size = New System.Drawing.Size(269, 31)
        Me.grpSumDetails.TabIndex = 488
        Me.grpSumDetails.TabStop = False
        Me.grpSumDetails.Visible = False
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
        'grBxAccFromTo
        '
        Me.grBxAccFromTo.Controls.Add(Me.txtFromAcc)
        Me.grBxAccFromTo.Controls.Add(Me.ckAccFromTo)
        Me.grBxAccFromTo.Controls.Add(Me.txtToAcc)
        Me.grBxAccFromTo.Controls.Add(Me.Label2)
        Me.grBxAccFromTo.Location = New System.Drawing.Point(492, 20)
        Me.grBxAccFromTo.Name = "grBxAccFromTo"
        Me.grBxAccFromTo.Size = New System.Drawing.Size(285, 31)
        Me.grBxAccFromTo.TabIndex = 503
        Me.grBxAccFromTo.TabStop = False
        Me.grBxAccFromTo.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rBtnCredit)
        Me.GroupBox2.Controls.Add(Me.rBtnDebit)
        Me.GroupBox2.Controls.Add(Me.rBtnAllDC)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 559)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(63, 69)
        Me.GroupBox2.TabIndex = 487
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboCurrency)
        Me.GroupBox3.Controls.Add(Me.rBtnCurrency)
        Me.GroupBox3.Controls.Add(Me.rBtnAllCurr)
        Me.GroupBox3.Location = New System.Drawing.Point(82, 559)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(79, 69)
        Me.GroupBox3.TabIndex = 490
        Me.GroupBox3.TabStop = False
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
        Me.txtRate.TabIndex = 492
        Me.txtRate.TabStop = False
        Me.txtRate.Text = "1.00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(585, 609)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 493
        Me.Label5.Text = "Rate:"
        '
        'txtAccId
        '
        Me.txtAccId.Enabled = False
        Me.txtAccId.Location = New System.Drawing.Point(710, 28)
        Me.txtAccId.Name = "txtAccId"
        Me.txtAccId.ReadOnly = True
        Me.txtAccId.Size = New System.Drawing.Size(43, 20)
        Me.txtAccId.TabIndex = 496
        Me.txtAccId.Visible = False
        '
        'ckNumberOfDigits
        '
        Me.ckNumberOfDigits.AutoSize = True
        Me.ckNumberOfDigits.Location = New System.Drawing.Point(288, 30)
        Me.ckNumberOfDigits.Name = "ckNumberOfDigits"
        Me.ckNumberOfDigits.Size = New System.Drawing.Size(102, 17)
        Me.ckNumberOfDigits.TabIndex = 505
        Me.ckNumberOfDigits.Text = "Number of digits"
        Me.ckNumberOfDigits.UseVisualStyleBackColor = True
        '
        'btnClosingYear
        '
        Me.btnClosingYear.Location = New System.Drawing.Point(781, 29)
        Me.btnClosingYear.Name = "btnClosingYear"
        Me.btnClosingYear.Size = New System.Drawing.Size(74, 21)
        Me.btnClosingYear.TabIndex = 506
        Me.btnClosingYear.Text = "Closing Year"
        Me.btnClosingYear.UseVisualStyleBackColor = True
        '
        'btnOpeningYear
        '
        Me.btnOpeningYear.Location = New System.Drawing.Point(856, 29)
        Me.btnOpeningYear.Name = "btnOpeningYear"
        Me.btnOpeningYear.Size = New System.Drawing.Size(84, 21)
        Me.btnOpeningYear.TabIndex = 507
        Me.btnOpeningYear.Text = "Opening Year"
        Me.btnOpeningYear.UseVisualStyleBackColor = True
        '
        'TrialBalance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOpeningYear)
        Me.Controls.Add(Me.ckDifferenceOfExchange)
        Me.Controls.Add(Me.btnClosingYear)
        Me.Controls.Add(Me.nupAccDigitNo)
        Me.Controls.Add(Me.ckNumberOfDigits)
        Me.Controls.Add(Me.lblAccountsCount)
        Me.Controls.Add(Me.lblAccountName)
        Me.Controls.Add(Me.cboCurr)
        Me.Controls.Add(Me.PanelTitle)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ckSum)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grBxAccFromTo)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtAccId)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.grpSumDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "TrialBalance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitle.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nupAccDigitNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSumDetails.ResumeLayout(False)
        Me.grpSumDetails.PerformLayout()
        Me.grBxAccFromTo.ResumeLayout(False)
        Me.grBxAccFromTo.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class Statements
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GrbxSumDetails = New System.Windows.Forms.GroupBox()
        Me.rBtnSummary = New System.Windows.Forms.RadioButton()
        Me.rBtnDetails = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.btnView = New System.Windows.Forms.Button()
        Me.ckBxPBalance = New System.Windows.Forms.CheckBox()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.lblDateTo = New System.Windows.Forms.Label()
        Me.lblDateFrom = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ckBxBalancedAcc = New System.Windows.Forms.CheckBox()
        Me.ckBxExceedLimit = New System.Windows.Forms.CheckBox()
        Me.ckBxExceedDays = New System.Windows.Forms.CheckBox()
        Me.NupDays = New System.Windows.Forms.NumericUpDown()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.ckBxDays = New System.Windows.Forms.CheckBox()
        Me.GrbxDates = New System.Windows.Forms.GroupBox()
        Me.RbtnAllDate = New System.Windows.Forms.RadioButton()
        Me.RbtnRqstDate = New System.Windows.Forms.RadioButton()
        Me.GrbxStatDebCred = New System.Windows.Forms.GroupBox()
        Me.rbtnPayTerms = New System.Windows.Forms.RadioButton()
        Me.rBtnStatment = New System.Windows.Forms.RadioButton()
        Me.rBtnDebtors = New System.Windows.Forms.RadioButton()
        Me.rBtnCreditors = New System.Windows.Forms.RadioButton()
        Me.GrbxCliOrgSup = New System.Windows.Forms.GroupBox()
        Me.rBtnSuppliers = New System.Windows.Forms.RadioButton()
        Me.rBtnOrganizations = New System.Windows.Forms.RadioButton()
        Me.rBtnClients = New System.Windows.Forms.RadioButton()
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.btnName = New System.Windows.Forms.Button()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.GrbxAllDebitCredit = New System.Windows.Forms.GroupBox()
        Me.rBtnDebit = New System.Windows.Forms.RadioButton()
        Me.rBtnCredit = New System.Windows.Forms.RadioButton()
        Me.rBtnAll = New System.Windows.Forms.RadioButton()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTotCredit = New System.Windows.Forms.TextBox()
        Me.txtTotDebit = New System.Windows.Forms.TextBox()
        Me.txtTotBalance = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblTotRows = New System.Windows.Forms.Label()
        Me.txtlblBalance = New System.Windows.Forms.TextBox()
        Me.txtlblCredit = New System.Windows.Forms.TextBox()
        Me.txtlblDebit = New System.Windows.Forms.TextBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.grdDebtorsCreditors = New System.Windows.Forms.DataGridView()
        Me.GrbxSumDetails.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.NupDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrbxDates.SuspendLayout()
        Me.GrbxStatDebCred.SuspendLayout()
        Me.GrbxCliOrgSup.SuspendLayout()
        Me.GrbxAllDebitCredit.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.grdDebtorsCreditors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrbxSumDetails
        '
        Me.GrbxSumDetails.Controls.Add(Me.rBtnSummary)
        Me.GrbxSumDetails.Controls.Add(Me.rBtnDetails)
        Me.GrbxSumDetails.Location = New System.Drawing.Point(3, 210)
        Me.GrbxSumDetails.Name = "GrbxSumDetails"
        Me.GrbxSumDetails.Size = New System.Drawing.Size(240, 35)
        Me.GrbxSumDetails.TabIndex = 313
        Me.GrbxSumDetails.TabStop = False
        '
        'rBtnSummary
        '
        Me.rBtnSummary.AutoSize = True
        Me.rBtnSummary.Checked = True
        Me.rBtnSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnSummary.Location = New System.Drawing.Point(28, 13)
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
        Me.rBtnDetails.Location = New System.Drawing.Point(148, 13)
        Me.rBtnDetails.Name = "rBtnDetails"
        Me.rBtnDetails.Size = New System.Drawing.Size(64, 17)
        Me.rBtnDetails.TabIndex = 0
        Me.rBtnDetails.Text = "Details"
        Me.rBtnDetails.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(56, 38)
        Me.DateTimePicker1.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'btnView
        '
        Me.btnView.BackgroundImage = My.Resources.Resources.View
        Me.btnView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnView.Location = New System.Drawing.Point(692, 570)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 57)
        Me.btnView.TabIndex = 253
        Me.btnView.Text = "View"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnView.UseVisualStyleBackColor = True
        '
        'ckBxPBalance
        '
        Me.ckBxPBalance.AutoSize = True
        Me.ckBxPBalance.Checked = True
        Me.ckBxPBalance.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckBxPBalance.Location = New System.Drawing.Point(4, 291)
        Me.ckBxPBalance.Name = "ckBxPBalance"
        Me.ckBxPBalance.Size = New System.Drawing.Size(107, 17)
        Me.ckBxPBalance.TabIndex = 256
        Me.ckBxPBalance.Text = "With old Balance"
        Me.ckBxPBalance.UseVisualStyleBackColor = True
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
        Me.grd.Location = New System.Drawing.Point(1, 29)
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
        Me.grd.Size = New System.Drawing.Size(685, 535)
        Me.grd.TabIndex = 313
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(56, 64)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker2.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'lblDateTo
        '
        Me.lblDateTo.AutoSize = True
        Me.lblDateTo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Location = New System.Drawing.Point(26, 66)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(27, 16)
        Me.lblDateTo.TabIndex = 252
        Me.lblDateTo.Text = "To:"
        '
        'lblDateFrom
        '
        Me.lblDateFrom.AutoSize = True
        Me.lblDateFrom.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateFrom.Location = New System.Drawing.Point(10, 40)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(45, 16)
        Me.lblDateFrom.TabIndex = 248
        Me.lblDateFrom.Text = "From:"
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
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(411, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(116, 24)
        Me.lblTitle.TabIndex = 317
        Me.lblTitle.Text = "Statements"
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
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.btnBack)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Controls.Add(Me.lblCurrency)
        Me.Panel2.Controls.Add(Me.cboCurrency)
        Me.Panel2.Location = New System.Drawing.Point(690, 29)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(248, 535)
        Me.Panel2.TabIndex = 319
        '
        'btnBack
        '
        Me.btnBack.Image = My.Resources.Resources.Back1
        Me.btnBack.Location = New System.Drawing.Point(4, 419)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(57, 57)
        Me.btnBack.TabIndex = 349
        Me.btnBack.Text = "Back"
        Me.btnBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ckBxBalancedAcc)
        Me.Panel4.Controls.Add(Me.ckBxPBalance)
        Me.Panel4.Controls.Add(Me.lblDateTo)
        Me.Panel4.Controls.Add(Me.ckBxExceedLimit)
        Me.Panel4.Controls.Add(Me.DateTimePicker2)
        Me.Panel4.Controls.Add(Me.ckBxExceedDays)
        Me.Panel4.Controls.Add(Me.lblDateFrom)
        Me.Panel4.Controls.Add(Me.NupDays)
        Me.Panel4.Controls.Add(Me.DateTimePicker1)
        Me.Panel4.Controls.Add(Me.lblDays)
        Me.Panel4.Controls.Add(Me.GrbxSumDetails)
        Me.Panel4.Controls.Add(Me.ckBxDays)
        Me.Panel4.Controls.Add(Me.GrbxDates)
        Me.Panel4.Controls.Add(Me.GrbxStatDebCred)
        Me.Panel4.Controls.Add(Me.GrbxCliOrgSup)
        Me.Panel4.Controls.Add(Me.txtNo)
        Me.Panel4.Controls.Add(Me.btnName)
        Me.Panel4.Controls.Add(Me.txtName)
        Me.Panel4.Controls.Add(Me.GrbxAllDebitCredit)
        Me.Panel4.Location = New System.Drawing.Point(-1, -4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(248, 417)
        Me.Panel4.TabIndex = 348
        '
        'ckBxBalancedAcc
        '
        Me.ckBxBalancedAcc.AutoSize = True
        Me.ckBxBalancedAcc.Enabled = False
        Me.ckBxBalancedAcc.Location = New System.Drawing.Point(3, 315)
        Me.ckBxBalancedAcc.Name = "ckBxBalancedAcc"
        Me.ckBxBalancedAcc.Size = New System.Drawing.Size(144, 17)
        Me.ckBxBalancedAcc.TabIndex = 338
        Me.ckBxBalancedAcc.Text = "With Balanced Accounts"
        Me.ckBxBalancedAcc.UseVisualStyleBackColor = True
        '
        'ckBxExceedLimit
        '
        Me.ckBxExceedLimit.AutoSize = True
        Me.ckBxExceedLimit.Enabled = False
        Me.ckBxExceedLimit.Location = New System.Drawing.Point(3, 392)
        Me.ckBxExceedLimit.Name = "ckBxExceedLimit"
        Me.ckBxExceedLimit.Size = New System.Drawing.Size(98, 17)
        Me.ckBxExceedLimit.TabIndex = 343
        Me.ckBxExceedLimit.Text = "Exceeded Limit"
        Me.ckBxExceedLimit.UseVisualStyleBackColor = True
        '
        'ckBxExceedDays
        '
        Me.ckBxExceedDays.AutoSize = True
        Me.ckBxExceedDays.Enabled = False
        Me.ckBxExceedDays.Location = New System.Drawing.Point(3, 368)
        Me.ckBxExceedDays.Name = "ckBxExceedDays"
        Me.ckBxExceedDays.Size = New System.Drawing.Size(101, 17)
        Me.ckBxExceedDays.TabIndex = 342
        Me.ckBxExceedDays.Text = "Exceeded Days"
        Me.ckBxExceedDays.UseVisualStyleBackColor = True
        '
        'NupDays
        '
        Me.NupDays.Enabled = False
        Me.NupDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NupDays.Location = New System.Drawing.Point(102, 338)
        Me.NupDays.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NupDays.Name = "NupDays"
        Me.NupDays.Size = New System.Drawing.Size(51, 21)
        Me.NupDays.TabIndex = 339
        Me.NupDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NupDays.ThousandsSeparator = True
        Me.NupDays.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDays.Location = New System.Drawing.Point(153, 340)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(34, 15)
        Me.lblDays.TabIndex = 341
        Me.lblDays.Text = "Days"
        '
        'ckBxDays
        '
        Me.ckBxDays.AutoSize = True
        Me.ckBxDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBxDays.Location = New System.Drawing.Point(3, 339)
        Me.ckBxDays.Name = "ckBxDays"
        Me.ckBxDays.Size = New System.Drawing.Size(103, 19)
        Me.ckBxDays.TabIndex = 340
        Me.ckBxDays.Text = "Unpaid Since:"
        Me.ckBxDays.UseVisualStyleBackColor = True
        '
        'GrbxDates
        '
        Me.GrbxDates.Controls.Add(Me.RbtnAllDate)
        Me.GrbxDates.Controls.Add(Me.RbtnRqstDate)
        Me.GrbxDates.Location = New System.Drawing.Point(4, 1)
        Me.GrbxDates.Name = "GrbxDates"
        Me.GrbxDates.Size = New System.Drawing.Size(240, 30)
        Me.GrbxDates.TabIndex = 314
        Me.GrbxDates.TabStop = False
        '
        'RbtnAllDate
        '
        Me.RbtnAllDate.AutoSize = True
        Me.RbtnAllDate.Checked = True
        Me.RbtnAllDate.Location = New System.Drawing.Point(22, 10)
        Me.RbtnAllDate.Name = "RbtnAllDate"
        Me.RbtnAllDate.Size = New System.Drawing.Size(67, 17)
        Me.RbtnAllDate.TabIndex = 1
        Me.RbtnAllDate.TabStop = True
        Me.RbtnAllDate.Text = "All Dates"
        Me.RbtnAllDate.UseVisualStyleBackColor = True
        '
        'RbtnRqstDate
        '
        Me.RbtnRqstDate.AutoSize = True
        Me.RbtnRqstDate.Location = New System.Drawing.Point(126, 10)
        Me.RbtnRqstDate.Name = "RbtnRqstDate"
        Me.RbtnRqstDate.Size = New System.Drawing.Size(103, 17)
        Me.RbtnRqstDate.TabIndex = 0
        Me.RbtnRqstDate.Text = "Requested Date"
        Me.RbtnRqstDate.UseVisualStyleBackColor = True
        '
        'GrbxStatDebCred
        '
        Me.GrbxStatDebCred.Controls.Add(Me.rbtnPayTerms)
        Me.GrbxStatDebCred.Controls.Add(Me.rBtnStatment)
        Me.GrbxStatDebCred.Controls.Add(Me.rBtnDebtors)
        Me.GrbxStatDebCred.Controls.Add(Me.rBtnCreditors)
        Me.GrbxStatDebCred.Location = New System.Drawing.Point(3, 83)
        Me.GrbxStatDebCred.Name = "GrbxStatDebCred"
        Me.GrbxStatDebCred.Size = New System.Drawing.Size(240, 58)
        Me.GrbxStatDebCred.TabIndex = 314
        Me.GrbxStatDebCred.TabStop = False
        '
        'rbtnPayTerms
        '
        Me.rbtnPayTerms.AutoSize = True
        Me.rbtnPayTerms.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnPayTerms.Location = New System.Drawing.Point(125, 12)
        Me.rbtnPayTerms.Name = "rbtnPayTerms"
        Me.rbtnPayTerms.Size = New System.Drawing.Size(98, 17)
        Me.rbtnPayTerms.TabIndex = 3
        Me.rbtnPayTerms.Text = "Payment Terms"
        Me.rbtnPayTerms.UseVisualStyleBackColor = True
        '
        'rBtnStatment
        '
        Me.rBtnStatment.AutoSize = True
        Me.rBtnStatment.Checked = True
        Me.rBtnStatment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rBtnStatment.Location = New System.Drawing.Point(16, 12)
        Me.rBtnStatment.Name = "rBtnStatment"
        Me.rBtnStatment.Size = New System.Drawing.Size(73, 17)
        Me.rBtnStatment.TabIndex = 2
        Me.rBtnStatment.TabStop = True
        Me.rBtnStatment.Text = "Statement"
        Me.rBtnStatment.UseVisualStyleBackColor = True
        '
        'rBtnDebtors
        '
        Me.rBtnDebtors.AutoSize = True
        Me.rBtnDebtors.ForeColor = System.Drawing.Color.Blue
        Me.rBtnDebtors.Location = New System.Drawing.Point(16, 36)
        Me.rBtnDebtors.Name = "rBtnDebtors"
        Me.rBtnDebtors.Size = New System.Drawing.Size(62, 17)
        Me.rBtnDebtors.TabIndex = 1
        Me.rBtnDebtors.Text = "Debtors"
        Me.rBtnDebtors.UseVisualStyleBackColor = True
        '
        'rBtnCreditors
        '
        Me.rBtnCreditors.AutoSize = True
        Me.rBtnCreditors.ForeColor = System.Drawing.Color.Red
        Me.rBtnCreditors.Location = New System.Drawing.Point(125, 36)
        Me.rBtnCreditors.Name = "rBtnCreditors"
        Me.rBtnCreditors.Size = New System.Drawing.Size(66, 17)
        Me.rBtnCreditors.TabIndex = 0
        Me.rBtnCreditors.Text = "Creditors"
        Me.rBtnCreditors.UseVisualStyleBackColor = True
        '
        'GrbxCliOrgSup
        '
        Me.GrbxCliOrgSup.Controls.Add(Me.rBtnSuppliers)
        Me.GrbxCliOrgSup.Controls.Add(Me.rBtnOrganizations)
        Me.GrbxCliOrgSup.Controls.Add(Me.rBtnClients)
        Me.GrbxCliOrgSup.Location = New System.Drawing.Point(3, 143)
        Me.GrbxCliOrgSup.Name = "GrbxCliOrgSup"
        Me.GrbxCliOrgSup.Size = New System.Drawing.Size(240, 35)
        Me.GrbxCliOrgSup.TabIndex = 336
        Me.GrbxCliOrgSup.TabStop = False
        '
        'rBtnSuppliers
        '
        Me.rBtnSuppliers.AutoSize = True
        Me.rBtnSuppliers.ForeColor = System.Drawing.Color.Red
        Me.rBtnSuppliers.Location = New System.Drawing.Point(159, 12)
        Me.rBtnSuppliers.Name = "rBtnSuppliers"
        Me.rBtnSuppliers.Size = New System.Drawing.Size(68, 17)
        Me.rBtnSuppliers.TabIndex = 0
        Me.rBtnSuppliers.Text = "Suppliers"
        Me.rBtnSuppliers.UseVisualStyleBackColor = True
        '
        'rBtnOrganizations
        '
        Me.rBtnOrganizations.AutoSize = True
        Me.rBtnOrganizations.ForeColor = System.Drawing.Color.Blue
        Me.rBtnOrganizations.Location = New System.Drawing.Point(66, 12)
        Me.rBtnOrganizations.Name = "rBtnOrganizations"
        Me.rBtnOrganizations.Size = New System.Drawing.Size(89, 17)
        Me.rBtnOrganizations.TabIndex = 2
        Me.rBtnOrganizations.Text = "Organizations"
        Me.rBtnOrganizations.UseVisualStyleBackColor = True
        '
        'rBtnClients
        '
        Me.rBtnClients.AutoSize = True
        Me.rBtnClients.Checked = True
        Me.rBtnClients.ForeColor = System.Drawing.Color.Blue
        Me.rBtnClients.Location = New System.Drawing.Point(5, 12)
        Me.rBtnClients.Name = "rBtnClients"
        Me.rBtnClients.Size = New System.Drawing.Size(56, 17)
        Me.rBtnClients.TabIndex = 1
        Me.rBtnClients.TabStop = True
        Me.rBtnClients.Text = "Clients"
        Me.rBtnClients.UseVisualStyleBackColor = True
        '
        'txtNo
        '
        Me.txtNo.Location = New System.Drawing.Point(204, 186)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.ReadOnly = True
        Me.txtNo.Size = New System.Drawing.Size(32, 20)
        Me.txtNo.TabIndex = 332
        Me.txtNo.Visible = False
        '
        'btnName
        '
        Me.btnName.Location = New System.Drawing.Point(1, 185)
        Me.btnName.Name = "btnName"
        Me.btnName.Size = New System.Drawing.Size(47, 23)
        Me.btnName.TabIndex = 328
        Me.btnName.Text = "&Name"
        Me.btnName.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Location = New System.Drawing.Point(50, 186)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(194, 20)
        Me.txtName.TabIndex = 331
        '
        'GrbxAllDebitCredit
        '
        Me.GrbxAllDebitCredit.Controls.Add(Me.rBtnDebit)
        Me.GrbxAllDebitCredit.Controls.Add(Me.rBtnCredit)
        Me.GrbxAllDebitCredit.Controls.Add(Me.rBtnAll)
        Me.GrbxAllDebitCredit.Location = New System.Drawing.Point(3, 245)
        Me.GrbxAllDebitCredit.Name = "GrbxAllDebitCredit"
        Me.GrbxAllDebitCredit.Size = New System.Drawing.Size(240, 33)
        Me.GrbxAllDebitCredit.TabIndex = 337
        Me.GrbxAllDebitCredit.TabStop = False
        '
        'rBtnDebit
        '
        Me.rBtnDebit.AutoSize = True
        Me.rBtnDebit.ForeColor = System.Drawing.Color.Blue
        Me.rBtnDebit.Location = New System.Drawing.Point(95, 12)
        Me.rBtnDebit.Name = "rBtnDebit"
        Me.rBtnDebit.Size = New System.Drawing.Size(50, 17)
        Me.rBtnDebit.TabIndex = 2
        Me.rBtnDebit.Text = "Debit"
        Me.rBtnDebit.UseVisualStyleBackColor = True
        '
        'rBtnCredit
        '
        Me.rBtnCredit.AutoSize = True
        Me.rBtnCredit.ForeColor = System.Drawing.Color.Red
        Me.rBtnCredit.Location = New System.Drawing.Point(174, 12)
        Me.rBtnCredit.Name = "rBtnCredit"
        Me.rBtnCredit.Size = New System.Drawing.Size(52, 17)
        Me.rBtnCredit.TabIndex = 0
        Me.rBtnCredit.Text = "Credit"
        Me.rBtnCredit.UseVisualStyleBackColor = True
        '
        'rBtnAll
        '
        Me.rBtnAll.AutoSize = True
        Me.rBtnAll.Checked = True
        Me.rBtnAll.Location = New System.Drawing.Point(14, 12)
        Me.rBtnAll.Name = "rBtnAll"
        Me.rBtnAll.Size = New System.Drawing.Size(36, 17)
        Me.rBtnAll.TabIndex = 1
        Me.rBtnAll.TabStop = True
        Me.rBtnAll.Text = "All"
        Me.rBtnAll.UseVisualStyleBackColor = True
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(3, 497)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(69, 16)
        Me.lblCurrency.TabIndex = 335
        Me.lblCurrency.Text = "Currency:"
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(73, 495)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboCurrency.TabIndex = 334
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(757, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 336
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(-2, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 20)
        Me.Label6.TabIndex = 343
        Me.Label6.Text = "Totals"
        '
        'txtTotCredit
        '
        Me.txtTotCredit.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotCredit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotCredit.ForeColor = System.Drawing.Color.Red
        Me.txtTotCredit.Location = New System.Drawing.Point(314, 34)
        Me.txtTotCredit.Name = "txtTotCredit"
        Me.txtTotCredit.ReadOnly = True
        Me.txtTotCredit.Size = New System.Drawing.Size(135, 19)
        Me.txtTotCredit.TabIndex = 344
        Me.txtTotCredit.TabStop = False
        Me.txtTotCredit.Text = "0"
        '
        'txtTotDebit
        '
        Me.txtTotDebit.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotDebit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotDebit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDebit.ForeColor = System.Drawing.Color.Blue
        Me.txtTotDebit.Location = New System.Drawing.Point(107, 34)
        Me.txtTotDebit.Name = "txtTotDebit"
        Me.txtTotDebit.ReadOnly = True
        Me.txtTotDebit.Size = New System.Drawing.Size(145, 19)
        Me.txtTotDebit.TabIndex = 345
        Me.txtTotDebit.TabStop = False
        Me.txtTotDebit.Text = "0"
        '
        'txtTotBalance
        '
        Me.txtTotBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotBalance.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotBalance.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtTotBalance.Location = New System.Drawing.Point(532, 34)
        Me.txtTotBalance.Name = "txtTotBalance"
        Me.txtTotBalance.ReadOnly = True
        Me.txtTotBalance.Size = New System.Drawing.Size(137, 19)
        Me.txtTotBalance.TabIndex = 346
        Me.txtTotBalance.TabStop = False
        Me.txtTotBalance.Text = "0"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.lblTotRows)
        Me.Panel3.Controls.Add(Me.txtlblBalance)
        Me.Panel3.Controls.Add(Me.txtlblCredit)
        Me.Panel3.Controls.Add(Me.txtlblDebit)
        Me.Panel3.Controls.Add(Me.txtTotDebit)
        Me.Panel3.Controls.Add(Me.txtTotBalance)
        Me.Panel3.Controls.Add(Me.txtTotCredit)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Location = New System.Drawing.Point(1, 566)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(685, 61)
        Me.Panel3.TabIndex = 347
        '
        'lblTotRows
        '
        Me.lblTotRows.AutoSize = True
        Me.lblTotRows.Location = New System.Drawing.Point(3, 4)
        Me.lblTotRows.Name = "lblTotRows"
        Me.lblTotRows.Size = New System.Drawing.Size(86, 13)
        Me.lblTotRows.TabIndex = 350
        Me.lblTotRows.Text = "Total Records: 0"
        '
        'txtlblBalance
        '
        Me.txtlblBalance.BackColor = System.Drawing.SystemColors.Control
        Me.txtlblBalance.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtlblBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlblBalance.ForeColor = System.Drawing.Color.DarkGreen
        Me.txtlblBalance.Location = New System.Drawing.Point(457, 34)
        Me.txtlblBalance.Name = "txtlblBalance"
        Me.txtlblBalance.ReadOnly = True
        Me.txtlblBalance.Size = New System.Drawing.Size(71, 19)
        Me.txtlblBalance.TabIndex = 349
        Me.txtlblBalance.TabStop = False
        Me.txtlblBalance.Text = "Balance:"
        '
        'txtlblCredit
        '
        Me.txtlblCredit.BackColor = System.Drawing.SystemColors.Control
        Me.txtlblCredit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtlblCredit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlblCredit.ForeColor = System.Drawing.Color.Red
        Me.txtlblCredit.Location = New System.Drawing.Point(259, 34)
        Me.txtlblCredit.Name = "txtlblCredit"
        Me.txtlblCredit.ReadOnly = True
        Me.txtlblCredit.Size = New System.Drawing.Size(51, 19)
        Me.txtlblCredit.TabIndex = 348
        Me.txtlblCredit.TabStop = False
        Me.txtlblCredit.Text = "Credit: 0"
        '
        'txtlblDebit
        '
        Me.txtlblDebit.BackColor = System.Drawing.SystemColors.Control
        Me.txtlblDebit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtlblDebit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlblDebit.ForeColor = System.Drawing.Color.Blue
        Me.txtlblDebit.Location = New System.Drawing.Point(56, 34)
        Me.txtlblDebit.Name = "txtlblDebit"
        Me.txtlblDebit.ReadOnly = True
        Me.txtlblDebit.Size = New System.Drawing.Size(50, 19)
        Me.txtlblDebit.TabIndex = 347
        Me.txtlblDebit.TabStop = False
        Me.txtlblDebit.Text = "Debit:"
        '
        'btnExport
        '
        Me.btnExport.BackgroundImage = My.Resources.Resources.View
        Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnExport.Enabled = False
        Me.btnExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(821, 570)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 348
        Me.btnExport.Text = "Export"
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'grdDebtorsCreditors
        '
        Me.grdDebtorsCreditors.AllowUserToAddRows = False
        Me.grdDebtorsCreditors.AllowUserToDeleteRows = False
        Me.grdDebtorsCreditors.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDebtorsCreditors.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdDebtorsCreditors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDebtorsCreditors.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdDebtorsCreditors.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdDebtorsCreditors.Location = New System.Drawing.Point(1, 29)
        Me.grdDebtorsCreditors.MultiSelect = False
        Me.grdDebtorsCreditors.Name = "grdDebtorsCreditors"
        Me.grdDebtorsCreditors.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDebtorsCreditors.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdDebtorsCreditors.RowHeadersVisible = False
        Me.grdDebtorsCreditors.Size = New System.Drawing.Size(685, 535)
        Me.grdDebtorsCreditors.TabIndex = 349
        '
        'Statements
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grdDebtorsCreditors)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Statements"
        Me.GrbxSumDetails.ResumeLayout(False)
        Me.GrbxSumDetails.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.NupDays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrbxDates.ResumeLayout(False)
        Me.GrbxDates.PerformLayout()
        Me.GrbxStatDebCred.ResumeLayout(False)
        Me.GrbxStatDebCred.PerformLayout()
        Me.GrbxCliOrgSup.ResumeLayout(False)
        Me.GrbxCliOrgSup.PerformLayout()
        Me.GrbxAllDebitCredit.ResumeLayout(False)
        Me.GrbxAllDebitCredit.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.grdDebtorsCreditors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

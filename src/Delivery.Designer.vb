Partial Class Delivery
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.txtNo = New System.Windows.Forms.TextBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.ckVat = New System.Windows.Forms.CheckBox
        Me.grpPrices = New System.Windows.Forms.GroupBox
        Me.rbtn50000 = New System.Windows.Forms.RadioButton
        Me.rbtn45000 = New System.Windows.Forms.RadioButton
        Me.rbtn40000 = New System.Windows.Forms.RadioButton
        Me.rbtn35000 = New System.Windows.Forms.RadioButton
        Me.rbtn30000 = New System.Windows.Forms.RadioButton
        Me.rbtn25000 = New System.Windows.Forms.RadioButton
        Me.rbtn20000 = New System.Windows.Forms.RadioButton
        Me.rbtn15000 = New System.Windows.Forms.RadioButton
        Me.rbtn10000 = New System.Windows.Forms.RadioButton
        Me.rbtn5000 = New System.Windows.Forms.RadioButton
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.cboEmp2 = New System.Windows.Forms.ComboBox
        Me.cboEmp1 = New System.Windows.Forms.ComboBox
        Me.txtTime2 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEmail2 = New System.Windows.Forms.TextBox
        Me.txtPhone22 = New System.Windows.Forms.TextBox
        Me.txtPhone23 = New System.Windows.Forms.TextBox
        Me.txtDate2 = New System.Windows.Forms.DateTimePicker
        Me.txtPhone21 = New System.Windows.Forms.TextBox
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtTime1 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtEmail1 = New System.Windows.Forms.TextBox
        Me.txtClientName2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnRecipient = New System.Windows.Forms.Button
        Me.txtPhone12 = New System.Windows.Forms.TextBox
        Me.txtClientNo2 = New System.Windows.Forms.TextBox
        Me.txtPhone13 = New System.Windows.Forms.TextBox
        Me.txtDate1 = New System.Windows.Forms.DateTimePicker
        Me.btnSender = New System.Windows.Forms.Button
        Me.txtPhone11 = New System.Windows.Forms.TextBox
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.txtClientName1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtClientNo1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblAddress = New System.Windows.Forms.Label
        Me.lblPhone = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtRemarks = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtTTC = New System.Windows.Forms.TextBox
        Me.grBxPaidType = New System.Windows.Forms.GroupBox
        Me.rbtnCredit = New System.Windows.Forms.RadioButton
        Me.rbtnCash = New System.Windows.Forms.RadioButton
        Me.grBxType = New System.Windows.Forms.GroupBox
        Me.rbtnEnvelope = New System.Windows.Forms.RadioButton
        Me.rbtnCheque = New System.Windows.Forms.RadioButton
        Me.rbtnValue = New System.Windows.Forms.RadioButton
        Me.grBxPaidBy = New System.Windows.Forms.GroupBox
        Me.rbtnRecipient = New System.Windows.Forms.RadioButton
        Me.rbtnSender = New System.Windows.Forms.RadioButton
        Me.txtVat = New System.Windows.Forms.TextBox
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.btnViewList = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cboEmp = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtDate = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtReference = New System.Windows.Forms.TextBox
        Me.lblReference = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblSlash = New System.Windows.Forms.Label
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.btnBarcode = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnRemarks = New System.Windows.Forms.Button
        Me.Panel3.SuspendLayout()
        Me.grpPrices.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grBxPaidType.SuspendLayout()
        Me.grBxType.SuspendLayout()
        Me.grBxPaidBy.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNo
        '
        Me.txtNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNo.Location = New System.Drawing.Point(354, 2)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.ReadOnly = True
        Me.txtNo.Size = New System.Drawing.Size(86, 22)
        Me.txtNo.TabIndex = 133
        Me.txtNo.TabStop = False
        Me.txtNo.Text = "0"
        Me.txtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(651, 39)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(42, 16)
        Me.lblTotal.TabIndex = 173
        Me.lblTotal.Text = "Price:"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.ckVat)
        Me.Panel3.Controls.Add(Me.grpPrices)
        Me.Panel3.Controls.Add(Me.txtRate)
        Me.Panel3.Controls.Add(Me.lblRate)
        Me.Panel3.Controls.Add(Me.cboEmp2)
        Me.Panel3.Controls.Add(Me.cboEmp1)
        Me.Panel3.Controls.Add(Me.txtTime2)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.txtEmail2)
        Me.Panel3.Controls.Add(Me.txtPhone22)
        Me.Panel3.Controls.Add(Me.txtPhone23)
        Me.Panel3.Controls.Add(Me.txtDate2)
        Me.Panel3.Controls.Add(Me.txtPhone21)
        Me.Panel3.Controls.Add(Me.txtAddress2)
        Me.Panel3.Controls.Add(Me.txtTime1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.txtEmail1)
        Me.Panel3.Controls.Add(Me.txtClientName2)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.btnRecipient)
        Me.Panel3.Controls.Add(Me.txtPhone12)
        Me.Panel3.Controls.Add(Me.txtClientNo2)
        Me.Panel3.Controls.Add(Me.txtPhone13)
        Me.Panel3.Controls.Add(Me.txtDate1)
        Me.Panel3.Controls.Add(Me.btnSender)
        Me.Panel3.Controls.Add(Me.txtPhone11)
        Me.Panel3.Controls.Add(Me.txtAddress1)
        Me.Panel3.Controls.Add(Me.txtClientName1)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtClientNo1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.lblDate)
        Me.Panel3.Controls.Add(Me.lblAddress)
        Me.Panel3.Controls.Add(Me.lblPhone)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(1, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(789, 298)
        Me.Panel3.TabIndex = 464
        '
        'ckVat
        '
        Me.ckVat.AutoSize = True
        Me.ckVat.Location = New System.Drawing.Point(728, 17)
        Me.ckVat.Name = "ckVat"
        Me.ckVat.Size = New System.Drawing.Size(47, 17)
        Me.ckVat.TabIndex = 10
        Me.ckVat.Text = "VAT"
        Me.ckVat.UseVisualStyleBackColor = True
        Me.ckVat.Visible = False
        '
        'grpPrices
        '
        Me.grpPrices.Controls.Add(Me.rbtn50000)
        Me.grpPrices.Controls.Add(Me.rbtn45000)
        Me.grpPrices.Controls.Add(Me.rbtn40000)
        Me.grpPrices.Controls.Add(Me.rbtn35000)
        Me.grpPrices.Controls.Add(Me.rbtn30000)
        Me.grpPrices.Controls.Add(Me.rbtn25000)
        Me.grpPrices.Controls.Add(Me.rbtn20000)
        Me.grpPrices.Controls.Add(Me.rbtn15000)
        Me.grpPrices.Controls.Add(Me.rbtn10000)
        Me.grpPrices.Controls.Add(Me.rbtn5000)
        Me.grpPrices.Location = New System.Drawing.Point(665, 32)
        Me.grpPrices.Name = "grpPrices"
        Me.grpPrices.Size = New System.Drawing.Size(113, 258)
        Me.grpPrices.TabIndex = 496
        Me.grpPrices.TabStop = False
        Me.grpPrices.Text = "Prices"
        Me.grpPrices.Visible = False
        '
        'rbtn50000
        '
        Me.rbtn50000.AutoSize = True
        Me.rbtn50000.Location = New System.Drawing.Point(15, 231)
        Me.rbtn50000.Name = "rbtn50000"
        Me.rbtn50000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn50000.TabIndex = 9
        Me.rbtn50000.Tag = "50000"
        Me.rbtn50000.Text = "50,000 L.L."
        Me.rbtn50000.UseVisualStyleBackColor = True
        '
        'rbtn45000
        '
        Me.rbtn45000.AutoSize = True
        Me.rbtn45000.Location = New System.Drawing.Point(15, 208)
        Me.rbtn45000.Name = "rbtn45000"
        Me.rbtn45000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn45000.TabIndex = 8
        Me.rbtn45000.Tag = "45000"
        Me.rbtn45000.Text = "45,000 L.L."
        Me.rbtn45000.UseVisualStyleBackColor = True
        '
        'rbtn40000
        '
        Me.rbtn40000.AutoSize = True
        Me.rbtn40000.Location = New System.Drawing.Point(15, 185)
        Me.rbtn40000.Name = "rbtn40000"
        Me.rbtn40000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn40000.TabIndex = 7
        Me.rbtn40000.Tag = "40000"
        Me.rbtn40000.Text = "40,000 L.L."
        Me.rbtn40000.UseVisualStyleBackColor = True
        '
        'rbtn35000
        '
        Me.rbtn35000.AutoSize = True
        Me.rbtn35000.Location = New System.Drawing.Point(15, 162)
        Me.rbtn35000.Name = "rbtn35000"
        Me.rbtn35000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn35000.TabIndex = 6
        Me.rbtn35000.Tag = "35000"
        Me.rbtn35000.Text = "35,000 L.L."
        Me.rbtn35000.UseVisualStyleBackColor = True
        '
        'rbtn30000
        '
        Me.rbtn30000.AutoSize = True
        Me.rbtn30000.Location = New System.Drawing.Point(15, 137)
        Me.rbtn30000.Name = "rbtn30000"
        Me.rbtn30000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn30000.TabIndex = 5
        Me.rbtn30000.Tag = "30000"
        Me.rbtn30000.Text = "30,000 L.L."
        Me.rbtn30000.UseVisualStyleBackColor = True
        '
        'rbtn25000
        '
        Me.rbtn25000.AutoSize = True
        Me.rbtn25000.Location = New System.Drawing.Point(15, 114)
        Me.rbtn25000.Name = "rbtn25000"
        Me.rbtn25000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn25000.TabIndex = 4
        Me.rbtn25000.Tag = "25000"
        Me.rbtn25000.Text = "25,000 L.L."
        Me.rbtn25000.UseVisualStyleBackColor = True
        '
        'rbtn20000
        '
        Me.rbtn20000.AutoSize = True
        Me.rbtn20000.Location = New System.Drawing.Point(15, 91)
        Me.rbtn20000.Name = "rbtn20000"
        Me.rbtn20000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn20000.TabIndex = 3
        Me.rbtn20000.Tag = "20000"
        Me.rbtn20000.Text = "20,000 L.L."
        Me.rbtn20000.UseVisualStyleBackColor = True
        '
        'rbtn15000
        '
        Me.rbtn15000.AutoSize = True
        Me.rbtn15000.Location = New System.Drawing.Point(15, 68)
        Me.rbtn15000.Name = "rbtn15000"
        Me.rbtn15000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn15000.TabIndex = 2
        Me.rbtn15000.Tag = "15000"
        Me.rbtn15000.Text = "15,000 L.L."
        Me.rbtn15000.UseVisualStyleBackColor = True
        '
        'rbtn10000
        '
        Me.rbtn10000.AutoSize = True
        Me.rbtn10000.Location = New System.Drawing.Point(15, 45)
        Me.rbtn10000.Name = "rbtn10000"
        Me.rbtn10000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn10000.TabIndex = 1
        Me.rbtn10000.Tag = "10000"
        Me.rbtn10000.Text = "10,000 L.L."
        Me.rbtn10000.UseVisualStyleBackColor = True
        '
        'rbtn5000
        '
        Me.rbtn5000.AutoSize = True
        Me.rbtn5000.Checked = True
        Me.rbtn5000.Location = New System.Drawing.Point(15, 22)
        Me.rbtn5000.Name = "rbtn5000"
        Me.rbtn5000.Size = New System.Drawing.Size(79, 17)
        Me.rbtn5000.TabIndex = 0
        Me.rbtn5000.TabStop = True
        Me.rbtn5000.Tag = "7000"
        Me.rbtn5000.Text = "  7,000 L.L."
        Me.rbtn5000.UseVisualStyleBackColor = True
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(713, 275)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(66, 15)
        Me.txtRate.TabIndex = 467
        Me.txtRate.Text = "1.00"
        Me.txtRate.Visible = False
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(673, 275)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(39, 16)
        Me.lblRate.TabIndex = 468
        Me.lblRate.Text = "Rate:"
        Me.lblRate.Visible = False
        '
        'cboEmp2
        '
        Me.cboEmp2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmp2.Enabled = False
        Me.cboEmp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboEmp2.FormattingEnabled = True
        Me.cboEmp2.Location = New System.Drawing.Point(491, 271)
        Me.cboEmp2.Name = "cboEmp2"
        Me.cboEmp2.Size = New System.Drawing.Size(160, 21)
        Me.cboEmp2.TabIndex = 488
        '
        'cboEmp1
        '
        Me.cboEmp1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmp1.Enabled = False
        Me.cboEmp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboEmp1.FormattingEnabled = True
        Me.cboEmp1.Location = New System.Drawing.Point(481, 112)
        Me.cboEmp1.Name = "cboEmp1"
        Me.cboEmp1.Size = New System.Drawing.Size(170, 21)
        Me.cboEmp1.TabIndex = 487
        '
        'txtTime2
        '
        Me.txtTime2.CustomFormat = "hh:mm tt"
        Me.txtTime2.Enabled = False
        Me.txtTime2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtTime2.Location = New System.Drawing.Point(329, 270)
        Me.txtTime2.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtTime2.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtTime2.Name = "txtTime2"
        Me.txtTime2.ShowUpDown = True
        Me.txtTime2.Size = New System.Drawing.Size(82, 20)
        Me.txtTime2.TabIndex = 485
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(290, 271)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 486
        Me.Label2.Text = "Time:"
        '
        'txtEmail2
        '
        Me.txtEmail2.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail2.Location = New System.Drawing.Point(491, 245)
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.ReadOnly = True
        Me.txtEmail2.Size = New System.Drawing.Size(160, 20)
        Me.txtEmail2.TabIndex = 483
        '
        'txtPhone22
        '
        Me.txtPhone22.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone22.Location = New System.Drawing.Point(240, 244)
        Me.txtPhone22.Name = "txtPhone22"
        Me.txtPhone22.ReadOnly = True
        Me.txtPhone22.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone22.TabIndex = 481
        Me.txtPhone22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPhone23
        '
        Me.txtPhone23.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone23.Location = New System.Drawing.Point(329, 244)
        Me.txtPhone23.Name = "txtPhone23"
        Me.txtPhone23.ReadOnly = True
        Me.txtPhone23.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone23.TabIndex = 480
        Me.txtPhone23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate2
        '
        Me.txtDate2.CustomFormat = "dd/MM/yyyy"
        Me.txtDate2.Enabled = False
        Me.txtDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate2.Location = New System.Drawing.Point(151, 270)
        Me.txtDate2.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtDate2.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.Size = New System.Drawing.Size(97, 20)
        Me.txtDate2.TabIndex = 475
        '
        'txtPhone21
        '
        Me.txtPhone21.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone21.Location = New System.Drawing.Point(151, 244)
        Me.txtPhone21.Name = "txtPhone21"
        Me.txtPhone21.ReadOnly = True
        Me.txtPhone21.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone21.TabIndex = 479
        Me.txtPhone21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAddress2
        '
        Me.txtAddress2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress2.Location = New System.Drawing.Point(151, 188)
        Me.txtAddress2.Multiline = True
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.ReadOnly = True
        Me.txtAddress2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress2.Size = New System.Drawing.Size(500, 50)
        Me.txtAddress2.TabIndex = 477
        '
        'txtTime1
        '
        Me.txtTime1.CustomFormat = "hh:mm tt"
        Me.txtTime1.Enabled = False
        Me.txtTime1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtTime1.Location = New System.Drawing.Point(329, 112)
        Me.txtTime1.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtTime1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtTime1.Name = "txtTime1"
        Me.txtTime1.ShowUpDown = True
        Me.txtTime1.Size = New System.Drawing.Size(83, 20)
        Me.txtTime1.TabIndex = 473
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(290, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 474
        Me.Label1.Text = "Time:"
        '
        'txtEmail1
        '
        Me.txtEmail1.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail1.Location = New System.Drawing.Point(481, 86)
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.ReadOnly = True
        Me.txtEmail1.Size = New System.Drawing.Size(170, 20)
        Me.txtEmail1.TabIndex = 471
        '
        'txtClientName2
        '
        Me.txtClientName2.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientName2.Location = New System.Drawing.Point(151, 164)
        Me.txtClientName2.Name = "txtClientName2"
        Me.txtClientName2.ReadOnly = True
        Me.txtClientName2.Size = New System.Drawing.Size(500, 20)
        Me.txtClientName2.TabIndex = 147
        Me.txtClientName2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(435, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 16)
        Me.Label3.TabIndex = 472
        Me.Label3.Text = "E-mail:"
        '
        'btnRecipient
        '
        Me.btnRecipient.Enabled = False
        Me.btnRecipient.ForeColor = System.Drawing.Color.Red
        Me.btnRecipient.Location = New System.Drawing.Point(81, 163)
        Me.btnRecipient.Name = "btnRecipient"
        Me.btnRecipient.Size = New System.Drawing.Size(67, 23)
        Me.btnRecipient.TabIndex = 146
        Me.btnRecipient.Text = "Recipient"
        Me.btnRecipient.UseVisualStyleBackColor = True
        '
        'txtPhone12
        '
        Me.txtPhone12.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone12.Location = New System.Drawing.Point(240, 85)
        Me.txtPhone12.Name = "txtPhone12"
        Me.txtPhone12.ReadOnly = True
        Me.txtPhone12.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone12.TabIndex = 469
        Me.txtPhone12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtClientNo2
        '
        Me.txtClientNo2.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientNo2.Enabled = False
        Me.txtClientNo2.Location = New System.Drawing.Point(591, 164)
        Me.txtClientNo2.Name = "txtClientNo2"
        Me.txtClientNo2.ReadOnly = True
        Me.txtClientNo2.Size = New System.Drawing.Size(58, 20)
        Me.txtClientNo2.TabIndex = 148
        Me.txtClientNo2.TabStop = False
        '
        'txtPhone13
        '
        Me.txtPhone13.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone13.Location = New System.Drawing.Point(329, 85)
        Me.txtPhone13.Name = "txtPhone13"
        Me.txtPhone13.ReadOnly = True
        Me.txtPhone13.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone13.TabIndex = 468
        Me.txtPhone13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate1
        '
        Me.txtDate1.CustomFormat = "dd/MM/yyyy"
        Me.txtDate1.Enabled = False
        Me.txtDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate1.Location = New System.Drawing.Point(151, 111)
        Me.txtDate1.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtDate1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.Size = New System.Drawing.Size(97, 20)
        Me.txtDate1.TabIndex = 5
        '
        'btnSender
        '
        Me.btnSender.Enabled = False
        Me.btnSender.ForeColor = System.Drawing.Color.Blue
        Me.btnSender.Location = New System.Drawing.Point(81, 4)
        Me.btnSender.Name = "btnSender"
        Me.btnSender.Size = New System.Drawing.Size(67, 23)
        Me.btnSender.TabIndex = 143
        Me.btnSender.Text = "Sender"
        Me.btnSender.UseVisualStyleBackColor = True
        '
        'txtPhone11
        '
        Me.txtPhone11.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone11.Location = New System.Drawing.Point(151, 85)
        Me.txtPhone11.Name = "txtPhone11"
        Me.txtPhone11.ReadOnly = True
        Me.txtPhone11.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone11.TabIndex = 467
        Me.txtPhone11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAddress1
        '
        Me.txtAddress1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress1.Location = New System.Drawing.Point(151, 29)
        Me.txtAddress1.Multiline = True
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.ReadOnly = True
        Me.txtAddress1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress1.Size = New System.Drawing.Size(500, 50)
        Me.txtAddress1.TabIndex = 465
        '
        'txtClientName1
        '
        Me.txtClientName1.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientName1.Location = New System.Drawing.Point(151, 5)
        Me.txtClientName1.Name = "txtClientName1"
        Me.txtClientName1.ReadOnly = True
        Me.txtClientName1.Size = New System.Drawing.Size(500, 20)
        Me.txtClientName1.TabIndex = 144
        Me.txtClientName1.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(414, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 16)
        Me.Label9.TabIndex = 490
        Me.Label9.Text = "Employee:"
        '
        'txtClientNo1
        '
        Me.txtClientNo1.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientNo1.Enabled = False
        Me.txtClientNo1.Location = New System.Drawing.Point(591, 5)
        Me.txtClientNo1.Name = "txtClientNo1"
        Me.txtClientNo1.ReadOnly = True
        Me.txtClientNo1.Size = New System.Drawing.Size(58, 20)
        Me.txtClientNo1.TabIndex = 145
        Me.txtClientNo1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(114, 271)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 476
        Me.Label5.Text = "Date:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(93, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 16)
        Me.Label6.TabIndex = 478
        Me.Label6.Text = "Address:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(104, 246)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 16)
        Me.Label7.TabIndex = 482
        Me.Label7.Text = "Phone:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(114, 112)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(39, 16)
        Me.lblDate.TabIndex = 104
        Me.lblDate.Text = "Date:"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(93, 31)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(60, 16)
        Me.lblAddress.TabIndex = 466
        Me.lblAddress.Text = "Address:"
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.Location = New System.Drawing.Point(104, 87)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(49, 16)
        Me.lblPhone.TabIndex = 470
        Me.lblPhone.Text = "Phone:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(423, 274)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 16)
        Me.Label8.TabIndex = 489
        Me.Label8.Text = "Employee:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(444, 246)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 16)
        Me.Label4.TabIndex = 484
        Me.Label4.Text = "E-mail:"
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(3, 490)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 452
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(66, 490)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 453
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(129, 490)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 454
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(732, 490)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 460
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtRemarks)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txtTTC)
        Me.Panel1.Controls.Add(Me.grBxPaidType)
        Me.Panel1.Controls.Add(Me.grBxType)
        Me.Panel1.Controls.Add(Me.grBxPaidBy)
        Me.Panel1.Controls.Add(Me.txtVat)
        Me.Panel1.Controls.Add(Me.cboCurrency)
        Me.Panel1.Controls.Add(Me.txtPrice)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lblTotal)
        Me.Panel1.Location = New System.Drawing.Point(1, 364)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(789, 121)
        Me.Panel1.TabIndex = 462
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(657, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(36, 16)
        Me.Label15.TabIndex = 493
        Me.Label15.Text = "Curr:"
        Me.Label15.Visible = False
        '
        'txtRemarks
        '
        Me.txtRemarks.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemarks.Location = New System.Drawing.Point(64, 51)
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ReadOnly = True
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Size = New System.Drawing.Size(560, 58)
        Me.txtRemarks.TabIndex = 491
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(9, 51)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 16)
        Me.Label14.TabIndex = 492
        Me.Label14.Text = "Remark:"
        '
        'txtTTC
        '
        Me.txtTTC.BackColor = System.Drawing.SystemColors.Window
        Me.txtTTC.Location = New System.Drawing.Point(694, 89)
        Me.txtTTC.Name = "txtTTC"
        Me.txtTTC.ReadOnly = True
        Me.txtTTC.Size = New System.Drawing.Size(85, 20)
        Me.txtTTC.TabIndex = 184
        Me.txtTTC.Text = "0.00"
        Me.txtTTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTTC.Visible = False
        '
        'grBxPaidType
        '
        Me.grBxPaidType.Controls.Add(Me.rbtnCredit)
        Me.grBxPaidType.Controls.Add(Me.rbtnCash)
        Me.grBxPaidType.Enabled = False
        Me.grBxPaidType.Location = New System.Drawing.Point(483, 5)
        Me.grBxPaidType.Name = "grBxPaidType"
        Me.grBxPaidType.Size = New System.Drawing.Size(141, 39)
        Me.grBxPaidType.TabIndex = 182
        Me.grBxPaidType.TabStop = False
        Me.grBxPaidType.Text = "Paid Type"
        Me.grBxPaidType.Visible = False
        '
        'rbtnCredit
        '
        Me.rbtnCredit.AutoSize = True
        Me.rbtnCredit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtnCredit.Location = New System.Drawing.Point(85, 15)
        Me.rbtnCredit.Name = "rbtnCredit"
        Me.rbtnCredit.Size = New System.Drawing.Size(52, 17)
        Me.rbtnCredit.TabIndex = 1
        Me.rbtnCredit.Text = "Credit"
        Me.rbtnCredit.UseVisualStyleBackColor = True
        '
        'rbtnCash
        '
        Me.rbtnCash.AutoSize = True
        Me.rbtnCash.Checked = True
        Me.rbtnCash.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtnCash.Location = New System.Drawing.Point(18, 15)
        Me.rbtnCash.Name = "rbtnCash"
        Me.rbtnCash.Size = New System.Drawing.Size(49, 17)
        Me.rbtnCash.TabIndex = 0
        Me.rbtnCash.TabStop = True
        Me.rbtnCash.Text = "Cash"
        Me.rbtnCash.UseVisualStyleBackColor = True
        '
        'grBxType
        '
        Me.grBxType.Controls.Add(Me.rbtnEnvelope)
        Me.grBxType.Controls.Add(Me.rbtnCheque)
        Me.grBxType.Controls.Add(Me.rbtnValue)
        Me.grBxType.Enabled = False
        Me.grBxType.Location = New System.Drawing.Point(3, 4)
        Me.grBxType.Name = "grBxType"
        Me.grBxType.Size = New System.Drawing.Size(243, 39)
        Me.grBxType.TabIndex = 182
        Me.grBxType.TabStop = False
        Me.grBxType.Text = "Type"
        '
        'rbtnEnvelope
        '
        Me.rbtnEnvelope.AutoSize = True
        Me.rbtnEnvelope.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnEnvelope.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtnEnvelope.Location = New System.Drawing.Point(159, 15)
        Me.rbtnEnvelope.Name = "rbtnEnvelope"
        Me.rbtnEnvelope.Size = New System.Drawing.Size(78, 17)
        Me.rbtnEnvelope.TabIndex = 2
        Me.rbtnEnvelope.Text = "Envelope"
        Me.rbtnEnvelope.UseVisualStyleBackColor = True
        '
        'rbtnCheque
        '
        Me.rbtnCheque.AutoSize = True
        Me.rbtnCheque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnCheque.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtnCheque.Location = New System.Drawing.Point(81, 15)
        Me.rbtnCheque.Name = "rbtnCheque"
        Me.rbtnCheque.Size = New System.Drawing.Size(68, 17)
        Me.rbtnCheque.TabIndex = 1
        Me.rbtnCheque.Text = "Cheque"
        Me.rbtnCheque.UseVisualStyleBackColor = True
        '
        'rbtnValue
        '
        Me.rbtnValue.AutoSize = True
        Me.rbtnValue.Checked = True
        Me.rbtnValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.rbtnValue.Location = New System.Drawing.Point(10, 15)
        Me.rbtnValue.Name = "rbtnValue"
        Me.rbtnValue.Size = New System.Drawing.Size(57, 17)
        Me.rbtnValue.TabIndex = 0
        Me.rbtnValue.TabStop = True
        Me.rbtnValue.Text = "Value"
        Me.rbtnValue.UseVisualStyleBackColor = True
        '
        'grBxPaidBy
        '
        Me.grBxPaidBy.Controls.Add(Me.rbtnRecipient)
        Me.grBxPaidBy.Controls.Add(Me.rbtnSender)
        Me.grBxPaidBy.Enabled = False
        Me.grBxPaidBy.Location = New System.Drawing.Point(272, 4)
        Me.grBxPaidBy.Name = "grBxPaidBy"
        Me.grBxPaidBy.Size = New System.Drawing.Size(188, 39)
        Me.grBxPaidBy.TabIndex = 181
        Me.grBxPaidBy.TabStop = False
        Me.grBxPaidBy.Text = "Paid by"
        '
        'rbtnRecipient
        '
        Me.rbtnRecipient.AutoSize = True
        Me.rbtnRecipient.ForeColor = System.Drawing.Color.Red
        Me.rbtnRecipient.Location = New System.Drawing.Point(108, 15)
        Me.rbtnRecipient.Name = "rbtnRecipient"
        Me.rbtnRecipient.Size = New System.Drawing.Size(70, 17)
        Me.rbtnRecipient.TabIndex = 1
        Me.rbtnRecipient.Text = "Recipient"
        Me.rbtnRecipient.UseVisualStyleBackColor = True
        '
        'rbtnSender
        '
        Me.rbtnSender.AutoSize = True
        Me.rbtnSender.Checked = True
        Me.rbtnSender.ForeColor = System.Drawing.Color.Blue
        Me.rbtnSender.Location = New System.Drawing.Point(17, 15)
        Me.rbtnSender.Name = "rbtnSender"
        Me.rbtnSender.Size = New System.Drawing.Size(59, 17)
        Me.rbtnSender.TabIndex = 0
        Me.rbtnSender.TabStop = True
        Me.rbtnSender.Text = "Sender"
        Me.rbtnSender.UseVisualStyleBackColor = True
        '
        'txtVat
        '
        Me.txtVat.BackColor = System.Drawing.SystemColors.Window
        Me.txtVat.Location = New System.Drawing.Point(694, 63)
        Me.txtVat.Name = "txtVat"
        Me.txtVat.ReadOnly = True
        Me.txtVat.Size = New System.Drawing.Size(85, 20)
        Me.txtVat.TabIndex = 180
        Me.txtVat.Text = "0.00"
        Me.txtVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVat.Visible = False
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(694, 11)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboCurrency.TabIndex = 6
        Me.cboCurrency.Visible = False
        '
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrice.Location = New System.Drawing.Point(694, 37)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.ReadOnly = True
        Me.txtPrice.Size = New System.Drawing.Size(85, 20)
        Me.txtPrice.TabIndex = 178
        Me.txtPrice.Text = "0.00"
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(658, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 16)
        Me.Label13.TabIndex = 183
        Me.Label13.Text = "TTC:"
        Me.Label13.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(659, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 16)
        Me.Label10.TabIndex = 179
        Me.Label10.Text = "VAT:"
        Me.Label10.Visible = False
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(437, 519)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 461
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(571, 507)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 459
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(525, 507)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 458
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(391, 507)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 457
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(345, 507)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 456
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnViewList
        '
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(192, 490)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 455
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.cboEmp)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtDate)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txtReference)
        Me.Panel2.Controls.Add(Me.lblReference)
        Me.Panel2.Controls.Add(Me.txtNo)
        Me.Panel2.Controls.Add(Me.lblTitle)
        Me.Panel2.Controls.Add(Me.lblSlash)
        Me.Panel2.Controls.Add(Me.txtYear)
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(789, 59)
        Me.Panel2.TabIndex = 463
        '
        'cboEmp
        '
        Me.cboEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmp.Enabled = False
        Me.cboEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboEmp.FormattingEnabled = True
        Me.cboEmp.Location = New System.Drawing.Point(341, 33)
        Me.cboEmp.Name = "cboEmp"
        Me.cboEmp.Size = New System.Drawing.Size(170, 21)
        Me.cboEmp.TabIndex = 493
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(274, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 16)
        Me.Label12.TabIndex = 494
        Me.Label12.Text = "Employee:"
        '
        'txtDate
        '
        Me.txtDate.CustomFormat = "dd/MM/yyyy"
        Me.txtDate.Enabled = False
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Location = New System.Drawing.Point(683, 34)
        Me.txtDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(97, 20)
        Me.txtDate.TabIndex = 491
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(646, 36)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 16)
        Me.Label11.TabIndex = 492
        Me.Label11.Text = "Date:"
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.SystemColors.Window
        Me.txtReference.Location = New System.Drawing.Point(77, 35)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(100, 20)
        Me.txtReference.TabIndex = 491
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReference.Location = New System.Drawing.Point(9, 37)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(70, 16)
        Me.lblReference.TabIndex = 492
        Me.lblReference.Text = "Reference:"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(271, 1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(86, 22)
        Me.lblTitle.TabIndex = 131
        Me.lblTitle.Text = "Delivery"
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(440, 2)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 22)
        Me.lblSlash.TabIndex = 195
        Me.lblSlash.Text = "/"
        '
        'txtYear
        '
        Me.txtYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtYear.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtYear.Location = New System.Drawing.Point(459, 2)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.ReadOnly = True
        Me.txtYear.Size = New System.Drawing.Size(55, 22)
        Me.txtYear.TabIndex = 194
        Me.txtYear.TabStop = False
        Me.txtYear.Text = "2000"
        '
        'btnBarcode
        '
        Me.btnBarcode.Image = My.Resources.Resources.PRINTBC
        Me.btnBarcode.Location = New System.Drawing.Point(318, 490)
        Me.btnBarcode.Name = "btnBarcode"
        Me.btnBarcode.Size = New System.Drawing.Size(57, 57)
        Me.btnBarcode.TabIndex = 466
        Me.btnBarcode.Text = "&Barcode"
        Me.btnBarcode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBarcode.UseVisualStyleBackColor = True
        Me.btnBarcode.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(255, 490)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 465
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(634, 524)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 467
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'Delivery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 548)
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnBarcode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Delivery"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delivery"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.grpPrices.ResumeLayout(False)
        Me.grpPrices.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grBxPaidType.ResumeLayout(False)
        Me.grBxPaidType.PerformLayout()
        Me.grBxType.ResumeLayout(False)
        Me.grBxType.PerformLayout()
        Me.grBxPaidBy.ResumeLayout(False)
        Me.grBxPaidBy.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

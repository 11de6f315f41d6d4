Partial Public Class Payments
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.grdPayment = New System.Windows.Forms.DataGridView
        Me.txtTotalRest = New System.Windows.Forms.TextBox
        Me.lblPaidAvgLL = New System.Windows.Forms.Label
        Me.lblRestLL = New System.Windows.Forms.Label
        Me.lblTotalRest = New System.Windows.Forms.Label
        Me.txtPaidAvg = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtPayDate = New System.Windows.Forms.DateTimePicker
        Me.lblPaidAvg = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.txtVat = New System.Windows.Forms.TextBox
        Me.cboVatCurr = New System.Windows.Forms.ComboBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblLL1 = New System.Windows.Forms.Label
        Me.lblVat = New System.Windows.Forms.Label
        Me.lblUnpaidInvoices = New System.Windows.Forms.Label
        Me.btnUnpaidINV = New System.Windows.Forms.Button
        Me.lblPaidInvoices = New System.Windows.Forms.Label
        Me.btnPaidAll = New System.Windows.Forms.Button
        Me.grdDetailsUnpaid = New System.Windows.Forms.DataGridView
        Me.btnPaidNothing = New System.Windows.Forms.Button
        Me.grdDate = New System.Windows.Forms.DataGridView
        Me.txtCompName = New System.Windows.Forms.TextBox
        Me.txtPayNo = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.PanelPay = New System.Windows.Forms.Panel
        Me.btnUnpaid = New System.Windows.Forms.Button
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.txtAmountRate = New System.Windows.Forms.TextBox
        Me.lblRate2 = New System.Windows.Forms.Label
        Me.btndiscount = New System.Windows.Forms.Button
        Me.btnCash = New System.Windows.Forms.Button
        Me.cboAmountCurr = New System.Windows.Forms.ComboBox
        Me.btnAccnt = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnCheck = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboPayCurrency = New System.Windows.Forms.ComboBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.btnPayTo = New System.Windows.Forms.Button
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.lblSlash = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.txtReference = New System.Windows.Forms.TextBox
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblRate = New System.Windows.Forms.Label
        Me.txtCompNo = New System.Windows.Forms.TextBox
        Me.btnViewList = New System.Windows.Forms.Button
        Me.txtPayYear = New System.Windows.Forms.TextBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.lblEmpName = New System.Windows.Forms.Label
        Me.grBxDownPayment = New System.Windows.Forms.GroupBox
        Me.rBtnDowPayment = New System.Windows.Forms.RadioButton
        Me.rBtnInvoices = New System.Windows.Forms.RadioButton
        Me.btnRenumbering = New System.Windows.Forms.Button
        Me.txtPayNote = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.grdDetailsPaid = New System.Windows.Forms.DataGridView
        Me.GrBoxUnpaidInv = New System.Windows.Forms.GroupBox
        Me.rBtnOnlyUnpaid = New System.Windows.Forms.RadioButton
        Me.rBtnAllInv = New System.Windows.Forms.RadioButton
        Me.nupPayPercent = New System.Windows.Forms.NumericUpDown
        Me.lblPercent = New System.Windows.Forms.Label
        Me.btnRemarks = New System.Windows.Forms.Button
        Me.Panel5.SuspendLayout()
        CType(Me.grdPayment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.grdDetailsUnpaid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelPay.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.grBxDownPayment.SuspendLayout()
        CType(Me.grdDetailsPaid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrBoxUnpaidInv.SuspendLayout()
        CType(Me.nupPayPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.grdPayment)
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(278, 133)
        Me.Panel5.TabIndex = 396
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(82, -3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 17)
        Me.Label8.TabIndex = 373
        Me.Label8.Text = "Payment Details"
        '
        'grdPayment
        '
        Me.grdPayment.AllowUserToAddRows = False
        Me.grdPayment.AllowUserToResizeRows = False
        Me.grdPayment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPayment.ColumnHeadersVisible = False
        Me.grdPayment.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdPayment.Location = New System.Drawing.Point(1, 15)
        Me.grdPayment.MultiSelect = False
        Me.grdPayment.Name = "grdPayment"
        Me.grdPayment.RowHeadersVisible = False
        Me.grdPayment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdPayment.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPayment.Size = New System.Drawing.Size(271, 114)
        Me.grdPayment.TabIndex = 372
        '
        'txtTotalRest
        '
        Me.txtTotalRest.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalRest.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalRest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalRest.ForeColor = System.Drawing.Color.Red
        Me.txtTotalRest.Location = New System.Drawing.Point(491, 8)
        Me.txtTotalRest.Name = "txtTotalRest"
        Me.txtTotalRest.ReadOnly = True
        Me.txtTotalRest.Size = New System.Drawing.Size(125, 15)
        Me.txtTotalRest.TabIndex = 279
        Me.txtTotalRest.TabStop = False
        Me.txtTotalRest.Text = "0"
        Me.txtTotalRest.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalRest.Visible = False
        '
        'lblPaidAvgLL
        '
        Me.lblPaidAvgLL.AutoSize = True
        Me.lblPaidAvgLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaidAvgLL.Location = New System.Drawing.Point(895, 8)
        Me.lblPaidAvgLL.Name = "lblPaidAvgLL"
        Me.lblPaidAvgLL.Size = New System.Drawing.Size(28, 16)
        Me.lblPaidAvgLL.TabIndex = 278
        Me.lblPaidAvgLL.Text = "L.L."
        Me.lblPaidAvgLL.Visible = False
        '
        'lblRestLL
        '
        Me.lblRestLL.AutoSize = True
        Me.lblRestLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestLL.ForeColor = System.Drawing.Color.Red
        Me.lblRestLL.Location = New System.Drawing.Point(617, 8)
        Me.lblRestLL.Name = "lblRestLL"
        Me.lblRestLL.Size = New System.Drawing.Size(28, 16)
        Me.lblRestLL.TabIndex = 280
        Me.lblRestLL.Text = "L.L."
        Me.lblRestLL.Visible = False
        '
        'lblTotalRest
        '
        Me.lblTotalRest.AutoSize = True
        Me.lblTotalRest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRest.ForeColor = System.Drawing.Color.Red
        Me.lblTotalRest.Location = New System.Drawing.Point(418, 8)
        Me.lblTotalRest.Name = "lblTotalRest"
        Me.lblTotalRest.Size = New System.Drawing.Size(73, 16)
        Me.lblTotalRest.TabIndex = 275
        Me.lblTotalRest.Text = "Total Rest:"
        Me.lblTotalRest.Visible = False
        '
        'txtPaidAvg
        '
        Me.txtPaidAvg.BackColor = System.Drawing.SystemColors.Window
        Me.txtPaidAvg.Enabled = False
        Me.txtPaidAvg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPaidAvg.Location = New System.Drawing.Point(791, 5)
        Me.txtPaidAvg.Name = "txtPaidAvg"
        Me.txtPaidAvg.Size = New System.Drawing.Size(101, 22)
        Me.txtPaidAvg.TabIndex = 277
        Me.txtPaidAvg.TabStop = False
        Me.txtPaidAvg.Text = "0"
        Me.txtPaidAvg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPaidAvg.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(330, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(91, 22)
        Me.lblTitle.TabIndex = 386
        Me.lblTitle.Text = "Payment"
        '
        'txtPayDate
        '
        Me.txtPayDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtPayDate.Enabled = False
        Me.txtPayDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtPayDate.Location = New System.Drawing.Point(391, 34)
        Me.txtPayDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtPayDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtPayDate.Name = "txtPayDate"
        Me.txtPayDate.RightToLeftLayout = True
        Me.txtPayDate.Size = New System.Drawing.Size(188, 20)
        Me.txtPayDate.TabIndex = 0
        '
        'lblPaidAvg
        '
        Me.lblPaidAvg.AutoSize = True
        Me.lblPaidAvg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaidAvg.Location = New System.Drawing.Point(659, 8)
        Me.lblPaidAvg.Name = "lblPaidAvg"
        Me.lblPaidAvg.Size = New System.Drawing.Size(135, 16)
        Me.lblPaidAvg.TabIndex = 274
        Me.lblPaidAvg.Text = "Pay Amount Close to:"
        Me.lblPaidAvg.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.txtTotal)
        Me.Panel6.Controls.Add(Me.txtVat)
        Me.Panel6.Controls.Add(Me.cboVatCurr)
        Me.Panel6.Controls.Add(Me.lblTotal)
        Me.Panel6.Controls.Add(Me.lblLL1)
        Me.Panel6.Controls.Add(Me.lblVat)
        Me.Panel6.Location = New System.Drawing.Point(718, 33)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(217, 100)
        Me.Panel6.TabIndex = 399
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(38, 62)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(136, 22)
        Me.txtTotal.TabIndex = 281
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVat
        '
        Me.txtVat.BackColor = System.Drawing.SystemColors.Window
        Me.txtVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVat.Location = New System.Drawing.Point(69, 34)
        Me.txtVat.Name = "txtVat"
        Me.txtVat.ReadOnly = True
        Me.txtVat.Size = New System.Drawing.Size(86, 22)
        Me.txtVat.TabIndex = 406
        Me.txtVat.TabStop = False
        Me.txtVat.Text = "0"
        Me.txtVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVat.Visible = False
        '
        'cboVatCurr
        '
        Me.cboVatCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVatCurr.Enabled = False
        Me.cboVatCurr.FormattingEnabled = True
        Me.cboVatCurr.Location = New System.Drawing.Point(156, 34)
        Me.cboVatCurr.Name = "cboVatCurr"
        Me.cboVatCurr.Size = New System.Drawing.Size(55, 21)
        Me.cboVatCurr.TabIndex = 407
        Me.cboVatCurr.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(-1, 65)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(42, 16)
        Me.lblTotal.TabIndex = 276
        Me.lblTotal.Text = "Total:"
        '
        'lblLL1
        '
        Me.lblLL1.AutoSize = True
        Me.lblLL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL1.Location = New System.Drawing.Point(173, 65)
        Me.lblLL1.Name = "lblLL1"
        Me.lblLL1.Size = New System.Drawing.Size(28, 16)
        Me.lblLL1.TabIndex = 282
        Me.lblLL1.Text = "L.L."
        '
        'lblVat
        '
        Me.lblVat.AutoSize = True
        Me.lblVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVat.Location = New System.Drawing.Point(39, 37)
        Me.lblVat.Name = "lblVat"
        Me.lblVat.Size = New System.Drawing.Size(31, 16)
        Me.lblVat.TabIndex = 405
        Me.lblVat.Text = "Vat:"
        Me.lblVat.Visible = False
        '
        'lblUnpaidInvoices
        '
        Me.lblUnpaidInvoices.AutoSize = True
        Me.lblUnpaidInvoices.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnpaidInvoices.Location = New System.Drawing.Point(414, 109)
        Me.lblUnpaidInvoices.Name = "lblUnpaidInvoices"
        Me.lblUnpaidInvoices.Size = New System.Drawing.Size(123, 17)
        Me.lblUnpaidInvoices.TabIndex = 439
        Me.lblUnpaidInvoices.Text = "Unpaid invoices"
        '
        'btnUnpaidINV
        '
        Me.btnUnpaidINV.ForeColor = System.Drawing.Color.Blue
        Me.btnUnpaidINV.Location = New System.Drawing.Point(5, 104)
        Me.btnUnpaidINV.Name = "btnUnpaidINV"
        Me.btnUnpaidINV.Size = New System.Drawing.Size(249, 25)
        Me.btnUnpaidINV.TabIndex = 437
        Me.btnUnpaidINV.Text = "Return to unpaid invoices"
        Me.btnUnpaidINV.UseVisualStyleBackColor = True
        Me.btnUnpaidINV.Visible = False
        '
        'lblPaidInvoices
        '
        Me.lblPaidInvoices.AutoSize = True
        Me.lblPaidInvoices.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaidInvoices.Location = New System.Drawing.Point(50, 109)
        Me.lblPaidInvoices.Name = "lblPaidInvoices"
        Me.lblPaidInvoices.Size = New System.Drawing.Size(104, 17)
        Me.lblPaidInvoices.TabIndex = 436
        Me.lblPaidInvoices.Text = "Paid Invoices"
        '
        'btnPaidAll
        '
        Me.btnPaidAll.Enabled = False
        Me.btnPaidAll.ForeColor = System.Drawing.Color.Red
        Me.btnPaidAll.Location = New System.Drawing.Point(803, 106)
        Me.btnPaidAll.Name = "btnPaidAll"
        Me.btnPaidAll.Size = New System.Drawing.Size(66, 25)
        Me.btnPaidAll.TabIndex = 433
        Me.btnPaidAll.Text = "Paid All"
        Me.btnPaidAll.UseVisualStyleBackColor = True
        '
        'grdDetailsUnpaid
        '
        Me.grdDetailsUnpaid.AllowUserToAddRows = False
        Me.grdDetailsUnpaid.AllowUserToDeleteRows = False
        Me.grdDetailsUnpaid.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetailsUnpaid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdDetailsUnpaid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDetailsUnpaid.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdDetailsUnpaid.Location = New System.Drawing.Point(256, 133)
        Me.grdDetailsUnpaid.MultiSelect = False
        Me.grdDetailsUnpaid.Name = "grdDetailsUnpaid"
        Me.grdDetailsUnpaid.ReadOnly = True
        Me.grdDetailsUnpaid.RowHeadersVisible = False
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.grdDetailsUnpaid.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.grdDetailsUnpaid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetailsUnpaid.ShowCellToolTips = False
        Me.grdDetailsUnpaid.Size = New System.Drawing.Size(685, 287)
        Me.grdDetailsUnpaid.TabIndex = 432
        Me.grdDetailsUnpaid.Visible = False
        '
        'btnPaidNothing
        '
        Me.btnPaidNothing.Enabled = False
        Me.btnPaidNothing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPaidNothing.Location = New System.Drawing.Point(875, 106)
        Me.btnPaidNothing.Name = "btnPaidNothing"
        Me.btnPaidNothing.Size = New System.Drawing.Size(66, 25)
        Me.btnPaidNothing.TabIndex = 434
        Me.btnPaidNothing.Text = "Unpaid All"
        Me.btnPaidNothing.UseVisualStyleBackColor = True
        '
        'grdDate
        '
        Me.grdDate.AllowUserToAddRows = False
        Me.grdDate.AllowUserToDeleteRows = False
        Me.grdDate.AllowUserToResizeRows = False
        Me.grdDate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDate.Location = New System.Drawing.Point(4, 133)
        Me.grdDate.MultiSelect = False
        Me.grdDate.Name = "grdDate"
        Me.grdDate.ReadOnly = True
        Me.grdDate.RowHeadersVisible = False
        Me.grdDate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDate.Size = New System.Drawing.Size(250, 287)
        Me.grdDate.TabIndex = 435
        '
        'txtCompName
        '
        Me.txtCompName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompName.Location = New System.Drawing.Point(80, 35)
        Me.txtCompName.Name = "txtCompName"
        Me.txtCompName.ReadOnly = True
        Me.txtCompName.Size = New System.Drawing.Size(263, 20)
        Me.txtCompName.TabIndex = 425
        Me.txtCompName.TabStop = False
        '
        'txtPayNo
        '
        Me.txtPayNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPayNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayNo.Location = New System.Drawing.Point(428, 7)
        Me.txtPayNo.Name = "txtPayNo"
        Me.txtPayNo.ReadOnly = True
        Me.txtPayNo.Size = New System.Drawing.Size(80, 22)
        Me.txtPayNo.TabIndex = 426
        Me.txtPayNo.TabStop = False
        Me.txtPayNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtTotalRest)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Controls.Add(Me.txtPaidAvg)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.lblPaidAvg)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.lblPaidAvgLL)
        Me.Panel1.Controls.Add(Me.lblRestLL)
        Me.Panel1.Controls.Add(Me.lblTotalRest)
        Me.Panel1.Controls.Add(Me.PanelPay)
        Me.Panel1.Location = New System.Drawing.Point(1, 422)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 139)
        Me.Panel1.TabIndex = 431
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(341, 9)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(48, 16)
        Me.txtTotItems.TabIndex = 394
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "0"
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(281, 7)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(63, 17)
        Me.lblTotItems.TabIndex = 395
        Me.lblTotItems.Text = "Invoices:"
        '
        'PanelPay
        '
        Me.PanelPay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelPay.Controls.Add(Me.btnUnpaid)
        Me.PanelPay.Controls.Add(Me.txtAmount)
        Me.PanelPay.Controls.Add(Me.txtAmountRate)
        Me.PanelPay.Controls.Add(Me.lblRate2)
        Me.PanelPay.Controls.Add(Me.btndiscount)
        Me.PanelPay.Controls.Add(Me.btnCash)
        Me.PanelPay.Controls.Add(Me.cboAmountCurr)
        Me.PanelPay.Controls.Add(Me.btnAccnt)
        Me.PanelPay.Controls.Add(Me.Label6)
        Me.PanelPay.Controls.Add(Me.btnCheck)
        Me.PanelPay.Enabled = False
        Me.PanelPay.Location = New System.Drawing.Point(282, 33)
        Me.PanelPay.Name = "PanelPay"
        Me.PanelPay.Size = New System.Drawing.Size(434, 100)
        Me.PanelPay.TabIndex = 448
        '
        'btnUnpaid
        '
        Me.btnUnpaid.Image = My.Resources.Resources.Trash
        Me.btnUnpaid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUnpaid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnUnpaid.Location = New System.Drawing.Point(355, 51)
        Me.btnUnpaid.Name = "btnUnpaid"
        Me.btnUnpaid.Size = New System.Drawing.Size(75, 40)
        Me.btnUnpaid.TabIndex = 455
        Me.btnUnpaid.Text = "Unpaid"
        Me.btnUnpaid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUnpaid.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnUnpaid.UseVisualStyleBackColor = True
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.Location = New System.Drawing.Point(68, 11)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.ReadOnly = True
        Me.txtAmount.Size = New System.Drawing.Size(120, 22)
        Me.txtAmount.TabIndex = 401
        Me.txtAmount.TabStop = False
        Me.txtAmount.Text = "0"
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmountRate
        '
        Me.txtAmountRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmountRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountRate.Location = New System.Drawing.Point(284, 12)
        Me.txtAmountRate.Name = "txtAmountRate"
        Me.txtAmountRate.ReadOnly = True
        Me.txtAmountRate.Size = New System.Drawing.Size(85, 22)
        Me.txtAmountRate.TabIndex = 433
        Me.txtAmountRate.TabStop = False
        Me.txtAmountRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRate2
        '
        Me.lblRate2.AutoSize = True
        Me.lblRate2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate2.Location = New System.Drawing.Point(248, 15)
        Me.lblRate2.Name = "lblRate2"
        Me.lblRate2.Size = New System.Drawing.Size(39, 16)
        Me.lblRate2.TabIndex = 434
        Me.lblRate2.Text = "Rate:"
        '
        'btndiscount
        '
        Me.btndiscount.Image = My.Resources.Resources.Disc
        Me.btndiscount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndiscount.Location = New System.Drawing.Point(274, 51)
        Me.btndiscount.Name = "btndiscount"
        Me.btndiscount.Size = New System.Drawing.Size(80, 40)
        Me.btndiscount.TabIndex = 447
        Me.btndiscount.Text = "Disc."
        Me.btndiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btndiscount.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btndiscount.UseVisualStyleBackColor = True
        '
        'btnCash
        '
        Me.btnCash.Image = My.Resources.Resources.CASH2
        Me.btnCash.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCash.Location = New System.Drawing.Point(1, 51)
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(79, 40)
        Me.btnCash.TabIndex = 444
        Me.btnCash.Text = "Cash"
        Me.btnCash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCash.UseVisualStyleBackColor = True
        '
        'cboAmountCurr
        '
        Me.cboAmountCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmountCurr.FormattingEnabled = True
        Me.cboAmountCurr.Location = New System.Drawing.Point(191, 12)
        Me.cboAmountCurr.Name = "cboAmountCurr"
        Me.cboAmountCurr.Size = New System.Drawing.Size(55, 21)
        Me.cboAmountCurr.TabIndex = 404
        '
        'btnAccnt
        '
        Me.btnAccnt.Image = My.Resources.Resources.Acc
        Me.btnAccnt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAccnt.Location = New System.Drawing.Point(176, 51)
        Me.btnAccnt.Name = "btnAccnt"
        Me.btnAccnt.Size = New System.Drawing.Size(96, 40)
        Me.btnAccnt.TabIndex = 446
        Me.btnAccnt.Text = "Accnt."
        Me.btnAccnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAccnt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAccnt.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 400
        Me.Label6.Text = "Amount:"
        '
        'btnCheck
        '
        Me.btnCheck.Image = My.Resources.Resources.Check
        Me.btnCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCheck.Location = New System.Drawing.Point(81, 51)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(93, 40)
        Me.btnCheck.TabIndex = 445
        Me.btnCheck.Text = "Cheque"
        Me.btnCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 16)
        Me.Label1.TabIndex = 412
        Me.Label1.Text = "Receipt No:"
        '
        'cboPayCurrency
        '
        Me.cboPayCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayCurrency.Enabled = False
        Me.cboPayCurrency.FormattingEnabled = True
        Me.cboPayCurrency.Location = New System.Drawing.Point(280, 69)
        Me.cboPayCurrency.Name = "cboPayCurrency"
        Me.cboPayCurrency.Size = New System.Drawing.Size(72, 21)
        Me.cboPayCurrency.TabIndex = 1
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(352, 36)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(41, 16)
        Me.lblDate.TabIndex = 246
        Me.lblDate.Text = "Date:"
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(648, 570)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 422
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(498, 607)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 429
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(395, 72)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(60, 15)
        Me.txtRate.TabIndex = 288
        Me.txtRate.TabStop = False
        Me.txtRate.Text = "1.00"
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(585, 570)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 421
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(434, 570)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 420
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(371, 570)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 419
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnPayTo
        '
        Me.btnPayTo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnPayTo.Enabled = False
        Me.btnPayTo.Location = New System.Drawing.Point(8, 33)
        Me.btnPayTo.Name = "btnPayTo"
        Me.btnPayTo.Size = New System.Drawing.Size(69, 23)
        Me.btnPayTo.TabIndex = 424
        Me.btnPayTo.Text = "&Supplier"
        Me.btnPayTo.UseVisualStyleBackColor = True
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(211, 71)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(69, 16)
        Me.lblCurrency.TabIndex = 268
        Me.lblCurrency.Text = "Currency:"
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(512, 7)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 24)
        Me.lblSlash.TabIndex = 428
        Me.lblSlash.Text = "/"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 570)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 416
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(67, 570)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 415
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(256, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 418
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.SystemColors.Window
        Me.txtReference.Location = New System.Drawing.Point(83, 70)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(127, 20)
        Me.txtReference.TabIndex = 411
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(4, 570)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 414
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 423
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(354, 71)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(41, 16)
        Me.lblRate.TabIndex = 289
        Me.lblRate.Text = "Rate:"
        '
        'txtCompNo
        '
        Me.txtCompNo.Location = New System.Drawing.Point(283, 35)
        Me.txtCompNo.Name = "txtCompNo"
        Me.txtCompNo.ReadOnly = True
        Me.txtCompNo.Size = New System.Drawing.Size(30, 20)
        Me.txtCompNo.TabIndex = 261
        Me.txtCompNo.TabStop = False
        '
        'btnViewList
        '
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(193, 570)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 417
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'txtPayYear
        '
        Me.txtPayYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPayYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPayYear.Location = New System.Drawing.Point(532, 7)
        Me.txtPayYear.Name = "txtPayYear"
        Me.txtPayYear.ReadOnly = True
        Me.txtPayYear.Size = New System.Drawing.Size(70, 22)
        Me.txtPayYear.TabIndex = 427
        Me.txtPayYear.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.lblEmpName)
        Me.Panel8.Controls.Add(Me.grBxDownPayment)
        Me.Panel8.Controls.Add(Me.btnRenumbering)
        Me.Panel8.Controls.Add(Me.txtCompName)
        Me.Panel8.Controls.Add(Me.txtReference)
        Me.Panel8.Controls.Add(Me.txtPayNote)
        Me.Panel8.Controls.Add(Me.txtPayDate)
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.cboPayCurrency)
        Me.Panel8.Controls.Add(Me.lblDate)
        Me.Panel8.Controls.Add(Me.lblCurrency)
        Me.Panel8.Controls.Add(Me.txtRate)
        Me.Panel8.Controls.Add(Me.lblRate)
        Me.Panel8.Controls.Add(Me.txtCompNo)
        Me.Panel8.Controls.Add(Me.lblTitle)
        Me.Panel8.Controls.Add(Me.btnPayTo)
        Me.Panel8.Location = New System.Drawing.Point(1, 1)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(943, 97)
        Me.Panel8.TabIndex = 430
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblEmpName.Location = New System.Drawing.Point(5, 6)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(0, 13)
        Me.lblEmpName.TabIndex = 454
        '
        'grBxDownPayment
        '
        Me.grBxDownPayment.Controls.Add(Me.rBtnDowPayment)
        Me.grBxDownPayment.Controls.Add(Me.rBtnInvoices)
        Me.grBxDownPayment.Location = New System.Drawing.Point(460, 59)
        Me.grBxDownPayment.Name = "grBxDownPayment"
        Me.grBxDownPayment.Size = New System.Drawing.Size(167, 31)
        Me.grBxDownPayment.TabIndex = 442
        Me.grBxDownPayment.TabStop = False
        Me.grBxDownPayment.Visible = False
        '
        'rBtnDowPayment
        '
        Me.rBtnDowPayment.AutoSize = True
        Me.rBtnDowPayment.Location = New System.Drawing.Point(68, 10)
        Me.rBtnDowPayment.Name = "rBtnDowPayment"
        Me.rBtnDowPayment.Size = New System.Drawing.Size(97, 17)
        Me.rBtnDowPayment.TabIndex = 1
        Me.rBtnDowPayment.Text = "Down Payment"
        Me.rBtnDowPayment.UseVisualStyleBackColor = True
        '
        'rBtnInvoices
        '
        Me.rBtnInvoices.AutoSize = True
        Me.rBtnInvoices.Checked = True
        Me.rBtnInvoices.Location = New System.Drawing.Point(5, 10)
        Me.rBtnInvoices.Name = "rBtnInvoices"
        Me.rBtnInvoices.Size = New System.Drawing.Size(65, 17)
        Me.rBtnInvoices.TabIndex = 0
        Me.rBtnInvoices.TabStop = True
        Me.rBtnInvoices.Text = "Invoices"
        Me.rBtnInvoices.UseVisualStyleBackColor = True
        '
        'btnRenumbering
        '
        Me.btnRenumbering.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRenumbering.Location = New System.Drawing.Point(858, 0)
        Me.btnRenumbering.Name = "btnRenumbering"
        Me.btnRenumbering.Size = New System.Drawing.Size(81, 23)
        Me.btnRenumbering.TabIndex = 450
        Me.btnRenumbering.Text = "Renumbering"
        Me.btnRenumbering.UseVisualStyleBackColor = True
        Me.btnRenumbering.Visible = False
        '
        'txtPayNote
        '
        Me.txtPayNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtPayNote.Location = New System.Drawing.Point(630, 35)
        Me.txtPayNote.Multiline = True
        Me.txtPayNote.Name = "txtPayNote"
        Me.txtPayNote.ReadOnly = True
        Me.txtPayNote.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtPayNote.Size = New System.Drawing.Size(307, 56)
        Me.txtPayNote.TabIndex = 429
        Me.txtPayNote.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(590, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 16)
        Me.Label5.TabIndex = 430
        Me.Label5.Text = "Note:"
        '
        'grdDetailsPaid
        '
        Me.grdDetailsPaid.AllowUserToAddRows = False
        Me.grdDetailsPaid.AllowUserToDeleteRows = False
        Me.grdDetailsPaid.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetailsPaid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdDetailsPaid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDetailsPaid.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdDetailsPaid.Location = New System.Drawing.Point(256, 133)
        Me.grdDetailsPaid.MultiSelect = False
        Me.grdDetailsPaid.Name = "grdDetailsPaid"
        Me.grdDetailsPaid.ReadOnly = True
        Me.grdDetailsPaid.RowHeadersVisible = False
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.grdDetailsPaid.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.grdDetailsPaid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetailsPaid.ShowCellToolTips = False
        Me.grdDetailsPaid.Size = New System.Drawing.Size(685, 287)
        Me.grdDetailsPaid.TabIndex = 440
        '
        'GrBoxUnpaidInv
        '
        Me.GrBoxUnpaidInv.Controls.Add(Me.rBtnOnlyUnpaid)
        Me.GrBoxUnpaidInv.Controls.Add(Me.rBtnAllInv)
        Me.GrBoxUnpaidInv.Location = New System.Drawing.Point(540, 99)
        Me.GrBoxUnpaidInv.Name = "GrBoxUnpaidInv"
        Me.GrBoxUnpaidInv.Size = New System.Drawing.Size(160, 31)
        Me.GrBoxUnpaidInv.TabIndex = 441
        Me.GrBoxUnpaidInv.TabStop = False
        Me.GrBoxUnpaidInv.Visible = False
        '
        'rBtnOnlyUnpaid
        '
        Me.rBtnOnlyUnpaid.AutoSize = True
        Me.rBtnOnlyUnpaid.Location = New System.Drawing.Point(71, 11)
        Me.rBtnOnlyUnpaid.Name = "rBtnOnlyUnpaid"
        Me.rBtnOnlyUnpaid.Size = New System.Drawing.Size(83, 17)
        Me.rBtnOnlyUnpaid.TabIndex = 1
        Me.rBtnOnlyUnpaid.Text = "Only Unpaid"
        Me.rBtnOnlyUnpaid.UseVisualStyleBackColor = True
        '
        'rBtnAllInv
        '
        Me.rBtnAllInv.AutoSize = True
        Me.rBtnAllInv.Checked = True
        Me.rBtnAllInv.Location = New System.Drawing.Point(9, 11)
        Me.rBtnAllInv.Name = "rBtnAllInv"
        Me.rBtnAllInv.Size = New System.Drawing.Size(36, 17)
        Me.rBtnAllInv.TabIndex = 0
        Me.rBtnAllInv.TabStop = True
        Me.rBtnAllInv.Text = "All"
        Me.rBtnAllInv.UseVisualStyleBackColor = True
        '
        'nupPayPercent
        '
        Me.nupPayPercent.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupPayPercent.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupPayPercent.Location = New System.Drawing.Point(707, 107)
        Me.nupPayPercent.Name = "nupPayPercent"
        Me.nupPayPercent.Size = New System.Drawing.Size(47, 23)
        Me.nupPayPercent.TabIndex = 442
        Me.nupPayPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupPayPercent.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupPayPercent.Visible = False
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = True
        Me.lblPercent.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent.Location = New System.Drawing.Point(753, 110)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(21, 18)
        Me.lblPercent.TabIndex = 431
        Me.lblPercent.Text = "%"
        Me.lblPercent.Visible = False
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(756, 604)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 463
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'Payments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnUnpaidINV)
        Me.Controls.Add(Me.nupPayPercent)
        Me.Controls.Add(Me.lblUnpaidInvoices)
        Me.Controls.Add(Me.lblPaidInvoices)
        Me.Controls.Add(Me.btnPaidAll)
        Me.Controls.Add(Me.btnPaidNothing)
        Me.Controls.Add(Me.grdDate)
        Me.Controls.Add(Me.txtPayNo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.lblSlash)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.txtPayYear)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.grdDetailsUnpaid)
        Me.Controls.Add(Me.grdDetailsPaid)
        Me.Controls.Add(Me.GrBoxUnpaidInv)
        Me.Controls.Add(Me.lblPercent)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Payments"
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.grdPayment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.grdDetailsUnpaid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelPay.ResumeLayout(False)
        Me.PanelPay.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.grBxDownPayment.ResumeLayout(False)
        Me.grBxDownPayment.PerformLayout()
        CType(Me.grdDetailsPaid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrBoxUnpaidInv.ResumeLayout(False)
        Me.GrBoxUnpaidInv.PerformLayout()
        CType(Me.nupPayPercent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

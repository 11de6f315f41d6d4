Partial Class LabTest
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.nupGlobalDisc = New System.Windows.Forms.NumericUpDown
        Me.txtTotalVAT = New System.Windows.Forms.TextBox
        Me.txtTotalTTC = New System.Windows.Forms.TextBox
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.lblTotalTTC = New System.Windows.Forms.Label
        Me.lblTotalVAT = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblGlobalDisc = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.lblLL1 = New System.Windows.Forms.Label
        Me.lblLL2 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.lblLL3 = New System.Windows.Forms.Label
        Me.lblSlash = New System.Windows.Forms.Label
        Me.btnAddClient = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lblRate = New System.Windows.Forms.Label
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.txtTestYear = New System.Windows.Forms.TextBox
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.txtSalesmanName = New System.Windows.Forms.TextBox
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.btnSalesman = New System.Windows.Forms.Button
        Me.lblNumber = New System.Windows.Forms.Label
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.ckBxWSale = New System.Windows.Forms.CheckBox
        Me.txtTestNo = New System.Windows.Forms.TextBox
        Me.btnViewList = New System.Windows.Forms.Button
        Me.txtClientName = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.txtSalesmanNo = New System.Windows.Forms.TextBox
        Me.grdDetails = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtClientNo = New System.Windows.Forms.TextBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.lblDate = New System.Windows.Forms.Label
        Me.txtDate = New System.Windows.Forms.DateTimePicker
        Me.btnClientsList = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.txtInvYear = New System.Windows.Forms.TextBox
        Me.txtInvNo = New System.Windows.Forms.TextBox
        Me.cboProdType = New System.Windows.Forms.ComboBox
        Me.lbFamily = New System.Windows.Forms.Label
        Me.btnAddTest = New System.Windows.Forms.Button
        Me.grBxRegularNssf = New System.Windows.Forms.GroupBox
        Me.rbtnNssf = New System.Windows.Forms.RadioButton
        Me.rbtnRegular = New System.Windows.Forms.RadioButton
        Me.btnAddTestGroup = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboBrand = New System.Windows.Forms.ComboBox
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnFirst = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.btnLast = New System.Windows.Forms.Button
        Me.grBxMoveItem = New System.Windows.Forms.GroupBox
        Me.btnInvoice = New System.Windows.Forms.Button
        Me.btnRemarks = New System.Windows.Forms.Button
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.grBxRegularNssf.SuspendLayout()
        Me.grBxMoveItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'nupGlobalDisc
        '
        Me.nupGlobalDisc.DecimalPlaces = 2
        Me.nupGlobalDisc.Enabled = False
        Me.nupGlobalDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupGlobalDisc.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupGlobalDisc.Location = New System.Drawing.Point(84, 11)
        Me.nupGlobalDisc.Name = "nupGlobalDisc"
        Me.nupGlobalDisc.Size = New System.Drawing.Size(85, 22)
        Me.nupGlobalDisc.TabIndex = 312
        Me.nupGlobalDisc.TabStop = False
        Me.nupGlobalDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalVAT
        '
        Me.txtTotalVAT.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalVAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalVAT.Location = New System.Drawing.Point(84, 67)
        Me.txtTotalVAT.Name = "txtTotalVAT"
        Me.txtTotalVAT.ReadOnly = True
        Me.txtTotalVAT.Size = New System.Drawing.Size(85, 22)
        Me.txtTotalVAT.TabIndex = 279
        Me.txtTotalVAT.TabStop = False
        Me.txtTotalVAT.Text = "0"
        Me.txtTotalVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTTC
        '
        Me.txtTotalTTC.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalTTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTTC.Location = New System.Drawing.Point(84, 95)
        Me.txtTotalTTC.Name = "txtTotalTTC"
        Me.txtTotalTTC.ReadOnly = True
        Me.txtTotalTTC.Size = New System.Drawing.Size(85, 22)
        Me.txtTotalTTC.TabIndex = 277
        Me.txtTotalTTC.TabStop = False
        Me.txtTotalTTC.Text = "0"
        Me.txtTotalTTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(84, 39)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(85, 22)
        Me.txtTotal.TabIndex = 281
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalTTC
        '
        Me.lblTotalTTC.AutoSize = True
        Me.lblTotalTTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTTC.Location = New System.Drawing.Point(11, 98)
        Me.lblTotalTTC.Name = "lblTotalTTC"
        Me.lblTotalTTC.Size = New System.Drawing.Size(75, 16)
        Me.lblTotalTTC.TabIndex = 274
        Me.lblTotalTTC.Text = "Total TTC :"
        '
        'lblTotalVAT
        '
        Me.lblTotalVAT.AutoSize = True
        Me.lblTotalVAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVAT.Location = New System.Drawing.Point(11, 70)
        Me.lblTotalVAT.Name = "lblTotalVAT"
        Me.lblTotalVAT.Size = New System.Drawing.Size(75, 16)
        Me.lblTotalVAT.TabIndex = 275
        Me.lblTotalVAT.Text = "Total VAT :"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(13, 42)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(73, 16)
        Me.lblTotal.TabIndex = 276
        Me.lblTotal.Text = "Total THT:"
        '
        'lblGlobalDisc
        '
        Me.lblGlobalDisc.AutoSize = True
        Me.lblGlobalDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGlobalDisc.Location = New System.Drawing.Point(-1, 14)
        Me.lblGlobalDisc.Name = "lblGlobalDisc"
        Me.lblGlobalDisc.Size = New System.Drawing.Size(87, 16)
        Me.lblGlobalDisc.TabIndex = 299
        Me.lblGlobalDisc.Text = "Global Disc. :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(172, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 16)
        Me.Label9.TabIndex = 305
        Me.Label9.Text = "%"
        '
        'txtRate
        '
        Me.txtRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(874, 70)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(65, 15)
        Me.txtRate.TabIndex = 497
        Me.txtRate.TabStop = False
        Me.txtRate.Text = "1.00"
        '
        'lblLL1
        '
        Me.lblLL1.AutoSize = True
        Me.lblLL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL1.Location = New System.Drawing.Point(169, 42)
        Me.lblLL1.Name = "lblLL1"
        Me.lblLL1.Size = New System.Drawing.Size(28, 16)
        Me.lblLL1.TabIndex = 282
        Me.lblLL1.Text = "L.L."
        '
        'lblLL2
        '
        Me.lblLL2.AutoSize = True
        Me.lblLL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL2.Location = New System.Drawing.Point(169, 70)
        Me.lblLL2.Name = "lblLL2"
        Me.lblLL2.Size = New System.Drawing.Size(28, 16)
        Me.lblLL2.TabIndex = 280
        Me.lblLL2.Text = "L.L."
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.nupGlobalDisc)
        Me.Panel6.Controls.Add(Me.txtTotalVAT)
        Me.Panel6.Controls.Add(Me.txtTotalTTC)
        Me.Panel6.Controls.Add(Me.txtTotal)
        Me.Panel6.Controls.Add(Me.lblTotalTTC)
        Me.Panel6.Controls.Add(Me.lblTotalVAT)
        Me.Panel6.Controls.Add(Me.lblTotal)
        Me.Panel6.Controls.Add(Me.lblGlobalDisc)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.lblLL1)
        Me.Panel6.Controls.Add(Me.lblLL2)
        Me.Panel6.Controls.Add(Me.lblLL3)
        Me.Panel6.Location = New System.Drawing.Point(733, 435)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(210, 130)
        Me.Panel6.TabIndex = 494
        '
        'lblLL3
        '
        Me.lblLL3.AutoSize = True
        Me.lblLL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL3.Location = New System.Drawing.Point(169, 98)
        Me.lblLL3.Name = "lblLL3"
        Me.lblLL3.Size = New System.Drawing.Size(28, 16)
        Me.lblLL3.TabIndex = 278
        Me.lblLL3.Text = "L.L."
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(502, 3)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 24)
        Me.lblSlash.TabIndex = 391
        Me.lblSlash.Text = "/"
        '
        'btnAddClient
        '
        Me.btnAddClient.Enabled = False
        Me.btnAddClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddClient.Location = New System.Drawing.Point(264, 39)
        Me.btnAddClient.Name = "btnAddClient"
        Me.btnAddClient.Size = New System.Drawing.Size(24, 23)
        Me.btnAddClient.TabIndex = 500
        Me.btnAddClient.Text = "+"
        Me.btnAddClient.UseCompatibleTextRendering = True
        Me.btnAddClient.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(256, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 499
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'lblRate
        '
        Me.lblRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(830, 70)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(41, 16)
        Me.lblRate.TabIndex = 498
        Me.lblRate.Text = "Rate:"
        '
        'cboCurrency
        '
        Me.cboCurrency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(755, 67)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboCurrency.TabIndex = 495
        '
        'txtTestYear
        '
        Me.txtTestYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTestYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTestYear.Cursor = System.Windows.Forms.Cursors.No
        Me.txtTestYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestYear.Location = New System.Drawing.Point(517, 2)
        Me.txtTestYear.Name = "txtTestYear"
        Me.txtTestYear.ReadOnly = True
        Me.txtTestYear.Size = New System.Drawing.Size(80, 22)
        Me.txtTestYear.TabIndex = 390
        Me.txtTestYear.TabStop = False
        Me.txtTestYear.Text = "2000"
        '
        'lblCurrency
        '
        Me.lblCurrency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(685, 70)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(69, 16)
        Me.lblCurrency.TabIndex = 496
        Me.lblCurrency.Text = "Currency:"
        '
        'txtSalesmanName
        '
        Me.txtSalesmanName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSalesmanName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSalesmanName.Location = New System.Drawing.Point(364, 40)
        Me.txtSalesmanName.Name = "txtSalesmanName"
        Me.txtSalesmanName.ReadOnly = True
        Me.txtSalesmanName.Size = New System.Drawing.Size(195, 20)
        Me.txtSalesmanName.TabIndex = 480
        Me.txtSalesmanName.TabStop = False
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(3, 11)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(51, 17)
        Me.lblTotItems.TabIndex = 445
        Me.lblTotItems.Text = "Items:"
        '
        'btnSalesman
        '
        Me.btnSalesman.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalesman.Enabled = False
        Me.btnSalesman.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnSalesman.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSalesman.Location = New System.Drawing.Point(298, 39)
        Me.btnSalesman.Name = "btnSalesman"
        Me.btnSalesman.Size = New System.Drawing.Size(65, 23)
        Me.btnSalesman.TabIndex = 479
        Me.btnSalesman.Text = "Doctor"
        Me.btnSalesman.UseVisualStyleBackColor = True
        '
        'lblNumber
        '
        Me.lblNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumber.AutoSize = True
        Me.lblNumber.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(342, -3)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(73, 31)
        Me.lblNumber.TabIndex = 388
        Me.lblNumber.Text = "Tests"
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(595, 570)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 489
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(486, 607)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(103, 20)
        Me.txtRecordPosition.TabIndex = 491
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckBxWSale
        '
        Me.ckBxWSale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckBxWSale.AutoSize = True
        Me.ckBxWSale.Enabled = False
        Me.ckBxWSale.Location = New System.Drawing.Point(631, 6)
        Me.ckBxWSale.Name = "ckBxWSale"
        Me.ckBxWSale.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWSale.TabIndex = 470
        Me.ckBxWSale.Text = "Whole Sale"
        Me.ckBxWSale.UseVisualStyleBackColor = True
        Me.ckBxWSale.Visible = False
        '
        'txtTestNo
        '
        Me.txtTestNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTestNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTestNo.Cursor = System.Windows.Forms.Cursors.No
        Me.txtTestNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestNo.Location = New System.Drawing.Point(421, 3)
        Me.txtTestNo.Name = "txtTestNo"
        Me.txtTestNo.ReadOnly = True
        Me.txtTestNo.Size = New System.Drawing.Size(80, 22)
        Me.txtTestNo.TabIndex = 389
        Me.txtTestNo.TabStop = False
        Me.txtTestNo.Text = "1"
        Me.txtTestNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnViewList
        '
        Me.btnViewList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(193, 570)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 492
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'txtClientName
        '
        Me.txtClientName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClientName.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientName.Location = New System.Drawing.Point(63, 41)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.ReadOnly = True
        Me.txtClientName.Size = New System.Drawing.Size(200, 20)
        Me.txtClientName.TabIndex = 478
        Me.txtClientName.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Location = New System.Drawing.Point(2, 435)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(185, 130)
        Me.Panel1.TabIndex = 493
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(57, 13)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(50, 16)
        Me.txtTotItems.TabIndex = 444
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "0"
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(658, 570)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 490
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(360, 570)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 487
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(423, 570)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 488
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'txtSalesmanNo
        '
        Me.txtSalesmanNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSalesmanNo.Location = New System.Drawing.Point(439, 40)
        Me.txtSalesmanNo.Name = "txtSalesmanNo"
        Me.txtSalesmanNo.ReadOnly = True
        Me.txtSalesmanNo.Size = New System.Drawing.Size(34, 20)
        Me.txtSalesmanNo.TabIndex = 481
        Me.txtSalesmanNo.TabStop = False
        '
        'grdDetails
        '
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToResizeColumns = False
        Me.grdDetails.AllowUserToResizeRows = False
        Me.grdDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDetails.ColumnHeadersHeight = 30
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDetails.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdDetails.Location = New System.Drawing.Point(1, 95)
        Me.grdDetails.MultiSelect = False
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.ReadOnly = True
        Me.grdDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetails.ShowCellErrors = False
        Me.grdDetails.ShowCellToolTips = False
        Me.grdDetails.ShowEditingIcon = False
        Me.grdDetails.ShowRowErrors = False
        Me.grdDetails.Size = New System.Drawing.Size(942, 336)
        Me.grdDetails.TabIndex = 486
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 485
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtClientNo
        '
        Me.txtClientNo.Location = New System.Drawing.Point(195, 41)
        Me.txtClientNo.Name = "txtClientNo"
        Me.txtClientNo.ReadOnly = True
        Me.txtClientNo.Size = New System.Drawing.Size(58, 20)
        Me.txtClientNo.TabIndex = 484
        Me.txtClientNo.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 570)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 483
        Me.btnDelete.Text = "Dele&te"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(4, 570)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 481
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(67, 570)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 482
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(714, 40)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(41, 16)
        Me.lblDate.TabIndex = 480
        Me.lblDate.Text = "Date:"
        '
        'txtDate
        '
        Me.txtDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDate.Enabled = False
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Location = New System.Drawing.Point(755, 38)
        Me.txtDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(185, 20)
        Me.txtDate.TabIndex = 479
        '
        'btnClientsList
        '
        Me.btnClientsList.Enabled = False
        Me.btnClientsList.Location = New System.Drawing.Point(2, 39)
        Me.btnClientsList.Name = "btnClientsList"
        Me.btnClientsList.Size = New System.Drawing.Size(60, 23)
        Me.btnClientsList.TabIndex = 477
        Me.btnClientsList.Text = "C&lient"
        Me.btnClientsList.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.txtInvYear)
        Me.Panel7.Controls.Add(Me.txtInvNo)
        Me.Panel7.Controls.Add(Me.ckBxWSale)
        Me.Panel7.Controls.Add(Me.lblSlash)
        Me.Panel7.Controls.Add(Me.txtTestYear)
        Me.Panel7.Controls.Add(Me.txtTestNo)
        Me.Panel7.Controls.Add(Me.lblNumber)
        Me.Panel7.Location = New System.Drawing.Point(1, 1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(943, 30)
        Me.Panel7.TabIndex = 476
        '
        'txtInvYear
        '
        Me.txtInvYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInvYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvYear.Cursor = System.Windows.Forms.Cursors.No
        Me.txtInvYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvYear.Location = New System.Drawing.Point(763, 2)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.Size = New System.Drawing.Size(80, 22)
        Me.txtInvYear.TabIndex = 472
        Me.txtInvYear.TabStop = False
        Me.txtInvYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtInvNo
        '
        Me.txtInvNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInvNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvNo.Cursor = System.Windows.Forms.Cursors.No
        Me.txtInvNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvNo.Location = New System.Drawing.Point(849, 3)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.Size = New System.Drawing.Size(80, 22)
        Me.txtInvNo.TabIndex = 471
        Me.txtInvNo.TabStop = False
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboProdType
        '
        Me.cboProdType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProdType.Enabled = False
        Me.cboProdType.FormattingEnabled = True
        Me.cboProdType.Location = New System.Drawing.Point(63, 67)
        Me.cboProdType.Name = "cboProdType"
        Me.cboProdType.Size = New System.Drawing.Size(200, 21)
        Me.cboProdType.TabIndex = 502
        '
        'lbFamily
        '
        Me.lbFamily.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbFamily.AutoSize = True
        Me.lbFamily.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFamily.Location = New System.Drawing.Point(12, 68)
        Me.lbFamily.Name = "lbFamily"
        Me.lbFamily.Size = New System.Drawing.Size(51, 16)
        Me.lbFamily.TabIndex = 503
        Me.lbFamily.Text = "Family"
        '
        'btnAddTest
        '
        Me.btnAddTest.Enabled = False
        Me.btnAddTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddTest.Location = New System.Drawing.Point(264, 66)
        Me.btnAddTest.Name = "btnAddTest"
        Me.btnAddTest.Size = New System.Drawing.Size(24, 23)
        Me.btnAddTest.TabIndex = 504
        Me.btnAddTest.Text = "+"
        Me.btnAddTest.UseCompatibleTextRendering = True
        Me.btnAddTest.UseVisualStyleBackColor = True
        '
        'grBxRegularNssf
        '
        Me.grBxRegularNssf.Controls.Add(Me.rbtnNssf)
        Me.grBxRegularNssf.Controls.Add(Me.rbtnRegular)
        Me.grBxRegularNssf.Enabled = False
        Me.grBxRegularNssf.Location = New System.Drawing.Point(563, 31)
        Me.grBxRegularNssf.Name = "grBxRegularNssf"
        Me.grBxRegularNssf.Size = New System.Drawing.Size(145, 31)
        Me.grBxRegularNssf.TabIndex = 505
        Me.grBxRegularNssf.TabStop = False
        '
        'rbtnNssf
        '
        Me.rbtnNssf.AutoSize = True
        Me.rbtnNssf.ForeColor = System.Drawing.Color.Red
        Me.rbtnNssf.Location = New System.Drawing.Point(81, 10)
        Me.rbtnNssf.Name = "rbtnNssf"
        Me.rbtnNssf.Size = New System.Drawing.Size(53, 17)
        Me.rbtnNssf.TabIndex = 1
        Me.rbtnNssf.Text = "NSSF"
        Me.rbtnNssf.UseVisualStyleBackColor = True
        '
        'rbtnRegular
        '
        Me.rbtnRegular.AutoSize = True
        Me.rbtnRegular.Checked = True
        Me.rbtnRegular.ForeColor = System.Drawing.Color.Blue
        Me.rbtnRegular.Location = New System.Drawing.Point(8, 10)
        Me.rbtnRegular.Name = "rbtnRegular"
        Me.rbtnRegular.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRegular.TabIndex = 0
        Me.rbtnRegular.TabStop = True
        Me.rbtnRegular.Text = "Regular"
        Me.rbtnRegular.UseVisualStyleBackColor = True
        '
        'btnAddTestGroup
        '
        Me.btnAddTestGroup.Enabled = False
        Me.btnAddTestGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddTestGroup.Location = New System.Drawing.Point(560, 66)
        Me.btnAddTestGroup.Name = "btnAddTestGroup"
        Me.btnAddTestGroup.Size = New System.Drawing.Size(24, 23)
        Me.btnAddTestGroup.TabIndex = 513
        Me.btnAddTestGroup.Text = "+"
        Me.btnAddTestGroup.UseCompatibleTextRendering = True
        Me.btnAddTestGroup.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(316, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 512
        Me.Label1.Text = "Group"
        '
        'cboBrand
        '
        Me.cboBrand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBrand.Enabled = False
        Me.cboBrand.FormattingEnabled = True
        Me.cboBrand.Location = New System.Drawing.Point(363, 67)
        Me.cboBrand.Name = "cboBrand"
        Me.cboBrand.Size = New System.Drawing.Size(196, 21)
        Me.cboBrand.TabIndex = 511
        '
        'btnUp
        '
        Me.btnUp.Location = New System.Drawing.Point(18, 47)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(50, 23)
        Me.btnUp.TabIndex = 514
        Me.btnUp.Text = "Up"
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnFirst
        '
        Me.btnFirst.Location = New System.Drawing.Point(18, 20)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(50, 23)
        Me.btnFirst.TabIndex = 515
        Me.btnFirst.Text = "First"
        Me.btnFirst.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Location = New System.Drawing.Point(18, 74)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(50, 23)
        Me.btnDown.TabIndex = 516
        Me.btnDown.Text = "Down"
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnLast
        '
        Me.btnLast.Location = New System.Drawing.Point(18, 101)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(50, 23)
        Me.btnLast.TabIndex = 517
        Me.btnLast.Text = "Last"
        Me.btnLast.UseVisualStyleBackColor = True
        '
        'grBxMoveItem
        '
        Me.grBxMoveItem.Controls.Add(Me.btnUp)
        Me.grBxMoveItem.Controls.Add(Me.btnLast)
        Me.grBxMoveItem.Controls.Add(Me.btnFirst)
        Me.grBxMoveItem.Controls.Add(Me.btnDown)
        Me.grBxMoveItem.Location = New System.Drawing.Point(429, 435)
        Me.grBxMoveItem.Name = "grBxMoveItem"
        Me.grBxMoveItem.Size = New System.Drawing.Size(87, 130)
        Me.grBxMoveItem.TabIndex = 518
        Me.grBxMoveItem.TabStop = False
        Me.grBxMoveItem.Text = "Move Item to"
        Me.grBxMoveItem.Visible = False
        '
        'btnInvoice
        '
        Me.btnInvoice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInvoice.Image = My.Resources.Resources.VENTE
        Me.btnInvoice.Location = New System.Drawing.Point(791, 570)
        Me.btnInvoice.Name = "btnInvoice"
        Me.btnInvoice.Size = New System.Drawing.Size(57, 57)
        Me.btnInvoice.TabIndex = 519
        Me.btnInvoice.Text = "Invoice"
        Me.btnInvoice.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnInvoice.UseVisualStyleBackColor = True
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(195, 536)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 520
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'LabTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnInvoice)
        Me.Controls.Add(Me.grBxMoveItem)
        Me.Controls.Add(Me.btnAddTestGroup)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboBrand)
        Me.Controls.Add(Me.btnAddTest)
        Me.Controls.Add(Me.txtSalesmanName)
        Me.Controls.Add(Me.btnSalesman)
        Me.Controls.Add(Me.cboProdType)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.txtSalesmanNo)
        Me.Controls.Add(Me.btnAddClient)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.cboCurrency)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.txtClientName)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtClientNo)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.btnClientsList)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.grBxRegularNssf)
        Me.Controls.Add(Me.lbFamily)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "LabTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.grBxRegularNssf.ResumeLayout(False)
        Me.grBxRegularNssf.PerformLayout()
        Me.grBxMoveItem.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

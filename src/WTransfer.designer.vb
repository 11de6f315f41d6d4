Partial Class WTransfer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim dataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtInvYear = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.lblSlash = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.txtOrderNo = New System.Windows.Forms.TextBox()
        Me.cboOrderNo = New System.Windows.Forms.ComboBox()
        Me.lblOrderNo = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.cboWare1 = New System.Windows.Forms.ComboBox()
        Me.cboEmp = New System.Windows.Forms.ComboBox()
        Me.lblEmpName = New System.Windows.Forms.Label()
        Me.txtTrsRef = New System.Windows.Forms.TextBox()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.cboWare2 = New System.Windows.Forms.ComboBox()
        Me.txtInvNo = New System.Windows.Forms.TextBox()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.txtTrsDate = New System.Windows.Forms.DateTimePicker()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.btnDelOrder = New System.Windows.Forms.Button()
        Me.cboOrder = New System.Windows.Forms.ComboBox()
        Me.btnImportOrder = New System.Windows.Forms.Button()
        Me.lblSent = New System.Windows.Forms.Label()
        Me.btnViewList = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.lblLL1 = New System.Windows.Forms.Label()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnCompareWithOrder = New System.Windows.Forms.Button()
        Me.btnImportPurchase = New System.Windows.Forms.Button()
        Me.txtTotItems = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.lblTotItems = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtTotalTtc = New System.Windows.Forms.TextBox()
        Me.lblTotalTtc = New System.Windows.Forms.Label()
        Me.txtTotalVat = New System.Windows.Forms.TextBox()
        Me.lblTotalVat = New System.Windows.Forms.Label()
        Me.lblLL2 = New System.Windows.Forms.Label()
        Me.lblLL3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.txtTotQty = New System.Windows.Forms.TextBox()
        Me.lblTotQty = New System.Windows.Forms.Label()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.grdDetails = New System.Windows.Forms.DataGridView()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnConfirm = New System.Windows.Forms.Button()
        Me.txtTotalWithVat = New System.Windows.Forms.TextBox()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtInvYear
        '
        Me.txtInvYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvYear.Location = New System.Drawing.Point(539, 4)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.Size = New System.Drawing.Size(70, 22)
        Me.txtInvYear.TabIndex = 448
        Me.txtInvYear.TabStop = False
        Me.txtInvYear.Text = "2000"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 445
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(351, 570)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 441
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(414, 570)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 442
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(256, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 440
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(520, 3)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 24)
        Me.lblSlash.TabIndex = 449
        Me.lblSlash.Text = "/"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.txtOrderNo)
        Me.Panel8.Controls.Add(Me.cboOrderNo)
        Me.Panel8.Controls.Add(Me.lblOrderNo)
        Me.Panel8.Controls.Add(Me.txtRate)
        Me.Panel8.Controls.Add(Me.cboWare1)
        Me.Panel8.Controls.Add(Me.cboEmp)
        Me.Panel8.Controls.Add(Me.lblEmpName)
        Me.Panel8.Controls.Add(Me.txtTrsRef)
        Me.Panel8.Controls.Add(Me.txtInvYear)
        Me.Panel8.Controls.Add(Me.lblFrom)
        Me.Panel8.Controls.Add(Me.cboWare2)
        Me.Panel8.Controls.Add(Me.lblSlash)
        Me.Panel8.Controls.Add(Me.txtInvNo)
        Me.Panel8.Controls.Add(Me.cboCurrency)
        Me.Panel8.Controls.Add(Me.lblDate)
        Me.Panel8.Controls.Add(Me.lblCurrency)
        Me.Panel8.Controls.Add(Me.lblRate)
        Me.Panel8.Controls.Add(Me.txtTrsDate)
        Me.Panel8.Controls.Add(Me.lblTitle)
        Me.Panel8.Controls.Add(Me.Label4)
        Me.Panel8.Controls.Add(Me.lblTo)
        Me.Panel8.Location = New System.Drawing.Point(1, 1)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(943, 86)
        Me.Panel8.TabIndex = 451
        '
        'txtOrderNo
        '
        Me.txtOrderNo.Location = New System.Drawing.Point(400, 32)
        Me.txtOrderNo.Name = "txtOrderNo"
        Me.txtOrderNo.ReadOnly = True
        Me.txtOrderNo.Size = New System.Drawing.Size(185, 20)
        Me.txtOrderNo.TabIndex = 455
        '
        'cboOrderNo
        '
        Me.cboOrderNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrderNo.Enabled = False
        Me.cboOrderNo.FormattingEnabled = True
        Me.cboOrderNo.Location = New System.Drawing.Point(400, 32)
        Me.cboOrderNo.Name = "cboOrderNo"
        Me.cboOrderNo.Size = New System.Drawing.Size(185, 21)
        Me.cboOrderNo.TabIndex = 453
        Me.cboOrderNo.Visible = False
        '
        'lblOrderNo
        '
        Me.lblOrderNo.AutoSize = True
        Me.lblOrderNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrderNo.Location = New System.Drawing.Point(331, 34)
        Me.lblOrderNo.Name = "lblOrderNo"
        Me.lblOrderNo.Size = New System.Drawing.Size(69, 16)
        Me.lblOrderNo.TabIndex = 454
        Me.lblOrderNo.Text = "Order No:"
        Me.lblOrderNo.Visible = False
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(859, 33)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(71, 15)
        Me.txtRate.TabIndex = 288
        Me.txtRate.TabStop = False
        '
        'cboWare1
        '
        Me.cboWare1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWare1.Enabled = False
        Me.cboWare1.FormattingEnabled = True
        Me.cboWare1.Location = New System.Drawing.Point(50, 30)
        Me.cboWare1.Name = "cboWare1"
        Me.cboWare1.Size = New System.Drawing.Size(248, 21)
        Me.cboWare1.TabIndex = 388
        '
        'cboEmp
        '
        Me.cboEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmp.Enabled = False
        Me.cboEmp.FormattingEnabled = True
        Me.cboEmp.Location = New System.Drawing.Point(748, 57)
        Me.cboEmp.Name = "cboEmp"
        Me.cboEmp.Size = New System.Drawing.Size(185, 21)
        Me.cboEmp.TabIndex = 451
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.Location = New System.Drawing.Point(3, 6)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(32, 13)
        Me.lblEmpName.TabIndex = 450
        Me.lblEmpName.Text = "User:"
        '
        'txtTrsRef
        '
        Me.txtTrsRef.BackColor = System.Drawing.SystemColors.Control
        Me.txtTrsRef.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTrsRef.Cursor = System.Windows.Forms.Cursors.No
        Me.txtTrsRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrsRef.ForeColor = System.Drawing.Color.Blue
        Me.txtTrsRef.Location = New System.Drawing.Point(748, 6)
        Me.txtTrsRef.Name = "txtTrsRef"
        Me.txtTrsRef.ReadOnly = True
        Me.txtTrsRef.Size = New System.Drawing.Size(187, 14)
        Me.txtTrsRef.TabIndex = 403
        Me.txtTrsRef.TabStop = False
        Me.txtTrsRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTrsRef.Visible = False
        '
        'lblFrom
        '
        Me.lblFrom.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(4, 32)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(48, 16)
        Me.lblFrom.TabIndex = 390
        Me.lblFrom.Text = "From:"
        Me.lblFrom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboWare2
        '
        Me.cboWare2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWare2.Enabled = False
        Me.cboWare2.FormattingEnabled = True
        Me.cboWare2.Location = New System.Drawing.Point(50, 56)
        Me.cboWare2.Name = "cboWare2"
        Me.cboWare2.Size = New System.Drawing.Size(248, 21)
        Me.cboWare2.TabIndex = 389
        '
        'txtInvNo
        '
        Me.txtInvNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvNo.Location = New System.Drawing.Point(425, 4)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.Size = New System.Drawing.Size(94, 22)
        Me.txtInvNo.TabIndex = 447
        Me.txtInvNo.TabStop = False
        Me.txtInvNo.Text = "0"
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(748, 31)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboCurrency.TabIndex = 1
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(359, 58)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(41, 16)
        Me.lblDate.TabIndex = 246
        Me.lblDate.Text = "Date:"
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(679, 33)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(69, 16)
        Me.lblCurrency.TabIndex = 268
        Me.lblCurrency.Text = "Currency:"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(819, 33)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(41, 16)
        Me.lblRate.TabIndex = 289
        Me.lblRate.Text = "Rate:"
        '
        'txtTrsDate
        '
        Me.txtTrsDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtTrsDate.Enabled = False
        Me.txtTrsDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtTrsDate.Location = New System.Drawing.Point(400, 56)
        Me.txtTrsDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtTrsDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtTrsDate.Name = "txtTrsDate"
        Me.txtTrsDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtTrsDate.Size = New System.Drawing.Size(185, 20)
        Me.txtTrsDate.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(329, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(89, 22)
        Me.lblTitle.TabIndex = 387
        Me.lblTitle.Text = "Transfer"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(649, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 16)
        Me.Label4.TabIndex = 452
        Me.Label4.Text = "Requested By:"
        '
        'lblTo
        '
        Me.lblTo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(7, 58)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(44, 16)
        Me.lblTo.TabIndex = 391
        Me.lblTo.Text = "To:"
        Me.lblTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDelOrder
        '
        Me.btnDelOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelOrder.ForeColor = System.Drawing.Color.Red
        Me.btnDelOrder.Location = New System.Drawing.Point(243, 29)
        Me.btnDelOrder.Name = "btnDelOrder"
        Me.btnDelOrder.Size = New System.Drawing.Size(15, 21)
        Me.btnDelOrder.TabIndex = 394
        Me.btnDelOrder.Text = "X"
        Me.btnDelOrder.UseVisualStyleBackColor = True
        Me.btnDelOrder.Visible = False
        '
        'cboOrder
        '
        Me.cboOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrder.FormattingEnabled = True
        Me.cboOrder.Location = New System.Drawing.Point(100, 29)
        Me.cboOrder.Name = "cboOrder"
        Me.cboOrder.Size = New System.Drawing.Size(141, 21)
        Me.cboOrder.TabIndex = 393
        Me.cboOrder.Visible = False
        '
        'btnImportOrder
        '
        Me.btnImportOrder.Location = New System.Drawing.Point(3, 28)
        Me.btnImportOrder.Name = "btnImportOrder"
        Me.btnImportOrder.Size = New System.Drawing.Size(95, 23)
        Me.btnImportOrder.TabIndex = 392
        Me.btnImportOrder.Text = "Import Order"
        Me.btnImportOrder.UseVisualStyleBackColor = True
        Me.btnImportOrder.Visible = False
        '
        'lblSent
        '
        Me.lblSent.AutoSize = True
        Me.lblSent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSent.ForeColor = System.Drawing.Color.Blue
        Me.lblSent.Location = New System.Drawing.Point(480, 577)
        Me.lblSent.Name = "lblSent"
        Me.lblSent.Size = New System.Drawing.Size(73, 15)
        Me.lblSent.TabIndex = 392
        Me.lblSent.Text = "Confirmed"
        Me.lblSent.Visible = False
        '
        'btnViewList
        '
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(193, 570)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 439
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(565, 570)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 443
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'lblLL1
        '
        Me.lblLL1.AutoSize = True
        Me.lblLL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL1.Location = New System.Drawing.Point(170, 5)
        Me.lblLL1.Name = "lblLL1"
        Me.lblLL1.Size = New System.Drawing.Size(28, 16)
        Me.lblLL1.TabIndex = 282
        Me.lblLL1.Text = "L.L."
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(628, 570)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 444
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnCompareWithOrder)
        Me.Panel1.Controls.Add(Me.btnImportPurchase)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Controls.Add(Me.btnDelOrder)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtNote)
        Me.Panel1.Controls.Add(Me.cboOrder)
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.btnImportOrder)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.txtTotQty)
        Me.Panel1.Controls.Add(Me.lblTotQty)
        Me.Panel1.Location = New System.Drawing.Point(2, 480)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(940, 84)
        Me.Panel1.TabIndex = 452
        '
        'btnCompareWithOrder
        '
        Me.btnCompareWithOrder.Location = New System.Drawing.Point(99, 55)
        Me.btnCompareWithOrder.Name = "btnCompareWithOrder"
        Me.btnCompareWithOrder.Size = New System.Drawing.Size(141, 23)
        Me.btnCompareWithOrder.TabIndex = 437
        Me.btnCompareWithOrder.Text = "Compare with Order"
        Me.btnCompareWithOrder.UseVisualStyleBackColor = True
        Me.btnCompareWithOrder.Visible = False
        '
        'btnImportPurchase
        '
        Me.btnImportPurchase.Location = New System.Drawing.Point(3, 55)
        Me.btnImportPurchase.Name = "btnImportPurchase"
        Me.btnImportPurchase.Size = New System.Drawing.Size(95, 23)
        Me.btnImportPurchase.TabIndex = 436
        Me.btnImportPurchase.Text = "Import Purchase"
        Me.btnImportPurchase.UseVisualStyleBackColor = True
        Me.btnImportPurchase.Visible = False
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(51, 3)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(66, 19)
        Me.txtTotItems.TabIndex = 430
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(237, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 20)
        Me.Label3.TabIndex = 435
        Me.Label3.Text = "Note :"
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtNote.ForeColor = System.Drawing.Color.Red
        Me.txtNote.Location = New System.Drawing.Point(289, 3)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(432, 75)
        Me.txtNote.TabIndex = 434
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(0, 1)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(53, 20)
        Me.lblTotItems.TabIndex = 431
        Me.lblTotItems.Text = "Items:"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.txtTotalTtc)
        Me.Panel6.Controls.Add(Me.lblTotalTtc)
        Me.Panel6.Controls.Add(Me.txtTotalVat)
        Me.Panel6.Controls.Add(Me.lblTotalVat)
        Me.Panel6.Controls.Add(Me.lblLL2)
        Me.Panel6.Controls.Add(Me.lblLL3)
        Me.Panel6.Controls.Add(Me.txtTotal)
        Me.Panel6.Controls.Add(Me.lblTotal)
        Me.Panel6.Controls.Add(Me.lblLL1)
        Me.Panel6.Location = New System.Drawing.Point(725, 1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(210, 79)
        Me.Panel6.TabIndex = 433
        '
        'txtTotalTtc
        '
        Me.txtTotalTtc.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalTtc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTtc.Location = New System.Drawing.Point(72, 51)
        Me.txtTotalTtc.Name = "txtTotalTtc"
        Me.txtTotalTtc.ReadOnly = True
        Me.txtTotalTtc.Size = New System.Drawing.Size(98, 22)
        Me.txtTotalTtc.TabIndex = 287
        Me.txtTotalTtc.TabStop = False
        Me.txtTotalTtc.Text = "0"
        Me.txtTotalTtc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalTtc
        '
        Me.lblTotalTtc.AutoSize = True
        Me.lblTotalTtc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTtc.Location = New System.Drawing.Point(2, 54)
        Me.lblTotalTtc.Name = "lblTotalTtc"
        Me.lblTotalTtc.Size = New System.Drawing.Size(72, 16)
        Me.lblTotalTtc.TabIndex = 286
        Me.lblTotalTtc.Text = "Total TTC:"
        '
        'txtTotalVat
        '
        Me.txtTotalVat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalVat.Location = New System.Drawing.Point(72, 27)
        Me.txtTotalVat.Name = "txtTotalVat"
        Me.txtTotalVat.ReadOnly = True
        Me.txtTotalVat.Size = New System.Drawing.Size(98, 22)
        Me.txtTotalVat.TabIndex = 284
        Me.txtTotalVat.TabStop = False
        Me.txtTotalVat.Text = "0"
        Me.txtTotalVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalVat
        '
        Me.lblTotalVat.AutoSize = True
        Me.lblTotalVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVat.Location = New System.Drawing.Point(35, 30)
        Me.lblTotalVat.Name = "lblTotalVat"
        Me.lblTotalVat.Size = New System.Drawing.Size(38, 16)
        Me.lblTotalVat.TabIndex = 283
        Me.lblTotalVat.Text = "VAT:"
        '
        'lblLL2
        '
        Me.lblLL2.AutoSize = True
        Me.lblLL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL2.Location = New System.Drawing.Point(170, 30)
        Me.lblLL2.Name = "lblLL2"
        Me.lblLL2.Size = New System.Drawing.Size(28, 16)
        Me.lblLL2.TabIndex = 285
        Me.lblLL2.Text = "L.L."
        '
        'lblLL3
        '
        Me.lblLL3.AutoSize = True
        Me.lblLL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL3.Location = New System.Drawing.Point(170, 54)
        Me.lblLL3.Name = "lblLL3"
        Me.lblLL3.Size = New System.Drawing.Size(28, 16)
        Me.lblLL3.TabIndex = 288
        Me.lblLL3.Text = "L.L."
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(72, 2)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(98, 22)
        Me.txtTotal.TabIndex = 281
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(32, 5)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(42, 16)
        Me.lblTotal.TabIndex = 276
        Me.lblTotal.Text = "Total:"
        '
        'txtTotQty
        '
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQty.Location = New System.Drawing.Point(158, 4)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(73, 19)
        Me.txtTotQty.TabIndex = 428
        Me.txtTotQty.TabStop = False
        Me.txtTotQty.Text = "0"
        '
        'lblTotQty
        '
        Me.lblTotQty.AutoSize = True
        Me.lblTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotQty.Location = New System.Drawing.Point(119, 3)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(41, 20)
        Me.lblTotQty.TabIndex = 429
        Me.lblTotQty.Text = "Qty :"
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(477, 602)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 450
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(67, 570)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 437
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'grdDetails
        '
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToResizeRows = False
        Me.grdDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        dataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        dataGridViewCellStyle88.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle88.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle88.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle88.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle88.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle88
        Me.grdDetails.ColumnHeadersHeight = 30
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdDetails.Location = New System.Drawing.Point(2, 89)
        Me.grdDetails.MultiSelect = False
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.ReadOnly = True
        Me.grdDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetails.ShowCellErrors = False
        Me.grdDetails.ShowCellToolTips = False
        Me.grdDetails.ShowEditingIcon = False
        Me.grdDetails.ShowRowErrors = False
        Me.grdDetails.Size = New System.Drawing.Size(939, 388)
        Me.grdDetails.TabIndex = 446
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(4, 570)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 436
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 570)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 438
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnConfirm
        '
        Me.btnConfirm.Image = My.Resources.Resources.CloseCash
        Me.btnConfirm.Location = New System.Drawing.Point(696, 570)
        Me.btnConfirm.Name = "btnConfirm"
        Me.btnConfirm.Size = New System.Drawing.Size(61, 57)
        Me.btnConfirm.TabIndex = 453
        Me.btnConfirm.Text = "Confirm"
        Me.btnConfirm.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnConfirm.UseVisualStyleBackColor = True
        Me.btnConfirm.Visible = False
        '
        'txtTotalWithVat
        '
        Me.txtTotalWithVat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalWithVat.Enabled = False
        Me.txtTotalWithVat.Location = New System.Drawing.Point(803, 442)
        Me.txtTotalWithVat.Name = "txtTotalWithVat"
        Me.txtTotalWithVat.ReadOnly = True
        Me.txtTotalWithVat.Size = New System.Drawing.Size(80, 20)
        Me.txtTotalWithVat.TabIndex = 461
        Me.txtTotalWithVat.Text = "0"
        Me.txtTotalWithVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(787, 600)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 462
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'WTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.lblSent)
        Me.Controls.Add(Me.btnConfirm)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.txtTotalWithVat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "WTransfer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

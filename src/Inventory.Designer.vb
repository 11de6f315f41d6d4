Partial Class Inventory
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle32 As New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdDetails = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblFirstSecondInv = New System.Windows.Forms.Label()
        Me.lblEmpName = New System.Windows.Forms.Label()
        Me.cboWarehouse = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtInvNo = New System.Windows.Forms.TextBox()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.lblSlash = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.txtComDate = New System.Windows.Forms.DateTimePicker()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.txtInvYear = New System.Windows.Forms.TextBox()
        Me.btnInventoryList = New System.Windows.Forms.Button()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.txtInventoryName = New System.Windows.Forms.TextBox()
        Me.txtInventoryNo = New System.Windows.Forms.TextBox()
        Me.txtInvTypeNo = New System.Windows.Forms.TextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnBarcode = New System.Windows.Forms.Button()
        Me.btnBasket = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnViewList = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtTotCostTHT = New System.Windows.Forms.TextBox()
        Me.lblSale = New System.Windows.Forms.Label()
        Me.lblLL1 = New System.Windows.Forms.Label()
        Me.txtTotSaleTHT = New System.Windows.Forms.TextBox()
        Me.lblLL2 = New System.Windows.Forms.Label()
        Me.txtTotSaleVAT = New System.Windows.Forms.TextBox()
        Me.txtTotCostVAT = New System.Windows.Forms.TextBox()
        Me.lblCost = New System.Windows.Forms.Label()
        Me.lblLL3 = New System.Windows.Forms.Label()
        Me.lblTotTTC = New System.Windows.Forms.Label()
        Me.txtTotSaleTTC = New System.Windows.Forms.TextBox()
        Me.txtTotCostTTC = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTotalVAT = New System.Windows.Forms.Label()
        Me.lblTotQty = New System.Windows.Forms.Label()
        Me.lblExpdate = New System.Windows.Forms.Label()
        Me.lblAttention = New System.Windows.Forms.Label()
        Me.txtTotItems = New System.Windows.Forms.TextBox()
        Me.lblTotItems = New System.Windows.Forms.Label()
        Me.txtTotQty = New System.Windows.Forms.TextBox()
        Me.lblQtystock = New System.Windows.Forms.Label()
        Me.txtQtyStock = New System.Windows.Forms.TextBox()
        Me.lblLocked = New System.Windows.Forms.Label()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdDetails
        '
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToResizeRows = False
        Me.grdDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDetails.CausesValidation = False
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.grdDetails.ColumnHeadersHeight = 30
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdDetails.Location = New System.Drawing.Point(1, 94)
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
        Me.grdDetails.Size = New System.Drawing.Size(942, 363)
        Me.grdDetails.TabIndex = 253
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lblFirstSecondInv)
        Me.Panel2.Controls.Add(Me.lblEmpName)
        Me.Panel2.Controls.Add(Me.cboWarehouse)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtInvNo)
        Me.Panel2.Controls.Add(Me.txtReference)
        Me.Panel2.Controls.Add(Me.lblNumber)
        Me.Panel2.Controls.Add(Me.lblSlash)
        Me.Panel2.Controls.Add(Me.lblDate)
        Me.Panel2.Controls.Add(Me.lblReference)
        Me.Panel2.Controls.Add(Me.txtRate)
        Me.Panel2.Controls.Add(Me.lblRate)
        Me.Panel2.Controls.Add(Me.txtComDate)
        Me.Panel2.Controls.Add(Me.cboCurrency)
        Me.Panel2.Controls.Add(Me.txtInvYear)
        Me.Panel2.Controls.Add(Me.btnInventoryList)
        Me.Panel2.Controls.Add(Me.lblCurrency)
        Me.Panel2.Controls.Add(Me.txtInventoryName)
        Me.Panel2.Controls.Add(Me.txtInventoryNo)
        Me.Panel2.Controls.Add(Me.txtInvTypeNo)
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(943, 87)
        Me.Panel2.TabIndex = 257
        '
        'lblFirstSecondInv
        '
        Me.lblFirstSecondInv.AutoSize = True
        Me.lblFirstSecondInv.Location = New System.Drawing.Point(283, 10)
        Me.lblFirstSecondInv.Name = "lblFirstSecondInv"
        Me.lblFirstSecondInv.Size = New System.Drawing.Size(52, 13)
        Me.lblFirstSecondInv.TabIndex = 324
        Me.lblFirstSecondInv.Text = "First Time"
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.Location = New System.Drawing.Point(690, 6)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(56, 13)
        Me.lblEmpName.TabIndex = 323
        Me.lblEmpName.Text = "Employee:"
        '
        'cboWarehouse
        '
        Me.cboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarehouse.Enabled = False
        Me.cboWarehouse.FormattingEnabled = True
        Me.cboWarehouse.Location = New System.Drawing.Point(77, 33)
        Me.cboWarehouse.Name = "cboWarehouse"
        Me.cboWarehouse.Size = New System.Drawing.Size(204, 21)
        Me.cboWarehouse.TabIndex = 321
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 16)
        Me.Label1.TabIndex = 322
        Me.Label1.Text = "Warehouse:"
        '
        'txtInvNo
        '
        Me.txtInvNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvNo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtInvNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtInvNo.Location = New System.Drawing.Point(359, 27)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.Size = New System.Drawing.Size(89, 22)
        Me.txtInvNo.TabIndex = 133
        Me.txtInvNo.TabStop = False
        Me.txtInvNo.Text = "0"
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.SystemColors.Window
        Me.txtReference.Location = New System.Drawing.Point(77, 59)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(204, 20)
        Me.txtReference.TabIndex = 11
        '
        'lblNumber
        '
        Me.lblNumber.AutoSize = True
        Me.lblNumber.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(420, 3)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(98, 22)
        Me.lblNumber.TabIndex = 131
        Me.lblNumber.Text = "Inventory"
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(448, 27)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 22)
        Me.lblSlash.TabIndex = 195
        Me.lblSlash.Text = "/"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(709, 31)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(39, 16)
        Me.lblDate.TabIndex = 104
        Me.lblDate.Text = "Date:"
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReference.Location = New System.Drawing.Point(8, 60)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(70, 16)
        Me.lblReference.TabIndex = 160
        Me.lblReference.Text = "Reference:"
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(859, 60)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(66, 15)
        Me.txtRate.TabIndex = 189
        Me.txtRate.Text = "1.00"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(819, 60)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(39, 16)
        Me.lblRate.TabIndex = 192
        Me.lblRate.Text = "Rate:"
        '
        'txtComDate
        '
        Me.txtComDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtComDate.Enabled = False
        Me.txtComDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtComDate.Location = New System.Drawing.Point(751, 29)
        Me.txtComDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtComDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtComDate.Name = "txtComDate"
        Me.txtComDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtComDate.Size = New System.Drawing.Size(185, 20)
        Me.txtComDate.TabIndex = 193
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(751, 57)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboCurrency.TabIndex = 12
        '
        'txtInvYear
        '
        Me.txtInvYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvYear.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtInvYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtInvYear.Location = New System.Drawing.Point(467, 27)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.Size = New System.Drawing.Size(55, 22)
        Me.txtInvYear.TabIndex = 194
        Me.txtInvYear.TabStop = False
        Me.txtInvYear.Text = "2000"
        '
        'btnInventoryList
        '
        Me.btnInventoryList.Enabled = False
        Me.btnInventoryList.Location = New System.Drawing.Point(2, 6)
        Me.btnInventoryList.Name = "btnInventoryList"
        Me.btnInventoryList.Size = New System.Drawing.Size(71, 23)
        Me.btnInventoryList.TabIndex = 143
        Me.btnInventoryList.Text = "Inventory"
        Me.btnInventoryList.UseVisualStyleBackColor = True
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(684, 60)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(64, 16)
        Me.lblCurrency.TabIndex = 161
        Me.lblCurrency.Text = "Currency:"
        '
        'txtInventoryName
        '
        Me.txtInventoryName.BackColor = System.Drawing.SystemColors.Window
        Me.txtInventoryName.Location = New System.Drawing.Point(77, 7)
        Me.txtInventoryName.Name = "txtInventoryName"
        Me.txtInventoryName.ReadOnly = True
        Me.txtInventoryName.Size = New System.Drawing.Size(204, 20)
        Me.txtInventoryName.TabIndex = 113
        Me.txtInventoryName.TabStop = False
        '
        'txtInventoryNo
        '
        Me.txtInventoryNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtInventoryNo.Enabled = False
        Me.txtInventoryNo.Location = New System.Drawing.Point(209, 7)
        Me.txtInventoryNo.Name = "txtInventoryNo"
        Me.txtInventoryNo.ReadOnly = True
        Me.txtInventoryNo.Size = New System.Drawing.Size(58, 20)
        Me.txtInventoryNo.TabIndex = 142
        Me.txtInventoryNo.TabStop = False
        '
        'txtInvTypeNo
        '
        Me.txtInvTypeNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvTypeNo.Enabled = False
        Me.txtInvTypeNo.Location = New System.Drawing.Point(258, 7)
        Me.txtInvTypeNo.Name = "txtInvTypeNo"
        Me.txtInvTypeNo.ReadOnly = True
        Me.txtInvTypeNo.Size = New System.Drawing.Size(19, 20)
        Me.txtInvTypeNo.TabIndex = 325
        Me.txtInvTypeNo.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(131, 569)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 260
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(5, 569)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 258
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(68, 569)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 259
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnBarcode
        '
        Me.btnBarcode.Image = My.Resources.Resources.PRINTBC
        Me.btnBarcode.Location = New System.Drawing.Point(320, 569)
        Me.btnBarcode.Name = "btnBarcode"
        Me.btnBarcode.Size = New System.Drawing.Size(57, 57)
        Me.btnBarcode.TabIndex = 270
        Me.btnBarcode.Text = "&Barcode"
        Me.btnBarcode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBarcode.UseVisualStyleBackColor = True
        '
        'btnBasket
        '
        Me.btnBasket.Image = My.Resources.Resources.Basket
        Me.btnBasket.Location = New System.Drawing.Point(383, 569)
        Me.btnBasket.Name = "btnBasket"
        Me.btnBasket.Size = New System.Drawing.Size(57, 57)
        Me.btnBasket.TabIndex = 269
        Me.btnBasket.Text = "Basket"
        Me.btnBasket.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBasket.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(617, 603)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 268
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(768, 569)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 266
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(705, 569)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 265
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(554, 569)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 264
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(491, 569)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 263
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(257, 569)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 261
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(882, 569)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 267
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnViewList
        '
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(194, 569)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 262
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtNote)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.lblTotQty)
        Me.Panel1.Controls.Add(Me.lblExpdate)
        Me.Panel1.Controls.Add(Me.lblAttention)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.txtTotQty)
        Me.Panel1.Controls.Add(Me.lblQtystock)
        Me.Panel1.Controls.Add(Me.txtQtyStock)
        Me.Panel1.Location = New System.Drawing.Point(1, 463)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 100)
        Me.Panel1.TabIndex = 271
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtNote.ForeColor = System.Drawing.Color.Red
        Me.txtNote.Location = New System.Drawing.Point(177, 42)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(457, 52)
        Me.txtNote.TabIndex = 438
        Me.txtNote.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(137, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 439
        Me.Label3.Text = "Note:"
        Me.Label3.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.txtTotCostTHT)
        Me.Panel3.Controls.Add(Me.lblSale)
        Me.Panel3.Controls.Add(Me.lblLL1)
        Me.Panel3.Controls.Add(Me.txtTotSaleTHT)
        Me.Panel3.Controls.Add(Me.lblLL2)
        Me.Panel3.Controls.Add(Me.txtTotSaleVAT)
        Me.Panel3.Controls.Add(Me.txtTotCostVAT)
        Me.Panel3.Controls.Add(Me.lblCost)
        Me.Panel3.Controls.Add(Me.lblLL3)
        Me.Panel3.Controls.Add(Me.lblTotTTC)
        Me.Panel3.Controls.Add(Me.txtTotSaleTTC)
        Me.Panel3.Controls.Add(Me.txtTotCostTTC)
        Me.Panel3.Controls.Add(Me.lblTotal)
        Me.Panel3.Controls.Add(Me.lblTotalVAT)
        Me.Panel3.Location = New System.Drawing.Point(637, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(302, 95)
        Me.Panel3.TabIndex = 334
        '
        'txtTotCostTHT
        '
        Me.txtTotCostTHT.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotCostTHT.Location = New System.Drawing.Point(71, 24)
        Me.txtTotCostTHT.Name = "txtTotCostTHT"
        Me.txtTotCostTHT.ReadOnly = True
        Me.txtTotCostTHT.Size = New System.Drawing.Size(89, 20)
        Me.txtTotCostTHT.TabIndex = 178
        Me.txtTotCostTHT.Text = "0"
        Me.txtTotCostTHT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSale
        '
        Me.lblSale.AutoSize = True
        Me.lblSale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSale.Location = New System.Drawing.Point(190, 5)
        Me.lblSale.Name = "lblSale"
        Me.lblSale.Size = New System.Drawing.Size(34, 16)
        Me.lblSale.TabIndex = 333
        Me.lblSale.Text = "Sale"
        '
        'lblLL1
        '
        Me.lblLL1.AutoSize = True
        Me.lblLL1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL1.Location = New System.Drawing.Point(253, 26)
        Me.lblLL1.Name = "lblLL1"
        Me.lblLL1.Size = New System.Drawing.Size(30, 16)
        Me.lblLL1.TabIndex = 179
        Me.lblLL1.Text = "L.L."
        '
        'txtTotSaleTHT
        '
        Me.txtTotSaleTHT.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotSaleTHT.Location = New System.Drawing.Point(162, 24)
        Me.txtTotSaleTHT.Name = "txtTotSaleTHT"
        Me.txtTotSaleTHT.ReadOnly = True
        Me.txtTotSaleTHT.Size = New System.Drawing.Size(89, 20)
        Me.txtTotSaleTHT.TabIndex = 332
        Me.txtTotSaleTHT.Text = "0"
        Me.txtTotSaleTHT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLL2
        '
        Me.lblLL2.AutoSize = True
        Me.lblLL2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL2.Location = New System.Drawing.Point(253, 47)
        Me.lblLL2.Name = "lblLL2"
        Me.lblLL2.Size = New System.Drawing.Size(30, 16)
        Me.lblLL2.TabIndex = 177
        Me.lblLL2.Text = "L.L."
        '
        'txtTotSaleVAT
        '
        Me.txtTotSaleVAT.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotSaleVAT.Location = New System.Drawing.Point(162, 45)
        Me.txtTotSaleVAT.Name = "txtTotSaleVAT"
        Me.txtTotSaleVAT.ReadOnly = True
        Me.txtTotSaleVAT.Size = New System.Drawing.Size(89, 20)
        Me.txtTotSaleVAT.TabIndex = 331
        Me.txtTotSaleVAT.Text = "0"
        Me.txtTotSaleVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotCostVAT
        '
        Me.txtTotCostVAT.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotCostVAT.Location = New System.Drawing.Point(71, 45)
        Me.txtTotCostVAT.Name = "txtTotCostVAT"
        Me.txtTotCostVAT.ReadOnly = True
        Me.txtTotCostVAT.Size = New System.Drawing.Size(89, 20)
        Me.txtTotCostVAT.TabIndex = 176
        Me.txtTotCostVAT.Text = "0"
        Me.txtTotCostVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCost
        '
        Me.lblCost.AutoSize = True
        Me.lblCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCost.Location = New System.Drawing.Point(97, 5)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(35, 16)
        Me.lblCost.TabIndex = 330
        Me.lblCost.Text = "Cost"
        '
        'lblLL3
        '
        Me.lblLL3.AutoSize = True
        Me.lblLL3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL3.Location = New System.Drawing.Point(253, 67)
        Me.lblLL3.Name = "lblLL3"
        Me.lblLL3.Size = New System.Drawing.Size(30, 16)
        Me.lblLL3.TabIndex = 175
        Me.lblLL3.Text = "L.L."
        '
        'lblTotTTC
        '
        Me.lblTotTTC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotTTC.Location = New System.Drawing.Point(3, 68)
        Me.lblTotTTC.Name = "lblTotTTC"
        Me.lblTotTTC.Size = New System.Drawing.Size(66, 16)
        Me.lblTotTTC.TabIndex = 328
        Me.lblTotTTC.Text = "Total TTC:"
        Me.lblTotTTC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotSaleTTC
        '
        Me.txtTotSaleTTC.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotSaleTTC.Location = New System.Drawing.Point(162, 66)
        Me.txtTotSaleTTC.Name = "txtTotSaleTTC"
        Me.txtTotSaleTTC.ReadOnly = True
        Me.txtTotSaleTTC.Size = New System.Drawing.Size(89, 20)
        Me.txtTotSaleTTC.TabIndex = 174
        Me.txtTotSaleTTC.Text = "0"
        Me.txtTotSaleTTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotCostTTC
        '
        Me.txtTotCostTTC.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotCostTTC.Location = New System.Drawing.Point(71, 66)
        Me.txtTotCostTTC.Name = "txtTotCostTTC"
        Me.txtTotCostTTC.ReadOnly = True
        Me.txtTotCostTTC.Size = New System.Drawing.Size(89, 20)
        Me.txtTotCostTTC.TabIndex = 329
        Me.txtTotCostTTC.Text = "0"
        Me.txtTotCostTTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(4, 26)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(65, 16)
        Me.lblTotal.TabIndex = 173
        Me.lblTotal.Text = "Total THT:"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalVAT
        '
        Me.lblTotalVAT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVAT.Location = New System.Drawing.Point(4, 47)
        Me.lblTotalVAT.Name = "lblTotalVAT"
        Me.lblTotalVAT.Size = New System.Drawing.Size(65, 16)
        Me.lblTotalVAT.TabIndex = 171
        Me.lblTotalVAT.Text = "Total VAT:"
        Me.lblTotalVAT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotQty
        '
        Me.lblTotQty.AutoSize = True
        Me.lblTotQty.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotQty.Location = New System.Drawing.Point(7, 5)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(75, 16)
        Me.lblTotQty.TabIndex = 209
        Me.lblTotQty.Text = "Total Qtys :"
        '
        'lblExpdate
        '
        Me.lblExpdate.AutoSize = True
        Me.lblExpdate.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpdate.ForeColor = System.Drawing.Color.Red
        Me.lblExpdate.Location = New System.Drawing.Point(134, 2)
        Me.lblExpdate.Name = "lblExpdate"
        Me.lblExpdate.Size = New System.Drawing.Size(71, 19)
        Me.lblExpdate.TabIndex = 215
        Me.lblExpdate.Text = "Message"
        Me.lblExpdate.Visible = False
        '
        'lblAttention
        '
        Me.lblAttention.AutoSize = True
        Me.lblAttention.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttention.ForeColor = System.Drawing.Color.Red
        Me.lblAttention.Location = New System.Drawing.Point(134, 20)
        Me.lblAttention.Name = "lblAttention"
        Me.lblAttention.Size = New System.Drawing.Size(71, 19)
        Me.lblAttention.TabIndex = 214
        Me.lblAttention.Text = "Message"
        Me.lblAttention.Visible = False
        '
        'txtTotItems
        '
        Me.txtTotItems.Location = New System.Drawing.Point(82, 25)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(46, 20)
        Me.txtTotItems.TabIndex = 210
        Me.txtTotItems.Text = "0"
        Me.txtTotItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(4, 26)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(79, 16)
        Me.lblTotItems.TabIndex = 211
        Me.lblTotItems.Text = "Total Items :"
        '
        'txtTotQty
        '
        Me.txtTotQty.Location = New System.Drawing.Point(82, 3)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(46, 20)
        Me.txtTotQty.TabIndex = 208
        Me.txtTotQty.Text = "0"
        Me.txtTotQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQtystock
        '
        Me.lblQtystock.AutoSize = True
        Me.lblQtystock.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtystock.ForeColor = System.Drawing.Color.Black
        Me.lblQtystock.Location = New System.Drawing.Point(7, 69)
        Me.lblQtystock.Name = "lblQtystock"
        Me.lblQtystock.Size = New System.Drawing.Size(95, 16)
        Me.lblQtystock.TabIndex = 165
        Me.lblQtystock.Text = "Qty in Stock:"
        Me.lblQtystock.Visible = False
        '
        'txtQtyStock
        '
        Me.txtQtyStock.BackColor = System.Drawing.SystemColors.Control
        Me.txtQtyStock.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtQtyStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyStock.ForeColor = System.Drawing.Color.Black
        Me.txtQtyStock.Location = New System.Drawing.Point(102, 69)
        Me.txtQtyStock.Name = "txtQtyStock"
        Me.txtQtyStock.ReadOnly = True
        Me.txtQtyStock.Size = New System.Drawing.Size(61, 16)
        Me.txtQtyStock.TabIndex = 164
        Me.txtQtyStock.TabStop = False
        Me.txtQtyStock.Text = "0"
        Me.txtQtyStock.Visible = False
        '
        'lblLocked
        '
        Me.lblLocked.AutoSize = True
        Me.lblLocked.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocked.ForeColor = System.Drawing.Color.Red
        Me.lblLocked.Location = New System.Drawing.Point(629, 578)
        Me.lblLocked.Name = "lblLocked"
        Me.lblLocked.Size = New System.Drawing.Size(50, 16)
        Me.lblLocked.TabIndex = 330
        Me.lblLocked.Text = "Locked"
        '
        'Inventory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblLocked)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnBarcode)
        Me.Controls.Add(Me.btnBasket)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.grdDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Inventory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

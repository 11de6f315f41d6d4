Partial Class Proforma
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Vous pouvez la modifier à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ckBxWSale = New System.Windows.Forms.CheckBox()
        Me.lblTotQty = New System.Windows.Forms.Label()
        Me.txtTotQty = New System.Windows.Forms.TextBox()
        Me.lblTotItems = New System.Windows.Forms.Label()
        Me.txtTotItems = New System.Windows.Forms.TextBox()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnViewList = New System.Windows.Forms.Button()
        Me.txtProformaNo = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.grdDetails = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtClientNo = New System.Windows.Forms.TextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtProformaDate = New System.Windows.Forms.DateTimePicker()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.btnClientsList = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblEmpName = New System.Windows.Forms.Label()
        Me.lblSlash = New System.Windows.Forms.Label()
        Me.txtProformaYear = New System.Windows.Forms.TextBox()
        Me.txtSalesmanName = New System.Windows.Forms.TextBox()
        Me.btnSalesman = New System.Windows.Forms.Button()
        Me.txtSalesmanNo = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.nupGlobalDisc = New System.Windows.Forms.NumericUpDown()
        Me.txtTotalVAT = New System.Windows.Forms.TextBox()
        Me.txtTotalTTC = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblTotalTTC = New System.Windows.Forms.Label()
        Me.lblTotalVAT = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblGlobalDisc = New System.Windows.Forms.Label()
        Me.lblGlobalDiscPer = New System.Windows.Forms.Label()
        Me.lblLL1 = New System.Windows.Forms.Label()
        Me.lblLL2 = New System.Windows.Forms.Label()
        Me.lblLL3 = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnAddClient = New System.Windows.Forms.Button()
        Me.btnInteract = New System.Windows.Forms.Button()
        Me.btnAlternative = New System.Windows.Forms.Button()
        Me.btnTreatment = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtFee = New System.Windows.Forms.TextBox()
        Me.txtDoctorName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblDoctor = New System.Windows.Forms.Label()
        Me.btnAvailable = New System.Windows.Forms.Button()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.ckA4 = New System.Windows.Forms.CheckBox()
        Me.PanelClientInfo = New System.Windows.Forms.Panel()
        Me.txtFinancialNo = New System.Windows.Forms.TextBox()
        Me.txtAge = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPhoneNo = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtSalesmanPcId = New System.Windows.Forms.TextBox()
        Me.lblSalesmanPcId = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.PanelClientInfo.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.ckBxWSale)
        Me.Panel1.Controls.Add(Me.lblTotQty)
        Me.Panel1.Controls.Add(Me.txtTotQty)
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Location = New System.Drawing.Point(2, 435)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(185, 130)
        Me.Panel1.TabIndex = 464
        '
        'ckBxWSale
        '
        Me.ckBxWSale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckBxWSale.AutoSize = True
        Me.ckBxWSale.Enabled = False
        Me.ckBxWSale.Location = New System.Drawing.Point(97, 98)
        Me.ckBxWSale.Name = "ckBxWSale"
        Me.ckBxWSale.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWSale.TabIndex = 470
        Me.ckBxWSale.Text = "Whole Sale"
        Me.ckBxWSale.UseVisualStyleBackColor = True
        Me.ckBxWSale.Visible = False
        '
        'lblTotQty
        '
        Me.lblTotQty.AutoSize = True
        Me.lblTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotQty.Location = New System.Drawing.Point(16, 39)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(38, 17)
        Me.lblTotQty.TabIndex = 443
        Me.lblTotQty.Text = "Qty:"
        '
        'txtTotQty
        '
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQty.Location = New System.Drawing.Point(57, 41)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(50, 16)
        Me.txtTotQty.TabIndex = 442
        Me.txtTotQty.TabStop = False
        Me.txtTotQty.Text = "0"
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
        Me.btnMoveLast.TabIndex = 461
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnViewList
        '
        Me.btnViewList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(193, 570)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 463
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'txtProformaNo
        '
        Me.txtProformaNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProformaNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtProformaNo.Cursor = System.Windows.Forms.Cursors.No
        Me.txtProformaNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProformaNo.Location = New System.Drawing.Point(454, 3)
        Me.txtProformaNo.Name = "txtProformaNo"
        Me.txtProformaNo.ReadOnly = True
        Me.txtProformaNo.Size = New System.Drawing.Size(80, 22)
        Me.txtProformaNo.TabIndex = 389
        Me.txtProformaNo.TabStop = False
        Me.txtProformaNo.Text = "1"
        Me.txtProformaNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(292, -3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(128, 31)
        Me.lblTitle.TabIndex = 388
        Me.lblTitle.Text = "Proforma"
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(595, 570)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 460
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
        Me.txtRecordPosition.TabIndex = 462
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(360, 570)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 458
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
        Me.btnMovePrevious.TabIndex = 459
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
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
        Me.grdDetails.Location = New System.Drawing.Point(1, 94)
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
        Me.grdDetails.Size = New System.Drawing.Size(942, 337)
        Me.grdDetails.TabIndex = 457
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 456
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtClientNo
        '
        Me.txtClientNo.Location = New System.Drawing.Point(279, 40)
        Me.txtClientNo.Name = "txtClientNo"
        Me.txtClientNo.ReadOnly = True
        Me.txtClientNo.Size = New System.Drawing.Size(58, 20)
        Me.txtClientNo.TabIndex = 455
        Me.txtClientNo.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 570)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 454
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
        Me.btnNew.TabIndex = 452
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
        Me.btnModify.TabIndex = 453
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        Me.lblDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(426, 70)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(41, 16)
        Me.lblDate.TabIndex = 451
        Me.lblDate.Text = "Date:"
        '
        'txtProformaDate
        '
        Me.txtProformaDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProformaDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtProformaDate.Enabled = False
        Me.txtProformaDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtProformaDate.Location = New System.Drawing.Point(467, 68)
        Me.txtProformaDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtProformaDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtProformaDate.Name = "txtProformaDate"
        Me.txtProformaDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtProformaDate.Size = New System.Drawing.Size(185, 20)
        Me.txtProformaDate.TabIndex = 450
        '
        'txtClientName
        '
        Me.txtClientName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClientName.BackColor = System.Drawing.SystemColors.Window
        Me.txtClientName.Location = New System.Drawing.Point(77, 40)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.ReadOnly = True
        Me.txtClientName.Size = New System.Drawing.Size(262, 20)
        Me.txtClientName.TabIndex = 449
        Me.txtClientName.TabStop = False
        '
        'btnClientsList
        '
        Me.btnClientsList.Enabled = False
        Me.btnClientsList.Location = New System.Drawing.Point(4, 38)
        Me.btnClientsList.Name = "btnClientsList"
        Me.btnClientsList.Size = New System.Drawing.Size(69, 23)
        Me.btnClientsList.TabIndex = 448
        Me.btnClientsList.Text = "C&lient"
        Me.btnClientsList.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.lblEmpName)
        Me.Panel7.Controls.Add(Me.lblSlash)
        Me.Panel7.Controls.Add(Me.txtProformaYear)
        Me.Panel7.Controls.Add(Me.txtProformaNo)
        Me.Panel7.Controls.Add(Me.lblTitle)
        Me.Panel7.Location = New System.Drawing.Point(1, 1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(943, 30)
        Me.Panel7.TabIndex = 447
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.Location = New System.Drawing.Point(5, 7)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(32, 13)
        Me.lblEmpName.TabIndex = 482
        Me.lblEmpName.Text = "User:"
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(535, 3)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 24)
        Me.lblSlash.TabIndex = 391
        Me.lblSlash.Text = "/"
        '
        'txtProformaYear
        '
        Me.txtProformaYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProformaYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtProformaYear.Cursor = System.Windows.Forms.Cursors.No
        Me.txtProformaYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProformaYear.Location = New System.Drawing.Point(550, 2)
        Me.txtProformaYear.Name = "txtProformaYear"
        Me.txtProformaYear.ReadOnly = True
        Me.txtProformaYear.Size = New System.Drawing.Size(80, 22)
        Me.txtProformaYear.TabIndex = 390
        Me.txtProformaYear.TabStop = False
        Me.txtProformaYear.Text = "2000"
        '
        'txtSalesmanName
        '
        Me.txtSalesmanName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSalesmanName.BackColor = System.Drawing.SystemColors.Control
        Me.txtSalesmanName.Location = New System.Drawing.Point(468, 39)
        Me.txtSalesmanName.Name = "txtSalesmanName"
        Me.txtSalesmanName.ReadOnly = True
        Me.txtSalesmanName.Size = New System.Drawing.Size(184, 20)
        Me.txtSalesmanName.TabIndex = 480
        Me.txtSalesmanName.TabStop = False
        '
        'btnSalesman
        '
        Me.btnSalesman.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalesman.Enabled = False
        Me.btnSalesman.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnSalesman.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSalesman.Location = New System.Drawing.Point(402, 38)
        Me.btnSalesman.Name = "btnSalesman"
        Me.btnSalesman.Size = New System.Drawing.Size(65, 23)
        Me.btnSalesman.TabIndex = 479
        Me.btnSalesman.Text = "Salesman"
        Me.btnSalesman.UseVisualStyleBackColor = True
        '
        'txtSalesmanNo
        '
        Me.txtSalesmanNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSalesmanNo.Location = New System.Drawing.Point(609, 39)
        Me.txtSalesmanNo.Name = "txtSalesmanNo"
        Me.txtSalesmanNo.ReadOnly = True
        Me.txtSalesmanNo.Size = New System.Drawing.Size(34, 20)
        Me.txtSalesmanNo.TabIndex = 481
        Me.txtSalesmanNo.TabStop = False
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
        Me.Panel6.Controls.Add(Me.lblGlobalDiscPer)
        Me.Panel6.Controls.Add(Me.lblLL1)
        Me.Panel6.Controls.Add(Me.lblLL2)
        Me.Panel6.Controls.Add(Me.lblLL3)
        Me.Panel6.Location = New System.Drawing.Point(733, 435)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(210, 130)
        Me.Panel6.TabIndex = 465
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
        'lblGlobalDiscPer
        '
        Me.lblGlobalDiscPer.AutoSize = True
        Me.lblGlobalDiscPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGlobalDiscPer.Location = New System.Drawing.Point(172, 13)
        Me.lblGlobalDiscPer.Name = "lblGlobalDiscPer"
        Me.lblGlobalDiscPer.Size = New System.Drawing.Size(20, 16)
        Me.lblGlobalDiscPer.TabIndex = 305
        Me.lblGlobalDiscPer.Text = "%"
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
        'txtRate
        '
        Me.txtRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(868, 70)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(65, 15)
        Me.txtRate.TabIndex = 468
        Me.txtRate.TabStop = False
        Me.txtRate.Text = "1.00"
        '
        'lblRate
        '
        Me.lblRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(824, 70)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(41, 16)
        Me.lblRate.TabIndex = 469
        Me.lblRate.Text = "Rate:"
        '
        'cboCurrency
        '
        Me.cboCurrency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(749, 67)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboCurrency.TabIndex = 466
        '
        'lblCurrency
        '
        Me.lblCurrency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(679, 70)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(69, 16)
        Me.lblCurrency.TabIndex = 467
        Me.lblCurrency.Text = "Currency:"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(256, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 470
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnAddClient
        '
        Me.btnAddClient.Enabled = False
        Me.btnAddClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddClient.Location = New System.Drawing.Point(342, 38)
        Me.btnAddClient.Name = "btnAddClient"
        Me.btnAddClient.Size = New System.Drawing.Size(24, 23)
        Me.btnAddClient.TabIndex = 471
        Me.btnAddClient.Text = "+"
        Me.btnAddClient.UseCompatibleTextRendering = True
        Me.btnAddClient.UseVisualStyleBackColor = True
        '
        'btnInteract
        '
        Me.btnInteract.Image = My.Resources.Resources.Interaction
        Me.btnInteract.Location = New System.Drawing.Point(219, 4)
        Me.btnInteract.Name = "btnInteract"
        Me.btnInteract.Size = New System.Drawing.Size(93, 45)
        Me.btnInteract.TabIndex = 474
        Me.btnInteract.TabStop = False
        Me.btnInteract.Text = "Drug &Interaction"
        Me.btnInteract.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnInteract.UseVisualStyleBackColor = True
        '
        'btnAlternative
        '
        Me.btnAlternative.Image = My.Resources.Resources.x
        Me.btnAlternative.Location = New System.Drawing.Point(432, 4)
        Me.btnAlternative.Name = "btnAlternative"
        Me.btnAlternative.Size = New System.Drawing.Size(93, 45)
        Me.btnAlternative.TabIndex = 473
        Me.btnAlternative.TabStop = False
        Me.btnAlternative.Text = "Overdose"
        Me.btnAlternative.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAlternative.UseVisualStyleBackColor = True
        '
        'btnTreatment
        '
        Me.btnTreatment.Enabled = False
        Me.btnTreatment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTreatment.Image = My.Resources.Resources.NSSF
        Me.btnTreatment.Location = New System.Drawing.Point(6, 4)
        Me.btnTreatment.Name = "btnTreatment"
        Me.btnTreatment.Size = New System.Drawing.Size(93, 45)
        Me.btnTreatment.TabIndex = 472
        Me.btnTreatment.TabStop = False
        Me.btnTreatment.Text = "&Treatment"
        Me.btnTreatment.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTreatment.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.txtFee)
        Me.Panel2.Controls.Add(Me.txtDoctorName)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblDoctor)
        Me.Panel2.Controls.Add(Me.btnInteract)
        Me.Panel2.Controls.Add(Me.btnTreatment)
        Me.Panel2.Controls.Add(Me.btnAlternative)
        Me.Panel2.Location = New System.Drawing.Point(193, 435)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(534, 55)
        Me.Panel2.TabIndex = 475
        Me.Panel2.Visible = False
        '
        'txtFee
        '
        Me.txtFee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFee.BackColor = System.Drawing.SystemColors.Window
        Me.txtFee.Location = New System.Drawing.Point(63, 81)
        Me.txtFee.Name = "txtFee"
        Me.txtFee.ReadOnly = True
        Me.txtFee.Size = New System.Drawing.Size(114, 20)
        Me.txtFee.TabIndex = 477
        Me.txtFee.TabStop = False
        Me.txtFee.Visible = False
        '
        'txtDoctorName
        '
        Me.txtDoctorName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDoctorName.BackColor = System.Drawing.SystemColors.Window
        Me.txtDoctorName.Location = New System.Drawing.Point(63, 55)
        Me.txtDoctorName.Name = "txtDoctorName"
        Me.txtDoctorName.ReadOnly = True
        Me.txtDoctorName.Size = New System.Drawing.Size(462, 20)
        Me.txtDoctorName.TabIndex = 476
        Me.txtDoctorName.TabStop = False
        Me.txtDoctorName.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 17)
        Me.Label2.TabIndex = 478
        Me.Label2.Text = "Fee:"
        Me.Label2.Visible = False
        '
        'lblDoctor
        '
        Me.lblDoctor.AutoSize = True
        Me.lblDoctor.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoctor.Location = New System.Drawing.Point(3, 56)
        Me.lblDoctor.Name = "lblDoctor"
        Me.lblDoctor.Size = New System.Drawing.Size(61, 17)
        Me.lblDoctor.TabIndex = 471
        Me.lblDoctor.Text = "Doctor:"
        Me.lblDoctor.Visible = False
        '
        'btnAvailable
        '
        Me.btnAvailable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAvailable.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAvailable.Image = My.Resources.Resources.CloseCash
        Me.btnAvailable.Location = New System.Drawing.Point(733, 570)
        Me.btnAvailable.Name = "btnAvailable"
        Me.btnAvailable.Size = New System.Drawing.Size(64, 57)
        Me.btnAvailable.TabIndex = 476
        Me.btnAvailable.Text = "Availability"
        Me.btnAvailable.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAvailable.UseVisualStyleBackColor = True
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(803, 604)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 477
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'ckA4
        '
        Me.ckA4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckA4.AutoSize = True
        Me.ckA4.Location = New System.Drawing.Point(317, 608)
        Me.ckA4.Name = "ckA4"
        Me.ckA4.Size = New System.Drawing.Size(39, 17)
        Me.ckA4.TabIndex = 471
        Me.ckA4.Text = "A4"
        Me.ckA4.UseVisualStyleBackColor = True
        '
        'PanelClientInfo
        '
        Me.PanelClientInfo.Controls.Add(Me.txtFinancialNo)
        Me.PanelClientInfo.Controls.Add(Me.txtAge)
        Me.PanelClientInfo.Controls.Add(Me.Label7)
        Me.PanelClientInfo.Controls.Add(Me.Label5)
        Me.PanelClientInfo.Location = New System.Drawing.Point(4, 63)
        Me.PanelClientInfo.Name = "PanelClientInfo"
        Me.PanelClientInfo.Size = New System.Drawing.Size(375, 28)
        Me.PanelClientInfo.TabIndex = 482
        Me.PanelClientInfo.Visible = False
        '
        'txtFinancialNo
        '
        Me.txtFinancialNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtFinancialNo.Location = New System.Drawing.Point(208, 5)
        Me.txtFinancialNo.Name = "txtFinancialNo"
        Me.txtFinancialNo.ReadOnly = True
        Me.txtFinancialNo.Size = New System.Drawing.Size(124, 20)
        Me.txtFinancialNo.TabIndex = 449
        Me.txtFinancialNo.TabStop = False
        '
        'txtAge
        '
        Me.txtAge.BackColor = System.Drawing.SystemColors.Window
        Me.txtAge.Location = New System.Drawing.Point(72, 5)
        Me.txtAge.Name = "txtAge"
        Me.txtAge.ReadOnly = True
        Me.txtAge.Size = New System.Drawing.Size(33, 20)
        Me.txtAge.TabIndex = 447
        Me.txtAge.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(150, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 16)
        Me.Label7.TabIndex = 450
        Me.Label7.Text = "SAP No:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(37, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 16)
        Me.Label5.TabIndex = 448
        Me.Label5.Text = "Age:"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhoneNo.Location = New System.Drawing.Point(275, 68)
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.ReadOnly = True
        Me.txtPhoneNo.Size = New System.Drawing.Size(104, 20)
        Me.txtPhoneNo.TabIndex = 485
        Me.txtPhoneNo.TabStop = False
        '
        'lblAddress
        '
        Me.lblAddress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAddress.Location = New System.Drawing.Point(11, 69)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(64, 16)
        Me.lblAddress.TabIndex = 484
        Me.lblAddress.Text = "Address:"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress.Location = New System.Drawing.Point(77, 68)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Size = New System.Drawing.Size(140, 20)
        Me.txtAddress.TabIndex = 483
        Me.txtAddress.TabStop = False
        '
        'lblPhone
        '
        Me.lblPhone.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPhone.Location = New System.Drawing.Point(219, 69)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(55, 16)
        Me.lblPhone.TabIndex = 486
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSalesmanPcId
        '
        Me.txtSalesmanPcId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSalesmanPcId.BackColor = System.Drawing.SystemColors.Control
        Me.txtSalesmanPcId.Location = New System.Drawing.Point(748, 39)
        Me.txtSalesmanPcId.Name = "txtSalesmanPcId"
        Me.txtSalesmanPcId.ReadOnly = True
        Me.txtSalesmanPcId.Size = New System.Drawing.Size(138, 20)
        Me.txtSalesmanPcId.TabIndex = 487
        Me.txtSalesmanPcId.TabStop = False
        '
        'lblSalesmanPcId
        '
        Me.lblSalesmanPcId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSalesmanPcId.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalesmanPcId.Location = New System.Drawing.Point(658, 41)
        Me.lblSalesmanPcId.Name = "lblSalesmanPcId"
        Me.lblSalesmanPcId.Size = New System.Drawing.Size(89, 16)
        Me.lblSalesmanPcId.TabIndex = 488
        Me.lblSalesmanPcId.Text = "Id No:"
        Me.lblSalesmanPcId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(191, 492)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 20)
        Me.Label3.TabIndex = 480
        Me.Label3.Text = "Note:"
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtNote.ForeColor = System.Drawing.Color.Red
        Me.txtNote.Location = New System.Drawing.Point(235, 493)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(474, 72)
        Me.txtNote.TabIndex = 479
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Proforma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSalesmanPcId)
        Me.Controls.Add(Me.txtSalesmanPcId)
        Me.Controls.Add(Me.PanelClientInfo)
        Me.Controls.Add(Me.txtPhoneNo)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.ckA4)
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnAvailable)
        Me.Controls.Add(Me.txtSalesmanName)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnSalesman)
        Me.Controls.Add(Me.btnAddClient)
        Me.Controls.Add(Me.txtClientName)
        Me.Controls.Add(Me.txtSalesmanNo)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.cboCurrency)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtClientNo)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtProformaDate)
        Me.Controls.Add(Me.btnClientsList)
        Me.Controls.Add(Me.Panel7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "Proforma"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelClientInfo.ResumeLayout(False)
        Me.PanelClientInfo.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

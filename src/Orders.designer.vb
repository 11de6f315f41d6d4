Partial Class Orders
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdList = New System.Windows.Forms.DataGridView()
        Me.btnViewAll = New System.Windows.Forms.Button()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lblTotItems = New System.Windows.Forms.Label()
        Me.lblTotQty = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelTime = New System.Windows.Forms.Panel()
        Me.Time1 = New System.Windows.Forms.DateTimePicker()
        Me.Time2 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ckBxReqTime = New System.Windows.Forms.CheckBox()
        Me.btnView = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbtnSales = New System.Windows.Forms.RadioButton()
        Me.RbtnAll = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.cboCurrentWarehouse = New System.Windows.Forms.ComboBox()
        Me.txtTWareNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblEmpName = New System.Windows.Forms.Label()
        Me.grpBoxSupWare = New System.Windows.Forms.GroupBox()
        Me.rBtnSuppliers = New System.Windows.Forms.RadioButton()
        Me.cboWare = New System.Windows.Forms.ComboBox()
        Me.rBtnWarehouses = New System.Windows.Forms.RadioButton()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnAuto = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnAvailability = New System.Windows.Forms.Button()
        Me.btnNewProd = New System.Windows.Forms.Button()
        Me.btnSupp = New System.Windows.Forms.Button()
        Me.btnQtyMiss = New System.Windows.Forms.Button()
        Me.btnQtyMin = New System.Windows.Forms.Button()
        Me.btnQtyAll = New System.Windows.Forms.Button()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.ckBxType = New System.Windows.Forms.CheckBox()
        Me.ckbxPrintMinMax = New System.Windows.Forms.CheckBox()
        Me.grdMovPurchaseD = New System.Windows.Forms.DataGridView()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.ckBxResult = New System.Windows.Forms.CheckBox()
        Me.cboWare2 = New System.Windows.Forms.ComboBox()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.GroupBoxInterExter = New System.Windows.Forms.GroupBox()
        Me.rbtnInternal = New System.Windows.Forms.RadioButton()
        Me.rbtnExternal = New System.Windows.Forms.RadioButton()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSupName = New System.Windows.Forms.TextBox()
        Me.txtSupNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.DateTimePicker()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ckConfirmed = New System.Windows.Forms.CheckBox()
        Me.btnViewList = New System.Windows.Forms.Button()
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.PanelTime.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpBoxSupWare.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.grdMovPurchaseD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxInterExter.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdList
        '
        Me.grdList.AllowUserToAddRows = False
        Me.grdList.AllowUserToDeleteRows = False
        Me.grdList.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdList.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdList.Location = New System.Drawing.Point(3, 84)
        Me.grdList.MultiSelect = False
        Me.grdList.Name = "grdList"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdList.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdList.RowHeadersVisible = False
        Me.grdList.Size = New System.Drawing.Size(762, 350)
        Me.grdList.TabIndex = 313
        '
        'btnViewAll
        '
        Me.btnViewAll.Location = New System.Drawing.Point(690, 59)
        Me.btnViewAll.Name = "btnViewAll"
        Me.btnViewAll.Size = New System.Drawing.Size(75, 23)
        Me.btnViewAll.TabIndex = 326
        Me.btnViewAll.Text = "View All"
        Me.btnViewAll.UseVisualStyleBackColor = True
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(5, 62)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(64, 17)
        Me.lblSearch.TabIndex = 325
        Me.lblSearch.Text = "Search:"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(74, 61)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(614, 20)
        Me.txtSearch.TabIndex = 324
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(550, 544)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(64, 20)
        Me.lblTotItems.TabIndex = 323
        Me.lblTotItems.Text = "Items :"
        '
        'lblTotQty
        '
        Me.lblTotQty.AutoSize = True
        Me.lblTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotQty.Location = New System.Drawing.Point(331, 544)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(77, 20)
        Me.lblTotQty.TabIndex = 321
        Me.lblTotQty.Text = "Tot Qty :"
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(406, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 26)
        Me.Label7.TabIndex = 317
        Me.Label7.Text = "Order"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.DateTimePicker1)
        Me.Panel2.Controls.Add(Me.lblDate)
        Me.Panel2.Controls.Add(Me.DateTimePicker2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.PanelTime)
        Me.Panel2.Controls.Add(Me.ckBxReqTime)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(2, 33)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(171, 113)
        Me.Panel2.TabIndex = 319
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MMM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(40, 1)
        Me.DateTimePicker1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker1.Size = New System.Drawing.Size(128, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(-2, 3)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(45, 16)
        Me.lblDate.TabIndex = 248
        Me.lblDate.Text = "From:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MMM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(40, 23)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker2.Size = New System.Drawing.Size(128, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 16)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "To:"
        '
        'PanelTime
        '
        Me.PanelTime.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTime.Controls.Add(Me.Time1)
        Me.PanelTime.Controls.Add(Me.Time2)
        Me.PanelTime.Controls.Add(Me.Label4)
        Me.PanelTime.Controls.Add(Me.Label5)
        Me.PanelTime.Enabled = False
        Me.PanelTime.Location = New System.Drawing.Point(1, 64)
        Me.PanelTime.Name = "PanelTime"
        Me.PanelTime.Size = New System.Drawing.Size(167, 46)
        Me.PanelTime.TabIndex = 316
        '
        'Time1
        '
        Me.Time1.CustomFormat = "hh:mm tt"
        Me.Time1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time1.Location = New System.Drawing.Point(41, 1)
        Me.Time1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Time1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Time1.Name = "Time1"
        Me.Time1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Time1.ShowUpDown = True
        Me.Time1.Size = New System.Drawing.Size(119, 20)
        Me.Time1.TabIndex = 316
        '
        'Time2
        '
        Me.Time2.CustomFormat = "hh:mm tt"
        Me.Time2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Time2.Location = New System.Drawing.Point(41, 22)
        Me.Time2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.Time2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.Time2.Name = "Time2"
        Me.Time2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Time2.ShowUpDown = True
        Me.Time2.Size = New System.Drawing.Size(119, 20)
        Me.Time2.TabIndex = 318
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(-1, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 16)
        Me.Label4.TabIndex = 317
        Me.Label4.Text = "From:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 16)
        Me.Label5.TabIndex = 319
        Me.Label5.Text = "To:"
        '
        'ckBxReqTime
        '
        Me.ckBxReqTime.AutoSize = True
        Me.ckBxReqTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBxReqTime.Location = New System.Drawing.Point(46, 45)
        Me.ckBxReqTime.Name = "ckBxReqTime"
        Me.ckBxReqTime.Size = New System.Drawing.Size(58, 19)
        Me.ckBxReqTime.TabIndex = 321
        Me.ckBxReqTime.Text = "Time"
        Me.ckBxReqTime.UseVisualStyleBackColor = True
        '
        'btnView
        '
        Me.btnView.BackgroundImage = My.Resources.Resources.View
        Me.btnView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnView.Location = New System.Drawing.Point(1, 127)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 57)
        Me.btnView.TabIndex = 360
        Me.btnView.Text = "&View"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnView.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtnSales)
        Me.GroupBox1.Controls.Add(Me.RbtnAll)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(1, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(172, 33)
        Me.GroupBox1.TabIndex = 313
        Me.GroupBox1.TabStop = False
        '
        'RbtnSales
        '
        Me.RbtnSales.AutoSize = True
        Me.RbtnSales.Checked = True
        Me.RbtnSales.Location = New System.Drawing.Point(10, 11)
        Me.RbtnSales.Name = "RbtnSales"
        Me.RbtnSales.Size = New System.Drawing.Size(73, 17)
        Me.RbtnSales.TabIndex = 1
        Me.RbtnSales.TabStop = True
        Me.RbtnSales.Text = "Sales only"
        Me.RbtnSales.UseVisualStyleBackColor = True
        '
        'RbtnAll
        '
        Me.RbtnAll.AutoSize = True
        Me.RbtnAll.Location = New System.Drawing.Point(92, 11)
        Me.RbtnAll.Name = "RbtnAll"
        Me.RbtnAll.Size = New System.Drawing.Size(67, 17)
        Me.RbtnAll.TabIndex = 0
        Me.RbtnAll.Text = "All Stock"
        Me.RbtnAll.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtNo)
        Me.Panel1.Controls.Add(Me.cboCurrentWarehouse)
        Me.Panel1.Controls.Add(Me.txtTWareNo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblEmpName)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 31)
        Me.Panel1.TabIndex = 318
        '
        'txtNo
        '
        Me.txtNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNo.Location = New System.Drawing.Point(475, 4)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.ReadOnly = True
        Me.txtNo.Size = New System.Drawing.Size(136, 22)
        Me.txtNo.TabIndex = 430
        Me.txtNo.TabStop = False
        Me.txtNo.Text = "0"
        '
        'cboCurrentWarehouse
        '
        Me.cboCurrentWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrentWarehouse.Enabled = False
        Me.cboCurrentWarehouse.FormattingEnabled = True
        Me.cboCurrentWarehouse.Location = New System.Drawing.Point(101, 3)
        Me.cboCurrentWarehouse.Name = "cboCurrentWarehouse"
        Me.cboCurrentWarehouse.Size = New System.Drawing.Size(161, 21)
        Me.cboCurrentWarehouse.TabIndex = 427
        '
        'txtTWareNo
        '
        Me.txtTWareNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTWareNo.Enabled = False
        Me.txtTWareNo.Location = New System.Drawing.Point(903, 4)
        Me.txtTWareNo.Name = "txtTWareNo"
        Me.txtTWareNo.ReadOnly = True
        Me.txtTWareNo.Size = New System.Drawing.Size(33, 20)
        Me.txtTWareNo.TabIndex = 492
        Me.txtTWareNo.TabStop = False
        Me.txtTWareNo.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 17)
        Me.Label3.TabIndex = 429
        Me.Label3.Text = "Prepared To:"
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpName.Location = New System.Drawing.Point(733, 4)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(46, 17)
        Me.lblEmpName.TabIndex = 489
        Me.lblEmpName.Text = "User: "
        '
        'grpBoxSupWare
        '
        Me.grpBoxSupWare.Controls.Add(Me.rBtnSuppliers)
        Me.grpBoxSupWare.Controls.Add(Me.cboWare)
        Me.grpBoxSupWare.Controls.Add(Me.rBtnWarehouses)
        Me.grpBoxSupWare.Location = New System.Drawing.Point(2, 237)
        Me.grpBoxSupWare.Name = "grpBoxSupWare"
        Me.grpBoxSupWare.Size = New System.Drawing.Size(170, 78)
        Me.grpBoxSupWare.TabIndex = 314
        Me.grpBoxSupWare.TabStop = False
        Me.grpBoxSupWare.Visible = False
        '
        'rBtnSuppliers
        '
        Me.rBtnSuppliers.AutoSize = True
        Me.rBtnSuppliers.Checked = True
        Me.rBtnSuppliers.Location = New System.Drawing.Point(6, 10)
        Me.rBtnSuppliers.Name = "rBtnSuppliers"
        Me.rBtnSuppliers.Size = New System.Drawing.Size(68, 17)
        Me.rBtnSuppliers.TabIndex = 1
        Me.rBtnSuppliers.TabStop = True
        Me.rBtnSuppliers.Text = "Suppliers"
        Me.rBtnSuppliers.UseVisualStyleBackColor = True
        '
        'cboWare
        '
        Me.cboWare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWare.Enabled = False
        Me.cboWare.FormattingEnabled = True
        Me.cboWare.Location = New System.Drawing.Point(7, 52)
        Me.cboWare.Name = "cboWare"
        Me.cboWare.Size = New System.Drawing.Size(137, 21)
        Me.cboWare.TabIndex = 426
        '
        'rBtnWarehouses
        '
        Me.rBtnWarehouses.AutoSize = True
        Me.rBtnWarehouses.Location = New System.Drawing.Point(6, 33)
        Me.rBtnWarehouses.Name = "rBtnWarehouses"
        Me.rBtnWarehouses.Size = New System.Drawing.Size(85, 17)
        Me.rBtnWarehouses.TabIndex = 0
        Me.rBtnWarehouses.Text = "Warehouses"
        Me.rBtnWarehouses.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(192, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 361
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnAuto
        '
        Me.btnAuto.Image = My.Resources.Resources.AutoFile
        Me.btnAuto.Location = New System.Drawing.Point(24, 64)
        Me.btnAuto.Name = "btnAuto"
        Me.btnAuto.Size = New System.Drawing.Size(57, 57)
        Me.btnAuto.TabIndex = 368
        Me.btnAuto.Text = "Auto"
        Me.btnAuto.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAuto.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnAvailability)
        Me.Panel3.Controls.Add(Me.btnNewProd)
        Me.Panel3.Controls.Add(Me.btnSupp)
        Me.Panel3.Controls.Add(Me.btnView)
        Me.Panel3.Controls.Add(Me.btnQtyMiss)
        Me.Panel3.Controls.Add(Me.btnQtyMin)
        Me.Panel3.Controls.Add(Me.btnQtyAll)
        Me.Panel3.Controls.Add(Me.btnAuto)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(767, 356)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(177, 187)
        Me.Panel3.TabIndex = 371
        '
        'btnAvailability
        '
        Me.btnAvailability.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnAvailability.Image = My.Resources.Resources.CloseCash
        Me.btnAvailability.Location = New System.Drawing.Point(86, 64)
        Me.btnAvailability.Name = "btnAvailability"
        Me.btnAvailability.Size = New System.Drawing.Size(64, 57)
        Me.btnAvailability.TabIndex = 477
        Me.btnAvailability.Text = "Availability"
        Me.btnAvailability.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAvailability.UseVisualStyleBackColor = True
        '
        'btnNewProd
        '
        Me.btnNewProd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewProd.Image = My.Resources.Resources.NewProd
        Me.btnNewProd.Location = New System.Drawing.Point(117, 127)
        Me.btnNewProd.Name = "btnNewProd"
        Me.btnNewProd.Size = New System.Drawing.Size(57, 57)
        Me.btnNewProd.TabIndex = 373
        Me.btnNewProd.Text = "Add Item"
        Me.btnNewProd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNewProd.UseVisualStyleBackColor = True
        '
        'btnSupp
        '
        Me.btnSupp.Image = My.Resources.Resources.ByAgent
        Me.btnSupp.Location = New System.Drawing.Point(59, 127)
        Me.btnSupp.Name = "btnSupp"
        Me.btnSupp.Size = New System.Drawing.Size(57, 57)
        Me.btnSupp.TabIndex = 372
        Me.btnSupp.Text = "Supplier"
        Me.btnSupp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSupp.UseVisualStyleBackColor = True
        '
        'btnQtyMiss
        '
        Me.btnQtyMiss.Image = My.Resources.Resources.QtyMiss
        Me.btnQtyMiss.Location = New System.Drawing.Point(117, 1)
        Me.btnQtyMiss.Name = "btnQtyMiss"
        Me.btnQtyMiss.Size = New System.Drawing.Size(57, 57)
        Me.btnQtyMiss.TabIndex = 371
        Me.btnQtyMiss.Text = "Qty Miss"
        Me.btnQtyMiss.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnQtyMiss.UseVisualStyleBackColor = True
        '
        'btnQtyMin
        '
        Me.btnQtyMin.Image = My.Resources.Resources.QtyMin
        Me.btnQtyMin.Location = New System.Drawing.Point(59, 1)
        Me.btnQtyMin.Name = "btnQtyMin"
        Me.btnQtyMin.Size = New System.Drawing.Size(57, 57)
        Me.btnQtyMin.TabIndex = 370
        Me.btnQtyMin.Text = "Qty Min"
        Me.btnQtyMin.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnQtyMin.UseVisualStyleBackColor = True
        '
        'btnQtyAll
        '
        Me.btnQtyAll.Image = My.Resources.Resources.AllQtys
        Me.btnQtyAll.Location = New System.Drawing.Point(1, 1)
        Me.btnQtyAll.Name = "btnQtyAll"
        Me.btnQtyAll.Size = New System.Drawing.Size(57, 57)
        Me.btnQtyAll.TabIndex = 369
        Me.btnQtyAll.Text = "All Qtys"
        Me.btnQtyAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnQtyAll.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Image = My.Resources.Resources.Exprt
        Me.btnSend.Location = New System.Drawing.Point(822, 570)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(57, 57)
        Me.btnSend.TabIndex = 374
        Me.btnSend.Text = "Send"
        Me.btnSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(3, 570)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 372
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(129, 570)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 375
        Me.btnDelete.Text = "Dele&te"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(66, 570)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 374
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Enabled = False
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(2, 170)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(171, 21)
        Me.cboType.TabIndex = 3
        '
        'ckBxType
        '
        Me.ckBxType.AutoSize = True
        Me.ckBxType.Enabled = False
        Me.ckBxType.Location = New System.Drawing.Point(3, 151)
        Me.ckBxType.Name = "ckBxType"
        Me.ckBxType.Size = New System.Drawing.Size(96, 17)
        Me.ckBxType.TabIndex = 376
        Me.ckBxType.Text = "Group by Type"
        Me.ckBxType.UseVisualStyleBackColor = True
        '
        'ckbxPrintMinMax
        '
        Me.ckbxPrintMinMax.Location = New System.Drawing.Point(670, 608)
        Me.ckbxPrintMinMax.Name = "ckbxPrintMinMax"
        Me.ckbxPrintMinMax.Size = New System.Drawing.Size(152, 20)
        Me.ckbxPrintMinMax.TabIndex = 377
        Me.ckbxPrintMinMax.Text = "Print Without Min, Max Qty"
        Me.ckbxPrintMinMax.UseVisualStyleBackColor = True
        '
        'grdMovPurchaseD
        '
        Me.grdMovPurchaseD.AllowUserToAddRows = False
        Me.grdMovPurchaseD.AllowUserToDeleteRows = False
        Me.grdMovPurchaseD.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovPurchaseD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdMovPurchaseD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovPurchaseD.DefaultCellStyle = DataGridViewCellStyle6
        Me.grdMovPurchaseD.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdMovPurchaseD.Location = New System.Drawing.Point(3, 437)
        Me.grdMovPurchaseD.MultiSelect = False
        Me.grdMovPurchaseD.Name = "grdMovPurchaseD"
        Me.grdMovPurchaseD.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovPurchaseD.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdMovPurchaseD.RowHeadersVisible = False
        Me.grdMovPurchaseD.Size = New System.Drawing.Size(762, 106)
        Me.grdMovPurchaseD.TabIndex = 378
        '
        'cboMonth
        '
        Me.cboMonth.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cboMonth.BackColor = System.Drawing.SystemColors.Control
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Location = New System.Drawing.Point(444, 605)
        Me.cboMonth.MaxDropDownItems = 12
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.Size = New System.Drawing.Size(90, 21)
        Me.cboMonth.TabIndex = 383
        '
        'ckBxResult
        '
        Me.ckBxResult.AutoSize = True
        Me.ckBxResult.Location = New System.Drawing.Point(3, 196)
        Me.ckBxResult.Name = "ckBxResult"
        Me.ckBxResult.Size = New System.Drawing.Size(89, 17)
        Me.ckBxResult.TabIndex = 384
        Me.ckBxResult.Text = "Availability in:"
        Me.ckBxResult.UseVisualStyleBackColor = True
        '
        'cboWare2
        '
        Me.cboWare2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWare2.Enabled = False
        Me.cboWare2.FormattingEnabled = True
        Me.cboWare2.Location = New System.Drawing.Point(2, 214)
        Me.cboWare2.Name = "cboWare2"
        Me.cboWare2.Size = New System.Drawing.Size(171, 21)
        Me.cboWare2.TabIndex = 427
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(742, 572)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(77, 23)
        Me.btnRemarks.TabIndex = 428
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'GroupBoxInterExter
        '
        Me.GroupBoxInterExter.Controls.Add(Me.rbtnInternal)
        Me.GroupBoxInterExter.Controls.Add(Me.rbtnExternal)
        Me.GroupBoxInterExter.Enabled = False
        Me.GroupBoxInterExter.Location = New System.Drawing.Point(3, 27)
        Me.GroupBoxInterExter.Name = "GroupBoxInterExter"
        Me.GroupBoxInterExter.Size = New System.Drawing.Size(179, 32)
        Me.GroupBoxInterExter.TabIndex = 314
        Me.GroupBoxInterExter.TabStop = False
        '
        'rbtnInternal
        '
        Me.rbtnInternal.AutoSize = True
        Me.rbtnInternal.Checked = True
        Me.rbtnInternal.Location = New System.Drawing.Point(12, 10)
        Me.rbtnInternal.Name = "rbtnInternal"
        Me.rbtnInternal.Size = New System.Drawing.Size(60, 17)
        Me.rbtnInternal.TabIndex = 1
        Me.rbtnInternal.TabStop = True
        Me.rbtnInternal.Text = "Internal"
        Me.rbtnInternal.UseVisualStyleBackColor = True
        '
        'rbtnExternal
        '
        Me.rbtnExternal.AutoSize = True
        Me.rbtnExternal.Location = New System.Drawing.Point(92, 10)
        Me.rbtnExternal.Name = "rbtnExternal"
        Me.rbtnExternal.Size = New System.Drawing.Size(63, 17)
        Me.rbtnExternal.TabIndex = 0
        Me.rbtnExternal.Text = "External"
        Me.rbtnExternal.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSettings.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnSettings.Image = My.Resources.Resources.Settings
        Me.btnSettings.Location = New System.Drawing.Point(823, 571)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(57, 57)
        Me.btnSettings.TabIndex = 478
        Me.btnSettings.Text = "Settings"
        Me.btnSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRecordPosition.Enabled = False
        Me.txtRecordPosition.Location = New System.Drawing.Point(444, 571)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(90, 20)
        Me.txtRecordPosition.TabIndex = 483
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Location = New System.Drawing.Point(596, 570)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 482
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Location = New System.Drawing.Point(536, 570)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 481
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Location = New System.Drawing.Point(385, 570)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 480
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Location = New System.Drawing.Point(325, 570)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 479
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label6.AutoSize = True
        Me.Label6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label6.Location = New System.Drawing.Point(494, 592)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 485
        Me.Label6.Text = "Year"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(449, 592)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 484
        Me.Label8.Text = "Month"
        '
        'txtSupName
        '
        Me.txtSupName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupName.Location = New System.Drawing.Point(256, 36)
        Me.txtSupName.Name = "txtSupName"
        Me.txtSupName.ReadOnly = True
        Me.txtSupName.Size = New System.Drawing.Size(285, 20)
        Me.txtSupName.TabIndex = 486
        Me.txtSupName.TabStop = False
        '
        'txtSupNo
        '
        Me.txtSupNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupNo.Enabled = False
        Me.txtSupNo.Location = New System.Drawing.Point(411, 36)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.ReadOnly = True
        Me.txtSupNo.Size = New System.Drawing.Size(33, 20)
        Me.txtSupNo.TabIndex = 487
        Me.txtSupNo.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(194, 37)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 17)
        Me.Label9.TabIndex = 488
        Me.Label9.Text = "Supplier:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(556, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 16)
        Me.Label11.TabIndex = 491
        Me.Label11.Text = "Date:"
        '
        'txtDate
        '
        Me.txtDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDate.Enabled = False
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Location = New System.Drawing.Point(593, 36)
        Me.txtDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(171, 20)
        Me.txtDate.TabIndex = 490
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.cboType)
        Me.Panel4.Controls.Add(Me.ckBxType)
        Me.Panel4.Controls.Add(Me.cboWare2)
        Me.Panel4.Controls.Add(Me.ckBxResult)
        Me.Panel4.Controls.Add(Me.grpBoxSupWare)
        Me.Panel4.Location = New System.Drawing.Point(767, 36)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(177, 319)
        Me.Panel4.TabIndex = 493
        '
        'ckConfirmed
        '
        Me.ckConfirmed.Enabled = False
        Me.ckConfirmed.Location = New System.Drawing.Point(670, 574)
        Me.ckConfirmed.Name = "ckConfirmed"
        Me.ckConfirmed.Size = New System.Drawing.Size(74, 20)
        Me.ckConfirmed.TabIndex = 494
        Me.ckConfirmed.Text = "Confirmed"
        Me.ckConfirmed.UseVisualStyleBackColor = True
        Me.ckConfirmed.Visible = False
        '
        'btnViewList
        '
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(255, 570)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 495
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'Orders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.ckConfirmed)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.txtSupName)
        Me.Controls.Add(Me.txtSupNo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.grdMovPurchaseD)
        Me.Controls.Add(Me.ckbxPrintMinMax)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnViewAll)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblTotItems)
        Me.Controls.Add(Me.lblTotQty)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBoxInterExter)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.grdList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Orders"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.grdList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelTime.ResumeLayout(False)
        Me.PanelTime.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpBoxSupWare.ResumeLayout(False)
        Me.grpBoxSupWare.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.grdMovPurchaseD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxInterExter.ResumeLayout(False)
        Me.GroupBoxInterExter.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

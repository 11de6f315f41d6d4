Partial Class Consignment
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label2 = New System.Windows.Forms.Label
        Me.grdConsDetails = New System.Windows.Forms.DataGridView
        Me.grdBtnStock = New System.Windows.Forms.DataGridViewButtonColumn
        Me.grdBtnDelete = New System.Windows.Forms.DataGridViewButtonColumn
        Me.cboWare2 = New System.Windows.Forms.ComboBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblLL1 = New System.Windows.Forms.Label
        Me.cboWare1 = New System.Windows.Forms.ComboBox
        Me.txtTotQty = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.cboConsCurrency = New System.Windows.Forms.ComboBox
        Me.lblTotQty = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.btnModify = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.txtConsDate = New System.Windows.Forms.DateTimePicker
        Me.txtConsYear = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lblSlash = New System.Windows.Forms.Label
        Me.txtConsNo = New System.Windows.Forms.TextBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.lblNumber = New System.Windows.Forms.Label
        Me.btnViewList = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.grdConsDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(463, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 391
        Me.Label2.Text = "To :"
        '
        'grdConsDetails
        '
        Me.grdConsDetails.AllowUserToAddRows = False
        Me.grdConsDetails.AllowUserToResizeColumns = False
        Me.grdConsDetails.AllowUserToResizeRows = False
        Me.grdConsDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdConsDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdConsDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdConsDetails.ColumnHeadersHeight = 30
        Me.grdConsDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdConsDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.grdBtnStock, Me.grdBtnDelete})
        Me.grdConsDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdConsDetails.Location = New System.Drawing.Point(1, 72)
        Me.grdConsDetails.MultiSelect = False
        Me.grdConsDetails.Name = "grdConsDetails"
        Me.grdConsDetails.ReadOnly = True
        Me.grdConsDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdConsDetails.RowHeadersVisible = False
        Me.grdConsDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdConsDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdConsDetails.ShowCellErrors = False
        Me.grdConsDetails.ShowCellToolTips = False
        Me.grdConsDetails.ShowEditingIcon = False
        Me.grdConsDetails.ShowRowErrors = False
        Me.grdConsDetails.Size = New System.Drawing.Size(941, 420)
        Me.grdConsDetails.TabIndex = 463
        '
        'grdBtnStock
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdBtnStock.DefaultCellStyle = DataGridViewCellStyle17
        Me.grdBtnStock.HeaderText = "Stock"
        Me.grdBtnStock.Name = "grdBtnStock"
        Me.grdBtnStock.ReadOnly = True
        Me.grdBtnStock.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdBtnStock.Text = "..."
        Me.grdBtnStock.UseColumnTextForButtonValue = True
        Me.grdBtnStock.Width = 40
        '
        'grdBtnDelete
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.White
        Me.grdBtnDelete.DefaultCellStyle = DataGridViewCellStyle18
        Me.grdBtnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grdBtnDelete.HeaderText = ""
        Me.grdBtnDelete.Name = "grdBtnDelete"
        Me.grdBtnDelete.ReadOnly = True
        Me.grdBtnDelete.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdBtnDelete.Text = "X"
        Me.grdBtnDelete.ToolTipText = "Delete Item From Purchase"
        Me.grdBtnDelete.UseColumnTextForButtonValue = True
        Me.grdBtnDelete.Width = 20
        '
        'cboWare2
        '
        Me.cboWare2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWare2.Enabled = False
        Me.cboWare2.FormattingEnabled = True
        Me.cboWare2.Location = New System.Drawing.Point(501, 37)
        Me.cboWare2.Name = "cboWare2"
        Me.cboWare2.Size = New System.Drawing.Size(170, 21)
        Me.cboWare2.TabIndex = 389
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.txtTotal)
        Me.Panel6.Controls.Add(Me.lblTotal)
        Me.Panel6.Controls.Add(Me.lblLL1)
        Me.Panel6.Location = New System.Drawing.Point(708, 1)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(228, 63)
        Me.Panel6.TabIndex = 433
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(64, 20)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(100, 22)
        Me.txtTotal.TabIndex = 281
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(13, 23)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(45, 16)
        Me.lblTotal.TabIndex = 276
        Me.lblTotal.Text = "Total :"
        '
        'lblLL1
        '
        Me.lblLL1.AutoSize = True
        Me.lblLL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL1.Location = New System.Drawing.Point(171, 23)
        Me.lblLL1.Name = "lblLL1"
        Me.lblLL1.Size = New System.Drawing.Size(28, 16)
        Me.lblLL1.TabIndex = 282
        Me.lblLL1.Text = "L.L."
        '
        'cboWare1
        '
        Me.cboWare1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWare1.Enabled = False
        Me.cboWare1.FormattingEnabled = True
        Me.cboWare1.Location = New System.Drawing.Point(293, 37)
        Me.cboWare1.Name = "cboWare1"
        Me.cboWare1.Size = New System.Drawing.Size(170, 21)
        Me.cboWare1.TabIndex = 388
        '
        'txtTotQty
        '
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQty.Location = New System.Drawing.Point(73, 40)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(62, 19)
        Me.txtTotQty.TabIndex = 428
        Me.txtTotQty.TabStop = False
        Me.txtTotQty.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(238, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 16)
        Me.Label1.TabIndex = 390
        Me.Label1.Text = "From :"
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(73, 12)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(62, 19)
        Me.txtTotItems.TabIndex = 430
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "0"
        '
        'cboConsCurrency
        '
        Me.cboConsCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConsCurrency.Enabled = False
        Me.cboConsCurrency.FormattingEnabled = True
        Me.cboConsCurrency.Location = New System.Drawing.Point(748, 37)
        Me.cboConsCurrency.Name = "cboConsCurrency"
        Me.cboConsCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboConsCurrency.TabIndex = 1
        '
        'lblTotQty
        '
        Me.lblTotQty.AutoSize = True
        Me.lblTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotQty.Location = New System.Drawing.Point(21, 39)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(41, 20)
        Me.lblTotQty.TabIndex = 429
        Me.lblTotQty.Text = "Qty :"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(0, 39)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(45, 16)
        Me.lblDate.TabIndex = 246
        Me.lblDate.Text = "Date :"
        '
        'btnNew
        '
        Me.btnNew.Image = Global.Alvetra.My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(4, 570)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 453
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.Alvetra.My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 570)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 455
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(673, 39)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(73, 16)
        Me.lblCurrency.TabIndex = 268
        Me.lblCurrency.Text = "Currency :"
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(865, 39)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(62, 15)
        Me.txtRate.TabIndex = 288
        Me.txtRate.TabStop = False
        '
        'btnModify
        '
        Me.btnModify.Image = Global.Alvetra.My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(67, 570)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 454
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(477, 602)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 467
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(819, 39)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 16)
        Me.Label7.TabIndex = 289
        Me.Label7.Text = "Rate :"
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(3, 10)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(57, 20)
        Me.lblTotItems.TabIndex = 431
        Me.lblTotItems.Text = "Items :"
        '
        'txtConsDate
        '
        Me.txtConsDate.CustomFormat = "dd/MM/yyyy"
        Me.txtConsDate.Enabled = False
        Me.txtConsDate.Location = New System.Drawing.Point(46, 37)
        Me.txtConsDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtConsDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtConsDate.Name = "txtConsDate"
        Me.txtConsDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtConsDate.Size = New System.Drawing.Size(185, 20)
        Me.txtConsDate.TabIndex = 0
        '
        'txtConsYear
        '
        Me.txtConsYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConsYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsYear.Location = New System.Drawing.Point(553, 8)
        Me.txtConsYear.Name = "txtConsYear"
        Me.txtConsYear.ReadOnly = True
        Me.txtConsYear.Size = New System.Drawing.Size(70, 22)
        Me.txtConsYear.TabIndex = 465
        Me.txtConsYear.TabStop = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.Alvetra.My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 462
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
        Me.btnMoveFirst.TabIndex = 458
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(414, 570)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 459
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = Global.Alvetra.My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(256, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 457
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(533, 8)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 24)
        Me.lblSlash.TabIndex = 466
        Me.lblSlash.Text = "/"
        '
        'txtConsNo
        '
        Me.txtConsNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtConsNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsNo.Location = New System.Drawing.Point(449, 8)
        Me.txtConsNo.Name = "txtConsNo"
        Me.txtConsNo.ReadOnly = True
        Me.txtConsNo.Size = New System.Drawing.Size(80, 22)
        Me.txtConsNo.TabIndex = 464
        Me.txtConsNo.TabStop = False
        Me.txtConsNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.cboWare2)
        Me.Panel8.Controls.Add(Me.cboWare1)
        Me.Panel8.Controls.Add(Me.cboConsCurrency)
        Me.Panel8.Controls.Add(Me.lblDate)
        Me.Panel8.Controls.Add(Me.lblCurrency)
        Me.Panel8.Controls.Add(Me.txtRate)
        Me.Panel8.Controls.Add(Me.Label7)
        Me.Panel8.Controls.Add(Me.txtConsDate)
        Me.Panel8.Controls.Add(Me.lblNumber)
        Me.Panel8.Location = New System.Drawing.Point(1, 1)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(943, 68)
        Me.Panel8.TabIndex = 468
        '
        'lblNumber
        '
        Me.lblNumber.AutoSize = True
        Me.lblNumber.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(307, 4)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(134, 22)
        Me.lblNumber.TabIndex = 387
        Me.lblNumber.Text = "Consignment"
        '
        'btnViewList
        '
        Me.btnViewList.Image = Global.Alvetra.My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(193, 570)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 456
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
        Me.btnMoveNext.TabIndex = 460
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(628, 570)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 461
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Controls.Add(Me.txtTotQty)
        Me.Panel1.Controls.Add(Me.lblTotQty)
        Me.Panel1.Location = New System.Drawing.Point(2, 495)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(940, 69)
        Me.Panel1.TabIndex = 469
        '
        'Consignment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.grdConsDetails)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.txtConsYear)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblSlash)
        Me.Controls.Add(Me.txtConsNo)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Consignment"
        CType(Me.grdConsDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

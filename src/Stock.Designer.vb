Partial Class Stock
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'grdGeneric
        '
        Me.grdGeneric.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdGeneric.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGeneric.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdGeneric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGeneric.ColumnHeadersVisible = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdGeneric.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdGeneric.Location = New System.Drawing.Point(3, 186)
        Me.grdGeneric.MultiSelect = False
        Me.grdGeneric.Name = "grdGeneric"
        Me.grdGeneric.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdGeneric.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdGeneric.RowHeadersVisible = False
        Me.grdGeneric.RowTemplate.Height = 17
        Me.grdGeneric.RowTemplate.ReadOnly = True
        Me.grdGeneric.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdGeneric.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdGeneric.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdGeneric.ShowCellErrors = False
        Me.grdGeneric.ShowCellToolTips = False
        Me.grdGeneric.ShowEditingIcon = False
        Me.grdGeneric.ShowRowErrors = False
        Me.grdGeneric.Size = New System.Drawing.Size(505, 147)
        Me.grdGeneric.TabIndex = 109
        '
        'btnContra
        '
        Me.btnContra.Image = Global.Alvetra.My.Resources.Resources.cInteract
        Me.btnContra.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnContra.Location = New System.Drawing.Point(868, 66)
        Me.btnContra.Name = "btnContra"
        Me.btnContra.Size = New System.Drawing.Size(64, 65)
        Me.btnContra.TabIndex = 425
        Me.btnContra.Text = "Contra" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "indication"
        Me.btnContra.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnContra.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnContra.UseVisualStyleBackColor = True
        '
        'btnDelFam
        '
        Me.btnDelFam.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnDelFam.ForeColor = System.Drawing.Color.Red
        Me.btnDelFam.Location = New System.Drawing.Point(337, 2)
        Me.btnDelFam.Name = "btnDelFam"
        Me.btnDelFam.Size = New System.Drawing.Size(20, 20)
        Me.btnDelFam.TabIndex = 112
        Me.btnDelFam.Text = "-"
        Me.btnDelFam.UseVisualStyleBackColor = True
        Me.btnDelFam.Visible = False
        '
        'btnAddFam
        '
        Me.btnAddFam.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddFam.ForeColor = System.Drawing.Color.Red
        Me.btnAddFam.Location = New System.Drawing.Point(315, 2)
        Me.btnAddFam.Name = "btnAddFam"
        Me.btnAddFam.Size = New System.Drawing.Size(20, 20)
        Me.btnAddFam.TabIndex = 114
        Me.btnAddFam.Text = "+"
        Me.btnAddFam.UseVisualStyleBackColor = True
        Me.btnAddFam.Visible = False
        '
        'btnAddGener
        '
        Me.btnAddGener.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddGener.ForeColor = System.Drawing.Color.Red
        Me.btnAddGener.Location = New System.Drawing.Point(315, 164)
        Me.btnAddGener.Name = "btnAddGener"
        Me.btnAddGener.Size = New System.Drawing.Size(20, 20)
        Me.btnAddGener.TabIndex = 116
        Me.btnAddGener.Text = "+"
        Me.btnAddGener.UseVisualStyleBackColor = True
        Me.btnAddGener.Visible = False
        '
        'btnDelGener
        '
        Me.btnDelGener.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnDelGener.ForeColor = System.Drawing.Color.Red
        Me.btnDelGener.Location = New System.Drawing.Point(337, 164)
        Me.btnDelGener.Name = "btnDelGener"
        Me.btnDelGener.Size = New System.Drawing.Size(20, 20)
        Me.btnDelGener.TabIndex = 115
        Me.btnDelGener.Text = "-"
        Me.btnDelGener.UseVisualStyleBackColor = True
        Me.btnDelGener.Visible = False
        '
        'lblNumber
        '
        Me.lblNumber.AutoSize = True
        Me.lblNumber.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(436, -1)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(67, 26)
        Me.lblNumber.TabIndex = 388
        Me.lblNumber.Text = "Items"
        '
        'btnBarcode
        '
        Me.btnBarcode.Image = Global.Alvetra.My.Resources.Resources.PRINTBC
        Me.btnBarcode.Location = New System.Drawing.Point(317, 569)
        Me.btnBarcode.Name = "btnBarcode"
        Me.btnBarcode.Size = New System.Drawing.Size(57, 57)
        Me.btnBarcode.TabIndex = 4
        Me.btnBarcode.Text = "&Barcode"
        Me.btnBarcode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBarcode.UseVisualStyleBackColor = True
        '
        'btnBasket
        '
        Me.btnBasket.Image = Global.Alvetra.My.Resources.Resources.Basket
        Me.btnBasket.Location = New System.Drawing.Point(380, 569)
        Me.btnBasket.Name = "btnBasket"
        Me.btnBasket.Size = New System.Drawing.Size(57, 57)
        Me.btnBasket.TabIndex = 5
        Me.btnBasket.Text = "Basket"
        Me.btnBasket.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBasket.UseVisualStyleBackColor = True
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(807, 569)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 10
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(744, 569)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 9
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(633, 603)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(103, 20)
        Me.txtRecordPosition.TabIndex = 419
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.Alvetra.My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(128, 569)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = Global.Alvetra.My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(2, 569)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = Global.Alvetra.My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(65, 569)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 1
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnViewList
        '
        Me.btnViewList.Image = Global.Alvetra.My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(191, 569)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 3
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.Alvetra.My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(881, 569)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(506, 569)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 7
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(569, 569)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 8
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'PanelTitle
        '
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTitle.Controls.Add(Me.lblAttention)
        Me.PanelTitle.Controls.Add(Me.btnAdSearch)
        Me.PanelTitle.Controls.Add(Me.lblNumber)
        Me.PanelTitle.Location = New System.Drawing.Point(1, 1)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(943, 27)
        Me.PanelTitle.TabIndex = 422
        '
        'lblAttention
        '
        Me.lblAttention.AutoSize = True
        Me.lblAttention.ForeColor = System.Drawing.Color.Red
        Me.lblAttention.Location = New System.Drawing.Point(3, 5)
        Me.lblAttention.Name = "lblAttention"
        Me.lblAttention.Size = New System.Drawing.Size(52, 13)
        Me.lblAttention.TabIndex = 426
        Me.lblAttention.Text = "Attention:"
        Me.lblAttention.Visible = False
        '
        'btnAdSearch
        '
        Me.btnAdSearch.Location = New System.Drawing.Point(838, -1)
        Me.btnAdSearch.Name = "btnAdSearch"
        Me.btnAdSearch.Size = New System.Drawing.Size(98, 25)
        Me.btnAdSearch.TabIndex = 425
        Me.btnAdSearch.Text = "Advanced Seach"
        Me.btnAdSearch.UseVisualStyleBackColor = True
        Me.btnAdSearch.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.btnRemarks)
        Me.Panel8.Controls.Add(Me.TabControlPriceQty)
        Me.Panel8.Controls.Add(Me.TabControlAll)
        Me.Panel8.Controls.Add(Me.grBxRawMat)
        Me.Panel8.Controls.Add(Me.PanelRecomm)
        Me.Panel8.Controls.Add(Me.PanelInactive)
        Me.Panel8.Controls.Add(Me.btnMouvement)
        Me.Panel8.Controls.Add(Me.txtLocation)
        Me.Panel8.Controls.Add(Me.lblLocation)
        Me.Panel8.Controls.Add(Me.btnContra)
        Me.Panel8.Controls.Add(Me.txtQtyExist)
        Me.Panel8.Controls.Add(Me.lblQtyExist)
        Me.Panel8.Controls.Add(Me.txtQtyMin)
        Me.Panel8.Controls.Add(Me.lblQtyMin)
        Me.Panel8.Controls.Add(Me.txtQtyAvg)
        Me.Panel8.Controls.Add(Me.lblQtyAvg)
        Me.Panel8.Controls.Add(Me.txtQtyMax)
        Me.Panel8.Controls.Add(Me.lblQtyMax)
        Me.Panel8.Controls.Add(Me.btnTurnover)
        Me.Panel8.Controls.Add(Me.btnIngredient)
        Me.Panel8.Location = New System.Drawing.Point(1, 164)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(943, 394)
        Me.Panel8.TabIndex = 423
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(866, 343)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(69, 23)
        Me.btnRemarks.TabIndex = 449
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'TabControlPriceQty
        '
        Me.TabControlPriceQty.Controls.Add(Me.TabPagePriceDetails)
        Me.TabControlPriceQty.Controls.Add(Me.TabPageQuantityDetails)
        Me.TabControlPriceQty.Location = New System.Drawing.Point(1, 1)
        Me.TabControlPriceQty.Name = "TabControlPriceQty"
        Me.TabControlPriceQty.SelectedIndex = 0
        Me.TabControlPriceQty.Size = New System.Drawing.Size(343, 361)
        Me.TabControlPriceQty.TabIndex = 448
        '
        'TabPagePriceDetails
        '
        Me.TabPagePriceDetails.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagePriceDetails.Controls.Add(Me.PanelPriceDetails)
        Me.TabPagePriceDetails.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePriceDetails.Name = "TabPagePriceDetails"
        Me.TabPagePriceDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePriceDetails.Size = New System.Drawing.Size(335, 335)
        Me.TabPagePriceDetails.TabIndex = 0
        Me.TabPagePriceDetails.Text = "Price Details"
        '
        'PanelPriceDetails
        '
        Me.PanelPriceDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPriceDetails.Controls.Add(Me.btnDifference)
        Me.PanelPriceDetails.Controls.Add(Me.txtRealCost)
        Me.PanelPriceDetails.Controls.Add(Me.lblRealCost)
        Me.PanelPriceDetails.Controls.Add(Me.ckAllowDiscount)
        Me.PanelPriceDetails.Controls.Add(Me.lblAverageCost)
        Me.PanelPriceDetails.Controls.Add(Me.txtSaleTTC)
        Me.PanelPriceDetails.Controls.Add(Me.cboWSaleCurr)
        Me.PanelPriceDetails.Controls.Add(Me.txtCDiscount)
        Me.PanelPriceDetails.Controls.Add(Me.lblCDiscount)
        Me.PanelPriceDetails.Controls.Add(Me.lblLastCost)
        Me.PanelPriceDetails.Controls.Add(Me.lblProfitPer)
        Me.PanelPriceDetails.Controls.Add(Me.txtVAT)
        Me.PanelPriceDetails.Controls.Add(Me.lblWSale)
        Me.PanelPriceDetails.Controls.Add(Me.cboAvgCostCurr)
        Me.PanelPriceDetails.Controls.Add(Me.lblSaleTTC)
        Me.PanelPriceDetails.Controls.Add(Me.txtWSale)
        Me.PanelPriceDetails.Controls.Add(Me.lblVAT)
        Me.PanelPriceDetails.Controls.Add(Me.cboLastCostCurr)
        Me.PanelPriceDetails.Controls.Add(Me.txtSale)
        Me.PanelPriceDetails.Controls.Add(Me.txtDiscount)
        Me.PanelPriceDetails.Controls.Add(Me.lblSale)
        Me.PanelPriceDetails.Controls.Add(Me.cboSaleCurr)
        Me.PanelPriceDetails.Controls.Add(Me.txtAverageCost)
        Me.PanelPriceDetails.Controls.Add(Me.txtLastCost)
        Me.PanelPriceDetails.Controls.Add(Me.lblDiscount)
        Me.PanelPriceDetails.Location = New System.Drawing.Point(0, 0)
        Me.PanelPriceDetails.Name = "PanelPriceDetails"
        Me.PanelPriceDetails.Size = New System.Drawing.Size(335, 327)
        Me.PanelPriceDetails.TabIndex = 434
        '
        'btnDifference
        '
        Me.btnDifference.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDifference.Location = New System.Drawing.Point(260, 303)
        Me.btnDifference.Name = "btnDifference"
        Me.btnDifference.Size = New System.Drawing.Size(72, 22)
        Me.btnDifference.TabIndex = 447
        Me.btnDifference.Text = "Difference"
        Me.btnDifference.UseVisualStyleBackColor = True
        '
        'txtRealCost
        '
        Me.txtRealCost.BackColor = System.Drawing.SystemColors.Window
        Me.txtRealCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRealCost.ForeColor = System.Drawing.Color.Blue
        Me.txtRealCost.Location = New System.Drawing.Point(137, 33)
        Me.txtRealCost.Name = "txtRealCost"
        Me.txtRealCost.ReadOnly = True
        Me.txtRealCost.Size = New System.Drawing.Size(100, 20)
        Me.txtRealCost.TabIndex = 436
        Me.txtRealCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRealCost
        '
        Me.lblRealCost.AutoSize = True
        Me.lblRealCost.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRealCost.ForeColor = System.Drawing.Color.Blue
        Me.lblRealCost.Location = New System.Drawing.Point(66, 34)
        Me.lblRealCost.Name = "lblRealCost"
        Me.lblRealCost.Size = New System.Drawing.Size(206, 17)
        Me.lblRealCost.TabIndex = 435
        Me.lblRealCost.Text = "Real Cost                            LBP"
        '
        'ckAllowDiscount
        '
        Me.ckAllowDiscount.AutoSize = True
        Me.ckAllowDiscount.Enabled = False
        Me.ckAllowDiscount.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAllowDiscount.Location = New System.Drawing.Point(137, 137)
        Me.ckAllowDiscount.Name = "ckAllowDiscount"
        Me.ckAllowDiscount.Size = New System.Drawing.Size(119, 21)
        Me.ckAllowDiscount.TabIndex = 433
        Me.ckAllowDiscount.Text = "Allow Discount"
        Me.ckAllowDiscount.UseVisualStyleBackColor = True
        '
        'TabPageQuantityDetails
        '
        Me.TabPageQuantityDetails.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageQuantityDetails.Controls.Add(Me.grdQty)
        Me.TabPageQuantityDetails.Controls.Add(Me.btnQtyHistory)
        Me.TabPageQuantityDetails.Location = New System.Drawing.Point(4, 22)
        Me.TabPageQuantityDetails.Name = "TabPageQuantityDetails"
        Me.TabPageQuantityDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageQuantityDetails.Size = New System.Drawing.Size(335, 335)
        Me.TabPageQuantityDetails.TabIndex = 1
        Me.TabPageQuantityDetails.Text = "Quantity Details"
        '
        'grdQty
        '
        Me.grdQty.AllowUserToAddRows = False
        Me.grdQty.AllowUserToDeleteRows = False
        Me.grdQty.AllowUserToResizeRows = False
        Me.grdQty.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdQty.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQty.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdQty.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQty.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdQty.Location = New System.Drawing.Point(3, 3)
        Me.grdQty.MultiSelect = False
        Me.grdQty.Name = "grdQty"
        Me.grdQty.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdQty.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdQty.RowHeadersVisible = False
        Me.grdQty.RowTemplate.Height = 17
        Me.grdQty.RowTemplate.ReadOnly = True
        Me.grdQty.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdQty.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdQty.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdQty.ShowCellErrors = False
        Me.grdQty.ShowCellToolTips = False
        Me.grdQty.ShowEditingIcon = False
        Me.grdQty.ShowRowErrors = False
        Me.grdQty.Size = New System.Drawing.Size(328, 304)
        Me.grdQty.TabIndex = 124
        '
        'btnQtyHistory
        '
        Me.btnQtyHistory.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQtyHistory.Location = New System.Drawing.Point(272, 310)
        Me.btnQtyHistory.Name = "btnQtyHistory"
        Me.btnQtyHistory.Size = New System.Drawing.Size(60, 22)
        Me.btnQtyHistory.TabIndex = 446
        Me.btnQtyHistory.Text = "History"
        Me.btnQtyHistory.UseVisualStyleBackColor = True
        '
        'TabControlAll
        '
        Me.TabControlAll.Controls.Add(Me.TabPagePicture)
        Me.TabControlAll.Controls.Add(Me.TabPageDetails)
        Me.TabControlAll.Controls.Add(Me.TabPageMovements)
        Me.TabControlAll.Controls.Add(Me.TabPageMedicalInfo)
        Me.TabControlAll.Controls.Add(Me.TabPageDrugAlternative)
        Me.TabControlAll.Controls.Add(Me.TabPageDrugInteraction)
        Me.TabControlAll.Controls.Add(Me.TabPageOffers)
        Me.TabControlAll.Controls.Add(Me.TabPageInsurance)
        Me.TabControlAll.Location = New System.Drawing.Point(346, 1)
        Me.TabControlAll.Name = "TabControlAll"
        Me.TabControlAll.SelectedIndex = 0
        Me.TabControlAll.Size = New System.Drawing.Size(519, 361)
        Me.TabControlAll.TabIndex = 447
        '
        'TabPagePicture
        '
        Me.TabPagePicture.BackColor = System.Drawing.SystemColors.Control
        Me.TabPagePicture.Controls.Add(Me.btnMoveLastPic)
        Me.TabPagePicture.Controls.Add(Me.btnMoveNextPic)
        Me.TabPagePicture.Controls.Add(Me.grBxPictureSize)
        Me.TabPagePicture.Controls.Add(Me.txtPicturePosition)
        Me.TabPagePicture.Controls.Add(Me.btnRemovePicture)
        Me.TabPagePicture.Controls.Add(Me.btnMoveFirstPic)
        Me.TabPagePicture.Controls.Add(Me.btnAddPicture)
        Me.TabPagePicture.Controls.Add(Me.btnMovePreviousPic)
        Me.TabPagePicture.Controls.Add(Me.ProdPicture)
        Me.TabPagePicture.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePicture.Name = "TabPagePicture"
        Me.TabPagePicture.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePicture.Size = New System.Drawing.Size(511, 335)
        Me.TabPagePicture.TabIndex = 6
        Me.TabPagePicture.Text = "Picture"
        '
        'btnMoveLastPic
        '
        Me.btnMoveLastPic.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLastPic.Location = New System.Drawing.Point(473, 288)
        Me.btnMoveLastPic.Name = "btnMoveLastPic"
        Me.btnMoveLastPic.Size = New System.Drawing.Size(35, 22)
        Me.btnMoveLastPic.TabIndex = 428
        Me.btnMoveLastPic.Text = ">|"
        Me.btnMoveLastPic.UseVisualStyleBackColor = True
        '
        'btnMoveNextPic
        '
        Me.btnMoveNextPic.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNextPic.Location = New System.Drawing.Point(466, 255)
        Me.btnMoveNextPic.Name = "btnMoveNextPic"
        Me.btnMoveNextPic.Size = New System.Drawing.Size(30, 33)
        Me.btnMoveNextPic.TabIndex = 427
        Me.btnMoveNextPic.Text = ">"
        Me.btnMoveNextPic.UseVisualStyleBackColor = True
        '
        'grBxPictureSize
        '
        Me.grBxPictureSize.Controls.Add(Me.rbtnViewZoom)
        Me.grBxPictureSize.Controls.Add(Me.rbtnViewCenter)
        Me.grBxPictureSize.Controls.Add(Me.rbtnViewStretch)
        Me.grBxPictureSize.Controls.Add(Me.rbtnViewNormal)
        Me.grBxPictureSize.Location = New System.Drawing.Point(425, 3)
        Me.grBxPictureSize.Name = "grBxPictureSize"
        Me.grBxPictureSize.Size = New System.Drawing.Size(80, 193)
        Me.grBxPictureSize.TabIndex = 265
        Me.grBxPictureSize.TabStop = False
        Me.grBxPictureSize.Text = "Picture View"
        '
        'rbtnViewZoom
        '
        Me.rbtnViewZoom.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnViewZoom.Checked = True
        Me.rbtnViewZoom.Location = New System.Drawing.Point(9, 149)
        Me.rbtnViewZoom.Name = "rbtnViewZoom"
        Me.rbtnViewZoom.Size = New System.Drawing.Size(60, 35)
        Me.rbtnViewZoom.TabIndex = 3
        Me.rbtnViewZoom.TabStop = True
        Me.rbtnViewZoom.Text = "Zoom"
        Me.rbtnViewZoom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnViewZoom.UseVisualStyleBackColor = True
        '
        'rbtnViewCenter
        '
        Me.rbtnViewCenter.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnViewCenter.Location = New System.Drawing.Point(9, 106)
        Me.rbtnViewCenter.Name = "rbtnViewCenter"
        Me.rbtnViewCenter.Size = New System.Drawing.Size(60, 35)
        Me.rbtnViewCenter.TabIndex = 2
        Me.rbtnViewCenter.Text = "Center"
        Me.rbtnViewCenter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnViewCenter.UseVisualStyleBackColor = True
        '
        'rbtnViewStretch
        '
        Me.rbtnViewStretch.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnViewStretch.Location = New System.Drawing.Point(9, 63)
        Me.rbtnViewStretch.Name = "rbtnViewStretch"
        Me.rbtnViewStretch.Size = New System.Drawing.Size(60, 35)
        Me.rbtnViewStretch.TabIndex = 1
        Me.rbtnViewStretch.Text = "Stretch"
        Me.rbtnViewStretch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnViewStretch.UseVisualStyleBackColor = True
        '
        'rbtnViewNormal
        '
        Me.rbtnViewNormal.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnViewNormal.Location = New System.Drawing.Point(9, 20)
        Me.rbtnViewNormal.Name = "rbtnViewNormal"
        Me.rbtnViewNormal.Size = New System.Drawing.Size(60, 35)
        Me.rbtnViewNormal.TabIndex = 0
        Me.rbtnViewNormal.Text = "Normal"
        Me.rbtnViewNormal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnViewNormal.UseVisualStyleBackColor = True
        '
        'txtPicturePosition
        '
        Me.txtPicturePosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtPicturePosition.Location = New System.Drawing.Point(424, 312)
        Me.txtPicturePosition.Name = "txtPicturePosition"
        Me.txtPicturePosition.ReadOnly = True
        Me.txtPicturePosition.Size = New System.Drawing.Size(83, 20)
        Me.txtPicturePosition.TabIndex = 429
        Me.txtPicturePosition.TabStop = False
        Me.txtPicturePosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRemovePicture
        '
        Me.btnRemovePicture.ForeColor = System.Drawing.Color.Red
        Me.btnRemovePicture.Location = New System.Drawing.Point(434, 223)
        Me.btnRemovePicture.Name = "btnRemovePicture"
        Me.btnRemovePicture.Size = New System.Drawing.Size(65, 22)
        Me.btnRemovePicture.TabIndex = 263
        Me.btnRemovePicture.Text = "Remove"
        Me.btnRemovePicture.UseVisualStyleBackColor = True
        Me.btnRemovePicture.Visible = False
        '
        'btnMoveFirstPic
        '
        Me.btnMoveFirstPic.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirstPic.Location = New System.Drawing.Point(423, 288)
        Me.btnMoveFirstPic.Name = "btnMoveFirstPic"
        Me.btnMoveFirstPic.Size = New System.Drawing.Size(35, 22)
        Me.btnMoveFirstPic.TabIndex = 425
        Me.btnMoveFirstPic.Text = "|<"
        Me.btnMoveFirstPic.UseVisualStyleBackColor = True
        '
        'btnAddPicture
        '
        Me.btnAddPicture.Location = New System.Drawing.Point(434, 200)
        Me.btnAddPicture.Name = "btnAddPicture"
        Me.btnAddPicture.Size = New System.Drawing.Size(65, 22)
        Me.btnAddPicture.TabIndex = 264
        Me.btnAddPicture.Text = "Add"
        Me.btnAddPicture.UseVisualStyleBackColor = True
        Me.btnAddPicture.Visible = False
        '
        'btnMovePreviousPic
        '
        Me.btnMovePreviousPic.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePreviousPic.Location = New System.Drawing.Point(437, 255)
        Me.btnMovePreviousPic.Name = "btnMovePreviousPic"
        Me.btnMovePreviousPic.Size = New System.Drawing.Size(30, 33)
        Me.btnMovePreviousPic.TabIndex = 426
        Me.btnMovePreviousPic.Text = "<"
        Me.btnMovePreviousPic.UseVisualStyleBackColor = True
        '
        'ProdPicture
        '
        Me.ProdPicture.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProdPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProdPicture.Location = New System.Drawing.Point(2, 2)
        Me.ProdPicture.Name = "ProdPicture"
        Me.ProdPicture.Size = New System.Drawing.Size(419, 330)
        Me.ProdPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ProdPicture.TabIndex = 262
        Me.ProdPicture.TabStop = False
        '
        'TabPageDetails
        '
        Me.TabPageDetails.Controls.Add(Me.txtProductDetails)
        Me.TabPageDetails.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDetails.Name = "TabPageDetails"
        Me.TabPageDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDetails.Size = New System.Drawing.Size(511, 335)
        Me.TabPageDetails.TabIndex = 7
        Me.TabPageDetails.Text = "Details"
        Me.TabPageDetails.UseVisualStyleBackColor = True
        '
        'txtProductDetails
        '
        Me.txtProductDetails.Location = New System.Drawing.Point(3, 3)
        Me.txtProductDetails.Multiline = True
        Me.txtProductDetails.Name = "txtProductDetails"
        Me.txtProductDetails.ReadOnly = True
        Me.txtProductDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtProductDetails.Size = New System.Drawing.Size(505, 329)
        Me.txtProductDetails.TabIndex = 0
        '
        'TabPageMovements
        '
        Me.TabPageMovements.BackColor = System.Drawing.Color.Transparent
        Me.TabPageMovements.Controls.Add(Me.TabControlMovements)
        Me.TabPageMovements.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMovements.Name = "TabPageMovements"
        Me.TabPageMovements.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMovements.Size = New System.Drawing.Size(511, 335)
        Me.TabPageMovements.TabIndex = 0
        Me.TabPageMovements.Text = "Movements"
        Me.TabPageMovements.UseVisualStyleBackColor = True
        '
        'TabControlMovements
        '
        Me.TabControlMovements.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlMovements.Controls.Add(Me.TabPagePurchase)
        Me.TabControlMovements.Controls.Add(Me.TabPageSales)
        Me.TabControlMovements.Controls.Add(Me.TabPageReturn)
        Me.TabControlMovements.Controls.Add(Me.TabPageInventory)
        Me.TabControlMovements.Controls.Add(Me.TabPageTrans)
        Me.TabControlMovements.Controls.Add(Me.TabPageWare)
        Me.TabControlMovements.Controls.Add(Me.TabPageProduction)
        Me.TabControlMovements.Controls.Add(Me.TabPageCons)
        Me.TabControlMovements.Controls.Add(Me.TabPageDes)
        Me.TabControlMovements.Location = New System.Drawing.Point(0, 0)
        Me.TabControlMovements.Name = "TabControlMovements"
        Me.TabControlMovements.SelectedIndex = 0
        Me.TabControlMovements.Size = New System.Drawing.Size(511, 335)
        Me.TabControlMovements.TabIndex = 435
        '
        'TabPagePurchase
        '
        Me.TabPagePurchase.BackColor = System.Drawing.Color.Transparent
        Me.TabPagePurchase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPagePurchase.Controls.Add(Me.grdMovPurchaseD)
        Me.TabPagePurchase.Controls.Add(Me.grdMovPurchase)
        Me.TabPagePurchase.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePurchase.Name = "TabPagePurchase"
        Me.TabPagePurchase.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePurchase.Size = New System.Drawing.Size(503, 309)
        Me.TabPagePurchase.TabIndex = 1
        Me.TabPagePurchase.Text = "Purchases"
        Me.TabPagePurchase.UseVisualStyleBackColor = True
        '
        'grdMovPurchaseD
        '
        Me.grdMovPurchaseD.AllowUserToAddRows = False
        Me.grdMovPurchaseD.AllowUserToDeleteRows = False
        Me.grdMovPurchaseD.AllowUserToResizeColumns = False
        Me.grdMovPurchaseD.AllowUserToResizeRows = False
        Me.grdMovPurchaseD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovPurchaseD.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovPurchaseD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdMovPurchaseD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovPurchaseD.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdMovPurchaseD.Location = New System.Drawing.Point(1, 226)
        Me.grdMovPurchaseD.MultiSelect = False
        Me.grdMovPurchaseD.Name = "grdMovPurchaseD"
        Me.grdMovPurchaseD.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovPurchaseD.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdMovPurchaseD.RowHeadersVisible = False
        Me.grdMovPurchaseD.RowTemplate.Height = 17
        Me.grdMovPurchaseD.RowTemplate.ReadOnly = True
        Me.grdMovPurchaseD.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovPurchaseD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovPurchaseD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovPurchaseD.ShowCellErrors = False
        Me.grdMovPurchaseD.ShowCellToolTips = False
        Me.grdMovPurchaseD.ShowEditingIcon = False
        Me.grdMovPurchaseD.ShowRowErrors = False
        Me.grdMovPurchaseD.Size = New System.Drawing.Size(499, 80)
        Me.grdMovPurchaseD.TabIndex = 113
        '
        'grdMovPurchase
        '
        Me.grdMovPurchase.AllowUserToAddRows = False
        Me.grdMovPurchase.AllowUserToDeleteRows = False
        Me.grdMovPurchase.AllowUserToResizeColumns = False
        Me.grdMovPurchase.AllowUserToResizeRows = False
        Me.grdMovPurchase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovPurchase.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovPurchase.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdMovPurchase.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovPurchase.DefaultCellStyle = DataGridViewCellStyle11
        Me.grdMovPurchase.Location = New System.Drawing.Point(1, 1)
        Me.grdMovPurchase.MultiSelect = False
        Me.grdMovPurchase.Name = "grdMovPurchase"
        Me.grdMovPurchase.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovPurchase.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdMovPurchase.RowHeadersVisible = False
        Me.grdMovPurchase.RowTemplate.Height = 17
        Me.grdMovPurchase.RowTemplate.ReadOnly = True
        Me.grdMovPurchase.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovPurchase.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovPurchase.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovPurchase.ShowCellErrors = False
        Me.grdMovPurchase.ShowCellToolTips = False
        Me.grdMovPurchase.ShowEditingIcon = False
        Me.grdMovPurchase.ShowRowErrors = False
        Me.grdMovPurchase.Size = New System.Drawing.Size(499, 224)
        Me.grdMovPurchase.TabIndex = 112
        '
        'TabPageSales
        '
        Me.TabPageSales.BackColor = System.Drawing.Color.Transparent
        Me.TabPageSales.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageSales.Controls.Add(Me.grdMovSaleD)
        Me.TabPageSales.Controls.Add(Me.grdMovSales)
        Me.TabPageSales.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSales.Name = "TabPageSales"
        Me.TabPageSales.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSales.Size = New System.Drawing.Size(503, 309)
        Me.TabPageSales.TabIndex = 0
        Me.TabPageSales.Text = "Sales"
        Me.TabPageSales.UseVisualStyleBackColor = True
        '
        'grdMovSaleD
        '
        Me.grdMovSaleD.AllowUserToAddRows = False
        Me.grdMovSaleD.AllowUserToDeleteRows = False
        Me.grdMovSaleD.AllowUserToResizeColumns = False
        Me.grdMovSaleD.AllowUserToResizeRows = False
        Me.grdMovSaleD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovSaleD.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovSaleD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdMovSaleD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovSaleD.DefaultCellStyle = DataGridViewCellStyle14
        Me.grdMovSaleD.Location = New System.Drawing.Point(1, 226)
        Me.grdMovSaleD.MultiSelect = False
        Me.grdMovSaleD.Name = "grdMovSaleD"
        Me.grdMovSaleD.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovSaleD.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.grdMovSaleD.RowHeadersVisible = False
        Me.grdMovSaleD.RowTemplate.Height = 17
        Me.grdMovSaleD.RowTemplate.ReadOnly = True
        Me.grdMovSaleD.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovSaleD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovSaleD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovSaleD.ShowCellErrors = False
        Me.grdMovSaleD.ShowCellToolTips = False
        Me.grdMovSaleD.ShowEditingIcon = False
        Me.grdMovSaleD.ShowRowErrors = False
        Me.grdMovSaleD.Size = New System.Drawing.Size(499, 80)
        Me.grdMovSaleD.TabIndex = 112
        '
        'grdMovSales
        '
        Me.grdMovSales.AllowUserToAddRows = False
        Me.grdMovSales.AllowUserToDeleteRows = False
        Me.grdMovSales.AllowUserToResizeColumns = False
        Me.grdMovSales.AllowUserToResizeRows = False
        Me.grdMovSales.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovSales.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovSales.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdMovSales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovSales.DefaultCellStyle = DataGridViewCellStyle17
        Me.grdMovSales.Location = New System.Drawing.Point(1, 1)
    End Sub

End Class

Partial Class Stock
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grdMovDesD.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovDesD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovDesD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovDesD.ShowCellErrors = False
        Me.grdMovDesD.ShowCellToolTips = False
        Me.grdMovDesD.ShowEditingIcon = False
        Me.grdMovDesD.ShowRowErrors = False
        Me.grdMovDesD.Size = New System.Drawing.Size(499, 80)
        Me.grdMovDesD.TabIndex = 117
        '
        'TabPageMedicalInfo
        '
        Me.TabPageMedicalInfo.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageMedicalInfo.Controls.Add(Me.grdFamily)
        Me.TabPageMedicalInfo.Controls.Add(Me.lblTherapeuticFamily)
        Me.TabPageMedicalInfo.Controls.Add(Me.btnDelFam)
        Me.TabPageMedicalInfo.Controls.Add(Me.btnAddFam)
        Me.TabPageMedicalInfo.Controls.Add(Me.grdGeneric)
        Me.TabPageMedicalInfo.Controls.Add(Me.btnDelGener)
        Me.TabPageMedicalInfo.Controls.Add(Me.btnAddGener)
        Me.TabPageMedicalInfo.Controls.Add(Me.lblGenericName)
        Me.TabPageMedicalInfo.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMedicalInfo.Name = "TabPageMedicalInfo"
        Me.TabPageMedicalInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageMedicalInfo.Size = New System.Drawing.Size(511, 335)
        Me.TabPageMedicalInfo.TabIndex = 1
        Me.TabPageMedicalInfo.Text = "Medical Info"
        '
        'TabPageDrugAlternative
        '
        Me.TabPageDrugAlternative.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageDrugAlternative.Controls.Add(Me.grdAltenative)
        Me.TabPageDrugAlternative.Controls.Add(Me.grBxAltern1)
        Me.TabPageDrugAlternative.Controls.Add(Me.grBxAltern2)
        Me.TabPageDrugAlternative.Controls.Add(Me.lblDrugAltern)
        Me.TabPageDrugAlternative.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDrugAlternative.Name = "TabPageDrugAlternative"
        Me.TabPageDrugAlternative.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDrugAlternative.Size = New System.Drawing.Size(511, 335)
        Me.TabPageDrugAlternative.TabIndex = 2
        Me.TabPageDrugAlternative.Text = "Drug Alternative"
        '
        'grdAltenative
        '
        Me.grdAltenative.AllowUserToAddRows = False
        Me.grdAltenative.AllowUserToDeleteRows = False
        Me.grdAltenative.AllowUserToResizeRows = False
        Me.grdAltenative.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdAltenative.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAltenative.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.grdAltenative.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAltenative.ColumnHeadersVisible = False
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAltenative.DefaultCellStyle = DataGridViewCellStyle26
        Me.grdAltenative.Location = New System.Drawing.Point(3, 31)
        Me.grdAltenative.MultiSelect = False
        Me.grdAltenative.Name = "grdAltenative"
        Me.grdAltenative.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdAltenative.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.grdAltenative.RowHeadersVisible = False
        Me.grdAltenative.RowTemplate.Height = 17
        Me.grdAltenative.RowTemplate.ReadOnly = True
        Me.grdAltenative.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdAltenative.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdAltenative.ShowCellErrors = False
        Me.grdAltenative.ShowCellToolTips = False
        Me.grdAltenative.ShowEditingIcon = False
        Me.grdAltenative.ShowRowErrors = False
        Me.grdAltenative.Size = New System.Drawing.Size(505, 301)
        Me.grdAltenative.TabIndex = 128
        '
        'grBxAltern1
        '
        Me.grBxAltern1.Controls.Add(Me.RbtnGenAltrn)
        Me.grBxAltern1.Controls.Add(Me.RbtnFamAltrn)
        Me.grBxAltern1.Location = New System.Drawing.Point(3, 2)
        Me.grBxAltern1.Name = "grBxAltern1"
        Me.grBxAltern1.Size = New System.Drawing.Size(180, 27)
        Me.grBxAltern1.TabIndex = 437
        Me.grBxAltern1.TabStop = False
        '
        'RbtnGenAltrn
        '
        Me.RbtnGenAltrn.AutoSize = True
        Me.RbtnGenAltrn.Checked = True
        Me.RbtnGenAltrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnGenAltrn.Location = New System.Drawing.Point(87, 8)
        Me.RbtnGenAltrn.Name = "RbtnGenAltrn"
        Me.RbtnGenAltrn.Size = New System.Drawing.Size(69, 17)
        Me.RbtnGenAltrn.TabIndex = 261
        Me.RbtnGenAltrn.TabStop = True
        Me.RbtnGenAltrn.Text = "Generic"
        Me.RbtnGenAltrn.UseVisualStyleBackColor = True
        '
        'RbtnFamAltrn
        '
        Me.RbtnFamAltrn.AutoSize = True
        Me.RbtnFamAltrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnFamAltrn.Location = New System.Drawing.Point(11, 8)
        Me.RbtnFamAltrn.Name = "RbtnFamAltrn"
        Me.RbtnFamAltrn.Size = New System.Drawing.Size(60, 17)
        Me.RbtnFamAltrn.TabIndex = 260
        Me.RbtnFamAltrn.Text = "Family"
        Me.RbtnFamAltrn.UseVisualStyleBackColor = True
        '
        'grBxAltern2
        '
        Me.grBxAltern2.Controls.Add(Me.rBtnDrgSame)
        Me.grBxAltern2.Controls.Add(Me.rBtnDrgEquivalent)
        Me.grBxAltern2.Controls.Add(Me.rBtnDrgAltern)
        Me.grBxAltern2.Location = New System.Drawing.Point(186, 2)
        Me.grBxAltern2.Name = "grBxAltern2"
        Me.grBxAltern2.Size = New System.Drawing.Size(261, 27)
        Me.grBxAltern2.TabIndex = 438
        Me.grBxAltern2.TabStop = False
        '
        'rBtnDrgSame
        '
        Me.rBtnDrgSame.AutoSize = True
        Me.rBtnDrgSame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnDrgSame.Location = New System.Drawing.Point(193, 8)
        Me.rBtnDrgSame.Name = "rBtnDrgSame"
        Me.rBtnDrgSame.Size = New System.Drawing.Size(56, 17)
        Me.rBtnDrgSame.TabIndex = 427
        Me.rBtnDrgSame.Text = "Same"
        Me.rBtnDrgSame.UseVisualStyleBackColor = True
        '
        'rBtnDrgEquivalent
        '
        Me.rBtnDrgEquivalent.AutoSize = True
        Me.rBtnDrgEquivalent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnDrgEquivalent.Location = New System.Drawing.Point(98, 8)
        Me.rBtnDrgEquivalent.Name = "rBtnDrgEquivalent"
        Me.rBtnDrgEquivalent.Size = New System.Drawing.Size(85, 17)
        Me.rBtnDrgEquivalent.TabIndex = 261
        Me.rBtnDrgEquivalent.Text = "Equivalent"
        Me.rBtnDrgEquivalent.UseVisualStyleBackColor = True
        '
        'rBtnDrgAltern
        '
        Me.rBtnDrgAltern.AutoSize = True
        Me.rBtnDrgAltern.Checked = True
        Me.rBtnDrgAltern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnDrgAltern.Location = New System.Drawing.Point(5, 8)
        Me.rBtnDrgAltern.Name = "rBtnDrgAltern"
        Me.rBtnDrgAltern.Size = New System.Drawing.Size(86, 17)
        Me.rBtnDrgAltern.TabIndex = 260
        Me.rBtnDrgAltern.TabStop = True
        Me.rBtnDrgAltern.Text = "Alternative"
        Me.rBtnDrgAltern.UseVisualStyleBackColor = True
        '
        'lblDrugAltern
        '
        Me.lblDrugAltern.AutoSize = True
        Me.lblDrugAltern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDrugAltern.Location = New System.Drawing.Point(457, 12)
        Me.lblDrugAltern.Name = "lblDrugAltern"
        Me.lblDrugAltern.Size = New System.Drawing.Size(14, 13)
        Me.lblDrugAltern.TabIndex = 426
        Me.lblDrugAltern.Text = "0"
        '
        'TabPageDrugInteraction
        '
        Me.TabPageDrugInteraction.BackColor = System.Drawing.Color.Transparent
        Me.TabPageDrugInteraction.Controls.Add(Me.grdInteract)
        Me.TabPageDrugInteraction.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDrugInteraction.Name = "TabPageDrugInteraction"
        Me.TabPageDrugInteraction.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDrugInteraction.Size = New System.Drawing.Size(511, 335)
        Me.TabPageDrugInteraction.TabIndex = 3
        Me.TabPageDrugInteraction.Text = "Drug Interaction"
        Me.TabPageDrugInteraction.UseVisualStyleBackColor = True
        '
        'grdInteract
        '
        Me.grdInteract.AllowUserToAddRows = False
        Me.grdInteract.AllowUserToDeleteRows = False
        Me.grdInteract.AllowUserToResizeColumns = False
        Me.grdInteract.AllowUserToResizeRows = False
        Me.grdInteract.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdInteract.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdInteract.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.grdInteract.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdInteract.ColumnHeadersVisible = False
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdInteract.DefaultCellStyle = DataGridViewCellStyle29
        Me.grdInteract.Location = New System.Drawing.Point(3, 3)
        Me.grdInteract.MultiSelect = False
        Me.grdInteract.Name = "grdInteract"
        Me.grdInteract.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdInteract.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.grdInteract.RowHeadersVisible = False
        Me.grdInteract.RowTemplate.Height = 17
        Me.grdInteract.RowTemplate.ReadOnly = True
        Me.grdInteract.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdInteract.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdInteract.ShowCellErrors = False
        Me.grdInteract.ShowCellToolTips = False
        Me.grdInteract.ShowEditingIcon = False
        Me.grdInteract.ShowRowErrors = False
        Me.grdInteract.Size = New System.Drawing.Size(505, 329)
        Me.grdInteract.TabIndex = 425
        '
        'TabPageOffers
        '
        Me.TabPageOffers.BackColor = System.Drawing.Color.Transparent
        Me.TabPageOffers.Controls.Add(Me.grdOffers)
        Me.TabPageOffers.Location = New System.Drawing.Point(4, 22)
        Me.TabPageOffers.Name = "TabPageOffers"
        Me.TabPageOffers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOffers.Size = New System.Drawing.Size(511, 335)
        Me.TabPageOffers.TabIndex = 4
        Me.TabPageOffers.Text = "Offers"
        Me.TabPageOffers.UseVisualStyleBackColor = True
        '
        'grdOffers
        '
        Me.grdOffers.AllowUserToAddRows = False
        Me.grdOffers.AllowUserToResizeColumns = False
        Me.grdOffers.AllowUserToResizeRows = False
        Me.grdOffers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdOffers.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdOffers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOffers.Location = New System.Drawing.Point(3, 3)
        Me.grdOffers.MultiSelect = False
        Me.grdOffers.Name = "grdOffers"
        Me.grdOffers.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdOffers.RowHeadersVisible = False
        Me.grdOffers.RowTemplate.Height = 17
        Me.grdOffers.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdOffers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdOffers.ShowCellErrors = False
        Me.grdOffers.Size = New System.Drawing.Size(505, 329)
        Me.grdOffers.TabIndex = 441
        '
        'TabPageInsurance
        '
        Me.TabPageInsurance.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageInsurance.Controls.Add(Me.grdInsurance)
        Me.TabPageInsurance.Controls.Add(Me.btnDelIns)
        Me.TabPageInsurance.Controls.Add(Me.CkbNSSF)
        Me.TabPageInsurance.Controls.Add(Me.btnAddIns)
        Me.TabPageInsurance.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInsurance.Name = "TabPageInsurance"
        Me.TabPageInsurance.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageInsurance.Size = New System.Drawing.Size(511, 335)
        Me.TabPageInsurance.TabIndex = 5
        Me.TabPageInsurance.Text = "Insurance"
        '
        'grdInsurance
        '
        Me.grdInsurance.AllowUserToAddRows = False
        Me.grdInsurance.AllowUserToDeleteRows = False
        Me.grdInsurance.AllowUserToResizeColumns = False
        Me.grdInsurance.AllowUserToResizeRows = False
        Me.grdInsurance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdInsurance.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdInsurance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdInsurance.ColumnHeadersVisible = False
        Me.grdInsurance.Location = New System.Drawing.Point(3, 25)
        Me.grdInsurance.MultiSelect = False
        Me.grdInsurance.Name = "grdInsurance"
        Me.grdInsurance.ReadOnly = True
        Me.grdInsurance.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdInsurance.RowHeadersVisible = False
        Me.grdInsurance.RowTemplate.Height = 17
        Me.grdInsurance.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdInsurance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdInsurance.ShowCellErrors = False
        Me.grdInsurance.Size = New System.Drawing.Size(505, 307)
        Me.grdInsurance.TabIndex = 440
        '
        'btnDelIns
        '
        Me.btnDelIns.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnDelIns.ForeColor = System.Drawing.Color.Red
        Me.btnDelIns.Location = New System.Drawing.Point(247, 2)
        Me.btnDelIns.Name = "btnDelIns"
        Me.btnDelIns.Size = New System.Drawing.Size(20, 20)
        Me.btnDelIns.TabIndex = 438
        Me.btnDelIns.Text = "-"
        Me.btnDelIns.UseVisualStyleBackColor = True
        Me.btnDelIns.Visible = False
        '
        'btnAddIns
        '
        Me.btnAddIns.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddIns.ForeColor = System.Drawing.Color.Red
        Me.btnAddIns.Location = New System.Drawing.Point(225, 2)
        Me.btnAddIns.Name = "btnAddIns"
        Me.btnAddIns.Size = New System.Drawing.Size(20, 20)
        Me.btnAddIns.TabIndex = 439
        Me.btnAddIns.Text = "+"
        Me.btnAddIns.UseVisualStyleBackColor = True
        Me.btnAddIns.Visible = False
        '
        'grBxRawMat
        '
        Me.grBxRawMat.Controls.Add(Me.rBtnFinalProduct)
        Me.grBxRawMat.Controls.Add(Me.rBtnRawMaterial)
        Me.grBxRawMat.Enabled = False
        Me.grBxRawMat.Location = New System.Drawing.Point(517, 360)
        Me.grBxRawMat.Name = "grBxRawMat"
        Me.grBxRawMat.Size = New System.Drawing.Size(216, 30)
        Me.grBxRawMat.TabIndex = 438
        Me.grBxRawMat.TabStop = False
        '
        'rBtnFinalProduct
        '
        Me.rBtnFinalProduct.AutoSize = True
        Me.rBtnFinalProduct.Checked = True
        Me.rBtnFinalProduct.Font = New System.Drawing.Font("Times New Roman", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnFinalProduct.Location = New System.Drawing.Point(112, 8)
        Me.rBtnFinalProduct.Name = "rBtnFinalProduct"
        Me.rBtnFinalProduct.Size = New System.Drawing.Size(99, 19)
        Me.rBtnFinalProduct.TabIndex = 261
        Me.rBtnFinalProduct.TabStop = True
        Me.rBtnFinalProduct.Text = "Final Product"
        Me.rBtnFinalProduct.UseVisualStyleBackColor = True
        '
        'rBtnRawMaterial
        '
        Me.rBtnRawMaterial.AutoSize = True
        Me.rBtnRawMaterial.Font = New System.Drawing.Font("Times New Roman", 9.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnRawMaterial.Location = New System.Drawing.Point(3, 8)
        Me.rBtnRawMaterial.Name = "rBtnRawMaterial"
        Me.rBtnRawMaterial.Size = New System.Drawing.Size(98, 19)
        Me.rBtnRawMaterial.TabIndex = 260
        Me.rBtnRawMaterial.Text = "Raw Material"
        Me.rBtnRawMaterial.UseVisualStyleBackColor = True
        '
        'PanelRecomm
        '
        Me.PanelRecomm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelRecomm.Controls.Add(Me.ckRecomm)
        Me.PanelRecomm.Controls.Add(Me.btnRecommendList)
        Me.PanelRecomm.Location = New System.Drawing.Point(868, 254)
        Me.PanelRecomm.Name = "PanelRecomm"
        Me.PanelRecomm.Size = New System.Drawing.Size(65, 40)
        Me.PanelRecomm.TabIndex = 424
        '
        'ckRecomm
        '
        Me.ckRecomm.AutoSize = True
        Me.ckRecomm.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRecomm.Location = New System.Drawing.Point(24, 1)
        Me.ckRecomm.Name = "ckRecomm"
        Me.ckRecomm.Size = New System.Drawing.Size(15, 14)
        Me.ckRecomm.TabIndex = 443
        Me.ckRecomm.UseVisualStyleBackColor = True
        '
        'btnRecommendList
        '
        Me.btnRecommendList.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecommendList.Location = New System.Drawing.Point(1, 15)
        Me.btnRecommendList.Name = "btnRecommendList"
        Me.btnRecommendList.Size = New System.Drawing.Size(60, 22)
        Me.btnRecommendList.TabIndex = 113
        Me.btnRecommendList.Text = "Recomm."
        Me.btnRecommendList.UseVisualStyleBackColor = True
        '
        'PanelInactive
        '
        Me.PanelInactive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelInactive.Controls.Add(Me.ckInactive)
        Me.PanelInactive.Controls.Add(Me.btnInactiveList)
        Me.PanelInactive.Location = New System.Drawing.Point(868, 298)
        Me.PanelInactive.Name = "PanelInactive"
        Me.PanelInactive.Size = New System.Drawing.Size(65, 40)
        Me.PanelInactive.TabIndex = 445
        '
        'ckInactive
        '
        Me.ckInactive.AutoSize = True
        Me.ckInactive.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckInactive.Location = New System.Drawing.Point(24, 1)
        Me.ckInactive.Name = "ckInactive"
        Me.ckInactive.Size = New System.Drawing.Size(15, 14)
        Me.ckInactive.TabIndex = 444
        Me.ckInactive.UseVisualStyleBackColor = True
        '
        'btnInactiveList
        '
        Me.btnInactiveList.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInactiveList.Location = New System.Drawing.Point(1, 15)
        Me.btnInactiveList.Name = "btnInactiveList"
        Me.btnInactiveList.Size = New System.Drawing.Size(60, 22)
        Me.btnInactiveList.TabIndex = 113
        Me.btnInactiveList.Text = "Inactive"
        Me.btnInactiveList.UseVisualStyleBackColor = True
        '
        'btnMouvement
        '
        Me.btnMouvement.Image = My.Resources.Resources.Movement
        Me.btnMouvement.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnMouvement.Location = New System.Drawing.Point(868, 2)
        Me.btnMouvement.Name = "btnMouvement"
        Me.btnMouvement.Size = New System.Drawing.Size(65, 57)
        Me.btnMouvement.TabIndex = 436
        Me.btnMouvement.Text = "Movement"
        Me.btnMouvement.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnMouvement.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnMouvement.UseVisualStyleBackColor = True
        Me.btnMouvement.Visible = False
        '
        'txtLocation
        '
        Me.txtLocation.BackColor = System.Drawing.SystemColors.Window
        Me.txtLocation.Location = New System.Drawing.Point(798, 368)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        Me.txtLocation.Size = New System.Drawing.Size(140, 20)
        Me.txtLocation.TabIndex = 5
        '
        'lblLocation
        '
        Me.lblLocation.AutoSize = True
        Me.lblLocation.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocation.Location = New System.Drawing.Point(736, 369)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(61, 17)
        Me.lblLocation.TabIndex = 427
        Me.lblLocation.Text = "Location"
        '
        'txtQtyExist
        '
        Me.txtQtyExist.BackColor = System.Drawing.SystemColors.Window
        Me.txtQtyExist.Location = New System.Drawing.Point(68, 368)
        Me.txtQtyExist.Name = "txtQtyExist"
        Me.txtQtyExist.ReadOnly = True
        Me.txtQtyExist.Size = New System.Drawing.Size(80, 20)
        Me.txtQtyExist.TabIndex = 127
        Me.txtQtyExist.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQtyExist
        '
        Me.lblQtyExist.AutoSize = True
        Me.lblQtyExist.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtyExist.Location = New System.Drawing.Point(0, 369)
        Me.lblQtyExist.Name = "lblQtyExist"
        Me.lblQtyExist.Size = New System.Drawing.Size(65, 17)
        Me.lblQtyExist.TabIndex = 126
        Me.lblQtyExist.Text = "Qty Exist"
        '
        'txtQtyMin
        '
        Me.txtQtyMin.BackColor = System.Drawing.SystemColors.Window
        Me.txtQtyMin.Location = New System.Drawing.Point(218, 368)
        Me.txtQtyMin.Name = "txtQtyMin"
        Me.txtQtyMin.ReadOnly = True
        Me.txtQtyMin.Size = New System.Drawing.Size(50, 20)
        Me.txtQtyMin.TabIndex = 0
        Me.txtQtyMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQtyMin
        '
        Me.lblQtyMin.AutoSize = True
        Me.lblQtyMin.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtyMin.Location = New System.Drawing.Point(160, 369)
        Me.lblQtyMin.Name = "lblQtyMin"
        Me.lblQtyMin.Size = New System.Drawing.Size(59, 17)
        Me.lblQtyMin.TabIndex = 122
        Me.lblQtyMin.Text = "Qty Min"
        '
        'txtQtyAvg
        '
        Me.txtQtyAvg.BackColor = System.Drawing.SystemColors.Window
        Me.txtQtyAvg.Location = New System.Drawing.Point(338, 368)
        Me.txtQtyAvg.Name = "txtQtyAvg"
        Me.txtQtyAvg.ReadOnly = True
        Me.txtQtyAvg.Size = New System.Drawing.Size(50, 20)
        Me.txtQtyAvg.TabIndex = 1
        Me.txtQtyAvg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQtyAvg
        '
        Me.lblQtyAvg.AutoSize = True
        Me.lblQtyAvg.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtyAvg.Location = New System.Drawing.Point(281, 369)
        Me.lblQtyAvg.Name = "lblQtyAvg"
        Me.lblQtyAvg.Size = New System.Drawing.Size(57, 17)
        Me.lblQtyAvg.TabIndex = 120
        Me.lblQtyAvg.Text = "Qty Avg"
        '
        'txtQtyMax
        '
        Me.txtQtyMax.BackColor = System.Drawing.SystemColors.Window
        Me.txtQtyMax.Location = New System.Drawing.Point(460, 368)
        Me.txtQtyMax.Name = "txtQtyMax"
        Me.txtQtyMax.ReadOnly = True
        Me.txtQtyMax.Size = New System.Drawing.Size(50, 20)
        Me.txtQtyMax.TabIndex = 2
        Me.txtQtyMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQtyMax
        '
        Me.lblQtyMax.AutoSize = True
        Me.lblQtyMax.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtyMax.Location = New System.Drawing.Point(401, 369)
        Me.lblQtyMax.Name = "lblQtyMax"
        Me.lblQtyMax.Size = New System.Drawing.Size(61, 17)
        Me.lblQtyMax.TabIndex = 118
        Me.lblQtyMax.Text = "Qty Max"
        '
        'btnTurnover
        '
        Me.btnTurnover.Image = My.Resources.Resources.Rep
        Me.btnTurnover.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnTurnover.Location = New System.Drawing.Point(868, 201)
        Me.btnTurnover.Name = "btnTurnover"
        Me.btnTurnover.Size = New System.Drawing.Size(64, 49)
        Me.btnTurnover.TabIndex = 441
        Me.btnTurnover.Text = "Turnover"
        Me.btnTurnover.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnTurnover.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTurnover.UseVisualStyleBackColor = True
        '
        'btnIngredient
        '
        Me.btnIngredient.Image = My.Resources.Resources.Formula
        Me.btnIngredient.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnIngredient.Location = New System.Drawing.Point(868, 137)
        Me.btnIngredient.Name = "btnIngredient"
        Me.btnIngredient.Size = New System.Drawing.Size(64, 58)
        Me.btnIngredient.TabIndex = 442
        Me.btnIngredient.Text = "Ingredient"
        Me.btnIngredient.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIngredient.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIngredient.UseVisualStyleBackColor = True
        '
        'GrpBxSort
        '
        Me.GrpBxSort.Controls.Add(Me.RbtnCode)
        Me.GrpBxSort.Controls.Add(Me.RbtnDesc)
        Me.GrpBxSort.Location = New System.Drawing.Point(632, 567)
        Me.GrpBxSort.Name = "GrpBxSort"
        Me.GrpBxSort.Size = New System.Drawing.Size(106, 31)
        Me.GrpBxSort.TabIndex = 263
        Me.GrpBxSort.TabStop = False
        Me.GrpBxSort.Text = "Stock Order"
        '
        'RbtnCode
        '
        Me.RbtnCode.AutoSize = True
        Me.RbtnCode.Location = New System.Drawing.Point(54, 13)
        Me.RbtnCode.Name = "RbtnCode"
        Me.RbtnCode.Size = New System.Drawing.Size(50, 17)
        Me.RbtnCode.TabIndex = 261
        Me.RbtnCode.Text = "Code"
        Me.RbtnCode.UseVisualStyleBackColor = True
        '
        'RbtnDesc
        '
        Me.RbtnDesc.AutoSize = True
        Me.RbtnDesc.Checked = True
        Me.RbtnDesc.Location = New System.Drawing.Point(4, 13)
        Me.RbtnDesc.Name = "RbtnDesc"
        Me.RbtnDesc.Size = New System.Drawing.Size(53, 17)
        Me.RbtnDesc.TabIndex = 260
        Me.RbtnDesc.TabStop = True
        Me.RbtnDesc.Text = "Desc."
        Me.RbtnDesc.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = My.Resources.Resources.ASearch
        Me.btnSearch.Location = New System.Drawing.Point(443, 569)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(57, 57)
        Me.btnSearch.TabIndex = 6
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.btnZoneAndBin)
        Me.Panel3.Controls.Add(Me.btnAddWeightVol)
        Me.Panel3.Controls.Add(Me.btnAddForm)
        Me.Panel3.Controls.Add(Me.lblIntroDate)
        Me.Panel3.Controls.Add(Me.txtIntroDate)
        Me.Panel3.Controls.Add(Me.cboWeightVol)
        Me.Panel3.Controls.Add(Me.cboBins)
        Me.Panel3.Controls.Add(Me.cboDosageForm)
        Me.Panel3.Controls.Add(Me.cboZones)
        Me.Panel3.Controls.Add(Me.lblWeightVol)
        Me.Panel3.Controls.Add(Me.lblBins)
        Me.Panel3.Controls.Add(Me.lblZones)
        Me.Panel3.Controls.Add(Me.lblDosageForm)
        Me.Panel3.Controls.Add(Me.cboParentItem)
        Me.Panel3.Controls.Add(Me.lblParent)
        Me.Panel3.Location = New System.Drawing.Point(1, 125)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(943, 35)
        Me.Panel3.TabIndex = 423
        '
        'btnZoneAndBin
        '
        Me.btnZoneAndBin.Location = New System.Drawing.Point(456, 5)
        Me.btnZoneAndBin.Name = "btnZoneAndBin"
        Me.btnZoneAndBin.Size = New System.Drawing.Size(85, 23)
        Me.btnZoneAndBin.TabIndex = 453
        Me.btnZoneAndBin.Text = "Zone and Bin"
        Me.btnZoneAndBin.UseVisualStyleBackColor = True
        '
        'btnAddWeightVol
        '
        Me.btnAddWeightVol.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddWeightVol.ForeColor = System.Drawing.Color.Red
        Me.btnAddWeightVol.Location = New System.Drawing.Point(435, 5)
        Me.btnAddWeightVol.Name = "btnAddWeightVol"
        Me.btnAddWeightVol.Size = New System.Drawing.Size(18, 22)
        Me.btnAddWeightVol.TabIndex = 452
        Me.btnAddWeightVol.Text = "+"
        Me.btnAddWeightVol.UseVisualStyleBackColor = True
        Me.btnAddWeightVol.Visible = False
        '
        'btnAddForm
        '
        Me.btnAddForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddForm.ForeColor = System.Drawing.Color.Red
        Me.btnAddForm.Location = New System.Drawing.Point(218, 5)
        Me.btnAddForm.Name = "btnAddForm"
        Me.btnAddForm.Size = New System.Drawing.Size(18, 22)
        Me.btnAddForm.TabIndex = 451
        Me.btnAddForm.Text = "+"
        Me.btnAddForm.UseVisualStyleBackColor = True
        Me.btnAddForm.Visible = False
        '
        'cboBins
        '
        Me.cboBins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBins.Enabled = False
        Me.cboBins.FormattingEnabled = True
        Me.cboBins.Location = New System.Drawing.Point(617, 6)
        Me.cboBins.Name = "cboBins"
        Me.cboBins.Size = New System.Drawing.Size(80, 21)
        Me.cboBins.TabIndex = 3
        '
        'cboZones
        '
        Me.cboZones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZones.Enabled = False
        Me.cboZones.FormattingEnabled = True
        Me.cboZones.Location = New System.Drawing.Point(497, 6)
        Me.cboZones.Name = "cboZones"
        Me.cboZones.Size = New System.Drawing.Size(80, 21)
        Me.cboZones.TabIndex = 2
        '
        'lblBins
        '
        Me.lblBins.AutoSize = True
        Me.lblBins.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBins.Location = New System.Drawing.Point(582, 8)
        Me.lblBins.Name = "lblBins"
        Me.lblBins.Size = New System.Drawing.Size(35, 17)
        Me.lblBins.TabIndex = 255
        Me.lblBins.Text = "Bins"
        '
        'lblZones
        '
        Me.lblZones.AutoSize = True
        Me.lblZones.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZones.Location = New System.Drawing.Point(453, 8)
        Me.lblZones.Name = "lblZones"
        Me.lblZones.Size = New System.Drawing.Size(44, 17)
        Me.lblZones.TabIndex = 253
        Me.lblZones.Text = "Zones"
        '
        'cboParentItem
        '
        Me.cboParentItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboParentItem.Enabled = False
        Me.cboParentItem.FormattingEnabled = True
        Me.cboParentItem.Location = New System.Drawing.Point(505, 6)
        Me.cboParentItem.Name = "cboParentItem"
        Me.cboParentItem.Size = New System.Drawing.Size(213, 21)
        Me.cboParentItem.TabIndex = 451
        Me.cboParentItem.Visible = False
        '
        'lblParent
        '
        Me.lblParent.AutoSize = True
        Me.lblParent.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParent.Location = New System.Drawing.Point(456, 8)
        Me.lblParent.Name = "lblParent"
        Me.lblParent.Size = New System.Drawing.Size(49, 17)
        Me.lblParent.TabIndex = 452
        Me.lblParent.Text = "Parent"
        Me.lblParent.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridView1.Location = New System.Drawing.Point(7, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 17
        Me.DataGridView1.RowTemplate.ReadOnly = True
        Me.DataGridView1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.ShowCellErrors = False
        Me.DataGridView1.ShowCellToolTips = False
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.ShowRowErrors = False
        Me.DataGridView1.Size = New System.Drawing.Size(440, 175)
        Me.DataGridView1.TabIndex = 122
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridView2.Location = New System.Drawing.Point(7, 181)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 17
        Me.DataGridView2.RowTemplate.ReadOnly = True
        Me.DataGridView2.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.ShowCellErrors = False
        Me.DataGridView2.ShowCellToolTips = False
        Me.DataGridView2.ShowEditingIcon = False
        Me.DataGridView2.ShowRowErrors = False
        Me.DataGridView2.Size = New System.Drawing.Size(440, 90)
        Me.DataGridView2.TabIndex = 123
        '
        'btnReader
        '
        Me.btnReader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReader.Image = My.Resources.Resources.BReader
        Me.btnReader.Location = New System.Drawing.Point(254, 569)
        Me.btnReader.Name = "btnReader"
        Me.btnReader.Size = New System.Drawing.Size(57, 57)
        Me.btnReader.TabIndex = 424
        Me.btnReader.Text = "Reader"
        Me.btnReader.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReader.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Stock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.GrpBxSort)
        Me.Controls.Add(Me.PanelTitle)
        Me.Controls.Add(Me.btnBarcode)
        Me.Controls.Add(Me.btnBasket)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.btnReader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Stock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupUnits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFamily, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGeneric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitle.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TabControlPriceQty.ResumeLayout(False)
        Me.TabPagePriceDetails.ResumeLayout(False)
        Me.PanelPriceDetails.ResumeLayout(False)
        Me.PanelPriceDetails.PerformLayout()
        Me.TabPageQuantityDetails.ResumeLayout(False)
        CType(Me.grdQty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlAll.ResumeLayout(False)
        Me.TabPagePicture.ResumeLayout(False)
        Me.TabPagePicture.PerformLayout()
        Me.grBxPictureSize.ResumeLayout(False)
        CType(Me.ProdPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageDetails.ResumeLayout(False)
        Me.TabPageDetails.PerformLayout()
        Me.TabPageMovements.ResumeLayout(False)
        Me.TabControlMovements.ResumeLayout(False)
        Me.TabPagePurchase.ResumeLayout(False)
        CType(Me.grdMovPurchaseD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovPurchase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSales.ResumeLayout(False)
        CType(Me.grdMovSaleD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovSales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageReturn.ResumeLayout(False)
        CType(Me.grdMovReturn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovReturnD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInventory.ResumeLayout(False)
        CType(Me.grdMovInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovInvD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageTrans.ResumeLayout(False)
        CType(Me.grdMovTransfer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovTransferD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageWare.ResumeLayout(False)
        CType(Me.grdMovWare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovWareD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageProduction.ResumeLayout(False)
        CType(Me.grdMovProd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovProdD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageCons.ResumeLayout(False)
        CType(Me.grdMovCons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovConsD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageDes.ResumeLayout(False)
        CType(Me.grdMovDes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMovDesD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageMedicalInfo.ResumeLayout(False)
        Me.TabPageDrugAlternative.ResumeLayout(False)
        Me.TabPageDrugAlternative.PerformLayout()
        CType(Me.grdAltenative, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grBxAltern1.ResumeLayout(False)
        Me.grBxAltern1.PerformLayout()
        Me.grBxAltern2.ResumeLayout(False)
        Me.grBxAltern2.PerformLayout()
        Me.TabPageDrugInteraction.ResumeLayout(False)
        CType(Me.grdInteract, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageOffers.ResumeLayout(False)
        CType(Me.grdOffers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageInsurance.ResumeLayout(False)
        Me.TabPageInsurance.PerformLayout()
        CType(Me.grdInsurance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grBxRawMat.ResumeLayout(False)
        Me.grBxRawMat.PerformLayout()
        Me.PanelRecomm.ResumeLayout(False)
        Me.PanelRecomm.PerformLayout()
        Me.PanelInactive.ResumeLayout(False)
        Me.PanelInactive.PerformLayout()
        Me.GrpBxSort.ResumeLayout(False)
        Me.GrpBxSort.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

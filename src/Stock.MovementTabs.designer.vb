Partial Class Stock
    Inherits System.Windows.Forms.Form

#Region "Codigo generado por el Diseñador de Windows Forms "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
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
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        '
        'grdMovSales
        '
        Me.grdMovSales.MultiSelect = False
        Me.grdMovSales.Name = "grdMovSales"
        Me.grdMovSales.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovSales.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdMovSales.RowHeadersVisible = False
        Me.grdMovSales.RowTemplate.Height = 17
        Me.grdMovSales.RowTemplate.ReadOnly = True
        Me.grdMovSales.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovSales.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovSales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovSales.ShowCellErrors = False
        Me.grdMovSales.ShowCellToolTips = False
        Me.grdMovSales.ShowEditingIcon = False
        Me.grdMovSales.ShowRowErrors = False
        Me.grdMovSales.Size = New System.Drawing.Size(499, 224)
        Me.grdMovSales.TabIndex = 111
        '
        'TabPageReturn
        '
        Me.TabPageReturn.BackColor = System.Drawing.Color.Transparent
        Me.TabPageReturn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageReturn.Controls.Add(Me.grdMovReturn)
        Me.TabPageReturn.Controls.Add(Me.grdMovReturnD)
        Me.TabPageReturn.Location = New System.Drawing.Point(4, 22)
        Me.TabPageReturn.Name = "TabPageReturn"
        Me.TabPageReturn.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageReturn.Size = New System.Drawing.Size(503, 309)
        Me.TabPageReturn.TabIndex = 2
        Me.TabPageReturn.Text = "Returns"
        Me.TabPageReturn.UseVisualStyleBackColor = True
        '
        'grdMovReturn
        '
        Me.grdMovReturn.AllowUserToAddRows = False
        Me.grdMovReturn.AllowUserToDeleteRows = False
        Me.grdMovReturn.AllowUserToResizeRows = False
        Me.grdMovReturn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovReturn.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovReturn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.grdMovReturn.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovReturn.DefaultCellStyle = DataGridViewCellStyle3
        Me.grdMovReturn.Location = New System.Drawing.Point(1, 1)
        Me.grdMovReturn.MultiSelect = False
        Me.grdMovReturn.Name = "grdMovReturn"
        Me.grdMovReturn.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovReturn.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdMovReturn.RowHeadersVisible = False
        Me.grdMovReturn.RowTemplate.Height = 17
        Me.grdMovReturn.RowTemplate.ReadOnly = True
        Me.grdMovReturn.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovReturn.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovReturn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovReturn.ShowCellErrors = False
        Me.grdMovReturn.ShowCellToolTips = False
        Me.grdMovReturn.ShowEditingIcon = False
        Me.grdMovReturn.ShowRowErrors = False
        Me.grdMovReturn.Size = New System.Drawing.Size(499, 224)
        Me.grdMovReturn.TabIndex = 113
        '
        'grdMovReturnD
        '
        Me.grdMovReturnD.AllowUserToAddRows = False
        Me.grdMovReturnD.AllowUserToDeleteRows = False
        Me.grdMovReturnD.AllowUserToResizeRows = False
        Me.grdMovReturnD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovReturnD.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovReturnD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.grdMovReturnD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovReturnD.DefaultCellStyle = DataGridViewCellStyle6
        Me.grdMovReturnD.Location = New System.Drawing.Point(1, 226)
        Me.grdMovReturnD.MultiSelect = False
        Me.grdMovReturnD.Name = "grdMovReturnD"
        Me.grdMovReturnD.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovReturnD.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdMovReturnD.RowHeadersVisible = False
        Me.grdMovReturnD.RowTemplate.Height = 17
        Me.grdMovReturnD.RowTemplate.ReadOnly = True
        Me.grdMovReturnD.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovReturnD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovReturnD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovReturnD.ShowCellErrors = False
        Me.grdMovReturnD.ShowCellToolTips = False
        Me.grdMovReturnD.ShowEditingIcon = False
        Me.grdMovReturnD.ShowRowErrors = False
        Me.grdMovReturnD.Size = New System.Drawing.Size(499, 80)
        Me.grdMovReturnD.TabIndex = 114
        '
        'TabPageInventory
        '
        Me.TabPageInventory.BackColor = System.Drawing.Color.Transparent
        Me.TabPageInventory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageInventory.Controls.Add(Me.grdMovInv)
        Me.TabPageInventory.Controls.Add(Me.grdMovInvD)
        Me.TabPageInventory.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInventory.Name = "TabPageInventory"
        Me.TabPageInventory.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageInventory.Size = New System.Drawing.Size(503, 309)
        Me.TabPageInventory.TabIndex = 8
        Me.TabPageInventory.Text = "Inventory"
        Me.TabPageInventory.UseVisualStyleBackColor = True
        '
        'grdMovInv
        '
        Me.grdMovInv.AllowUserToAddRows = False
        Me.grdMovInv.AllowUserToDeleteRows = False
        Me.grdMovInv.AllowUserToResizeRows = False
        Me.grdMovInv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovInv.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovInv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.grdMovInv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovInv.DefaultCellStyle = DataGridViewCellStyle9
        Me.grdMovInv.Location = New System.Drawing.Point(1, 1)
        Me.grdMovInv.MultiSelect = False
        Me.grdMovInv.Name = "grdMovInv"
        Me.grdMovInv.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovInv.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdMovInv.RowHeadersVisible = False
        Me.grdMovInv.RowTemplate.Height = 17
        Me.grdMovInv.RowTemplate.ReadOnly = True
        Me.grdMovInv.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovInv.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovInv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovInv.ShowCellErrors = False
        Me.grdMovInv.ShowCellToolTips = False
        Me.grdMovInv.ShowEditingIcon = False
        Me.grdMovInv.ShowRowErrors = False
        Me.grdMovInv.Size = New System.Drawing.Size(499, 224)
        Me.grdMovInv.TabIndex = 126
        '
        'grdMovInvD
        '
        Me.grdMovInvD.AllowUserToAddRows = False
        Me.grdMovInvD.AllowUserToDeleteRows = False
        Me.grdMovInvD.AllowUserToResizeRows = False
        Me.grdMovInvD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovInvD.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovInvD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.grdMovInvD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovInvD.DefaultCellStyle = DataGridViewCellStyle12
        Me.grdMovInvD.Location = New System.Drawing.Point(1, 226)
        Me.grdMovInvD.MultiSelect = False
        Me.grdMovInvD.Name = "grdMovInvD"
        Me.grdMovInvD.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovInvD.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdMovInvD.RowHeadersVisible = False
        Me.grdMovInvD.RowTemplate.Height = 17
        Me.grdMovInvD.RowTemplate.ReadOnly = True
        Me.grdMovInvD.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovInvD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovInvD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovInvD.ShowCellErrors = False
        Me.grdMovInvD.ShowCellToolTips = False
        Me.grdMovInvD.ShowEditingIcon = False
        Me.grdMovInvD.ShowRowErrors = False
        Me.grdMovInvD.Size = New System.Drawing.Size(499, 80)
        Me.grdMovInvD.TabIndex = 127
        '
        'TabPageTrans
        '
        Me.TabPageTrans.BackColor = System.Drawing.Color.Transparent
        Me.TabPageTrans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageTrans.Controls.Add(Me.grdMovTransfer)
        Me.TabPageTrans.Controls.Add(Me.grdMovTransferD)
        Me.TabPageTrans.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTrans.Name = "TabPageTrans"
        Me.TabPageTrans.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTrans.Size = New System.Drawing.Size(503, 309)
        Me.TabPageTrans.TabIndex = 4
        Me.TabPageTrans.Text = "Transfers"
        Me.TabPageTrans.UseVisualStyleBackColor = True
        '
        'grdMovTransfer
        '
        Me.grdMovTransfer.AllowUserToAddRows = False
        Me.grdMovTransfer.AllowUserToDeleteRows = False
        Me.grdMovTransfer.AllowUserToResizeRows = False
        Me.grdMovTransfer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovTransfer.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovTransfer.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.grdMovTransfer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovTransfer.DefaultCellStyle = DataGridViewCellStyle15
        Me.grdMovTransfer.Location = New System.Drawing.Point(1, 1)
        Me.grdMovTransfer.MultiSelect = False
        Me.grdMovTransfer.Name = "grdMovTransfer"
        Me.grdMovTransfer.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovTransfer.RowHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdMovTransfer.RowHeadersVisible = False
        Me.grdMovTransfer.RowTemplate.Height = 17
        Me.grdMovTransfer.RowTemplate.ReadOnly = True
        Me.grdMovTransfer.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovTransfer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovTransfer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovTransfer.ShowCellErrors = False
        Me.grdMovTransfer.ShowCellToolTips = False
        Me.grdMovTransfer.ShowEditingIcon = False
        Me.grdMovTransfer.ShowRowErrors = False
        Me.grdMovTransfer.Size = New System.Drawing.Size(499, 224)
        Me.grdMovTransfer.TabIndex = 119
        '
        'grdMovTransferD
        '
        Me.grdMovTransferD.AllowUserToAddRows = False
        Me.grdMovTransferD.AllowUserToDeleteRows = False
        Me.grdMovTransferD.AllowUserToResizeRows = False
        Me.grdMovTransferD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovTransferD.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovTransferD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.grdMovTransferD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovTransferD.DefaultCellStyle = DataGridViewCellStyle18
        Me.grdMovTransferD.Location = New System.Drawing.Point(1, 226)
        Me.grdMovTransferD.MultiSelect = False
        Me.grdMovTransferD.Name = "grdMovTransferD"
        Me.grdMovTransferD.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovTransferD.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.grdMovTransferD.RowHeadersVisible = False
        Me.grdMovTransferD.RowTemplate.Height = 17
        Me.grdMovTransferD.RowTemplate.ReadOnly = True
        Me.grdMovTransferD.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovTransferD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovTransferD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovTransferD.ShowCellErrors = False
        Me.grdMovTransferD.ShowCellToolTips = False
        Me.grdMovTransferD.ShowEditingIcon = False
        Me.grdMovTransferD.ShowRowErrors = False
        Me.grdMovTransferD.Size = New System.Drawing.Size(499, 80)
        Me.grdMovTransferD.TabIndex = 120
        '
        'TabPageWare
        '
        Me.TabPageWare.BackColor = System.Drawing.Color.Transparent
        Me.TabPageWare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageWare.Controls.Add(Me.grdMovWare)
        Me.TabPageWare.Controls.Add(Me.grdMovWareD)
        Me.TabPageWare.Location = New System.Drawing.Point(4, 22)
        Me.TabPageWare.Name = "TabPageWare"
        Me.TabPageWare.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageWare.Size = New System.Drawing.Size(503, 309)
        Me.TabPageWare.TabIndex = 6
        Me.TabPageWare.Text = "Warehouse"
        Me.TabPageWare.UseVisualStyleBackColor = True
        '
        'grdMovWare
        '
        Me.grdMovWare.AllowUserToAddRows = False
        Me.grdMovWare.AllowUserToDeleteRows = False
        Me.grdMovWare.AllowUserToResizeRows = False
        Me.grdMovWare.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovWare.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovWare.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.grdMovWare.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovWare.DefaultCellStyle = DataGridViewCellStyle21
        Me.grdMovWare.Location = New System.Drawing.Point(1, 1)
        Me.grdMovWare.MultiSelect = False
        Me.grdMovWare.Name = "grdMovWare"
        Me.grdMovWare.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovWare.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.grdMovWare.RowHeadersVisible = False
        Me.grdMovWare.RowTemplate.Height = 17
        Me.grdMovWare.RowTemplate.ReadOnly = True
        Me.grdMovWare.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovWare.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovWare.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovWare.ShowCellErrors = False
        Me.grdMovWare.ShowCellToolTips = False
        Me.grdMovWare.ShowEditingIcon = False
        Me.grdMovWare.ShowRowErrors = False
        Me.grdMovWare.Size = New System.Drawing.Size(499, 224)
        Me.grdMovWare.TabIndex = 122
        '
        'grdMovWareD
        '
        Me.grdMovWareD.AllowUserToAddRows = False
        Me.grdMovWareD.AllowUserToDeleteRows = False
        Me.grdMovWareD.AllowUserToResizeRows = False
        Me.grdMovWareD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovWareD.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovWareD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.grdMovWareD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovWareD.DefaultCellStyle = DataGridViewCellStyle24
        Me.grdMovWareD.Location = New System.Drawing.Point(1, 226)
        Me.grdMovWareD.MultiSelect = False
        Me.grdMovWareD.Name = "grdMovWareD"
        Me.grdMovWareD.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovWareD.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.grdMovWareD.RowHeadersVisible = False
        Me.grdMovWareD.RowTemplate.Height = 17
        Me.grdMovWareD.RowTemplate.ReadOnly = True
        Me.grdMovWareD.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovWareD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovWareD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovWareD.ShowCellErrors = False
        Me.grdMovWareD.ShowCellToolTips = False
        Me.grdMovWareD.ShowEditingIcon = False
        Me.grdMovWareD.ShowRowErrors = False
        Me.grdMovWareD.Size = New System.Drawing.Size(499, 80)
        Me.grdMovWareD.TabIndex = 123
        '
        'TabPageProduction
        '
        Me.TabPageProduction.BackColor = System.Drawing.Color.Transparent
        Me.TabPageProduction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageProduction.Controls.Add(Me.grdMovProd)
        Me.TabPageProduction.Controls.Add(Me.grdMovProdD)
        Me.TabPageProduction.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProduction.Name = "TabPageProduction"
        Me.TabPageProduction.Size = New System.Drawing.Size(503, 309)
        Me.TabPageProduction.TabIndex = 7
        Me.TabPageProduction.Text = "Productions"
        Me.TabPageProduction.UseVisualStyleBackColor = True
        '
        'grdMovProd
        '
        Me.grdMovProd.AllowUserToAddRows = False
        Me.grdMovProd.AllowUserToDeleteRows = False
        Me.grdMovProd.AllowUserToResizeRows = False
        Me.grdMovProd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovProd.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovProd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.grdMovProd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovProd.DefaultCellStyle = DataGridViewCellStyle27
        Me.grdMovProd.Location = New System.Drawing.Point(1, 1)
        Me.grdMovProd.MultiSelect = False
        Me.grdMovProd.Name = "grdMovProd"
        Me.grdMovProd.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovProd.RowHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.grdMovProd.RowHeadersVisible = False
        Me.grdMovProd.RowTemplate.Height = 17
        Me.grdMovProd.RowTemplate.ReadOnly = True
        Me.grdMovProd.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovProd.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovProd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovProd.ShowCellErrors = False
        Me.grdMovProd.ShowCellToolTips = False
        Me.grdMovProd.ShowEditingIcon = False
        Me.grdMovProd.ShowRowErrors = False
        Me.grdMovProd.Size = New System.Drawing.Size(499, 224)
        Me.grdMovProd.TabIndex = 124
        '
        'grdMovProdD
        '
        Me.grdMovProdD.AllowUserToAddRows = False
        Me.grdMovProdD.AllowUserToDeleteRows = False
        Me.grdMovProdD.AllowUserToResizeRows = False
        Me.grdMovProdD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovProdD.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovProdD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.grdMovProdD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovProdD.DefaultCellStyle = DataGridViewCellStyle30
        Me.grdMovProdD.Location = New System.Drawing.Point(1, 226)
        Me.grdMovProdD.MultiSelect = False
        Me.grdMovProdD.Name = "grdMovProdD"
        Me.grdMovProdD.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovProdD.RowHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.grdMovProdD.RowHeadersVisible = False
        Me.grdMovProdD.RowTemplate.Height = 17
        Me.grdMovProdD.RowTemplate.ReadOnly = True
        Me.grdMovProdD.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovProdD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovProdD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovProdD.ShowCellErrors = False
        Me.grdMovProdD.ShowCellToolTips = False
        Me.grdMovProdD.ShowEditingIcon = False
        Me.grdMovProdD.ShowRowErrors = False
        Me.grdMovProdD.Size = New System.Drawing.Size(499, 80)
        Me.grdMovProdD.TabIndex = 125
        '
        'TabPageCons
        '
        Me.TabPageCons.BackColor = System.Drawing.Color.Transparent
        Me.TabPageCons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageCons.Controls.Add(Me.grdMovCons)
        Me.TabPageCons.Controls.Add(Me.grdMovConsD)
        Me.TabPageCons.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCons.Name = "TabPageCons"
        Me.TabPageCons.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCons.Size = New System.Drawing.Size(503, 309)
        Me.TabPageCons.TabIndex = 5
        Me.TabPageCons.Text = "Consignments"
        Me.TabPageCons.UseVisualStyleBackColor = True
        '
        'grdMovCons
        '
        Me.grdMovCons.AllowUserToAddRows = False
        Me.grdMovCons.AllowUserToDeleteRows = False
        Me.grdMovCons.AllowUserToResizeRows = False
        Me.grdMovCons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovCons.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovCons.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.grdMovCons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovCons.DefaultCellStyle = DataGridViewCellStyle33
        Me.grdMovCons.Location = New System.Drawing.Point(1, 1)
        Me.grdMovCons.MultiSelect = False
        Me.grdMovCons.Name = "grdMovCons"
        Me.grdMovCons.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovCons.RowHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.grdMovCons.RowHeadersVisible = False
        Me.grdMovCons.RowTemplate.Height = 17
        Me.grdMovCons.RowTemplate.ReadOnly = True
        Me.grdMovCons.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovCons.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovCons.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovCons.ShowCellErrors = False
        Me.grdMovCons.ShowCellToolTips = False
        Me.grdMovCons.ShowEditingIcon = False
        Me.grdMovCons.ShowRowErrors = False
        Me.grdMovCons.Size = New System.Drawing.Size(499, 224)
        Me.grdMovCons.TabIndex = 119
        '
        'grdMovConsD
        '
        Me.grdMovConsD.AllowUserToAddRows = False
        Me.grdMovConsD.AllowUserToDeleteRows = False
        Me.grdMovConsD.AllowUserToResizeRows = False
        Me.grdMovConsD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovConsD.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovConsD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.grdMovConsD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovConsD.DefaultCellStyle = DataGridViewCellStyle36
        Me.grdMovConsD.Location = New System.Drawing.Point(1, 226)
        Me.grdMovConsD.MultiSelect = False
        Me.grdMovConsD.Name = "grdMovConsD"
        Me.grdMovConsD.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovConsD.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.grdMovConsD.RowHeadersVisible = False
        Me.grdMovConsD.RowTemplate.Height = 17
        Me.grdMovConsD.RowTemplate.ReadOnly = True
        Me.grdMovConsD.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovConsD.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovConsD.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovConsD.ShowCellErrors = False
        Me.grdMovConsD.ShowCellToolTips = False
        Me.grdMovConsD.ShowEditingIcon = False
        Me.grdMovConsD.ShowRowErrors = False
        Me.grdMovConsD.Size = New System.Drawing.Size(499, 80)
        Me.grdMovConsD.TabIndex = 120
        '
        'TabPageDes
        '
        Me.TabPageDes.BackColor = System.Drawing.Color.Transparent
        Me.TabPageDes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPageDes.Controls.Add(Me.grdMovDes)
        Me.TabPageDes.Controls.Add(Me.grdMovDesD)
        Me.TabPageDes.Location = New System.Drawing.Point(4, 22)
        Me.TabPageDes.Name = "TabPageDes"
        Me.TabPageDes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageDes.Size = New System.Drawing.Size(503, 309)
        Me.TabPageDes.TabIndex = 3
        Me.TabPageDes.Text = "Destructions"
        Me.TabPageDes.UseVisualStyleBackColor = True
        '
        'grdMovDes
        '
        Me.grdMovDes.AllowUserToAddRows = False
        Me.grdMovDes.AllowUserToDeleteRows = False
        Me.grdMovDes.AllowUserToResizeRows = False
        Me.grdMovDes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovDes.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovDes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.grdMovDes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovDes.DefaultCellStyle = DataGridViewCellStyle39
        Me.grdMovDes.Location = New System.Drawing.Point(1, 1)
        Me.grdMovDes.MultiSelect = False
        Me.grdMovDes.Name = "grdMovDes"
        Me.grdMovDes.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovDes.RowHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.grdMovDes.RowHeadersVisible = False
        Me.grdMovDes.RowTemplate.Height = 17
        Me.grdMovDes.RowTemplate.ReadOnly = True
        Me.grdMovDes.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovDes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdMovDes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdMovDes.ShowCellErrors = False
        Me.grdMovDes.ShowCellToolTips = False
        Me.grdMovDes.ShowEditingIcon = False
        Me.grdMovDes.ShowRowErrors = False
        Me.grdMovDes.Size = New System.Drawing.Size(499, 224)
        Me.grdMovDes.TabIndex = 116
        '
        'grdMovDesD
        '
        Me.grdMovDesD.AllowUserToAddRows = False
        Me.grdMovDesD.AllowUserToDeleteRows = False
        Me.grdMovDesD.AllowUserToResizeRows = False
        Me.grdMovDesD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdMovDesD.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovDesD.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.grdMovDesD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdMovDesD.DefaultCellStyle = DataGridViewCellStyle42
        Me.grdMovDesD.Location = New System.Drawing.Point(1, 226)
        Me.grdMovDesD.MultiSelect = False
        Me.grdMovDesD.Name = "grdMovDesD"
        Me.grdMovDesD.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdMovDesD.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.grdMovDesD.RowHeadersVisible = False
        Me.grdMovDesD.RowTemplate.Height = 17
        Me.grdMovDesD.RowTemplate.ReadOnly = True

    End Sub

#End Region

End Class

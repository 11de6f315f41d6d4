<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GeneralChange
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.PanelAdSearch = New System.Windows.Forms.Panel
        Me.PanelZoneBin = New System.Windows.Forms.Panel
        Me.txtZone = New System.Windows.Forms.TextBox
        Me.btnZone = New System.Windows.Forms.Button
        Me.ckBxZone = New System.Windows.Forms.CheckBox
        Me.txtZoneNo = New System.Windows.Forms.TextBox
        Me.btnBin = New System.Windows.Forms.Button
        Me.txtBin = New System.Windows.Forms.TextBox
        Me.ckBxBin = New System.Windows.Forms.CheckBox
        Me.txtBinNo = New System.Windows.Forms.TextBox
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.txtWarehouseNo = New System.Windows.Forms.TextBox
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox
        Me.btnWarehouse = New System.Windows.Forms.Button
        Me.txtWtVol = New System.Windows.Forms.TextBox
        Me.txtForm = New System.Windows.Forms.TextBox
        Me.txtWtVolNo = New System.Windows.Forms.TextBox
        Me.txtFormNo = New System.Windows.Forms.TextBox
        Me.ckBxWtVol = New System.Windows.Forms.CheckBox
        Me.btnWtVol = New System.Windows.Forms.Button
        Me.ckBxForm = New System.Windows.Forms.CheckBox
        Me.btnForm = New System.Windows.Forms.Button
        Me.txtTyp = New System.Windows.Forms.TextBox
        Me.txtBrand = New System.Windows.Forms.TextBox
        Me.txtCount = New System.Windows.Forms.TextBox
        Me.txtSup = New System.Windows.Forms.TextBox
        Me.txtTypNo = New System.Windows.Forms.TextBox
        Me.txtBrandNo = New System.Windows.Forms.TextBox
        Me.txtCountNo = New System.Windows.Forms.TextBox
        Me.ckBxTyp = New System.Windows.Forms.CheckBox
        Me.txtSupNo = New System.Windows.Forms.TextBox
        Me.btnTyp = New System.Windows.Forms.Button
        Me.ckBxBrand = New System.Windows.Forms.CheckBox
        Me.btnBrand = New System.Windows.Forms.Button
        Me.ckBxCount = New System.Windows.Forms.CheckBox
        Me.btnCount = New System.Windows.Forms.Button
        Me.ckBxSup = New System.Windows.Forms.CheckBox
        Me.btnSup = New System.Windows.Forms.Button
        Me.cboAllowDisc = New System.Windows.Forms.ComboBox
        Me.ckBxDisc = New System.Windows.Forms.CheckBox
        Me.ckBxVAT = New System.Windows.Forms.CheckBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtCDiscount = New System.Windows.Forms.TextBox
        Me.ckCDiscount = New System.Windows.Forms.CheckBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.ckBxCateg = New System.Windows.Forms.CheckBox
        Me.txtVat = New System.Windows.Forms.TextBox
        Me.grbxAddToPrice = New System.Windows.Forms.GroupBox
        Me.txtAddToPrice = New System.Windows.Forms.TextBox
        Me.rbtnAddToPricePrecentage = New System.Windows.Forms.RadioButton
        Me.rbtnAddToPriceAmount = New System.Windows.Forms.RadioButton
        Me.ckAddToPrice = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.PanelAdSearch.SuspendLayout()
        Me.PanelZoneBin.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grbxAddToPrice.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(318, 30)
        Me.Panel1.TabIndex = 19
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(92, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(131, 27)
        Me.lblTitle.TabIndex = 17
        Me.lblTitle.Text = "Transfer To"
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnSave.Location = New System.Drawing.Point(44, 412)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 57)
        Me.btnSave.TabIndex = 20
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(219, 412)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'PanelAdSearch
        '
        Me.PanelAdSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAdSearch.Controls.Add(Me.PanelZoneBin)
        Me.PanelAdSearch.Controls.Add(Me.txtWarehouse)
        Me.PanelAdSearch.Controls.Add(Me.txtWarehouseNo)
        Me.PanelAdSearch.Controls.Add(Me.ckBxWarehouse)
        Me.PanelAdSearch.Controls.Add(Me.btnWarehouse)
        Me.PanelAdSearch.Controls.Add(Me.txtWtVol)
        Me.PanelAdSearch.Controls.Add(Me.txtForm)
        Me.PanelAdSearch.Controls.Add(Me.txtWtVolNo)
        Me.PanelAdSearch.Controls.Add(Me.txtFormNo)
        Me.PanelAdSearch.Controls.Add(Me.ckBxWtVol)
        Me.PanelAdSearch.Controls.Add(Me.btnWtVol)
        Me.PanelAdSearch.Controls.Add(Me.ckBxForm)
        Me.PanelAdSearch.Controls.Add(Me.btnForm)
        Me.PanelAdSearch.Controls.Add(Me.txtTyp)
        Me.PanelAdSearch.Controls.Add(Me.txtBrand)
        Me.PanelAdSearch.Controls.Add(Me.txtCount)
        Me.PanelAdSearch.Controls.Add(Me.txtSup)
        Me.PanelAdSearch.Controls.Add(Me.txtTypNo)
        Me.PanelAdSearch.Controls.Add(Me.txtBrandNo)
        Me.PanelAdSearch.Controls.Add(Me.txtCountNo)
        Me.PanelAdSearch.Controls.Add(Me.ckBxTyp)
        Me.PanelAdSearch.Controls.Add(Me.txtSupNo)
        Me.PanelAdSearch.Controls.Add(Me.btnTyp)
        Me.PanelAdSearch.Controls.Add(Me.ckBxBrand)
        Me.PanelAdSearch.Controls.Add(Me.btnBrand)
        Me.PanelAdSearch.Controls.Add(Me.ckBxCount)
        Me.PanelAdSearch.Controls.Add(Me.btnCount)
        Me.PanelAdSearch.Controls.Add(Me.ckBxSup)
        Me.PanelAdSearch.Controls.Add(Me.btnSup)
        Me.PanelAdSearch.Location = New System.Drawing.Point(1, 37)
        Me.PanelAdSearch.Name = "PanelAdSearch"
        Me.PanelAdSearch.Size = New System.Drawing.Size(318, 282)
        Me.PanelAdSearch.TabIndex = 320
        '
        'PanelZoneBin
        '
        Me.PanelZoneBin.Controls.Add(Me.txtZone)
        Me.PanelZoneBin.Controls.Add(Me.btnZone)
        Me.PanelZoneBin.Controls.Add(Me.ckBxZone)
        Me.PanelZoneBin.Controls.Add(Me.txtZoneNo)
        Me.PanelZoneBin.Controls.Add(Me.btnBin)
        Me.PanelZoneBin.Controls.Add(Me.txtBin)
        Me.PanelZoneBin.Controls.Add(Me.ckBxBin)
        Me.PanelZoneBin.Controls.Add(Me.txtBinNo)
        Me.PanelZoneBin.Enabled = False
        Me.PanelZoneBin.Location = New System.Drawing.Point(1, 222)
        Me.PanelZoneBin.Name = "PanelZoneBin"
        Me.PanelZoneBin.Size = New System.Drawing.Size(314, 55)
        Me.PanelZoneBin.TabIndex = 354
        '
        'txtZone
        '
        Me.txtZone.BackColor = System.Drawing.SystemColors.Window
        Me.txtZone.Location = New System.Drawing.Point(130, 4)
        Me.txtZone.Name = "txtZone"
        Me.txtZone.ReadOnly = True
        Me.txtZone.Size = New System.Drawing.Size(180, 20)
        Me.txtZone.TabIndex = 343
        '
        'btnZone
        '
        Me.btnZone.Enabled = False
        Me.btnZone.Location = New System.Drawing.Point(96, 2)
        Me.btnZone.Name = "btnZone"
        Me.btnZone.Size = New System.Drawing.Size(28, 23)
        Me.btnZone.TabIndex = 342
        Me.btnZone.Text = "O"
        Me.btnZone.UseVisualStyleBackColor = True
        '
        'ckBxZone
        '
        Me.ckBxZone.AutoSize = True
        Me.ckBxZone.Location = New System.Drawing.Point(2, 6)
        Me.ckBxZone.Name = "ckBxZone"
        Me.ckBxZone.Size = New System.Drawing.Size(51, 17)
        Me.ckBxZone.TabIndex = 344
        Me.ckBxZone.Text = "Zone"
        Me.ckBxZone.UseVisualStyleBackColor = True
        '
        'txtZoneNo
        '
        Me.txtZoneNo.Location = New System.Drawing.Point(284, 4)
        Me.txtZoneNo.Name = "txtZoneNo"
        Me.txtZoneNo.Size = New System.Drawing.Size(20, 20)
        Me.txtZoneNo.TabIndex = 345
        '
        'btnBin
        '
        Me.btnBin.Enabled = False
        Me.btnBin.Location = New System.Drawing.Point(96, 29)
        Me.btnBin.Name = "btnBin"
        Me.btnBin.Size = New System.Drawing.Size(28, 23)
        Me.btnBin.TabIndex = 346
        Me.btnBin.Text = "O"
        Me.btnBin.UseVisualStyleBackColor = True
        '
        'txtBin
        '
        Me.txtBin.BackColor = System.Drawing.SystemColors.Window
        Me.txtBin.Location = New System.Drawing.Point(130, 31)
        Me.txtBin.Name = "txtBin"
        Me.txtBin.ReadOnly = True
        Me.txtBin.Size = New System.Drawing.Size(180, 20)
        Me.txtBin.TabIndex = 347
        '
        'ckBxBin
        '
        Me.ckBxBin.AutoSize = True
        Me.ckBxBin.Location = New System.Drawing.Point(2, 33)
        Me.ckBxBin.Name = "ckBxBin"
        Me.ckBxBin.Size = New System.Drawing.Size(41, 17)
        Me.ckBxBin.TabIndex = 348
        Me.ckBxBin.Text = "Bin"
        Me.ckBxBin.UseVisualStyleBackColor = True
        '
        'txtBinNo
        '
        Me.txtBinNo.Location = New System.Drawing.Point(284, 31)
        Me.txtBinNo.Name = "txtBinNo"
        Me.txtBinNo.Size = New System.Drawing.Size(20, 20)
        Me.txtBinNo.TabIndex = 349
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.Window
        Me.txtWarehouse.Location = New System.Drawing.Point(131, 199)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(180, 20)
        Me.txtWarehouse.TabIndex = 352
        '
        'txtWarehouseNo
        '
        Me.txtWarehouseNo.Location = New System.Drawing.Point(285, 241)
        Me.txtWarehouseNo.Name = "txtWarehouseNo"
        Me.txtWarehouseNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWarehouseNo.TabIndex = 353
        '
        'ckBxWarehouse
        '
        Me.ckBxWarehouse.AutoSize = True
        Me.ckBxWarehouse.Location = New System.Drawing.Point(3, 201)
        Me.ckBxWarehouse.Name = "ckBxWarehouse"
        Me.ckBxWarehouse.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWarehouse.TabIndex = 350
        Me.ckBxWarehouse.Text = "Warehouse"
        Me.ckBxWarehouse.UseVisualStyleBackColor = True
        '
        'btnWarehouse
        '
        Me.btnWarehouse.Enabled = False
        Me.btnWarehouse.Location = New System.Drawing.Point(97, 197)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(28, 23)
        Me.btnWarehouse.TabIndex = 351
        Me.btnWarehouse.Text = "O"
        Me.btnWarehouse.UseVisualStyleBackColor = True
        '
        'txtWtVol
        '
        Me.txtWtVol.BackColor = System.Drawing.SystemColors.Window
        Me.txtWtVol.Location = New System.Drawing.Point(131, 139)
        Me.txtWtVol.Name = "txtWtVol"
        Me.txtWtVol.ReadOnly = True
        Me.txtWtVol.Size = New System.Drawing.Size(180, 20)
        Me.txtWtVol.TabIndex = 318
        '
        'txtForm
        '
        Me.txtForm.BackColor = System.Drawing.SystemColors.Window
        Me.txtForm.Location = New System.Drawing.Point(131, 112)
        Me.txtForm.Name = "txtForm"
        Me.txtForm.ReadOnly = True
        Me.txtForm.Size = New System.Drawing.Size(180, 20)
        Me.txtForm.TabIndex = 315
        '
        'txtWtVolNo
        '
        Me.txtWtVolNo.Location = New System.Drawing.Point(285, 139)
        Me.txtWtVolNo.Name = "txtWtVolNo"
        Me.txtWtVolNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWtVolNo.TabIndex = 324
        '
        'txtFormNo
        '
        Me.txtFormNo.Location = New System.Drawing.Point(285, 112)
        Me.txtFormNo.Name = "txtFormNo"
        Me.txtFormNo.Size = New System.Drawing.Size(20, 20)
        Me.txtFormNo.TabIndex = 323
        '
        'ckBxWtVol
        '
        Me.ckBxWtVol.AutoSize = True
        Me.ckBxWtVol.Location = New System.Drawing.Point(3, 141)
        Me.ckBxWtVol.Name = "ckBxWtVol"
        Me.ckBxWtVol.Size = New System.Drawing.Size(70, 17)
        Me.ckBxWtVol.TabIndex = 319
        Me.ckBxWtVol.Text = "Wht. Vol."
        Me.ckBxWtVol.UseVisualStyleBackColor = True
        '
        'btnWtVol
        '
        Me.btnWtVol.Enabled = False
        Me.btnWtVol.Location = New System.Drawing.Point(97, 137)
        Me.btnWtVol.Name = "btnWtVol"
        Me.btnWtVol.Size = New System.Drawing.Size(28, 23)
        Me.btnWtVol.TabIndex = 317
        Me.btnWtVol.Text = "O"
        Me.btnWtVol.UseVisualStyleBackColor = True
        '
        'ckBxForm
        '
        Me.ckBxForm.AutoSize = True
        Me.ckBxForm.Location = New System.Drawing.Point(3, 114)
        Me.ckBxForm.Name = "ckBxForm"
        Me.ckBxForm.Size = New System.Drawing.Size(49, 17)
        Me.ckBxForm.TabIndex = 316
        Me.ckBxForm.Text = "Form"
        Me.ckBxForm.UseVisualStyleBackColor = True
        '
        'btnForm
        '
        Me.btnForm.Enabled = False
        Me.btnForm.Location = New System.Drawing.Point(97, 110)
        Me.btnForm.Name = "btnForm"
        Me.btnForm.Size = New System.Drawing.Size(28, 23)
        Me.btnForm.TabIndex = 314
        Me.btnForm.Text = "O"
        Me.btnForm.UseVisualStyleBackColor = True
        '
        'txtTyp
        '
        Me.txtTyp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTyp.Location = New System.Drawing.Point(131, 4)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.ReadOnly = True
        Me.txtTyp.Size = New System.Drawing.Size(180, 20)
        Me.txtTyp.TabIndex = 273
        '
        'txtBrand
        '
        Me.txtBrand.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrand.Location = New System.Drawing.Point(131, 85)
        Me.txtBrand.Name = "txtBrand"
        Me.txtBrand.ReadOnly = True
        Me.txtBrand.Size = New System.Drawing.Size(180, 20)
        Me.txtBrand.TabIndex = 270
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCount.Location = New System.Drawing.Point(131, 58)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(180, 20)
        Me.txtCount.TabIndex = 267
        '
        'txtSup
        '
        Me.txtSup.BackColor = System.Drawing.SystemColors.Window
        Me.txtSup.Location = New System.Drawing.Point(131, 31)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.txtSup.Size = New System.Drawing.Size(180, 20)
        Me.txtSup.TabIndex = 264
        '
        'txtTypNo
        '
        Me.txtTypNo.Location = New System.Drawing.Point(285, 4)
        Me.txtTypNo.Name = "txtTypNo"
        Me.txtTypNo.Size = New System.Drawing.Size(20, 20)
        Me.txtTypNo.TabIndex = 286
        '
        'txtBrandNo
        '
        Me.txtBrandNo.Location = New System.Drawing.Point(285, 85)
        Me.txtBrandNo.Name = "txtBrandNo"
        Me.txtBrandNo.Size = New System.Drawing.Size(20, 20)
        Me.txtBrandNo.TabIndex = 285
        '
        'txtCountNo
        '
        Me.txtCountNo.Location = New System.Drawing.Point(285, 58)
        Me.txtCountNo.Name = "txtCountNo"
        Me.txtCountNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCountNo.TabIndex = 284
        '
        'ckBxTyp
        '
        Me.ckBxTyp.AutoSize = True
        Me.ckBxTyp.Location = New System.Drawing.Point(3, 6)
        Me.ckBxTyp.Name = "ckBxTyp"
        Me.ckBxTyp.Size = New System.Drawing.Size(50, 17)
        Me.ckBxTyp.TabIndex = 274
        Me.ckBxTyp.Text = "Type"
        Me.ckBxTyp.UseVisualStyleBackColor = True
        '
        'txtSupNo
        '
        Me.txtSupNo.Location = New System.Drawing.Point(285, 31)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSupNo.TabIndex = 283
        '
        'btnTyp
        '
        Me.btnTyp.Enabled = False
        Me.btnTyp.Location = New System.Drawing.Point(97, 2)
        Me.btnTyp.Name = "btnTyp"
        Me.btnTyp.Size = New System.Drawing.Size(28, 23)
        Me.btnTyp.TabIndex = 272
        Me.btnTyp.Text = "O"
        Me.btnTyp.UseVisualStyleBackColor = True
        '
        'ckBxBrand
        '
        Me.ckBxBrand.AutoSize = True
        Me.ckBxBrand.Location = New System.Drawing.Point(3, 87)
        Me.ckBxBrand.Name = "ckBxBrand"
        Me.ckBxBrand.Size = New System.Drawing.Size(54, 17)
        Me.ckBxBrand.TabIndex = 271
        Me.ckBxBrand.Text = "Brand"
        Me.ckBxBrand.UseVisualStyleBackColor = True
        '
        'btnBrand
        '
        Me.btnBrand.Enabled = False
        Me.btnBrand.Location = New System.Drawing.Point(97, 83)
        Me.btnBrand.Name = "btnBrand"
        Me.btnBrand.Size = New System.Drawing.Size(28, 23)
        Me.btnBrand.TabIndex = 269
        Me.btnBrand.Text = "O"
        Me.btnBrand.UseVisualStyleBackColor = True
        '
        'ckBxCount
        '
        Me.ckBxCount.AutoSize = True
        Me.ckBxCount.Location = New System.Drawing.Point(3, 60)
        Me.ckBxCount.Name = "ckBxCount"
        Me.ckBxCount.Size = New System.Drawing.Size(62, 17)
        Me.ckBxCount.TabIndex = 268
        Me.ckBxCount.Text = "Country"
        Me.ckBxCount.UseVisualStyleBackColor = True
        '
        'btnCount
        '
        Me.btnCount.Enabled = False
        Me.btnCount.Location = New System.Drawing.Point(97, 56)
        Me.btnCount.Name = "btnCount"
        Me.btnCount.Size = New System.Drawing.Size(28, 23)
        Me.btnCount.TabIndex = 266
        Me.btnCount.Text = "O"
        Me.btnCount.UseVisualStyleBackColor = True
        '
        'ckBxSup
        '
        Me.ckBxSup.AutoSize = True
        Me.ckBxSup.Location = New System.Drawing.Point(3, 33)
        Me.ckBxSup.Name = "ckBxSup"
        Me.ckBxSup.Size = New System.Drawing.Size(64, 17)
        Me.ckBxSup.TabIndex = 265
        Me.ckBxSup.Text = "Supplier"
        Me.ckBxSup.UseVisualStyleBackColor = True
        '
        'btnSup
        '
        Me.btnSup.Enabled = False
        Me.btnSup.Location = New System.Drawing.Point(97, 29)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(28, 23)
        Me.btnSup.TabIndex = 263
        Me.btnSup.Text = "O"
        Me.btnSup.UseVisualStyleBackColor = True
        '
        'cboAllowDisc
        '
        Me.cboAllowDisc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAllowDisc.Enabled = False
        Me.cboAllowDisc.FormattingEnabled = True
        Me.cboAllowDisc.Items.AddRange(New Object() {"Allowed", "Not Allowed"})
        Me.cboAllowDisc.Location = New System.Drawing.Point(57, 56)
        Me.cboAllowDisc.Name = "cboAllowDisc"
        Me.cboAllowDisc.Size = New System.Drawing.Size(100, 21)
        Me.cboAllowDisc.TabIndex = 454
        '
        'ckBxDisc
        '
        Me.ckBxDisc.AutoSize = True
        Me.ckBxDisc.Location = New System.Drawing.Point(4, 58)
        Me.ckBxDisc.Name = "ckBxDisc"
        Me.ckBxDisc.Size = New System.Drawing.Size(47, 17)
        Me.ckBxDisc.TabIndex = 448
        Me.ckBxDisc.Text = "Disc"
        Me.ckBxDisc.UseVisualStyleBackColor = True
        '
        'ckBxVAT
        '
        Me.ckBxVAT.AutoSize = True
        Me.ckBxVAT.Location = New System.Drawing.Point(5, 6)
        Me.ckBxVAT.Name = "ckBxVAT"
        Me.ckBxVAT.Size = New System.Drawing.Size(47, 17)
        Me.ckBxVAT.TabIndex = 345
        Me.ckBxVAT.Text = "VAT"
        Me.ckBxVAT.UseVisualStyleBackColor = True
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(231, 84)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(68, 15)
        Me.txtRate.TabIndex = 446
        Me.txtRate.TabStop = False
        Me.txtRate.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtCDiscount)
        Me.Panel2.Controls.Add(Me.ckCDiscount)
        Me.Panel2.Controls.Add(Me.cboCategory)
        Me.Panel2.Controls.Add(Me.ckBxCateg)
        Me.Panel2.Controls.Add(Me.txtVat)
        Me.Panel2.Controls.Add(Me.cboAllowDisc)
        Me.Panel2.Controls.Add(Me.txtRate)
        Me.Panel2.Controls.Add(Me.ckBxVAT)
        Me.Panel2.Controls.Add(Me.ckBxDisc)
        Me.Panel2.Controls.Add(Me.grbxAddToPrice)
        Me.Panel2.Controls.Add(Me.ckAddToPrice)
        Me.Panel2.Location = New System.Drawing.Point(1, 321)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(318, 85)
        Me.Panel2.TabIndex = 321
        '
        'txtCDiscount
        '
        Me.txtCDiscount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCDiscount.Enabled = False
        Me.txtCDiscount.Location = New System.Drawing.Point(183, 4)
        Me.txtCDiscount.Name = "txtCDiscount"
        Me.txtCDiscount.Size = New System.Drawing.Size(57, 20)
        Me.txtCDiscount.TabIndex = 463
        Me.txtCDiscount.Text = "0.00"
        Me.txtCDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckCDiscount
        '
        Me.ckCDiscount.AutoSize = True
        Me.ckCDiscount.Location = New System.Drawing.Point(131, 6)
        Me.ckCDiscount.Name = "ckCDiscount"
        Me.ckCDiscount.Size = New System.Drawing.Size(55, 17)
        Me.ckCDiscount.TabIndex = 462
        Me.ckCDiscount.Text = "Disc%"
        Me.ckCDiscount.UseVisualStyleBackColor = True
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.Enabled = False
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Items.AddRange(New Object() {"Allowed", "Not Allowed"})
        Me.cboCategory.Location = New System.Drawing.Point(216, 56)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(97, 21)
        Me.cboCategory.TabIndex = 458
        '
        'ckBxCateg
        '
        Me.ckBxCateg.AutoSize = True
        Me.ckBxCateg.Location = New System.Drawing.Point(163, 58)
        Me.ckBxCateg.Name = "ckBxCateg"
        Me.ckBxCateg.Size = New System.Drawing.Size(57, 17)
        Me.ckBxCateg.TabIndex = 457
        Me.ckBxCateg.Text = "Categ."
        Me.ckBxCateg.UseVisualStyleBackColor = True
        '
        'txtVat
        '
        Me.txtVat.BackColor = System.Drawing.SystemColors.Window
        Me.txtVat.Enabled = False
        Me.txtVat.Location = New System.Drawing.Point(57, 4)
        Me.txtVat.Name = "txtVat"
        Me.txtVat.Size = New System.Drawing.Size(42, 20)
        Me.txtVat.TabIndex = 350
        Me.txtVat.Text = "0.00"
        Me.txtVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grbxAddToPrice
        '
        Me.grbxAddToPrice.Controls.Add(Me.txtAddToPrice)
        Me.grbxAddToPrice.Controls.Add(Me.rbtnAddToPricePrecentage)
        Me.grbxAddToPrice.Controls.Add(Me.rbtnAddToPriceAmount)
        Me.grbxAddToPrice.Enabled = False
        Me.grbxAddToPrice.Location = New System.Drawing.Point(89, 21)
        Me.grbxAddToPrice.Name = "grbxAddToPrice"
        Me.grbxAddToPrice.Size = New System.Drawing.Size(223, 32)
        Me.grbxAddToPrice.TabIndex = 461
        Me.grbxAddToPrice.TabStop = False
        '
        'txtAddToPrice
        '
        Me.txtAddToPrice.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddToPrice.Location = New System.Drawing.Point(149, 9)
        Me.txtAddToPrice.Name = "txtAddToPrice"
        Me.txtAddToPrice.Size = New System.Drawing.Size(69, 20)
        Me.txtAddToPrice.TabIndex = 460
        Me.txtAddToPrice.Text = "0.00"
        Me.txtAddToPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rbtnAddToPricePrecentage
        '
        Me.rbtnAddToPricePrecentage.AutoSize = True
        Me.rbtnAddToPricePrecentage.Location = New System.Drawing.Point(71, 9)
        Me.rbtnAddToPricePrecentage.Name = "rbtnAddToPricePrecentage"
        Me.rbtnAddToPricePrecentage.Size = New System.Drawing.Size(80, 17)
        Me.rbtnAddToPricePrecentage.TabIndex = 1
        Me.rbtnAddToPricePrecentage.Text = "Percentage"
        Me.rbtnAddToPricePrecentage.UseVisualStyleBackColor = True
        '
        'rbtnAddToPriceAmount
        '
        Me.rbtnAddToPriceAmount.AutoSize = True
        Me.rbtnAddToPriceAmount.Checked = True
        Me.rbtnAddToPriceAmount.Location = New System.Drawing.Point(8, 10)
        Me.rbtnAddToPriceAmount.Name = "rbtnAddToPriceAmount"
        Me.rbtnAddToPriceAmount.Size = New System.Drawing.Size(61, 17)
        Me.rbtnAddToPriceAmount.TabIndex = 0
        Me.rbtnAddToPriceAmount.TabStop = True
        Me.rbtnAddToPriceAmount.Text = "Amount"
        Me.rbtnAddToPriceAmount.UseVisualStyleBackColor = True
        '
        'ckAddToPrice
        '
        Me.ckAddToPrice.AutoSize = True
        Me.ckAddToPrice.Location = New System.Drawing.Point(5, 30)
        Me.ckAddToPrice.Name = "ckAddToPrice"
        Me.ckAddToPrice.Size = New System.Drawing.Size(88, 17)
        Me.ckAddToPrice.TabIndex = 459
        Me.ckAddToPrice.Text = "Add To Price"
        Me.ckAddToPrice.UseVisualStyleBackColor = True
        '
        'GeneralChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 471)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.PanelAdSearch)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "GeneralChange"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelAdSearch.ResumeLayout(False)
        Me.PanelAdSearch.PerformLayout()
        Me.PanelZoneBin.ResumeLayout(False)
        Me.PanelZoneBin.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.grbxAddToPrice.ResumeLayout(False)
        Me.grbxAddToPrice.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents PanelAdSearch As System.Windows.Forms.Panel
    Friend WithEvents txtBin As System.Windows.Forms.TextBox
    Friend WithEvents txtBinNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxBin As System.Windows.Forms.CheckBox
    Friend WithEvents btnBin As System.Windows.Forms.Button
    Friend WithEvents txtZone As System.Windows.Forms.TextBox
    Friend WithEvents txtZoneNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxZone As System.Windows.Forms.CheckBox
    Friend WithEvents btnZone As System.Windows.Forms.Button
    Friend WithEvents txtWtVol As System.Windows.Forms.TextBox
    Friend WithEvents txtForm As System.Windows.Forms.TextBox
    Friend WithEvents txtWtVolNo As System.Windows.Forms.TextBox
    Friend WithEvents txtFormNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxWtVol As System.Windows.Forms.CheckBox
    Friend WithEvents btnWtVol As System.Windows.Forms.Button
    Friend WithEvents ckBxForm As System.Windows.Forms.CheckBox
    Friend WithEvents btnForm As System.Windows.Forms.Button
    Friend WithEvents txtTyp As System.Windows.Forms.TextBox
    Friend WithEvents txtBrand As System.Windows.Forms.TextBox
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents txtSup As System.Windows.Forms.TextBox
    Friend WithEvents txtTypNo As System.Windows.Forms.TextBox
    Friend WithEvents txtBrandNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCountNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxTyp As System.Windows.Forms.CheckBox
    Friend WithEvents txtSupNo As System.Windows.Forms.TextBox
    Friend WithEvents btnTyp As System.Windows.Forms.Button
    Friend WithEvents ckBxBrand As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrand As System.Windows.Forms.Button
    Friend WithEvents ckBxCount As System.Windows.Forms.CheckBox
    Friend WithEvents btnCount As System.Windows.Forms.Button
    Friend WithEvents ckBxSup As System.Windows.Forms.CheckBox
    Friend WithEvents btnSup As System.Windows.Forms.Button
    Friend WithEvents cboAllowDisc As System.Windows.Forms.ComboBox
    Friend WithEvents ckBxDisc As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxVAT As System.Windows.Forms.CheckBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtWarehouse As System.Windows.Forms.TextBox
    Friend WithEvents txtWarehouseNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxWarehouse As System.Windows.Forms.CheckBox
    Friend WithEvents btnWarehouse As System.Windows.Forms.Button
    Friend WithEvents PanelZoneBin As System.Windows.Forms.Panel
    Friend WithEvents txtVat As System.Windows.Forms.TextBox
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents ckBxCateg As System.Windows.Forms.CheckBox
    Friend WithEvents grbxAddToPrice As System.Windows.Forms.GroupBox
    Friend WithEvents txtAddToPrice As System.Windows.Forms.TextBox
    Friend WithEvents rbtnAddToPricePrecentage As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAddToPriceAmount As System.Windows.Forms.RadioButton
    Friend WithEvents ckAddToPrice As System.Windows.Forms.CheckBox
    Friend WithEvents txtCDiscount As System.Windows.Forms.TextBox
    Friend WithEvents ckCDiscount As System.Windows.Forms.CheckBox
End Class

Partial Class ImportExport
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportExport))
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ckBxSale = New System.Windows.Forms.CheckBox
        Me.ckBxStock = New System.Windows.Forms.CheckBox
        Me.ckBxPurchase = New System.Windows.Forms.CheckBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBtnAccess = New System.Windows.Forms.RadioButton
        Me.RBtnExcel = New System.Windows.Forms.RadioButton
        Me.ckBxDosageForm = New System.Windows.Forms.CheckBox
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox
        Me.ckBxCurrency = New System.Windows.Forms.CheckBox
        Me.ckBxCountries = New System.Windows.Forms.CheckBox
        Me.ckBxBrands = New System.Windows.Forms.CheckBox
        Me.ckBxSuppliers = New System.Windows.Forms.CheckBox
        Me.ckBxItems = New System.Windows.Forms.CheckBox
        Me.ckBxFamily = New System.Windows.Forms.CheckBox
        Me.ckBxWeightVol = New System.Windows.Forms.CheckBox
        Me.ckBxGeneric = New System.Windows.Forms.CheckBox
        Me.ckBxRates = New System.Windows.Forms.CheckBox
        Me.ckBxClients = New System.Windows.Forms.CheckBox
        Me.ckBxReturns = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.cboStock = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ckBxDrugstores = New System.Windows.Forms.CheckBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RBtnData = New System.Windows.Forms.RadioButton
        Me.RBtnPhoenix = New System.Windows.Forms.RadioButton
        Me.RBtnApothicaire = New System.Windows.Forms.RadioButton
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnClearAll = New System.Windows.Forms.Button
        Me.txtDone = New System.Windows.Forms.TextBox
        Me.txtErrors = New System.Windows.Forms.TextBox
        Me.ckBxDeleteData = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnDeleteAll = New System.Windows.Forms.Button
        Me.btnRenumbering = New System.Windows.Forms.Button
        Me.ckConfirmDel = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnDarDravevoStock = New System.Windows.Forms.Button
        Me.btnImportStockKSA = New System.Windows.Forms.Button
        Me.btnImportApothicaireData = New System.Windows.Forms.Button
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.BtnAddTsTsPos = New System.Windows.Forms.Button
        Me.DelTsTsPos = New System.Windows.Forms.Button
        Me.txtDbName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCol1 = New System.Windows.Forms.TextBox
        Me.txtCol2 = New System.Windows.Forms.TextBox
        Me.btnImportStock = New System.Windows.Forms.Button
        Me.btnCreateTables = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.Location = New System.Drawing.Point(3, 441)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(71, 25)
        Me.btnExport.TabIndex = 1
        Me.btnExport.Text = "Export Data"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.Enabled = False
        Me.btnImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImport.Location = New System.Drawing.Point(3, 467)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(71, 25)
        Me.btnImport.TabIndex = 250
        Me.btnImport.Text = "Import Data"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(643, 441)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 255
        Me.btnClose.Text = "Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(1, 498)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(699, 20)
        Me.ProgressBar1.TabIndex = 256
        Me.ProgressBar1.Visible = False
        '
        'ckBxSale
        '
        Me.ckBxSale.AutoSize = True
        Me.ckBxSale.Location = New System.Drawing.Point(3, 4)
        Me.ckBxSale.Name = "ckBxSale"
        Me.ckBxSale.Size = New System.Drawing.Size(47, 17)
        Me.ckBxSale.TabIndex = 257
        Me.ckBxSale.Text = "Sale"
        Me.ckBxSale.UseVisualStyleBackColor = True
        '
        'ckBxStock
        '
        Me.ckBxStock.AutoSize = True
        Me.ckBxStock.Location = New System.Drawing.Point(4, 4)
        Me.ckBxStock.Name = "ckBxStock"
        Me.ckBxStock.Size = New System.Drawing.Size(54, 17)
        Me.ckBxStock.TabIndex = 259
        Me.ckBxStock.Text = "Stock"
        Me.ckBxStock.UseVisualStyleBackColor = True
        '
        'ckBxPurchase
        '
        Me.ckBxPurchase.AutoSize = True
        Me.ckBxPurchase.Location = New System.Drawing.Point(3, 25)
        Me.ckBxPurchase.Name = "ckBxPurchase"
        Me.ckBxPurchase.Size = New System.Drawing.Size(71, 17)
        Me.ckBxPurchase.TabIndex = 260
        Me.ckBxPurchase.Text = "Purchase"
        Me.ckBxPurchase.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Location = New System.Drawing.Point(132, 7)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(188, 20)
        Me.DateTimePicker1.TabIndex = 261
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Location = New System.Drawing.Point(348, 7)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(187, 20)
        Me.DateTimePicker2.TabIndex = 262
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(94, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 263
        Me.Label1.Text = "From"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(324, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 264
        Me.Label2.Text = "To"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(2, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 265
        Me.Label3.Text = "Requested Date :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBtnAccess)
        Me.GroupBox1.Controls.Add(Me.RBtnExcel)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(3, 133)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(93, 50)
        Me.GroupBox1.TabIndex = 268
        Me.GroupBox1.TabStop = False
        '
        'RBtnAccess
        '
        Me.RBtnAccess.AutoSize = True
        Me.RBtnAccess.Checked = True
        Me.RBtnAccess.Location = New System.Drawing.Point(5, 10)
        Me.RBtnAccess.Name = "RBtnAccess"
        Me.RBtnAccess.Size = New System.Drawing.Size(60, 17)
        Me.RBtnAccess.TabIndex = 1
        Me.RBtnAccess.TabStop = True
        Me.RBtnAccess.Text = "Access"
        Me.RBtnAccess.UseVisualStyleBackColor = True
        '
        'RBtnExcel
        '
        Me.RBtnExcel.AutoSize = True
        Me.RBtnExcel.Location = New System.Drawing.Point(5, 29)
        Me.RBtnExcel.Name = "RBtnExcel"
        Me.RBtnExcel.Size = New System.Drawing.Size(51, 17)
        Me.RBtnExcel.TabIndex = 0
        Me.RBtnExcel.Text = "Excel"
        Me.RBtnExcel.UseVisualStyleBackColor = True
        '
        'ckBxDosageForm
        '
        Me.ckBxDosageForm.AutoSize = True
        Me.ckBxDosageForm.Location = New System.Drawing.Point(4, 94)
        Me.ckBxDosageForm.Name = "ckBxDosageForm"
        Me.ckBxDosageForm.Size = New System.Drawing.Size(86, 17)
        Me.ckBxDosageForm.TabIndex = 269
        Me.ckBxDosageForm.Text = "DosageForm"
        Me.ckBxDosageForm.UseVisualStyleBackColor = True
        '
        'ckBxWarehouse
        '
        Me.ckBxWarehouse.AutoSize = True
        Me.ckBxWarehouse.Location = New System.Drawing.Point(3, 71)
        Me.ckBxWarehouse.Name = "ckBxWarehouse"
        Me.ckBxWarehouse.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWarehouse.TabIndex = 270
        Me.ckBxWarehouse.Text = "Warehouse"
        Me.ckBxWarehouse.UseVisualStyleBackColor = True
        '
        'ckBxCurrency
        '
        Me.ckBxCurrency.AutoSize = True
        Me.ckBxCurrency.Location = New System.Drawing.Point(176, 4)
        Me.ckBxCurrency.Name = "ckBxCurrency"
        Me.ckBxCurrency.Size = New System.Drawing.Size(68, 17)
        Me.ckBxCurrency.TabIndex = 271
        Me.ckBxCurrency.Text = "Currency"
        Me.ckBxCurrency.UseVisualStyleBackColor = True
        '
        'ckBxCountries
        '
        Me.ckBxCountries.AutoSize = True
        Me.ckBxCountries.Location = New System.Drawing.Point(4, 71)
        Me.ckBxCountries.Name = "ckBxCountries"
        Me.ckBxCountries.Size = New System.Drawing.Size(70, 17)
        Me.ckBxCountries.TabIndex = 272
        Me.ckBxCountries.Text = "Countries"
        Me.ckBxCountries.UseVisualStyleBackColor = True
        '
        'ckBxBrands
        '
        Me.ckBxBrands.AutoSize = True
        Me.ckBxBrands.Location = New System.Drawing.Point(4, 25)
        Me.ckBxBrands.Name = "ckBxBrands"
        Me.ckBxBrands.Size = New System.Drawing.Size(59, 17)
        Me.ckBxBrands.TabIndex = 273
        Me.ckBxBrands.Text = "Brands"
        Me.ckBxBrands.UseVisualStyleBackColor = True
        '
        'ckBxSuppliers
        '
        Me.ckBxSuppliers.AutoSize = True
        Me.ckBxSuppliers.Location = New System.Drawing.Point(3, 25)
        Me.ckBxSuppliers.Name = "ckBxSuppliers"
        Me.ckBxSuppliers.Size = New System.Drawing.Size(69, 17)
        Me.ckBxSuppliers.TabIndex = 274
        Me.ckBxSuppliers.Text = "Suppliers"
        Me.ckBxSuppliers.UseVisualStyleBackColor = True
        '
        'ckBxItems
        '
        Me.ckBxItems.AutoSize = True
        Me.ckBxItems.Location = New System.Drawing.Point(99, 4)
        Me.ckBxItems.Name = "ckBxItems"
        Me.ckBxItems.Size = New System.Drawing.Size(51, 17)
        Me.ckBxItems.TabIndex = 275
        Me.ckBxItems.Text = "Items"
        Me.ckBxItems.UseVisualStyleBackColor = True
        '
        'ckBxFamily
        '
        Me.ckBxFamily.AutoSize = True
        Me.ckBxFamily.Location = New System.Drawing.Point(99, 25)
        Me.ckBxFamily.Name = "ckBxFamily"
        Me.ckBxFamily.Size = New System.Drawing.Size(55, 17)
        Me.ckBxFamily.TabIndex = 276
        Me.ckBxFamily.Text = "Family"
        Me.ckBxFamily.UseVisualStyleBackColor = True
        '
        'ckBxWeightVol
        '
        Me.ckBxWeightVol.AutoSize = True
        Me.ckBxWeightVol.Location = New System.Drawing.Point(4, 48)
        Me.ckBxWeightVol.Name = "ckBxWeightVol"
        Me.ckBxWeightVol.Size = New System.Drawing.Size(75, 17)
        Me.ckBxWeightVol.TabIndex = 277
        Me.ckBxWeightVol.Text = "WeightVol"
        Me.ckBxWeightVol.UseVisualStyleBackColor = True
        '
        'ckBxGeneric
        '
        Me.ckBxGeneric.AutoSize = True
        Me.ckBxGeneric.Location = New System.Drawing.Point(99, 48)
        Me.ckBxGeneric.Name = "ckBxGeneric"
        Me.ckBxGeneric.Size = New System.Drawing.Size(63, 17)
        Me.ckBxGeneric.TabIndex = 278
        Me.ckBxGeneric.Text = "Generic"
        Me.ckBxGeneric.UseVisualStyleBackColor = True
        '
        'ckBxRates
        '
        Me.ckBxRates.AutoSize = True
        Me.ckBxRates.Location = New System.Drawing.Point(176, 25)
        Me.ckBxRates.Name = "ckBxRates"
        Me.ckBxRates.Size = New System.Drawing.Size(54, 17)
        Me.ckBxRates.TabIndex = 279
        Me.ckBxRates.Text = "Rates"
        Me.ckBxRates.UseVisualStyleBackColor = True
        '
        'ckBxClients
        '
        Me.ckBxClients.AutoSize = True
        Me.ckBxClients.Location = New System.Drawing.Point(3, 4)
        Me.ckBxClients.Name = "ckBxClients"
        Me.ckBxClients.Size = New System.Drawing.Size(57, 17)
        Me.ckBxClients.TabIndex = 280
        Me.ckBxClients.Text = "Clients"
        Me.ckBxClients.UseVisualStyleBackColor = True
        '
        'ckBxReturns
        '
        Me.ckBxReturns.AutoSize = True
        Me.ckBxReturns.Location = New System.Drawing.Point(3, 48)
        Me.ckBxReturns.Name = "ckBxReturns"
        Me.ckBxReturns.Size = New System.Drawing.Size(63, 17)
        Me.ckBxReturns.TabIndex = 281
        Me.ckBxReturns.Text = "Returns"
        Me.ckBxReturns.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ListBox2)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.ckBxItems)
        Me.Panel1.Controls.Add(Me.ckBxDosageForm)
        Me.Panel1.Controls.Add(Me.ckBxBrands)
        Me.Panel1.Controls.Add(Me.ckBxWeightVol)
        Me.Panel1.Controls.Add(Me.ckBxCountries)
        Me.Panel1.Controls.Add(Me.ckBxStock)
        Me.Panel1.Controls.Add(Me.ckBxRates)
        Me.Panel1.Controls.Add(Me.ckBxGeneric)
        Me.Panel1.Controls.Add(Me.ckBxFamily)
        Me.Panel1.Controls.Add(Me.ckBxCurrency)
        Me.Panel1.Controls.Add(Me.cboStock)
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(116, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(382, 125)
        Me.Panel1.TabIndex = 282
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(305, 65)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(72, 30)
        Me.ListBox2.TabIndex = 305
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(305, 29)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(72, 30)
        Me.ListBox1.TabIndex = 304
        '
        'cboStock
        '
        Me.cboStock.FormattingEnabled = True
        Me.cboStock.Items.AddRange(New Object() {"WHERE LEFT(STOCK.PROD_NO,1) <> '0'", "WHERE LEFT(STOCK.PROD_NO,1) ='0'", " "})
        Me.cboStock.Location = New System.Drawing.Point(305, 2)
        Me.cboStock.Name = "cboStock"
        Me.cboStock.Size = New System.Drawing.Size(72, 21)
        Me.cboStock.TabIndex = 281
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.ckBxWarehouse)
        Me.Panel2.Controls.Add(Me.ckBxClients)
        Me.Panel2.Controls.Add(Me.ckBxSuppliers)
        Me.Panel2.Controls.Add(Me.ckBxDrugstores)
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(504, 58)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(95, 125)
        Me.Panel2.TabIndex = 283
        '
        'ckBxDrugstores
        '
        Me.ckBxDrugstores.AutoSize = True
        Me.ckBxDrugstores.Location = New System.Drawing.Point(3, 48)
        Me.ckBxDrugstores.Name = "ckBxDrugstores"
        Me.ckBxDrugstores.Size = New System.Drawing.Size(77, 17)
        Me.ckBxDrugstores.TabIndex = 281
        Me.ckBxDrugstores.Text = "Drugstores"
        Me.ckBxDrugstores.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.ckBxSale)
        Me.Panel3.Controls.Add(Me.ckBxPurchase)
        Me.Panel3.Controls.Add(Me.ckBxReturns)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(605, 58)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(95, 125)
        Me.Panel3.TabIndex = 284
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBtnData)
        Me.GroupBox2.Controls.Add(Me.RBtnPhoenix)
        Me.GroupBox2.Controls.Add(Me.RBtnApothicaire)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(3, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(93, 78)
        Me.GroupBox2.TabIndex = 269
        Me.GroupBox2.TabStop = False
        '
        'RBtnData
        '
        Me.RBtnData.AutoSize = True
        Me.RBtnData.Checked = True
        Me.RBtnData.Location = New System.Drawing.Point(6, 12)
        Me.RBtnData.Name = "RBtnData"
        Me.RBtnData.Size = New System.Drawing.Size(86, 17)
        Me.RBtnData.TabIndex = 2
        Me.RBtnData.TabStop = True
        Me.RBtnData.Text = "Data Access"
        Me.RBtnData.UseVisualStyleBackColor = True
        '
        'RBtnPhoenix
        '
        Me.RBtnPhoenix.AutoSize = True
        Me.RBtnPhoenix.Location = New System.Drawing.Point(6, 54)
        Me.RBtnPhoenix.Name = "RBtnPhoenix"
        Me.RBtnPhoenix.Size = New System.Drawing.Size(63, 17)
        Me.RBtnPhoenix.TabIndex = 1
        Me.RBtnPhoenix.Text = "Phoenix"
        Me.RBtnPhoenix.UseVisualStyleBackColor = True
        '
        'RBtnApothicaire
        '
        Me.RBtnApothicaire.AutoSize = True
        Me.RBtnApothicaire.Location = New System.Drawing.Point(6, 31)
        Me.RBtnApothicaire.Name = "RBtnApothicaire"
        Me.RBtnApothicaire.Size = New System.Drawing.Size(78, 17)
        Me.RBtnApothicaire.TabIndex = 0
        Me.RBtnApothicaire.Text = "Apothicaire"
        Me.RBtnApothicaire.UseVisualStyleBackColor = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.Enabled = False
        Me.btnSelectAll.ForeColor = System.Drawing.Color.Blue
        Me.btnSelectAll.Location = New System.Drawing.Point(114, 31)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(66, 23)
        Me.btnSelectAll.TabIndex = 285
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnClearAll
        '
        Me.btnClearAll.Enabled = False
        Me.btnClearAll.Location = New System.Drawing.Point(186, 31)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(65, 23)
        Me.btnClearAll.TabIndex = 286
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'txtDone
        '
        Me.txtDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDone.ForeColor = System.Drawing.Color.Blue
        Me.txtDone.Location = New System.Drawing.Point(1, 3)
        Me.txtDone.Multiline = True
        Me.txtDone.Name = "txtDone"
        Me.txtDone.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDone.Size = New System.Drawing.Size(699, 305)
        Me.txtDone.TabIndex = 290
        '
        'txtErrors
        '
        Me.txtErrors.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtErrors.ForeColor = System.Drawing.Color.Red
        Me.txtErrors.Location = New System.Drawing.Point(1, 329)
        Me.txtErrors.Multiline = True
        Me.txtErrors.Name = "txtErrors"
        Me.txtErrors.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtErrors.Size = New System.Drawing.Size(699, 72)
        Me.txtErrors.TabIndex = 291
        '
        'ckBxDeleteData
        '
        Me.ckBxDeleteData.AutoSize = True
        Me.ckBxDeleteData.Enabled = False
        Me.ckBxDeleteData.ForeColor = System.Drawing.Color.Red
        Me.ckBxDeleteData.Location = New System.Drawing.Point(3, 35)
        Me.ckBxDeleteData.Name = "ckBxDeleteData"
        Me.ckBxDeleteData.Size = New System.Drawing.Size(105, 17)
        Me.ckBxDeleteData.TabIndex = 292
        Me.ckBxDeleteData.Text = "First Delete Data"
        Me.ckBxDeleteData.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(321, 313)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 293
        Me.Label4.Text = "List of Errors"
        '
        'btnDeleteAll
        '
        Me.btnDeleteAll.Enabled = False
        Me.btnDeleteAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteAll.ForeColor = System.Drawing.Color.Red
        Me.btnDeleteAll.Location = New System.Drawing.Point(541, 7)
        Me.btnDeleteAll.Name = "btnDeleteAll"
        Me.btnDeleteAll.Size = New System.Drawing.Size(68, 45)
        Me.btnDeleteAll.TabIndex = 294
        Me.btnDeleteAll.Text = "Delete All Data"
        Me.btnDeleteAll.UseVisualStyleBackColor = True
        '
        'btnRenumbering
        '
        Me.btnRenumbering.Enabled = False
        Me.btnRenumbering.Location = New System.Drawing.Point(615, 7)
        Me.btnRenumbering.Name = "btnRenumbering"
        Me.btnRenumbering.Size = New System.Drawing.Size(85, 45)
        Me.btnRenumbering.TabIndex = 295
        Me.btnRenumbering.Text = "Renumbering Stock"
        Me.btnRenumbering.UseVisualStyleBackColor = True
        '
        'ckConfirmDel
        '
        Me.ckConfirmDel.AutoSize = True
        Me.ckConfirmDel.Checked = True
        Me.ckConfirmDel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckConfirmDel.Enabled = False
        Me.ckConfirmDel.ForeColor = System.Drawing.Color.Red
        Me.ckConfirmDel.Location = New System.Drawing.Point(404, 35)
        Me.ckConfirmDel.Name = "ckConfirmDel"
        Me.ckConfirmDel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ckConfirmDel.Size = New System.Drawing.Size(131, 17)
        Me.ckConfirmDel.TabIndex = 296
        Me.ckConfirmDel.Text = "Comfirm Before Delete"
        Me.ckConfirmDel.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(80, 441)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(94, 51)
        Me.Button2.TabIndex = 298
        Me.Button2.Text = "Copy Tables From C:\Pharma\Data"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnDarDravevoStock
        '
        Me.btnDarDravevoStock.Enabled = False
        Me.btnDarDravevoStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDarDravevoStock.Location = New System.Drawing.Point(180, 441)
        Me.btnDarDravevoStock.Name = "btnDarDravevoStock"
        Me.btnDarDravevoStock.Size = New System.Drawing.Size(83, 51)
        Me.btnDarDravevoStock.TabIndex = 300
        Me.btnDarDravevoStock.Text = "Import Dar Dravevo Stock"
        Me.btnDarDravevoStock.UseVisualStyleBackColor = True
        '
        'btnImportStockKSA
        '
        Me.btnImportStockKSA.Enabled = False
        Me.btnImportStockKSA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportStockKSA.Location = New System.Drawing.Point(269, 443)
        Me.btnImportStockKSA.Name = "btnImportStockKSA"
        Me.btnImportStockKSA.Size = New System.Drawing.Size(83, 49)
        Me.btnImportStockKSA.TabIndex = 301
        Me.btnImportStockKSA.Text = "Import Stock KSA"
        Me.btnImportStockKSA.UseVisualStyleBackColor = True
        '
        'btnImportApothicaireData
        '
        Me.btnImportApothicaireData.ForeColor = System.Drawing.Color.Blue
        Me.btnImportApothicaireData.Location = New System.Drawing.Point(532, 443)
        Me.btnImportApothicaireData.Name = "btnImportApothicaireData"
        Me.btnImportApothicaireData.Size = New System.Drawing.Size(105, 49)
        Me.btnImportApothicaireData.TabIndex = 302
        Me.btnImportApothicaireData.Text = "Import All Tables In DataSQL"
        Me.btnImportApothicaireData.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'BtnAddTsTsPos
        '
        Me.BtnAddTsTsPos.Enabled = False
        Me.BtnAddTsTsPos.Location = New System.Drawing.Point(298, 407)
        Me.BtnAddTsTsPos.Name = "BtnAddTsTsPos"
        Me.BtnAddTsTsPos.Size = New System.Drawing.Size(108, 23)
        Me.BtnAddTsTsPos.TabIndex = 303
        Me.BtnAddTsTsPos.Text = "Add Ts and TsPos"
        Me.BtnAddTsTsPos.UseVisualStyleBackColor = True
        '
        'DelTsTsPos
        '
        Me.DelTsTsPos.Enabled = False
        Me.DelTsTsPos.ForeColor = System.Drawing.Color.Red
        Me.DelTsTsPos.Location = New System.Drawing.Point(414, 407)
        Me.DelTsTsPos.Name = "DelTsTsPos"
        Me.DelTsTsPos.Size = New System.Drawing.Size(124, 23)
        Me.DelTsTsPos.TabIndex = 306
        Me.DelTsTsPos.Text = "Delete Ts and TsPos"
        Me.DelTsTsPos.UseVisualStyleBackColor = True
        '
        'txtDbName
        '
        Me.txtDbName.Enabled = False
        Me.txtDbName.Location = New System.Drawing.Point(92, 409)
        Me.txtDbName.Name = "txtDbName"
        Me.txtDbName.Size = New System.Drawing.Size(100, 20)
        Me.txtDbName.TabIndex = 307
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 412)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 308
        Me.Label5.Text = "Database Name"
        '
        'txtCol1
        '
        Me.txtCol1.Enabled = False
        Me.txtCol1.Location = New System.Drawing.Point(196, 409)
        Me.txtCol1.Name = "txtCol1"
        Me.txtCol1.Size = New System.Drawing.Size(46, 20)
        Me.txtCol1.TabIndex = 309
        '
        'txtCol2
        '
        Me.txtCol2.Enabled = False
        Me.txtCol2.Location = New System.Drawing.Point(248, 409)
        Me.txtCol2.Name = "txtCol2"
        Me.txtCol2.Size = New System.Drawing.Size(46, 20)
        Me.txtCol2.TabIndex = 310
        '
        'btnImportStock
        '
        Me.btnImportStock.Enabled = False
        Me.btnImportStock.ForeColor = System.Drawing.Color.Red
        Me.btnImportStock.Location = New System.Drawing.Point(541, 407)
        Me.btnImportStock.Name = "btnImportStock"
        Me.btnImportStock.Size = New System.Drawing.Size(99, 23)
        Me.btnImportStock.TabIndex = 311
        Me.btnImportStock.Text = "Import Stock"
        Me.btnImportStock.UseVisualStyleBackColor = True
        Me.btnImportStock.Visible = False
        '
        'btnCreateTables
        '
        Me.btnCreateTables.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateTables.ForeColor = System.Drawing.Color.Blue
        Me.btnCreateTables.Location = New System.Drawing.Point(358, 443)
        Me.btnCreateTables.Name = "btnCreateTables"
        Me.btnCreateTables.Size = New System.Drawing.Size(81, 49)
        Me.btnCreateTables.TabIndex = 312
        Me.btnCreateTables.Text = "Create Empty Tables Into DataSQL"
        Me.btnCreateTables.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Location = New System.Drawing.Point(445, 443)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 49)
        Me.Button3.TabIndex = 313
        Me.Button3.Text = "Fix Wrong Data In DataSQL"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ImportExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(703, 521)
        Me.Controls.Add(Me.txtDone)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btnCreateTables)
        Me.Controls.Add(Me.txtCol2)
        Me.Controls.Add(Me.txtCol1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDbName)
        Me.Controls.Add(Me.DelTsTsPos)
        Me.Controls.Add(Me.BtnAddTsTsPos)
        Me.Controls.Add(Me.btnImportApothicaireData)
        Me.Controls.Add(Me.btnImportStockKSA)
        Me.Controls.Add(Me.btnDarDravevoStock)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ckConfirmDel)
        Me.Controls.Add(Me.btnRenumbering)
        Me.Controls.Add(Me.btnDeleteAll)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ckBxDeleteData)
        Me.Controls.Add(Me.txtErrors)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnImportStock)
        Me.Name = "ImportExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Import and Export"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

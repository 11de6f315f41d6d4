<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InventoryDiff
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
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.lblTitle = New System.Windows.Forms.Label
    Me.grdDetails = New System.Windows.Forms.DataGridView
    Me.Panel2 = New System.Windows.Forms.Panel
    Me.Label8 = New System.Windows.Forms.Label
    Me.cboZone = New System.Windows.Forms.ComboBox
    Me.btnTransferUprocessedInventory = New System.Windows.Forms.Button
    Me.Label4 = New System.Windows.Forms.Label
    Me.cboDiffQty = New System.Windows.Forms.ComboBox
    Me.txtSup = New System.Windows.Forms.TextBox
    Me.txtItem = New System.Windows.Forms.TextBox
    Me.txtTyp = New System.Windows.Forms.TextBox
    Me.txtBrand = New System.Windows.Forms.TextBox
    Me.txtCount = New System.Windows.Forms.TextBox
    Me.txtForm = New System.Windows.Forms.TextBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.cboInventory = New System.Windows.Forms.ComboBox
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.RBtnProcessed = New System.Windows.Forms.RadioButton
    Me.RBtnUnprocessed = New System.Windows.Forms.RadioButton
    Me.lblTotalsIn = New System.Windows.Forms.Label
    Me.txtRate = New System.Windows.Forms.TextBox
    Me.lblRate = New System.Windows.Forms.Label
    Me.ckBxItem = New System.Windows.Forms.CheckBox
    Me.cboCurr = New System.Windows.Forms.ComboBox
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.RbtnDetails = New System.Windows.Forms.RadioButton
    Me.RbtnSummary = New System.Windows.Forms.RadioButton
    Me.cboWarehouse = New System.Windows.Forms.ComboBox
    Me.ckBxTyp = New System.Windows.Forms.CheckBox
    Me.ckBxForm = New System.Windows.Forms.CheckBox
    Me.btnForm = New System.Windows.Forms.Button
    Me.btnTyp = New System.Windows.Forms.Button
    Me.ckBxBrand = New System.Windows.Forms.CheckBox
    Me.btnBrand = New System.Windows.Forms.Button
    Me.ckBxCount = New System.Windows.Forms.CheckBox
    Me.btnCount = New System.Windows.Forms.Button
    Me.ckBxSup = New System.Windows.Forms.CheckBox
    Me.btnSup = New System.Windows.Forms.Button
    Me.btnItem = New System.Windows.Forms.Button
    Me.txtItemNo = New System.Windows.Forms.TextBox
    Me.txtTypNo = New System.Windows.Forms.TextBox
    Me.txtFormNo = New System.Windows.Forms.TextBox
    Me.txtBrandNo = New System.Windows.Forms.TextBox
    Me.txtCountNo = New System.Windows.Forms.TextBox
    Me.txtSupNo = New System.Windows.Forms.TextBox
    Me.btnPrint = New System.Windows.Forms.Button
    Me.btnClose = New System.Windows.Forms.Button
    Me.btnViewDetails = New System.Windows.Forms.Button
    Me.txtTotQty = New System.Windows.Forms.TextBox
    Me.lblTotQty = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.txtTotItems = New System.Windows.Forms.TextBox
    Me.txtTotOldSale = New System.Windows.Forms.TextBox
    Me.lblTotalOldSale = New System.Windows.Forms.Label
    Me.txtQtyMissing = New System.Windows.Forms.TextBox
    Me.lblQtyMissing = New System.Windows.Forms.Label
    Me.txtQtyExtra = New System.Windows.Forms.TextBox
    Me.lblQtyExtra = New System.Windows.Forms.Label
    Me.Panel3 = New System.Windows.Forms.Panel
    Me.txtTotOldCost = New System.Windows.Forms.TextBox
    Me.txtTotCost = New System.Windows.Forms.TextBox
    Me.Label7 = New System.Windows.Forms.Label
    Me.Label6 = New System.Windows.Forms.Label
    Me.txtTotSale = New System.Windows.Forms.TextBox
    Me.lblTotalSales = New System.Windows.Forms.Label
    Me.GroupBox5 = New System.Windows.Forms.GroupBox
    Me.rBtnFilter = New System.Windows.Forms.RadioButton
    Me.RbtnSearch = New System.Windows.Forms.RadioButton
    Me.txtSearch = New System.Windows.Forms.TextBox
    Me.btnExport = New System.Windows.Forms.Button
    Me.Panel1.SuspendLayout()
    CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel2.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.Panel3.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel1.Controls.Add(Me.lblTitle)
    Me.Panel1.Location = New System.Drawing.Point(1, 1)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(943, 25)
    Me.Panel1.TabIndex = 258
    '
    'lblTitle
    '
    Me.lblTitle.AutoSize = True
    Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTitle.Location = New System.Drawing.Point(369, -1)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(200, 24)
    Me.lblTitle.TabIndex = 256
    Me.lblTitle.Text = "Inventory Difference"
    '
    'grdDetails
    '
    Me.grdDetails.AllowUserToAddRows = False
    Me.grdDetails.AllowUserToResizeRows = False
    Me.grdDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.grdDetails.CausesValidation = False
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
    Me.grdDetails.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
    Me.grdDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.grdDetails.Location = New System.Drawing.Point(1, 58)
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
    Me.grdDetails.Size = New System.Drawing.Size(681, 466)
    Me.grdDetails.TabIndex = 259
    '
    'Panel2
    '
    Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel2.Controls.Add(Me.Label8)
    Me.Panel2.Controls.Add(Me.cboZone)
    Me.Panel2.Controls.Add(Me.btnTransferUprocessedInventory)
    Me.Panel2.Controls.Add(Me.Label4)
    Me.Panel2.Controls.Add(Me.cboDiffQty)
    Me.Panel2.Controls.Add(Me.txtSup)
    Me.Panel2.Controls.Add(Me.txtItem)
    Me.Panel2.Controls.Add(Me.txtTyp)
    Me.Panel2.Controls.Add(Me.txtBrand)
    Me.Panel2.Controls.Add(Me.txtCount)
    Me.Panel2.Controls.Add(Me.txtForm)
    Me.Panel2.Controls.Add(Me.Label2)
    Me.Panel2.Controls.Add(Me.Label1)
    Me.Panel2.Controls.Add(Me.cboInventory)
    Me.Panel2.Controls.Add(Me.GroupBox3)
    Me.Panel2.Controls.Add(Me.lblTotalsIn)
    Me.Panel2.Controls.Add(Me.txtRate)
    Me.Panel2.Controls.Add(Me.lblRate)
    Me.Panel2.Controls.Add(Me.ckBxItem)
    Me.Panel2.Controls.Add(Me.cboCurr)
    Me.Panel2.Controls.Add(Me.GroupBox2)
    Me.Panel2.Controls.Add(Me.cboWarehouse)
    Me.Panel2.Controls.Add(Me.ckBxTyp)
    Me.Panel2.Controls.Add(Me.ckBxForm)
    Me.Panel2.Controls.Add(Me.btnForm)
    Me.Panel2.Controls.Add(Me.btnTyp)
    Me.Panel2.Controls.Add(Me.ckBxBrand)
    Me.Panel2.Controls.Add(Me.btnBrand)
    Me.Panel2.Controls.Add(Me.ckBxCount)
    Me.Panel2.Controls.Add(Me.btnCount)
    Me.Panel2.Controls.Add(Me.ckBxSup)
    Me.Panel2.Controls.Add(Me.btnSup)
    Me.Panel2.Controls.Add(Me.btnItem)
    Me.Panel2.Controls.Add(Me.txtItemNo)
    Me.Panel2.Controls.Add(Me.txtTypNo)
    Me.Panel2.Controls.Add(Me.txtFormNo)
    Me.Panel2.Controls.Add(Me.txtBrandNo)
    Me.Panel2.Controls.Add(Me.txtCountNo)
    Me.Panel2.Controls.Add(Me.txtSupNo)
    Me.Panel2.Location = New System.Drawing.Point(688, 32)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(254, 531)
    Me.Panel2.TabIndex = 320
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.Location = New System.Drawing.Point(7, 97)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(39, 16)
    Me.Label8.TabIndex = 462
    Me.Label8.Text = "Zone"
    '
    'cboZone
    '
    Me.cboZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboZone.FormattingEnabled = True
    Me.cboZone.Location = New System.Drawing.Point(6, 116)
    Me.cboZone.Name = "cboZone"
    Me.cboZone.Size = New System.Drawing.Size(239, 21)
    Me.cboZone.TabIndex = 461
    '
    'btnTransferUprocessedInventory
    '
    Me.btnTransferUprocessedInventory.ForeColor = System.Drawing.Color.Red
    Me.btnTransferUprocessedInventory.Location = New System.Drawing.Point(5, 429)
    Me.btnTransferUprocessedInventory.Name = "btnTransferUprocessedInventory"
    Me.btnTransferUprocessedInventory.Size = New System.Drawing.Size(140, 47)
    Me.btnTransferUprocessedInventory.TabIndex = 460
    Me.btnTransferUprocessedInventory.Text = "Transfer All Unprocessed Products To Inventory"
    Me.btnTransferUprocessedInventory.UseVisualStyleBackColor = True
    Me.btnTransferUprocessedInventory.Visible = False
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(7, 212)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(94, 16)
    Me.Label4.TabIndex = 459
    Me.Label4.Text = "Difference Qty:"
    '
    'cboDiffQty
    '
    Me.cboDiffQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboDiffQty.FormattingEnabled = True
    Me.cboDiffQty.Location = New System.Drawing.Point(101, 211)
    Me.cboDiffQty.Name = "cboDiffQty"
    Me.cboDiffQty.Size = New System.Drawing.Size(146, 21)
    Me.cboDiffQty.TabIndex = 455
    '
    'txtSup
    '
    Me.txtSup.BackColor = System.Drawing.SystemColors.Window
    Me.txtSup.Location = New System.Drawing.Point(101, 267)
    Me.txtSup.Name = "txtSup"
    Me.txtSup.ReadOnly = True
    Me.txtSup.Size = New System.Drawing.Size(142, 20)
    Me.txtSup.TabIndex = 264
    Me.txtSup.Visible = False
    '
    'txtItem
    '
    Me.txtItem.BackColor = System.Drawing.SystemColors.Window
    Me.txtItem.Location = New System.Drawing.Point(101, 367)
    Me.txtItem.Name = "txtItem"
    Me.txtItem.ReadOnly = True
    Me.txtItem.Size = New System.Drawing.Size(142, 20)
    Me.txtItem.TabIndex = 355
    Me.txtItem.Visible = False
    '
    'txtTyp
    '
    Me.txtTyp.BackColor = System.Drawing.SystemColors.Window
    Me.txtTyp.Location = New System.Drawing.Point(101, 242)
    Me.txtTyp.Name = "txtTyp"
    Me.txtTyp.ReadOnly = True
    Me.txtTyp.Size = New System.Drawing.Size(142, 20)
    Me.txtTyp.TabIndex = 273
    Me.txtTyp.Visible = False
    '
    'txtBrand
    '
    Me.txtBrand.BackColor = System.Drawing.SystemColors.Window
    Me.txtBrand.Location = New System.Drawing.Point(101, 317)
    Me.txtBrand.Name = "txtBrand"
    Me.txtBrand.ReadOnly = True
    Me.txtBrand.Size = New System.Drawing.Size(142, 20)
    Me.txtBrand.TabIndex = 270
    Me.txtBrand.Visible = False
    '
    'txtCount
    '
    Me.txtCount.BackColor = System.Drawing.SystemColors.Window
    Me.txtCount.Location = New System.Drawing.Point(101, 292)
    Me.txtCount.Name = "txtCount"
    Me.txtCount.ReadOnly = True
    Me.txtCount.Size = New System.Drawing.Size(142, 20)
    Me.txtCount.TabIndex = 267
    Me.txtCount.Visible = False
    '
    'txtForm
    '
    Me.txtForm.BackColor = System.Drawing.SystemColors.Window
    Me.txtForm.Location = New System.Drawing.Point(101, 342)
    Me.txtForm.Name = "txtForm"
    Me.txtForm.ReadOnly = True
    Me.txtForm.Size = New System.Drawing.Size(142, 20)
    Me.txtForm.TabIndex = 335
    Me.txtForm.Visible = False
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(7, 53)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(80, 16)
    Me.Label2.TabIndex = 454
    Me.Label2.Text = "Warehouse"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(7, 4)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(67, 16)
    Me.Label1.TabIndex = 453
    Me.Label1.Text = "Inventory"
    '
    'cboInventory
    '
    Me.cboInventory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboInventory.FormattingEnabled = True
    Me.cboInventory.Location = New System.Drawing.Point(6, 23)
    Me.cboInventory.Name = "cboInventory"
    Me.cboInventory.Size = New System.Drawing.Size(239, 21)
    Me.cboInventory.TabIndex = 452
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.RBtnProcessed)
    Me.GroupBox3.Controls.Add(Me.RBtnUnprocessed)
    Me.GroupBox3.Location = New System.Drawing.Point(6, 173)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(239, 32)
    Me.GroupBox3.TabIndex = 315
    Me.GroupBox3.TabStop = False
    '
    'RBtnProcessed
    '
    Me.RBtnProcessed.AutoSize = True
    Me.RBtnProcessed.Checked = True
    Me.RBtnProcessed.Location = New System.Drawing.Point(29, 11)
    Me.RBtnProcessed.Name = "RBtnProcessed"
    Me.RBtnProcessed.Size = New System.Drawing.Size(75, 17)
    Me.RBtnProcessed.TabIndex = 1
    Me.RBtnProcessed.TabStop = True
    Me.RBtnProcessed.Text = "Processed"
    Me.RBtnProcessed.UseVisualStyleBackColor = True
    '
    'RBtnUnprocessed
    '
    Me.RBtnUnprocessed.AutoSize = True
    Me.RBtnUnprocessed.Location = New System.Drawing.Point(141, 11)
    Me.RBtnUnprocessed.Name = "RBtnUnprocessed"
    Me.RBtnUnprocessed.Size = New System.Drawing.Size(88, 17)
    Me.RBtnUnprocessed.TabIndex = 2
    Me.RBtnUnprocessed.Text = "Unprocessed"
    Me.RBtnUnprocessed.UseVisualStyleBackColor = True
    '
    'lblTotalsIn
    '
    Me.lblTotalsIn.AutoSize = True
    Me.lblTotalsIn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTotalsIn.Location = New System.Drawing.Point(3, 499)
    Me.lblTotalsIn.Name = "lblTotalsIn"
    Me.lblTotalsIn.Size = New System.Drawing.Size(64, 16)
    Me.lblTotalsIn.TabIndex = 448
    Me.lblTotalsIn.Text = "Totals in :"
    Me.lblTotalsIn.Visible = False
    '
    'txtRate
    '
    Me.txtRate.BackColor = System.Drawing.SystemColors.Control
    Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtRate.Location = New System.Drawing.Point(183, 499)
    Me.txtRate.Name = "txtRate"
    Me.txtRate.ReadOnly = True
    Me.txtRate.Size = New System.Drawing.Size(64, 15)
    Me.txtRate.TabIndex = 450
    Me.txtRate.TabStop = False
    Me.txtRate.Visible = False
    '
    'lblRate
    '
    Me.lblRate.AutoSize = True
    Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblRate.Location = New System.Drawing.Point(135, 499)
    Me.lblRate.Name = "lblRate"
    Me.lblRate.Size = New System.Drawing.Size(43, 16)
    Me.lblRate.TabIndex = 451
    Me.lblRate.Text = "Rate :"
    Me.lblRate.Visible = False
    '
    'ckBxItem
    '
    Me.ckBxItem.AutoSize = True
    Me.ckBxItem.Location = New System.Drawing.Point(4, 369)
    Me.ckBxItem.Name = "ckBxItem"
    Me.ckBxItem.Size = New System.Drawing.Size(46, 17)
    Me.ckBxItem.TabIndex = 356
    Me.ckBxItem.Text = "Item"
    Me.ckBxItem.UseVisualStyleBackColor = True
    Me.ckBxItem.Visible = False
    '
    'cboCurr
    '
    Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboCurr.FormattingEnabled = True
    Me.cboCurr.Location = New System.Drawing.Point(69, 496)
    Me.cboCurr.Name = "cboCurr"
    Me.cboCurr.Size = New System.Drawing.Size(64, 21)
    Me.cboCurr.TabIndex = 449
    Me.cboCurr.Visible = False
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.RbtnDetails)
    Me.GroupBox2.Controls.Add(Me.RbtnSummary)
    Me.GroupBox2.Location = New System.Drawing.Point(6, 140)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(239, 32)
    Me.GroupBox2.TabIndex = 314
    Me.GroupBox2.TabStop = False
    '
    'RbtnDetails
    '
    Me.RbtnDetails.AutoSize = True
    Me.RbtnDetails.Location = New System.Drawing.Point(141, 10)
    Me.RbtnDetails.Name = "RbtnDetails"
    Me.RbtnDetails.Size = New System.Drawing.Size(57, 17)
    Me.RbtnDetails.TabIndex = 0
    Me.RbtnDetails.Text = "Details"
    Me.RbtnDetails.UseVisualStyleBackColor = True
    '
    'RbtnSummary
    '
    Me.RbtnSummary.AutoSize = True
    Me.RbtnSummary.Checked = True
    Me.RbtnSummary.Location = New System.Drawing.Point(29, 10)
    Me.RbtnSummary.Name = "RbtnSummary"
    Me.RbtnSummary.Size = New System.Drawing.Size(68, 17)
    Me.RbtnSummary.TabIndex = 1
    Me.RbtnSummary.TabStop = True
    Me.RbtnSummary.Text = "Summary"
    Me.RbtnSummary.UseVisualStyleBackColor = True
    '
    'cboWarehouse
    '
    Me.cboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboWarehouse.FormattingEnabled = True
    Me.cboWarehouse.Location = New System.Drawing.Point(6, 72)
    Me.cboWarehouse.Name = "cboWarehouse"
    Me.cboWarehouse.Size = New System.Drawing.Size(239, 21)
    Me.cboWarehouse.TabIndex = 313
    '
    'ckBxTyp
    '
    Me.ckBxTyp.AutoSize = True
    Me.ckBxTyp.Location = New System.Drawing.Point(4, 244)
    Me.ckBxTyp.Name = "ckBxTyp"
    Me.ckBxTyp.Size = New System.Drawing.Size(50, 17)
    Me.ckBxTyp.TabIndex = 274
    Me.ckBxTyp.Text = "Type"
    Me.ckBxTyp.UseVisualStyleBackColor = True
    Me.ckBxTyp.Visible = False
    '
    'ckBxForm
    '
    Me.ckBxForm.AutoSize = True
    Me.ckBxForm.Location = New System.Drawing.Point(4, 344)
    Me.ckBxForm.Name = "ckBxForm"
    Me.ckBxForm.Size = New System.Drawing.Size(49, 17)
    Me.ckBxForm.TabIndex = 336
    Me.ckBxForm.Text = "Form"
    Me.ckBxForm.UseVisualStyleBackColor = True
    Me.ckBxForm.Visible = False
    '
    'btnForm
    '
    Me.btnForm.Enabled = False
    Me.btnForm.Location = New System.Drawing.Point(69, 340)
    Me.btnForm.Name = "btnForm"
    Me.btnForm.Size = New System.Drawing.Size(28, 23)
    Me.btnForm.TabIndex = 334
    Me.btnForm.Text = "O"
    Me.btnForm.UseVisualStyleBackColor = True
    Me.btnForm.Visible = False
    '
    'btnTyp
    '
    Me.btnTyp.Enabled = False
    Me.btnTyp.Location = New System.Drawing.Point(69, 240)
    Me.btnTyp.Name = "btnTyp"
    Me.btnTyp.Size = New System.Drawing.Size(28, 23)
    Me.btnTyp.TabIndex = 272
    Me.btnTyp.Text = "O"
    Me.btnTyp.UseVisualStyleBackColor = True
    Me.btnTyp.Visible = False
    '
    'ckBxBrand
    '
    Me.ckBxBrand.AutoSize = True
    Me.ckBxBrand.Location = New System.Drawing.Point(4, 319)
    Me.ckBxBrand.Name = "ckBxBrand"
    Me.ckBxBrand.Size = New System.Drawing.Size(54, 17)
    Me.ckBxBrand.TabIndex = 271
    Me.ckBxBrand.Text = "Brand"
    Me.ckBxBrand.UseVisualStyleBackColor = True
    Me.ckBxBrand.Visible = False
    '
    'btnBrand
    '
    Me.btnBrand.Enabled = False
    Me.btnBrand.Location = New System.Drawing.Point(69, 315)
    Me.btnBrand.Name = "btnBrand"
    Me.btnBrand.Size = New System.Drawing.Size(28, 23)
    Me.btnBrand.TabIndex = 269
    Me.btnBrand.Text = "O"
    Me.btnBrand.UseVisualStyleBackColor = True
    Me.btnBrand.Visible = False
    '
    'ckBxCount
    '
    Me.ckBxCount.AutoSize = True
    Me.ckBxCount.Location = New System.Drawing.Point(4, 294)
    Me.ckBxCount.Name = "ckBxCount"
    Me.ckBxCount.Size = New System.Drawing.Size(62, 17)
    Me.ckBxCount.TabIndex = 268
    Me.ckBxCount.Text = "Country"
    Me.ckBxCount.UseVisualStyleBackColor = True
    Me.ckBxCount.Visible = False
    '
    'btnCount
    '
    Me.btnCount.Enabled = False
    Me.btnCount.Location = New System.Drawing.Point(69, 290)
    Me.btnCount.Name = "btnCount"
    Me.btnCount.Size = New System.Drawing.Size(28, 23)
    Me.btnCount.TabIndex = 266
    Me.btnCount.Text = "O"
    Me.btnCount.UseVisualStyleBackColor = True
    Me.btnCount.Visible = False
    '
    'ckBxSup
    '
    Me.ckBxSup.AutoSize = True
    Me.ckBxSup.Location = New System.Drawing.Point(4, 269)
    Me.ckBxSup.Name = "ckBxSup"
    Me.ckBxSup.Size = New System.Drawing.Size(64, 17)
    Me.ckBxSup.TabIndex = 265
    Me.ckBxSup.Text = "Supplier"
    Me.ckBxSup.UseVisualStyleBackColor = True
    Me.ckBxSup.Visible = False
    '
    'btnSup
    '
    Me.btnSup.Enabled = False
    Me.btnSup.Location = New System.Drawing.Point(69, 265)
    Me.btnSup.Name = "btnSup"
    Me.btnSup.Size = New System.Drawing.Size(28, 23)
    Me.btnSup.TabIndex = 263
    Me.btnSup.Text = "O"
    Me.btnSup.UseVisualStyleBackColor = True
    Me.btnSup.Visible = False
    '
    'btnItem
    '
    Me.btnItem.Enabled = False
    Me.btnItem.Location = New System.Drawing.Point(69, 365)
    Me.btnItem.Name = "btnItem"
    Me.btnItem.Size = New System.Drawing.Size(28, 23)
    Me.btnItem.TabIndex = 354
    Me.btnItem.Text = "O"
    Me.btnItem.UseVisualStyleBackColor = True
    Me.btnItem.Visible = False
    '
    'txtItemNo
    '
    Me.txtItemNo.Location = New System.Drawing.Point(223, 368)
    Me.txtItemNo.Name = "txtItemNo"
    Me.txtItemNo.Size = New System.Drawing.Size(20, 20)
    Me.txtItemNo.TabIndex = 357
    Me.txtItemNo.Visible = False
    '
    'txtTypNo
    '
    Me.txtTypNo.Location = New System.Drawing.Point(223, 242)
    Me.txtTypNo.Name = "txtTypNo"
    Me.txtTypNo.Size = New System.Drawing.Size(20, 20)
    Me.txtTypNo.TabIndex = 286
    Me.txtTypNo.Visible = False
    '
    'txtFormNo
    '
    Me.txtFormNo.Location = New System.Drawing.Point(223, 343)
    Me.txtFormNo.Name = "txtFormNo"
    Me.txtFormNo.Size = New System.Drawing.Size(20, 20)
    Me.txtFormNo.TabIndex = 343
    Me.txtFormNo.Visible = False
    '
    'txtBrandNo
    '
    Me.txtBrandNo.Location = New System.Drawing.Point(223, 318)
    Me.txtBrandNo.Name = "txtBrandNo"
    Me.txtBrandNo.Size = New System.Drawing.Size(20, 20)
    Me.txtBrandNo.TabIndex = 285
    Me.txtBrandNo.Visible = False
    '
    'txtCountNo
    '
    Me.txtCountNo.Location = New System.Drawing.Point(223, 293)
    Me.txtCountNo.Name = "txtCountNo"
    Me.txtCountNo.Size = New System.Drawing.Size(20, 20)
    Me.txtCountNo.TabIndex = 284
    Me.txtCountNo.Visible = False
    '
    'txtSupNo
    '
    Me.txtSupNo.Location = New System.Drawing.Point(223, 267)
    Me.txtSupNo.Name = "txtSupNo"
    Me.txtSupNo.Size = New System.Drawing.Size(20, 20)
    Me.txtSupNo.TabIndex = 283
    Me.txtSupNo.Visible = False
    '
    'btnPrint
    '
    Me.btnPrint.Enabled = False
    Me.btnPrint.Image = My.Resources.Resources.PrintFile
    Me.btnPrint.Location = New System.Drawing.Point(754, 569)
    Me.btnPrint.Name = "btnPrint"
    Me.btnPrint.Size = New System.Drawing.Size(57, 57)
    Me.btnPrint.TabIndex = 362
    Me.btnPrint.Text = "&Print"
    Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnPrint.UseVisualStyleBackColor = True
    '
    'btnClose
    '
    Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnClose.Image = My.Resources.Resources.Quit
    Me.btnClose.Location = New System.Drawing.Point(885, 569)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(57, 57)
    Me.btnClose.TabIndex = 360
    Me.btnClose.Text = "&Close"
    Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnClose.UseVisualStyleBackColor = True
    '
    'btnViewDetails
    '
    Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
    Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnViewDetails.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnViewDetails.Location = New System.Drawing.Point(688, 569)
    Me.btnViewDetails.Name = "btnViewDetails"
    Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
    Me.btnViewDetails.TabIndex = 361
    Me.btnViewDetails.Text = "&View"
    Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
    Me.btnViewDetails.UseVisualStyleBackColor = True
    '
    'txtTotQty
    '
    Me.txtTotQty.BackColor = System.Drawing.SystemColors.Control
    Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtTotQty.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotQty.Location = New System.Drawing.Point(82, 5)
    Me.txtTotQty.Name = "txtTotQty"
    Me.txtTotQty.ReadOnly = True
    Me.txtTotQty.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTotQty.Size = New System.Drawing.Size(80, 22)
    Me.txtTotQty.TabIndex = 455
    Me.txtTotQty.TabStop = False
    Me.txtTotQty.Text = "0"
    Me.txtTotQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'lblTotQty
    '
    Me.lblTotQty.AutoSize = True
    Me.lblTotQty.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTotQty.Location = New System.Drawing.Point(1, 7)
    Me.lblTotQty.Name = "lblTotQty"
    Me.lblTotQty.Size = New System.Drawing.Size(33, 16)
    Me.lblTotQty.TabIndex = 455
    Me.lblTotQty.Text = "Qty:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(278, 5)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(44, 16)
    Me.Label3.TabIndex = 457
    Me.Label3.Text = "Items:"
    '
    'txtTotItems
    '
    Me.txtTotItems.BackColor = System.Drawing.SystemColors.Control
    Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtTotItems.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotItems.Location = New System.Drawing.Point(359, 3)
    Me.txtTotItems.Name = "txtTotItems"
    Me.txtTotItems.ReadOnly = True
    Me.txtTotItems.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTotItems.Size = New System.Drawing.Size(80, 22)
    Me.txtTotItems.TabIndex = 456
    Me.txtTotItems.TabStop = False
    Me.txtTotItems.Text = "0"
    Me.txtTotItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtTotOldSale
    '
    Me.txtTotOldSale.BackColor = System.Drawing.SystemColors.Control
    Me.txtTotOldSale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtTotOldSale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotOldSale.Location = New System.Drawing.Point(526, 71)
    Me.txtTotOldSale.Name = "txtTotOldSale"
    Me.txtTotOldSale.ReadOnly = True
    Me.txtTotOldSale.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTotOldSale.Size = New System.Drawing.Size(150, 22)
    Me.txtTotOldSale.TabIndex = 459
    Me.txtTotOldSale.TabStop = False
    Me.txtTotOldSale.Text = "0"
    Me.txtTotOldSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'lblTotalOldSale
    '
    Me.lblTotalOldSale.AutoSize = True
    Me.lblTotalOldSale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTotalOldSale.Location = New System.Drawing.Point(437, 74)
    Me.lblTotalOldSale.Name = "lblTotalOldSale"
    Me.lblTotalOldSale.Size = New System.Drawing.Size(90, 16)
    Me.lblTotalOldSale.TabIndex = 458
    Me.lblTotalOldSale.Text = "Total old Sale:"
    '
    'txtQtyMissing
    '
    Me.txtQtyMissing.BackColor = System.Drawing.SystemColors.Control
    Me.txtQtyMissing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtQtyMissing.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtQtyMissing.ForeColor = System.Drawing.Color.Red
    Me.txtQtyMissing.Location = New System.Drawing.Point(82, 43)
    Me.txtQtyMissing.Name = "txtQtyMissing"
    Me.txtQtyMissing.ReadOnly = True
    Me.txtQtyMissing.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtQtyMissing.Size = New System.Drawing.Size(80, 22)
    Me.txtQtyMissing.TabIndex = 461
    Me.txtQtyMissing.TabStop = False
    Me.txtQtyMissing.Text = "0"
    Me.txtQtyMissing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'lblQtyMissing
    '
    Me.lblQtyMissing.AutoSize = True
    Me.lblQtyMissing.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblQtyMissing.ForeColor = System.Drawing.Color.Red
    Me.lblQtyMissing.Location = New System.Drawing.Point(1, 45)
    Me.lblQtyMissing.Name = "lblQtyMissing"
    Me.lblQtyMissing.Size = New System.Drawing.Size(82, 16)
    Me.lblQtyMissing.TabIndex = 460
    Me.lblQtyMissing.Text = "Missing Qty:"
    '
    'txtQtyExtra
    '
    Me.txtQtyExtra.BackColor = System.Drawing.SystemColors.Control
    Me.txtQtyExtra.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtQtyExtra.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtQtyExtra.ForeColor = System.Drawing.Color.Blue
    Me.txtQtyExtra.Location = New System.Drawing.Point(82, 71)
    Me.txtQtyExtra.Name = "txtQtyExtra"
    Me.txtQtyExtra.ReadOnly = True
    Me.txtQtyExtra.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtQtyExtra.Size = New System.Drawing.Size(80, 22)
    Me.txtQtyExtra.TabIndex = 463
    Me.txtQtyExtra.TabStop = False
    Me.txtQtyExtra.Text = "0"
    Me.txtQtyExtra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'lblQtyExtra
    '
    Me.lblQtyExtra.AutoSize = True
    Me.lblQtyExtra.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblQtyExtra.ForeColor = System.Drawing.Color.Blue
    Me.lblQtyExtra.Location = New System.Drawing.Point(1, 73)
    Me.lblQtyExtra.Name = "lblQtyExtra"
    Me.lblQtyExtra.Size = New System.Drawing.Size(68, 16)
    Me.lblQtyExtra.TabIndex = 462
    Me.lblQtyExtra.Text = "Extra Qty:"
    '
    'Panel3
    '
    Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel3.Controls.Add(Me.txtTotOldSale)
    Me.Panel3.Controls.Add(Me.txtTotOldCost)
    Me.Panel3.Controls.Add(Me.txtTotCost)
    Me.Panel3.Controls.Add(Me.Label7)
    Me.Panel3.Controls.Add(Me.Label6)
    Me.Panel3.Controls.Add(Me.txtTotSale)
    Me.Panel3.Controls.Add(Me.lblTotalSales)
    Me.Panel3.Controls.Add(Me.txtQtyMissing)
    Me.Panel3.Controls.Add(Me.lblTotalOldSale)
    Me.Panel3.Controls.Add(Me.txtTotQty)
    Me.Panel3.Controls.Add(Me.txtQtyExtra)
    Me.Panel3.Controls.Add(Me.txtTotItems)
    Me.Panel3.Controls.Add(Me.Label3)
    Me.Panel3.Controls.Add(Me.lblTotQty)
    Me.Panel3.Controls.Add(Me.lblQtyExtra)
    Me.Panel3.Controls.Add(Me.lblQtyMissing)
    Me.Panel3.Location = New System.Drawing.Point(1, 526)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(681, 100)
    Me.Panel3.TabIndex = 464
    '
    'txtTotOldCost
    '
    Me.txtTotOldCost.BackColor = System.Drawing.SystemColors.Control
    Me.txtTotOldCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtTotOldCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotOldCost.Location = New System.Drawing.Point(284, 71)
    Me.txtTotOldCost.Name = "txtTotOldCost"
    Me.txtTotOldCost.ReadOnly = True
    Me.txtTotOldCost.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTotOldCost.Size = New System.Drawing.Size(150, 22)
    Me.txtTotOldCost.TabIndex = 467
    Me.txtTotOldCost.TabStop = False
    Me.txtTotOldCost.Text = "0"
    Me.txtTotOldCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtTotCost
    '
    Me.txtTotCost.BackColor = System.Drawing.SystemColors.Control
    Me.txtTotCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtTotCost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotCost.Location = New System.Drawing.Point(284, 43)
    Me.txtTotCost.Name = "txtTotCost"
    Me.txtTotCost.ReadOnly = True
    Me.txtTotCost.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTotCost.Size = New System.Drawing.Size(150, 22)
    Me.txtTotCost.TabIndex = 469
    Me.txtTotCost.TabStop = False
    Me.txtTotCost.Text = "0"
    Me.txtTotCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(215, 46)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(70, 16)
    Me.Label7.TabIndex = 468
    Me.Label7.Text = "Total Cost:"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(194, 74)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(91, 16)
    Me.Label6.TabIndex = 466
    Me.Label6.Text = "Total old Cost:"
    '
    'txtTotSale
    '
    Me.txtTotSale.BackColor = System.Drawing.SystemColors.Control
    Me.txtTotSale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.txtTotSale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotSale.Location = New System.Drawing.Point(526, 43)
    Me.txtTotSale.Name = "txtTotSale"
    Me.txtTotSale.ReadOnly = True
    Me.txtTotSale.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTotSale.Size = New System.Drawing.Size(150, 22)
    Me.txtTotSale.TabIndex = 465
    Me.txtTotSale.TabStop = False
    Me.txtTotSale.Text = "0"
    Me.txtTotSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'lblTotalSales
    '
    Me.lblTotalSales.AutoSize = True
    Me.lblTotalSales.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTotalSales.Location = New System.Drawing.Point(458, 46)
    Me.lblTotalSales.Name = "lblTotalSales"
    Me.lblTotalSales.Size = New System.Drawing.Size(69, 16)
    Me.lblTotalSales.TabIndex = 464
    Me.lblTotalSales.Text = "Total Sale:"
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.rBtnFilter)
    Me.GroupBox5.Controls.Add(Me.RbtnSearch)
    Me.GroupBox5.Location = New System.Drawing.Point(2, 23)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(116, 29)
    Me.GroupBox5.TabIndex = 466
    Me.GroupBox5.TabStop = False
    '
    'rBtnFilter
    '
    Me.rBtnFilter.AutoSize = True
    Me.rBtnFilter.Location = New System.Drawing.Point(4, 9)
    Me.rBtnFilter.Name = "rBtnFilter"
    Me.rBtnFilter.Size = New System.Drawing.Size(47, 17)
    Me.rBtnFilter.TabIndex = 1
    Me.rBtnFilter.Text = "Filter"
    Me.rBtnFilter.UseVisualStyleBackColor = True
    '
    'RbtnSearch
    '
    Me.RbtnSearch.AutoSize = True
    Me.RbtnSearch.Checked = True
    Me.RbtnSearch.Location = New System.Drawing.Point(52, 9)
    Me.RbtnSearch.Name = "RbtnSearch"
    Me.RbtnSearch.Size = New System.Drawing.Size(59, 17)
    Me.RbtnSearch.TabIndex = 0
    Me.RbtnSearch.TabStop = True
    Me.RbtnSearch.Text = "Search"
    Me.RbtnSearch.UseVisualStyleBackColor = True
    '
    'txtSearch
    '
    Me.txtSearch.Location = New System.Drawing.Point(119, 31)
    Me.txtSearch.Name = "txtSearch"
    Me.txtSearch.Size = New System.Drawing.Size(563, 20)
    Me.txtSearch.TabIndex = 465
    '
    'btnExport
    '
    Me.btnExport.BackgroundImage = My.Resources.Resources.View
    Me.btnExport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.btnExport.Enabled = False
    Me.btnExport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnExport.Image = My.Resources.Resources.Export
    Me.btnExport.Location = New System.Drawing.Point(822, 569)
    Me.btnExport.Name = "btnExport"
    Me.btnExport.Size = New System.Drawing.Size(57, 57)
    Me.btnExport.TabIndex = 467
    Me.btnExport.Text = "Export"
    Me.btnExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnExport.UseVisualStyleBackColor = True
    '
    'InventoryDiff
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(944, 629)
    Me.ControlBox = False
    Me.Controls.Add(Me.btnExport)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.GroupBox5)
    Me.Controls.Add(Me.txtSearch)
    Me.Controls.Add(Me.Panel3)
    Me.Controls.Add(Me.btnPrint)
    Me.Controls.Add(Me.btnClose)
    Me.Controls.Add(Me.btnViewDetails)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.grdDetails)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Name = "InventoryDiff"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.Panel3.ResumeLayout(False)
    Me.Panel3.PerformLayout()
    Me.GroupBox5.ResumeLayout(False)
    Me.GroupBox5.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents lblTitle As System.Windows.Forms.Label
  Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents cboCurr As System.Windows.Forms.ComboBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents RbtnDetails As System.Windows.Forms.RadioButton
  Friend WithEvents RbtnSummary As System.Windows.Forms.RadioButton
  Friend WithEvents cboWarehouse As System.Windows.Forms.ComboBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents cboInventory As System.Windows.Forms.ComboBox
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents RBtnProcessed As System.Windows.Forms.RadioButton
  Friend WithEvents RBtnUnprocessed As System.Windows.Forms.RadioButton
  Friend WithEvents lblTotalsIn As System.Windows.Forms.Label
  Friend WithEvents txtItem As System.Windows.Forms.TextBox
  Friend WithEvents txtItemNo As System.Windows.Forms.TextBox
  Friend WithEvents txtRate As System.Windows.Forms.TextBox
  Friend WithEvents lblRate As System.Windows.Forms.Label
  Friend WithEvents ckBxItem As System.Windows.Forms.CheckBox
  Friend WithEvents btnItem As System.Windows.Forms.Button
  Friend WithEvents txtTyp As System.Windows.Forms.TextBox
  Friend WithEvents txtBrand As System.Windows.Forms.TextBox
  Friend WithEvents txtCount As System.Windows.Forms.TextBox
  Friend WithEvents txtSup As System.Windows.Forms.TextBox
  Friend WithEvents txtForm As System.Windows.Forms.TextBox
  Friend WithEvents txtTypNo As System.Windows.Forms.TextBox
  Friend WithEvents txtFormNo As System.Windows.Forms.TextBox
  Friend WithEvents txtBrandNo As System.Windows.Forms.TextBox
  Friend WithEvents txtCountNo As System.Windows.Forms.TextBox
  Friend WithEvents ckBxTyp As System.Windows.Forms.CheckBox
  Friend WithEvents ckBxForm As System.Windows.Forms.CheckBox
  Friend WithEvents txtSupNo As System.Windows.Forms.TextBox
  Friend WithEvents btnForm As System.Windows.Forms.Button
  Friend WithEvents btnTyp As System.Windows.Forms.Button
  Friend WithEvents ckBxBrand As System.Windows.Forms.CheckBox
  Friend WithEvents btnBrand As System.Windows.Forms.Button
  Friend WithEvents ckBxCount As System.Windows.Forms.CheckBox
  Friend WithEvents btnCount As System.Windows.Forms.Button
  Friend WithEvents ckBxSup As System.Windows.Forms.CheckBox
  Friend WithEvents btnSup As System.Windows.Forms.Button
  Friend WithEvents btnPrint As System.Windows.Forms.Button
  Friend WithEvents btnClose As System.Windows.Forms.Button
  Friend WithEvents btnViewDetails As System.Windows.Forms.Button
  Friend WithEvents txtTotQty As System.Windows.Forms.TextBox
  Friend WithEvents lblTotQty As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtTotItems As System.Windows.Forms.TextBox
  Friend WithEvents txtTotOldSale As System.Windows.Forms.TextBox
  Friend WithEvents lblTotalOldSale As System.Windows.Forms.Label
  Friend WithEvents cboDiffQty As System.Windows.Forms.ComboBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtQtyMissing As System.Windows.Forms.TextBox
  Friend WithEvents lblQtyMissing As System.Windows.Forms.Label
  Friend WithEvents txtQtyExtra As System.Windows.Forms.TextBox
  Friend WithEvents lblQtyExtra As System.Windows.Forms.Label
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents rBtnFilter As System.Windows.Forms.RadioButton
  Friend WithEvents RbtnSearch As System.Windows.Forms.RadioButton
  Friend WithEvents txtSearch As System.Windows.Forms.TextBox
  Friend WithEvents btnTransferUprocessedInventory As System.Windows.Forms.Button
  Friend WithEvents txtTotCost As System.Windows.Forms.TextBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents txtTotOldCost As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents txtTotSale As System.Windows.Forms.TextBox
  Friend WithEvents lblTotalSales As System.Windows.Forms.Label
  Friend WithEvents btnExport As System.Windows.Forms.Button
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents cboZone As System.Windows.Forms.ComboBox
End Class

Partial Class Returns
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtSupNoHiden = New System.Windows.Forms.TextBox
        Me.RbtnIn = New System.Windows.Forms.RadioButton
        Me.nupGlobalDisc = New System.Windows.Forms.NumericUpDown
        Me.RbtnOut = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.grdDetails = New System.Windows.Forms.DataGridView
        Me.lblTotalRest = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.lblTotalTTC = New System.Windows.Forms.Label
        Me.lblTotalVAT = New System.Windows.Forms.Label
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblLL1 = New System.Windows.Forms.Label
        Me.txtTotalVAT = New System.Windows.Forms.TextBox
        Me.btnViewList = New System.Windows.Forms.Button
        Me.txtTotalTTC = New System.Windows.Forms.TextBox
        Me.lblLL2 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.txtComRef = New System.Windows.Forms.TextBox
        Me.txtComYear = New System.Windows.Forms.TextBox
        Me.txtComNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblEmpName = New System.Windows.Forms.Label
        Me.btnRenumbering = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.txtReference = New System.Windows.Forms.TextBox
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtDate = New System.Windows.Forms.DateTimePicker
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtSupName = New System.Windows.Forms.TextBox
        Me.btnSupplierList = New System.Windows.Forms.Button
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.lblTotQty = New System.Windows.Forms.Label
        Me.txtTotQty = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnRemarks = New System.Windows.Forms.Button
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblGlobalDisc = New System.Windows.Forms.Label
        Me.txtInvYear = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lblSlash = New System.Windows.Forms.Label
        Me.lblLL3 = New System.Windows.Forms.Label
        Me.txtInvNo = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.btnChangeTotals = New System.Windows.Forms.Button
        Me.btnBarcode = New System.Windows.Forms.Button
        Me.btnBasket = New System.Windows.Forms.Button
        Me.btnExportSale = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTotalWithVat = New System.Windows.Forms.TextBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'txtSupNoHiden
        Me.txtSupNoHiden.Location = New System.Drawing.Point(219, 59)
        Me.txtSupNoHiden.Name = "txtSupNoHiden"
        Me.txtSupNoHiden.ReadOnly = True
        Me.txtSupNoHiden.Size = New System.Drawing.Size(58, 20)
        Me.txtSupNoHiden.TabIndex = 261
        Me.txtSupNoHiden.TabStop = False
        'RbtnIn
        Me.RbtnIn.AutoSize = True
        Me.RbtnIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnIn.ForeColor = System.Drawing.Color.Red
        Me.RbtnIn.Location = New System.Drawing.Point(78, 13)
        Me.RbtnIn.Name = "RbtnIn"
        Me.RbtnIn.Size = New System.Drawing.Size(43, 24)
        Me.RbtnIn.TabIndex = 1
        Me.RbtnIn.Text = "&In"
        Me.RbtnIn.UseVisualStyleBackColor = True
        'nupGlobalDisc
        Me.nupGlobalDisc.DecimalPlaces = 2
        Me.nupGlobalDisc.Enabled = False
        Me.nupGlobalDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupGlobalDisc.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupGlobalDisc.Location = New System.Drawing.Point(92, 11)
        Me.nupGlobalDisc.Name = "nupGlobalDisc"
        Me.nupGlobalDisc.Size = New System.Drawing.Size(59, 22)
        Me.nupGlobalDisc.TabIndex = 312
        Me.nupGlobalDisc.TabStop = False
        'RbtnOut
        Me.RbtnOut.AutoSize = True
        Me.RbtnOut.Checked = True
        Me.RbtnOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnOut.Location = New System.Drawing.Point(6, 13)
        Me.RbtnOut.Name = "RbtnOut"
        Me.RbtnOut.Size = New System.Drawing.Size(56, 24)
        Me.RbtnOut.TabIndex = 0
        Me.RbtnOut.TabStop = True
        Me.RbtnOut.Text = "&Out"
        Me.RbtnOut.UseVisualStyleBackColor = True
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.RbtnIn)
        Me.GroupBox1.Controls.Add(Me.RbtnOut)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(131, 44)
        Me.GroupBox1.TabIndex = 398
        Me.GroupBox1.TabStop = False
        'btnMoveLast
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(801, 569)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 382
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        'btnMoveNext
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(738, 569)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 381
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        'txtRecordPosition
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(650, 601)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 397
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'grdDetails
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToResizeColumns = False
        Me.grdDetails.AllowUserToResizeRows = False
        Me.grdDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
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
        Me.grdDetails.Location = New System.Drawing.Point(1, 88)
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
        Me.grdDetails.Size = New System.Drawing.Size(939, 338)
        Me.grdDetails.TabIndex = 385
        'lblTotalRest
        Me.lblTotalRest.AutoSize = True
        Me.lblTotalRest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRest.ForeColor = System.Drawing.Color.Red
        Me.lblTotalRest.Location = New System.Drawing.Point(267, 3)
        Me.lblTotalRest.Name = "lblTotalRest"
        Me.lblTotalRest.Size = New System.Drawing.Size(67, 16)
        Me.lblTotalRest.TabIndex = 373
        Me.lblTotalRest.Text = "TotalRest"
        Me.lblTotalRest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblMessage
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(267, 25)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(65, 16)
        Me.lblMessage.TabIndex = 374
        Me.lblMessage.Text = "Message"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'btnDelete
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 569)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 376
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        'btnNew
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(4, 569)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 374
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        'btnModify
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(67, 569)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 375
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        'txtTotal
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(92, 39)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(85, 22)
        Me.txtTotal.TabIndex = 281
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblTotalTTC
        Me.lblTotalTTC.AutoSize = True
        Me.lblTotalTTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTTC.Location = New System.Drawing.Point(11, 98)
        Me.lblTotalTTC.Name = "lblTotalTTC"
        Me.lblTotalTTC.Size = New System.Drawing.Size(75, 16)
        Me.lblTotalTTC.TabIndex = 274
        Me.lblTotalTTC.Text = "Total TTC :"
        'lblTotalVAT
        Me.lblTotalVAT.AutoSize = True
        Me.lblTotalVAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVAT.Location = New System.Drawing.Point(11, 70)
        Me.lblTotalVAT.Name = "lblTotalVAT"
        Me.lblTotalVAT.Size = New System.Drawing.Size(75, 16)
        Me.lblTotalVAT.TabIndex = 275
        Me.lblTotalVAT.Text = "Total VAT :"
        'lblTotal
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(41, 42)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(45, 16)
        Me.lblTotal.TabIndex = 276
        Me.lblTotal.Text = "Total :"
        'lblLL1
        Me.lblLL1.AutoSize = True
        Me.lblLL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL1.Location = New System.Drawing.Point(183, 42)
        Me.lblLL1.Name = "lblLL1"
        Me.lblLL1.Size = New System.Drawing.Size(28, 16)
        Me.lblLL1.TabIndex = 282
        Me.lblLL1.Text = "L.L."
        'txtTotalVAT
        Me.txtTotalVAT.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalVAT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalVAT.Location = New System.Drawing.Point(92, 67)
        Me.txtTotalVAT.Name = "txtTotalVAT"
        Me.txtTotalVAT.ReadOnly = True
        Me.txtTotalVAT.Size = New System.Drawing.Size(85, 22)
        Me.txtTotalVAT.TabIndex = 279
        Me.txtTotalVAT.TabStop = False
        Me.txtTotalVAT.Text = "0"
        Me.txtTotalVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'btnViewList
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(193, 569)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 377
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        'txtTotalTTC
        Me.txtTotalTTC.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalTTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTTC.Location = New System.Drawing.Point(92, 95)
        Me.txtTotalTTC.Name = "txtTotalTTC"
        Me.txtTotalTTC.ReadOnly = True
        Me.txtTotalTTC.Size = New System.Drawing.Size(85, 22)
        Me.txtTotalTTC.TabIndex = 277
        Me.txtTotalTTC.TabStop = False
        Me.txtTotalTTC.Text = "0"
        Me.txtTotalTTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lblLL2
        Me.lblLL2.AutoSize = True
        Me.lblLL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL2.Location = New System.Drawing.Point(183, 70)
        Me.lblLL2.Name = "lblLL2"
        Me.lblLL2.Size = New System.Drawing.Size(28, 16)
        Me.lblLL2.TabIndex = 280
        Me.lblLL2.Text = "L.L."
        'Panel8
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.txtComRef)
        Me.Panel8.Controls.Add(Me.txtComYear)
        Me.Panel8.Controls.Add(Me.txtComNo)
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.lblEmpName)
        Me.Panel8.Controls.Add(Me.btnRenumbering)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.cboCurrency)
        Me.Panel8.Controls.Add(Me.txtReference)
        Me.Panel8.Controls.Add(Me.lblCurrency)
        Me.Panel8.Controls.Add(Me.txtRate)
        Me.Panel8.Controls.Add(Me.Label7)
        Me.Panel8.Controls.Add(Me.txtDate)
        Me.Panel8.Controls.Add(Me.lblTitle)
        Me.Panel8.Controls.Add(Me.txtSupName)
        Me.Panel8.Controls.Add(Me.btnSupplierList)
        Me.Panel8.Controls.Add(Me.txtSupNoHiden)
        Me.Panel8.Controls.Add(Me.lblDate)
        Me.Panel8.Location = New System.Drawing.Point(1, 1)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(943, 86)
        Me.Panel8.TabIndex = 405
        'txtComRef
        Me.txtComRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtComRef.Location = New System.Drawing.Point(100, 34)
        Me.txtComRef.Name = "txtComRef"
        Me.txtComRef.ReadOnly = True
        Me.txtComRef.Size = New System.Drawing.Size(164, 20)
        Me.txtComRef.TabIndex = 436
        'txtComYear
        Me.txtComYear.BackColor = System.Drawing.SystemColors.Window
        Me.txtComYear.Location = New System.Drawing.Point(307, 34)
        Me.txtComYear.Name = "txtComYear"
        Me.txtComYear.ReadOnly = True
        Me.txtComYear.Size = New System.Drawing.Size(40, 20)
        Me.txtComYear.TabIndex = 439
        Me.txtComYear.Visible = False
        'txtComNo
        Me.txtComNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtComNo.Location = New System.Drawing.Point(265, 34)
        Me.txtComNo.Name = "txtComNo"
        Me.txtComNo.ReadOnly = True
        Me.txtComNo.Size = New System.Drawing.Size(40, 20)
        Me.txtComNo.TabIndex = 438
        Me.txtComNo.Visible = False
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 437
        Me.Label2.Text = "Purchase Ref.:"
        'lblEmpName
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.Location = New System.Drawing.Point(5, 5)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(32, 13)
        Me.lblEmpName.TabIndex = 435
        Me.lblEmpName.Text = "User:"
        'btnRenumbering
        Me.btnRenumbering.Location = New System.Drawing.Point(859, 0)
        Me.btnRenumbering.Name = "btnRenumbering"
        Me.btnRenumbering.Size = New System.Drawing.Size(81, 23)
        Me.btnRenumbering.TabIndex = 434
        Me.btnRenumbering.Text = "Renumbering"
        Me.btnRenumbering.UseVisualStyleBackColor = True
        Me.btnRenumbering.Visible = False
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(763, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 16)
        Me.Label1.TabIndex = 414
        Me.Label1.Text = "CR Ref. :"
        'cboCurrency
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(593, 58)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboCurrency.TabIndex = 1
        'txtReference
        Me.txtReference.BackColor = System.Drawing.SystemColors.Window
        Me.txtReference.Location = New System.Drawing.Point(827, 58)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(98, 20)
        Me.txtReference.TabIndex = 413
        'lblCurrency
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(521, 60)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(73, 16)
        Me.lblCurrency.TabIndex = 268
        Me.lblCurrency.Text = "Currency :"
        'txtRate
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(718, 60)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(62, 15)
        Me.txtRate.TabIndex = 288
        Me.txtRate.TabStop = False
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(663, 60)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 16)
        Me.Label7.TabIndex = 289
        Me.Label7.Text = "Rate :"
        'txtDate
        Me.txtDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDate.Enabled = False
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Location = New System.Drawing.Point(332, 58)
        Me.txtDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(185, 20)
        Me.txtDate.TabIndex = 0
        'lblTitle
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(336, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(72, 22)
        Me.lblTitle.TabIndex = 387
        Me.lblTitle.Text = "Return"
        'txtSupName
        Me.txtSupName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupName.Location = New System.Drawing.Point(77, 59)
        Me.txtSupName.Name = "txtSupName"
        Me.txtSupName.ReadOnly = True
        Me.txtSupName.Size = New System.Drawing.Size(200, 20)
        Me.txtSupName.TabIndex = 386
        Me.txtSupName.TabStop = False
        'btnSupplierList
        Me.btnSupplierList.Enabled = False
        Me.btnSupplierList.Location = New System.Drawing.Point(3, 57)
        Me.btnSupplierList.Name = "btnSupplierList"
        Me.btnSupplierList.Size = New System.Drawing.Size(69, 23)
        Me.btnSupplierList.TabIndex = 384
        Me.btnSupplierList.Text = "Supp&lier"
        Me.btnSupplierList.UseVisualStyleBackColor = True
        'lblDate
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(288, 60)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(45, 16)
        Me.lblDate.TabIndex = 246
        Me.lblDate.Text = "Date :"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(157, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 16)
        Me.Label9.TabIndex = 305
        Me.Label9.Text = "%"
        'lblTotItems
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(0, 100)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(59, 20)
        Me.lblTotItems.TabIndex = 396
        Me.lblTotItems.Text = "Items:"
        'txtTotItems
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotItems.Location = New System.Drawing.Point(67, 102)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(70, 19)
        Me.txtTotItems.TabIndex = 395
        Me.txtTotItems.TabStop = False
        Me.txtTotItems.Text = "0"
        'lblTotQty
        Me.lblTotQty.AutoSize = True
        Me.lblTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotQty.Location = New System.Drawing.Point(0, 69)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(96, 20)
        Me.lblTotQty.TabIndex = 394
        Me.lblTotQty.Text = "Quantities:"
        'txtTotQty
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotQty.Location = New System.Drawing.Point(95, 71)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(70, 19)
        Me.txtTotQty.TabIndex = 393
        Me.txtTotQty.TabStop = False
        Me.txtTotQty.Text = "0"
        'Panel1
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnRemarks)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lblMessage)
        Me.Panel1.Controls.Add(Me.txtNote)
        Me.Panel1.Controls.Add(Me.lblTotalRest)
        Me.Panel1.Controls.Add(Me.lblTotQty)
        Me.Panel1.Controls.Add(Me.txtTotQty)
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(2, 429)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(940, 139)
        Me.Panel1.TabIndex = 406
        'btnRemarks
        Me.btnRemarks.Location = New System.Drawing.Point(147, 22)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 461
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        'txtNote
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtNote.ForeColor = System.Drawing.Color.Red
        Me.txtNote.Location = New System.Drawing.Point(218, 57)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(486, 75)
        Me.txtNote.TabIndex = 436
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(175, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 20)
        Me.Label3.TabIndex = 437
        Me.Label3.Text = "Note:"
        'lblGlobalDisc
        Me.lblGlobalDisc.AutoSize = True
        Me.lblGlobalDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGlobalDisc.Location = New System.Drawing.Point(-1, 17)
        Me.lblGlobalDisc.Name = "lblGlobalDisc"
        Me.lblGlobalDisc.Size = New System.Drawing.Size(87, 16)
        Me.lblGlobalDisc.TabIndex = 299
        Me.lblGlobalDisc.Text = "Global Disc. :"
        'txtInvYear
        Me.txtInvYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvYear.Location = New System.Drawing.Point(525, 11)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.Size = New System.Drawing.Size(70, 22)
        Me.txtInvYear.TabIndex = 391
        Me.txtInvYear.TabStop = False
        'btnClose
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(883, 569)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 383
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        'btnMoveFirst
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(524, 569)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 379
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        'btnMovePrevious
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(587, 569)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 380
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        'btnPrint
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(256, 569)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 378
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        'lblSlash
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(505, 11)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 24)
        Me.lblSlash.TabIndex = 392
        Me.lblSlash.Text = "/"
        'lblLL3
        Me.lblLL3.AutoSize = True
        Me.lblLL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL3.Location = New System.Drawing.Point(183, 98)
        Me.lblLL3.Name = "lblLL3"
        Me.lblLL3.Size = New System.Drawing.Size(28, 16)
        Me.lblLL3.TabIndex = 278
        Me.lblLL3.Text = "L.L."
        'txtInvNo
        Me.txtInvNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvNo.Location = New System.Drawing.Point(421, 11)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.Size = New System.Drawing.Size(80, 22)
        Me.txtInvNo.TabIndex = 388
        Me.txtInvNo.TabStop = False
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Panel6
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.btnChangeTotals)
        Me.Panel6.Controls.Add(Me.nupGlobalDisc)
        Me.Panel6.Controls.Add(Me.txtTotalVAT)
        Me.Panel6.Controls.Add(Me.txtTotalTTC)
        Me.Panel6.Controls.Add(Me.txtTotal)
        Me.Panel6.Controls.Add(Me.lblTotalTTC)
        Me.Panel6.Controls.Add(Me.lblTotalVAT)
        Me.Panel6.Controls.Add(Me.lblTotal)
        Me.Panel6.Controls.Add(Me.lblGlobalDisc)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.lblLL1)
        Me.Panel6.Controls.Add(Me.lblLL2)
        Me.Panel6.Controls.Add(Me.lblLL3)
        Me.Panel6.Location = New System.Drawing.Point(714, 432)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(225, 133)
        Me.Panel6.TabIndex = 400
        'btnChangeTotals
        Me.btnChangeTotals.Image = My.Resources.Resources.lock1
        Me.btnChangeTotals.Location = New System.Drawing.Point(189, 8)
        Me.btnChangeTotals.Name = "btnChangeTotals"
        Me.btnChangeTotals.Size = New System.Drawing.Size(33, 30)
        Me.btnChangeTotals.TabIndex = 399
        Me.btnChangeTotals.UseVisualStyleBackColor = True
        Me.btnChangeTotals.Visible = False
        'btnBarcode
        Me.btnBarcode.Image = My.Resources.Resources.PRINTBC
        Me.btnBarcode.Location = New System.Drawing.Point(319, 569)
        Me.btnBarcode.Name = "btnBarcode"
        Me.btnBarcode.Size = New System.Drawing.Size(57, 57)
        Me.btnBarcode.TabIndex = 409
        Me.btnBarcode.Text = "&Barcode"
        Me.btnBarcode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBarcode.UseVisualStyleBackColor = True
        'btnBasket
        Me.btnBasket.Image = My.Resources.Resources.Basket
        Me.btnBasket.Location = New System.Drawing.Point(382, 569)
        Me.btnBasket.Name = "btnBasket"
        Me.btnBasket.Size = New System.Drawing.Size(57, 57)
        Me.btnBasket.TabIndex = 408
        Me.btnBasket.Text = "Basket"
        Me.btnBasket.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBasket.UseVisualStyleBackColor = True
        'btnExportSale
        Me.btnExportSale.Image = My.Resources.Resources.Export
        Me.btnExportSale.Location = New System.Drawing.Point(445, 569)
        Me.btnExportSale.Name = "btnExportSale"
        Me.btnExportSale.Size = New System.Drawing.Size(57, 57)
        Me.btnExportSale.TabIndex = 410
        Me.btnExportSale.Text = "Export"
        Me.btnExportSale.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExportSale.UseVisualStyleBackColor = True
        Me.btnExportSale.Visible = False
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(737, 381)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 16)
        Me.Label5.TabIndex = 459
        Me.Label5.Text = "Total With VAT :"
        'txtTotalWithVat
        Me.txtTotalWithVat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalWithVat.Enabled = False
        Me.txtTotalWithVat.Location = New System.Drawing.Point(847, 380)
        Me.txtTotalWithVat.Name = "txtTotalWithVat"
        Me.txtTotalWithVat.ReadOnly = True
        Me.txtTotalWithVat.Size = New System.Drawing.Size(80, 20)
        Me.txtTotalWithVat.TabIndex = 460
        Me.txtTotalWithVat.Text = "0"
        Me.txtTotalWithVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'ErrorProvider1
        Me.ErrorProvider1.ContainerControl = Me
        'Returns
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExportSale)
        Me.Controls.Add(Me.btnBarcode)
        Me.Controls.Add(Me.btnBasket)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.txtInvYear)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblSlash)
        Me.Controls.Add(Me.txtInvNo)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtTotalWithVat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Returns"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

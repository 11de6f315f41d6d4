<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeliveryNote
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.nupGlobalDisc = New System.Windows.Forms.NumericUpDown
        Me.txtTotalVAT = New System.Windows.Forms.TextBox
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.lblTotalTTC = New System.Windows.Forms.Label
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.btnAddClient = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.txtTotalTTC = New System.Windows.Forms.TextBox
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSalesmanPcId = New System.Windows.Forms.Label
        Me.txtSalesmanPcId = New System.Windows.Forms.TextBox
        Me.txtFinancialNo = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.lblPhone = New System.Windows.Forms.Label
        Me.txtAge = New System.Windows.Forms.TextBox
        Me.txtPhoneNo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.PanelClientInfo = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnRemarks = New System.Windows.Forms.Button
        Me.lblTotalVAT = New System.Windows.Forms.Label
        Me.txtSalesmanNo = New System.Windows.Forms.TextBox
        Me.lblTotQty = New System.Windows.Forms.Label
        Me.txtTotQty = New System.Windows.Forms.TextBox
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.txtDeliveryNoteNo = New System.Windows.Forms.TextBox
        Me.txtSalesmanName = New System.Windows.Forms.TextBox
        Me.btnSalesman = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtClientName = New System.Windows.Forms.TextBox
        Me.PanelTotals = New System.Windows.Forms.Panel
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblGlobalDisc = New System.Windows.Forms.Label
        Me.lblGlobalDiscPer = New System.Windows.Forms.Label
        Me.lblLL1 = New System.Windows.Forms.Label
        Me.lblLL2 = New System.Windows.Forms.Label
        Me.lblLL3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnViewList = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.grdDetails = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtClientNo = New System.Windows.Forms.TextBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.txtDeliveryNoteYear = New System.Windows.Forms.TextBox
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.lblEmpName = New System.Windows.Forms.Label
        Me.lblSlash = New System.Windows.Forms.Label
        Me.btnModify = New System.Windows.Forms.Button
        Me.lblDate = New System.Windows.Forms.Label
        Me.txtDeliveryNoteDate = New System.Windows.Forms.DateTimePicker
        Me.btnClientsList = New System.Windows.Forms.Button
        Me.PanelImportSale = New System.Windows.Forms.Panel
        Me.btnImportSale = New System.Windows.Forms.Button
        Me.txtSaleNo = New System.Windows.Forms.TextBox
        Me.txtSaleYear = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelClientInfo.SuspendLayout()
        Me.PanelTotals.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.PanelImportSale.SuspendLayout()
        Me.SuspendLayout()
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
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtNote.ForeColor = System.Drawing.Color.Red
        Me.txtNote.Location = New System.Drawing.Point(235, 437)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(493, 128)
        Me.txtNote.TabIndex = 518
        '
        'btnAddClient
        '
        Me.btnAddClient.Enabled = False
        Me.btnAddClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddClient.Location = New System.Drawing.Point(342, 38)
        Me.btnAddClient.Name = "btnAddClient"
        Me.btnAddClient.Size = New System.Drawing.Size(24, 23)
        Me.btnAddClient.TabIndex = 514
        Me.btnAddClient.Text = "+"
        Me.btnAddClient.UseCompatibleTextRendering = True
        Me.btnAddClient.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPrint.Image = My.Resources.Resources.PRIN_
        Me.btnPrint.Location = New System.Drawing.Point(256, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 512
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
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
        Me.txtRate.TabIndex = 510
        Me.txtRate.TabStop = False
        Me.txtRate.Text = "1.00"
        Me.txtRate.Visible = False
        '
        'lblRate
        '
        Me.lblRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(824, 70)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(41, 16)
        Me.lblRate.TabIndex = 511
        Me.lblRate.Text = "Rate:"
        Me.lblRate.Visible = False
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
        Me.cboCurrency.TabIndex = 508
        Me.cboCurrency.Visible = False
        '
        'lblCurrency
        '
        Me.lblCurrency.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(679, 70)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(69, 16)
        Me.lblCurrency.TabIndex = 509
        Me.lblCurrency.Text = "Currency:"
        Me.lblCurrency.Visible = False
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
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(189, 435)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 20)
        Me.Label3.TabIndex = 521
        Me.Label3.Text = "Note:"
        '
        'lblSalesmanPcId
        '
        Me.lblSalesmanPcId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSalesmanPcId.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalesmanPcId.Location = New System.Drawing.Point(658, 41)
        Me.lblSalesmanPcId.Name = "lblSalesmanPcId"
        Me.lblSalesmanPcId.Size = New System.Drawing.Size(89, 16)
        Me.lblSalesmanPcId.TabIndex = 529
        Me.lblSalesmanPcId.Text = "Id No:"
        Me.lblSalesmanPcId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSalesmanPcId.Visible = False
        '
        'txtSalesmanPcId
        '
        Me.txtSalesmanPcId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSalesmanPcId.BackColor = System.Drawing.SystemColors.Control
        Me.txtSalesmanPcId.Location = New System.Drawing.Point(748, 39)
        Me.txtSalesmanPcId.Name = "txtSalesmanPcId"
        Me.txtSalesmanPcId.ReadOnly = True
        Me.txtSalesmanPcId.Size = New System.Drawing.Size(138, 20)
        Me.txtSalesmanPcId.TabIndex = 528
        Me.txtSalesmanPcId.TabStop = False
        Me.txtSalesmanPcId.Visible = False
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
        'lblAddress
        '
        Me.lblAddress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblAddress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblAddress.Location = New System.Drawing.Point(11, 69)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(64, 16)
        Me.lblAddress.TabIndex = 525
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
        Me.txtAddress.TabIndex = 524
        Me.txtAddress.TabStop = False
        '
        'lblPhone
        '
        Me.lblPhone.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblPhone.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPhone.Location = New System.Drawing.Point(219, 69)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(55, 16)
        Me.lblPhone.TabIndex = 527
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'txtPhoneNo
        '
        Me.txtPhoneNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhoneNo.Location = New System.Drawing.Point(275, 68)
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.ReadOnly = True
        Me.txtPhoneNo.Size = New System.Drawing.Size(104, 20)
        Me.txtPhoneNo.TabIndex = 526
        Me.txtPhoneNo.TabStop = False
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
        'PanelClientInfo
        '
        Me.PanelClientInfo.Controls.Add(Me.txtFinancialNo)
        Me.PanelClientInfo.Controls.Add(Me.txtAge)
        Me.PanelClientInfo.Controls.Add(Me.Label7)
        Me.PanelClientInfo.Controls.Add(Me.Label5)
        Me.PanelClientInfo.Location = New System.Drawing.Point(4, 63)
        Me.PanelClientInfo.Name = "PanelClientInfo"
        Me.PanelClientInfo.Size = New System.Drawing.Size(375, 28)
        Me.PanelClientInfo.TabIndex = 523
        Me.PanelClientInfo.Visible = False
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
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(803, 604)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 517
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        Me.btnRemarks.Visible = False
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
        'txtSalesmanNo
        '
        Me.txtSalesmanNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSalesmanNo.Location = New System.Drawing.Point(609, 39)
        Me.txtSalesmanNo.Name = "txtSalesmanNo"
        Me.txtSalesmanNo.ReadOnly = True
        Me.txtSalesmanNo.Size = New System.Drawing.Size(34, 20)
        Me.txtSalesmanNo.TabIndex = 522
        Me.txtSalesmanNo.TabStop = False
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
        'txtDeliveryNoteNo
        '
        Me.txtDeliveryNoteNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeliveryNoteNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeliveryNoteNo.Cursor = System.Windows.Forms.Cursors.No
        Me.txtDeliveryNoteNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeliveryNoteNo.Location = New System.Drawing.Point(454, 3)
        Me.txtDeliveryNoteNo.Name = "txtDeliveryNoteNo"
        Me.txtDeliveryNoteNo.ReadOnly = True
        Me.txtDeliveryNoteNo.Size = New System.Drawing.Size(80, 22)
        Me.txtDeliveryNoteNo.TabIndex = 389
        Me.txtDeliveryNoteNo.TabStop = False
        Me.txtDeliveryNoteNo.Text = "1"
        Me.txtDeliveryNoteNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSalesmanName
        '
        Me.txtSalesmanName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSalesmanName.BackColor = System.Drawing.SystemColors.Control
        Me.txtSalesmanName.Location = New System.Drawing.Point(468, 39)
        Me.txtSalesmanName.Name = "txtSalesmanName"
        Me.txtSalesmanName.ReadOnly = True
        Me.txtSalesmanName.Size = New System.Drawing.Size(184, 20)
        Me.txtSalesmanName.TabIndex = 520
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
        Me.btnSalesman.TabIndex = 519
        Me.btnSalesman.Text = "Salesman"
        Me.btnSalesman.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(281, -3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(175, 31)
        Me.lblTitle.TabIndex = 388
        Me.lblTitle.Text = "Delivery Note"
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
        Me.txtClientName.TabIndex = 491
        Me.txtClientName.TabStop = False
        '
        'PanelTotals
        '
        Me.PanelTotals.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelTotals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTotals.Controls.Add(Me.nupGlobalDisc)
        Me.PanelTotals.Controls.Add(Me.txtTotalVAT)
        Me.PanelTotals.Controls.Add(Me.txtTotalTTC)
        Me.PanelTotals.Controls.Add(Me.txtTotal)
        Me.PanelTotals.Controls.Add(Me.lblTotalTTC)
        Me.PanelTotals.Controls.Add(Me.lblTotalVAT)
        Me.PanelTotals.Controls.Add(Me.lblTotal)
        Me.PanelTotals.Controls.Add(Me.lblGlobalDisc)
        Me.PanelTotals.Controls.Add(Me.lblGlobalDiscPer)
        Me.PanelTotals.Controls.Add(Me.lblLL1)
        Me.PanelTotals.Controls.Add(Me.lblLL2)
        Me.PanelTotals.Controls.Add(Me.lblLL3)
        Me.PanelTotals.Location = New System.Drawing.Point(733, 435)
        Me.PanelTotals.Name = "PanelTotals"
        Me.PanelTotals.Size = New System.Drawing.Size(210, 130)
        Me.PanelTotals.TabIndex = 507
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
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PanelImportSale)
        Me.Panel1.Controls.Add(Me.lblTotQty)
        Me.Panel1.Controls.Add(Me.txtTotQty)
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Location = New System.Drawing.Point(2, 435)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(185, 130)
        Me.Panel1.TabIndex = 506
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(486, 607)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(103, 20)
        Me.txtRecordPosition.TabIndex = 504
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(658, 570)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 503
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
        Me.btnViewList.TabIndex = 505
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(595, 570)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 502
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(360, 570)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 500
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
        Me.btnMovePrevious.TabIndex = 501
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
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.grdDetails.ColumnHeadersHeight = 30
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDetails.DefaultCellStyle = DataGridViewCellStyle21
        Me.grdDetails.Location = New System.Drawing.Point(1, 94)
        Me.grdDetails.MultiSelect = False
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.ReadOnly = True
        Me.grdDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetails.ShowCellErrors = False
        Me.grdDetails.ShowCellToolTips = False
        Me.grdDetails.ShowEditingIcon = False
        Me.grdDetails.ShowRowErrors = False
        Me.grdDetails.Size = New System.Drawing.Size(942, 337)
        Me.grdDetails.TabIndex = 499
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 498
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
        Me.txtClientNo.TabIndex = 497
        Me.txtClientNo.TabStop = False
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 570)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 496
        Me.btnDelete.Text = "Dele&te"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Image = My.Resources.Resources._NEW
        Me.btnNew.Location = New System.Drawing.Point(4, 570)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 494
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txtDeliveryNoteYear
        '
        Me.txtDeliveryNoteYear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeliveryNoteYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDeliveryNoteYear.Cursor = System.Windows.Forms.Cursors.No
        Me.txtDeliveryNoteYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeliveryNoteYear.Location = New System.Drawing.Point(550, 2)
        Me.txtDeliveryNoteYear.Name = "txtDeliveryNoteYear"
        Me.txtDeliveryNoteYear.ReadOnly = True
        Me.txtDeliveryNoteYear.Size = New System.Drawing.Size(80, 22)
        Me.txtDeliveryNoteYear.TabIndex = 390
        Me.txtDeliveryNoteYear.TabStop = False
        Me.txtDeliveryNoteYear.Text = "2000"
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.lblEmpName)
        Me.Panel7.Controls.Add(Me.lblSlash)
        Me.Panel7.Controls.Add(Me.txtDeliveryNoteYear)
        Me.Panel7.Controls.Add(Me.txtDeliveryNoteNo)
        Me.Panel7.Controls.Add(Me.lblTitle)
        Me.Panel7.Location = New System.Drawing.Point(1, 1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(943, 30)
        Me.Panel7.TabIndex = 489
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
        'btnModify
        '
        Me.btnModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModify.Image = My.Resources.Resources._MOD
        Me.btnModify.Location = New System.Drawing.Point(67, 570)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 495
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
        Me.lblDate.TabIndex = 493
        Me.lblDate.Text = "Date:"
        '
        'txtDeliveryNoteDate
        '
        Me.txtDeliveryNoteDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDeliveryNoteDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDeliveryNoteDate.Enabled = False
        Me.txtDeliveryNoteDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDeliveryNoteDate.Location = New System.Drawing.Point(467, 68)
        Me.txtDeliveryNoteDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtDeliveryNoteDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtDeliveryNoteDate.Name = "txtDeliveryNoteDate"
        Me.txtDeliveryNoteDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDeliveryNoteDate.Size = New System.Drawing.Size(185, 20)
        Me.txtDeliveryNoteDate.TabIndex = 492
        '
        'btnClientsList
        '
        Me.btnClientsList.Enabled = False
        Me.btnClientsList.Location = New System.Drawing.Point(4, 38)
        Me.btnClientsList.Name = "btnClientsList"
        Me.btnClientsList.Size = New System.Drawing.Size(69, 23)
        Me.btnClientsList.TabIndex = 490
        Me.btnClientsList.Text = "C&lient"
        Me.btnClientsList.UseVisualStyleBackColor = True
        '
        'PanelImportSale
        '
        Me.PanelImportSale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelImportSale.Controls.Add(Me.Label2)
        Me.PanelImportSale.Controls.Add(Me.Label1)
        Me.PanelImportSale.Controls.Add(Me.txtSaleYear)
        Me.PanelImportSale.Controls.Add(Me.txtSaleNo)
        Me.PanelImportSale.Controls.Add(Me.btnImportSale)
        Me.PanelImportSale.Controls.Add(Me.Label4)
        Me.PanelImportSale.Location = New System.Drawing.Point(1, 80)
        Me.PanelImportSale.Name = "PanelImportSale"
        Me.PanelImportSale.Size = New System.Drawing.Size(178, 46)
        Me.PanelImportSale.TabIndex = 530
        Me.PanelImportSale.Visible = False
        '
        'btnImportSale
        '
        Me.btnImportSale.Location = New System.Drawing.Point(105, 19)
        Me.btnImportSale.Name = "btnImportSale"
        Me.btnImportSale.Size = New System.Drawing.Size(68, 23)
        Me.btnImportSale.TabIndex = 530
        Me.btnImportSale.Text = "Import Sale"
        Me.btnImportSale.UseVisualStyleBackColor = True
        '
        'txtSaleNo
        '
        Me.txtSaleNo.Location = New System.Drawing.Point(2, 20)
        Me.txtSaleNo.Name = "txtSaleNo"
        Me.txtSaleNo.Size = New System.Drawing.Size(46, 20)
        Me.txtSaleNo.TabIndex = 531
        '
        'txtSaleYear
        '
        Me.txtSaleYear.Location = New System.Drawing.Point(58, 20)
        Me.txtSaleYear.Name = "txtSaleYear"
        Me.txtSaleYear.Size = New System.Drawing.Size(46, 20)
        Me.txtSaleYear.TabIndex = 532
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 533
        Me.Label1.Text = "No"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(66, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 534
        Me.Label2.Text = "Year"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(47, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 13)
        Me.Label4.TabIndex = 535
        Me.Label4.Text = "/"
        '
        'DeliveryNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.btnAddClient)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.cboCurrency)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSalesmanPcId)
        Me.Controls.Add(Me.txtSalesmanPcId)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.txtPhoneNo)
        Me.Controls.Add(Me.PanelClientInfo)
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.txtSalesmanName)
        Me.Controls.Add(Me.btnSalesman)
        Me.Controls.Add(Me.txtClientName)
        Me.Controls.Add(Me.PanelTotals)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtClientNo)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtDeliveryNoteDate)
        Me.Controls.Add(Me.btnClientsList)
        Me.Controls.Add(Me.txtSalesmanNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "DeliveryNote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelClientInfo.ResumeLayout(False)
        Me.PanelClientInfo.PerformLayout()
        Me.PanelTotals.ResumeLayout(False)
        Me.PanelTotals.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.PanelImportSale.ResumeLayout(False)
        Me.PanelImportSale.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nupGlobalDisc As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTotalVAT As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalTTC As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents btnAddClient As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents txtTotalTTC As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSalesmanPcId As System.Windows.Forms.Label
    Friend WithEvents txtSalesmanPcId As System.Windows.Forms.TextBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents PanelClientInfo As System.Windows.Forms.Panel
    Friend WithEvents txtFinancialNo As System.Windows.Forms.TextBox
    Friend WithEvents txtAge As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents txtSalesmanNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSalesmanName As System.Windows.Forms.TextBox
    Friend WithEvents btnSalesman As System.Windows.Forms.Button
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents PanelTotals As System.Windows.Forms.Panel
    Friend WithEvents lblTotalVAT As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblGlobalDisc As System.Windows.Forms.Label
    Friend WithEvents lblGlobalDiscPer As System.Windows.Forms.Label
    Friend WithEvents lblLL1 As System.Windows.Forms.Label
    Friend WithEvents lblLL2 As System.Windows.Forms.Label
    Friend WithEvents lblLL3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTotQty As System.Windows.Forms.Label
    Friend WithEvents txtTotQty As System.Windows.Forms.TextBox
    Friend WithEvents lblTotItems As System.Windows.Forms.Label
    Friend WithEvents txtTotItems As System.Windows.Forms.TextBox
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnViewList As System.Windows.Forms.Button
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtClientNo As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents lblSlash As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryNoteYear As System.Windows.Forms.TextBox
    Friend WithEvents txtDeliveryNoteNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtDeliveryNoteDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnClientsList As System.Windows.Forms.Button
    Friend WithEvents PanelImportSale As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSaleYear As System.Windows.Forms.TextBox
    Friend WithEvents txtSaleNo As System.Windows.Forms.TextBox
    Friend WithEvents btnImportSale As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class

Partial Class Purchase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.txtComNo = New System.Windows.Forms.TextBox()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.txtSupNoHiden = New System.Windows.Forms.TextBox()
        Me.txtProfit = New System.Windows.Forms.TextBox()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.lblProfit = New System.Windows.Forms.Label()
        Me.lblQtystock = New System.Windows.Forms.Label()
        Me.txtQtyStock = New System.Windows.Forms.TextBox()
        Me.lblTotalTTC = New System.Windows.Forms.Label()
        Me.lblTotalVAT = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtTotalVAT = New System.Windows.Forms.TextBox()
        Me.txtTotalTTC = New System.Windows.Forms.TextBox()
        Me.lblLL3 = New System.Windows.Forms.Label()
        Me.lblLL2 = New System.Windows.Forms.Label()
        Me.lblLL1 = New System.Windows.Forms.Label()
        Me.cboComLimit = New System.Windows.Forms.ComboBox()
        Me.txtComYear = New System.Windows.Forms.TextBox()
        Me.lblSlash = New System.Windows.Forms.Label()
        Me.lblGlobalDisc = New System.Windows.Forms.Label()
        Me.txtSupName = New System.Windows.Forms.TextBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.cboPayType = New System.Windows.Forms.ComboBox()
        Me.cboComCurrency = New System.Windows.Forms.ComboBox()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.lblPayment = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.txtComDate = New System.Windows.Forms.DateTimePicker()
        Me.lblTotQty = New System.Windows.Forms.Label()
        Me.txtTotQty = New System.Windows.Forms.TextBox()
        Me.lblTotItems = New System.Windows.Forms.Label()
        Me.txtTotItems = New System.Windows.Forms.TextBox()
        Me.lblPercent1 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnBarcode = New System.Windows.Forms.Button()
        Me.btnBasket = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnViewList = New System.Windows.Forms.Button()
        Me.grdItemDetails = New System.Windows.Forms.DataGridView()
        Me.AlvetraDataSet = New Alvetra.AlvetraDataSet()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnMissingZone = New System.Windows.Forms.Button()
        Me.txtRoundValue = New System.Windows.Forms.TextBox()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.lblRound = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.nupProfitPer = New System.Windows.Forms.NumericUpDown()
        Me.lblProfitPercent2 = New System.Windows.Forms.Label()
        Me.lblProfitPer = New System.Windows.Forms.Label()
        Me.nupGlobalDisc = New System.Windows.Forms.NumericUpDown()
        Me.PnlShipp = New System.Windows.Forms.Panel()
        Me.txtTotInvoice = New System.Windows.Forms.TextBox()
        Me.txtShipping = New System.Windows.Forms.TextBox()
        Me.txtVAT = New System.Windows.Forms.TextBox()
        Me.txtTravel = New System.Windows.Forms.TextBox()
        Me.lblTotInv = New System.Windows.Forms.Label()
        Me.lblExpenses = New System.Windows.Forms.Label()
        Me.lblVAT = New System.Windows.Forms.Label()
        Me.lblTravel = New System.Windows.Forms.Label()
        Me.btnChangeTotals = New System.Windows.Forms.Button()
        Me.lblTotSale = New System.Windows.Forms.Label()
        Me.txtTotalSale = New System.Windows.Forms.TextBox()
        Me.ckBxPutAway = New System.Windows.Forms.CheckBox()
        Me.btnTurnover = New System.Windows.Forms.Button()
        Me.btnDelSale = New System.Windows.Forms.Button()
        Me.cboImportSale = New System.Windows.Forms.ComboBox()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.txtTotOffers = New System.Windows.Forms.TextBox()
        Me.lblTotOffers = New System.Windows.Forms.Label()
        Me.lblExpdate = New System.Windows.Forms.Label()
        Me.lblAttention = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotalWithVat = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnSaveAllAsJournal = New System.Windows.Forms.Button()
        Me.btnSaveAsJournal = New System.Windows.Forms.Button()
        Me.btnPayTerms = New System.Windows.Forms.Button()
        Me.lblEmpName = New System.Windows.Forms.Label()
        Me.btnRenumbering = New System.Windows.Forms.Button()
        Me.GrBxSupType = New System.Windows.Forms.GroupBox()
        Me.rbtnContractors = New System.Windows.Forms.RadioButton()
        Me.rbtnWorkers = New System.Windows.Forms.RadioButton()
        Me.rbtnSuppliers = New System.Windows.Forms.RadioButton()
        Me.GrBxItemExpenses = New System.Windows.Forms.GroupBox()
        Me.rBtnExpenses = New System.Windows.Forms.RadioButton()
        Me.rBtnItems = New System.Windows.Forms.RadioButton()
        Me.btnDelOrder = New System.Windows.Forms.Button()
        Me.cboOrder = New System.Windows.Forms.ComboBox()
        Me.GrpBxType = New System.Windows.Forms.GroupBox()
        Me.RbtnForeign = New System.Windows.Forms.RadioButton()
        Me.RbtnLocal = New System.Windows.Forms.RadioButton()
        Me.btnOrder = New System.Windows.Forms.Button()
        Me.btnSuppliersList = New System.Windows.Forms.Button()
        Me.grdExpDetails = New System.Windows.Forms.DataGridView()
        Me.btnReturn = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.grdItemDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlvetraDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.nupProfitPer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlShipp.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GrBxSupType.SuspendLayout()
        Me.GrBxItemExpenses.SuspendLayout()
        Me.GrpBxType.SuspendLayout()
        CType(Me.grdExpDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(335, 3)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(99, 22)
        Me.lblTitle.TabIndex = 131
        Me.lblTitle.Text = "Purchase"
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(650, 605)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 129
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(801, 571)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 10
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(738, 571)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 9
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'txtComNo
        '
        Me.txtComNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtComNo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtComNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtComNo.Location = New System.Drawing.Point(428, 4)
        Me.txtComNo.Name = "txtComNo"
        Me.txtComNo.ReadOnly = True
        Me.txtComNo.Size = New System.Drawing.Size(86, 22)
        Me.txtComNo.TabIndex = 133
        Me.txtComNo.TabStop = False
        Me.txtComNo.Text = "0"
        Me.txtComNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(587, 571)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 8
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(524, 571)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 7
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'txtSupNoHiden
        '
        Me.txtSupNoHiden.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupNoHiden.Enabled = False
        Me.txtSupNoHiden.Location = New System.Drawing.Point(203, 37)
        Me.txtSupNoHiden.Name = "txtSupNoHiden"
        Me.txtSupNoHiden.ReadOnly = True
        Me.txtSupNoHiden.Size = New System.Drawing.Size(58, 20)
        Me.txtSupNoHiden.TabIndex = 142
        Me.txtSupNoHiden.TabStop = False
        '
        'txtProfit
        '
        Me.txtProfit.BackColor = System.Drawing.SystemColors.Control
        Me.txtProfit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtProfit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProfit.ForeColor = System.Drawing.Color.Blue
        Me.txtProfit.Location = New System.Drawing.Point(439, 474)
        Me.txtProfit.Name = "txtProfit"
        Me.txtProfit.ReadOnly = True
        Me.txtProfit.Size = New System.Drawing.Size(92, 19)
        Me.txtProfit.TabIndex = 153
        Me.txtProfit.TabStop = False
        Me.txtProfit.Text = "0"
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.SystemColors.Window
        Me.txtReference.Location = New System.Drawing.Point(772, 36)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(156, 20)
        Me.txtReference.TabIndex = 4
        '
        'lblProfit
        '
        Me.lblProfit.AutoSize = True
        Me.lblProfit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfit.ForeColor = System.Drawing.Color.Blue
        Me.lblProfit.Location = New System.Drawing.Point(351, 4)
        Me.lblProfit.Name = "lblProfit"
        Me.lblProfit.Size = New System.Drawing.Size(80, 19)
        Me.lblProfit.TabIndex = 163
        Me.lblProfit.Text = "Profit % :"
        '
        'lblQtystock
        '
        Me.lblQtystock.AutoSize = True
        Me.lblQtystock.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtystock.ForeColor = System.Drawing.Color.Black
        Me.lblQtystock.Location = New System.Drawing.Point(534, 4)
        Me.lblQtystock.Name = "lblQtystock"
        Me.lblQtystock.Size = New System.Drawing.Size(111, 19)
        Me.lblQtystock.TabIndex = 165
        Me.lblQtystock.Text = "Qty in Stock :"
        '
        'txtQtyStock
        '
        Me.txtQtyStock.BackColor = System.Drawing.SystemColors.Control
        Me.txtQtyStock.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtQtyStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQtyStock.ForeColor = System.Drawing.Color.Black
        Me.txtQtyStock.Location = New System.Drawing.Point(645, 4)
        Me.txtQtyStock.Name = "txtQtyStock"
        Me.txtQtyStock.ReadOnly = True
        Me.txtQtyStock.Size = New System.Drawing.Size(68, 19)
        Me.txtQtyStock.TabIndex = 164
        Me.txtQtyStock.TabStop = False
        Me.txtQtyStock.Text = "0"
        '
        'lblTotalTTC
        '
        Me.lblTotalTTC.AutoSize = True
        Me.lblTotalTTC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTTC.Location = New System.Drawing.Point(734, 73)
        Me.lblTotalTTC.Name = "lblTotalTTC"
        Me.lblTotalTTC.Size = New System.Drawing.Size(66, 16)
        Me.lblTotalTTC.TabIndex = 169
        Me.lblTotalTTC.Text = "Total TTC:"
        '
        'lblTotalVAT
        '
        Me.lblTotalVAT.AutoSize = True
        Me.lblTotalVAT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalVAT.Location = New System.Drawing.Point(732, 52)
        Me.lblTotalVAT.Name = "lblTotalVAT"
        Me.lblTotalVAT.Size = New System.Drawing.Size(65, 16)
        Me.lblTotalVAT.TabIndex = 171
        Me.lblTotalVAT.Text = "Total VAT:"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(734, 31)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(65, 16)
        Me.lblTotal.TabIndex = 173
        Me.lblTotal.Text = "Total THT:"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Location = New System.Drawing.Point(800, 29)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(85, 20)
        Me.txtTotal.TabIndex = 178
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalVAT
        '
        Me.txtTotalVAT.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalVAT.Location = New System.Drawing.Point(800, 50)
        Me.txtTotalVAT.Name = "txtTotalVAT"
        Me.txtTotalVAT.ReadOnly = True
        Me.txtTotalVAT.Size = New System.Drawing.Size(85, 20)
        Me.txtTotalVAT.TabIndex = 176
        Me.txtTotalVAT.Text = "0"
        Me.txtTotalVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalTTC
        '
        Me.txtTotalTTC.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalTTC.Location = New System.Drawing.Point(800, 71)
        Me.txtTotalTTC.Name = "txtTotalTTC"
        Me.txtTotalTTC.ReadOnly = True
        Me.txtTotalTTC.Size = New System.Drawing.Size(85, 20)
        Me.txtTotalTTC.TabIndex = 174
        Me.txtTotalTTC.Text = "0"
        Me.txtTotalTTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLL3
        '
        Me.lblLL3.AutoSize = True
        Me.lblLL3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL3.Location = New System.Drawing.Point(885, 73)
        Me.lblLL3.Name = "lblLL3"
        Me.lblLL3.Size = New System.Drawing.Size(30, 16)
        Me.lblLL3.TabIndex = 175
        Me.lblLL3.Text = "L.L."
        '
        'lblLL2
        '
        Me.lblLL2.AutoSize = True
        Me.lblLL2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL2.Location = New System.Drawing.Point(885, 52)
        Me.lblLL2.Name = "lblLL2"
        Me.lblLL2.Size = New System.Drawing.Size(30, 16)
        Me.lblLL2.TabIndex = 177
        Me.lblLL2.Text = "L.L."
        '
        'lblLL1
        '
        Me.lblLL1.AutoSize = True
        Me.lblLL1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL1.Location = New System.Drawing.Point(885, 31)
        Me.lblLL1.Name = "lblLL1"
        Me.lblLL1.Size = New System.Drawing.Size(30, 16)
        Me.lblLL1.TabIndex = 179
        Me.lblLL1.Text = "L.L."
        '
        'cboComLimit
        '
        Me.cboComLimit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComLimit.Enabled = False
        Me.cboComLimit.FormattingEnabled = True
        Me.cboComLimit.Location = New System.Drawing.Point(853, 63)
        Me.cboComLimit.Name = "cboComLimit"
        Me.cboComLimit.Size = New System.Drawing.Size(75, 21)
        Me.cboComLimit.TabIndex = 8
        Me.cboComLimit.Visible = False
        '
        'txtComYear
        '
        Me.txtComYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtComYear.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtComYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtComYear.Location = New System.Drawing.Point(533, 4)
        Me.txtComYear.Name = "txtComYear"
        Me.txtComYear.ReadOnly = True
        Me.txtComYear.Size = New System.Drawing.Size(55, 22)
        Me.txtComYear.TabIndex = 194
        Me.txtComYear.TabStop = False
        Me.txtComYear.Text = "2000"
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(514, 4)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 22)
        Me.lblSlash.TabIndex = 195
        Me.lblSlash.Text = "/"
        '
        'lblGlobalDisc
        '
        Me.lblGlobalDisc.AutoSize = True
        Me.lblGlobalDisc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGlobalDisc.Location = New System.Drawing.Point(741, 9)
        Me.lblGlobalDisc.Name = "lblGlobalDisc"
        Me.lblGlobalDisc.Size = New System.Drawing.Size(60, 16)
        Me.lblGlobalDisc.TabIndex = 206
        Me.lblGlobalDisc.Text = "G. Disc.:"
        '
        'txtSupName
        '
        Me.txtSupName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSupName.Location = New System.Drawing.Point(73, 37)
        Me.txtSupName.Name = "txtSupName"
        Me.txtSupName.ReadOnly = True
        Me.txtSupName.Size = New System.Drawing.Size(204, 20)
        Me.txtSupName.TabIndex = 1
        Me.txtSupName.TabStop = False
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(31, 65)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(39, 16)
        Me.lblDate.TabIndex = 104
        Me.lblDate.Text = "Date:"
        '
        'cboPayType
        '
        Me.cboPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayType.Enabled = False
        Me.cboPayType.FormattingEnabled = True
        Me.cboPayType.Location = New System.Drawing.Point(772, 63)
        Me.cboPayType.Name = "cboPayType"
        Me.cboPayType.Size = New System.Drawing.Size(75, 21)
        Me.cboPayType.TabIndex = 7
        Me.cboPayType.Tag = ""
        Me.cboPayType.Visible = False
        '
        'cboComCurrency
        '
        Me.cboComCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComCurrency.Enabled = False
        Me.cboComCurrency.FormattingEnabled = True
        Me.cboComCurrency.Location = New System.Drawing.Point(352, 63)
        Me.cboComCurrency.Name = "cboComCurrency"
        Me.cboComCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboComCurrency.TabIndex = 6
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReference.Location = New System.Drawing.Point(705, 38)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(70, 16)
        Me.lblReference.TabIndex = 160
        Me.lblReference.Text = "Reference:"
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(287, 65)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(64, 16)
        Me.lblCurrency.TabIndex = 161
        Me.lblCurrency.Text = "Currency:"
        '
        'lblPayment
        '
        Me.lblPayment.AutoSize = True
        Me.lblPayment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayment.Location = New System.Drawing.Point(711, 65)
        Me.lblPayment.Name = "lblPayment"
        Me.lblPayment.Size = New System.Drawing.Size(64, 16)
        Me.lblPayment.TabIndex = 162
        Me.lblPayment.Text = "Payment:"
        Me.lblPayment.Visible = False
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(462, 65)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(66, 15)
        Me.txtRate.TabIndex = 189
        Me.txtRate.Text = "1.00"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(422, 65)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(39, 16)
        Me.lblRate.TabIndex = 192
        Me.lblRate.Text = "Rate:"
        '
        'txtComDate
        '
        Me.txtComDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtComDate.Enabled = False
        Me.txtComDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtComDate.Location = New System.Drawing.Point(73, 63)
        Me.txtComDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtComDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtComDate.Name = "txtComDate"
        Me.txtComDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtComDate.Size = New System.Drawing.Size(204, 20)
        Me.txtComDate.TabIndex = 5
        '
        'lblTotQty
        '
        Me.lblTotQty.AutoSize = True
        Me.lblTotQty.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotQty.Location = New System.Drawing.Point(7, 27)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(71, 16)
        Me.lblTotQty.TabIndex = 209
        Me.lblTotQty.Text = "Total Qtys:"
        '
        'txtTotQty
        '
        Me.txtTotQty.Location = New System.Drawing.Point(81, 25)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(60, 20)
        Me.txtTotQty.TabIndex = 208
        Me.txtTotQty.Text = "0"
        Me.txtTotQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotItems.Location = New System.Drawing.Point(4, 48)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(75, 16)
        Me.lblTotItems.TabIndex = 211
        Me.lblTotItems.Text = "Total Items:"
        '
        'txtTotItems
        '
        Me.txtTotItems.Location = New System.Drawing.Point(81, 47)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(60, 20)
        Me.txtTotItems.TabIndex = 210
        Me.txtTotItems.Text = "0"
        Me.txtTotItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPercent1
        '
        Me.lblPercent1.AutoSize = True
        Me.lblPercent1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercent1.Location = New System.Drawing.Point(867, 9)
        Me.lblPercent1.Name = "lblPercent1"
        Me.lblPercent1.Size = New System.Drawing.Size(18, 16)
        Me.lblPercent1.TabIndex = 213
        Me.lblPercent1.Text = "%"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(129, 571)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(3, 571)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(66, 571)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 1
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnBarcode
        '
        Me.btnBarcode.Image = My.Resources.Resources.PRINTBC
        Me.btnBarcode.Location = New System.Drawing.Point(318, 571)
        Me.btnBarcode.Name = "btnBarcode"
        Me.btnBarcode.Size = New System.Drawing.Size(57, 57)
        Me.btnBarcode.TabIndex = 5
        Me.btnBarcode.Text = "&Barcode"
        Me.btnBarcode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBarcode.UseVisualStyleBackColor = True
        '
        'btnBasket
        '
        Me.btnBasket.Image = My.Resources.Resources.Basket
        Me.btnBasket.Location = New System.Drawing.Point(381, 571)
        Me.btnBasket.Name = "btnBasket"
        Me.btnBasket.Size = New System.Drawing.Size(57, 57)
        Me.btnBasket.TabIndex = 6
        Me.btnBasket.Text = "Basket"
        Me.btnBasket.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBasket.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(255, 571)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(880, 571)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnViewList
        '
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(192, 571)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 3
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'grdItemDetails
        '
        Me.grdItemDetails.AllowUserToAddRows = False
        Me.grdItemDetails.AllowUserToResizeRows = False
        Me.grdItemDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdItemDetails.CausesValidation = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdItemDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdItemDetails.ColumnHeadersHeight = 30
        Me.grdItemDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdItemDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdItemDetails.Location = New System.Drawing.Point(1, 95)
        Me.grdItemDetails.MultiSelect = False
        Me.grdItemDetails.Name = "grdItemDetails"
        Me.grdItemDetails.ReadOnly = True
        Me.grdItemDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdItemDetails.RowHeadersVisible = False
        Me.grdItemDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdItemDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdItemDetails.ShowCellErrors = False
        Me.grdItemDetails.ShowCellToolTips = False
        Me.grdItemDetails.ShowEditingIcon = False
        Me.grdItemDetails.ShowRowErrors = False
        Me.grdItemDetails.Size = New System.Drawing.Size(942, 372)
        Me.grdItemDetails.TabIndex = 12
        Me.grdItemDetails.VirtualMode = True
        '
        'AlvetraDataSet
        '
        Me.AlvetraDataSet.DataSetName = "AlvetraDataSet"
        Me.AlvetraDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnMissingZone)
        Me.Panel1.Controls.Add(Me.txtRoundValue)
        Me.Panel1.Controls.Add(Me.btnRemarks)
        Me.Panel1.Controls.Add(Me.lblRound)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.nupProfitPer)
        Me.Panel1.Controls.Add(Me.lblProfitPercent2)
        Me.Panel1.Controls.Add(Me.lblProfitPer)
        Me.Panel1.Controls.Add(Me.txtTotalTTC)
        Me.Panel1.Controls.Add(Me.txtTotalVAT)
        Me.Panel1.Controls.Add(Me.txtTotal)
        Me.Panel1.Controls.Add(Me.nupGlobalDisc)
        Me.Panel1.Controls.Add(Me.PnlShipp)
        Me.Panel1.Controls.Add(Me.btnChangeTotals)
        Me.Panel1.Controls.Add(Me.lblTotSale)
        Me.Panel1.Controls.Add(Me.txtTotalSale)
        Me.Panel1.Controls.Add(Me.ckBxPutAway)
        Me.Panel1.Controls.Add(Me.btnTurnover)
        Me.Panel1.Controls.Add(Me.btnDelSale)
        Me.Panel1.Controls.Add(Me.cboImportSale)
        Me.Panel1.Controls.Add(Me.btnImport)
        Me.Panel1.Controls.Add(Me.lblTotQty)
        Me.Panel1.Controls.Add(Me.txtTotOffers)
        Me.Panel1.Controls.Add(Me.lblTotOffers)
        Me.Panel1.Controls.Add(Me.lblExpdate)
        Me.Panel1.Controls.Add(Me.lblAttention)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtTotalWithVat)
        Me.Panel1.Controls.Add(Me.lblTotalTTC)
        Me.Panel1.Controls.Add(Me.lblTotalVAT)
        Me.Panel1.Controls.Add(Me.lblTotal)
        Me.Panel1.Controls.Add(Me.lblLL3)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.lblLL2)
        Me.Panel1.Controls.Add(Me.txtTotQty)
        Me.Panel1.Controls.Add(Me.lblLL1)
        Me.Panel1.Controls.Add(Me.lblQtystock)
        Me.Panel1.Controls.Add(Me.lblPercent1)
        Me.Panel1.Controls.Add(Me.txtQtyStock)
        Me.Panel1.Controls.Add(Me.lblGlobalDisc)
        Me.Panel1.Controls.Add(Me.lblProfit)
        Me.Panel1.Location = New System.Drawing.Point(1, 468)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 100)
        Me.Panel1.TabIndex = 255
        '
        'btnMissingZone
        '
        Me.btnMissingZone.Location = New System.Drawing.Point(383, 72)
        Me.btnMissingZone.Name = "btnMissingZone"
        Me.btnMissingZone.Size = New System.Drawing.Size(79, 23)
        Me.btnMissingZone.TabIndex = 355
        Me.btnMissingZone.Text = "Missing Zone"
        Me.btnMissingZone.UseVisualStyleBackColor = True
        '
        'txtRoundValue
        '
        Me.txtRoundValue.Enabled = False
        Me.txtRoundValue.Location = New System.Drawing.Point(644, 47)
        Me.txtRoundValue.Name = "txtRoundValue"
        Me.txtRoundValue.Size = New System.Drawing.Size(65, 20)
        Me.txtRoundValue.TabIndex = 338
        Me.txtRoundValue.Text = "0"
        Me.txtRoundValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(467, 71)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(63, 23)
        Me.btnRemarks.TabIndex = 354
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'lblRound
        '
        Me.lblRound.AutoSize = True
        Me.lblRound.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRound.Location = New System.Drawing.Point(597, 50)
        Me.lblRound.Name = "lblRound"
        Me.lblRound.Size = New System.Drawing.Size(49, 16)
        Me.lblRound.TabIndex = 336
        Me.lblRound.Text = "Round:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(391, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 16)
        Me.Label3.TabIndex = 336
        Me.Label3.Text = "Total Sale"
        Me.Label3.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.Location = New System.Drawing.Point(458, 38)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(89, 20)
        Me.TextBox1.TabIndex = 337
        Me.TextBox1.Text = "0"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBox1.Visible = False
        '
        'nupProfitPer
        '
        Me.nupProfitPer.DecimalPlaces = 2
        Me.nupProfitPer.Enabled = False
        Me.nupProfitPer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupProfitPer.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupProfitPer.Location = New System.Drawing.Point(645, 70)
        Me.nupProfitPer.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nupProfitPer.Name = "nupProfitPer"
        Me.nupProfitPer.Size = New System.Drawing.Size(64, 22)
        Me.nupProfitPer.TabIndex = 335
        Me.nupProfitPer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblProfitPercent2
        '
        Me.lblProfitPercent2.AutoSize = True
        Me.lblProfitPercent2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitPercent2.Location = New System.Drawing.Point(712, 73)
        Me.lblProfitPercent2.Name = "lblProfitPercent2"
        Me.lblProfitPercent2.Size = New System.Drawing.Size(18, 16)
        Me.lblProfitPercent2.TabIndex = 334
        Me.lblProfitPercent2.Text = "%"
        '
        'lblProfitPer
        '
        Me.lblProfitPer.AutoSize = True
        Me.lblProfitPer.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProfitPer.Location = New System.Drawing.Point(604, 73)
        Me.lblProfitPer.Name = "lblProfitPer"
        Me.lblProfitPer.Size = New System.Drawing.Size(42, 16)
        Me.lblProfitPer.TabIndex = 333
        Me.lblProfitPer.Text = "Profit:"
        '
        'nupGlobalDisc
        '
        Me.nupGlobalDisc.DecimalPlaces = 2
        Me.nupGlobalDisc.Enabled = False
        Me.nupGlobalDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupGlobalDisc.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupGlobalDisc.Location = New System.Drawing.Point(800, 6)
        Me.nupGlobalDisc.Name = "nupGlobalDisc"
        Me.nupGlobalDisc.Size = New System.Drawing.Size(64, 22)
        Me.nupGlobalDisc.TabIndex = 313
        Me.nupGlobalDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PnlShipp
        '
        Me.PnlShipp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlShipp.Controls.Add(Me.txtTotInvoice)
        Me.PnlShipp.Controls.Add(Me.txtShipping)
        Me.PnlShipp.Controls.Add(Me.txtVAT)
        Me.PnlShipp.Controls.Add(Me.txtTravel)
        Me.PnlShipp.Controls.Add(Me.lblTotInv)
        Me.PnlShipp.Controls.Add(Me.lblExpenses)
        Me.PnlShipp.Controls.Add(Me.lblVAT)
        Me.PnlShipp.Controls.Add(Me.lblTravel)
        Me.PnlShipp.Location = New System.Drawing.Point(162, 1)
        Me.PnlShipp.Name = "PnlShipp"
        Me.PnlShipp.Size = New System.Drawing.Size(191, 95)
        Me.PnlShipp.TabIndex = 257
        '
        'txtTotInvoice
        '
        Me.txtTotInvoice.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotInvoice.Location = New System.Drawing.Point(85, 2)
        Me.txtTotInvoice.Name = "txtTotInvoice"
        Me.txtTotInvoice.ReadOnly = True
        Me.txtTotInvoice.Size = New System.Drawing.Size(100, 20)
        Me.txtTotInvoice.TabIndex = 144
        Me.txtTotInvoice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtShipping
        '
        Me.txtShipping.BackColor = System.Drawing.SystemColors.Window
        Me.txtShipping.Location = New System.Drawing.Point(85, 25)
        Me.txtShipping.Name = "txtShipping"
        Me.txtShipping.ReadOnly = True
        Me.txtShipping.Size = New System.Drawing.Size(100, 20)
        Me.txtShipping.TabIndex = 145
        Me.txtShipping.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtVAT
        '
        Me.txtVAT.BackColor = System.Drawing.SystemColors.Window
        Me.txtVAT.Location = New System.Drawing.Point(85, 71)
        Me.txtVAT.Name = "txtVAT"
        Me.txtVAT.ReadOnly = True
        Me.txtVAT.Size = New System.Drawing.Size(100, 20)
        Me.txtVAT.TabIndex = 147
        Me.txtVAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTravel
        '
        Me.txtTravel.BackColor = System.Drawing.SystemColors.Window
        Me.txtTravel.Location = New System.Drawing.Point(85, 48)
        Me.txtTravel.Name = "txtTravel"
        Me.txtTravel.ReadOnly = True
        Me.txtTravel.Size = New System.Drawing.Size(100, 20)
        Me.txtTravel.TabIndex = 146
        Me.txtTravel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotInv
        '
        Me.lblTotInv.AutoSize = True
        Me.lblTotInv.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotInv.Location = New System.Drawing.Point(1, 3)
        Me.lblTotInv.Name = "lblTotInv"
        Me.lblTotInv.Size = New System.Drawing.Size(86, 16)
        Me.lblTotInv.TabIndex = 257
        Me.lblTotInv.Text = "Total Invoice :"
        '
        'lblExpenses
        '
        Me.lblExpenses.AutoSize = True
        Me.lblExpenses.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpenses.Location = New System.Drawing.Point(22, 26)
        Me.lblExpenses.Name = "lblExpenses"
        Me.lblExpenses.Size = New System.Drawing.Size(66, 16)
        Me.lblExpenses.TabIndex = 259
        Me.lblExpenses.Text = "Shipping :"
        '
        'lblVAT
        '
        Me.lblVAT.AutoSize = True
        Me.lblVAT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVAT.Location = New System.Drawing.Point(47, 72)
        Me.lblVAT.Name = "lblVAT"
        Me.lblVAT.Size = New System.Drawing.Size(39, 16)
        Me.lblVAT.TabIndex = 318
        Me.lblVAT.Text = "VAT :"
        '
        'lblTravel
        '
        Me.lblTravel.AutoSize = True
        Me.lblTravel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTravel.Location = New System.Drawing.Point(39, 52)
        Me.lblTravel.Name = "lblTravel"
        Me.lblTravel.Size = New System.Drawing.Size(49, 16)
        Me.lblTravel.TabIndex = 320
        Me.lblTravel.Text = "Travel :"
        '
        'btnChangeTotals
        '
        Me.btnChangeTotals.Image = My.Resources.Resources.lock1
        Me.btnChangeTotals.Location = New System.Drawing.Point(905, 1)
        Me.btnChangeTotals.Name = "btnChangeTotals"
        Me.btnChangeTotals.Size = New System.Drawing.Size(33, 30)
        Me.btnChangeTotals.TabIndex = 330
        Me.btnChangeTotals.UseVisualStyleBackColor = True
        Me.btnChangeTotals.Visible = False
        '
        'lblTotSale
        '
        Me.lblTotSale.AutoSize = True
        Me.lblTotSale.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotSale.Location = New System.Drawing.Point(571, 28)
        Me.lblTotSale.Name = "lblTotSale"
        Me.lblTotSale.Size = New System.Drawing.Size(65, 16)
        Me.lblTotSale.TabIndex = 328
        Me.lblTotSale.Text = "Total Sale"
        Me.lblTotSale.Visible = False
        '
        'txtTotalSale
        '
        Me.txtTotalSale.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalSale.Location = New System.Drawing.Point(638, 26)
        Me.txtTotalSale.Name = "txtTotalSale"
        Me.txtTotalSale.ReadOnly = True
        Me.txtTotalSale.Size = New System.Drawing.Size(89, 20)
        Me.txtTotalSale.TabIndex = 329
        Me.txtTotalSale.Text = "0"
        Me.txtTotalSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalSale.Visible = False
        '
        'ckBxPutAway
        '
        Me.ckBxPutAway.AutoSize = True
        Me.ckBxPutAway.Location = New System.Drawing.Point(357, 66)
        Me.ckBxPutAway.Name = "ckBxPutAway"
        Me.ckBxPutAway.Size = New System.Drawing.Size(147, 17)
        Me.ckBxPutAway.TabIndex = 327
        Me.ckBxPutAway.Text = "Print Put Away Document"
        Me.ckBxPutAway.UseVisualStyleBackColor = True
        '
        'btnTurnover
        '
        Me.btnTurnover.Location = New System.Drawing.Point(534, 71)
        Me.btnTurnover.Name = "btnTurnover"
        Me.btnTurnover.Size = New System.Drawing.Size(66, 23)
        Me.btnTurnover.TabIndex = 326
        Me.btnTurnover.Text = "Turnover"
        Me.btnTurnover.UseVisualStyleBackColor = True
        '
        'btnDelSale
        '
        Me.btnDelSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelSale.ForeColor = System.Drawing.Color.Red
        Me.btnDelSale.Location = New System.Drawing.Point(146, 73)
        Me.btnDelSale.Name = "btnDelSale"
        Me.btnDelSale.Size = New System.Drawing.Size(15, 21)
        Me.btnDelSale.TabIndex = 321
        Me.btnDelSale.Text = "X"
        Me.btnDelSale.UseVisualStyleBackColor = True
        Me.btnDelSale.Visible = False
        '
        'cboImportSale
        '
        Me.cboImportSale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImportSale.FormattingEnabled = True
        Me.cboImportSale.Location = New System.Drawing.Point(69, 73)
        Me.cboImportSale.Name = "cboImportSale"
        Me.cboImportSale.Size = New System.Drawing.Size(76, 21)
        Me.cboImportSale.TabIndex = 316
        Me.cboImportSale.Visible = False
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(0, 71)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(68, 23)
        Me.btnImport.TabIndex = 263
        Me.btnImport.Text = "Import Sale"
        Me.btnImport.UseVisualStyleBackColor = True
        Me.btnImport.Visible = False
        '
        'txtTotOffers
        '
        Me.txtTotOffers.Location = New System.Drawing.Point(81, 3)
        Me.txtTotOffers.Name = "txtTotOffers"
        Me.txtTotOffers.ReadOnly = True
        Me.txtTotOffers.Size = New System.Drawing.Size(60, 20)
        Me.txtTotOffers.TabIndex = 314
        Me.txtTotOffers.Text = "0"
        Me.txtTotOffers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotOffers
        '
        Me.lblTotOffers.AutoSize = True
        Me.lblTotOffers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotOffers.Location = New System.Drawing.Point(2, 5)
        Me.lblTotOffers.Name = "lblTotOffers"
        Me.lblTotOffers.Size = New System.Drawing.Size(77, 16)
        Me.lblTotOffers.TabIndex = 315
        Me.lblTotOffers.Text = "Total Offers:"
        '
        'lblExpdate
        '
        Me.lblExpdate.AutoSize = True
        Me.lblExpdate.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpdate.ForeColor = System.Drawing.Color.Red
        Me.lblExpdate.Location = New System.Drawing.Point(356, 26)
        Me.lblExpdate.Name = "lblExpdate"
        Me.lblExpdate.Size = New System.Drawing.Size(71, 19)
        Me.lblExpdate.TabIndex = 215
        Me.lblExpdate.Text = "Message"
        Me.lblExpdate.Visible = False
        '
        'lblAttention
        '
        Me.lblAttention.AutoSize = True
        Me.lblAttention.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttention.ForeColor = System.Drawing.Color.Red
        Me.lblAttention.Location = New System.Drawing.Point(356, 47)
        Me.lblAttention.Name = "lblAttention"
        Me.lblAttention.Size = New System.Drawing.Size(71, 19)
        Me.lblAttention.TabIndex = 214
        Me.lblAttention.Text = "Message"
        Me.lblAttention.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(381, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 331
        Me.Label2.Text = "Total With VAT :"
        Me.Label2.Visible = False
        '
        'txtTotalWithVat
        '
        Me.txtTotalWithVat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalWithVat.Enabled = False
        Me.txtTotalWithVat.Location = New System.Drawing.Point(486, 26)
        Me.txtTotalWithVat.Name = "txtTotalWithVat"
        Me.txtTotalWithVat.ReadOnly = True
        Me.txtTotalWithVat.Size = New System.Drawing.Size(89, 20)
        Me.txtTotalWithVat.TabIndex = 332
        Me.txtTotalWithVat.Text = "0"
        Me.txtTotalWithVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalWithVat.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnSaveAllAsJournal)
        Me.Panel2.Controls.Add(Me.btnSaveAsJournal)
        Me.Panel2.Controls.Add(Me.btnPayTerms)
        Me.Panel2.Controls.Add(Me.lblEmpName)
        Me.Panel2.Controls.Add(Me.btnRenumbering)
        Me.Panel2.Controls.Add(Me.GrBxSupType)
        Me.Panel2.Controls.Add(Me.GrBxItemExpenses)
        Me.Panel2.Controls.Add(Me.cboComLimit)
        Me.Panel2.Controls.Add(Me.cboPayType)
        Me.Panel2.Controls.Add(Me.txtComNo)
        Me.Panel2.Controls.Add(Me.txtReference)
        Me.Panel2.Controls.Add(Me.btnDelOrder)
        Me.Panel2.Controls.Add(Me.lblTitle)
        Me.Panel2.Controls.Add(Me.cboOrder)
        Me.Panel2.Controls.Add(Me.lblSlash)
        Me.Panel2.Controls.Add(Me.GrpBxType)
        Me.Panel2.Controls.Add(Me.txtSupName)
        Me.Panel2.Controls.Add(Me.btnOrder)
        Me.Panel2.Controls.Add(Me.lblDate)
        Me.Panel2.Controls.Add(Me.lblReference)
        Me.Panel2.Controls.Add(Me.txtRate)
        Me.Panel2.Controls.Add(Me.lblRate)
        Me.Panel2.Controls.Add(Me.txtComDate)
        Me.Panel2.Controls.Add(Me.lblPayment)
        Me.Panel2.Controls.Add(Me.cboComCurrency)
        Me.Panel2.Controls.Add(Me.txtComYear)
        Me.Panel2.Controls.Add(Me.btnSuppliersList)
        Me.Panel2.Controls.Add(Me.lblCurrency)
        Me.Panel2.Controls.Add(Me.txtSupNoHiden)
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(943, 92)
        Me.Panel2.TabIndex = 256
        '
        'btnSaveAllAsJournal
        '
        Me.btnSaveAllAsJournal.Location = New System.Drawing.Point(87, 3)
        Me.btnSaveAllAsJournal.Name = "btnSaveAllAsJournal"
        Me.btnSaveAllAsJournal.Size = New System.Drawing.Size(119, 23)
        Me.btnSaveAllAsJournal.TabIndex = 439
        Me.btnSaveAllAsJournal.Text = "Save all as Journal"
        Me.btnSaveAllAsJournal.UseVisualStyleBackColor = True
        Me.btnSaveAllAsJournal.Visible = False
        '
        'btnSaveAsJournal
        '
        Me.btnSaveAsJournal.Location = New System.Drawing.Point(234, 3)
        Me.btnSaveAsJournal.Name = "btnSaveAsJournal"
        Me.btnSaveAsJournal.Size = New System.Drawing.Size(96, 23)
        Me.btnSaveAsJournal.TabIndex = 438
        Me.btnSaveAsJournal.Text = "Save as Journal"
        Me.btnSaveAsJournal.UseVisualStyleBackColor = True
        Me.btnSaveAsJournal.Visible = False
        '
        'btnPayTerms
        '
        Me.btnPayTerms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnPayTerms.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPayTerms.Location = New System.Drawing.Point(772, 61)
        Me.btnPayTerms.Name = "btnPayTerms"
        Me.btnPayTerms.Size = New System.Drawing.Size(156, 23)
        Me.btnPayTerms.TabIndex = 437
        Me.btnPayTerms.Text = "Payment Terms"
        Me.btnPayTerms.UseVisualStyleBackColor = True
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.Location = New System.Drawing.Point(6, 6)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(32, 13)
        Me.lblEmpName.TabIndex = 436
        Me.lblEmpName.Text = "User:"
        '
        'btnRenumbering
        '
        Me.btnRenumbering.Location = New System.Drawing.Point(859, 0)
        Me.btnRenumbering.Name = "btnRenumbering"
        Me.btnRenumbering.Size = New System.Drawing.Size(81, 23)
        Me.btnRenumbering.TabIndex = 434
        Me.btnRenumbering.Text = "Renumbering"
        Me.btnRenumbering.UseVisualStyleBackColor = True
        Me.btnRenumbering.Visible = False
        '
        'GrBxSupType
        '
        Me.GrBxSupType.Controls.Add(Me.rbtnContractors)
        Me.GrBxSupType.Controls.Add(Me.rbtnWorkers)
        Me.GrBxSupType.Controls.Add(Me.rbtnSuppliers)
        Me.GrBxSupType.Enabled = False
        Me.GrBxSupType.Location = New System.Drawing.Point(654, -2)
        Me.GrBxSupType.Name = "GrBxSupType"
        Me.GrBxSupType.Size = New System.Drawing.Size(272, 28)
        Me.GrBxSupType.TabIndex = 263
        Me.GrBxSupType.TabStop = False
        Me.GrBxSupType.Visible = False
        '
        'rbtnContractors
        '
        Me.rbtnContractors.AutoSize = True
        Me.rbtnContractors.Location = New System.Drawing.Point(184, 9)
        Me.rbtnContractors.Name = "rbtnContractors"
        Me.rbtnContractors.Size = New System.Drawing.Size(79, 17)
        Me.rbtnContractors.TabIndex = 2
        Me.rbtnContractors.Text = "Contractors"
        Me.rbtnContractors.UseVisualStyleBackColor = True
        '
        'rbtnWorkers
        '
        Me.rbtnWorkers.AutoSize = True
        Me.rbtnWorkers.Location = New System.Drawing.Point(97, 8)
        Me.rbtnWorkers.Name = "rbtnWorkers"
        Me.rbtnWorkers.Size = New System.Drawing.Size(65, 17)
        Me.rbtnWorkers.TabIndex = 1
        Me.rbtnWorkers.Text = "Workers"
        Me.rbtnWorkers.UseVisualStyleBackColor = True
        '
        'rbtnSuppliers
        '
        Me.rbtnSuppliers.AutoSize = True
        Me.rbtnSuppliers.Checked = True
        Me.rbtnSuppliers.Location = New System.Drawing.Point(8, 8)
        Me.rbtnSuppliers.Name = "rbtnSuppliers"
        Me.rbtnSuppliers.Size = New System.Drawing.Size(68, 17)
        Me.rbtnSuppliers.TabIndex = 0
        Me.rbtnSuppliers.TabStop = True
        Me.rbtnSuppliers.Text = "Suppliers"
        Me.rbtnSuppliers.UseVisualStyleBackColor = True
        '
        'GrBxItemExpenses
        '
        Me.GrBxItemExpenses.Controls.Add(Me.rBtnExpenses)
        Me.GrBxItemExpenses.Controls.Add(Me.rBtnItems)
        Me.GrBxItemExpenses.Location = New System.Drawing.Point(538, 30)
        Me.GrBxItemExpenses.Name = "GrBxItemExpenses"
        Me.GrBxItemExpenses.Size = New System.Drawing.Size(157, 28)
        Me.GrBxItemExpenses.TabIndex = 263
        Me.GrBxItemExpenses.TabStop = False
        Me.GrBxItemExpenses.Visible = False
        '
        'rBtnExpenses
        '
        Me.rBtnExpenses.AutoSize = True
        Me.rBtnExpenses.Location = New System.Drawing.Point(82, 8)
        Me.rBtnExpenses.Name = "rBtnExpenses"
        Me.rBtnExpenses.Size = New System.Drawing.Size(71, 17)
        Me.rBtnExpenses.TabIndex = 1
        Me.rBtnExpenses.Text = "Expenses"
        Me.rBtnExpenses.UseVisualStyleBackColor = True
        '
        'rBtnItems
        '
        Me.rBtnItems.AutoSize = True
        Me.rBtnItems.Checked = True
        Me.rBtnItems.Location = New System.Drawing.Point(8, 8)
        Me.rBtnItems.Name = "rBtnItems"
        Me.rBtnItems.Size = New System.Drawing.Size(50, 17)
        Me.rBtnItems.TabIndex = 0
        Me.rBtnItems.TabStop = True
        Me.rBtnItems.Text = "Items"
        Me.rBtnItems.UseVisualStyleBackColor = True
        '
        'btnDelOrder
        '
        Me.btnDelOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelOrder.ForeColor = System.Drawing.Color.Red
        Me.btnDelOrder.Location = New System.Drawing.Point(516, 37)
        Me.btnDelOrder.Name = "btnDelOrder"
        Me.btnDelOrder.Size = New System.Drawing.Size(15, 21)
        Me.btnDelOrder.TabIndex = 328
        Me.btnDelOrder.Text = "X"
        Me.btnDelOrder.UseVisualStyleBackColor = True
        Me.btnDelOrder.Visible = False
        '
        'cboOrder
        '
        Me.cboOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrder.FormattingEnabled = True
        Me.cboOrder.Location = New System.Drawing.Point(371, 37)
        Me.cboOrder.Name = "cboOrder"
        Me.cboOrder.Size = New System.Drawing.Size(143, 21)
        Me.cboOrder.TabIndex = 3
        Me.cboOrder.Visible = False
        '
        'GrpBxType
        '
        Me.GrpBxType.Controls.Add(Me.RbtnForeign)
        Me.GrpBxType.Controls.Add(Me.RbtnLocal)
        Me.GrpBxType.Enabled = False
        Me.GrpBxType.Location = New System.Drawing.Point(538, 57)
        Me.GrpBxType.Name = "GrpBxType"
        Me.GrpBxType.Size = New System.Drawing.Size(157, 28)
        Me.GrpBxType.TabIndex = 262
        Me.GrpBxType.TabStop = False
        Me.GrpBxType.Visible = False
        '
        'RbtnForeign
        '
        Me.RbtnForeign.AutoSize = True
        Me.RbtnForeign.Location = New System.Drawing.Point(93, 8)
        Me.RbtnForeign.Name = "RbtnForeign"
        Me.RbtnForeign.Size = New System.Drawing.Size(60, 17)
        Me.RbtnForeign.TabIndex = 1
        Me.RbtnForeign.Text = "Foreign"
        Me.RbtnForeign.UseVisualStyleBackColor = True
        '
        'RbtnLocal
        '
        Me.RbtnLocal.AutoSize = True
        Me.RbtnLocal.Checked = True
        Me.RbtnLocal.Location = New System.Drawing.Point(8, 8)
        Me.RbtnLocal.Name = "RbtnLocal"
        Me.RbtnLocal.Size = New System.Drawing.Size(51, 17)
        Me.RbtnLocal.TabIndex = 0
        Me.RbtnLocal.TabStop = True
        Me.RbtnLocal.Text = "Local"
        Me.RbtnLocal.UseVisualStyleBackColor = True
        '
        'btnOrder
        '
        Me.btnOrder.Location = New System.Drawing.Point(286, 36)
        Me.btnOrder.Name = "btnOrder"
        Me.btnOrder.Size = New System.Drawing.Size(83, 23)
        Me.btnOrder.TabIndex = 2
        Me.btnOrder.Text = "Import Order"
        Me.btnOrder.UseVisualStyleBackColor = True
        Me.btnOrder.Visible = False
        '
        'btnSuppliersList
        '
        Me.btnSuppliersList.Enabled = False
        Me.btnSuppliersList.Location = New System.Drawing.Point(3, 36)
        Me.btnSuppliersList.Name = "btnSuppliersList"
        Me.btnSuppliersList.Size = New System.Drawing.Size(67, 23)
        Me.btnSuppliersList.TabIndex = 0
        Me.btnSuppliersList.Text = "Supplier"
        Me.btnSuppliersList.UseVisualStyleBackColor = True
        '
        'grdExpDetails
        '
        Me.grdExpDetails.AllowUserToAddRows = False
        Me.grdExpDetails.AllowUserToResizeRows = False
        Me.grdExpDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdExpDetails.Location = New System.Drawing.Point(1, 95)
        Me.grdExpDetails.MultiSelect = False
        Me.grdExpDetails.Name = "grdExpDetails"
        Me.grdExpDetails.RowHeadersVisible = False
        Me.grdExpDetails.Size = New System.Drawing.Size(942, 372)
        Me.grdExpDetails.TabIndex = 329
        Me.grdExpDetails.Visible = False
        '
        'btnReturn
        '
        Me.btnReturn.Image = My.Resources.Resources._Return
        Me.btnReturn.Location = New System.Drawing.Point(445, 571)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(57, 57)
        Me.btnReturn.TabIndex = 355
        Me.btnReturn.Text = "Return"
        Me.btnReturn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Purchase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnReturn)
        Me.Controls.Add(Me.txtProfit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnBarcode)
        Me.Controls.Add(Me.btnBasket)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.grdItemDetails)
        Me.Controls.Add(Me.grdExpDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Purchase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.grdItemDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlvetraDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nupProfitPer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlShipp.ResumeLayout(False)
        Me.PnlShipp.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GrBxSupType.ResumeLayout(False)
        Me.GrBxSupType.PerformLayout()
        Me.GrBxItemExpenses.ResumeLayout(False)
        Me.GrBxItemExpenses.PerformLayout()
        Me.GrpBxType.ResumeLayout(False)
        Me.GrpBxType.PerformLayout()
        CType(Me.grdExpDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

Partial Class Sale
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sale))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTotItems = New System.Windows.Forms.Label()
        Me.txtTotItems = New System.Windows.Forms.TextBox()
        Me.lblTotQty = New System.Windows.Forms.Label()
        Me.txtTotQty = New System.Windows.Forms.TextBox()
        Me.lblGlobalDisc = New System.Windows.Forms.Label()
        Me.txtInvYear = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblLL1 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblLL2 = New System.Windows.Forms.Label()
        Me.txtTotalVAT = New System.Windows.Forms.TextBox()
        Me.lblLL3 = New System.Windows.Forms.Label()
        Me.txtTotalTTC = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblTotalVAT = New System.Windows.Forms.Label()
        Me.lblTotalTTC = New System.Windows.Forms.Label()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.btnClientsList = New System.Windows.Forms.Button()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.lblSlash = New System.Windows.Forms.Label()
        Me.lblGlobalDiscPer = New System.Windows.Forms.Label()
        Me.lblProfit = New System.Windows.Forms.Label()
        Me.txtProfit = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtInvNo = New System.Windows.Forms.TextBox()
        Me.nupGlobalDisc = New System.Windows.Forms.NumericUpDown()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.GroupBoxSaleReturn = New System.Windows.Forms.GroupBox()
        Me.RbtnReturn = New System.Windows.Forms.RadioButton()
        Me.RbtnSale = New System.Windows.Forms.RadioButton()
        Me.PanelSettl = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grdSettlment = New System.Windows.Forms.DataGridView()
        Me.PanelTotals = New System.Windows.Forms.Panel()
        Me.txtGlobalDisc = New System.Windows.Forms.TextBox()
        Me.lblTotalTTCusd = New System.Windows.Forms.Label()
        Me.btnSettlement = New System.Windows.Forms.Button()
        Me.btnHold = New System.Windows.Forms.Button()
        Me.btnTreatment = New System.Windows.Forms.Button()
        Me.btnAlternative = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnViewList = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.PanelClientInfo = New System.Windows.Forms.Panel()
        Me.txtFinancialNo = New System.Windows.Forms.TextBox()
        Me.txtAge = New System.Windows.Forms.TextBox()
        Me.txtBillProduct = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblScriptNo = New System.Windows.Forms.Label()
        Me.txtPhoneNo = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.cboProforma = New System.Windows.Forms.ComboBox()
        Me.btnOpenProforma = New System.Windows.Forms.Button()
        Me.btnSaveAsJournal = New System.Windows.Forms.Button()
        Me.btnRenumbering = New System.Windows.Forms.Button()
        Me.txtSalesmanName = New System.Windows.Forms.TextBox()
        Me.lblDelivery = New System.Windows.Forms.Label()
        Me.lblClient = New System.Windows.Forms.Label()
        Me.btnSalesman = New System.Windows.Forms.Button()
        Me.txtEmpName = New System.Windows.Forms.TextBox()
        Me.txtEmpNo = New System.Windows.Forms.TextBox()
        Me.btnEmpList = New System.Windows.Forms.Button()
        Me.txtWareName = New System.Windows.Forms.TextBox()
        Me.txtBillRef = New System.Windows.Forms.TextBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.txtOrgNo = New System.Windows.Forms.TextBox()
        Me.btnAddClient = New System.Windows.Forms.Button()
        Me.txtClientNo = New System.Windows.Forms.TextBox()
        Me.txtSalesmanNo = New System.Windows.Forms.TextBox()
        Me.txtClientName2 = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.btnPayTerms = New System.Windows.Forms.Button()
        Me.txtCoverage = New System.Windows.Forms.TextBox()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.grdDetails = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.btnDiscExclude = New System.Windows.Forms.Button()
        Me.PanelQtyItems = New System.Windows.Forms.Panel()
        Me.btnSearchSN = New System.Windows.Forms.Button()
        Me.btnRecommendList = New System.Windows.Forms.Button()
        Me.ckBxWSale = New System.Windows.Forms.CheckBox()
        Me.PanelSaleProfit = New System.Windows.Forms.Panel()
        Me.lblProfitPer = New System.Windows.Forms.Label()
        Me.txtQtyStock = New System.Windows.Forms.TextBox()
        Me.PanelSaleDisc = New System.Windows.Forms.Panel()
        Me.lblDiscPer = New System.Windows.Forms.Label()
        Me.txtDisc = New System.Windows.Forms.TextBox()
        Me.txtRealTot = New System.Windows.Forms.TextBox()
        Me.lblRealTot = New System.Windows.Forms.Label()
        Me.lblDisc = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.lblContra = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblTotalRest = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnDelReturn = New System.Windows.Forms.Button()
        Me.cboImportReturn = New System.Windows.Forms.ComboBox()
        Me.btnHistory = New System.Windows.Forms.Button()
        Me.PanelSett = New System.Windows.Forms.Panel()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.txtRetRate = New System.Windows.Forms.TextBox()
        Me.txtSettRate = New System.Windows.Forms.TextBox()
        Me.btnDiscount = New System.Windows.Forms.Button()
        Me.lblSettRate2 = New System.Windows.Forms.Label()
        Me.lblSettRate1 = New System.Windows.Forms.Label()
        Me.txtRetUS = New System.Windows.Forms.TextBox()
        Me.txtSettLL = New System.Windows.Forms.TextBox()
        Me.btnPayGift = New System.Windows.Forms.Button()
        Me.txtRetLL = New System.Windows.Forms.TextBox()
        Me.txtSettUS = New System.Windows.Forms.TextBox()
        Me.lblSettLL = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCash = New System.Windows.Forms.Button()
        Me.cboRetCurr = New System.Windows.Forms.ComboBox()
        Me.cboSettCurr = New System.Windows.Forms.ComboBox()
        Me.lblSettAnd1 = New System.Windows.Forms.Label()
        Me.btnPayPoints = New System.Windows.Forms.Button()
        Me.lblRetLL = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblSettAnd2 = New System.Windows.Forms.Label()
        Me.btnCCD = New System.Windows.Forms.Button()
        Me.ckBxTreatment = New System.Windows.Forms.CheckBox()
        Me.ckBxminiReceipt = New System.Windows.Forms.CheckBox()
        Me.lblSent = New System.Windows.Forms.Label()
        Me.btnInteract = New System.Windows.Forms.Button()
        Me.txtMonthPosition = New System.Windows.Forms.TextBox()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnPreviousMonth = New System.Windows.Forms.Button()
        Me.txtYearPosition = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMonth = New System.Windows.Forms.ComboBox()
        Me.btnDelivery = New System.Windows.Forms.Button()
        Me.btnTables = New System.Windows.Forms.Button()
        Me.btnOffers = New System.Windows.Forms.Button()
        Me.lblTotalWithVAT = New System.Windows.Forms.Label()
        Me.txtTotalWithVat = New System.Windows.Forms.TextBox()
        Me.PanelTouch = New System.Windows.Forms.Panel()
        Me.PanelItems = New System.Windows.Forms.Panel()
        Me.PanelCateg = New System.Windows.Forms.Panel()
        Me.btnUnsettlement = New System.Windows.Forms.Button()
        Me.ckBxVoucher = New System.Windows.Forms.CheckBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.BackgroundWorkerSaveAsJournal = New System.ComponentModel.BackgroundWorker()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxSaleReturn.SuspendLayout()
        Me.PanelSettl.SuspendLayout()
        CType(Me.grdSettlment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTotals.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.PanelClientInfo.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelQtyItems.SuspendLayout()
        Me.PanelSaleProfit.SuspendLayout()
        Me.PanelSaleDisc.SuspendLayout()
        Me.PanelSett.SuspendLayout()
        Me.PanelTouch.SuspendLayout()
        Me.PanelItems.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTotItems
        '
        resources.ApplyResources(Me.lblTotItems, "lblTotItems")
        Me.lblTotItems.Name = "lblTotItems"
        '
        'txtTotItems
        '
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtTotItems, "txtTotItems")
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.TabStop = False
        '
        'lblTotQty
        '
        resources.ApplyResources(Me.lblTotQty, "lblTotQty")
        Me.lblTotQty.Name = "lblTotQty"
        '
        'txtTotQty
        '
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtTotQty, "txtTotQty")
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.TabStop = False
        '
        'lblGlobalDisc
        '
        resources.ApplyResources(Me.lblGlobalDisc, "lblGlobalDisc")
        Me.lblGlobalDisc.Name = "lblGlobalDisc"
        '
        'txtInvYear
        '
        resources.ApplyResources(Me.txtInvYear, "txtInvYear")
        Me.txtInvYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvYear.Cursor = System.Windows.Forms.Cursors.No
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.TabStop = False
        '
        'txtDate
        '
        resources.ApplyResources(Me.txtDate, "txtDate")
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtDate.Name = "txtDate"
        '
        'lblLL1
        '
        resources.ApplyResources(Me.lblLL1, "lblLL1")
        Me.lblLL1.Name = "lblLL1"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTotal, "txtTotal")
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.TabStop = False
        '
        'lblLL2
        '
        resources.ApplyResources(Me.lblLL2, "lblLL2")
        Me.lblLL2.Name = "lblLL2"
        '
        'txtTotalVAT
        '
        Me.txtTotalVAT.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTotalVAT, "txtTotalVAT")
        Me.txtTotalVAT.Name = "txtTotalVAT"
        Me.txtTotalVAT.ReadOnly = True
        Me.txtTotalVAT.TabStop = False
        '
        'lblLL3
        '
        resources.ApplyResources(Me.lblLL3, "lblLL3")
        Me.lblLL3.Name = "lblLL3"
        '
        'txtTotalTTC
        '
        Me.txtTotalTTC.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTotalTTC, "txtTotalTTC")
        Me.txtTotalTTC.Name = "txtTotalTTC"
        Me.txtTotalTTC.ReadOnly = True
        '
        'lblTotal
        '
        resources.ApplyResources(Me.lblTotal, "lblTotal")
        Me.lblTotal.Name = "lblTotal"
        '
        'lblTotalVAT
        '
        resources.ApplyResources(Me.lblTotalVAT, "lblTotalVAT")
        Me.lblTotalVAT.Name = "lblTotalVAT"
        '
        'lblTotalTTC
        '
        resources.ApplyResources(Me.lblTotalTTC, "lblTotalTTC")
        Me.lblTotalTTC.Name = "lblTotalTTC"
        '
        'lblCurrency
        '
        resources.ApplyResources(Me.lblCurrency, "lblCurrency")
        Me.lblCurrency.Name = "lblCurrency"
        '
        'cboCurrency
        '
        resources.ApplyResources(Me.cboCurrency, "cboCurrency")
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Name = "cboCurrency"
        '
        'btnClientsList
        '
        resources.ApplyResources(Me.btnClientsList, "btnClientsList")
        Me.btnClientsList.Name = "btnClientsList"
        Me.btnClientsList.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        resources.ApplyResources(Me.lblDate, "lblDate")
        Me.lblDate.Name = "lblDate"
        '
        'txtClientName
        '
        Me.txtClientName.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtClientName, "txtClientName")
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.ReadOnly = True
        Me.txtClientName.TabStop = False
        '
        'lblSlash
        '
        resources.ApplyResources(Me.lblSlash, "lblSlash")
        Me.lblSlash.Name = "lblSlash"
        '
        'lblGlobalDiscPer
        '
        resources.ApplyResources(Me.lblGlobalDiscPer, "lblGlobalDiscPer")
        Me.lblGlobalDiscPer.Name = "lblGlobalDiscPer"
        '
        'lblProfit
        '
        resources.ApplyResources(Me.lblProfit, "lblProfit")
        Me.lblProfit.ForeColor = System.Drawing.Color.Blue
        Me.lblProfit.Name = "lblProfit"
        '
        'txtProfit
        '
        Me.txtProfit.BackColor = System.Drawing.SystemColors.Control
        Me.txtProfit.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtProfit, "txtProfit")
        Me.txtProfit.ForeColor = System.Drawing.Color.Blue
        Me.txtProfit.Name = "txtProfit"
        Me.txtProfit.ReadOnly = True
        Me.txtProfit.TabStop = False
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'txtInvNo
        '
        resources.ApplyResources(Me.txtInvNo, "txtInvNo")
        Me.txtInvNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvNo.Cursor = System.Windows.Forms.Cursors.No
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.TabStop = False
        '
        'nupGlobalDisc
        '
        Me.nupGlobalDisc.DecimalPlaces = 2
        resources.ApplyResources(Me.nupGlobalDisc, "nupGlobalDisc")
        Me.nupGlobalDisc.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupGlobalDisc.Name = "nupGlobalDisc"
        Me.nupGlobalDisc.TabStop = False
        '
        'txtRecordPosition
        '
        resources.ApplyResources(Me.txtRecordPosition, "txtRecordPosition")
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.TabStop = False
        '
        'btnMoveLast
        '
        resources.ApplyResources(Me.btnMoveLast, "btnMoveLast")
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        resources.ApplyResources(Me.btnMoveNext, "btnMoveNext")
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        resources.ApplyResources(Me.btnMovePrevious, "btnMovePrevious")
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        resources.ApplyResources(Me.btnMoveFirst, "btnMoveFirst")
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'GroupBoxSaleReturn
        '
        resources.ApplyResources(Me.GroupBoxSaleReturn, "GroupBoxSaleReturn")
        Me.GroupBoxSaleReturn.Controls.Add(Me.RbtnReturn)
        Me.GroupBoxSaleReturn.Controls.Add(Me.RbtnSale)
        Me.GroupBoxSaleReturn.Name = "GroupBoxSaleReturn"
        Me.GroupBoxSaleReturn.TabStop = False
        '
        'RbtnReturn
        '
        resources.ApplyResources(Me.RbtnReturn, "RbtnReturn")
        Me.RbtnReturn.ForeColor = System.Drawing.Color.Red
        Me.RbtnReturn.Name = "RbtnReturn"
        Me.RbtnReturn.UseVisualStyleBackColor = True
        '
        'RbtnSale
        '
        resources.ApplyResources(Me.RbtnSale, "RbtnSale")
        Me.RbtnSale.Checked = True
        Me.RbtnSale.Name = "RbtnSale"
        Me.RbtnSale.TabStop = True
        Me.RbtnSale.UseVisualStyleBackColor = True
        '
        'PanelSettl
        '
        Me.PanelSettl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSettl.Controls.Add(Me.Label8)
        Me.PanelSettl.Controls.Add(Me.grdSettlment)
        resources.ApplyResources(Me.PanelSettl, "PanelSettl")
        Me.PanelSettl.Name = "PanelSettl"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'grdSettlment
        '
        Me.grdSettlment.AllowUserToAddRows = False
        Me.grdSettlment.AllowUserToResizeRows = False
        Me.grdSettlment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSettlment.ColumnHeadersVisible = False
        Me.grdSettlment.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        resources.ApplyResources(Me.grdSettlment, "grdSettlment")
        Me.grdSettlment.MultiSelect = False
        Me.grdSettlment.Name = "grdSettlment"
        Me.grdSettlment.RowHeadersVisible = False
        Me.grdSettlment.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'PanelTotals
        '
        resources.ApplyResources(Me.PanelTotals, "PanelTotals")
        Me.PanelTotals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTotals.Controls.Add(Me.txtGlobalDisc)
        Me.PanelTotals.Controls.Add(Me.lblTotalTTCusd)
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
        Me.PanelTotals.Name = "PanelTotals"
        '
        'txtGlobalDisc
        '
        Me.txtGlobalDisc.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtGlobalDisc, "txtGlobalDisc")
        Me.txtGlobalDisc.Name = "txtGlobalDisc"
        Me.txtGlobalDisc.ReadOnly = True
        Me.txtGlobalDisc.TabStop = False
        '
        'lblTotalTTCusd
        '
        resources.ApplyResources(Me.lblTotalTTCusd, "lblTotalTTCusd")
        Me.lblTotalTTCusd.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalTTCusd.Name = "lblTotalTTCusd"
        '
        'btnSettlement
        '
        Me.btnSettlement.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnSettlement, "btnSettlement")
        Me.btnSettlement.ForeColor = System.Drawing.Color.Blue
        Me.btnSettlement.Image = My.Resources.Resources.Settlement1
        Me.btnSettlement.Name = "btnSettlement"
        Me.btnSettlement.UseVisualStyleBackColor = False
        '
        'btnHold
        '
        resources.ApplyResources(Me.btnHold, "btnHold")
        Me.btnHold.BackColor = System.Drawing.SystemColors.Control
        Me.btnHold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHold.Image = My.Resources.Resources.Hold
        Me.btnHold.Name = "btnHold"
        Me.btnHold.TabStop = False
        Me.btnHold.UseVisualStyleBackColor = True
        '
        'btnTreatment
        '
        resources.ApplyResources(Me.btnTreatment, "btnTreatment")
        Me.btnTreatment.Image = My.Resources.Resources.NSSF
        Me.btnTreatment.Name = "btnTreatment"
        Me.btnTreatment.TabStop = False
        Me.btnTreatment.UseVisualStyleBackColor = True
        '
        'btnAlternative
        '
        resources.ApplyResources(Me.btnAlternative, "btnAlternative")
        Me.btnAlternative.Image = My.Resources.Resources.x
        Me.btnAlternative.Name = "btnAlternative"
        Me.btnAlternative.TabStop = False
        Me.btnAlternative.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Name = "btnNew"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        resources.ApplyResources(Me.btnModify, "btnModify")
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Name = "btnModify"
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnViewList
        '
        resources.ApplyResources(Me.btnViewList, "btnViewList")
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.PanelClientInfo)
        Me.Panel8.Controls.Add(Me.txtPhoneNo)
        Me.Panel8.Controls.Add(Me.lblAddress)
        Me.Panel8.Controls.Add(Me.txtAddress)
        Me.Panel8.Controls.Add(Me.txtClientName)
        Me.Panel8.Controls.Add(Me.lblTitle)
        Me.Panel8.Controls.Add(Me.cboProforma)
        Me.Panel8.Controls.Add(Me.btnOpenProforma)
        Me.Panel8.Controls.Add(Me.btnSaveAsJournal)
        Me.Panel8.Controls.Add(Me.btnRenumbering)
        Me.Panel8.Controls.Add(Me.txtSalesmanName)
        Me.Panel8.Controls.Add(Me.lblDelivery)
        Me.Panel8.Controls.Add(Me.txtDate)
        Me.Panel8.Controls.Add(Me.lblDate)
        Me.Panel8.Controls.Add(Me.lblClient)
        Me.Panel8.Controls.Add(Me.btnSalesman)
        Me.Panel8.Controls.Add(Me.txtEmpName)
        Me.Panel8.Controls.Add(Me.txtEmpNo)
        Me.Panel8.Controls.Add(Me.btnEmpList)
        Me.Panel8.Controls.Add(Me.txtWareName)
        Me.Panel8.Controls.Add(Me.txtBillRef)
        Me.Panel8.Controls.Add(Me.txtRate)
        Me.Panel8.Controls.Add(Me.lblRate)
        Me.Panel8.Controls.Add(Me.txtOrgNo)
        Me.Panel8.Controls.Add(Me.btnAddClient)
        Me.Panel8.Controls.Add(Me.cboCurrency)
        Me.Panel8.Controls.Add(Me.lblCurrency)
        Me.Panel8.Controls.Add(Me.txtClientNo)
        Me.Panel8.Controls.Add(Me.txtInvNo)
        Me.Panel8.Controls.Add(Me.lblSlash)
        Me.Panel8.Controls.Add(Me.btnClientsList)
        Me.Panel8.Controls.Add(Me.txtInvYear)
        Me.Panel8.Controls.Add(Me.txtSalesmanNo)
        Me.Panel8.Controls.Add(Me.txtClientName2)
        Me.Panel8.Controls.Add(Me.lblPhone)
        Me.Panel8.Name = "Panel8"
        '
        'PanelClientInfo
        '
        Me.PanelClientInfo.Controls.Add(Me.txtFinancialNo)
        Me.PanelClientInfo.Controls.Add(Me.txtAge)
        Me.PanelClientInfo.Controls.Add(Me.txtBillProduct)
        Me.PanelClientInfo.Controls.Add(Me.Label7)
        Me.PanelClientInfo.Controls.Add(Me.Label5)
        Me.PanelClientInfo.Controls.Add(Me.lblScriptNo)
        resources.ApplyResources(Me.PanelClientInfo, "PanelClientInfo")
        Me.PanelClientInfo.Name = "PanelClientInfo"
        '
        'txtFinancialNo
        '
        Me.txtFinancialNo.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtFinancialNo, "txtFinancialNo")
        Me.txtFinancialNo.Name = "txtFinancialNo"
        Me.txtFinancialNo.ReadOnly = True
        Me.txtFinancialNo.TabStop = False
        '
        'txtAge
        '
        Me.txtAge.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtAge, "txtAge")
        Me.txtAge.Name = "txtAge"
        Me.txtAge.ReadOnly = True
        Me.txtAge.TabStop = False
        '
        'txtBillProduct
        '
        Me.txtBillProduct.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtBillProduct, "txtBillProduct")
        Me.txtBillProduct.Name = "txtBillProduct"
        Me.txtBillProduct.ReadOnly = True
        Me.txtBillProduct.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lblScriptNo
        '
        resources.ApplyResources(Me.lblScriptNo, "lblScriptNo")
        Me.lblScriptNo.Name = "lblScriptNo"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtPhoneNo, "txtPhoneNo")
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.ReadOnly = True
        Me.txtPhoneNo.TabStop = False
        '
        'lblAddress
        '
        resources.ApplyResources(Me.lblAddress, "lblAddress")
        Me.lblAddress.Name = "lblAddress"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtAddress, "txtAddress")
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.TabStop = False
        '
        'cboProforma
        '
        Me.cboProforma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProforma.DropDownWidth = 220
        Me.cboProforma.FormattingEnabled = True
        resources.ApplyResources(Me.cboProforma, "cboProforma")
        Me.cboProforma.Name = "cboProforma"
        '
        'btnOpenProforma
        '
        resources.ApplyResources(Me.btnOpenProforma, "btnOpenProforma")
        Me.btnOpenProforma.Name = "btnOpenProforma"
        Me.btnOpenProforma.UseVisualStyleBackColor = True
        '
        'btnSaveAsJournal
        '
        resources.ApplyResources(Me.btnSaveAsJournal, "btnSaveAsJournal")
        Me.btnSaveAsJournal.Name = "btnSaveAsJournal"
        Me.btnSaveAsJournal.UseVisualStyleBackColor = True
        '
        'btnRenumbering
        '
        resources.ApplyResources(Me.btnRenumbering, "btnRenumbering")
        Me.btnRenumbering.Name = "btnRenumbering"
        Me.btnRenumbering.UseVisualStyleBackColor = True
        '
        'txtSalesmanName
        '
        resources.ApplyResources(Me.txtSalesmanName, "txtSalesmanName")
        Me.txtSalesmanName.BackColor = System.Drawing.SystemColors.Control
        Me.txtSalesmanName.Name = "txtSalesmanName"
        Me.txtSalesmanName.ReadOnly = True
        Me.txtSalesmanName.TabStop = False
        '
        'lblDelivery
        '
        resources.ApplyResources(Me.lblDelivery, "lblDelivery")
        Me.lblDelivery.Name = "lblDelivery"
        '
        'lblClient
        '
        resources.ApplyResources(Me.lblClient, "lblClient")
        Me.lblClient.Name = "lblClient"
        '
        'btnSalesman
        '
        resources.ApplyResources(Me.btnSalesman, "btnSalesman")
        Me.btnSalesman.Name = "btnSalesman"
        Me.btnSalesman.UseVisualStyleBackColor = True
        '
        'txtEmpName
        '
        Me.txtEmpName.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtEmpName, "txtEmpName")
        Me.txtEmpName.Name = "txtEmpName"
        Me.txtEmpName.ReadOnly = True
        Me.txtEmpName.TabStop = False
        '
        'txtEmpNo
        '
        resources.ApplyResources(Me.txtEmpNo, "txtEmpNo")
        Me.txtEmpNo.Name = "txtEmpNo"
        Me.txtEmpNo.ReadOnly = True
        Me.txtEmpNo.TabStop = False
        '
        'btnEmpList
        '
        resources.ApplyResources(Me.btnEmpList, "btnEmpList")
        Me.btnEmpList.Name = "btnEmpList"
        Me.btnEmpList.UseVisualStyleBackColor = True
        '
        'txtWareName
        '
        resources.ApplyResources(Me.txtWareName, "txtWareName")
        Me.txtWareName.BackColor = System.Drawing.SystemColors.Control
        Me.txtWareName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWareName.Cursor = System.Windows.Forms.Cursors.No
        Me.txtWareName.ForeColor = System.Drawing.Color.Blue
        Me.txtWareName.Name = "txtWareName"
        Me.txtWareName.ReadOnly = True
        Me.txtWareName.TabStop = False
        '
        'txtBillRef
        '
        resources.ApplyResources(Me.txtBillRef, "txtBillRef")
        Me.txtBillRef.BackColor = System.Drawing.SystemColors.Control
        Me.txtBillRef.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBillRef.Cursor = System.Windows.Forms.Cursors.No
        Me.txtBillRef.ForeColor = System.Drawing.Color.Blue
        Me.txtBillRef.Name = "txtBillRef"
        Me.txtBillRef.ReadOnly = True
        Me.txtBillRef.TabStop = False
        '
        'txtRate
        '
        resources.ApplyResources(Me.txtRate, "txtRate")
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.TabStop = False
        '
        'lblRate
        '
        resources.ApplyResources(Me.lblRate, "lblRate")
        Me.lblRate.Name = "lblRate"
        '
        'txtOrgNo
        '
        resources.ApplyResources(Me.txtOrgNo, "txtOrgNo")
        Me.txtOrgNo.Name = "txtOrgNo"
        Me.txtOrgNo.ReadOnly = True
        Me.txtOrgNo.TabStop = False
        '
        'btnAddClient
        '
        resources.ApplyResources(Me.btnAddClient, "btnAddClient")
        Me.btnAddClient.Name = "btnAddClient"
        Me.btnAddClient.UseCompatibleTextRendering = True
        Me.btnAddClient.UseVisualStyleBackColor = True
        '
        'txtClientNo
        '
        resources.ApplyResources(Me.txtClientNo, "txtClientNo")
        Me.txtClientNo.Name = "txtClientNo"
        Me.txtClientNo.ReadOnly = True
        Me.txtClientNo.TabStop = False
        '
        'txtSalesmanNo
        '
        resources.ApplyResources(Me.txtSalesmanNo, "txtSalesmanNo")
        Me.txtSalesmanNo.Name = "txtSalesmanNo"
        Me.txtSalesmanNo.ReadOnly = True
        Me.txtSalesmanNo.TabStop = False
        '
        'txtClientName2
        '
        Me.txtClientName2.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtClientName2, "txtClientName2")
        Me.txtClientName2.Name = "txtClientName2"
        Me.txtClientName2.ReadOnly = True
        Me.txtClientName2.TabStop = False
        '
        'lblPhone
        '
        resources.ApplyResources(Me.lblPhone, "lblPhone")
        Me.lblPhone.Name = "lblPhone"
        '
        'btnPayTerms
        '
        resources.ApplyResources(Me.btnPayTerms, "btnPayTerms")
        Me.btnPayTerms.Name = "btnPayTerms"
        Me.btnPayTerms.UseVisualStyleBackColor = True
        '
        'txtCoverage
        '
        Me.txtCoverage.BackColor = System.Drawing.SystemColors.Control
        Me.txtCoverage.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtCoverage, "txtCoverage")
        Me.txtCoverage.ForeColor = System.Drawing.Color.Red
        Me.txtCoverage.Name = "txtCoverage"
        Me.txtCoverage.ReadOnly = True
        '
        'txtRemarks
        '
        Me.txtRemarks.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRemarks, "txtRemarks")
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.ReadOnly = True
        Me.txtRemarks.TabStop = False
        '
        'lblProduct
        '
        resources.ApplyResources(Me.lblProduct, "lblProduct")
        Me.lblProduct.Name = "lblProduct"
        '
        'grdDetails
        '
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToResizeRows = False
        resources.ApplyResources(Me.grdDetails, "grdDetails")
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDetails.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdDetails.MultiSelect = False
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.ReadOnly = True
        Me.grdDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetails.ShowCellErrors = False
        Me.grdDetails.ShowCellToolTips = False
        Me.grdDetails.ShowEditingIcon = False
        Me.grdDetails.ShowRowErrors = False
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnRemarks)
        Me.Panel1.Controls.Add(Me.btnDiscExclude)
        Me.Panel1.Controls.Add(Me.btnSettlement)
        Me.Panel1.Controls.Add(Me.PanelQtyItems)
        Me.Panel1.Controls.Add(Me.btnSearchSN)
        Me.Panel1.Controls.Add(Me.btnPayTerms)
        Me.Panel1.Controls.Add(Me.txtRemarks)
        Me.Panel1.Controls.Add(Me.btnRecommendList)
        Me.Panel1.Controls.Add(Me.ckBxWSale)
        Me.Panel1.Controls.Add(Me.PanelSaleProfit)
        Me.Panel1.Controls.Add(Me.txtQtyStock)
        Me.Panel1.Controls.Add(Me.PanelSaleDisc)
        Me.Panel1.Controls.Add(Me.btnImport)
        Me.Panel1.Controls.Add(Me.lblContra)
        Me.Panel1.Controls.Add(Me.lblMessage)
        Me.Panel1.Controls.Add(Me.lblTotalRest)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnDelReturn)
        Me.Panel1.Controls.Add(Me.cboImportReturn)
        Me.Panel1.Controls.Add(Me.txtCoverage)
        Me.Panel1.Controls.Add(Me.PanelSettl)
        Me.Panel1.Controls.Add(Me.PanelTotals)
        Me.Panel1.Controls.Add(Me.lblProduct)
        Me.Panel1.Name = "Panel1"
        '
        'btnRemarks
        '
        resources.ApplyResources(Me.btnRemarks, "btnRemarks")
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'btnDiscExclude
        '
        Me.btnDiscExclude.Image = My.Resources.Resources.Disc
        resources.ApplyResources(Me.btnDiscExclude, "btnDiscExclude")
        Me.btnDiscExclude.Name = "btnDiscExclude"
        Me.btnDiscExclude.UseVisualStyleBackColor = True
        '
        'PanelQtyItems
        '
        Me.PanelQtyItems.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelQtyItems.Controls.Add(Me.txtTotQty)
        Me.PanelQtyItems.Controls.Add(Me.txtTotItems)
        Me.PanelQtyItems.Controls.Add(Me.lblTotQty)
        Me.PanelQtyItems.Controls.Add(Me.lblTotItems)
        resources.ApplyResources(Me.PanelQtyItems, "PanelQtyItems")
        Me.PanelQtyItems.Name = "PanelQtyItems"
        '
        'btnSearchSN
        '
        resources.ApplyResources(Me.btnSearchSN, "btnSearchSN")
        Me.btnSearchSN.Name = "btnSearchSN"
        Me.btnSearchSN.UseVisualStyleBackColor = True
        '
        'btnRecommendList
        '
        resources.ApplyResources(Me.btnRecommendList, "btnRecommendList")
        Me.btnRecommendList.Name = "btnRecommendList"
        Me.btnRecommendList.UseVisualStyleBackColor = True
        '
        'ckBxWSale
        '
        resources.ApplyResources(Me.ckBxWSale, "ckBxWSale")
        Me.ckBxWSale.Name = "ckBxWSale"
        Me.ckBxWSale.UseVisualStyleBackColor = True
        '
        'PanelSaleProfit
        '
        resources.ApplyResources(Me.PanelSaleProfit, "PanelSaleProfit")
        Me.PanelSaleProfit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSaleProfit.Controls.Add(Me.lblProfitPer)
        Me.PanelSaleProfit.Controls.Add(Me.lblProfit)
        Me.PanelSaleProfit.Controls.Add(Me.txtProfit)
        Me.PanelSaleProfit.Name = "PanelSaleProfit"
        '
        'lblProfitPer
        '
        resources.ApplyResources(Me.lblProfitPer, "lblProfitPer")
        Me.lblProfitPer.ForeColor = System.Drawing.Color.Blue
        Me.lblProfitPer.Name = "lblProfitPer"
        '
        'txtQtyStock
        '
        resources.ApplyResources(Me.txtQtyStock, "txtQtyStock")
        Me.txtQtyStock.BackColor = System.Drawing.SystemColors.Control
        Me.txtQtyStock.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtQtyStock.ForeColor = System.Drawing.Color.Black
        Me.txtQtyStock.Name = "txtQtyStock"
        Me.txtQtyStock.ReadOnly = True
        Me.txtQtyStock.TabStop = False
        '
        'PanelSaleDisc
        '
        resources.ApplyResources(Me.PanelSaleDisc, "PanelSaleDisc")
        Me.PanelSaleDisc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSaleDisc.Controls.Add(Me.lblDiscPer)
        Me.PanelSaleDisc.Controls.Add(Me.txtDisc)
        Me.PanelSaleDisc.Controls.Add(Me.txtRealTot)
        Me.PanelSaleDisc.Controls.Add(Me.lblRealTot)
        Me.PanelSaleDisc.Controls.Add(Me.lblDisc)
        Me.PanelSaleDisc.Name = "PanelSaleDisc"
        '
        'lblDiscPer
        '
        resources.ApplyResources(Me.lblDiscPer, "lblDiscPer")
        Me.lblDiscPer.ForeColor = System.Drawing.Color.Red
        Me.lblDiscPer.Name = "lblDiscPer"
        '
        'txtDisc
        '
        Me.txtDisc.BackColor = System.Drawing.SystemColors.Control
        Me.txtDisc.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtDisc, "txtDisc")
        Me.txtDisc.ForeColor = System.Drawing.Color.Red
        Me.txtDisc.Name = "txtDisc"
        Me.txtDisc.ReadOnly = True
        Me.txtDisc.TabStop = False
        '
        'txtRealTot
        '
        Me.txtRealTot.BackColor = System.Drawing.SystemColors.Control
        Me.txtRealTot.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtRealTot, "txtRealTot")
        Me.txtRealTot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtRealTot.Name = "txtRealTot"
        Me.txtRealTot.ReadOnly = True
        Me.txtRealTot.TabStop = False
        '
        'lblRealTot
        '
        resources.ApplyResources(Me.lblRealTot, "lblRealTot")
        Me.lblRealTot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRealTot.Name = "lblRealTot"
        '
        'lblDisc
        '
        resources.ApplyResources(Me.lblDisc, "lblDisc")
        Me.lblDisc.ForeColor = System.Drawing.Color.Red
        Me.lblDisc.Name = "lblDisc"
        '
        'btnImport
        '
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Name = "btnImport"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'lblContra
        '
        resources.ApplyResources(Me.lblContra, "lblContra")
        Me.lblContra.ForeColor = System.Drawing.Color.Red
        Me.lblContra.Name = "lblContra"
        '
        'lblMessage
        '
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Name = "lblMessage"
        '
        'lblTotalRest
        '
        resources.ApplyResources(Me.lblTotalRest, "lblTotalRest")
        Me.lblTotalRest.ForeColor = System.Drawing.Color.Red
        Me.lblTotalRest.Name = "lblTotalRest"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'btnDelReturn
        '
        resources.ApplyResources(Me.btnDelReturn, "btnDelReturn")
        Me.btnDelReturn.ForeColor = System.Drawing.Color.Red
        Me.btnDelReturn.Name = "btnDelReturn"
        Me.btnDelReturn.UseVisualStyleBackColor = True
        '
        'cboImportReturn
        '
        Me.cboImportReturn.FormattingEnabled = True
        resources.ApplyResources(Me.cboImportReturn, "cboImportReturn")
        Me.cboImportReturn.Name = "cboImportReturn"
        '
        'btnHistory
        '
        resources.ApplyResources(Me.btnHistory, "btnHistory")
        Me.btnHistory.BackColor = System.Drawing.SystemColors.Control
        Me.btnHistory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnHistory.Image = My.Resources.Resources.Rep
        Me.btnHistory.Name = "btnHistory"
        Me.btnHistory.TabStop = False
        Me.btnHistory.UseVisualStyleBackColor = True
        '
        'PanelSett
        '
        resources.ApplyResources(Me.PanelSett, "PanelSett")
        Me.PanelSett.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSett.Controls.Add(Me.btnCheck)
        Me.PanelSett.Controls.Add(Me.txtRetRate)
        Me.PanelSett.Controls.Add(Me.txtSettRate)
        Me.PanelSett.Controls.Add(Me.btnDiscount)
        Me.PanelSett.Controls.Add(Me.lblSettRate2)
        Me.PanelSett.Controls.Add(Me.lblSettRate1)
        Me.PanelSett.Controls.Add(Me.txtRetUS)
        Me.PanelSett.Controls.Add(Me.txtSettLL)
        Me.PanelSett.Controls.Add(Me.btnPayGift)
        Me.PanelSett.Controls.Add(Me.txtRetLL)
        Me.PanelSett.Controls.Add(Me.txtSettUS)
        Me.PanelSett.Controls.Add(Me.lblSettLL)
        Me.PanelSett.Controls.Add(Me.Label4)
        Me.PanelSett.Controls.Add(Me.btnCash)
        Me.PanelSett.Controls.Add(Me.cboRetCurr)
        Me.PanelSett.Controls.Add(Me.cboSettCurr)
        Me.PanelSett.Controls.Add(Me.lblSettAnd1)
        Me.PanelSett.Controls.Add(Me.btnPayPoints)
        Me.PanelSett.Controls.Add(Me.lblRetLL)
        Me.PanelSett.Controls.Add(Me.Label6)
        Me.PanelSett.Controls.Add(Me.lblSettAnd2)
        Me.PanelSett.Controls.Add(Me.btnCCD)
        Me.PanelSett.Name = "PanelSett"
        '
        'btnCheck
        '
        Me.btnCheck.Image = My.Resources.Resources.Check
        resources.ApplyResources(Me.btnCheck, "btnCheck")
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'txtRetRate
        '
        Me.txtRetRate.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRetRate, "txtRetRate")
        Me.txtRetRate.ForeColor = System.Drawing.Color.Red
        Me.txtRetRate.Name = "txtRetRate"
        Me.txtRetRate.ReadOnly = True
        Me.txtRetRate.TabStop = False
        '
        'txtSettRate
        '
        Me.txtSettRate.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSettRate, "txtSettRate")
        Me.txtSettRate.ForeColor = System.Drawing.Color.Blue
        Me.txtSettRate.Name = "txtSettRate"
        Me.txtSettRate.ReadOnly = True
        Me.txtSettRate.TabStop = False
        '
        'btnDiscount
        '
        Me.btnDiscount.Image = My.Resources.Resources.Disc
        resources.ApplyResources(Me.btnDiscount, "btnDiscount")
        Me.btnDiscount.Name = "btnDiscount"
        Me.btnDiscount.UseVisualStyleBackColor = True
        '
        'lblSettRate2
        '
        resources.ApplyResources(Me.lblSettRate2, "lblSettRate2")
        Me.lblSettRate2.ForeColor = System.Drawing.Color.Red
        Me.lblSettRate2.Name = "lblSettRate2"
        '
        'lblSettRate1
        '
        resources.ApplyResources(Me.lblSettRate1, "lblSettRate1")
        Me.lblSettRate1.ForeColor = System.Drawing.Color.Blue
        Me.lblSettRate1.Name = "lblSettRate1"
        '
        'txtRetUS
        '
        Me.txtRetUS.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRetUS, "txtRetUS")
        Me.txtRetUS.ForeColor = System.Drawing.Color.Red
        Me.txtRetUS.Name = "txtRetUS"
        Me.txtRetUS.ReadOnly = True
        Me.txtRetUS.TabStop = False
        '
        'txtSettLL
        '
        Me.txtSettLL.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSettLL, "txtSettLL")
        Me.txtSettLL.ForeColor = System.Drawing.Color.Blue
        Me.txtSettLL.Name = "txtSettLL"
        Me.txtSettLL.ReadOnly = True
        Me.txtSettLL.TabStop = False
        '
        'btnPayGift
        '
        resources.ApplyResources(Me.btnPayGift, "btnPayGift")
        Me.btnPayGift.Name = "btnPayGift"
        Me.btnPayGift.UseVisualStyleBackColor = True
        '
        'txtRetLL
        '
        Me.txtRetLL.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtRetLL, "txtRetLL")
        Me.txtRetLL.ForeColor = System.Drawing.Color.Red
        Me.txtRetLL.Name = "txtRetLL"
        Me.txtRetLL.ReadOnly = True
        Me.txtRetLL.TabStop = False
        '
        'txtSettUS
        '
        Me.txtSettUS.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSettUS, "txtSettUS")
        Me.txtSettUS.ForeColor = System.Drawing.Color.Blue
        Me.txtSettUS.Name = "txtSettUS"
        Me.txtSettUS.ReadOnly = True
        Me.txtSettUS.TabStop = False
        '
        'lblSettLL
        '
        resources.ApplyResources(Me.lblSettLL, "lblSettLL")
        Me.lblSettLL.ForeColor = System.Drawing.Color.Blue
        Me.lblSettLL.Name = "lblSettLL"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Name = "Label4"
        '
        'btnCash
        '
        Me.btnCash.Image = My.Resources.Resources.CASH2
        resources.ApplyResources(Me.btnCash, "btnCash")
        Me.btnCash.Name = "btnCash"
        Me.btnCash.UseVisualStyleBackColor = True
        '
        'cboRetCurr
        '
        Me.cboRetCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboRetCurr, "cboRetCurr")
        Me.cboRetCurr.ForeColor = System.Drawing.Color.Red
        Me.cboRetCurr.FormattingEnabled = True
        Me.cboRetCurr.Name = "cboRetCurr"
        '
        'cboSettCurr
        '
        Me.cboSettCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSettCurr, "cboSettCurr")
        Me.cboSettCurr.ForeColor = System.Drawing.Color.Blue
        Me.cboSettCurr.FormattingEnabled = True
        Me.cboSettCurr.Name = "cboSettCurr"
        '
        'lblSettAnd1
        '
        resources.ApplyResources(Me.lblSettAnd1, "lblSettAnd1")
        Me.lblSettAnd1.ForeColor = System.Drawing.Color.Blue
        Me.lblSettAnd1.Name = "lblSettAnd1"
        '
        'btnPayPoints
        '
        resources.ApplyResources(Me.btnPayPoints, "btnPayPoints")
        Me.btnPayPoints.Name = "btnPayPoints"
        Me.btnPayPoints.UseVisualStyleBackColor = True
        '
        'lblRetLL
        '
        resources.ApplyResources(Me.lblRetLL, "lblRetLL")
        Me.lblRetLL.ForeColor = System.Drawing.Color.Red
        Me.lblRetLL.Name = "lblRetLL"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Name = "Label6"
        '
        'lblSettAnd2
        '
        resources.ApplyResources(Me.lblSettAnd2, "lblSettAnd2")
        Me.lblSettAnd2.ForeColor = System.Drawing.Color.Red
        Me.lblSettAnd2.Name = "lblSettAnd2"
        '
        'btnCCD
        '
        Me.btnCCD.Image = My.Resources.Resources.CCD
        resources.ApplyResources(Me.btnCCD, "btnCCD")
        Me.btnCCD.Name = "btnCCD"
        Me.btnCCD.UseVisualStyleBackColor = True
        '
        'ckBxTreatment
        '
        resources.ApplyResources(Me.ckBxTreatment, "ckBxTreatment")
        Me.ckBxTreatment.Name = "ckBxTreatment"
        Me.ckBxTreatment.UseVisualStyleBackColor = True
        '
        'ckBxminiReceipt
        '
        resources.ApplyResources(Me.ckBxminiReceipt, "ckBxminiReceipt")
        Me.ckBxminiReceipt.Checked = True
        Me.ckBxminiReceipt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckBxminiReceipt.Name = "ckBxminiReceipt"
        Me.ckBxminiReceipt.UseVisualStyleBackColor = True
        '
        'lblSent
        '
        resources.ApplyResources(Me.lblSent, "lblSent")
        Me.lblSent.ForeColor = System.Drawing.Color.Blue
        Me.lblSent.Name = "lblSent"
        '
        'btnInteract
        '
        resources.ApplyResources(Me.btnInteract, "btnInteract")
        Me.btnInteract.Image = My.Resources.Resources.Interaction
        Me.btnInteract.Name = "btnInteract"
        Me.btnInteract.TabStop = False
        Me.btnInteract.UseVisualStyleBackColor = True
        '
        'txtMonthPosition
        '
        resources.ApplyResources(Me.txtMonthPosition, "txtMonthPosition")
        Me.txtMonthPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtMonthPosition.Name = "txtMonthPosition"
        Me.txtMonthPosition.ReadOnly = True
        Me.txtMonthPosition.TabStop = False
        '
        'btnNextMonth
        '
        resources.ApplyResources(Me.btnNextMonth, "btnNextMonth")
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnPreviousMonth
        '
        resources.ApplyResources(Me.btnPreviousMonth, "btnPreviousMonth")
        Me.btnPreviousMonth.Name = "btnPreviousMonth"
        Me.btnPreviousMonth.UseVisualStyleBackColor = True
        '
        'txtYearPosition
        '
        resources.ApplyResources(Me.txtYearPosition, "txtYearPosition")
        Me.txtYearPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtYearPosition.Name = "txtYearPosition"
        Me.txtYearPosition.ReadOnly = True
        Me.txtYearPosition.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'cboMonth
        '
        resources.ApplyResources(Me.cboMonth, "cboMonth")
        Me.cboMonth.BackColor = System.Drawing.SystemColors.Control
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Name = "cboMonth"
        '
        'btnDelivery
        '
        resources.ApplyResources(Me.btnDelivery, "btnDelivery")
        Me.btnDelivery.Image = My.Resources.Resources.Delivery
        Me.btnDelivery.Name = "btnDelivery"
        Me.btnDelivery.UseVisualStyleBackColor = True
        '
        'btnTables
        '
        resources.ApplyResources(Me.btnTables, "btnTables")
        Me.btnTables.Image = My.Resources.Resources.Table5
        Me.btnTables.Name = "btnTables"
        Me.btnTables.UseVisualStyleBackColor = True
        '
        'btnOffers
        '
        resources.ApplyResources(Me.btnOffers, "btnOffers")
        Me.btnOffers.ForeColor = System.Drawing.Color.Blue
        Me.btnOffers.Image = My.Resources.Resources.Disc
        Me.btnOffers.Name = "btnOffers"
        Me.btnOffers.TabStop = False
        Me.btnOffers.UseVisualStyleBackColor = True
        '
        'lblTotalWithVAT
        '
        resources.ApplyResources(Me.lblTotalWithVAT, "lblTotalWithVAT")
        Me.lblTotalWithVAT.Name = "lblTotalWithVAT"
        '
        'txtTotalWithVat
        '
        Me.txtTotalWithVat.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTotalWithVat, "txtTotalWithVat")
        Me.txtTotalWithVat.Name = "txtTotalWithVat"
        Me.txtTotalWithVat.ReadOnly = True
        '
        'PanelTouch
        '
        resources.ApplyResources(Me.PanelTouch, "PanelTouch")
        Me.PanelTouch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTouch.Controls.Add(Me.PanelItems)
        Me.PanelTouch.Controls.Add(Me.PanelCateg)
        Me.PanelTouch.Name = "PanelTouch"
        '
        'PanelItems
        '
        resources.ApplyResources(Me.PanelItems, "PanelItems")
        Me.PanelItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelItems.Controls.Add(Me.PanelSett)
        Me.PanelItems.Name = "PanelItems"
        '
        'PanelCateg
        '
        resources.ApplyResources(Me.PanelCateg, "PanelCateg")
        Me.PanelCateg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCateg.Name = "PanelCateg"
        '
        'btnUnsettlement
        '
        resources.ApplyResources(Me.btnUnsettlement, "btnUnsettlement")
        Me.btnUnsettlement.Image = My.Resources.Resources.CloseCash
        Me.btnUnsettlement.Name = "btnUnsettlement"
        Me.btnUnsettlement.UseVisualStyleBackColor = True
        '
        'ckBxVoucher
        '
        resources.ApplyResources(Me.ckBxVoucher, "ckBxVoucher")
        Me.ckBxVoucher.Name = "ckBxVoucher"
        Me.ckBxVoucher.UseVisualStyleBackColor = True
        '
        'btnTest
        '
        resources.ApplyResources(Me.btnTest, "btnTest")
        Me.btnTest.Image = My.Resources.Resources.cCholest
        Me.btnTest.Name = "btnTest"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Sale
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOffers)
        Me.Controls.Add(Me.btnHistory)
        Me.Controls.Add(Me.btnHold)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.btnTest)
        Me.Controls.Add(Me.btnUnsettlement)
        Me.Controls.Add(Me.btnDelivery)
        Me.Controls.Add(Me.btnTables)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.ckBxminiReceipt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnInteract)
        Me.Controls.Add(Me.btnAlternative)
        Me.Controls.Add(Me.btnNextMonth)
        Me.Controls.Add(Me.btnTreatment)
        Me.Controls.Add(Me.btnPreviousMonth)
        Me.Controls.Add(Me.GroupBoxSaleReturn)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cboMonth)
        Me.Controls.Add(Me.lblTotalWithVAT)
        Me.Controls.Add(Me.txtTotalWithVat)
        Me.Controls.Add(Me.lblSent)
        Me.Controls.Add(Me.ckBxTreatment)
        Me.Controls.Add(Me.PanelTouch)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.txtYearPosition)
        Me.Controls.Add(Me.txtMonthPosition)
        Me.Controls.Add(Me.ckBxVoucher)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Sale"
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSaleReturn.ResumeLayout(False)
        Me.GroupBoxSaleReturn.PerformLayout()
        Me.PanelSettl.ResumeLayout(False)
        Me.PanelSettl.PerformLayout()
        CType(Me.grdSettlment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTotals.ResumeLayout(False)
        Me.PanelTotals.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.PanelClientInfo.ResumeLayout(False)
        Me.PanelClientInfo.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelQtyItems.ResumeLayout(False)
        Me.PanelQtyItems.PerformLayout()
        Me.PanelSaleProfit.ResumeLayout(False)
        Me.PanelSaleProfit.PerformLayout()
        Me.PanelSaleDisc.ResumeLayout(False)
        Me.PanelSaleDisc.PerformLayout()
        Me.PanelSett.ResumeLayout(False)
        Me.PanelSett.PerformLayout()
        Me.PanelTouch.ResumeLayout(False)
        Me.PanelItems.ResumeLayout(False)
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

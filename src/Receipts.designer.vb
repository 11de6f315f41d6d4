Partial Class Receipts
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim cboInvCurr As System.Windows.Forms.ComboBox
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Receipts))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.btnClientsList = New System.Windows.Forms.Button
        Me.lblSlash = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnViewList = New System.Windows.Forms.Button
        Me.txtInvYear = New System.Windows.Forms.TextBox
        Me.txtClientNo = New System.Windows.Forms.TextBox
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.txtClientName2 = New System.Windows.Forms.TextBox
        Me.lblEmpName = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.lblNote = New System.Windows.Forms.Label
        Me.btnRenumbering = New System.Windows.Forms.Button
        Me.btnSalesMan = New System.Windows.Forms.Button
        Me.txtSalesmanName = New System.Windows.Forms.TextBox
        Me.txtReference = New System.Windows.Forms.TextBox
        Me.txtOrgNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtRecDate = New System.Windows.Forms.DateTimePicker
        Me.txtSalesmanNo = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.txtTotalNet = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblLL2 = New System.Windows.Forms.Label
        Me.nupGlobalDisc = New System.Windows.Forms.NumericUpDown
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblGlobalDisc = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblLL1 = New System.Windows.Forms.Label
        Me.txtAmountCloseto = New System.Windows.Forms.TextBox
        Me.lblPayAmountClose = New System.Windows.Forms.Label
        Me.lblLL0 = New System.Windows.Forms.Label
        Me.txtTotalRest = New System.Windows.Forms.TextBox
        Me.lblTotalRest = New System.Windows.Forms.Label
        Me.lblRestLL = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PanelSett = New System.Windows.Forms.Panel
        Me.btnUnpaid = New System.Windows.Forms.Button
        Me.btnCheck = New System.Windows.Forms.Button
        Me.txtRetRate = New System.Windows.Forms.TextBox
        Me.txtSettRate = New System.Windows.Forms.TextBox
        Me.btndiscount = New System.Windows.Forms.Button
        Me.lblSettRate2 = New System.Windows.Forms.Label
        Me.lblSettRate1 = New System.Windows.Forms.Label
        Me.txtRetUS = New System.Windows.Forms.TextBox
        Me.txtSettLL = New System.Windows.Forms.TextBox
        Me.btnPayGift = New System.Windows.Forms.Button
        Me.txtRetLL = New System.Windows.Forms.TextBox
        Me.txtSettUS = New System.Windows.Forms.TextBox
        Me.lblSettLL = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnCash = New System.Windows.Forms.Button
        Me.cboRetCurr = New System.Windows.Forms.ComboBox
        Me.cboSettCurr = New System.Windows.Forms.ComboBox
        Me.lblSettAnd1 = New System.Windows.Forms.Label
        Me.btnPayPoints = New System.Windows.Forms.Button
        Me.lblRetLL = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblSettAnd2 = New System.Windows.Forms.Label
        Me.btnCCD = New System.Windows.Forms.Button
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.grdSettlment = New System.Windows.Forms.DataGridView
        Me.btnSettlement = New System.Windows.Forms.Button
        Me.txtClientName = New System.Windows.Forms.TextBox
        Me.txtInvNo = New System.Windows.Forms.TextBox
        Me.grdDate = New System.Windows.Forms.DataGridView
        Me.btnPaidNothing = New System.Windows.Forms.Button
        Me.btnPaidAll = New System.Windows.Forms.Button
        Me.grdRecDetails = New System.Windows.Forms.DataGridView
        Me.lblPaidInvoices = New System.Windows.Forms.Label
        Me.btnUnpaidINV = New System.Windows.Forms.Button
        Me.btnViewSale = New System.Windows.Forms.Button
        Me.lblUnpaidInvoices = New System.Windows.Forms.Label
        Me.GrBoxUnpaidInv = New System.Windows.Forms.GroupBox
        Me.RbtnOnly = New System.Windows.Forms.RadioButton
        Me.RbtnAll = New System.Windows.Forms.RadioButton
        Me.grBxDownPayment = New System.Windows.Forms.GroupBox
        Me.rBtnDowPayment = New System.Windows.Forms.RadioButton
        Me.rBtnInvoices = New System.Windows.Forms.RadioButton
        Me.btnRemarks = New System.Windows.Forms.Button
        cboInvCurr = New System.Windows.Forms.ComboBox
        Me.Panel8.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelSett.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.grdSettlment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdRecDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrBoxUnpaidInv.SuspendLayout()
        Me.grBxDownPayment.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboInvCurr
        '
        cboInvCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(cboInvCurr, "cboInvCurr")
        cboInvCurr.FormattingEnabled = True
        cboInvCurr.Name = "cboInvCurr"
        AddHandler cboInvCurr.SelectedValueChanged, AddressOf Me.cboInvCurr_SelectedValueChanged
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtRecordPosition, "txtRecordPosition")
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
        'btnClientsList
        '
        Me.btnClientsList.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnClientsList, "btnClientsList")
        Me.btnClientsList.Name = "btnClientsList"
        Me.btnClientsList.UseVisualStyleBackColor = True
        '
        'lblSlash
        '
        resources.ApplyResources(Me.lblSlash, "lblSlash")
        Me.lblSlash.Name = "lblSlash"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        resources.ApplyResources(Me.btnNew, "btnNew")
        Me.btnNew.Name = "btnNew"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        resources.ApplyResources(Me.btnModify, "btnModify")
        Me.btnModify.Name = "btnModify"
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnViewList
        '
        Me.btnViewList.Image = My.Resources.Resources.viewls
        resources.ApplyResources(Me.btnViewList, "btnViewList")
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'txtInvYear
        '
        Me.txtInvYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtInvYear, "txtInvYear")
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.TabStop = False
        '
        'txtClientNo
        '
        resources.ApplyResources(Me.txtClientNo, "txtClientNo")
        Me.txtClientNo.Name = "txtClientNo"
        Me.txtClientNo.ReadOnly = True
        Me.txtClientNo.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Controls.Add(Me.txtClientName2)
        Me.Panel8.Controls.Add(Me.lblEmpName)
        Me.Panel8.Controls.Add(Me.btnSave)
        Me.Panel8.Controls.Add(Me.txtNote)
        Me.Panel8.Controls.Add(Me.lblNote)
        Me.Panel8.Controls.Add(Me.btnRenumbering)
        Me.Panel8.Controls.Add(Me.btnSalesMan)
        Me.Panel8.Controls.Add(Me.txtSalesmanName)
        Me.Panel8.Controls.Add(Me.txtReference)
        Me.Panel8.Controls.Add(Me.txtOrgNo)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.cboCurrency)
        Me.Panel8.Controls.Add(Me.lblDate)
        Me.Panel8.Controls.Add(Me.lblCurrency)
        Me.Panel8.Controls.Add(Me.txtRate)
        Me.Panel8.Controls.Add(Me.lblRate)
        Me.Panel8.Controls.Add(Me.txtClientNo)
        Me.Panel8.Controls.Add(Me.lblTitle)
        Me.Panel8.Controls.Add(Me.txtRecDate)
        Me.Panel8.Controls.Add(Me.txtSalesmanNo)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'txtClientName2
        '
        Me.txtClientName2.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtClientName2, "txtClientName2")
        Me.txtClientName2.Name = "txtClientName2"
        Me.txtClientName2.ReadOnly = True
        Me.txtClientName2.TabStop = False
        '
        'lblEmpName
        '
        resources.ApplyResources(Me.lblEmpName, "lblEmpName")
        Me.lblEmpName.Name = "lblEmpName"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtNote, "txtNote")
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.TabStop = False
        '
        'lblNote
        '
        resources.ApplyResources(Me.lblNote, "lblNote")
        Me.lblNote.Name = "lblNote"
        '
        'btnRenumbering
        '
        resources.ApplyResources(Me.btnRenumbering, "btnRenumbering")
        Me.btnRenumbering.Name = "btnRenumbering"
        Me.btnRenumbering.UseVisualStyleBackColor = True
        '
        'btnSalesMan
        '
        Me.btnSalesMan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnSalesMan, "btnSalesMan")
        Me.btnSalesMan.Name = "btnSalesMan"
        Me.btnSalesMan.UseVisualStyleBackColor = True
        '
        'txtSalesmanName
        '
        Me.txtSalesmanName.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSalesmanName, "txtSalesmanName")
        Me.txtSalesmanName.Name = "txtSalesmanName"
        Me.txtSalesmanName.ReadOnly = True
        Me.txtSalesmanName.TabStop = False
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtReference, "txtReference")
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        '
        'txtOrgNo
        '
        resources.ApplyResources(Me.txtOrgNo, "txtOrgNo")
        Me.txtOrgNo.Name = "txtOrgNo"
        Me.txtOrgNo.ReadOnly = True
        Me.txtOrgNo.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCurrency, "cboCurrency")
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Name = "cboCurrency"
        '
        'lblDate
        '
        resources.ApplyResources(Me.lblDate, "lblDate")
        Me.lblDate.Name = "lblDate"
        '
        'lblCurrency
        '
        resources.ApplyResources(Me.lblCurrency, "lblCurrency")
        Me.lblCurrency.Name = "lblCurrency"
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtRate, "txtRate")
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.TabStop = False
        '
        'lblRate
        '
        resources.ApplyResources(Me.lblRate, "lblRate")
        Me.lblRate.Name = "lblRate"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'txtRecDate
        '
        resources.ApplyResources(Me.txtRecDate, "txtRecDate")
        Me.txtRecDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtRecDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtRecDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtRecDate.Name = "txtRecDate"
        '
        'txtSalesmanNo
        '
        resources.ApplyResources(Me.txtSalesmanNo, "txtSalesmanNo")
        Me.txtSalesmanNo.Name = "txtSalesmanNo"
        Me.txtSalesmanNo.ReadOnly = True
        Me.txtSalesmanNo.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.txtTotalNet)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.lblLL2)
        Me.Panel6.Controls.Add(Me.nupGlobalDisc)
        Me.Panel6.Controls.Add(Me.txtTotal)
        Me.Panel6.Controls.Add(Me.lblTotal)
        Me.Panel6.Controls.Add(Me.lblGlobalDisc)
        Me.Panel6.Controls.Add(Me.Label9)
        Me.Panel6.Controls.Add(Me.lblLL1)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
        '
        'txtTotalNet
        '
        Me.txtTotalNet.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTotalNet, "txtTotalNet")
        Me.txtTotalNet.Name = "txtTotalNet"
        Me.txtTotalNet.ReadOnly = True
        Me.txtTotalNet.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblLL2
        '
        resources.ApplyResources(Me.lblLL2, "lblLL2")
        Me.lblLL2.Name = "lblLL2"
        '
        'nupGlobalDisc
        '
        Me.nupGlobalDisc.DecimalPlaces = 2
        resources.ApplyResources(Me.nupGlobalDisc, "nupGlobalDisc")
        Me.nupGlobalDisc.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupGlobalDisc.Name = "nupGlobalDisc"
        Me.nupGlobalDisc.TabStop = False
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtTotal, "txtTotal")
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.TabStop = False
        '
        'lblTotal
        '
        resources.ApplyResources(Me.lblTotal, "lblTotal")
        Me.lblTotal.Name = "lblTotal"
        '
        'lblGlobalDisc
        '
        resources.ApplyResources(Me.lblGlobalDisc, "lblGlobalDisc")
        Me.lblGlobalDisc.Name = "lblGlobalDisc"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'lblLL1
        '
        resources.ApplyResources(Me.lblLL1, "lblLL1")
        Me.lblLL1.Name = "lblLL1"
        '
        'txtAmountCloseto
        '
        Me.txtAmountCloseto.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtAmountCloseto, "txtAmountCloseto")
        Me.txtAmountCloseto.Name = "txtAmountCloseto"
        Me.txtAmountCloseto.TabStop = False
        '
        'lblPayAmountClose
        '
        resources.ApplyResources(Me.lblPayAmountClose, "lblPayAmountClose")
        Me.lblPayAmountClose.Name = "lblPayAmountClose"
        '
        'lblLL0
        '
        resources.ApplyResources(Me.lblLL0, "lblLL0")
        Me.lblLL0.Name = "lblLL0"
        '
        'txtTotalRest
        '
        Me.txtTotalRest.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotalRest.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtTotalRest, "txtTotalRest")
        Me.txtTotalRest.ForeColor = System.Drawing.Color.Red
        Me.txtTotalRest.Name = "txtTotalRest"
        Me.txtTotalRest.ReadOnly = True
        Me.txtTotalRest.TabStop = False
        '
        'lblTotalRest
        '
        resources.ApplyResources(Me.lblTotalRest, "lblTotalRest")
        Me.lblTotalRest.ForeColor = System.Drawing.Color.Red
        Me.lblTotalRest.Name = "lblTotalRest"
        '
        'lblRestLL
        '
        resources.ApplyResources(Me.lblRestLL, "lblRestLL")
        Me.lblRestLL.ForeColor = System.Drawing.Color.Red
        Me.lblRestLL.Name = "lblRestLL"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PanelSett)
        Me.Panel1.Controls.Add(Me.txtAmountCloseto)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.lblTotItems)
        Me.Panel1.Controls.Add(Me.lblPayAmountClose)
        Me.Panel1.Controls.Add(Me.txtTotalRest)
        Me.Panel1.Controls.Add(Me.txtTotItems)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.lblLL0)
        Me.Panel1.Controls.Add(Me.lblRestLL)
        Me.Panel1.Controls.Add(Me.lblTotalRest)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'PanelSett
        '
        Me.PanelSett.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelSett.Controls.Add(Me.btnUnpaid)
        Me.PanelSett.Controls.Add(Me.btnCheck)
        Me.PanelSett.Controls.Add(Me.txtRetRate)
        Me.PanelSett.Controls.Add(Me.txtSettRate)
        Me.PanelSett.Controls.Add(Me.btndiscount)
        Me.PanelSett.Controls.Add(Me.lblSettRate2)
        Me.PanelSett.Controls.Add(Me.lblSettRate1)
        Me.PanelSett.Controls.Add(Me.txtRetUS)
        Me.PanelSett.Controls.Add(Me.txtSettLL)
        Me.PanelSett.Controls.Add(Me.btnPayGift)
        Me.PanelSett.Controls.Add(Me.txtRetLL)
        Me.PanelSett.Controls.Add(Me.txtSettUS)
        Me.PanelSett.Controls.Add(Me.lblSettLL)
        Me.PanelSett.Controls.Add(Me.Label6)
        Me.PanelSett.Controls.Add(Me.btnCash)
        Me.PanelSett.Controls.Add(Me.cboRetCurr)
        Me.PanelSett.Controls.Add(Me.cboSettCurr)
        Me.PanelSett.Controls.Add(Me.lblSettAnd1)
        Me.PanelSett.Controls.Add(Me.btnPayPoints)
        Me.PanelSett.Controls.Add(Me.lblRetLL)
        Me.PanelSett.Controls.Add(Me.Label10)
        Me.PanelSett.Controls.Add(Me.lblSettAnd2)
        Me.PanelSett.Controls.Add(Me.btnCCD)
        resources.ApplyResources(Me.PanelSett, "PanelSett")
        Me.PanelSett.Name = "PanelSett"
        '
        'btnUnpaid
        '
        Me.btnUnpaid.Image = My.Resources.Resources.Trash
        resources.ApplyResources(Me.btnUnpaid, "btnUnpaid")
        Me.btnUnpaid.Name = "btnUnpaid"
        Me.btnUnpaid.UseVisualStyleBackColor = True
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
        'btndiscount
        '
        Me.btndiscount.Image = My.Resources.Resources.Disc
        resources.ApplyResources(Me.btndiscount, "btndiscount")
        Me.btndiscount.Name = "btndiscount"
        Me.btndiscount.UseVisualStyleBackColor = True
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
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Name = "Label6"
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
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Name = "Label10"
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
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.grdSettlment)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'grdSettlment
        '
        Me.grdSettlment.AllowUserToAddRows = False
        Me.grdSettlment.AllowUserToResizeColumns = False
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
        'btnSettlement
        '
        resources.ApplyResources(Me.btnSettlement, "btnSettlement")
        Me.btnSettlement.ForeColor = System.Drawing.Color.Blue
        Me.btnSettlement.Name = "btnSettlement"
        Me.btnSettlement.TabStop = False
        Me.btnSettlement.UseVisualStyleBackColor = True
        '
        'txtClientName
        '
        Me.txtClientName.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtClientName, "txtClientName")
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.ReadOnly = True
        Me.txtClientName.TabStop = False
        '
        'txtInvNo
        '
        Me.txtInvNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.txtInvNo, "txtInvNo")
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.TabStop = False
        '
        'grdDate
        '
        Me.grdDate.AllowUserToAddRows = False
        Me.grdDate.AllowUserToDeleteRows = False
        Me.grdDate.AllowUserToResizeColumns = False
        Me.grdDate.AllowUserToResizeRows = False
        Me.grdDate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.grdDate, "grdDate")
        Me.grdDate.MultiSelect = False
        Me.grdDate.Name = "grdDate"
        Me.grdDate.ReadOnly = True
        Me.grdDate.RowHeadersVisible = False
        Me.grdDate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'btnPaidNothing
        '
        resources.ApplyResources(Me.btnPaidNothing, "btnPaidNothing")
        Me.btnPaidNothing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPaidNothing.Name = "btnPaidNothing"
        Me.btnPaidNothing.UseVisualStyleBackColor = True
        '
        'btnPaidAll
        '
        resources.ApplyResources(Me.btnPaidAll, "btnPaidAll")
        Me.btnPaidAll.ForeColor = System.Drawing.Color.Red
        Me.btnPaidAll.Name = "btnPaidAll"
        Me.btnPaidAll.UseVisualStyleBackColor = True
        '
        'grdRecDetails
        '
        Me.grdRecDetails.AllowUserToAddRows = False
        Me.grdRecDetails.AllowUserToDeleteRows = False
        Me.grdRecDetails.AllowUserToResizeColumns = False
        Me.grdRecDetails.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdRecDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdRecDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdRecDetails.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.grdRecDetails, "grdRecDetails")
        Me.grdRecDetails.MultiSelect = False
        Me.grdRecDetails.Name = "grdRecDetails"
        Me.grdRecDetails.RowHeadersVisible = False
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.grdRecDetails.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.grdRecDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdRecDetails.ShowCellToolTips = False
        '
        'lblPaidInvoices
        '
        resources.ApplyResources(Me.lblPaidInvoices, "lblPaidInvoices")
        Me.lblPaidInvoices.Name = "lblPaidInvoices"
        '
        'btnUnpaidINV
        '
        Me.btnUnpaidINV.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.btnUnpaidINV, "btnUnpaidINV")
        Me.btnUnpaidINV.Name = "btnUnpaidINV"
        Me.btnUnpaidINV.UseVisualStyleBackColor = True
        '
        'btnViewSale
        '
        resources.ApplyResources(Me.btnViewSale, "btnViewSale")
        Me.btnViewSale.ForeColor = System.Drawing.Color.Black
        Me.btnViewSale.Name = "btnViewSale"
        Me.btnViewSale.UseVisualStyleBackColor = True
        '
        'lblUnpaidInvoices
        '
        resources.ApplyResources(Me.lblUnpaidInvoices, "lblUnpaidInvoices")
        Me.lblUnpaidInvoices.Name = "lblUnpaidInvoices"
        '
        'GrBoxUnpaidInv
        '
        Me.GrBoxUnpaidInv.Controls.Add(Me.RbtnOnly)
        Me.GrBoxUnpaidInv.Controls.Add(Me.RbtnAll)
        resources.ApplyResources(Me.GrBoxUnpaidInv, "GrBoxUnpaidInv")
        Me.GrBoxUnpaidInv.Name = "GrBoxUnpaidInv"
        Me.GrBoxUnpaidInv.TabStop = False
        '
        'RbtnOnly
        '
        resources.ApplyResources(Me.RbtnOnly, "RbtnOnly")
        Me.RbtnOnly.Checked = True
        Me.RbtnOnly.Name = "RbtnOnly"
        Me.RbtnOnly.TabStop = True
        Me.RbtnOnly.UseVisualStyleBackColor = True
        '
        'RbtnAll
        '
        resources.ApplyResources(Me.RbtnAll, "RbtnAll")
        Me.RbtnAll.Name = "RbtnAll"
        Me.RbtnAll.UseVisualStyleBackColor = True
        '
        'grBxDownPayment
        '
        Me.grBxDownPayment.Controls.Add(Me.rBtnDowPayment)
        Me.grBxDownPayment.Controls.Add(Me.rBtnInvoices)
        resources.ApplyResources(Me.grBxDownPayment, "grBxDownPayment")
        Me.grBxDownPayment.Name = "grBxDownPayment"
        Me.grBxDownPayment.TabStop = False
        '
        'rBtnDowPayment
        '
        resources.ApplyResources(Me.rBtnDowPayment, "rBtnDowPayment")
        Me.rBtnDowPayment.Name = "rBtnDowPayment"
        Me.rBtnDowPayment.UseVisualStyleBackColor = True
        '
        'rBtnInvoices
        '
        resources.ApplyResources(Me.rBtnInvoices, "rBtnInvoices")
        Me.rBtnInvoices.Checked = True
        Me.rBtnInvoices.Name = "rBtnInvoices"
        Me.rBtnInvoices.TabStop = True
        Me.rBtnInvoices.UseVisualStyleBackColor = True
        '
        'btnRemarks
        '
        resources.ApplyResources(Me.btnRemarks, "btnRemarks")
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'Receipts
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnUnpaidINV)
        Me.Controls.Add(cboInvCurr)
        Me.Controls.Add(Me.btnSettlement)
        Me.Controls.Add(Me.btnViewSale)
        Me.Controls.Add(Me.lblPaidInvoices)
        Me.Controls.Add(Me.grdDate)
        Me.Controls.Add(Me.btnPaidNothing)
        Me.Controls.Add(Me.btnPaidAll)
        Me.Controls.Add(Me.grdRecDetails)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnClientsList)
        Me.Controls.Add(Me.lblSlash)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.txtInvYear)
        Me.Controls.Add(Me.txtClientName)
        Me.Controls.Add(Me.txtInvNo)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GrBoxUnpaidInv)
        Me.Controls.Add(Me.lblUnpaidInvoices)
        Me.Controls.Add(Me.grBxDownPayment)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Receipts"
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.nupGlobalDisc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelSett.ResumeLayout(False)
        Me.PanelSett.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.grdSettlment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdRecDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrBoxUnpaidInv.ResumeLayout(False)
        Me.GrBoxUnpaidInv.PerformLayout()
        Me.grBxDownPayment.ResumeLayout(False)
        Me.grBxDownPayment.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

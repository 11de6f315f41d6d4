<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Projects
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabPageInfo = New System.Windows.Forms.TabPage()
        Me.TabPagePhoto = New System.Windows.Forms.TabPage()
        Me.grdDetails = New System.Windows.Forms.DataGridView()
        Me.PanelAdSearch = New System.Windows.Forms.Panel()
        Me.txtWtVol = New System.Windows.Forms.TextBox()
        Me.txtForm = New System.Windows.Forms.TextBox()
        Me.txtWtVolNo = New System.Windows.Forms.TextBox()
        Me.txtFormNo = New System.Windows.Forms.TextBox()
        Me.ckBxWtVol = New System.Windows.Forms.CheckBox()
        Me.btnWtVol = New System.Windows.Forms.Button()
        Me.ckBxForm = New System.Windows.Forms.CheckBox()
        Me.btnForm = New System.Windows.Forms.Button()
        Me.txtTyp = New System.Windows.Forms.TextBox()
        Me.txtBrand = New System.Windows.Forms.TextBox()
        Me.txtSup = New System.Windows.Forms.TextBox()
        Me.txtTypNo = New System.Windows.Forms.TextBox()
        Me.txtBrandNo = New System.Windows.Forms.TextBox()
        Me.ckBxTyp = New System.Windows.Forms.CheckBox()
        Me.txtSupNo = New System.Windows.Forms.TextBox()
        Me.btnTyp = New System.Windows.Forms.Button()
        Me.ckBxBrand = New System.Windows.Forms.CheckBox()
        Me.btnBrand = New System.Windows.Forms.Button()
        Me.ckBxSup = New System.Windows.Forms.CheckBox()
        Me.btnSup = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboCurr = New System.Windows.Forms.ComboBox()
        Me.cboVat = New System.Windows.Forms.ComboBox()
        Me.ckBxVAT = New System.Windows.Forms.CheckBox()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.txtPrice2 = New System.Windows.Forms.TextBox()
        Me.cboPrice2 = New System.Windows.Forms.ComboBox()
        Me.ckBxQty = New System.Windows.Forms.CheckBox()
        Me.txtPrice1 = New System.Windows.Forms.TextBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.cboQty1 = New System.Windows.Forms.ComboBox()
        Me.cboPrice1 = New System.Windows.Forms.ComboBox()
        Me.txtQty1 = New System.Windows.Forms.TextBox()
        Me.ckBxPrice = New System.Windows.Forms.CheckBox()
        Me.cboQty2 = New System.Windows.Forms.ComboBox()
        Me.txtQty2 = New System.Windows.Forms.TextBox()
        Me.btnViewDetails = New System.Windows.Forms.Button()
        Me.GroupBoxSearch = New System.Windows.Forms.GroupBox()
        Me.rBtnFilter = New System.Windows.Forms.RadioButton()
        Me.RbtnSearch = New System.Windows.Forms.RadioButton()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RbtnSummary = New System.Windows.Forms.RadioButton()
        Me.RbtnDetails = New System.Windows.Forms.RadioButton()
        Me.rBtnGlobal = New System.Windows.Forms.RadioButton()
        Me.txtEmp = New System.Windows.Forms.TextBox()
        Me.btnEmp = New System.Windows.Forms.Button()
        Me.txtEmpNo = New System.Windows.Forms.TextBox()
        Me.ckBxEmp = New System.Windows.Forms.CheckBox()
        Me.txtTotItems = New System.Windows.Forms.TextBox()
        Me.txtTotQty = New System.Windows.Forms.TextBox()
        Me.lblTotQty = New System.Windows.Forms.Label()
        Me.lblTotItems = New System.Windows.Forms.Label()
        Me.grBxSumNormal = New System.Windows.Forms.GroupBox()
        Me.rBtnNormal = New System.Windows.Forms.RadioButton()
        Me.rBtnSum = New System.Windows.Forms.RadioButton()
        Me.TabPageAnalysis = New System.Windows.Forms.TabPage()
        Me.btnGraphAnalysis = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbtnAllProj = New System.Windows.Forms.RadioButton()
        Me.rbtnType = New System.Windows.Forms.RadioButton()
        Me.rbtnItems = New System.Windows.Forms.RadioButton()
        Me.txtType2 = New System.Windows.Forms.TextBox()
        Me.txtTypNo2 = New System.Windows.Forms.TextBox()
        Me.btnType2 = New System.Windows.Forms.Button()
        Me.ckBxType2 = New System.Windows.Forms.CheckBox()
        Me.PanelConstructionInfo = New System.Windows.Forms.Panel()
        Me.txtRateAnalysis = New System.Windows.Forms.TextBox()
        Me.cboCurrAnalysis = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grdDashboard = New System.Windows.Forms.DataGridView()
        Me.PanelTotals = New System.Windows.Forms.Panel()
        Me.btnViewAnalysis = New System.Windows.Forms.Button()
        Me.PanelDate = New System.Windows.Forms.Panel()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.ckBxReqDate = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker0 = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ckBxAllDate = New System.Windows.Forms.CheckBox()
        Me.rbtnCommCostToDate = New System.Windows.Forms.RadioButton()
        Me.PanelAllDate = New System.Windows.Forms.Panel()
        Me.rbtnCommitted = New System.Windows.Forms.RadioButton()
        Me.rbtnEstimate = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbtnAll = New System.Windows.Forms.RadioButton()
        Me.grdProjPartnersShare = New System.Windows.Forms.DataGridView()
        Me.txtPartnerName = New System.Windows.Forms.TextBox()
        Me.txtPartnerNo = New System.Windows.Forms.TextBox()
        Me.btnPartnerList = New System.Windows.Forms.Button()
        Me.ckBxPartner = New System.Windows.Forms.CheckBox()
        Me.btnViewPartners = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.txtTotDebit = New System.Windows.Forms.TextBox()
        Me.txtTotBalance = New System.Windows.Forms.TextBox()
        Me.txtTotCredit = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRatePartners = New System.Windows.Forms.TextBox()
        Me.cboCurrPartners = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboTrsType = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PanelBankAcc = New System.Windows.Forms.Panel()
        Me.ckBxBankAcc = New System.Windows.Forms.CheckBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.lblCommitted = New System.Windows.Forms.Label()
        Me.lblEstimate = New System.Windows.Forms.Label()
        Me.lblCostToDate = New System.Windows.Forms.Label()
        Me.lblRevenue = New System.Windows.Forms.Label()
        Me.lblRevenueTot = New System.Windows.Forms.Label()
        Me.lblCostToDateTot = New System.Windows.Forms.Label()
        Me.lblCommittedTot = New System.Windows.Forms.Label()
        Me.lblEstimateTot = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rBtnAllDates = New System.Windows.Forms.RadioButton()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.rBtnFromDates = New System.Windows.Forms.RadioButton()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.txtProjectDetails = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnClient = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.txtClientNo = New System.Windows.Forms.TextBox()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtMobileNumber = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtPhoneNumber = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtContactPerson = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CompleteProgressBar = New System.Windows.Forms.ProgressBar()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.cboProjectStatus = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.grdProjectStatusDetails = New System.Windows.Forms.DataGridView()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cboCountry = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboPriority = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtProjectNote = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblDueDays = New System.Windows.Forms.Label()
        Me.lblStartDays = New System.Windows.Forms.Label()
        Me.lblFinishDays = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.grdPhases = New System.Windows.Forms.DataGridView()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.txtWebsite = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtEstimation = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtPhaseName = New System.Windows.Forms.TextBox()
        Me.btnPhase = New System.Windows.Forms.Button()
        Me.txtPhaseNo = New System.Windows.Forms.TextBox()
        Me.ckBxProjectPhase = New System.Windows.Forms.CheckBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtProjectNo = New System.Windows.Forms.TextBox()
        Me.txtProjectName = New System.Windows.Forms.TextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnList = New System.Windows.Forms.Button()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.txtUnits = New System.Windows.Forms.TextBox()
        Me.txtFloors = New System.Windows.Forms.TextBox()
        Me.txtBasements = New System.Windows.Forms.TextBox()
        Me.txtParking = New System.Windows.Forms.TextBox()
        Me.txtBlocks = New System.Windows.Forms.TextBox()
        Me.txtStores = New System.Windows.Forms.TextBox()
        Me.txtStartDate = New System.Windows.Forms.DateTimePicker()
        Me.txtFinishDate = New System.Windows.Forms.DateTimePicker()
        Me.txtDeadLine = New System.Windows.Forms.DateTimePicker()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.cboAccount = New System.Windows.Forms.ComboBox()
        Me.cboBank = New System.Windows.Forms.ComboBox()
        Me.txtSpaceM2 = New System.Windows.Forms.TextBox()
        Me.grdProjPartners = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPagePartners = New System.Windows.Forms.TabPage()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDashboard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProjPartnersShare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProjectStatusDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPhases, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdProjPartners, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageInfo.SuspendLayout()
        Me.TabPagePhoto.SuspendLayout()
        Me.PanelAdSearch.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxSearch.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grBxSumNormal.SuspendLayout()
        Me.TabPageAnalysis.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PanelConstructionInfo.SuspendLayout()
        Me.PanelTotals.SuspendLayout()
        Me.PanelDate.SuspendLayout()
        Me.PanelAllDate.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelBankAcc.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPagePartners.SuspendLayout()
        Me.SuspendLayout()
        'TabPageInfo
        Me.TabPageInfo.Controls.Add(Me.Label23)
        Me.TabPageInfo.Controls.Add(Me.txtProjectNo)
        Me.TabPageInfo.Controls.Add(Me.Label28)
        Me.TabPageInfo.Controls.Add(Me.txtProjectName)
        Me.TabPageInfo.Controls.Add(Me.Label29)
        Me.TabPageInfo.Controls.Add(Me.cboType)
        Me.TabPageInfo.Controls.Add(Me.Label30)
        Me.TabPageInfo.Controls.Add(Me.cboClass)
        Me.TabPageInfo.Controls.Add(Me.Label31)
        Me.TabPageInfo.Controls.Add(Me.txtAddress)
        Me.TabPageInfo.Controls.Add(Me.Label21)
        Me.TabPageInfo.Controls.Add(Me.cboCountry)
        Me.TabPageInfo.Controls.Add(Me.Label19)
        Me.TabPageInfo.Controls.Add(Me.cboPriority)
        Me.TabPageInfo.Controls.Add(Me.Label32)
        Me.TabPageInfo.Controls.Add(Me.txtStartDate)
        Me.TabPageInfo.Controls.Add(Me.Label33)
        Me.TabPageInfo.Controls.Add(Me.txtFinishDate)
        Me.TabPageInfo.Controls.Add(Me.Label34)
        Me.TabPageInfo.Controls.Add(Me.txtDeadLine)
        Me.TabPageInfo.Controls.Add(Me.lblStartDays)
        Me.TabPageInfo.Controls.Add(Me.lblFinishDays)
        Me.TabPageInfo.Controls.Add(Me.lblDueDays)
        Me.TabPageInfo.Controls.Add(Me.Label14)
        Me.TabPageInfo.Controls.Add(Me.txtClientNo)
        Me.TabPageInfo.Controls.Add(Me.txtClientName)
        Me.TabPageInfo.Controls.Add(Me.btnClient)
        Me.TabPageInfo.Controls.Add(Me.Label18)
        Me.TabPageInfo.Controls.Add(Me.txtCompany)
        Me.TabPageInfo.Controls.Add(Me.Label15)
        Me.TabPageInfo.Controls.Add(Me.txtContactPerson)
        Me.TabPageInfo.Controls.Add(Me.Label16)
        Me.TabPageInfo.Controls.Add(Me.txtPhoneNumber)
        Me.TabPageInfo.Controls.Add(Me.Label17)
        Me.TabPageInfo.Controls.Add(Me.txtMobileNumber)
        Me.TabPageInfo.Controls.Add(Me.Label26)
        Me.TabPageInfo.Controls.Add(Me.txtEmail)
        Me.TabPageInfo.Controls.Add(Me.Label27)
        Me.TabPageInfo.Controls.Add(Me.txtWebsite)
        Me.TabPageInfo.Controls.Add(Me.Label20)
        Me.TabPageInfo.Controls.Add(Me.cboProjectStatus)
        Me.TabPageInfo.Controls.Add(Me.CompleteProgressBar)
        Me.TabPageInfo.Controls.Add(Me.lblProgress)
        Me.TabPageInfo.Controls.Add(Me.Label25)
        Me.TabPageInfo.Controls.Add(Me.txtEstimation)
        Me.TabPageInfo.Controls.Add(Me.Button1)
        Me.TabPageInfo.Controls.Add(Me.Label13)
        Me.TabPageInfo.Controls.Add(Me.txtProjectDetails)
        Me.TabPageInfo.Controls.Add(Me.Label22)
        Me.TabPageInfo.Controls.Add(Me.txtProjectNote)
        Me.TabPageInfo.Controls.Add(Me.PanelConstructionInfo)
        Me.TabPageInfo.Controls.Add(Me.ckBxBankAcc)
        Me.TabPageInfo.Controls.Add(Me.PanelBankAcc)
        Me.TabPageInfo.Controls.Add(Me.Label24)
        Me.TabPageInfo.Controls.Add(Me.ckBxProjectPhase)
        Me.TabPageInfo.Controls.Add(Me.btnPhase)
        Me.TabPageInfo.Controls.Add(Me.txtPhaseNo)
        Me.TabPageInfo.Controls.Add(Me.txtPhaseName)
        Me.TabPageInfo.Controls.Add(Me.grdPhases)
        Me.TabPageInfo.Controls.Add(Me.grdProjectStatusDetails)
        Me.TabPageInfo.Name = "TabPageInfo"
        Me.TabPageInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageInfo.UseVisualStyleBackColor = True
        Me.TabPageInfo.Text = "Info"
        'TabPagePhoto
        Me.TabPagePhoto.Controls.Add(Me.PanelAdSearch)
        Me.TabPagePhoto.Controls.Add(Me.GroupBox2)
        Me.TabPagePhoto.Controls.Add(Me.GroupBox1)
        Me.TabPagePhoto.Controls.Add(Me.grBxSumNormal)
        Me.TabPagePhoto.Controls.Add(Me.btnViewDetails)
        Me.TabPagePhoto.Controls.Add(Me.GroupBoxSearch)
        Me.TabPagePhoto.Controls.Add(Me.grdDetails)
        Me.TabPagePhoto.Controls.Add(Me.Label2)
        Me.TabPagePhoto.Controls.Add(Me.txtTotal)
        Me.TabPagePhoto.Controls.Add(Me.lblTotItems)
        Me.TabPagePhoto.Controls.Add(Me.txtTotItems)
        Me.TabPagePhoto.Controls.Add(Me.lblTotQty)
        Me.TabPagePhoto.Controls.Add(Me.txtTotQty)
        Me.TabPagePhoto.Name = "TabPagePhoto"
        Me.TabPagePhoto.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePhoto.UseVisualStyleBackColor = True
        Me.TabPagePhoto.Text = "Items"
        'grdDetails
        Me.grdDetails.Location = New System.Drawing.Point(5, 276)
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.Size = New System.Drawing.Size(955, 300)
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToDeleteRows = False
        Me.grdDetails.ReadOnly = True
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        'PanelAdSearch
        Me.PanelAdSearch.Controls.Add(Me.ckBxTyp)
        Me.PanelAdSearch.Controls.Add(Me.btnTyp)
        Me.PanelAdSearch.Controls.Add(Me.txtTypNo)
        Me.PanelAdSearch.Controls.Add(Me.txtTyp)
        Me.PanelAdSearch.Controls.Add(Me.ckBxSup)
        Me.PanelAdSearch.Controls.Add(Me.btnSup)
        Me.PanelAdSearch.Controls.Add(Me.txtSupNo)
        Me.PanelAdSearch.Controls.Add(Me.txtSup)
        Me.PanelAdSearch.Controls.Add(Me.ckBxBrand)
        Me.PanelAdSearch.Controls.Add(Me.btnBrand)
        Me.PanelAdSearch.Controls.Add(Me.txtBrandNo)
        Me.PanelAdSearch.Controls.Add(Me.txtBrand)
        Me.PanelAdSearch.Controls.Add(Me.ckBxForm)
        Me.PanelAdSearch.Controls.Add(Me.btnForm)
        Me.PanelAdSearch.Controls.Add(Me.txtFormNo)
        Me.PanelAdSearch.Controls.Add(Me.txtForm)
        Me.PanelAdSearch.Controls.Add(Me.ckBxWtVol)
        Me.PanelAdSearch.Controls.Add(Me.btnWtVol)
        Me.PanelAdSearch.Controls.Add(Me.txtWtVolNo)
        Me.PanelAdSearch.Controls.Add(Me.txtWtVol)
        Me.PanelAdSearch.Controls.Add(Me.ckBxEmp)
        Me.PanelAdSearch.Controls.Add(Me.btnEmp)
        Me.PanelAdSearch.Controls.Add(Me.txtEmpNo)
        Me.PanelAdSearch.Controls.Add(Me.txtEmp)
        Me.PanelAdSearch.Controls.Add(Me.ckBxQty)
        Me.PanelAdSearch.Controls.Add(Me.cboQty1)
        Me.PanelAdSearch.Controls.Add(Me.txtQty1)
        Me.PanelAdSearch.Controls.Add(Me.cboQty2)
        Me.PanelAdSearch.Controls.Add(Me.txtQty2)
        Me.PanelAdSearch.Controls.Add(Me.ckBxPrice)
        Me.PanelAdSearch.Controls.Add(Me.cboPrice1)
        Me.PanelAdSearch.Controls.Add(Me.txtPrice1)
        Me.PanelAdSearch.Controls.Add(Me.cboPrice2)
        Me.PanelAdSearch.Controls.Add(Me.txtPrice2)
        Me.PanelAdSearch.Controls.Add(Me.ckBxVAT)
        Me.PanelAdSearch.Controls.Add(Me.cboVat)
        Me.PanelAdSearch.Location = New System.Drawing.Point(5, 5)
        Me.PanelAdSearch.Name = "PanelAdSearch"
        Me.PanelAdSearch.Size = New System.Drawing.Size(720, 151)
        Me.PanelAdSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        'txtWtVol
        Me.txtWtVol.Location = New System.Drawing.Point(190, 63)
        Me.txtWtVol.Name = "txtWtVol"
        Me.txtWtVol.Size = New System.Drawing.Size(130, 20)
        Me.txtWtVol.ReadOnly = True
        'txtForm
        Me.txtForm.Location = New System.Drawing.Point(510, 34)
        Me.txtForm.Name = "txtForm"
        Me.txtForm.Size = New System.Drawing.Size(130, 20)
        Me.txtForm.ReadOnly = True
        'txtWtVolNo
        Me.txtWtVolNo.Location = New System.Drawing.Point(140, 63)
        Me.txtWtVolNo.Name = "txtWtVolNo"
        Me.txtWtVolNo.Size = New System.Drawing.Size(45, 20)
        Me.txtWtVolNo.ReadOnly = True
        'txtFormNo
        Me.txtFormNo.Location = New System.Drawing.Point(460, 34)
        Me.txtFormNo.Name = "txtFormNo"
        Me.txtFormNo.Size = New System.Drawing.Size(45, 20)
        Me.txtFormNo.ReadOnly = True
        'ckBxWtVol
        Me.ckBxWtVol.Location = New System.Drawing.Point(5, 63)
        Me.ckBxWtVol.Name = "ckBxWtVol"
        Me.ckBxWtVol.Size = New System.Drawing.Size(100, 20)
        Me.ckBxWtVol.Text = "Wt/Vol"
        'btnWtVol
        Me.btnWtVol.Location = New System.Drawing.Point(110, 63)
        Me.btnWtVol.Name = "btnWtVol"
        Me.btnWtVol.Size = New System.Drawing.Size(25, 23)
        Me.btnWtVol.Text = "O"
        Me.btnWtVol.Enabled = False
        'ckBxForm
        Me.ckBxForm.Location = New System.Drawing.Point(325, 34)
        Me.ckBxForm.Name = "ckBxForm"
        Me.ckBxForm.Size = New System.Drawing.Size(100, 20)
        Me.ckBxForm.Text = "Form"
        'btnForm
        Me.btnForm.Location = New System.Drawing.Point(430, 34)
        Me.btnForm.Name = "btnForm"
        Me.btnForm.Size = New System.Drawing.Size(25, 23)
        Me.btnForm.Text = "O"
        Me.btnForm.Enabled = False
        'txtTyp
        Me.txtTyp.Location = New System.Drawing.Point(190, 5)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.Size = New System.Drawing.Size(130, 20)
        Me.txtTyp.ReadOnly = True
        'txtBrand
        Me.txtBrand.Location = New System.Drawing.Point(190, 34)
        Me.txtBrand.Name = "txtBrand"
        Me.txtBrand.Size = New System.Drawing.Size(130, 20)
        Me.txtBrand.ReadOnly = True
        'txtSup
        Me.txtSup.Location = New System.Drawing.Point(510, 5)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.Size = New System.Drawing.Size(130, 20)
        Me.txtSup.ReadOnly = True
        'txtTypNo
        Me.txtTypNo.Location = New System.Drawing.Point(140, 5)
        Me.txtTypNo.Name = "txtTypNo"
        Me.txtTypNo.Size = New System.Drawing.Size(45, 20)
        Me.txtTypNo.ReadOnly = True
        'txtBrandNo
        Me.txtBrandNo.Location = New System.Drawing.Point(140, 34)
        Me.txtBrandNo.Name = "txtBrandNo"
        Me.txtBrandNo.Size = New System.Drawing.Size(45, 20)
        Me.txtBrandNo.ReadOnly = True
        'ckBxTyp
        Me.ckBxTyp.Location = New System.Drawing.Point(5, 5)
        Me.ckBxTyp.Name = "ckBxTyp"
        Me.ckBxTyp.Size = New System.Drawing.Size(100, 20)
        Me.ckBxTyp.Text = "Type"
        'txtSupNo
        Me.txtSupNo.Location = New System.Drawing.Point(460, 5)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.Size = New System.Drawing.Size(45, 20)
        Me.txtSupNo.ReadOnly = True
        'btnTyp
        Me.btnTyp.Location = New System.Drawing.Point(110, 5)
        Me.btnTyp.Name = "btnTyp"
        Me.btnTyp.Size = New System.Drawing.Size(25, 23)
        Me.btnTyp.Text = "O"
        Me.btnTyp.Enabled = False
        'ckBxBrand
        Me.ckBxBrand.Location = New System.Drawing.Point(5, 34)
        Me.ckBxBrand.Name = "ckBxBrand"
        Me.ckBxBrand.Size = New System.Drawing.Size(100, 20)
        Me.ckBxBrand.Text = "Brand"
        'btnBrand
        Me.btnBrand.Location = New System.Drawing.Point(110, 34)
        Me.btnBrand.Name = "btnBrand"
        Me.btnBrand.Size = New System.Drawing.Size(25, 23)
        Me.btnBrand.Text = "O"
        Me.btnBrand.Enabled = False
        'ckBxSup
        Me.ckBxSup.Location = New System.Drawing.Point(325, 5)
        Me.ckBxSup.Name = "ckBxSup"
        Me.ckBxSup.Size = New System.Drawing.Size(100, 20)
        Me.ckBxSup.Text = "Supplier"
        'btnSup
        Me.btnSup.Location = New System.Drawing.Point(430, 5)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(25, 23)
        Me.btnSup.Text = "O"
        Me.btnSup.Enabled = False
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.cboCurr)
        Me.GroupBox2.Controls.Add(Me.lblRate)
        Me.GroupBox2.Controls.Add(Me.txtRate)
        Me.GroupBox2.Location = New System.Drawing.Point(730, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(185, 78)
        Me.GroupBox2.Text = "Currency"
        'cboCurr
        Me.cboCurr.Location = New System.Drawing.Point(5, 20)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(130, 21)
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'cboVat
        Me.cboVat.Location = New System.Drawing.Point(110, 119)
        Me.cboVat.Name = "cboVat"
        Me.cboVat.Size = New System.Drawing.Size(130, 21)
        Me.cboVat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVat.Items.AddRange(New Object() {"Taxable/None-taxable", "Taxable", "None-taxable"})
        Me.cboVat.Enabled = False
        'ckBxVAT
        Me.ckBxVAT.Location = New System.Drawing.Point(5, 119)
        Me.ckBxVAT.Name = "ckBxVAT"
        Me.ckBxVAT.Size = New System.Drawing.Size(100, 20)
        Me.ckBxVAT.Text = "VAT"
        'txtRate
        Me.txtRate.Location = New System.Drawing.Point(105, 47)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(70, 20)
        Me.txtRate.Text = "1.00"
        'txtPrice2
        Me.txtPrice2.Location = New System.Drawing.Point(640, 92)
        Me.txtPrice2.Name = "txtPrice2"
        Me.txtPrice2.Size = New System.Drawing.Size(70, 20)
        Me.txtPrice2.Enabled = False
        Me.txtPrice2.Text = "0"
        'cboPrice2
        Me.cboPrice2.Location = New System.Drawing.Point(590, 92)
        Me.cboPrice2.Name = "cboPrice2"
        Me.cboPrice2.Size = New System.Drawing.Size(45, 21)
        Me.cboPrice2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrice2.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboPrice2.Enabled = False
        'ckBxQty
        Me.ckBxQty.Location = New System.Drawing.Point(5, 92)
        Me.ckBxQty.Name = "ckBxQty"
        Me.ckBxQty.Size = New System.Drawing.Size(100, 20)
        Me.ckBxQty.Text = "Quantity"
        'txtPrice1
        Me.txtPrice1.Location = New System.Drawing.Point(515, 92)
        Me.txtPrice1.Name = "txtPrice1"
        Me.txtPrice1.Size = New System.Drawing.Size(70, 20)
        Me.txtPrice1.Enabled = False
        Me.txtPrice1.Text = "0"
        'lblRate
        Me.lblRate.Location = New System.Drawing.Point(5, 47)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(95, 20)
        Me.lblRate.Text = "Rate :"
        'cboQty1
        Me.cboQty1.Location = New System.Drawing.Point(110, 92)
        Me.cboQty1.Name = "cboQty1"
        Me.cboQty1.Size = New System.Drawing.Size(45, 21)
        Me.cboQty1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQty1.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboQty1.Enabled = False
        'cboPrice1
        Me.cboPrice1.Location = New System.Drawing.Point(465, 92)
        Me.cboPrice1.Name = "cboPrice1"
        Me.cboPrice1.Size = New System.Drawing.Size(45, 21)
        Me.cboPrice1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrice1.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboPrice1.Enabled = False
        'txtQty1
        Me.txtQty1.Location = New System.Drawing.Point(160, 92)
        Me.txtQty1.Name = "txtQty1"
        Me.txtQty1.Size = New System.Drawing.Size(70, 20)
        Me.txtQty1.Enabled = False
        Me.txtQty1.Text = "0"
        'ckBxPrice
        Me.ckBxPrice.Location = New System.Drawing.Point(360, 92)
        Me.ckBxPrice.Name = "ckBxPrice"
        Me.ckBxPrice.Size = New System.Drawing.Size(100, 20)
        Me.ckBxPrice.Text = "Cost"
        'cboQty2
        Me.cboQty2.Location = New System.Drawing.Point(235, 92)
        Me.cboQty2.Name = "cboQty2"
        Me.cboQty2.Size = New System.Drawing.Size(45, 21)
        Me.cboQty2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboQty2.Items.AddRange(New Object() {">", "<", "=", ">=", "<="})
        Me.cboQty2.Enabled = False
        'txtQty2
        Me.txtQty2.Location = New System.Drawing.Point(285, 92)
        Me.txtQty2.Name = "txtQty2"
        Me.txtQty2.Size = New System.Drawing.Size(70, 20)
        Me.txtQty2.Enabled = False
        Me.txtQty2.Text = "0"
        'btnViewDetails
        Me.btnViewDetails.Location = New System.Drawing.Point(535, 162)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(75, 23)
        Me.btnViewDetails.Text = "&View"
        'GroupBoxSearch
        Me.GroupBoxSearch.Controls.Add(Me.rBtnFilter)
        Me.GroupBoxSearch.Controls.Add(Me.RbtnSearch)
        Me.GroupBoxSearch.Controls.Add(Me.Label3)
        Me.GroupBoxSearch.Controls.Add(Me.txtSearch)
        Me.GroupBoxSearch.Location = New System.Drawing.Point(5, 219)
        Me.GroupBoxSearch.Name = "GroupBoxSearch"
        Me.GroupBoxSearch.Size = New System.Drawing.Size(445, 51)
        Me.GroupBoxSearch.Text = ""
        'rBtnFilter
        Me.rBtnFilter.Location = New System.Drawing.Point(5, 20)
        Me.rBtnFilter.Name = "rBtnFilter"
        Me.rBtnFilter.Size = New System.Drawing.Size(95, 20)
        Me.rBtnFilter.Text = "Filter"
        Me.rBtnFilter.Checked = True
        'RbtnSearch
        Me.RbtnSearch.Location = New System.Drawing.Point(105, 20)
        Me.RbtnSearch.Name = "RbtnSearch"
        Me.RbtnSearch.Size = New System.Drawing.Size(95, 20)
        Me.RbtnSearch.Text = "Search"
        'txtSearch
        Me.txtSearch.Location = New System.Drawing.Point(305, 20)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(130, 20)
        'txtTotal
        Me.txtTotal.Location = New System.Drawing.Point(105, 582)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(130, 20)
        Me.txtTotal.ReadOnly = True
        'Label2
        Me.Label2.Location = New System.Drawing.Point(5, 582)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 20)
        Me.Label2.Text = "Total :"
        'Label3
        Me.Label3.Location = New System.Drawing.Point(205, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 20)
        Me.Label3.Text = "Search :"
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.RbtnSummary)
        Me.GroupBox1.Controls.Add(Me.RbtnDetails)
        Me.GroupBox1.Controls.Add(Me.rBtnGlobal)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 162)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(310, 51)
        Me.GroupBox1.Text = "View"
        'RbtnSummary
        Me.RbtnSummary.Location = New System.Drawing.Point(5, 20)
        Me.RbtnSummary.Name = "RbtnSummary"
        Me.RbtnSummary.Size = New System.Drawing.Size(95, 20)
        Me.RbtnSummary.Text = "Summary"
        Me.RbtnSummary.Checked = True
        'RbtnDetails
        Me.RbtnDetails.Location = New System.Drawing.Point(105, 20)
        Me.RbtnDetails.Name = "RbtnDetails"
        Me.RbtnDetails.Size = New System.Drawing.Size(95, 20)
        Me.RbtnDetails.Text = "Details"
        'rBtnGlobal
        Me.rBtnGlobal.Location = New System.Drawing.Point(205, 20)
        Me.rBtnGlobal.Name = "rBtnGlobal"
        Me.rBtnGlobal.Size = New System.Drawing.Size(95, 20)
        Me.rBtnGlobal.Text = "Global"
        'txtEmp
        Me.txtEmp.Location = New System.Drawing.Point(510, 63)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.Size = New System.Drawing.Size(130, 20)
        Me.txtEmp.ReadOnly = True
        'btnEmp
        Me.btnEmp.Location = New System.Drawing.Point(430, 63)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(25, 23)
        Me.btnEmp.Text = "O"
        Me.btnEmp.Enabled = False
        'txtEmpNo
        Me.txtEmpNo.Location = New System.Drawing.Point(460, 63)
        Me.txtEmpNo.Name = "txtEmpNo"
        Me.txtEmpNo.Size = New System.Drawing.Size(45, 20)
        Me.txtEmpNo.ReadOnly = True
        'ckBxEmp
        Me.ckBxEmp.Location = New System.Drawing.Point(325, 63)
        Me.ckBxEmp.Name = "ckBxEmp"
        Me.ckBxEmp.Size = New System.Drawing.Size(100, 20)
        Me.ckBxEmp.Text = "Employee"
        'txtTotItems
        Me.txtTotItems.Location = New System.Drawing.Point(340, 582)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.Size = New System.Drawing.Size(130, 20)
        Me.txtTotItems.ReadOnly = True
        'txtTotQty
        Me.txtTotQty.Location = New System.Drawing.Point(575, 582)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.Size = New System.Drawing.Size(130, 20)
        Me.txtTotQty.ReadOnly = True
        'lblTotQty
        Me.lblTotQty.Location = New System.Drawing.Point(475, 582)
        Me.lblTotQty.Name = "lblTotQty"
        Me.lblTotQty.Size = New System.Drawing.Size(95, 20)
        Me.lblTotQty.Text = "Qty :"
        'lblTotItems
        Me.lblTotItems.Location = New System.Drawing.Point(240, 582)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(95, 20)
        Me.lblTotItems.Text = "Items :"
        'grBxSumNormal
        Me.grBxSumNormal.Controls.Add(Me.rBtnNormal)
        Me.grBxSumNormal.Controls.Add(Me.rBtnSum)
        Me.grBxSumNormal.Location = New System.Drawing.Point(320, 162)
        Me.grBxSumNormal.Name = "grBxSumNormal"
        Me.grBxSumNormal.Size = New System.Drawing.Size(210, 51)
        Me.grBxSumNormal.Text = ""
        'rBtnNormal
        Me.rBtnNormal.Location = New System.Drawing.Point(5, 20)
        Me.rBtnNormal.Name = "rBtnNormal"
        Me.rBtnNormal.Size = New System.Drawing.Size(95, 20)
        Me.rBtnNormal.Text = "Normal"
        Me.rBtnNormal.Checked = True
        'rBtnSum
        Me.rBtnSum.Location = New System.Drawing.Point(105, 20)
        Me.rBtnSum.Name = "rBtnSum"
        Me.rBtnSum.Size = New System.Drawing.Size(95, 20)
        Me.rBtnSum.Text = "Sum"
        'TabPageAnalysis
        Me.TabPageAnalysis.Controls.Add(Me.GroupBox3)
        Me.TabPageAnalysis.Controls.Add(Me.GroupBox4)
        Me.TabPageAnalysis.Controls.Add(Me.ckBxType2)
        Me.TabPageAnalysis.Controls.Add(Me.btnType2)
        Me.TabPageAnalysis.Controls.Add(Me.txtTypNo2)
        Me.TabPageAnalysis.Controls.Add(Me.txtType2)
        Me.TabPageAnalysis.Controls.Add(Me.Label4)
        Me.TabPageAnalysis.Controls.Add(Me.cboCurrAnalysis)
        Me.TabPageAnalysis.Controls.Add(Me.Label5)
        Me.TabPageAnalysis.Controls.Add(Me.txtRateAnalysis)
        Me.TabPageAnalysis.Controls.Add(Me.ckBxAllDate)
        Me.TabPageAnalysis.Controls.Add(Me.PanelAllDate)
        Me.TabPageAnalysis.Controls.Add(Me.ckBxReqDate)
        Me.TabPageAnalysis.Controls.Add(Me.PanelDate)
        Me.TabPageAnalysis.Controls.Add(Me.btnViewAnalysis)
        Me.TabPageAnalysis.Controls.Add(Me.btnGraphAnalysis)
        Me.TabPageAnalysis.Controls.Add(Me.grdDashboard)
        Me.TabPageAnalysis.Controls.Add(Me.PanelTotals)
        Me.TabPageAnalysis.Name = "TabPageAnalysis"
        Me.TabPageAnalysis.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAnalysis.UseVisualStyleBackColor = True
        Me.TabPageAnalysis.Text = "Analysis"
        'btnGraphAnalysis
        Me.btnGraphAnalysis.Location = New System.Drawing.Point(85, 134)
        Me.btnGraphAnalysis.Name = "btnGraphAnalysis"
        Me.btnGraphAnalysis.Size = New System.Drawing.Size(75, 23)
        Me.btnGraphAnalysis.Text = "&Graph"
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.rbtnAllProj)
        Me.GroupBox3.Controls.Add(Me.rbtnType)
        Me.GroupBox3.Controls.Add(Me.rbtnItems)
        Me.GroupBox3.Controls.Add(Me.rbtnCommCostToDate)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(410, 51)
        Me.GroupBox3.Text = "Analysis"
        'rbtnAllProj
        Me.rbtnAllProj.Location = New System.Drawing.Point(5, 20)
        Me.rbtnAllProj.Name = "rbtnAllProj"
        Me.rbtnAllProj.Size = New System.Drawing.Size(95, 20)
        Me.rbtnAllProj.Text = "Project"
        Me.rbtnAllProj.Checked = True
        'rbtnType
        Me.rbtnType.Location = New System.Drawing.Point(105, 20)
        Me.rbtnType.Name = "rbtnType"
        Me.rbtnType.Size = New System.Drawing.Size(95, 20)
        Me.rbtnType.Text = "Type"
        'rbtnItems
        Me.rbtnItems.Location = New System.Drawing.Point(205, 20)
        Me.rbtnItems.Name = "rbtnItems"
        Me.rbtnItems.Size = New System.Drawing.Size(95, 20)
        Me.rbtnItems.Text = "Items"
        'txtType2
        Me.txtType2.Location = New System.Drawing.Point(190, 62)
        Me.txtType2.Name = "txtType2"
        Me.txtType2.Size = New System.Drawing.Size(130, 20)
        Me.txtType2.ReadOnly = True
        'txtTypNo2
        Me.txtTypNo2.Location = New System.Drawing.Point(140, 62)
        Me.txtTypNo2.Name = "txtTypNo2"
        Me.txtTypNo2.Size = New System.Drawing.Size(45, 20)
        Me.txtTypNo2.ReadOnly = True
        'btnType2
        Me.btnType2.Location = New System.Drawing.Point(110, 62)
        Me.btnType2.Name = "btnType2"
        Me.btnType2.Size = New System.Drawing.Size(25, 23)
        Me.btnType2.Text = "O"
        Me.btnType2.Enabled = False
        'ckBxType2
        Me.ckBxType2.Location = New System.Drawing.Point(5, 62)
        Me.ckBxType2.Name = "ckBxType2"
        Me.ckBxType2.Size = New System.Drawing.Size(100, 20)
        Me.ckBxType2.Text = "Type"
        'PanelConstructionInfo
        Me.PanelConstructionInfo.Controls.Add(Me.Label35)
        Me.PanelConstructionInfo.Controls.Add(Me.txtSpaceM2)
        Me.PanelConstructionInfo.Controls.Add(Me.Label36)
        Me.PanelConstructionInfo.Controls.Add(Me.txtUnits)
        Me.PanelConstructionInfo.Controls.Add(Me.Label37)
        Me.PanelConstructionInfo.Controls.Add(Me.txtFloors)
        Me.PanelConstructionInfo.Controls.Add(Me.Label38)
        Me.PanelConstructionInfo.Controls.Add(Me.txtBlocks)
        Me.PanelConstructionInfo.Controls.Add(Me.Label39)
        Me.PanelConstructionInfo.Controls.Add(Me.txtBasements)
        Me.PanelConstructionInfo.Controls.Add(Me.Label40)
        Me.PanelConstructionInfo.Controls.Add(Me.txtStores)
        Me.PanelConstructionInfo.Controls.Add(Me.Label41)
        Me.PanelConstructionInfo.Controls.Add(Me.txtParking)
        Me.PanelConstructionInfo.Location = New System.Drawing.Point(5, 288)
        Me.PanelConstructionInfo.Name = "PanelConstructionInfo"
        Me.PanelConstructionInfo.Size = New System.Drawing.Size(830, 62)
        Me.PanelConstructionInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        'txtRateAnalysis
        Me.txtRateAnalysis.Location = New System.Drawing.Point(660, 62)
        Me.txtRateAnalysis.Name = "txtRateAnalysis"
        Me.txtRateAnalysis.Size = New System.Drawing.Size(70, 20)
        Me.txtRateAnalysis.Text = "1.00"
        'cboCurrAnalysis
        Me.cboCurrAnalysis.Location = New System.Drawing.Point(425, 62)
        Me.cboCurrAnalysis.Name = "cboCurrAnalysis"
        Me.cboCurrAnalysis.Size = New System.Drawing.Size(130, 21)
        Me.cboCurrAnalysis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'Label4
        Me.Label4.Location = New System.Drawing.Point(325, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 20)
        Me.Label4.Text = "Currency :"
        'Label5
        Me.Label5.Location = New System.Drawing.Point(560, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 20)
        Me.Label5.Text = "Rate :"
        'grdDashboard
        Me.grdDashboard.Location = New System.Drawing.Point(5, 163)
        Me.grdDashboard.Name = "grdDashboard"
        Me.grdDashboard.Size = New System.Drawing.Size(955, 260)
        Me.grdDashboard.AllowUserToAddRows = False
        Me.grdDashboard.AllowUserToDeleteRows = False
        Me.grdDashboard.ReadOnly = True
        Me.grdDashboard.RowHeadersVisible = False
        Me.grdDashboard.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        'PanelTotals
        Me.PanelTotals.Controls.Add(Me.lblRevenue)
        Me.PanelTotals.Controls.Add(Me.lblRevenueTot)
        Me.PanelTotals.Controls.Add(Me.lblCostToDate)
        Me.PanelTotals.Controls.Add(Me.lblCostToDateTot)
        Me.PanelTotals.Controls.Add(Me.lblCommitted)
        Me.PanelTotals.Controls.Add(Me.lblCommittedTot)
        Me.PanelTotals.Controls.Add(Me.lblEstimate)
        Me.PanelTotals.Controls.Add(Me.lblEstimateTot)
        Me.PanelTotals.Location = New System.Drawing.Point(5, 429)
        Me.PanelTotals.Name = "PanelTotals"
        Me.PanelTotals.Size = New System.Drawing.Size(810, 36)
        Me.PanelTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        'btnViewAnalysis
        Me.btnViewAnalysis.Location = New System.Drawing.Point(5, 134)
        Me.btnViewAnalysis.Name = "btnViewAnalysis"
        Me.btnViewAnalysis.Size = New System.Drawing.Size(75, 23)
        Me.btnViewAnalysis.Text = "&View"
        'PanelDate
        Me.PanelDate.Controls.Add(Me.lblDate)
        Me.PanelDate.Controls.Add(Me.DateTimePicker1)
        Me.PanelDate.Controls.Add(Me.Label6)
        Me.PanelDate.Controls.Add(Me.DateTimePicker2)
        Me.PanelDate.Location = New System.Drawing.Point(445, 91)
        Me.PanelDate.Name = "PanelDate"
        Me.PanelDate.Size = New System.Drawing.Size(440, 37)
        Me.PanelDate.Enabled = False
        Me.PanelDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        'DateTimePicker1
        Me.DateTimePicker1.Location = New System.Drawing.Point(105, 5)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 21)
        'DateTimePicker2
        Me.DateTimePicker2.Location = New System.Drawing.Point(320, 5)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 21)
        'Label6
        Me.Label6.Location = New System.Drawing.Point(220, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 20)
        Me.Label6.Text = "To :"
        'lblDate
        Me.lblDate.Location = New System.Drawing.Point(5, 5)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(95, 20)
        Me.lblDate.Text = "From :"
        'ckBxReqDate
        Me.ckBxReqDate.Location = New System.Drawing.Point(340, 91)
        Me.ckBxReqDate.Name = "ckBxReqDate"
        Me.ckBxReqDate.Size = New System.Drawing.Size(100, 20)
        Me.ckBxReqDate.Text = "Requested Date"
        'DateTimePicker0
        Me.DateTimePicker0.Location = New System.Drawing.Point(105, 5)
        Me.DateTimePicker0.Name = "DateTimePicker0"
        Me.DateTimePicker0.Size = New System.Drawing.Size(110, 21)
        'Label8
        Me.Label8.Location = New System.Drawing.Point(5, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 20)
        Me.Label8.Text = "Date :"
        'ckBxAllDate
        Me.ckBxAllDate.Location = New System.Drawing.Point(5, 91)
        Me.ckBxAllDate.Name = "ckBxAllDate"
        Me.ckBxAllDate.Size = New System.Drawing.Size(100, 20)
        Me.ckBxAllDate.Text = "All Dates"
        'rbtnCommCostToDate
        Me.rbtnCommCostToDate.Location = New System.Drawing.Point(305, 20)
        Me.rbtnCommCostToDate.Name = "rbtnCommCostToDate"
        Me.rbtnCommCostToDate.Size = New System.Drawing.Size(95, 20)
        Me.rbtnCommCostToDate.Text = "Cost to Date"
        'PanelAllDate
        Me.PanelAllDate.Controls.Add(Me.Label8)
        Me.PanelAllDate.Controls.Add(Me.DateTimePicker0)
        Me.PanelAllDate.Location = New System.Drawing.Point(110, 91)
        Me.PanelAllDate.Name = "PanelAllDate"
        Me.PanelAllDate.Size = New System.Drawing.Size(225, 37)
        Me.PanelAllDate.Enabled = False
        Me.PanelAllDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        'rbtnCommitted
        Me.rbtnCommitted.Location = New System.Drawing.Point(205, 20)
        Me.rbtnCommitted.Name = "rbtnCommitted"
        Me.rbtnCommitted.Size = New System.Drawing.Size(95, 20)
        Me.rbtnCommitted.Text = "Committed"
        'rbtnEstimate
        Me.rbtnEstimate.Location = New System.Drawing.Point(105, 20)
        Me.rbtnEstimate.Name = "rbtnEstimate"
        Me.rbtnEstimate.Size = New System.Drawing.Size(95, 20)
        Me.rbtnEstimate.Text = "Estimate"
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me.rbtnAll)
        Me.GroupBox4.Controls.Add(Me.rbtnEstimate)
        Me.GroupBox4.Controls.Add(Me.rbtnCommitted)
        Me.GroupBox4.Location = New System.Drawing.Point(420, 5)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(310, 51)
        Me.GroupBox4.Text = ""
        'rbtnAll
        Me.rbtnAll.Location = New System.Drawing.Point(5, 20)
        Me.rbtnAll.Name = "rbtnAll"
        Me.rbtnAll.Size = New System.Drawing.Size(95, 20)
        Me.rbtnAll.Text = "All"
        Me.rbtnAll.Checked = True
        'grdProjPartnersShare
        Me.grdProjPartnersShare.Location = New System.Drawing.Point(5, 328)
        Me.grdProjPartnersShare.Name = "grdProjPartnersShare"
        Me.grdProjPartnersShare.Size = New System.Drawing.Size(955, 110)
        Me.grdProjPartnersShare.AllowUserToAddRows = False
        Me.grdProjPartnersShare.AllowUserToDeleteRows = False
        Me.grdProjPartnersShare.ReadOnly = True
        Me.grdProjPartnersShare.RowHeadersVisible = False
        Me.grdProjPartnersShare.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        'txtPartnerName
        Me.txtPartnerName.Location = New System.Drawing.Point(190, 5)
        Me.txtPartnerName.Name = "txtPartnerName"
        Me.txtPartnerName.Size = New System.Drawing.Size(130, 20)
        Me.txtPartnerName.ReadOnly = True
        'txtPartnerNo
        Me.txtPartnerNo.Location = New System.Drawing.Point(140, 5)
        Me.txtPartnerNo.Name = "txtPartnerNo"
        Me.txtPartnerNo.Size = New System.Drawing.Size(45, 20)
        Me.txtPartnerNo.ReadOnly = True
        'btnPartnerList
        Me.btnPartnerList.Location = New System.Drawing.Point(110, 5)
        Me.btnPartnerList.Name = "btnPartnerList"
        Me.btnPartnerList.Size = New System.Drawing.Size(25, 23)
        Me.btnPartnerList.Text = "O"
        Me.btnPartnerList.Enabled = False
        'ckBxPartner
        Me.ckBxPartner.Location = New System.Drawing.Point(5, 5)
        Me.ckBxPartner.Name = "ckBxPartner"
        Me.ckBxPartner.Size = New System.Drawing.Size(100, 20)
        Me.ckBxPartner.Text = "Partner"
        'btnViewPartners
        Me.btnViewPartners.Location = New System.Drawing.Point(550, 34)
        Me.btnViewPartners.Name = "btnViewPartners"
        Me.btnViewPartners.Size = New System.Drawing.Size(75, 23)
        Me.btnViewPartners.Text = "&View"
        'Panel4
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.TextBox5)
        Me.Panel4.Controls.Add(Me.TextBox6)
        Me.Panel4.Controls.Add(Me.TextBox7)
        Me.Panel4.Location = New System.Drawing.Point(5, 470)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(515, 36)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        'TextBox5
        Me.TextBox5.Location = New System.Drawing.Point(105, 5)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(130, 20)
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Text = "0"
        'TextBox6
        Me.TextBox6.Location = New System.Drawing.Point(240, 5)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(130, 20)
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Text = "0"
        'TextBox7
        Me.TextBox7.Location = New System.Drawing.Point(375, 5)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(130, 20)
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Text = "0"
        'txtTotDebit
        Me.txtTotDebit.Location = New System.Drawing.Point(105, 444)
        Me.txtTotDebit.Name = "txtTotDebit"
        Me.txtTotDebit.Size = New System.Drawing.Size(130, 20)
        Me.txtTotDebit.ReadOnly = True
        'txtTotBalance
        Me.txtTotBalance.Location = New System.Drawing.Point(375, 444)
        Me.txtTotBalance.Name = "txtTotBalance"
        Me.txtTotBalance.Size = New System.Drawing.Size(130, 20)
        Me.txtTotBalance.ReadOnly = True
        'txtTotCredit
        Me.txtTotCredit.Location = New System.Drawing.Point(240, 444)
        Me.txtTotCredit.Name = "txtTotCredit"
        Me.txtTotCredit.Size = New System.Drawing.Size(130, 20)
        Me.txtTotCredit.ReadOnly = True
        'Label7
        Me.Label7.Location = New System.Drawing.Point(560, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 20)
        Me.Label7.Text = "Currency :"
        'txtRatePartners
        Me.txtRatePartners.Location = New System.Drawing.Point(895, 5)
        Me.txtRatePartners.Name = "txtRatePartners"
        Me.txtRatePartners.Size = New System.Drawing.Size(70, 20)
        Me.txtRatePartners.Text = "1.00"
        'cboCurrPartners
        Me.cboCurrPartners.Location = New System.Drawing.Point(660, 5)
        Me.cboCurrPartners.Name = "cboCurrPartners"
        Me.cboCurrPartners.Size = New System.Drawing.Size(130, 21)
        Me.cboCurrPartners.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'Label9
        Me.Label9.Location = New System.Drawing.Point(795, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 20)
        Me.Label9.Text = "Rate :"
        'Label10
        Me.Label10.Location = New System.Drawing.Point(325, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(95, 20)
        Me.Label10.Text = "Type :"
        'cboTrsType
        Me.cboTrsType.Location = New System.Drawing.Point(425, 5)
        Me.cboTrsType.Name = "cboTrsType"
        Me.cboTrsType.Size = New System.Drawing.Size(130, 21)
        Me.cboTrsType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTrsType.Items.AddRange(New Object() {"All", "Deposit", "Withdrawal", "Sale", "Receipt", "Payment", "Expense", "Pay To"})
        'Label11
        Me.Label11.Location = New System.Drawing.Point(5, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 20)
        Me.Label11.Text = "Totals :"
        'PanelBankAcc
        Me.PanelBankAcc.Controls.Add(Me.cboBank)
        Me.PanelBankAcc.Controls.Add(Me.cboAccount)
        Me.PanelBankAcc.Location = New System.Drawing.Point(110, 356)
        Me.PanelBankAcc.Name = "PanelBankAcc"
        Me.PanelBankAcc.Size = New System.Drawing.Size(280, 37)
        Me.PanelBankAcc.Enabled = False
        Me.PanelBankAcc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        'ckBxBankAcc
        Me.ckBxBankAcc.Location = New System.Drawing.Point(5, 356)
        Me.ckBxBankAcc.Name = "ckBxBankAcc"
        Me.ckBxBankAcc.Size = New System.Drawing.Size(100, 20)
        Me.ckBxBankAcc.Text = "Bank Account"
        'btnPrint
        Me.btnPrint.Location = New System.Drawing.Point(371, 683)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 30)
        Me.btnPrint.Text = "&Print"
        'lblCommitted
        Me.lblCommitted.Location = New System.Drawing.Point(405, 5)
        Me.lblCommitted.Name = "lblCommitted"
        Me.lblCommitted.Size = New System.Drawing.Size(95, 20)
        Me.lblCommitted.Text = "Committed :"
        'lblEstimate
        Me.lblEstimate.Location = New System.Drawing.Point(605, 5)
        Me.lblEstimate.Name = "lblEstimate"
        Me.lblEstimate.Size = New System.Drawing.Size(95, 20)
        Me.lblEstimate.Text = "Estimate :"
        'lblCostToDate
        Me.lblCostToDate.Location = New System.Drawing.Point(205, 5)
        Me.lblCostToDate.Name = "lblCostToDate"
        Me.lblCostToDate.Size = New System.Drawing.Size(95, 20)
        Me.lblCostToDate.Text = "Cost to Date :"
        'lblRevenue
        Me.lblRevenue.Location = New System.Drawing.Point(5, 5)
        Me.lblRevenue.Name = "lblRevenue"
        Me.lblRevenue.Size = New System.Drawing.Size(95, 20)
        Me.lblRevenue.Text = "Revenue :"
        'lblRevenueTot
        Me.lblRevenueTot.Location = New System.Drawing.Point(105, 5)
        Me.lblRevenueTot.Name = "lblRevenueTot"
        Me.lblRevenueTot.Size = New System.Drawing.Size(95, 20)
        Me.lblRevenueTot.ForeColor = System.Drawing.Color.Blue
        Me.lblRevenueTot.Text = "0.00"
        'lblCostToDateTot
        Me.lblCostToDateTot.Location = New System.Drawing.Point(305, 5)
        Me.lblCostToDateTot.Name = "lblCostToDateTot"
        Me.lblCostToDateTot.Size = New System.Drawing.Size(95, 20)
        Me.lblCostToDateTot.ForeColor = System.Drawing.Color.Blue
        Me.lblCostToDateTot.Text = "0.00"
        'lblCommittedTot
        Me.lblCommittedTot.Location = New System.Drawing.Point(505, 5)
        Me.lblCommittedTot.Name = "lblCommittedTot"
        Me.lblCommittedTot.Size = New System.Drawing.Size(95, 20)
        Me.lblCommittedTot.ForeColor = System.Drawing.Color.Blue
        Me.lblCommittedTot.Text = "0.00"
        'lblEstimateTot
        Me.lblEstimateTot.Location = New System.Drawing.Point(705, 5)
        Me.lblEstimateTot.Name = "lblEstimateTot"
        Me.lblEstimateTot.Size = New System.Drawing.Size(95, 20)
        Me.lblEstimateTot.ForeColor = System.Drawing.Color.Blue
        Me.lblEstimateTot.Text = "0.00"
        'GroupBox5
        Me.GroupBox5.Controls.Add(Me.rBtnAllDates)
        Me.GroupBox5.Controls.Add(Me.rBtnFromDates)
        Me.GroupBox5.Controls.Add(Me.DateTimePicker3)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.DateTimePicker4)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 34)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(540, 52)
        Me.GroupBox5.Text = "Dates"
        'rBtnAllDates
        Me.rBtnAllDates.Location = New System.Drawing.Point(5, 20)
        Me.rBtnAllDates.Name = "rBtnAllDates"
        Me.rBtnAllDates.Size = New System.Drawing.Size(95, 20)
        Me.rBtnAllDates.Text = "All Dates"
        Me.rBtnAllDates.Checked = True
        'DateTimePicker4
        Me.DateTimePicker4.Location = New System.Drawing.Point(420, 20)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.Size = New System.Drawing.Size(110, 21)
        'Label12
        Me.Label12.Location = New System.Drawing.Point(320, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 20)
        Me.Label12.Text = "To"
        'DateTimePicker3
        Me.DateTimePicker3.Location = New System.Drawing.Point(205, 20)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(110, 21)
        'rBtnFromDates
        Me.rBtnFromDates.Location = New System.Drawing.Point(105, 20)
        Me.rBtnFromDates.Name = "rBtnFromDates"
        Me.rBtnFromDates.Size = New System.Drawing.Size(95, 20)
        Me.rBtnFromDates.Text = "From"
        'btnRemarks
        Me.btnRemarks.Location = New System.Drawing.Point(495, 683)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(57, 30)
        Me.btnRemarks.Text = "Remarks"
        'txtProjectDetails
        Me.txtProjectDetails.Location = New System.Drawing.Point(105, 196)
        Me.txtProjectDetails.Name = "txtProjectDetails"
        Me.txtProjectDetails.Size = New System.Drawing.Size(400, 40)
        Me.txtProjectDetails.Multiline = True
        'Label13
        Me.Label13.Location = New System.Drawing.Point(5, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 20)
        Me.Label13.Text = "Details :"
        'btnClient
        Me.btnClient.Location = New System.Drawing.Point(290, 112)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(25, 23)
        Me.btnClient.Text = "O"
        'Label14
        Me.Label14.Location = New System.Drawing.Point(5, 112)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 20)
        Me.Label14.Text = "Client :"
        'txtClientName
        Me.txtClientName.Location = New System.Drawing.Point(155, 112)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(130, 20)
        Me.txtClientName.ReadOnly = True
        'txtClientNo
        Me.txtClientNo.Location = New System.Drawing.Point(105, 112)
        Me.txtClientNo.Name = "txtClientNo"
        Me.txtClientNo.Size = New System.Drawing.Size(45, 20)
        Me.txtClientNo.ReadOnly = True
        'txtCompany
        Me.txtCompany.Location = New System.Drawing.Point(420, 112)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(130, 20)
        'Label18
        Me.Label18.Location = New System.Drawing.Point(320, 112)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(95, 20)
        Me.Label18.Text = "Company :"
        'txtMobileNumber
        Me.txtMobileNumber.Location = New System.Drawing.Point(340, 141)
        Me.txtMobileNumber.Name = "txtMobileNumber"
        Me.txtMobileNumber.Size = New System.Drawing.Size(130, 20)
        'Label17
        Me.Label17.Location = New System.Drawing.Point(240, 141)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 20)
        Me.Label17.Text = "Mobile :"
        'txtPhoneNumber
        Me.txtPhoneNumber.Location = New System.Drawing.Point(105, 141)
        Me.txtPhoneNumber.Name = "txtPhoneNumber"
        Me.txtPhoneNumber.Size = New System.Drawing.Size(130, 20)
        'Label16
        Me.Label16.Location = New System.Drawing.Point(5, 141)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(95, 20)
        Me.Label16.Text = "Phone :"
        'txtContactPerson
        Me.txtContactPerson.Location = New System.Drawing.Point(655, 112)
        Me.txtContactPerson.Name = "txtContactPerson"
        Me.txtContactPerson.Size = New System.Drawing.Size(130, 20)
        'Label15
        Me.Label15.Location = New System.Drawing.Point(555, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(95, 20)
        Me.Label15.Text = "Contact :"
        'CompleteProgressBar
        Me.CompleteProgressBar.Location = New System.Drawing.Point(240, 167)
        Me.CompleteProgressBar.Name = "CompleteProgressBar"
        Me.CompleteProgressBar.Size = New System.Drawing.Size(150, 20)
        'lblProgress
        Me.lblProgress.Location = New System.Drawing.Point(395, 167)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(95, 20)
        Me.lblProgress.Text = "0 %"
        'cboProjectStatus
        Me.cboProjectStatus.Location = New System.Drawing.Point(105, 167)
        Me.cboProjectStatus.Name = "cboProjectStatus"
        Me.cboProjectStatus.Size = New System.Drawing.Size(130, 21)
        Me.cboProjectStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'Label20
        Me.Label20.Location = New System.Drawing.Point(5, 167)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 20)
        Me.Label20.Text = "Status :"
        'grdProjectStatusDetails
        Me.grdProjectStatusDetails.Location = New System.Drawing.Point(482, 428)
        Me.grdProjectStatusDetails.Name = "grdProjectStatusDetails"
        Me.grdProjectStatusDetails.Size = New System.Drawing.Size(472, 110)
        Me.grdProjectStatusDetails.AllowUserToAddRows = False
        Me.grdProjectStatusDetails.AllowUserToDeleteRows = False
        Me.grdProjectStatusDetails.ReadOnly = True
        Me.grdProjectStatusDetails.RowHeadersVisible = False
        Me.grdProjectStatusDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        'Label21
        Me.Label21.Location = New System.Drawing.Point(450, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 20)
        Me.Label21.Text = "Country :"
        'cboCountry
        Me.cboCountry.Location = New System.Drawing.Point(550, 32)
        Me.cboCountry.Name = "cboCountry"
        Me.cboCountry.Size = New System.Drawing.Size(130, 21)
        Me.cboCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'Label19
        Me.Label19.Location = New System.Drawing.Point(685, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 20)
        Me.Label19.Text = "Priority :"
        'cboPriority
        Me.cboPriority.Location = New System.Drawing.Point(785, 32)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.Size = New System.Drawing.Size(130, 21)
        Me.cboPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'Label22
        Me.Label22.Location = New System.Drawing.Point(5, 242)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(95, 20)
        Me.Label22.Text = "Notes :"
        'txtProjectNote
        Me.txtProjectNote.Location = New System.Drawing.Point(105, 242)
        Me.txtProjectNote.Name = "txtProjectNote"
        Me.txtProjectNote.Size = New System.Drawing.Size(400, 40)
        Me.txtProjectNote.Multiline = True
        'Label23
        Me.Label23.Location = New System.Drawing.Point(5, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 20)
        Me.Label23.Text = "Project No :"
        'lblDueDays
        Me.lblDueDays.Location = New System.Drawing.Point(335, 86)
        Me.lblDueDays.Name = "lblDueDays"
        Me.lblDueDays.Size = New System.Drawing.Size(160, 20)
        Me.lblDueDays.Text = ""
        'lblStartDays
        Me.lblStartDays.Location = New System.Drawing.Point(5, 86)
        Me.lblStartDays.Name = "lblStartDays"
        Me.lblStartDays.Size = New System.Drawing.Size(160, 20)
        Me.lblStartDays.Text = ""
        'lblFinishDays
        Me.lblFinishDays.Location = New System.Drawing.Point(170, 86)
        Me.lblFinishDays.Name = "lblFinishDays"
        Me.lblFinishDays.Size = New System.Drawing.Size(160, 20)
        Me.lblFinishDays.Text = ""
        'Label24
        Me.Label24.Location = New System.Drawing.Point(5, 399)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(95, 20)
        Me.Label24.Text = "Phases :"
        'grdPhases
        Me.grdPhases.Location = New System.Drawing.Point(5, 428)
        Me.grdPhases.Name = "grdPhases"
        Me.grdPhases.Size = New System.Drawing.Size(472, 110)
        Me.grdPhases.AllowUserToAddRows = False
        Me.grdPhases.AllowUserToDeleteRows = False
        Me.grdPhases.ReadOnly = True
        Me.grdPhases.RowHeadersVisible = False
        Me.grdPhases.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        'btnExport
        Me.btnExport.Location = New System.Drawing.Point(433, 683)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 30)
        Me.btnExport.Text = "Export"
        'txtWebsite
        Me.txtWebsite.Location = New System.Drawing.Point(810, 141)
        Me.txtWebsite.Name = "txtWebsite"
        Me.txtWebsite.Size = New System.Drawing.Size(130, 20)
        'txtEmail
        Me.txtEmail.Location = New System.Drawing.Point(575, 141)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(130, 20)
        'Label26
        Me.Label26.Location = New System.Drawing.Point(475, 141)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(95, 20)
        Me.Label26.Text = "Email :"
        'Label27
        Me.Label27.Location = New System.Drawing.Point(710, 141)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(95, 20)
        Me.Label27.Text = "Website :"
        'Label25
        Me.Label25.Location = New System.Drawing.Point(495, 167)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(95, 20)
        Me.Label25.Text = "Estimation :"
        'txtEstimation
        Me.txtEstimation.Location = New System.Drawing.Point(595, 167)
        Me.txtEstimation.Name = "txtEstimation"
        Me.txtEstimation.Size = New System.Drawing.Size(130, 20)
        'Button1
        Me.Button1.Location = New System.Drawing.Point(730, 167)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.Text = "Status"
        'txtPhaseName
        Me.txtPhaseName.Location = New System.Drawing.Point(290, 399)
        Me.txtPhaseName.Name = "txtPhaseName"
        Me.txtPhaseName.Size = New System.Drawing.Size(130, 20)
        Me.txtPhaseName.ReadOnly = True
        'btnPhase
        Me.btnPhase.Location = New System.Drawing.Point(210, 399)
        Me.btnPhase.Name = "btnPhase"
        Me.btnPhase.Size = New System.Drawing.Size(25, 23)
        Me.btnPhase.Text = "O"
        Me.btnPhase.Enabled = False
        'txtPhaseNo
        Me.txtPhaseNo.Location = New System.Drawing.Point(240, 399)
        Me.txtPhaseNo.Name = "txtPhaseNo"
        Me.txtPhaseNo.Size = New System.Drawing.Size(45, 20)
        Me.txtPhaseNo.ReadOnly = True
        'ckBxProjectPhase
        Me.ckBxProjectPhase.Location = New System.Drawing.Point(105, 399)
        Me.ckBxProjectPhase.Name = "ckBxProjectPhase"
        Me.ckBxProjectPhase.Size = New System.Drawing.Size(100, 20)
        Me.ckBxProjectPhase.Text = "Phase"
        'txtAddress
        Me.txtAddress.Location = New System.Drawing.Point(105, 32)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(340, 20)
        'txtProjectNo
        Me.txtProjectNo.Location = New System.Drawing.Point(105, 5)
        Me.txtProjectNo.Name = "txtProjectNo"
        Me.txtProjectNo.Size = New System.Drawing.Size(45, 20)
        Me.txtProjectNo.ReadOnly = True
        'txtProjectName
        Me.txtProjectName.Location = New System.Drawing.Point(255, 5)
        Me.txtProjectName.Name = "txtProjectName"
        Me.txtProjectName.Size = New System.Drawing.Size(130, 20)
        'btnDelete
        Me.btnDelete.Location = New System.Drawing.Point(309, 683)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 30)
        Me.btnDelete.Text = "&Delete"
        'btnModify
        Me.btnModify.Location = New System.Drawing.Point(247, 683)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 30)
        Me.btnModify.Text = "&Modify"
        'btnList
        Me.btnList.Location = New System.Drawing.Point(185, 683)
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(57, 30)
        Me.btnList.Text = "&List"
        'btnMoveLast
        Me.btnMoveLast.Location = New System.Drawing.Point(140, 683)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 30)
        Me.btnMoveLast.Text = ">|"
        'btnMoveNext
        Me.btnMoveNext.Location = New System.Drawing.Point(95, 683)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 30)
        Me.btnMoveNext.Text = ">"
        'btnMovePrevious
        Me.btnMovePrevious.Location = New System.Drawing.Point(50, 683)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 30)
        Me.btnMovePrevious.Text = "<"
        'btnMoveFirst
        Me.btnMoveFirst.Location = New System.Drawing.Point(5, 683)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 30)
        Me.btnMoveFirst.Text = "|<"
        'txtUnits
        Me.txtUnits.Location = New System.Drawing.Point(310, 5)
        Me.txtUnits.Name = "txtUnits"
        Me.txtUnits.Size = New System.Drawing.Size(100, 20)
        'txtFloors
        Me.txtFloors.Location = New System.Drawing.Point(515, 5)
        Me.txtFloors.Name = "txtFloors"
        Me.txtFloors.Size = New System.Drawing.Size(100, 20)
        'txtBasements
        Me.txtBasements.Location = New System.Drawing.Point(105, 31)
        Me.txtBasements.Name = "txtBasements"
        Me.txtBasements.Size = New System.Drawing.Size(100, 20)
        'txtParking
        Me.txtParking.Location = New System.Drawing.Point(515, 31)
        Me.txtParking.Name = "txtParking"
        Me.txtParking.Size = New System.Drawing.Size(100, 20)
        'txtBlocks
        Me.txtBlocks.Location = New System.Drawing.Point(720, 5)
        Me.txtBlocks.Name = "txtBlocks"
        Me.txtBlocks.Size = New System.Drawing.Size(100, 20)
        'txtStores
        Me.txtStores.Location = New System.Drawing.Point(310, 31)
        Me.txtStores.Name = "txtStores"
        Me.txtStores.Size = New System.Drawing.Size(100, 20)
        'txtStartDate
        Me.txtStartDate.Location = New System.Drawing.Point(105, 59)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(110, 21)
        'txtFinishDate
        Me.txtFinishDate.Location = New System.Drawing.Point(320, 59)
        Me.txtFinishDate.Name = "txtFinishDate"
        Me.txtFinishDate.Size = New System.Drawing.Size(110, 21)
        'txtDeadLine
        Me.txtDeadLine.Location = New System.Drawing.Point(535, 59)
        Me.txtDeadLine.Name = "txtDeadLine"
        Me.txtDeadLine.Size = New System.Drawing.Size(110, 21)
        'cboType
        Me.cboType.Location = New System.Drawing.Point(490, 5)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(130, 21)
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'cboClass
        Me.cboClass.Location = New System.Drawing.Point(725, 5)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(130, 21)
        Me.cboClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'cboAccount
        Me.cboAccount.Location = New System.Drawing.Point(140, 5)
        Me.cboAccount.Name = "cboAccount"
        Me.cboAccount.Size = New System.Drawing.Size(130, 21)
        Me.cboAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'cboBank
        Me.cboBank.Location = New System.Drawing.Point(5, 5)
        Me.cboBank.Name = "cboBank"
        Me.cboBank.Size = New System.Drawing.Size(130, 21)
        Me.cboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        'txtSpaceM2
        Me.txtSpaceM2.Location = New System.Drawing.Point(105, 5)
        Me.txtSpaceM2.Name = "txtSpaceM2"
        Me.txtSpaceM2.Size = New System.Drawing.Size(100, 20)
        'grdProjPartners
        Me.grdProjPartners.Location = New System.Drawing.Point(5, 92)
        Me.grdProjPartners.Name = "grdProjPartners"
        Me.grdProjPartners.Size = New System.Drawing.Size(955, 230)
        Me.grdProjPartners.AllowUserToAddRows = False
        Me.grdProjPartners.AllowUserToDeleteRows = False
        Me.grdProjPartners.ReadOnly = True
        Me.grdProjPartners.RowHeadersVisible = False
        Me.grdProjPartners.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPageInfo)
        Me.TabControl1.Controls.Add(Me.TabPagePhoto)
        Me.TabControl1.Controls.Add(Me.TabPageAnalysis)
        Me.TabControl1.Controls.Add(Me.TabPagePartners)
        Me.TabControl1.Location = New System.Drawing.Point(5, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(990, 643)
        'TabPagePartners
        Me.TabPagePartners.Controls.Add(Me.ckBxPartner)
        Me.TabPagePartners.Controls.Add(Me.btnPartnerList)
        Me.TabPagePartners.Controls.Add(Me.txtPartnerNo)
        Me.TabPagePartners.Controls.Add(Me.txtPartnerName)
        Me.TabPagePartners.Controls.Add(Me.Label10)
        Me.TabPagePartners.Controls.Add(Me.cboTrsType)
        Me.TabPagePartners.Controls.Add(Me.Label7)
        Me.TabPagePartners.Controls.Add(Me.cboCurrPartners)
        Me.TabPagePartners.Controls.Add(Me.Label9)
        Me.TabPagePartners.Controls.Add(Me.txtRatePartners)
        Me.TabPagePartners.Controls.Add(Me.GroupBox5)
        Me.TabPagePartners.Controls.Add(Me.btnViewPartners)
        Me.TabPagePartners.Controls.Add(Me.grdProjPartners)
        Me.TabPagePartners.Controls.Add(Me.grdProjPartnersShare)
        Me.TabPagePartners.Controls.Add(Me.Label42)
        Me.TabPagePartners.Controls.Add(Me.txtTotDebit)
        Me.TabPagePartners.Controls.Add(Me.txtTotCredit)
        Me.TabPagePartners.Controls.Add(Me.txtTotBalance)
        Me.TabPagePartners.Controls.Add(Me.Panel4)
        Me.TabPagePartners.Name = "TabPagePartners"
        Me.TabPagePartners.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePartners.UseVisualStyleBackColor = True
        Me.TabPagePartners.Text = "Partners"
        'lblTitle
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(1000, 30)
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.Navy
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.Text = "Projects"
        'btnClose
        Me.btnClose.Location = New System.Drawing.Point(557, 683)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 30)
        Me.btnClose.Text = "&Close"
        'Label28
        Me.Label28.Location = New System.Drawing.Point(155, 5)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(95, 20)
        Me.Label28.Text = "Name :"
        'Label29
        Me.Label29.Location = New System.Drawing.Point(390, 5)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(95, 20)
        Me.Label29.Text = "Type :"
        'Label30
        Me.Label30.Location = New System.Drawing.Point(625, 5)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(95, 20)
        Me.Label30.Text = "Class :"
        'Label31
        Me.Label31.Location = New System.Drawing.Point(5, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(95, 20)
        Me.Label31.Text = "Address :"
        'Label32
        Me.Label32.Location = New System.Drawing.Point(5, 59)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(95, 20)
        Me.Label32.Text = "Start :"
        'Label33
        Me.Label33.Location = New System.Drawing.Point(220, 59)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(95, 20)
        Me.Label33.Text = "Finish :"
        'Label34
        Me.Label34.Location = New System.Drawing.Point(435, 59)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(95, 20)
        Me.Label34.Text = "Deadline :"
        'Label35
        Me.Label35.Location = New System.Drawing.Point(5, 5)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(95, 20)
        Me.Label35.Text = "Space M2 :"
        'Label36
        Me.Label36.Location = New System.Drawing.Point(210, 5)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(95, 20)
        Me.Label36.Text = "Units :"
        'Label37
        Me.Label37.Location = New System.Drawing.Point(415, 5)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(95, 20)
        Me.Label37.Text = "Floors :"
        'Label38
        Me.Label38.Location = New System.Drawing.Point(620, 5)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(95, 20)
        Me.Label38.Text = "Blocks :"
        'Label39
        Me.Label39.Location = New System.Drawing.Point(5, 31)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(95, 20)
        Me.Label39.Text = "Basements :"
        'Label40
        Me.Label40.Location = New System.Drawing.Point(210, 31)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(95, 20)
        Me.Label40.Text = "Stores :"
        'Label41
        Me.Label41.Location = New System.Drawing.Point(415, 31)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(95, 20)
        Me.Label41.Text = "Parking :"
        'Label42
        Me.Label42.Location = New System.Drawing.Point(5, 444)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(95, 20)
        Me.Label42.Text = "Debit / Credit / Balance :"
        'Projects
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 723)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnList)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "Projects"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Projects"
        CType(Me.grdProjPartners, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdPhases, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdProjectStatusDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdProjPartnersShare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDashboard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePartners.ResumeLayout(False)
        Me.TabPagePartners.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.PanelBankAcc.ResumeLayout(False)
        Me.PanelBankAcc.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.PanelAllDate.ResumeLayout(False)
        Me.PanelAllDate.PerformLayout()
        Me.PanelDate.ResumeLayout(False)
        Me.PanelDate.PerformLayout()
        Me.PanelTotals.ResumeLayout(False)
        Me.PanelTotals.PerformLayout()
        Me.PanelConstructionInfo.ResumeLayout(False)
        Me.PanelConstructionInfo.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPageAnalysis.ResumeLayout(False)
        Me.TabPageAnalysis.PerformLayout()
        Me.grBxSumNormal.ResumeLayout(False)
        Me.grBxSumNormal.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxSearch.ResumeLayout(False)
        Me.GroupBoxSearch.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PanelAdSearch.ResumeLayout(False)
        Me.PanelAdSearch.PerformLayout()
        Me.TabPagePhoto.ResumeLayout(False)
        Me.TabPagePhoto.PerformLayout()
        Me.TabPageInfo.ResumeLayout(False)
        Me.TabPageInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabPageInfo As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePhoto As System.Windows.Forms.TabPage
    Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
    Friend WithEvents PanelAdSearch As System.Windows.Forms.Panel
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
    Friend WithEvents txtSup As System.Windows.Forms.TextBox
    Friend WithEvents txtTypNo As System.Windows.Forms.TextBox
    Friend WithEvents txtBrandNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxTyp As System.Windows.Forms.CheckBox
    Friend WithEvents txtSupNo As System.Windows.Forms.TextBox
    Friend WithEvents btnTyp As System.Windows.Forms.Button
    Friend WithEvents ckBxBrand As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrand As System.Windows.Forms.Button
    Friend WithEvents ckBxSup As System.Windows.Forms.CheckBox
    Friend WithEvents btnSup As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboCurr As System.Windows.Forms.ComboBox
    Friend WithEvents cboVat As System.Windows.Forms.ComboBox
    Friend WithEvents ckBxVAT As System.Windows.Forms.CheckBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice2 As System.Windows.Forms.TextBox
    Friend WithEvents cboPrice2 As System.Windows.Forms.ComboBox
    Friend WithEvents ckBxQty As System.Windows.Forms.CheckBox
    Friend WithEvents txtPrice1 As System.Windows.Forms.TextBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents cboQty1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPrice1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtQty1 As System.Windows.Forms.TextBox
    Friend WithEvents ckBxPrice As System.Windows.Forms.CheckBox
    Friend WithEvents cboQty2 As System.Windows.Forms.ComboBox
    Friend WithEvents txtQty2 As System.Windows.Forms.TextBox
    Friend WithEvents btnViewDetails As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSearch As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnFilter As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnSearch As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnSummary As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnDetails As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnGlobal As System.Windows.Forms.RadioButton
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents btnEmp As System.Windows.Forms.Button
    Friend WithEvents txtEmpNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxEmp As System.Windows.Forms.CheckBox
    Friend WithEvents txtTotItems As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPagePartners As System.Windows.Forms.TabPage
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
End Class

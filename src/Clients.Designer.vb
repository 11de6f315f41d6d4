<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Clients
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
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.txtClientNo = New System.Windows.Forms.TextBox()
        Me.lblTitleAndName = New System.Windows.Forms.Label()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDateOfBirth = New System.Windows.Forms.Label()
        Me.dtpDOB = New System.Windows.Forms.DateTimePicker()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.txtLName = New System.Windows.Forms.TextBox()
        Me.lblOrganization = New System.Windows.Forms.Label()
        Me.cboOrg = New System.Windows.Forms.ComboBox()
        Me.lblClientType = New System.Windows.Forms.Label()
        Me.cboClientType = New System.Windows.Forms.ComboBox()
        Me.lblDiscount = New System.Windows.Forms.Label()
        Me.nupDiscount = New System.Windows.Forms.NumericUpDown()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.lblMaxLimit = New System.Windows.Forms.Label()
        Me.txtMaxLimit = New System.Windows.Forms.TextBox()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.nupDays = New System.Windows.Forms.NumericUpDown()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.txtPhone3 = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblFinancialNo = New System.Windows.Forms.Label()
        Me.txtFinancialNo = New System.Windows.Forms.TextBox()
        Me.btnLCard = New System.Windows.Forms.Button()
        Me.txtLCard = New System.Windows.Forms.TextBox()
        Me.lblPoints = New System.Windows.Forms.Label()
        Me.txtPoints = New System.Windows.Forms.TextBox()
        Me.ckInactive = New System.Windows.Forms.CheckBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblHistory = New System.Windows.Forms.Label()
        Me.txtHistory = New System.Windows.Forms.TextBox()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnList = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.GroupBoxActiveInactive = New System.Windows.Forms.GroupBox()
        Me.rbtnInactive = New System.Windows.Forms.RadioButton()
        Me.rbtnActive = New System.Windows.Forms.RadioButton()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.nupDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxActiveInactive.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Text = "Clients"
        Me.lblTitle.Location = New System.Drawing.Point(290, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(140, 31)
        Me.lblTitle.TabIndex = 1
        '
        'lblCode
        '
        Me.lblCode.AutoSize = False
        Me.lblCode.Text = "No.:"
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCode.Location = New System.Drawing.Point(3, 52)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(90, 16)
        Me.lblCode.TabIndex = 2
        '
        'txtClientNo
        '
        Me.txtClientNo.ReadOnly = True
        Me.txtClientNo.TabStop = False
        Me.txtClientNo.Location = New System.Drawing.Point(93, 50)
        Me.txtClientNo.Name = "txtClientNo"
        Me.txtClientNo.Size = New System.Drawing.Size(60, 20)
        Me.txtClientNo.TabIndex = 3
        '
        'lblTitleAndName
        '
        Me.lblTitleAndName.AutoSize = False
        Me.lblTitleAndName.Text = "Title and Name:"
        Me.lblTitleAndName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTitleAndName.Location = New System.Drawing.Point(140, 52)
        Me.lblTitleAndName.Name = "lblTitleAndName"
        Me.lblTitleAndName.Size = New System.Drawing.Size(114, 16)
        Me.lblTitleAndName.TabIndex = 4
        '
        'cboTitle
        '
        Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitle.Enabled = False
        Me.cboTitle.Location = New System.Drawing.Point(256, 50)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(76, 21)
        Me.cboTitle.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.ReadOnly = True
        Me.txtName.Location = New System.Drawing.Point(335, 50)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(238, 20)
        Me.txtName.TabIndex = 6
        '
        'lblDateOfBirth
        '
        Me.lblDateOfBirth.AutoSize = False
        Me.lblDateOfBirth.Text = "Date of Birth:"
        Me.lblDateOfBirth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateOfBirth.Location = New System.Drawing.Point(3, 79)
        Me.lblDateOfBirth.Name = "lblDateOfBirth"
        Me.lblDateOfBirth.Size = New System.Drawing.Size(90, 16)
        Me.lblDateOfBirth.TabIndex = 7
        '
        'dtpDOB
        '
        Me.dtpDOB.CustomFormat = "dd/MMM/yyyy"
        Me.dtpDOB.Enabled = False
        Me.dtpDOB.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDOB.ShowCheckBox = True
        Me.dtpDOB.Location = New System.Drawing.Point(93, 77)
        Me.dtpDOB.Name = "dtpDOB"
        Me.dtpDOB.Size = New System.Drawing.Size(120, 20)
        Me.dtpDOB.TabIndex = 8
        '
        'lblLastName
        '
        Me.lblLastName.AutoSize = False
        Me.lblLastName.Text = "Last Name:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLastName.Location = New System.Drawing.Point(240, 79)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(90, 16)
        Me.lblLastName.TabIndex = 9
        '
        'txtLName
        '
        Me.txtLName.ReadOnly = True
        Me.txtLName.Location = New System.Drawing.Point(335, 77)
        Me.txtLName.Name = "txtLName"
        Me.txtLName.Size = New System.Drawing.Size(238, 20)
        Me.txtLName.TabIndex = 10
        '
        'lblOrganization
        '
        Me.lblOrganization.AutoSize = False
        Me.lblOrganization.Text = "Organization:"
        Me.lblOrganization.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOrganization.Location = New System.Drawing.Point(3, 106)
        Me.lblOrganization.Name = "lblOrganization"
        Me.lblOrganization.Size = New System.Drawing.Size(90, 16)
        Me.lblOrganization.TabIndex = 11
        '
        'cboOrg
        '
        Me.cboOrg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrg.Enabled = False
        Me.cboOrg.Location = New System.Drawing.Point(93, 104)
        Me.cboOrg.Name = "cboOrg"
        Me.cboOrg.Size = New System.Drawing.Size(240, 21)
        Me.cboOrg.TabIndex = 12
        '
        'lblClientType
        '
        Me.lblClientType.AutoSize = False
        Me.lblClientType.Text = "Relation:"
        Me.lblClientType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblClientType.Location = New System.Drawing.Point(335, 106)
        Me.lblClientType.Name = "lblClientType"
        Me.lblClientType.Size = New System.Drawing.Size(80, 16)
        Me.lblClientType.TabIndex = 13
        '
        'cboClientType
        '
        Me.cboClientType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClientType.Enabled = False
        Me.cboClientType.Location = New System.Drawing.Point(420, 104)
        Me.cboClientType.Name = "cboClientType"
        Me.cboClientType.Size = New System.Drawing.Size(153, 21)
        Me.cboClientType.TabIndex = 14
        '
        'lblDiscount
        '
        Me.lblDiscount.AutoSize = False
        Me.lblDiscount.Text = "Discount:"
        Me.lblDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDiscount.Location = New System.Drawing.Point(3, 133)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(90, 16)
        Me.lblDiscount.TabIndex = 15
        '
        'nupDiscount
        '
        Me.nupDiscount.DecimalPlaces = 2
        Me.nupDiscount.Enabled = False
        Me.nupDiscount.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupDiscount.Location = New System.Drawing.Point(93, 131)
        Me.nupDiscount.Name = "nupDiscount"
        Me.nupDiscount.Size = New System.Drawing.Size(59, 20)
        Me.nupDiscount.TabIndex = 16
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = False
        Me.lblPercent.Text = "%"
        Me.lblPercent.Location = New System.Drawing.Point(152, 133)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(20, 16)
        Me.lblPercent.TabIndex = 17
        '
        'lblMaxLimit
        '
        Me.lblMaxLimit.AutoSize = False
        Me.lblMaxLimit.Text = "Max Limit:"
        Me.lblMaxLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMaxLimit.Location = New System.Drawing.Point(170, 133)
        Me.lblMaxLimit.Name = "lblMaxLimit"
        Me.lblMaxLimit.Size = New System.Drawing.Size(72, 16)
        Me.lblMaxLimit.TabIndex = 18
        '
        'txtMaxLimit
        '
        Me.txtMaxLimit.ReadOnly = True
        Me.txtMaxLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMaxLimit.Location = New System.Drawing.Point(245, 131)
        Me.txtMaxLimit.Name = "txtMaxLimit"
        Me.txtMaxLimit.Size = New System.Drawing.Size(88, 20)
        Me.txtMaxLimit.TabIndex = 19
        '
        'lblDays
        '
        Me.lblDays.AutoSize = False
        Me.lblDays.Text = "Days:"
        Me.lblDays.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDays.Location = New System.Drawing.Point(335, 133)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(80, 16)
        Me.lblDays.TabIndex = 20
        '
        'nupDays
        '
        Me.nupDays.DecimalPlaces = 0
        Me.nupDays.Enabled = False
        Me.nupDays.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nupDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupDays.Location = New System.Drawing.Point(420, 131)
        Me.nupDays.Name = "nupDays"
        Me.nupDays.Size = New System.Drawing.Size(59, 20)
        Me.nupDays.TabIndex = 21
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = False
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPhone.Location = New System.Drawing.Point(3, 160)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(90, 16)
        Me.lblPhone.TabIndex = 22
        '
        'txtPhone1
        '
        Me.txtPhone1.ReadOnly = True
        Me.txtPhone1.Location = New System.Drawing.Point(93, 158)
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(100, 20)
        Me.txtPhone1.TabIndex = 23
        '
        'txtPhone2
        '
        Me.txtPhone2.ReadOnly = True
        Me.txtPhone2.Location = New System.Drawing.Point(196, 158)
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(100, 20)
        Me.txtPhone2.TabIndex = 24
        '
        'txtPhone3
        '
        Me.txtPhone3.ReadOnly = True
        Me.txtPhone3.Location = New System.Drawing.Point(299, 158)
        Me.txtPhone3.Name = "txtPhone3"
        Me.txtPhone3.Size = New System.Drawing.Size(100, 20)
        Me.txtPhone3.TabIndex = 25
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = False
        Me.lblEmail.Text = "Email:"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmail.Location = New System.Drawing.Point(3, 187)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(90, 16)
        Me.lblEmail.TabIndex = 26
        '
        'txtEmail
        '
        Me.txtEmail.ReadOnly = True
        Me.txtEmail.Location = New System.Drawing.Point(93, 185)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(306, 20)
        Me.txtEmail.TabIndex = 27
        '
        'lblFinancialNo
        '
        Me.lblFinancialNo.AutoSize = False
        Me.lblFinancialNo.Text = "ID No.:"
        Me.lblFinancialNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFinancialNo.Location = New System.Drawing.Point(400, 187)
        Me.lblFinancialNo.Name = "lblFinancialNo"
        Me.lblFinancialNo.Size = New System.Drawing.Size(90, 16)
        Me.lblFinancialNo.TabIndex = 28
        '
        'txtFinancialNo
        '
        Me.txtFinancialNo.ReadOnly = True
        Me.txtFinancialNo.Location = New System.Drawing.Point(493, 185)
        Me.txtFinancialNo.Name = "txtFinancialNo"
        Me.txtFinancialNo.Size = New System.Drawing.Size(224, 20)
        Me.txtFinancialNo.TabIndex = 29
        '
        'btnLCard
        '
        Me.btnLCard.Text = "Card No:"
        Me.btnLCard.UseVisualStyleBackColor = True
        Me.btnLCard.Location = New System.Drawing.Point(15, 211)
        Me.btnLCard.Name = "btnLCard"
        Me.btnLCard.Size = New System.Drawing.Size(75, 23)
        Me.btnLCard.TabIndex = 30
        '
        'txtLCard
        '
        Me.txtLCard.ReadOnly = True
        Me.txtLCard.Location = New System.Drawing.Point(93, 212)
        Me.txtLCard.Name = "txtLCard"
        Me.txtLCard.Size = New System.Drawing.Size(200, 20)
        Me.txtLCard.TabIndex = 31
        '
        'lblPoints
        '
        Me.lblPoints.AutoSize = False
        Me.lblPoints.Text = "Points:"
        Me.lblPoints.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPoints.Location = New System.Drawing.Point(330, 214)
        Me.lblPoints.Name = "lblPoints"
        Me.lblPoints.Size = New System.Drawing.Size(85, 16)
        Me.lblPoints.TabIndex = 32
        '
        'txtPoints
        '
        Me.txtPoints.ReadOnly = True
        Me.txtPoints.TabStop = False
        Me.txtPoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPoints.Location = New System.Drawing.Point(420, 212)
        Me.txtPoints.Name = "txtPoints"
        Me.txtPoints.Size = New System.Drawing.Size(80, 20)
        Me.txtPoints.TabIndex = 33
        '
        'ckInactive
        '
        Me.ckInactive.AutoSize = True
        Me.ckInactive.Enabled = False
        Me.ckInactive.Text = "Inactive"
        Me.ckInactive.UseVisualStyleBackColor = True
        Me.ckInactive.Location = New System.Drawing.Point(600, 214)
        Me.ckInactive.Name = "ckInactive"
        Me.ckInactive.Size = New System.Drawing.Size(70, 17)
        Me.ckInactive.TabIndex = 34
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = False
        Me.lblAddress.Text = "Address:"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAddress.Location = New System.Drawing.Point(3, 241)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(90, 16)
        Me.lblAddress.TabIndex = 35
        '
        'txtAddress
        '
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Multiline = True
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Location = New System.Drawing.Point(93, 239)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(624, 45)
        Me.txtAddress.TabIndex = 36
        '
        'lblHistory
        '
        Me.lblHistory.AutoSize = False
        Me.lblHistory.Text = "History:"
        Me.lblHistory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHistory.Location = New System.Drawing.Point(3, 292)
        Me.lblHistory.Name = "lblHistory"
        Me.lblHistory.Size = New System.Drawing.Size(90, 16)
        Me.lblHistory.TabIndex = 37
        '
        'txtHistory
        '
        Me.txtHistory.ReadOnly = True
        Me.txtHistory.Multiline = True
        Me.txtHistory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHistory.Location = New System.Drawing.Point(93, 290)
        Me.txtHistory.Name = "txtHistory"
        Me.txtHistory.Size = New System.Drawing.Size(624, 70)
        Me.txtHistory.TabIndex = 38
        '
        'btnInfo
        '
        Me.btnInfo.Text = "Info"
        Me.btnInfo.UseVisualStyleBackColor = True
        Me.btnInfo.Location = New System.Drawing.Point(9, 311)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(75, 23)
        Me.btnInfo.TabIndex = 39
        '
        'btnRemarks
        '
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        Me.btnRemarks.Location = New System.Drawing.Point(9, 337)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 40
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnNew.Location = New System.Drawing.Point(4, 366)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 41
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        Me.btnModify.Location = New System.Drawing.Point(67, 366)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 42
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Location = New System.Drawing.Point(130, 366)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 43
        '
        'btnList
        '
        Me.btnList.Image = My.Resources.Resources.viewls
        Me.btnList.Text = "&List"
        Me.btnList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnList.UseVisualStyleBackColor = True
        Me.btnList.Location = New System.Drawing.Point(193, 366)
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(57, 57)
        Me.btnList.TabIndex = 44
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        Me.btnMoveFirst.Location = New System.Drawing.Point(296, 383)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 45
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        Me.btnMovePrevious.Location = New System.Drawing.Point(342, 383)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 46
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRecordPosition.Enabled = False
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRecordPosition.Location = New System.Drawing.Point(385, 402)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.Size = New System.Drawing.Size(128, 20)
        Me.txtRecordPosition.TabIndex = 47
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        Me.btnMoveNext.Location = New System.Drawing.Point(516, 383)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 48
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        Me.btnMoveLast.Location = New System.Drawing.Point(562, 383)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 49
        '
        'GroupBoxActiveInactive
        '
        Me.GroupBoxActiveInactive.TabStop = False
        Me.GroupBoxActiveInactive.Controls.Add(Me.rbtnInactive)
        Me.GroupBoxActiveInactive.Controls.Add(Me.rbtnActive)
        Me.GroupBoxActiveInactive.Location = New System.Drawing.Point(385, 376)
        Me.GroupBoxActiveInactive.Name = "GroupBoxActiveInactive"
        Me.GroupBoxActiveInactive.Size = New System.Drawing.Size(128, 26)
        Me.GroupBoxActiveInactive.TabIndex = 50
        '
        'rbtnInactive
        '
        Me.rbtnInactive.AutoSize = True
        Me.rbtnInactive.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnInactive.Text = "Inactive"
        Me.rbtnInactive.UseVisualStyleBackColor = True
        Me.rbtnInactive.Location = New System.Drawing.Point(65, 7)
        Me.rbtnInactive.Name = "rbtnInactive"
        Me.rbtnInactive.Size = New System.Drawing.Size(62, 17)
        Me.rbtnInactive.TabIndex = 51
        '
        'rbtnActive
        '
        Me.rbtnActive.AutoSize = True
        Me.rbtnActive.Checked = True
        Me.rbtnActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnActive.TabStop = True
        Me.rbtnActive.Text = "Active"
        Me.rbtnActive.UseVisualStyleBackColor = True
        Me.rbtnActive.Location = New System.Drawing.Point(5, 7)
        Me.rbtnActive.Name = "rbtnActive"
        Me.rbtnActive.Size = New System.Drawing.Size(54, 17)
        Me.rbtnActive.TabIndex = 52
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Location = New System.Drawing.Point(663, 366)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 53
        '
        'Clients
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 424)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clients"
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.txtClientNo)
        Me.Controls.Add(Me.lblTitleAndName)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblDateOfBirth)
        Me.Controls.Add(Me.dtpDOB)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.txtLName)
        Me.Controls.Add(Me.lblOrganization)
        Me.Controls.Add(Me.cboOrg)
        Me.Controls.Add(Me.lblClientType)
        Me.Controls.Add(Me.cboClientType)
        Me.Controls.Add(Me.lblDiscount)
        Me.Controls.Add(Me.nupDiscount)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.lblMaxLimit)
        Me.Controls.Add(Me.txtMaxLimit)
        Me.Controls.Add(Me.lblDays)
        Me.Controls.Add(Me.nupDays)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.txtPhone1)
        Me.Controls.Add(Me.txtPhone2)
        Me.Controls.Add(Me.txtPhone3)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblFinancialNo)
        Me.Controls.Add(Me.txtFinancialNo)
        Me.Controls.Add(Me.btnLCard)
        Me.Controls.Add(Me.txtLCard)
        Me.Controls.Add(Me.lblPoints)
        Me.Controls.Add(Me.txtPoints)
        Me.Controls.Add(Me.ckInactive)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblHistory)
        Me.Controls.Add(Me.txtHistory)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnList)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.GroupBoxActiveInactive)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "Clients"
        CType(Me.nupDiscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBoxActiveInactive.ResumeLayout(False)
        Me.GroupBoxActiveInactive.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents txtClientNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTitleAndName As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblDateOfBirth As System.Windows.Forms.Label
    Friend WithEvents dtpDOB As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblLastName As System.Windows.Forms.Label
    Friend WithEvents txtLName As System.Windows.Forms.TextBox
    Friend WithEvents lblOrganization As System.Windows.Forms.Label
    Friend WithEvents cboOrg As System.Windows.Forms.ComboBox
    Friend WithEvents lblClientType As System.Windows.Forms.Label
    Friend WithEvents cboClientType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents nupDiscount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents lblMaxLimit As System.Windows.Forms.Label
    Friend WithEvents txtMaxLimit As System.Windows.Forms.TextBox
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents nupDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone3 As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblFinancialNo As System.Windows.Forms.Label
    Friend WithEvents txtFinancialNo As System.Windows.Forms.TextBox
    Friend WithEvents btnLCard As System.Windows.Forms.Button
    Friend WithEvents txtLCard As System.Windows.Forms.TextBox
    Friend WithEvents lblPoints As System.Windows.Forms.Label
    Friend WithEvents txtPoints As System.Windows.Forms.TextBox
    Friend WithEvents ckInactive As System.Windows.Forms.CheckBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblHistory As System.Windows.Forms.Label
    Friend WithEvents txtHistory As System.Windows.Forms.TextBox
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnList As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents GroupBoxActiveInactive As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnInactive As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnActive As System.Windows.Forms.RadioButton
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

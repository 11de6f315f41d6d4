<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Employees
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
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.lblTitleAndName = New System.Windows.Forms.Label()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblDateOfBirth = New System.Windows.Forms.Label()
        Me.dtpBirth = New System.Windows.Forms.DateTimePicker()
        Me.lblOccupation = New System.Windows.Forms.Label()
        Me.cboTypeNo = New System.Windows.Forms.ComboBox()
        Me.lblSalary = New System.Windows.Forms.Label()
        Me.txtSalary = New System.Windows.Forms.TextBox()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.lblCommission = New System.Windows.Forms.Label()
        Me.nupCommission = New System.Windows.Forms.NumericUpDown()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.lblHiredDate = New System.Windows.Forms.Label()
        Me.dtpHiredDate = New System.Windows.Forms.DateTimePicker()
        Me.ckTerminationDate = New System.Windows.Forms.CheckBox()
        Me.dtpTermDate = New System.Windows.Forms.DateTimePicker()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.btnCardNo = New System.Windows.Forms.Button()
        Me.txtCardNo = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblWorkingHours = New System.Windows.Forms.Label()
        Me.nupWorkingHours = New System.Windows.Forms.NumericUpDown()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.EmpPicture = New System.Windows.Forms.PictureBox()
        Me.btnAddPicture = New System.Windows.Forms.Button()
        Me.btnDelPicture = New System.Windows.Forms.Button()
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
        CType(Me.nupCommission, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupWorkingHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmpPicture, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblTitle.Text = "Employees"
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
        'txtNo
        '
        Me.txtNo.ReadOnly = True
        Me.txtNo.TabStop = False
        Me.txtNo.Location = New System.Drawing.Point(93, 50)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Size = New System.Drawing.Size(41, 20)
        Me.txtNo.TabIndex = 3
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
        'dtpBirth
        '
        Me.dtpBirth.CustomFormat = "dd/MMM/yyyy"
        Me.dtpBirth.Enabled = False
        Me.dtpBirth.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBirth.ShowCheckBox = True
        Me.dtpBirth.Location = New System.Drawing.Point(93, 77)
        Me.dtpBirth.Name = "dtpBirth"
        Me.dtpBirth.Size = New System.Drawing.Size(106, 20)
        Me.dtpBirth.TabIndex = 8
        '
        'lblOccupation
        '
        Me.lblOccupation.AutoSize = False
        Me.lblOccupation.Text = "Occupation:"
        Me.lblOccupation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOccupation.Location = New System.Drawing.Point(240, 77)
        Me.lblOccupation.Name = "lblOccupation"
        Me.lblOccupation.Size = New System.Drawing.Size(90, 16)
        Me.lblOccupation.TabIndex = 9
        '
        'cboTypeNo
        '
        Me.cboTypeNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeNo.Enabled = False
        Me.cboTypeNo.Location = New System.Drawing.Point(335, 74)
        Me.cboTypeNo.Name = "cboTypeNo"
        Me.cboTypeNo.Size = New System.Drawing.Size(238, 21)
        Me.cboTypeNo.TabIndex = 10
        '
        'lblSalary
        '
        Me.lblSalary.AutoSize = False
        Me.lblSalary.Text = "Salary:"
        Me.lblSalary.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSalary.Location = New System.Drawing.Point(3, 106)
        Me.lblSalary.Name = "lblSalary"
        Me.lblSalary.Size = New System.Drawing.Size(90, 16)
        Me.lblSalary.TabIndex = 11
        '
        'txtSalary
        '
        Me.txtSalary.ReadOnly = True
        Me.txtSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSalary.Location = New System.Drawing.Point(93, 104)
        Me.txtSalary.Name = "txtSalary"
        Me.txtSalary.Size = New System.Drawing.Size(123, 20)
        Me.txtSalary.TabIndex = 12
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.Location = New System.Drawing.Point(219, 103)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(74, 21)
        Me.cboCurrency.TabIndex = 13
        '
        'lblCommission
        '
        Me.lblCommission.AutoSize = False
        Me.lblCommission.Text = "Commission:"
        Me.lblCommission.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCommission.Location = New System.Drawing.Point(395, 106)
        Me.lblCommission.Name = "lblCommission"
        Me.lblCommission.Size = New System.Drawing.Size(90, 16)
        Me.lblCommission.TabIndex = 14
        '
        'nupCommission
        '
        Me.nupCommission.DecimalPlaces = 2
        Me.nupCommission.Enabled = False
        Me.nupCommission.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupCommission.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupCommission.Location = New System.Drawing.Point(493, 103)
        Me.nupCommission.Name = "nupCommission"
        Me.nupCommission.Size = New System.Drawing.Size(59, 20)
        Me.nupCommission.TabIndex = 15
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = False
        Me.lblPercent.Text = "%"
        Me.lblPercent.Location = New System.Drawing.Point(552, 106)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(20, 16)
        Me.lblPercent.TabIndex = 16
        '
        'lblHiredDate
        '
        Me.lblHiredDate.AutoSize = False
        Me.lblHiredDate.Text = "Hired Date:"
        Me.lblHiredDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblHiredDate.Location = New System.Drawing.Point(3, 131)
        Me.lblHiredDate.Name = "lblHiredDate"
        Me.lblHiredDate.Size = New System.Drawing.Size(90, 16)
        Me.lblHiredDate.TabIndex = 17
        '
        'dtpHiredDate
        '
        Me.dtpHiredDate.CustomFormat = "dd/MMM/yyyy"
        Me.dtpHiredDate.Enabled = False
        Me.dtpHiredDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHiredDate.Location = New System.Drawing.Point(93, 129)
        Me.dtpHiredDate.Name = "dtpHiredDate"
        Me.dtpHiredDate.Size = New System.Drawing.Size(106, 20)
        Me.dtpHiredDate.TabIndex = 18
        '
        'ckTerminationDate
        '
        Me.ckTerminationDate.AutoSize = True
        Me.ckTerminationDate.Enabled = False
        Me.ckTerminationDate.Text = "Termination Date:"
        Me.ckTerminationDate.UseVisualStyleBackColor = True
        Me.ckTerminationDate.Location = New System.Drawing.Point(210, 131)
        Me.ckTerminationDate.Name = "ckTerminationDate"
        Me.ckTerminationDate.Size = New System.Drawing.Size(120, 17)
        Me.ckTerminationDate.TabIndex = 19
        '
        'dtpTermDate
        '
        Me.dtpTermDate.CustomFormat = "dd/MMM/yyyy"
        Me.dtpTermDate.Enabled = False
        Me.dtpTermDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTermDate.Visible = False
        Me.dtpTermDate.Location = New System.Drawing.Point(335, 129)
        Me.dtpTermDate.Name = "dtpTermDate"
        Me.dtpTermDate.Size = New System.Drawing.Size(106, 20)
        Me.dtpTermDate.TabIndex = 20
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = False
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPhone.Location = New System.Drawing.Point(3, 158)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(90, 16)
        Me.lblPhone.TabIndex = 21
        '
        'txtPhone1
        '
        Me.txtPhone1.ReadOnly = True
        Me.txtPhone1.Location = New System.Drawing.Point(93, 156)
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone1.TabIndex = 22
        '
        'txtPhone2
        '
        Me.txtPhone2.ReadOnly = True
        Me.txtPhone2.Location = New System.Drawing.Point(182, 156)
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone2.TabIndex = 23
        '
        'btnCardNo
        '
        Me.btnCardNo.Text = "Card No:"
        Me.btnCardNo.UseVisualStyleBackColor = True
        Me.btnCardNo.Location = New System.Drawing.Point(275, 155)
        Me.btnCardNo.Name = "btnCardNo"
        Me.btnCardNo.Size = New System.Drawing.Size(60, 23)
        Me.btnCardNo.TabIndex = 24
        '
        'txtCardNo
        '
        Me.txtCardNo.ReadOnly = True
        Me.txtCardNo.Location = New System.Drawing.Point(338, 156)
        Me.txtCardNo.Name = "txtCardNo"
        Me.txtCardNo.Size = New System.Drawing.Size(218, 20)
        Me.txtCardNo.TabIndex = 25
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = False
        Me.lblEmail.Text = "Email:"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmail.Location = New System.Drawing.Point(3, 185)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(90, 16)
        Me.lblEmail.TabIndex = 26
        '
        'txtEmail
        '
        Me.txtEmail.ReadOnly = True
        Me.txtEmail.Location = New System.Drawing.Point(93, 183)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(290, 20)
        Me.txtEmail.TabIndex = 27
        '
        'lblWorkingHours
        '
        Me.lblWorkingHours.AutoSize = False
        Me.lblWorkingHours.Text = "Hours / Month:"
        Me.lblWorkingHours.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWorkingHours.Location = New System.Drawing.Point(385, 185)
        Me.lblWorkingHours.Name = "lblWorkingHours"
        Me.lblWorkingHours.Size = New System.Drawing.Size(105, 16)
        Me.lblWorkingHours.TabIndex = 28
        '
        'nupWorkingHours
        '
        Me.nupWorkingHours.DecimalPlaces = 0
        Me.nupWorkingHours.Enabled = False
        Me.nupWorkingHours.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nupWorkingHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupWorkingHours.Location = New System.Drawing.Point(493, 183)
        Me.nupWorkingHours.Name = "nupWorkingHours"
        Me.nupWorkingHours.Size = New System.Drawing.Size(59, 20)
        Me.nupWorkingHours.TabIndex = 29
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = False
        Me.lblAddress.Text = "Address:"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAddress.Location = New System.Drawing.Point(3, 212)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(90, 16)
        Me.lblAddress.TabIndex = 30
        '
        'txtAddress
        '
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Multiline = True
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Location = New System.Drawing.Point(93, 210)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(624, 45)
        Me.txtAddress.TabIndex = 31
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = False
        Me.lblNotes.Text = "Notes:"
        Me.lblNotes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNotes.Location = New System.Drawing.Point(3, 264)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(90, 16)
        Me.lblNotes.TabIndex = 32
        '
        'txtNotes
        '
        Me.txtNotes.ReadOnly = True
        Me.txtNotes.Multiline = True
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Location = New System.Drawing.Point(93, 262)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(624, 70)
        Me.txtNotes.TabIndex = 33
        '
        'btnRemarks
        '
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        Me.btnRemarks.Location = New System.Drawing.Point(9, 309)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 34
        '
        'EmpPicture
        '
        Me.EmpPicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EmpPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.EmpPicture.TabStop = False
        Me.EmpPicture.Location = New System.Drawing.Point(591, 50)
        Me.EmpPicture.Name = "EmpPicture"
        Me.EmpPicture.Size = New System.Drawing.Size(126, 126)
        Me.EmpPicture.TabIndex = 35
        '
        'btnAddPicture
        '
        Me.btnAddPicture.Text = "+"
        Me.btnAddPicture.UseVisualStyleBackColor = True
        Me.btnAddPicture.ForeColor = System.Drawing.Color.Blue
        Me.btnAddPicture.Visible = False
        Me.btnAddPicture.Location = New System.Drawing.Point(569, 132)
        Me.btnAddPicture.Name = "btnAddPicture"
        Me.btnAddPicture.Size = New System.Drawing.Size(21, 22)
        Me.btnAddPicture.TabIndex = 36
        '
        'btnDelPicture
        '
        Me.btnDelPicture.Text = "-"
        Me.btnDelPicture.UseVisualStyleBackColor = True
        Me.btnDelPicture.ForeColor = System.Drawing.Color.Red
        Me.btnDelPicture.Visible = False
        Me.btnDelPicture.Location = New System.Drawing.Point(569, 154)
        Me.btnDelPicture.Name = "btnDelPicture"
        Me.btnDelPicture.Size = New System.Drawing.Size(21, 22)
        Me.btnDelPicture.TabIndex = 37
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
        Me.btnNew.TabIndex = 38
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
        Me.btnModify.TabIndex = 39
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
        Me.btnDelete.TabIndex = 40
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
        Me.btnList.TabIndex = 41
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        Me.btnMoveFirst.Location = New System.Drawing.Point(296, 383)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 42
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        Me.btnMovePrevious.Location = New System.Drawing.Point(342, 383)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 43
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
        Me.txtRecordPosition.TabIndex = 44
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        Me.btnMoveNext.Location = New System.Drawing.Point(516, 383)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 45
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        Me.btnMoveLast.Location = New System.Drawing.Point(562, 383)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 46
        '
        'GroupBoxActiveInactive
        '
        Me.GroupBoxActiveInactive.TabStop = False
        Me.GroupBoxActiveInactive.Controls.Add(Me.rbtnInactive)
        Me.GroupBoxActiveInactive.Controls.Add(Me.rbtnActive)
        Me.GroupBoxActiveInactive.Location = New System.Drawing.Point(385, 376)
        Me.GroupBoxActiveInactive.Name = "GroupBoxActiveInactive"
        Me.GroupBoxActiveInactive.Size = New System.Drawing.Size(128, 26)
        Me.GroupBoxActiveInactive.TabIndex = 47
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
        Me.rbtnInactive.TabIndex = 48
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
        Me.rbtnActive.TabIndex = 49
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
        Me.btnClose.TabIndex = 50
        '
        'Employees
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 424)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Employees"
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.txtNo)
        Me.Controls.Add(Me.lblTitleAndName)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblDateOfBirth)
        Me.Controls.Add(Me.dtpBirth)
        Me.Controls.Add(Me.lblOccupation)
        Me.Controls.Add(Me.cboTypeNo)
        Me.Controls.Add(Me.lblSalary)
        Me.Controls.Add(Me.txtSalary)
        Me.Controls.Add(Me.cboCurrency)
        Me.Controls.Add(Me.lblCommission)
        Me.Controls.Add(Me.nupCommission)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.lblHiredDate)
        Me.Controls.Add(Me.dtpHiredDate)
        Me.Controls.Add(Me.ckTerminationDate)
        Me.Controls.Add(Me.dtpTermDate)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.txtPhone1)
        Me.Controls.Add(Me.txtPhone2)
        Me.Controls.Add(Me.btnCardNo)
        Me.Controls.Add(Me.txtCardNo)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.lblWorkingHours)
        Me.Controls.Add(Me.nupWorkingHours)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.EmpPicture)
        Me.Controls.Add(Me.btnAddPicture)
        Me.Controls.Add(Me.btnDelPicture)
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
        Me.Name = "Employees"
        CType(Me.nupCommission, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupWorkingHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmpPicture, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTitleAndName As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblDateOfBirth As System.Windows.Forms.Label
    Friend WithEvents dtpBirth As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblOccupation As System.Windows.Forms.Label
    Friend WithEvents cboTypeNo As System.Windows.Forms.ComboBox
    Friend WithEvents lblSalary As System.Windows.Forms.Label
    Friend WithEvents txtSalary As System.Windows.Forms.TextBox
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblCommission As System.Windows.Forms.Label
    Friend WithEvents nupCommission As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents lblHiredDate As System.Windows.Forms.Label
    Friend WithEvents dtpHiredDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ckTerminationDate As System.Windows.Forms.CheckBox
    Friend WithEvents dtpTermDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents btnCardNo As System.Windows.Forms.Button
    Friend WithEvents txtCardNo As System.Windows.Forms.TextBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkingHours As System.Windows.Forms.Label
    Friend WithEvents nupWorkingHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents EmpPicture As System.Windows.Forms.PictureBox
    Friend WithEvents btnAddPicture As System.Windows.Forms.Button
    Friend WithEvents btnDelPicture As System.Windows.Forms.Button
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

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SalesMen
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
        Me.btnDelPicture = New System.Windows.Forms.Button()
        Me.btnAddPicture = New System.Windows.Forms.Button()
        Me.ManPicture = New System.Windows.Forms.PictureBox()
        Me.dtpHiredDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpTermDate = New System.Windows.Forms.DateTimePicker()
        Me.lblWorkingMonths = New System.Windows.Forms.Label()
        Me.ckTerminationDate = New System.Windows.Forms.CheckBox()
        Me.lblHiredDate = New System.Windows.Forms.Label()
        Me.txtWorkstation = New System.Windows.Forms.TextBox()
        Me.lblWorkstation = New System.Windows.Forms.Label()
        Me.cboTypeNo = New System.Windows.Forms.ComboBox()
        Me.btnCardNo = New System.Windows.Forms.Button()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.txtSalary = New System.Windows.Forms.TextBox()
        Me.txtCardNo = New System.Windows.Forms.TextBox()
        Me.lblCommPercentange = New System.Windows.Forms.Label()
        Me.nupCommission = New System.Windows.Forms.NumericUpDown()
        Me.lblCommission = New System.Windows.Forms.Label()
        Me.cboTitle = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnList = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.txtDateOfBirth = New System.Windows.Forms.TextBox()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.lblTitleAndName = New System.Windows.Forms.Label()
        Me.lblSalary = New System.Windows.Forms.Label()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.lblDateOfBirth = New System.Windows.Forms.Label()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblCode = New System.Windows.Forms.Label()
        Me.lblOccupation = New System.Windows.Forms.Label()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.txtFinancialNbr = New System.Windows.Forms.TextBox()
        Me.lblFinancialNbr = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBoxActiveInactive = New System.Windows.Forms.GroupBox()
        Me.rbtnInactive = New System.Windows.Forms.RadioButton()
        Me.rbtnActive = New System.Windows.Forms.RadioButton()
        CType(Me.ManPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupCommission, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxActiveInactive.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDelPicture
        '
        Me.btnDelPicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnDelPicture.ForeColor = System.Drawing.Color.Red
        Me.btnDelPicture.Location = New System.Drawing.Point(569, 154)
        Me.btnDelPicture.Name = "btnDelPicture"
        Me.btnDelPicture.Size = New System.Drawing.Size(21, 22)
        Me.btnDelPicture.TabIndex = 437
        Me.btnDelPicture.Text = "-"
        Me.btnDelPicture.UseVisualStyleBackColor = True
        Me.btnDelPicture.Visible = False
        '
        'btnAddPicture
        '
        Me.btnAddPicture.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.World, CType(0, Byte))
        Me.btnAddPicture.ForeColor = System.Drawing.Color.Blue
        Me.btnAddPicture.Location = New System.Drawing.Point(569, 132)
        Me.btnAddPicture.Name = "btnAddPicture"
        Me.btnAddPicture.Size = New System.Drawing.Size(21, 22)
        Me.btnAddPicture.TabIndex = 438
        Me.btnAddPicture.Text = "+"
        Me.btnAddPicture.UseVisualStyleBackColor = True
        Me.btnAddPicture.Visible = False
        '
        'ManPicture
        '
        Me.ManPicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ManPicture.Location = New System.Drawing.Point(591, 50)
        Me.ManPicture.Name = "ManPicture"
        Me.ManPicture.Size = New System.Drawing.Size(126, 126)
        Me.ManPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ManPicture.TabIndex = 436
        Me.ManPicture.TabStop = False
        '
        'dtpHiredDate
        '
        Me.dtpHiredDate.CustomFormat = "dd/MMM/yyyy"
        Me.dtpHiredDate.Enabled = False
        Me.dtpHiredDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHiredDate.Location = New System.Drawing.Point(93, 129)
        Me.dtpHiredDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpHiredDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpHiredDate.Name = "dtpHiredDate"
        Me.dtpHiredDate.Size = New System.Drawing.Size(106, 20)
        Me.dtpHiredDate.TabIndex = 435
        Me.dtpHiredDate.Value = New Date(2011, 12, 21, 12, 31, 41, 0)
        '
        'dtpTermDate
        '
        Me.dtpTermDate.CustomFormat = "dd/MMM/yyyy"
        Me.dtpTermDate.Enabled = False
        Me.dtpTermDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTermDate.Location = New System.Drawing.Point(323, 129)
        Me.dtpTermDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtpTermDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpTermDate.Name = "dtpTermDate"
        Me.dtpTermDate.Size = New System.Drawing.Size(106, 20)
        Me.dtpTermDate.TabIndex = 434
        Me.dtpTermDate.Value = New Date(2011, 12, 21, 12, 31, 41, 0)
        '
        'lblWorkingMonths
        '
        Me.lblWorkingMonths.AutoSize = True
        Me.lblWorkingMonths.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkingMonths.Location = New System.Drawing.Point(428, 132)
        Me.lblWorkingMonths.Name = "lblWorkingMonths"
        Me.lblWorkingMonths.Size = New System.Drawing.Size(45, 14)
        Me.lblWorkingMonths.TabIndex = 433
        Me.lblWorkingMonths.Text = "0 Month"
        '
        'ckTerminationDate
        '
        Me.ckTerminationDate.AutoSize = True
        Me.ckTerminationDate.Enabled = False
        Me.ckTerminationDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckTerminationDate.Location = New System.Drawing.Point(200, 130)
        Me.ckTerminationDate.Name = "ckTerminationDate"
        Me.ckTerminationDate.Size = New System.Drawing.Size(128, 20)
        Me.ckTerminationDate.TabIndex = 432
        Me.ckTerminationDate.Text = "Termination Date:"
        Me.ckTerminationDate.UseVisualStyleBackColor = True
        '
        'lblHiredDate
        '
        Me.lblHiredDate.AutoSize = True
        Me.lblHiredDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHiredDate.Location = New System.Drawing.Point(21, 131)
        Me.lblHiredDate.Name = "lblHiredDate"
        Me.lblHiredDate.Size = New System.Drawing.Size(73, 16)
        Me.lblHiredDate.TabIndex = 431
        Me.lblHiredDate.Text = "Hired Date:"
        '
        'txtWorkstation
        '
        Me.txtWorkstation.BackColor = System.Drawing.SystemColors.Window
        Me.txtWorkstation.Location = New System.Drawing.Point(489, 342)
        Me.txtWorkstation.Name = "txtWorkstation"
        Me.txtWorkstation.ReadOnly = True
        Me.txtWorkstation.Size = New System.Drawing.Size(212, 20)
        Me.txtWorkstation.TabIndex = 429
        '
        'lblWorkstation
        '
        Me.lblWorkstation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorkstation.Location = New System.Drawing.Point(403, 344)
        Me.lblWorkstation.Name = "lblWorkstation"
        Me.lblWorkstation.Size = New System.Drawing.Size(87, 16)
        Me.lblWorkstation.TabIndex = 430
        Me.lblWorkstation.Text = "Workstation:"
        Me.lblWorkstation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboTypeNo
        '
        Me.cboTypeNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeNo.Enabled = False
        Me.cboTypeNo.FormattingEnabled = True
        Me.cboTypeNo.Location = New System.Drawing.Point(335, 74)
        Me.cboTypeNo.Name = "cboTypeNo"
        Me.cboTypeNo.Size = New System.Drawing.Size(238, 21)
        Me.cboTypeNo.TabIndex = 427
        '
        'btnCardNo
        '
        Me.btnCardNo.Location = New System.Drawing.Point(280, 155)
        Me.btnCardNo.Name = "btnCardNo"
        Me.btnCardNo.Size = New System.Drawing.Size(57, 23)
        Me.btnCardNo.TabIndex = 426
        Me.btnCardNo.Text = "Card No:"
        Me.btnCardNo.UseVisualStyleBackColor = True
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Items.AddRange(New Object() {"0", "15", "30", "45", "60", "75", "90"})
        Me.cboCurrency.Location = New System.Drawing.Point(219, 103)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(74, 21)
        Me.cboCurrency.TabIndex = 425
        '
        'txtSalary
        '
        Me.txtSalary.BackColor = System.Drawing.SystemColors.Window
        Me.txtSalary.Location = New System.Drawing.Point(93, 104)
        Me.txtSalary.Name = "txtSalary"
        Me.txtSalary.ReadOnly = True
        Me.txtSalary.Size = New System.Drawing.Size(123, 20)
        Me.txtSalary.TabIndex = 423
        Me.txtSalary.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCardNo
        '
        Me.txtCardNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCardNo.Location = New System.Drawing.Point(338, 156)
        Me.txtCardNo.Name = "txtCardNo"
        Me.txtCardNo.ReadOnly = True
        Me.txtCardNo.Size = New System.Drawing.Size(218, 20)
        Me.txtCardNo.TabIndex = 422
        Me.txtCardNo.UseSystemPasswordChar = True
        '
        'lblCommPercentange
        '
        Me.lblCommPercentange.AutoSize = True
        Me.lblCommPercentange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommPercentange.Location = New System.Drawing.Point(552, 106)
        Me.lblCommPercentange.Name = "lblCommPercentange"
        Me.lblCommPercentange.Size = New System.Drawing.Size(20, 16)
        Me.lblCommPercentange.TabIndex = 421
        Me.lblCommPercentange.Text = "%"
        '
        'nupCommission
        '
        Me.nupCommission.DecimalPlaces = 2
        Me.nupCommission.Enabled = False
        Me.nupCommission.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupCommission.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupCommission.Location = New System.Drawing.Point(493, 103)
        Me.nupCommission.Name = "nupCommission"
        Me.nupCommission.Size = New System.Drawing.Size(59, 21)
        Me.nupCommission.TabIndex = 419
        Me.nupCommission.TabStop = False
        Me.nupCommission.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCommission
        '
        Me.lblCommission.AutoSize = True
        Me.lblCommission.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCommission.Location = New System.Drawing.Point(410, 106)
        Me.lblCommission.Name = "lblCommission"
        Me.lblCommission.Size = New System.Drawing.Size(85, 16)
        Me.lblCommission.TabIndex = 420
        Me.lblCommission.Text = "Commission:"
        '
        'cboTitle
        '
        Me.cboTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTitle.Enabled = False
        Me.cboTitle.FormattingEnabled = True
        Me.cboTitle.Location = New System.Drawing.Point(256, 50)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.Size = New System.Drawing.Size(76, 21)
        Me.cboTitle.TabIndex = 418
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(720, 36)
        Me.Panel1.TabIndex = 417
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(291, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(125, 31)
        Me.lblTitle.TabIndex = 16
        Me.lblTitle.Text = "Salesman"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(663, 366)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 415
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 366)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 409
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(4, 366)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 407
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(67, 366)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 408
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnList
        '
        Me.btnList.Image = My.Resources.Resources.viewls
        Me.btnList.Location = New System.Drawing.Point(193, 366)
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(57, 57)
        Me.btnList.TabIndex = 410
        Me.btnList.Text = "&List"
        Me.btnList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnList.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRecordPosition.Enabled = False
        Me.txtRecordPosition.Location = New System.Drawing.Point(385, 402)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(128, 20)
        Me.txtRecordPosition.TabIndex = 416
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Location = New System.Drawing.Point(562, 383)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 414
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Location = New System.Drawing.Point(516, 383)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 413
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Location = New System.Drawing.Point(342, 383)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 412
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Location = New System.Drawing.Point(296, 383)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 411
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'txtNotes
        '
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotes.Location = New System.Drawing.Point(93, 253)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ReadOnly = True
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(626, 85)
        Me.txtNotes.TabIndex = 405
        '
        'txtDateOfBirth
        '
        Me.txtDateOfBirth.BackColor = System.Drawing.SystemColors.Window
        Me.txtDateOfBirth.Location = New System.Drawing.Point(93, 77)
        Me.txtDateOfBirth.Name = "txtDateOfBirth"
        Me.txtDateOfBirth.ReadOnly = True
        Me.txtDateOfBirth.Size = New System.Drawing.Size(76, 20)
        Me.txtDateOfBirth.TabIndex = 403
        '
        'txtPhone2
        '
        Me.txtPhone2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone2.Location = New System.Drawing.Point(182, 156)
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.ReadOnly = True
        Me.txtPhone2.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone2.TabIndex = 401
        '
        'txtPhone1
        '
        Me.txtPhone1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPhone1.Location = New System.Drawing.Point(93, 156)
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.ReadOnly = True
        Me.txtPhone1.Size = New System.Drawing.Size(83, 20)
        Me.txtPhone1.TabIndex = 400
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress.Location = New System.Drawing.Point(93, 183)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Size = New System.Drawing.Size(624, 63)
        Me.txtAddress.TabIndex = 398
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtName.Location = New System.Drawing.Point(335, 50)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(238, 20)
        Me.txtName.TabIndex = 396
        '
        'txtNo
        '
        Me.txtNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtNo.Enabled = False
        Me.txtNo.Location = New System.Drawing.Point(93, 51)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.ReadOnly = True
        Me.txtNo.Size = New System.Drawing.Size(41, 20)
        Me.txtNo.TabIndex = 395
        Me.txtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitleAndName
        '
        Me.lblTitleAndName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleAndName.Location = New System.Drawing.Point(154, 52)
        Me.lblTitleAndName.Name = "lblTitleAndName"
        Me.lblTitleAndName.Size = New System.Drawing.Size(104, 16)
        Me.lblTitleAndName.TabIndex = 397
        Me.lblTitleAndName.Text = "Title and Name:"
        Me.lblTitleAndName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSalary
        '
        Me.lblSalary.AutoSize = True
        Me.lblSalary.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSalary.Location = New System.Drawing.Point(45, 106)
        Me.lblSalary.Name = "lblSalary"
        Me.lblSalary.Size = New System.Drawing.Size(49, 16)
        Me.lblSalary.TabIndex = 424
        Me.lblSalary.Text = "Salary:"
        '
        'lblNotes
        '
        Me.lblNotes.AutoSize = True
        Me.lblNotes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotes.Location = New System.Drawing.Point(48, 254)
        Me.lblNotes.Name = "lblNotes"
        Me.lblNotes.Size = New System.Drawing.Size(46, 16)
        Me.lblNotes.TabIndex = 406
        Me.lblNotes.Text = "Notes:"
        '
        'lblDateOfBirth
        '
        Me.lblDateOfBirth.AutoSize = True
        Me.lblDateOfBirth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateOfBirth.Location = New System.Drawing.Point(10, 79)
        Me.lblDateOfBirth.Name = "lblDateOfBirth"
        Me.lblDateOfBirth.Size = New System.Drawing.Size(84, 16)
        Me.lblDateOfBirth.TabIndex = 404
        Me.lblDateOfBirth.Text = "Date of Birth:"
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhone.Location = New System.Drawing.Point(10, 158)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(84, 16)
        Me.lblPhone.TabIndex = 402
        Me.lblPhone.Text = "Phone Nbrs.:"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(34, 185)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(60, 16)
        Me.lblAddress.TabIndex = 399
        Me.lblAddress.Text = "Address:"
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCode.Location = New System.Drawing.Point(52, 52)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(42, 16)
        Me.lblCode.TabIndex = 394
        Me.lblCode.Text = "Code:"
        '
        'lblOccupation
        '
        Me.lblOccupation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOccupation.Location = New System.Drawing.Point(250, 77)
        Me.lblOccupation.Name = "lblOccupation"
        Me.lblOccupation.Size = New System.Drawing.Size(83, 16)
        Me.lblOccupation.TabIndex = 428
        Me.lblOccupation.Text = "Occupation:"
        Me.lblOccupation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(9, 315)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 439
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'txtFinancialNbr
        '
        Me.txtFinancialNbr.BackColor = System.Drawing.SystemColors.Window
        Me.txtFinancialNbr.Location = New System.Drawing.Point(93, 342)
        Me.txtFinancialNbr.Name = "txtFinancialNbr"
        Me.txtFinancialNbr.ReadOnly = True
        Me.txtFinancialNbr.Size = New System.Drawing.Size(162, 20)
        Me.txtFinancialNbr.TabIndex = 440
        '
        'lblFinancialNbr
        '
        Me.lblFinancialNbr.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinancialNbr.Location = New System.Drawing.Point(-1, 344)
        Me.lblFinancialNbr.Name = "lblFinancialNbr"
        Me.lblFinancialNbr.Size = New System.Drawing.Size(96, 16)
        Me.lblFinancialNbr.TabIndex = 441
        Me.lblFinancialNbr.Text = "Financial Nbr.:"
        Me.lblFinancialNbr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'GroupBoxActiveInactive
        '
        Me.GroupBoxActiveInactive.Controls.Add(Me.rbtnInactive)
        Me.GroupBoxActiveInactive.Controls.Add(Me.rbtnActive)
        Me.GroupBoxActiveInactive.Location = New System.Drawing.Point(385, 376)
        Me.GroupBoxActiveInactive.Name = "GroupBoxActiveInactive"
        Me.GroupBoxActiveInactive.Size = New System.Drawing.Size(128, 26)
        Me.GroupBoxActiveInactive.TabIndex = 442
        Me.GroupBoxActiveInactive.TabStop = False
        '
        'rbtnInactive
        '
        Me.rbtnInactive.AutoSize = True
        Me.rbtnInactive.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnInactive.Location = New System.Drawing.Point(65, 7)
        Me.rbtnInactive.Name = "rbtnInactive"
        Me.rbtnInactive.Size = New System.Drawing.Size(62, 17)
        Me.rbtnInactive.TabIndex = 1
        Me.rbtnInactive.Text = "Inactive"
        Me.rbtnInactive.UseVisualStyleBackColor = True
        '
        'rbtnActive
        '
        Me.rbtnActive.AutoSize = True
        Me.rbtnActive.Checked = True
        Me.rbtnActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnActive.Location = New System.Drawing.Point(5, 7)
        Me.rbtnActive.Name = "rbtnActive"
        Me.rbtnActive.Size = New System.Drawing.Size(54, 17)
        Me.rbtnActive.TabIndex = 0
        Me.rbtnActive.TabStop = True
        Me.rbtnActive.Text = "Active"
        Me.rbtnActive.UseVisualStyleBackColor = True
        '
        'SalesMen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 424)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBoxActiveInactive)
        Me.Controls.Add(Me.txtFinancialNbr)
        Me.Controls.Add(Me.lblFinancialNbr)
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnDelPicture)
        Me.Controls.Add(Me.btnAddPicture)
        Me.Controls.Add(Me.ManPicture)
        Me.Controls.Add(Me.dtpHiredDate)
        Me.Controls.Add(Me.dtpTermDate)
        Me.Controls.Add(Me.lblWorkingMonths)
        Me.Controls.Add(Me.ckTerminationDate)
        Me.Controls.Add(Me.lblHiredDate)
        Me.Controls.Add(Me.txtWorkstation)
        Me.Controls.Add(Me.lblWorkstation)
        Me.Controls.Add(Me.cboTypeNo)
        Me.Controls.Add(Me.btnCardNo)
        Me.Controls.Add(Me.cboCurrency)
        Me.Controls.Add(Me.txtSalary)
        Me.Controls.Add(Me.txtCardNo)
        Me.Controls.Add(Me.lblCommPercentange)
        Me.Controls.Add(Me.nupCommission)
        Me.Controls.Add(Me.lblCommission)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnList)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.txtDateOfBirth)
        Me.Controls.Add(Me.txtPhone2)
        Me.Controls.Add(Me.txtPhone1)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtNo)
        Me.Controls.Add(Me.lblTitleAndName)
        Me.Controls.Add(Me.lblSalary)
        Me.Controls.Add(Me.lblNotes)
        Me.Controls.Add(Me.lblDateOfBirth)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.lblOccupation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "SalesMen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.ManPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupCommission, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxActiveInactive.ResumeLayout(False)
        Me.GroupBoxActiveInactive.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnDelPicture As System.Windows.Forms.Button
    Friend WithEvents btnAddPicture As System.Windows.Forms.Button
    Friend WithEvents ManPicture As System.Windows.Forms.PictureBox
    Friend WithEvents dtpHiredDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpTermDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblWorkingMonths As System.Windows.Forms.Label
    Friend WithEvents ckTerminationDate As System.Windows.Forms.CheckBox
    Friend WithEvents lblHiredDate As System.Windows.Forms.Label
    Friend WithEvents txtWorkstation As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkstation As System.Windows.Forms.Label
    Friend WithEvents cboTypeNo As System.Windows.Forms.ComboBox
    Friend WithEvents btnCardNo As System.Windows.Forms.Button
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtSalary As System.Windows.Forms.TextBox
    Friend WithEvents txtCardNo As System.Windows.Forms.TextBox
    Friend WithEvents lblCommPercentange As System.Windows.Forms.Label
    Friend WithEvents nupCommission As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCommission As System.Windows.Forms.Label
    Friend WithEvents cboTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnList As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents txtDateOfBirth As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTitleAndName As System.Windows.Forms.Label
    Friend WithEvents lblSalary As System.Windows.Forms.Label
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents lblDateOfBirth As System.Windows.Forms.Label
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents lblOccupation As System.Windows.Forms.Label
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents txtFinancialNbr As System.Windows.Forms.TextBox
    Friend WithEvents lblFinancialNbr As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBoxActiveInactive As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnInactive As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnActive As System.Windows.Forms.RadioButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Suppliers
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblContact = New System.Windows.Forms.Label()
        Me.txtContact = New System.Windows.Forms.TextBox()
        Me.lblOccupation = New System.Windows.Forms.Label()
        Me.txtOccupation = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.txtPhone3 = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txtFax1 = New System.Windows.Forms.TextBox()
        Me.txtFax2 = New System.Windows.Forms.TextBox()
        Me.lblMaxLimit = New System.Windows.Forms.Label()
        Me.txtMaxLimit = New System.Windows.Forms.TextBox()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.nupDays = New System.Windows.Forms.NumericUpDown()
        Me.lblFinancialNo = New System.Windows.Forms.Label()
        Me.txtFinancialNo = New System.Windows.Forms.TextBox()
        Me.ckDrugstore = New System.Windows.Forms.CheckBox()
        Me.ckIsOrder = New System.Windows.Forms.CheckBox()
        Me.lblCoverage = New System.Windows.Forms.Label()
        Me.nupCoverage = New System.Windows.Forms.NumericUpDown()
        Me.lblCoveragePercent = New System.Windows.Forms.Label()
        Me.lblDiscount = New System.Windows.Forms.Label()
        Me.nupDiscount = New System.Windows.Forms.NumericUpDown()
        Me.lblDiscountPercent = New System.Windows.Forms.Label()
        Me.ckInactive = New System.Windows.Forms.CheckBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.lblRemarks = New System.Windows.Forms.Label()
        Me.txtRemarks = New System.Windows.Forms.TextBox()
        Me.btnContacts = New System.Windows.Forms.Button()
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
        CType(Me.nupDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupCoverage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblTitle.Text = "Suppliers"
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
        Me.txtNo.Size = New System.Drawing.Size(60, 20)
        Me.txtNo.TabIndex = 3
        '
        'lblName
        '
        Me.lblName.AutoSize = False
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblName.Location = New System.Drawing.Point(160, 52)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(90, 16)
        Me.lblName.TabIndex = 4
        '
        'txtName
        '
        Me.txtName.ReadOnly = True
        Me.txtName.Location = New System.Drawing.Point(256, 50)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(317, 20)
        Me.txtName.TabIndex = 5
        '
        'lblContact
        '
        Me.lblContact.AutoSize = False
        Me.lblContact.Text = "Contact:"
        Me.lblContact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblContact.Location = New System.Drawing.Point(3, 79)
        Me.lblContact.Name = "lblContact"
        Me.lblContact.Size = New System.Drawing.Size(90, 16)
        Me.lblContact.TabIndex = 6
        '
        'txtContact
        '
        Me.txtContact.ReadOnly = True
        Me.txtContact.Location = New System.Drawing.Point(93, 77)
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(240, 20)
        Me.txtContact.TabIndex = 7
        '
        'lblOccupation
        '
        Me.lblOccupation.AutoSize = False
        Me.lblOccupation.Text = "Occupation:"
        Me.lblOccupation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblOccupation.Location = New System.Drawing.Point(335, 79)
        Me.lblOccupation.Name = "lblOccupation"
        Me.lblOccupation.Size = New System.Drawing.Size(80, 16)
        Me.lblOccupation.TabIndex = 8
        '
        'txtOccupation
        '
        Me.txtOccupation.ReadOnly = True
        Me.txtOccupation.Location = New System.Drawing.Point(420, 77)
        Me.txtOccupation.Name = "txtOccupation"
        Me.txtOccupation.Size = New System.Drawing.Size(153, 20)
        Me.txtOccupation.TabIndex = 9
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = False
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPhone.Location = New System.Drawing.Point(3, 106)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(90, 16)
        Me.lblPhone.TabIndex = 10
        '
        'txtPhone1
        '
        Me.txtPhone1.ReadOnly = True
        Me.txtPhone1.Location = New System.Drawing.Point(93, 104)
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(100, 20)
        Me.txtPhone1.TabIndex = 11
        '
        'txtPhone2
        '
        Me.txtPhone2.ReadOnly = True
        Me.txtPhone2.Location = New System.Drawing.Point(196, 104)
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(100, 20)
        Me.txtPhone2.TabIndex = 12
        '
        'txtPhone3
        '
        Me.txtPhone3.ReadOnly = True
        Me.txtPhone3.Location = New System.Drawing.Point(299, 104)
        Me.txtPhone3.Name = "txtPhone3"
        Me.txtPhone3.Size = New System.Drawing.Size(100, 20)
        Me.txtPhone3.TabIndex = 13
        '
        'lblFax
        '
        Me.lblFax.AutoSize = False
        Me.lblFax.Text = "Fax:"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFax.Location = New System.Drawing.Point(3, 133)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(90, 16)
        Me.lblFax.TabIndex = 14
        '
        'txtFax1
        '
        Me.txtFax1.ReadOnly = True
        Me.txtFax1.Location = New System.Drawing.Point(93, 131)
        Me.txtFax1.Name = "txtFax1"
        Me.txtFax1.Size = New System.Drawing.Size(100, 20)
        Me.txtFax1.TabIndex = 15
        '
        'txtFax2
        '
        Me.txtFax2.ReadOnly = True
        Me.txtFax2.Location = New System.Drawing.Point(196, 131)
        Me.txtFax2.Name = "txtFax2"
        Me.txtFax2.Size = New System.Drawing.Size(100, 20)
        Me.txtFax2.TabIndex = 16
        '
        'lblMaxLimit
        '
        Me.lblMaxLimit.AutoSize = False
        Me.lblMaxLimit.Text = "Max Limit:"
        Me.lblMaxLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMaxLimit.Location = New System.Drawing.Point(3, 160)
        Me.lblMaxLimit.Name = "lblMaxLimit"
        Me.lblMaxLimit.Size = New System.Drawing.Size(90, 16)
        Me.lblMaxLimit.TabIndex = 17
        '
        'txtMaxLimit
        '
        Me.txtMaxLimit.ReadOnly = True
        Me.txtMaxLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtMaxLimit.Location = New System.Drawing.Point(93, 158)
        Me.txtMaxLimit.Name = "txtMaxLimit"
        Me.txtMaxLimit.Size = New System.Drawing.Size(100, 20)
        Me.txtMaxLimit.TabIndex = 18
        '
        'lblDays
        '
        Me.lblDays.AutoSize = False
        Me.lblDays.Text = "Days:"
        Me.lblDays.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDays.Location = New System.Drawing.Point(196, 160)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(45, 16)
        Me.lblDays.TabIndex = 19
        '
        'nupDays
        '
        Me.nupDays.DecimalPlaces = 0
        Me.nupDays.Enabled = False
        Me.nupDays.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nupDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupDays.Location = New System.Drawing.Point(245, 158)
        Me.nupDays.Name = "nupDays"
        Me.nupDays.Size = New System.Drawing.Size(59, 20)
        Me.nupDays.TabIndex = 20
        '
        'lblFinancialNo
        '
        Me.lblFinancialNo.AutoSize = False
        Me.lblFinancialNo.Text = "VAT No.:"
        Me.lblFinancialNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFinancialNo.Location = New System.Drawing.Point(335, 160)
        Me.lblFinancialNo.Name = "lblFinancialNo"
        Me.lblFinancialNo.Size = New System.Drawing.Size(80, 16)
        Me.lblFinancialNo.TabIndex = 21
        '
        'txtFinancialNo
        '
        Me.txtFinancialNo.ReadOnly = True
        Me.txtFinancialNo.Location = New System.Drawing.Point(420, 158)
        Me.txtFinancialNo.Name = "txtFinancialNo"
        Me.txtFinancialNo.Size = New System.Drawing.Size(153, 20)
        Me.txtFinancialNo.TabIndex = 22
        '
        'ckDrugstore
        '
        Me.ckDrugstore.AutoSize = True
        Me.ckDrugstore.Enabled = False
        Me.ckDrugstore.Text = "Drugstore"
        Me.ckDrugstore.UseVisualStyleBackColor = True
        Me.ckDrugstore.Location = New System.Drawing.Point(93, 187)
        Me.ckDrugstore.Name = "ckDrugstore"
        Me.ckDrugstore.Size = New System.Drawing.Size(80, 17)
        Me.ckDrugstore.TabIndex = 23
        '
        'ckIsOrder
        '
        Me.ckIsOrder.AutoSize = True
        Me.ckIsOrder.Enabled = False
        Me.ckIsOrder.Text = "Show in Orders"
        Me.ckIsOrder.UseVisualStyleBackColor = True
        Me.ckIsOrder.Location = New System.Drawing.Point(200, 187)
        Me.ckIsOrder.Name = "ckIsOrder"
        Me.ckIsOrder.Size = New System.Drawing.Size(110, 17)
        Me.ckIsOrder.TabIndex = 24
        '
        'lblCoverage
        '
        Me.lblCoverage.AutoSize = False
        Me.lblCoverage.Text = "Coverage:"
        Me.lblCoverage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCoverage.Visible = False
        Me.lblCoverage.Location = New System.Drawing.Point(3, 187)
        Me.lblCoverage.Name = "lblCoverage"
        Me.lblCoverage.Size = New System.Drawing.Size(90, 16)
        Me.lblCoverage.TabIndex = 25
        '
        'nupCoverage
        '
        Me.nupCoverage.DecimalPlaces = 2
        Me.nupCoverage.Enabled = False
        Me.nupCoverage.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupCoverage.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupCoverage.Visible = False
        Me.nupCoverage.Location = New System.Drawing.Point(93, 185)
        Me.nupCoverage.Name = "nupCoverage"
        Me.nupCoverage.Size = New System.Drawing.Size(59, 20)
        Me.nupCoverage.TabIndex = 26
        '
        'lblCoveragePercent
        '
        Me.lblCoveragePercent.AutoSize = False
        Me.lblCoveragePercent.Text = "%"
        Me.lblCoveragePercent.Visible = False
        Me.lblCoveragePercent.Location = New System.Drawing.Point(152, 187)
        Me.lblCoveragePercent.Name = "lblCoveragePercent"
        Me.lblCoveragePercent.Size = New System.Drawing.Size(20, 16)
        Me.lblCoveragePercent.TabIndex = 27
        '
        'lblDiscount
        '
        Me.lblDiscount.AutoSize = False
        Me.lblDiscount.Text = "Discount:"
        Me.lblDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDiscount.Visible = False
        Me.lblDiscount.Location = New System.Drawing.Point(170, 187)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(72, 16)
        Me.lblDiscount.TabIndex = 28
        '
        'nupDiscount
        '
        Me.nupDiscount.DecimalPlaces = 2
        Me.nupDiscount.Enabled = False
        Me.nupDiscount.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupDiscount.Visible = False
        Me.nupDiscount.Location = New System.Drawing.Point(245, 185)
        Me.nupDiscount.Name = "nupDiscount"
        Me.nupDiscount.Size = New System.Drawing.Size(59, 20)
        Me.nupDiscount.TabIndex = 29
        '
        'lblDiscountPercent
        '
        Me.lblDiscountPercent.AutoSize = False
        Me.lblDiscountPercent.Text = "%"
        Me.lblDiscountPercent.Visible = False
        Me.lblDiscountPercent.Location = New System.Drawing.Point(304, 187)
        Me.lblDiscountPercent.Name = "lblDiscountPercent"
        Me.lblDiscountPercent.Size = New System.Drawing.Size(20, 16)
        Me.lblDiscountPercent.TabIndex = 30
        '
        'ckInactive
        '
        Me.ckInactive.AutoSize = True
        Me.ckInactive.Enabled = False
        Me.ckInactive.Text = "Inactive"
        Me.ckInactive.UseVisualStyleBackColor = True
        Me.ckInactive.Location = New System.Drawing.Point(600, 187)
        Me.ckInactive.Name = "ckInactive"
        Me.ckInactive.Size = New System.Drawing.Size(70, 17)
        Me.ckInactive.TabIndex = 31
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = False
        Me.lblAddress.Text = "Address:"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAddress.Location = New System.Drawing.Point(3, 214)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(90, 16)
        Me.lblAddress.TabIndex = 32
        '
        'txtAddress
        '
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Multiline = True
        Me.txtAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAddress.Location = New System.Drawing.Point(93, 212)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(624, 45)
        Me.txtAddress.TabIndex = 33
        '
        'lblRemarks
        '
        Me.lblRemarks.AutoSize = False
        Me.lblRemarks.Text = "Remarks:"
        Me.lblRemarks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRemarks.Location = New System.Drawing.Point(3, 266)
        Me.lblRemarks.Name = "lblRemarks"
        Me.lblRemarks.Size = New System.Drawing.Size(90, 16)
        Me.lblRemarks.TabIndex = 34
        '
        'txtRemarks
        '
        Me.txtRemarks.ReadOnly = True
        Me.txtRemarks.Multiline = True
        Me.txtRemarks.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemarks.Location = New System.Drawing.Point(93, 264)
        Me.txtRemarks.Name = "txtRemarks"
        Me.txtRemarks.Size = New System.Drawing.Size(624, 70)
        Me.txtRemarks.TabIndex = 35
        '
        'btnContacts
        '
        Me.btnContacts.Text = "Contacts"
        Me.btnContacts.UseVisualStyleBackColor = True
        Me.btnContacts.Location = New System.Drawing.Point(9, 285)
        Me.btnContacts.Name = "btnContacts"
        Me.btnContacts.Size = New System.Drawing.Size(75, 23)
        Me.btnContacts.TabIndex = 36
        '
        'btnRemarks
        '
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        Me.btnRemarks.Location = New System.Drawing.Point(9, 311)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 37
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
        'Suppliers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 424)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Suppliers"
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.txtNo)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblContact)
        Me.Controls.Add(Me.txtContact)
        Me.Controls.Add(Me.lblOccupation)
        Me.Controls.Add(Me.txtOccupation)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.txtPhone1)
        Me.Controls.Add(Me.txtPhone2)
        Me.Controls.Add(Me.txtPhone3)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.txtFax1)
        Me.Controls.Add(Me.txtFax2)
        Me.Controls.Add(Me.lblMaxLimit)
        Me.Controls.Add(Me.txtMaxLimit)
        Me.Controls.Add(Me.lblDays)
        Me.Controls.Add(Me.nupDays)
        Me.Controls.Add(Me.lblFinancialNo)
        Me.Controls.Add(Me.txtFinancialNo)
        Me.Controls.Add(Me.ckDrugstore)
        Me.Controls.Add(Me.ckIsOrder)
        Me.Controls.Add(Me.lblCoverage)
        Me.Controls.Add(Me.nupCoverage)
        Me.Controls.Add(Me.lblCoveragePercent)
        Me.Controls.Add(Me.lblDiscount)
        Me.Controls.Add(Me.nupDiscount)
        Me.Controls.Add(Me.lblDiscountPercent)
        Me.Controls.Add(Me.ckInactive)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.lblRemarks)
        Me.Controls.Add(Me.txtRemarks)
        Me.Controls.Add(Me.btnContacts)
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
        Me.Name = "Suppliers"
        CType(Me.nupDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupCoverage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupDiscount, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents lblOccupation As System.Windows.Forms.Label
    Friend WithEvents txtOccupation As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone3 As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtFax1 As System.Windows.Forms.TextBox
    Friend WithEvents txtFax2 As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxLimit As System.Windows.Forms.Label
    Friend WithEvents txtMaxLimit As System.Windows.Forms.TextBox
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents nupDays As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFinancialNo As System.Windows.Forms.Label
    Friend WithEvents txtFinancialNo As System.Windows.Forms.TextBox
    Friend WithEvents ckDrugstore As System.Windows.Forms.CheckBox
    Friend WithEvents ckIsOrder As System.Windows.Forms.CheckBox
    Friend WithEvents lblCoverage As System.Windows.Forms.Label
    Friend WithEvents nupCoverage As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCoveragePercent As System.Windows.Forms.Label
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents nupDiscount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDiscountPercent As System.Windows.Forms.Label
    Friend WithEvents ckInactive As System.Windows.Forms.CheckBox
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblRemarks As System.Windows.Forms.Label
    Friend WithEvents txtRemarks As System.Windows.Forms.TextBox
    Friend WithEvents btnContacts As System.Windows.Forms.Button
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

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecurServices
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
        Me.cboServiceCategory = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMonths = New System.Windows.Forms.TextBox
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnList = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.txtServiceName = New System.Windows.Forms.TextBox
        Me.txtNo = New System.Windows.Forms.TextBox
        Me.lblDateOfBirth = New System.Windows.Forms.Label
        Me.lblCode = New System.Windows.Forms.Label
        Me.lblNameClient = New System.Windows.Forms.Label
        Me.lblBloodGroup = New System.Windows.Forms.Label
        Me.lblPoints = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtClientName = New System.Windows.Forms.TextBox
        Me.txtClientNo = New System.Windows.Forms.TextBox
        Me.ckNotifyClient = New System.Windows.Forms.CheckBox
        Me.ckNotifyAdmin = New System.Windows.Forms.CheckBox
        Me.txtExpDate = New System.Windows.Forms.DateTimePicker
        Me.ckRecurrence = New System.Windows.Forms.CheckBox
        Me.txtCost = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboCostCurr = New System.Windows.Forms.ComboBox
        Me.txtNotifyDaysBefore = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNote = New System.Windows.Forms.TextBox
        Me.lblNote = New System.Windows.Forms.Label
        Me.txtInvNo = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtInvYear = New System.Windows.Forms.TextBox
        Me.txtDateSent = New System.Windows.Forms.DateTimePicker
        Me.lblDateSent = New System.Windows.Forms.Label
        Me.btnClient = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.txtEmailAdmin = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblClientEmail = New System.Windows.Forms.Label
        Me.btnRemarks = New System.Windows.Forms.Button
        Me.btnPaid = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboServiceCategory
        '
        Me.cboServiceCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboServiceCategory.Enabled = False
        Me.cboServiceCategory.FormattingEnabled = True
        Me.cboServiceCategory.Items.AddRange(New Object() {"Unknown", "O+", "O-", "A+", "A-", "B+", "B-", "AB+", "AB-"})
        Me.cboServiceCategory.Location = New System.Drawing.Point(124, 97)
        Me.cboServiceCategory.Name = "cboServiceCategory"
        Me.cboServiceCategory.Size = New System.Drawing.Size(148, 21)
        Me.cboServiceCategory.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 16)
        Me.Label4.TabIndex = 404
        Me.Label4.Text = "Service Category:"
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmail.Location = New System.Drawing.Point(124, 302)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.ReadOnly = True
        Me.txtEmail.Size = New System.Drawing.Size(364, 20)
        Me.txtEmail.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(34, 303)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.Label3.TabIndex = 397
        Me.Label3.Text = "Other e-mails:"
        '
        'txtMonths
        '
        Me.txtMonths.BackColor = System.Drawing.SystemColors.Window
        Me.txtMonths.Location = New System.Drawing.Point(124, 230)
        Me.txtMonths.Name = "txtMonths"
        Me.txtMonths.ReadOnly = True
        Me.txtMonths.Size = New System.Drawing.Size(59, 20)
        Me.txtMonths.TabIndex = 18
        Me.txtMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.Enabled = False
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Unknown", "O+", "O-", "A+", "A-", "B+", "B-", "AB+", "AB-"})
        Me.cboStatus.Location = New System.Drawing.Point(271, 44)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(100, 21)
        Me.cboStatus.TabIndex = 9
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Enabled = False
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"Mr", "Mrs", "Miss", "Dr", "Company", "Pharmacy"})
        Me.cboType.Location = New System.Drawing.Point(124, 70)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(148, 21)
        Me.cboType.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(682, 36)
        Me.Panel1.TabIndex = 390
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(283, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 31)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Services"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(625, 408)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 408)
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
        Me.btnNew.Location = New System.Drawing.Point(4, 408)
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
        Me.btnModify.Location = New System.Drawing.Point(67, 408)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 1
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnList
        '
        Me.btnList.Image = My.Resources.Resources.viewls
        Me.btnList.Location = New System.Drawing.Point(193, 408)
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(57, 57)
        Me.btnList.TabIndex = 3
        Me.btnList.Text = "&List"
        Me.btnList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnList.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRecordPosition.Enabled = False
        Me.txtRecordPosition.Location = New System.Drawing.Point(426, 436)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(90, 20)
        Me.txtRecordPosition.TabIndex = 389
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Location = New System.Drawing.Point(568, 425)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 7
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Location = New System.Drawing.Point(522, 425)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 6
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Location = New System.Drawing.Point(380, 425)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 5
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Location = New System.Drawing.Point(334, 425)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 4
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'txtServiceName
        '
        Me.txtServiceName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtServiceName.Location = New System.Drawing.Point(124, 124)
        Me.txtServiceName.Name = "txtServiceName"
        Me.txtServiceName.ReadOnly = True
        Me.txtServiceName.Size = New System.Drawing.Size(238, 20)
        Me.txtServiceName.TabIndex = 12
        '
        'txtNo
        '
        Me.txtNo.BackColor = System.Drawing.SystemColors.Control
        Me.txtNo.Enabled = False
        Me.txtNo.Location = New System.Drawing.Point(124, 44)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.ReadOnly = True
        Me.txtNo.Size = New System.Drawing.Size(58, 20)
        Me.txtNo.TabIndex = 380
        Me.txtNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDateOfBirth
        '
        Me.lblDateOfBirth.AutoSize = True
        Me.lblDateOfBirth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateOfBirth.Location = New System.Drawing.Point(48, 176)
        Me.lblDateOfBirth.Name = "lblDateOfBirth"
        Me.lblDateOfBirth.Size = New System.Drawing.Size(74, 16)
        Me.lblDateOfBirth.TabIndex = 385
        Me.lblDateOfBirth.Text = "Expired on:"
        '
        'lblCode
        '
        Me.lblCode.AutoSize = True
        Me.lblCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCode.Location = New System.Drawing.Point(80, 45)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.Size = New System.Drawing.Size(42, 16)
        Me.lblCode.TabIndex = 379
        Me.lblCode.Text = "Code:"
        '
        'lblNameClient
        '
        Me.lblNameClient.AutoSize = True
        Me.lblNameClient.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameClient.Location = New System.Drawing.Point(83, 71)
        Me.lblNameClient.Name = "lblNameClient"
        Me.lblNameClient.Size = New System.Drawing.Size(39, 16)
        Me.lblNameClient.TabIndex = 381
        Me.lblNameClient.Text = "Type:"
        '
        'lblBloodGroup
        '
        Me.lblBloodGroup.AutoSize = True
        Me.lblBloodGroup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBloodGroup.Location = New System.Drawing.Point(219, 45)
        Me.lblBloodGroup.Name = "lblBloodGroup"
        Me.lblBloodGroup.Size = New System.Drawing.Size(50, 16)
        Me.lblBloodGroup.TabIndex = 384
        Me.lblBloodGroup.Text = "Status:"
        '
        'lblPoints
        '
        Me.lblPoints.AutoSize = True
        Me.lblPoints.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoints.Location = New System.Drawing.Point(4, 233)
        Me.lblPoints.Name = "lblPoints"
        Me.lblPoints.Size = New System.Drawing.Size(118, 16)
        Me.lblPoints.TabIndex = 395
        Me.lblPoints.Text = "Number of Months:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(30, 125)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 16)
        Me.Label8.TabIndex = 409
        Me.Label8.Text = "Service Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(39, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 16)
        Me.Label2.TabIndex = 411
        Me.Label2.Text = "Client Name:"
        '
        'txtClientName
        '
        Me.txtClientName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtClientName.Location = New System.Drawing.Point(124, 150)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.ReadOnly = True
        Me.txtClientName.Size = New System.Drawing.Size(238, 20)
        Me.txtClientName.TabIndex = 466
        '
        'txtClientNo
        '
        Me.txtClientNo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtClientNo.Enabled = False
        Me.txtClientNo.Location = New System.Drawing.Point(325, 150)
        Me.txtClientNo.Name = "txtClientNo"
        Me.txtClientNo.ReadOnly = True
        Me.txtClientNo.Size = New System.Drawing.Size(35, 20)
        Me.txtClientNo.TabIndex = 412
        '
        'ckNotifyClient
        '
        Me.ckNotifyClient.AutoSize = True
        Me.ckNotifyClient.Enabled = False
        Me.ckNotifyClient.Location = New System.Drawing.Point(124, 256)
        Me.ckNotifyClient.Name = "ckNotifyClient"
        Me.ckNotifyClient.Size = New System.Drawing.Size(82, 17)
        Me.ckNotifyClient.TabIndex = 20
        Me.ckNotifyClient.Text = "Notify Client"
        Me.ckNotifyClient.UseVisualStyleBackColor = True
        '
        'ckNotifyAdmin
        '
        Me.ckNotifyAdmin.AutoSize = True
        Me.ckNotifyAdmin.Enabled = False
        Me.ckNotifyAdmin.Location = New System.Drawing.Point(124, 279)
        Me.ckNotifyAdmin.Name = "ckNotifyAdmin"
        Me.ckNotifyAdmin.Size = New System.Drawing.Size(85, 17)
        Me.ckNotifyAdmin.TabIndex = 22
        Me.ckNotifyAdmin.Text = "Notify Admin"
        Me.ckNotifyAdmin.UseVisualStyleBackColor = True
        '
        'txtExpDate
        '
        Me.txtExpDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtExpDate.Enabled = False
        Me.txtExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtExpDate.Location = New System.Drawing.Point(124, 176)
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.Size = New System.Drawing.Size(200, 20)
        Me.txtExpDate.TabIndex = 17
        '
        'ckRecurrence
        '
        Me.ckRecurrence.AutoSize = True
        Me.ckRecurrence.Enabled = False
        Me.ckRecurrence.Location = New System.Drawing.Point(190, 233)
        Me.ckRecurrence.Name = "ckRecurrence"
        Me.ckRecurrence.Size = New System.Drawing.Size(82, 17)
        Me.ckRecurrence.TabIndex = 19
        Me.ckRecurrence.Text = "Recurrence"
        Me.ckRecurrence.UseVisualStyleBackColor = True
        '
        'txtCost
        '
        Me.txtCost.BackColor = System.Drawing.SystemColors.Window
        Me.txtCost.Location = New System.Drawing.Point(408, 125)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.ReadOnly = True
        Me.txtCost.Size = New System.Drawing.Size(100, 20)
        Me.txtCost.TabIndex = 13
        Me.txtCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(368, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 16)
        Me.Label5.TabIndex = 418
        Me.Label5.Text = "Price:"
        '
        'cboCostCurr
        '
        Me.cboCostCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCostCurr.Enabled = False
        Me.cboCostCurr.FormattingEnabled = True
        Me.cboCostCurr.Items.AddRange(New Object() {"Unknown", "O+", "O-", "A+", "A-", "B+", "B-", "AB+", "AB-"})
        Me.cboCostCurr.Location = New System.Drawing.Point(510, 125)
        Me.cboCostCurr.Name = "cboCostCurr"
        Me.cboCostCurr.Size = New System.Drawing.Size(65, 21)
        Me.cboCostCurr.TabIndex = 14
        '
        'txtNotifyDaysBefore
        '
        Me.txtNotifyDaysBefore.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotifyDaysBefore.Location = New System.Drawing.Point(248, 254)
        Me.txtNotifyDaysBefore.Name = "txtNotifyDaysBefore"
        Me.txtNotifyDaysBefore.ReadOnly = True
        Me.txtNotifyDaysBefore.Size = New System.Drawing.Size(60, 20)
        Me.txtNotifyDaysBefore.TabIndex = 21
        Me.txtNotifyDaysBefore.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(202, 255)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(155, 16)
        Me.Label6.TabIndex = 421
        Me.Label6.Text = "Before                  Day(s)"
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtNote.Location = New System.Drawing.Point(124, 328)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ReadOnly = True
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNote.Size = New System.Drawing.Size(558, 74)
        Me.txtNote.TabIndex = 26
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(46, 331)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(76, 16)
        Me.lblNote.TabIndex = 423
        Me.lblNote.Text = "Notify Note:"
        '
        'txtInvNo
        '
        Me.txtInvNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvNo.Location = New System.Drawing.Point(566, 302)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.Size = New System.Drawing.Size(58, 20)
        Me.txtInvNo.TabIndex = 24
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(494, 304)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 16)
        Me.Label7.TabIndex = 425
        Me.Label7.Text = "Invoice Nbr:                /"
        '
        'txtInvYear
        '
        Me.txtInvYear.BackColor = System.Drawing.SystemColors.Window
        Me.txtInvYear.Location = New System.Drawing.Point(637, 302)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.Size = New System.Drawing.Size(44, 20)
        Me.txtInvYear.TabIndex = 25
        Me.txtInvYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDateSent
        '
        Me.txtDateSent.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDateSent.Enabled = False
        Me.txtDateSent.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateSent.Location = New System.Drawing.Point(124, 202)
        Me.txtDateSent.Name = "txtDateSent"
        Me.txtDateSent.Size = New System.Drawing.Size(200, 20)
        Me.txtDateSent.TabIndex = 28
        '
        'lblDateSent
        '
        Me.lblDateSent.AutoSize = True
        Me.lblDateSent.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateSent.Location = New System.Drawing.Point(63, 203)
        Me.lblDateSent.Name = "lblDateSent"
        Me.lblDateSent.Size = New System.Drawing.Size(57, 16)
        Me.lblDateSent.TabIndex = 427
        Me.lblDateSent.Text = "Sent on:"
        '
        'btnClient
        '
        Me.btnClient.Enabled = False
        Me.btnClient.Location = New System.Drawing.Point(363, 149)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(23, 23)
        Me.btnClient.TabIndex = 16
        Me.btnClient.Text = "O"
        Me.btnClient.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Image = My.Resources.Resources.ASearch
        Me.btnSearch.Location = New System.Drawing.Point(256, 408)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(57, 57)
        Me.btnSearch.TabIndex = 467
        Me.btnSearch.Text = "&Search"
        Me.btnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtEmailAdmin
        '
        Me.txtEmailAdmin.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmailAdmin.Location = New System.Drawing.Point(360, 277)
        Me.txtEmailAdmin.Name = "txtEmailAdmin"
        Me.txtEmailAdmin.ReadOnly = True
        Me.txtEmailAdmin.Size = New System.Drawing.Size(315, 20)
        Me.txtEmailAdmin.TabIndex = 468
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(235, 278)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(129, 16)
        Me.Label9.TabIndex = 469
        Me.Label9.Text = "Other admin e-mails:"
        '
        'lblClientEmail
        '
        Me.lblClientEmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientEmail.ForeColor = System.Drawing.Color.Blue
        Me.lblClientEmail.Location = New System.Drawing.Point(392, 153)
        Me.lblClientEmail.Name = "lblClientEmail"
        Me.lblClientEmail.Size = New System.Drawing.Size(289, 43)
        Me.lblClientEmail.TabIndex = 470
        Me.lblClientEmail.Text = "Email:"
        '
        'btnRemarks
        '
        Me.btnRemarks.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnRemarks.Location = New System.Drawing.Point(43, 379)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 471
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'btnPaid
        '
        Me.btnPaid.ForeColor = System.Drawing.Color.Blue
        Me.btnPaid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPaid.Location = New System.Drawing.Point(600, 125)
        Me.btnPaid.Name = "btnPaid"
        Me.btnPaid.Size = New System.Drawing.Size(75, 23)
        Me.btnPaid.TabIndex = 472
        Me.btnPaid.Text = "Paid"
        Me.btnPaid.UseVisualStyleBackColor = True
        Me.btnPaid.Visible = False
        '
        'RecurServices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 471)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPaid)
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.txtEmailAdmin)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.txtDateSent)
        Me.Controls.Add(Me.lblDateSent)
        Me.Controls.Add(Me.txtInvYear)
        Me.Controls.Add(Me.txtInvNo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.txtNotifyDaysBefore)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboCostCurr)
        Me.Controls.Add(Me.txtCost)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ckRecurrence)
        Me.Controls.Add(Me.txtExpDate)
        Me.Controls.Add(Me.ckNotifyAdmin)
        Me.Controls.Add(Me.ckNotifyClient)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtClientName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboServiceCategory)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMonths)
        Me.Controls.Add(Me.cboStatus)
        Me.Controls.Add(Me.cboType)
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
        Me.Controls.Add(Me.txtServiceName)
        Me.Controls.Add(Me.txtNo)
        Me.Controls.Add(Me.lblDateOfBirth)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.lblNameClient)
        Me.Controls.Add(Me.lblBloodGroup)
        Me.Controls.Add(Me.lblPoints)
        Me.Controls.Add(Me.txtClientNo)
        Me.Controls.Add(Me.lblClientEmail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "RecurServices"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboServiceCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMonths As System.Windows.Forms.TextBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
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
    Friend WithEvents txtServiceName As System.Windows.Forms.TextBox
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblDateOfBirth As System.Windows.Forms.Label
    Friend WithEvents lblCode As System.Windows.Forms.Label
    Friend WithEvents lblNameClient As System.Windows.Forms.Label
    Friend WithEvents lblBloodGroup As System.Windows.Forms.Label
    Friend WithEvents lblPoints As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents txtClientNo As System.Windows.Forms.TextBox
    Friend WithEvents ckNotifyClient As System.Windows.Forms.CheckBox
    Friend WithEvents ckNotifyAdmin As System.Windows.Forms.CheckBox
    Friend WithEvents txtExpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ckRecurrence As System.Windows.Forms.CheckBox
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboCostCurr As System.Windows.Forms.ComboBox
    Friend WithEvents txtNotifyDaysBefore As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents txtInvNo As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtInvYear As System.Windows.Forms.TextBox
    Friend WithEvents txtDateSent As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDateSent As System.Windows.Forms.Label
    Friend WithEvents btnClient As System.Windows.Forms.Button
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtEmailAdmin As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblClientEmail As System.Windows.Forms.Label
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents btnPaid As System.Windows.Forms.Button
End Class

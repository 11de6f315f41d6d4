<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Task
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
        Me.txtDate = New System.Windows.Forms.DateTimePicker
        Me.cboInvCurrency = New System.Windows.Forms.ComboBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.lblRate = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.cboVolume = New System.Windows.Forms.ComboBox
        Me.txtCostPerHour = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnEmpList = New System.Windows.Forms.Button
        Me.txtToEmpName = New System.Windows.Forms.TextBox
        Me.txtToEmpNo = New System.Windows.Forms.TextBox
        Me.txtTaskTitle = New System.Windows.Forms.TextBox
        Me.lblReference = New System.Windows.Forms.Label
        Me.txtTaskDetails = New System.Windows.Forms.TextBox
        Me.lblNote = New System.Windows.Forms.Label
        Me.lblUser = New System.Windows.Forms.Label
        Me.txtDateTimeEnd = New System.Windows.Forms.DateTimePicker
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDateTimeStart = New System.Windows.Forms.DateTimePicker
        Me.cboVolumeQty = New System.Windows.Forms.ComboBox
        Me.txtQuantity = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TrackBarTimeStart = New System.Windows.Forms.TrackBar
        Me.TrackBarTimeEnd = New System.Windows.Forms.TrackBar
        Me.lblNumberOfHours = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtTaskNo = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblSlash = New System.Windows.Forms.Label
        Me.txtTaskYear = New System.Windows.Forms.TextBox
        Me.txtVolValue = New System.Windows.Forms.TextBox
        Me.btnProject = New System.Windows.Forms.Button
        Me.txtProjName = New System.Windows.Forms.TextBox
        Me.txtProjNo = New System.Windows.Forms.TextBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.txtInvNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtInvYear = New System.Windows.Forms.TextBox
        Me.lblTotalTime = New System.Windows.Forms.Label
        CType(Me.TrackBarTimeStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarTimeEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtDate
        '
        Me.txtDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDate.Enabled = False
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Location = New System.Drawing.Point(635, 65)
        Me.txtDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(200, 20)
        Me.txtDate.TabIndex = 18
        '
        'cboInvCurrency
        '
        Me.cboInvCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInvCurrency.Enabled = False
        Me.cboInvCurrency.FormattingEnabled = True
        Me.cboInvCurrency.Location = New System.Drawing.Point(635, 91)
        Me.cboInvCurrency.Name = "cboInvCurrency"
        Me.cboInvCurrency.Size = New System.Drawing.Size(70, 21)
        Me.cboInvCurrency.TabIndex = 19
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(744, 94)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(59, 15)
        Me.txtRate.TabIndex = 506
        Me.txtRate.Text = "1.00"
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(572, 93)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(64, 16)
        Me.lblCurrency.TabIndex = 505
        Me.lblCurrency.Text = "Currency:"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(708, 93)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(39, 16)
        Me.lblRate.TabIndex = 507
        Me.lblRate.Text = "Rate:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(598, 67)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(39, 16)
        Me.lblDate.TabIndex = 502
        Me.lblDate.Text = "Date:"
        '
        'cboVolume
        '
        Me.cboVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVolume.Enabled = False
        Me.cboVolume.FormattingEnabled = True
        Me.cboVolume.Location = New System.Drawing.Point(426, 65)
        Me.cboVolume.Name = "cboVolume"
        Me.cboVolume.Size = New System.Drawing.Size(70, 21)
        Me.cboVolume.TabIndex = 11
        '
        'txtCostPerHour
        '
        Me.txtCostPerHour.BackColor = System.Drawing.SystemColors.Window
        Me.txtCostPerHour.Location = New System.Drawing.Point(497, 65)
        Me.txtCostPerHour.Name = "txtCostPerHour"
        Me.txtCostPerHour.ReadOnly = True
        Me.txtCostPerHour.Size = New System.Drawing.Size(62, 20)
        Me.txtCostPerHour.TabIndex = 12
        Me.txtCostPerHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(371, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 16)
        Me.Label2.TabIndex = 534
        Me.Label2.Text = "Cost per"
        '
        'btnEmpList
        '
        Me.btnEmpList.Enabled = False
        Me.btnEmpList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpList.Location = New System.Drawing.Point(4, 63)
        Me.btnEmpList.Name = "btnEmpList"
        Me.btnEmpList.Size = New System.Drawing.Size(65, 23)
        Me.btnEmpList.TabIndex = 10
        Me.btnEmpList.Text = "Assign To:"
        Me.btnEmpList.UseVisualStyleBackColor = True
        '
        'txtToEmpName
        '
        Me.txtToEmpName.BackColor = System.Drawing.SystemColors.Control
        Me.txtToEmpName.Location = New System.Drawing.Point(71, 65)
        Me.txtToEmpName.Name = "txtToEmpName"
        Me.txtToEmpName.ReadOnly = True
        Me.txtToEmpName.Size = New System.Drawing.Size(297, 20)
        Me.txtToEmpName.TabIndex = 532
        Me.txtToEmpName.TabStop = False
        '
        'txtToEmpNo
        '
        Me.txtToEmpNo.Location = New System.Drawing.Point(71, 65)
        Me.txtToEmpNo.Name = "txtToEmpNo"
        Me.txtToEmpNo.ReadOnly = True
        Me.txtToEmpNo.Size = New System.Drawing.Size(34, 20)
        Me.txtToEmpNo.TabIndex = 533
        Me.txtToEmpNo.TabStop = False
        '
        'txtTaskTitle
        '
        Me.txtTaskTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaskTitle.Location = New System.Drawing.Point(71, 91)
        Me.txtTaskTitle.Name = "txtTaskTitle"
        Me.txtTaskTitle.ReadOnly = True
        Me.txtTaskTitle.Size = New System.Drawing.Size(488, 20)
        Me.txtTaskTitle.TabIndex = 8
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReference.Location = New System.Drawing.Point(4, 93)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(67, 16)
        Me.lblReference.TabIndex = 538
        Me.lblReference.Text = "Task Title:"
        '
        'txtTaskDetails
        '
        Me.txtTaskDetails.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaskDetails.Location = New System.Drawing.Point(71, 195)
        Me.txtTaskDetails.Multiline = True
        Me.txtTaskDetails.Name = "txtTaskDetails"
        Me.txtTaskDetails.ReadOnly = True
        Me.txtTaskDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTaskDetails.Size = New System.Drawing.Size(764, 161)
        Me.txtTaskDetails.TabIndex = 17
        Me.txtTaskDetails.TabStop = False
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(19, 196)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(52, 16)
        Me.lblNote.TabIndex = 540
        Me.lblNote.Text = "Details:"
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Location = New System.Drawing.Point(9, 17)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(62, 13)
        Me.lblUser.TabIndex = 541
        Me.lblUser.Text = "Created By:"
        '
        'txtDateTimeEnd
        '
        Me.txtDateTimeEnd.CustomFormat = "dddd, dd, MMMM, yyyy       hh:mm tt"
        Me.txtDateTimeEnd.Enabled = False
        Me.txtDateTimeEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateTimeEnd.Location = New System.Drawing.Point(71, 143)
        Me.txtDateTimeEnd.Name = "txtDateTimeEnd"
        Me.txtDateTimeEnd.Size = New System.Drawing.Size(270, 20)
        Me.txtDateTimeEnd.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 146)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 545
        Me.Label15.Text = "Due Date:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 543
        Me.Label1.Text = "Start Date:"
        '
        'txtDateTimeStart
        '
        Me.txtDateTimeStart.CustomFormat = "dddd, dd, MMMM, yyyy       hh:mm tt"
        Me.txtDateTimeStart.Enabled = False
        Me.txtDateTimeStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateTimeStart.Location = New System.Drawing.Point(71, 117)
        Me.txtDateTimeStart.Name = "txtDateTimeStart"
        Me.txtDateTimeStart.Size = New System.Drawing.Size(270, 20)
        Me.txtDateTimeStart.TabIndex = 13
        '
        'cboVolumeQty
        '
        Me.cboVolumeQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVolumeQty.Enabled = False
        Me.cboVolumeQty.FormattingEnabled = True
        Me.cboVolumeQty.Location = New System.Drawing.Point(179, 169)
        Me.cboVolumeQty.Name = "cboVolumeQty"
        Me.cboVolumeQty.Size = New System.Drawing.Size(92, 21)
        Me.cboVolumeQty.TabIndex = 16
        '
        'txtQuantity
        '
        Me.txtQuantity.BackColor = System.Drawing.SystemColors.Window
        Me.txtQuantity.Location = New System.Drawing.Point(71, 169)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.ReadOnly = True
        Me.txtQuantity.Size = New System.Drawing.Size(106, 20)
        Me.txtQuantity.TabIndex = 15
        Me.txtQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 16)
        Me.Label3.TabIndex = 548
        Me.Label3.Text = "Required:"
        '
        'TrackBarTimeStart
        '
        Me.TrackBarTimeStart.AutoSize = False
        Me.TrackBarTimeStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.TrackBarTimeStart.LargeChange = 60
        Me.TrackBarTimeStart.Location = New System.Drawing.Point(337, 114)
        Me.TrackBarTimeStart.Maximum = 1439
        Me.TrackBarTimeStart.Minimum = 360
        Me.TrackBarTimeStart.Name = "TrackBarTimeStart"
        Me.TrackBarTimeStart.Size = New System.Drawing.Size(498, 26)
        Me.TrackBarTimeStart.SmallChange = 15
        Me.TrackBarTimeStart.TabIndex = 551
        Me.TrackBarTimeStart.TickFrequency = 15
        Me.TrackBarTimeStart.Value = 360
        '
        'TrackBarTimeEnd
        '
        Me.TrackBarTimeEnd.AutoSize = False
        Me.TrackBarTimeEnd.LargeChange = 60
        Me.TrackBarTimeEnd.Location = New System.Drawing.Point(337, 140)
        Me.TrackBarTimeEnd.Maximum = 1439
        Me.TrackBarTimeEnd.Minimum = 360
        Me.TrackBarTimeEnd.Name = "TrackBarTimeEnd"
        Me.TrackBarTimeEnd.Size = New System.Drawing.Size(498, 26)
        Me.TrackBarTimeEnd.SmallChange = 15
        Me.TrackBarTimeEnd.TabIndex = 552
        Me.TrackBarTimeEnd.TickFrequency = 15
        Me.TrackBarTimeEnd.Value = 360
        '
        'lblNumberOfHours
        '
        Me.lblNumberOfHours.AutoSize = True
        Me.lblNumberOfHours.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumberOfHours.Location = New System.Drawing.Point(277, 171)
        Me.lblNumberOfHours.Name = "lblNumberOfHours"
        Me.lblNumberOfHours.Size = New System.Drawing.Size(96, 16)
        Me.lblNumberOfHours.TabIndex = 553
        Me.lblNumberOfHours.Text = "Duration: 00:00"
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 381)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(4, 381)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(67, 381)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 1
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(778, 381)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtTaskNo
        '
        Me.txtTaskNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaskNo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtTaskNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTaskNo.Location = New System.Drawing.Point(380, 5)
        Me.txtTaskNo.Name = "txtTaskNo"
        Me.txtTaskNo.ReadOnly = True
        Me.txtTaskNo.Size = New System.Drawing.Size(67, 22)
        Me.txtTaskNo.TabIndex = 561
        Me.txtTaskNo.TabStop = False
        Me.txtTaskNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(317, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(55, 22)
        Me.lblTitle.TabIndex = 560
        Me.lblTitle.Text = "Task"
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(449, 5)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 22)
        Me.lblSlash.TabIndex = 563
        Me.lblSlash.Text = "/"
        '
        'txtTaskYear
        '
        Me.txtTaskYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTaskYear.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtTaskYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTaskYear.Location = New System.Drawing.Point(468, 5)
        Me.txtTaskYear.Name = "txtTaskYear"
        Me.txtTaskYear.ReadOnly = True
        Me.txtTaskYear.Size = New System.Drawing.Size(55, 22)
        Me.txtTaskYear.TabIndex = 562
        Me.txtTaskYear.TabStop = False
        '
        'txtVolValue
        '
        Me.txtVolValue.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolValue.Location = New System.Drawing.Point(10, 215)
        Me.txtVolValue.Name = "txtVolValue"
        Me.txtVolValue.ReadOnly = True
        Me.txtVolValue.Size = New System.Drawing.Size(55, 20)
        Me.txtVolValue.TabIndex = 565
        Me.txtVolValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnProject
        '
        Me.btnProject.Enabled = False
        Me.btnProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProject.Location = New System.Drawing.Point(4, 37)
        Me.btnProject.Name = "btnProject"
        Me.btnProject.Size = New System.Drawing.Size(65, 23)
        Me.btnProject.TabIndex = 9
        Me.btnProject.Text = "Project"
        Me.btnProject.UseVisualStyleBackColor = True
        '
        'txtProjName
        '
        Me.txtProjName.BackColor = System.Drawing.SystemColors.Control
        Me.txtProjName.Location = New System.Drawing.Point(71, 39)
        Me.txtProjName.Name = "txtProjName"
        Me.txtProjName.ReadOnly = True
        Me.txtProjName.Size = New System.Drawing.Size(452, 20)
        Me.txtProjName.TabIndex = 567
        Me.txtProjName.TabStop = False
        '
        'txtProjNo
        '
        Me.txtProjNo.Location = New System.Drawing.Point(525, 39)
        Me.txtProjNo.Name = "txtProjNo"
        Me.txtProjNo.ReadOnly = True
        Me.txtProjNo.Size = New System.Drawing.Size(34, 20)
        Me.txtProjNo.TabIndex = 568
        Me.txtProjNo.TabStop = False
        '
        'btnStart
        '
        Me.btnStart.Image = My.Resources.Play
        Me.btnStart.Location = New System.Drawing.Point(681, 388)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(40, 40)
        Me.btnStart.TabIndex = 569
        Me.btnStart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRecordPosition.Enabled = False
        Me.txtRecordPosition.Location = New System.Drawing.Point(374, 409)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(90, 20)
        Me.txtRecordPosition.TabIndex = 574
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Location = New System.Drawing.Point(516, 398)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 6
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Location = New System.Drawing.Point(470, 398)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 5
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Location = New System.Drawing.Point(328, 398)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 4
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Location = New System.Drawing.Point(282, 398)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 3
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'txtInvNo
        '
        Me.txtInvNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtInvNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtInvNo.Location = New System.Drawing.Point(633, 41)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.Size = New System.Drawing.Size(79, 15)
        Me.txtInvNo.TabIndex = 576
        Me.txtInvNo.TabStop = False
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(562, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 16)
        Me.Label4.TabIndex = 575
        Me.Label4.Text = "Estimation:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label5.Location = New System.Drawing.Point(713, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 16)
        Me.Label5.TabIndex = 578
        Me.Label5.Text = "/"
        '
        'txtInvYear
        '
        Me.txtInvYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.txtInvYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtInvYear.Location = New System.Drawing.Point(724, 41)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.Size = New System.Drawing.Size(55, 15)
        Me.txtInvYear.TabIndex = 577
        Me.txtInvYear.TabStop = False
        '
        'lblTotalTime
        '
        Me.lblTotalTime.AutoSize = True
        Me.lblTotalTime.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTotalTime.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalTime.Location = New System.Drawing.Point(277, 360)
        Me.lblTotalTime.Name = "lblTotalTime"
        Me.lblTotalTime.Size = New System.Drawing.Size(128, 16)
        Me.lblTotalTime.TabIndex = 579
        Me.lblTotalTime.Text = "Total Time to Date:"
        '
        'Task
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 435)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTotalTime)
        Me.Controls.Add(Me.txtDateTimeStart)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.txtProjNo)
        Me.Controls.Add(Me.txtToEmpName)
        Me.Controls.Add(Me.txtTaskNo)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblSlash)
        Me.Controls.Add(Me.txtTaskYear)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.lblNumberOfHours)
        Me.Controls.Add(Me.cboVolumeQty)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDateTimeEnd)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.txtTaskDetails)
        Me.Controls.Add(Me.txtTaskTitle)
        Me.Controls.Add(Me.cboVolume)
        Me.Controls.Add(Me.txtCostPerHour)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnEmpList)
        Me.Controls.Add(Me.txtToEmpNo)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.cboInvCurrency)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblReference)
        Me.Controls.Add(Me.TrackBarTimeEnd)
        Me.Controls.Add(Me.TrackBarTimeStart)
        Me.Controls.Add(Me.txtVolValue)
        Me.Controls.Add(Me.btnProject)
        Me.Controls.Add(Me.txtProjName)
        Me.Controls.Add(Me.txtInvYear)
        Me.Controls.Add(Me.txtInvNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Task"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.TrackBarTimeStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarTimeEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboInvCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents cboVolume As System.Windows.Forms.ComboBox
    Friend WithEvents txtCostPerHour As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnEmpList As System.Windows.Forms.Button
    Friend WithEvents txtToEmpName As System.Windows.Forms.TextBox
    Friend WithEvents txtToEmpNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTaskTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblReference As System.Windows.Forms.Label
    Friend WithEvents txtTaskDetails As System.Windows.Forms.TextBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents txtDateTimeEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDateTimeStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboVolumeQty As System.Windows.Forms.ComboBox
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TrackBarTimeStart As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarTimeEnd As System.Windows.Forms.TrackBar
    Friend WithEvents lblNumberOfHours As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtTaskNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblSlash As System.Windows.Forms.Label
    Friend WithEvents txtTaskYear As System.Windows.Forms.TextBox
    Friend WithEvents txtVolValue As System.Windows.Forms.TextBox
    Friend WithEvents btnProject As System.Windows.Forms.Button
    Friend WithEvents txtProjName As System.Windows.Forms.TextBox
    Friend WithEvents txtProjNo As System.Windows.Forms.TextBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents txtInvNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtInvYear As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalTime As System.Windows.Forms.Label
End Class

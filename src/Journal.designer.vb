Partial Class Journal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelTitle = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtReference = New System.Windows.Forms.TextBox
        Me.txtJnvRef = New System.Windows.Forms.TextBox
        Me.ckPosted = New System.Windows.Forms.CheckBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.lblReference = New System.Windows.Forms.Label
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.cboVoucherType = New System.Windows.Forms.ComboBox
        Me.lblType = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.nupPeriod = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtInvNo = New System.Windows.Forms.TextBox
        Me.lblNumber = New System.Windows.Forms.Label
        Me.txtInvYear = New System.Windows.Forms.TextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.txtDate = New System.Windows.Forms.DateTimePicker
        Me.grdDetails = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnRemarks = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.txtDiffOfExchTotal = New System.Windows.Forms.TextBox
        Me.txtDiffOfExchCredit = New System.Windows.Forms.TextBox
        Me.ckAutoCalculate = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDiffOfExchDebit = New System.Windows.Forms.TextBox
        Me.btnRecalculate = New System.Windows.Forms.Button
        Me.lblCurr2 = New System.Windows.Forms.Label
        Me.lblCurr1 = New System.Windows.Forms.Label
        Me.txtTotCreditUS = New System.Windows.Forms.TextBox
        Me.txtTotDebitUS = New System.Windows.Forms.TextBox
        Me.txtDifferenceUS = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTotCreditLL = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTotDebitLL = New System.Windows.Forms.TextBox
        Me.lblTotDebit = New System.Windows.Forms.Label
        Me.txtDifferenceLL = New System.Windows.Forms.TextBox
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnViewList = New System.Windows.Forms.Button
        Me.ckCopyJournal = New System.Windows.Forms.CheckBox
        Me.btnExport = New System.Windows.Forms.Button
        Me.PanelTitle.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nupPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTitle
        '
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTitle.Controls.Add(Me.lblTitle)
        Me.PanelTitle.Location = New System.Drawing.Point(1, 1)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(943, 25)
        Me.PanelTitle.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(389, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(160, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Journal Voucher"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtReference)
        Me.Panel1.Controls.Add(Me.txtJnvRef)
        Me.Panel1.Controls.Add(Me.ckPosted)
        Me.Panel1.Controls.Add(Me.lblRate)
        Me.Panel1.Controls.Add(Me.lblCurrency)
        Me.Panel1.Controls.Add(Me.lblReference)
        Me.Panel1.Controls.Add(Me.cboCurrency)
        Me.Panel1.Controls.Add(Me.cboVoucherType)
        Me.Panel1.Controls.Add(Me.lblType)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.nupPeriod)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtInvNo)
        Me.Panel1.Controls.Add(Me.lblNumber)
        Me.Panel1.Controls.Add(Me.txtInvYear)
        Me.Panel1.Controls.Add(Me.lblDate)
        Me.Panel1.Controls.Add(Me.txtRemark)
        Me.Panel1.Controls.Add(Me.txtDate)
        Me.Panel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(1, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 99)
        Me.Panel1.TabIndex = 2
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.SystemColors.Window
        Me.txtReference.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReference.Location = New System.Drawing.Point(275, 36)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(150, 21)
        Me.txtReference.TabIndex = 2
        '
        'txtJnvRef
        '
        Me.txtJnvRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtJnvRef.Enabled = False
        Me.txtJnvRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJnvRef.Location = New System.Drawing.Point(741, 5)
        Me.txtJnvRef.Name = "txtJnvRef"
        Me.txtJnvRef.ReadOnly = True
        Me.txtJnvRef.Size = New System.Drawing.Size(69, 21)
        Me.txtJnvRef.TabIndex = 310
        Me.txtJnvRef.Visible = False
        '
        'ckPosted
        '
        Me.ckPosted.AutoSize = True
        Me.ckPosted.Enabled = False
        Me.ckPosted.Location = New System.Drawing.Point(871, 6)
        Me.ckPosted.Name = "ckPosted"
        Me.ckPosted.Size = New System.Drawing.Size(65, 19)
        Me.ckPosted.TabIndex = 308
        Me.ckPosted.Text = "Posted"
        Me.ckPosted.UseVisualStyleBackColor = True
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(353, 69)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(31, 15)
        Me.lblRate.TabIndex = 307
        Me.lblRate.Text = "1.00"
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(209, 69)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(62, 15)
        Me.lblCurrency.TabIndex = 306
        Me.lblCurrency.Text = "Currency:"
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReference.Location = New System.Drawing.Point(202, 39)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(69, 15)
        Me.lblReference.TabIndex = 305
        Me.lblReference.Text = "Reference:"
        '
        'cboCurrency
        '
        Me.cboCurrency.BackColor = System.Drawing.SystemColors.Window
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboCurrency.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(275, 64)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(72, 23)
        Me.cboCurrency.TabIndex = 3
        '
        'cboVoucherType
        '
        Me.cboVoucherType.BackColor = System.Drawing.SystemColors.Window
        Me.cboVoucherType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVoucherType.Enabled = False
        Me.cboVoucherType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboVoucherType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboVoucherType.FormattingEnabled = True
        Me.cboVoucherType.Location = New System.Drawing.Point(275, 6)
        Me.cboVoucherType.Name = "cboVoucherType"
        Me.cboVoucherType.Size = New System.Drawing.Size(150, 23)
        Me.cboVoucherType.TabIndex = 1
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.Location = New System.Drawing.Point(234, 9)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(36, 15)
        Me.lblType.TabIndex = 301
        Me.lblType.Text = "Type:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(467, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 15)
        Me.Label3.TabIndex = 299
        Me.Label3.Text = "Remark:"
        '
        'nupPeriod
        '
        Me.nupPeriod.BackColor = System.Drawing.SystemColors.Control
        Me.nupPeriod.Enabled = False
        Me.nupPeriod.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupPeriod.Location = New System.Drawing.Point(89, 66)
        Me.nupPeriod.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.nupPeriod.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupPeriod.Name = "nupPeriod"
        Me.nupPeriod.Size = New System.Drawing.Size(40, 21)
        Me.nupPeriod.TabIndex = 0
        Me.nupPeriod.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 297
        Me.Label2.Text = "Acc. Period:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 15)
        Me.Label1.TabIndex = 296
        Me.Label1.Text = "Acc. Year:"
        '
        'txtInvNo
        '
        Me.txtInvNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvNo.Cursor = System.Windows.Forms.Cursors.No
        Me.txtInvNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvNo.Location = New System.Drawing.Point(85, 10)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.Size = New System.Drawing.Size(80, 14)
        Me.txtInvNo.TabIndex = 294
        Me.txtInvNo.TabStop = False
        Me.txtInvNo.Text = "1"
        '
        'lblNumber
        '
        Me.lblNumber.AutoSize = True
        Me.lblNumber.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(4, 9)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(75, 15)
        Me.lblNumber.TabIndex = 293
        Me.lblNumber.Text = "Voucher No:"
        '
        'txtInvYear
        '
        Me.txtInvYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvYear.Cursor = System.Windows.Forms.Cursors.No
        Me.txtInvYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvYear.Location = New System.Drawing.Point(85, 38)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.Size = New System.Drawing.Size(52, 14)
        Me.txtInvYear.TabIndex = 295
        Me.txtInvYear.TabStop = False
        Me.txtInvYear.Text = "2000"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(486, 9)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(36, 15)
        Me.lblDate.TabIndex = 198
        Me.lblDate.Text = "Date:"
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.SystemColors.Window
        Me.txtRemark.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemark.Location = New System.Drawing.Point(523, 39)
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ReadOnly = True
        Me.txtRemark.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRemark.Size = New System.Drawing.Size(413, 55)
        Me.txtRemark.TabIndex = 5
        '
        'txtDate
        '
        Me.txtDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDate.Enabled = False
        Me.txtDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Location = New System.Drawing.Point(525, 6)
        Me.txtDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(210, 20)
        Me.txtDate.TabIndex = 4
        '
        'grdDetails
        '
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToResizeRows = False
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetails.Location = New System.Drawing.Point(1, 128)
        Me.grdDetails.MultiSelect = False
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.Size = New System.Drawing.Size(943, 335)
        Me.grdDetails.TabIndex = 10
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(884, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Tag = "0"
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(129, 570)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Tag = "0"
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(3, 570)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Tag = "0"
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(66, 570)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 1
        Me.btnModify.Tag = "0"
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnRemarks)
        Me.Panel2.Controls.Add(Me.btnEdit)
        Me.Panel2.Controls.Add(Me.txtDiffOfExchTotal)
        Me.Panel2.Controls.Add(Me.txtDiffOfExchCredit)
        Me.Panel2.Controls.Add(Me.ckAutoCalculate)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtDiffOfExchDebit)
        Me.Panel2.Controls.Add(Me.btnRecalculate)
        Me.Panel2.Controls.Add(Me.lblCurr2)
        Me.Panel2.Controls.Add(Me.lblCurr1)
        Me.Panel2.Controls.Add(Me.txtTotCreditUS)
        Me.Panel2.Controls.Add(Me.txtTotDebitUS)
        Me.Panel2.Controls.Add(Me.txtDifferenceUS)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtTotCreditLL)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtTotDebitLL)
        Me.Panel2.Controls.Add(Me.lblTotDebit)
        Me.Panel2.Controls.Add(Me.txtDifferenceLL)
        Me.Panel2.Location = New System.Drawing.Point(1, 465)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(942, 99)
        Me.Panel2.TabIndex = 3
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(860, 68)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 502
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(860, 6)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 321
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'txtDiffOfExchTotal
        '
        Me.txtDiffOfExchTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiffOfExchTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiffOfExchTotal.Location = New System.Drawing.Point(398, 74)
        Me.txtDiffOfExchTotal.Name = "txtDiffOfExchTotal"
        Me.txtDiffOfExchTotal.ReadOnly = True
        Me.txtDiffOfExchTotal.Size = New System.Drawing.Size(150, 21)
        Me.txtDiffOfExchTotal.TabIndex = 320
        Me.txtDiffOfExchTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDiffOfExchCredit
        '
        Me.txtDiffOfExchCredit.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiffOfExchCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiffOfExchCredit.Location = New System.Drawing.Point(398, 50)
        Me.txtDiffOfExchCredit.Name = "txtDiffOfExchCredit"
        Me.txtDiffOfExchCredit.ReadOnly = True
        Me.txtDiffOfExchCredit.Size = New System.Drawing.Size(150, 21)
        Me.txtDiffOfExchCredit.TabIndex = 319
        Me.txtDiffOfExchCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckAutoCalculate
        '
        Me.ckAutoCalculate.AutoSize = True
        Me.ckAutoCalculate.Enabled = False
        Me.ckAutoCalculate.Location = New System.Drawing.Point(633, 74)
        Me.ckAutoCalculate.Name = "ckAutoCalculate"
        Me.ckAutoCalculate.Size = New System.Drawing.Size(95, 17)
        Me.ckAutoCalculate.TabIndex = 311
        Me.ckAutoCalculate.Text = "Auto Calculate"
        Me.ckAutoCalculate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ckAutoCalculate.UseVisualStyleBackColor = True
        Me.ckAutoCalculate.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(405, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 15)
        Me.Label4.TabIndex = 318
        Me.Label4.Text = "Difference of Exchange:"
        '
        'txtDiffOfExchDebit
        '
        Me.txtDiffOfExchDebit.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiffOfExchDebit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiffOfExchDebit.Location = New System.Drawing.Point(398, 24)
        Me.txtDiffOfExchDebit.Name = "txtDiffOfExchDebit"
        Me.txtDiffOfExchDebit.ReadOnly = True
        Me.txtDiffOfExchDebit.Size = New System.Drawing.Size(150, 21)
        Me.txtDiffOfExchDebit.TabIndex = 317
        Me.txtDiffOfExchDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnRecalculate
        '
        Me.btnRecalculate.Image = My.Resources.Resources.Ex
        Me.btnRecalculate.Location = New System.Drawing.Point(554, 26)
        Me.btnRecalculate.Name = "btnRecalculate"
        Me.btnRecalculate.Size = New System.Drawing.Size(73, 68)
        Me.btnRecalculate.TabIndex = 137
        Me.btnRecalculate.Tag = "0"
        Me.btnRecalculate.Text = "Recalculate (F5)"
        Me.btnRecalculate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRecalculate.UseVisualStyleBackColor = True
        Me.btnRecalculate.Visible = False
        '
        'lblCurr2
        '
        Me.lblCurr2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurr2.Location = New System.Drawing.Point(244, 5)
        Me.lblCurr2.Name = "lblCurr2"
        Me.lblCurr2.Size = New System.Drawing.Size(150, 15)
        Me.lblCurr2.TabIndex = 316
        Me.lblCurr2.Text = "2nd Local"
        Me.lblCurr2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCurr1
        '
        Me.lblCurr1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurr1.Location = New System.Drawing.Point(88, 5)
        Me.lblCurr1.Name = "lblCurr1"
        Me.lblCurr1.Size = New System.Drawing.Size(150, 15)
        Me.lblCurr1.TabIndex = 315
        Me.lblCurr1.Text = "1rst Local"
        Me.lblCurr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTotCreditUS
        '
        Me.txtTotCreditUS.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotCreditUS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotCreditUS.Location = New System.Drawing.Point(244, 47)
        Me.txtTotCreditUS.Name = "txtTotCreditUS"
        Me.txtTotCreditUS.ReadOnly = True
        Me.txtTotCreditUS.Size = New System.Drawing.Size(150, 21)
        Me.txtTotCreditUS.TabIndex = 314
        Me.txtTotCreditUS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotDebitUS
        '
        Me.txtTotDebitUS.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotDebitUS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDebitUS.Location = New System.Drawing.Point(244, 23)
        Me.txtTotDebitUS.Name = "txtTotDebitUS"
        Me.txtTotDebitUS.ReadOnly = True
        Me.txtTotDebitUS.Size = New System.Drawing.Size(150, 21)
        Me.txtTotDebitUS.TabIndex = 313
        Me.txtTotDebitUS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDifferenceUS
        '
        Me.txtDifferenceUS.BackColor = System.Drawing.SystemColors.Window
        Me.txtDifferenceUS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDifferenceUS.Location = New System.Drawing.Point(244, 71)
        Me.txtDifferenceUS.Name = "txtDifferenceUS"
        Me.txtDifferenceUS.ReadOnly = True
        Me.txtDifferenceUS.Size = New System.Drawing.Size(150, 21)
        Me.txtDifferenceUS.TabIndex = 312
        Me.txtDifferenceUS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 15)
        Me.Label6.TabIndex = 311
        Me.Label6.Text = "Difference:"
        '
        'txtTotCreditLL
        '
        Me.txtTotCreditLL.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotCreditLL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotCreditLL.Location = New System.Drawing.Point(88, 47)
        Me.txtTotCreditLL.Name = "txtTotCreditLL"
        Me.txtTotCreditLL.ReadOnly = True
        Me.txtTotCreditLL.Size = New System.Drawing.Size(150, 21)
        Me.txtTotCreditLL.TabIndex = 310
        Me.txtTotCreditLL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 15)
        Me.Label5.TabIndex = 309
        Me.Label5.Text = "Total Credit:"
        '
        'txtTotDebitLL
        '
        Me.txtTotDebitLL.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotDebitLL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDebitLL.Location = New System.Drawing.Point(88, 23)
        Me.txtTotDebitLL.Name = "txtTotDebitLL"
        Me.txtTotDebitLL.ReadOnly = True
        Me.txtTotDebitLL.Size = New System.Drawing.Size(150, 21)
        Me.txtTotDebitLL.TabIndex = 308
        Me.txtTotDebitLL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotDebit
        '
        Me.lblTotDebit.AutoSize = True
        Me.lblTotDebit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotDebit.Location = New System.Drawing.Point(12, 26)
        Me.lblTotDebit.Name = "lblTotDebit"
        Me.lblTotDebit.Size = New System.Drawing.Size(69, 15)
        Me.lblTotDebit.TabIndex = 307
        Me.lblTotDebit.Text = "Total Debit:"
        '
        'txtDifferenceLL
        '
        Me.txtDifferenceLL.BackColor = System.Drawing.SystemColors.Window
        Me.txtDifferenceLL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDifferenceLL.Location = New System.Drawing.Point(88, 71)
        Me.txtDifferenceLL.Name = "txtDifferenceLL"
        Me.txtDifferenceLL.ReadOnly = True
        Me.txtDifferenceLL.Size = New System.Drawing.Size(150, 21)
        Me.txtDifferenceLL.TabIndex = 306
        Me.txtDifferenceLL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(520, 604)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 136
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(671, 570)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 8
        Me.btnMoveLast.Tag = "0"
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(608, 570)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 7
        Me.btnMoveNext.Tag = "0"
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(457, 570)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 6
        Me.btnMovePrevious.Tag = "0"
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(394, 570)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 5
        Me.btnMoveFirst.Tag = "0"
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(255, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Tag = "0"
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnViewList
        '
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(192, 570)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 3
        Me.btnViewList.Tag = "0"
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'ckCopyJournal
        '
        Me.ckCopyJournal.AutoSize = True
        Me.ckCopyJournal.Location = New System.Drawing.Point(318, 607)
        Me.ckCopyJournal.Name = "ckCopyJournal"
        Me.ckCopyJournal.Size = New System.Drawing.Size(50, 17)
        Me.ckCopyJournal.TabIndex = 137
        Me.ckCopyJournal.Text = "Copy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ckCopyJournal.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(791, 570)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 501
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'Journal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.ckCopyJournal)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Journal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitle.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nupPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

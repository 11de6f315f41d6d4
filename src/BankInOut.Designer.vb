<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankInOut
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.PanelTitle = New System.Windows.Forms.Panel()
        Me.btnRenumbering = New System.Windows.Forms.Button()
        Me.txtInvYear = New System.Windows.Forms.TextBox()
        Me.txtInvNo = New System.Windows.Forms.TextBox()
        Me.lblSlash = New System.Windows.Forms.Label()
        Me.RBtnDeposit = New System.Windows.Forms.RadioButton()
        Me.RBtnWithdrawal = New System.Windows.Forms.RadioButton()
        Me.grBxDeposit = New System.Windows.Forms.GroupBox()
        Me.RBtnRetCheck = New System.Windows.Forms.RadioButton()
        Me.txtDateSent = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.btnCash = New System.Windows.Forms.Button()
        Me.btnUndepChecks = New System.Windows.Forms.Button()
        Me.grdDetails = New System.Windows.Forms.DataGridView()
        Me.txtAmountRate = New System.Windows.Forms.TextBox()
        Me.lblRate2 = New System.Windows.Forms.Label()
        Me.cboAmountCurr = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboAccount = New System.Windows.Forms.ComboBox()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.cboBank = New System.Windows.Forms.ComboBox()
        Me.lblBank = New System.Windows.Forms.Label()
        Me.PanelChkCash = New System.Windows.Forms.Panel()
        Me.txtDateValue = New System.Windows.Forms.DateTimePicker()
        Me.btnInterest = New System.Windows.Forms.Button()
        Me.btnChecks = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnChecksRet = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnRetCheck = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblFrom = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.lblTo = New System.Windows.Forms.Label()
        Me.PanelReturn = New System.Windows.Forms.Panel()
        Me.GrpBxDate = New System.Windows.Forms.GroupBox()
        Me.RbtnAllDate = New System.Windows.Forms.RadioButton()
        Me.RbtnRqstDate = New System.Windows.Forms.RadioButton()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnList = New System.Windows.Forms.Button()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.lblRef = New System.Windows.Forms.Label()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.lblAccRate = New System.Windows.Forms.Label()
        Me.lblOperation = New System.Windows.Forms.Label()
        Me.lblAccCurrNo = New System.Windows.Forms.Label()
        Me.lblAccCurrSymb = New System.Windows.Forms.Label()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.PanelTitle.SuspendLayout()
        Me.grBxDeposit.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelChkCash.SuspendLayout()
        Me.PanelReturn.SuspendLayout()
        Me.GrpBxDate.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(292, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(212, 26)
        Me.lblTitle.TabIndex = 320
        Me.lblTitle.Text = "Deposit \ Withdrawal"
        '
        'PanelTitle
        '
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTitle.Controls.Add(Me.btnRenumbering)
        Me.PanelTitle.Controls.Add(Me.txtInvYear)
        Me.PanelTitle.Controls.Add(Me.txtInvNo)
        Me.PanelTitle.Controls.Add(Me.lblSlash)
        Me.PanelTitle.Controls.Add(Me.lblTitle)
        Me.PanelTitle.Location = New System.Drawing.Point(1, 1)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(941, 31)
        Me.PanelTitle.TabIndex = 320
        '
        'btnRenumbering
        '
        Me.btnRenumbering.Location = New System.Drawing.Point(855, 2)
        Me.btnRenumbering.Name = "btnRenumbering"
        Me.btnRenumbering.Size = New System.Drawing.Size(81, 23)
        Me.btnRenumbering.TabIndex = 479
        Me.btnRenumbering.Text = "Renumbering"
        Me.btnRenumbering.UseVisualStyleBackColor = True
        Me.btnRenumbering.Visible = False
        '
        'txtInvYear
        '
        Me.txtInvYear.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtInvYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvYear.Cursor = System.Windows.Forms.Cursors.No
        Me.txtInvYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.txtInvYear.Location = New System.Drawing.Point(578, 2)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.Size = New System.Drawing.Size(67, 22)
        Me.txtInvYear.TabIndex = 322
        Me.txtInvYear.TabStop = False
        Me.txtInvYear.Text = "2000"
        '
        'txtInvNo
        '
        Me.txtInvNo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtInvNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInvNo.Cursor = System.Windows.Forms.Cursors.No
        Me.txtInvNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.txtInvNo.Location = New System.Drawing.Point(512, 2)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.Size = New System.Drawing.Size(54, 22)
        Me.txtInvNo.TabIndex = 321
        Me.txtInvNo.TabStop = False
        Me.txtInvNo.Text = "1"
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSlash
        '
        Me.lblSlash.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.lblSlash.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblSlash.Location = New System.Drawing.Point(565, 2)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 24)
        Me.lblSlash.TabIndex = 323
        Me.lblSlash.Text = "/"
        '
        'RBtnDeposit
        '
        Me.RBtnDeposit.AutoSize = True
        Me.RBtnDeposit.Checked = True
        Me.RBtnDeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnDeposit.ForeColor = System.Drawing.Color.Blue
        Me.RBtnDeposit.Location = New System.Drawing.Point(10, 11)
        Me.RBtnDeposit.Name = "RBtnDeposit"
        Me.RBtnDeposit.Size = New System.Drawing.Size(74, 19)
        Me.RBtnDeposit.TabIndex = 321
        Me.RBtnDeposit.TabStop = True
        Me.RBtnDeposit.Text = "Deposit"
        Me.RBtnDeposit.UseVisualStyleBackColor = True
        '
        'RBtnWithdrawal
        '
        Me.RBtnWithdrawal.AutoSize = True
        Me.RBtnWithdrawal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnWithdrawal.ForeColor = System.Drawing.Color.Red
        Me.RBtnWithdrawal.Location = New System.Drawing.Point(92, 11)
        Me.RBtnWithdrawal.Name = "RBtnWithdrawal"
        Me.RBtnWithdrawal.Size = New System.Drawing.Size(96, 19)
        Me.RBtnWithdrawal.TabIndex = 322
        Me.RBtnWithdrawal.Text = "Withdrawal"
        Me.RBtnWithdrawal.UseVisualStyleBackColor = True
        '
        'grBxDeposit
        '
        Me.grBxDeposit.Controls.Add(Me.RBtnRetCheck)
        Me.grBxDeposit.Controls.Add(Me.RBtnWithdrawal)
        Me.grBxDeposit.Controls.Add(Me.RBtnDeposit)
        Me.grBxDeposit.Enabled = False
        Me.grBxDeposit.Location = New System.Drawing.Point(66, 93)
        Me.grBxDeposit.Name = "grBxDeposit"
        Me.grBxDeposit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grBxDeposit.Size = New System.Drawing.Size(320, 35)
        Me.grBxDeposit.TabIndex = 323
        Me.grBxDeposit.TabStop = False
        Me.grBxDeposit.Visible = False
        '
        'RBtnRetCheck
        '
        Me.RBtnRetCheck.AutoSize = True
        Me.RBtnRetCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnRetCheck.ForeColor = System.Drawing.Color.Green
        Me.RBtnRetCheck.Location = New System.Drawing.Point(189, 11)
        Me.RBtnRetCheck.Name = "RBtnRetCheck"
        Me.RBtnRetCheck.Size = New System.Drawing.Size(127, 19)
        Me.RBtnRetCheck.TabIndex = 323
        Me.RBtnRetCheck.Text = "Returned Check"
        Me.RBtnRetCheck.UseVisualStyleBackColor = True
        '
        'txtDateSent
        '
        Me.txtDateSent.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDateSent.Enabled = False
        Me.txtDateSent.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateSent.Location = New System.Drawing.Point(718, 69)
        Me.txtDateSent.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtDateSent.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtDateSent.Name = "txtDateSent"
        Me.txtDateSent.Size = New System.Drawing.Size(222, 20)
        Me.txtDateSent.TabIndex = 324
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(681, 71)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(39, 16)
        Me.lblDate.TabIndex = 325
        Me.lblDate.Text = "Date:"
        '
        'btnCash
        '
        Me.btnCash.Image = My.Resources.Resources.CASH2
        Me.btnCash.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCash.Location = New System.Drawing.Point(452, 17)
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(86, 40)
        Me.btnCash.TabIndex = 446
        Me.btnCash.Text = "Cash"
        Me.btnCash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCash.UseVisualStyleBackColor = True
        '
        'btnUndepChecks
        '
        Me.btnUndepChecks.Image = My.Resources.Resources.Check
        Me.btnUndepChecks.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUndepChecks.Location = New System.Drawing.Point(630, 17)
        Me.btnUndepChecks.Name = "btnUndepChecks"
        Me.btnUndepChecks.Size = New System.Drawing.Size(90, 40)
        Me.btnUndepChecks.TabIndex = 447
        Me.btnUndepChecks.Text = "Undep. Check"
        Me.btnUndepChecks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUndepChecks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnUndepChecks.UseVisualStyleBackColor = True
        '
        'grdDetails
        '
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToResizeRows = False
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetails.Location = New System.Drawing.Point(1, 226)
        Me.grdDetails.MultiSelect = False
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetails.Size = New System.Drawing.Size(941, 187)
        Me.grdDetails.TabIndex = 448
        '
        'txtAmountRate
        '
        Me.txtAmountRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmountRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountRate.Location = New System.Drawing.Point(335, 7)
        Me.txtAmountRate.Name = "txtAmountRate"
        Me.txtAmountRate.Size = New System.Drawing.Size(70, 22)
        Me.txtAmountRate.TabIndex = 452
        Me.txtAmountRate.TabStop = False
        Me.txtAmountRate.Text = "0.00"
        Me.txtAmountRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRate2
        '
        Me.lblRate2.AutoSize = True
        Me.lblRate2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate2.Location = New System.Drawing.Point(298, 10)
        Me.lblRate2.Name = "lblRate2"
        Me.lblRate2.Size = New System.Drawing.Size(39, 16)
        Me.lblRate2.TabIndex = 453
        Me.lblRate2.Text = "Rate:"
        '
        'cboAmountCurr
        '
        Me.cboAmountCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmountCurr.FormattingEnabled = True
        Me.cboAmountCurr.Location = New System.Drawing.Point(231, 8)
        Me.cboAmountCurr.Name = "cboAmountCurr"
        Me.cboAmountCurr.Size = New System.Drawing.Size(65, 21)
        Me.cboAmountCurr.TabIndex = 451
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(18, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 16)
        Me.Label6.TabIndex = 449
        Me.Label6.Text = "Amount :"
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.Location = New System.Drawing.Point(75, 7)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(154, 22)
        Me.txtAmount.TabIndex = 450
        Me.txtAmount.TabStop = False
        Me.txtAmount.Text = "0.00"
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 418)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 454
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboAccount
        '
        Me.cboAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAccount.Enabled = False
        Me.cboAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAccount.FormattingEnabled = True
        Me.cboAccount.Location = New System.Drawing.Point(67, 68)
        Me.cboAccount.Name = "cboAccount"
        Me.cboAccount.Size = New System.Drawing.Size(319, 24)
        Me.cboAccount.TabIndex = 458
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Location = New System.Drawing.Point(7, 71)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(60, 16)
        Me.lblAccount.TabIndex = 459
        Me.lblAccount.Text = "Account:"
        '
        'cboBank
        '
        Me.cboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBank.Enabled = False
        Me.cboBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBank.FormattingEnabled = True
        Me.cboBank.Location = New System.Drawing.Point(67, 38)
        Me.cboBank.Name = "cboBank"
        Me.cboBank.Size = New System.Drawing.Size(319, 24)
        Me.cboBank.TabIndex = 457
        '
        'lblBank
        '
        Me.lblBank.AutoSize = True
        Me.lblBank.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblBank.Location = New System.Drawing.Point(25, 41)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(42, 16)
        Me.lblBank.TabIndex = 456
        Me.lblBank.Text = "Bank:"
        '
        'PanelChkCash
        '
        Me.PanelChkCash.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelChkCash.Controls.Add(Me.txtDateValue)
        Me.PanelChkCash.Controls.Add(Me.btnInterest)
        Me.PanelChkCash.Controls.Add(Me.btnChecks)
        Me.PanelChkCash.Controls.Add(Me.txtAmountRate)
        Me.PanelChkCash.Controls.Add(Me.txtDescription)
        Me.PanelChkCash.Controls.Add(Me.Label1)
        Me.PanelChkCash.Controls.Add(Me.btnChecksRet)
        Me.PanelChkCash.Controls.Add(Me.btnUndepChecks)
        Me.PanelChkCash.Controls.Add(Me.btnCash)
        Me.PanelChkCash.Controls.Add(Me.txtAmount)
        Me.PanelChkCash.Controls.Add(Me.Label6)
        Me.PanelChkCash.Controls.Add(Me.cboAmountCurr)
        Me.PanelChkCash.Controls.Add(Me.lblRate2)
        Me.PanelChkCash.Controls.Add(Me.Label2)
        Me.PanelChkCash.Enabled = False
        Me.PanelChkCash.Location = New System.Drawing.Point(1, 132)
        Me.PanelChkCash.Name = "PanelChkCash"
        Me.PanelChkCash.Size = New System.Drawing.Size(941, 88)
        Me.PanelChkCash.TabIndex = 460
        Me.PanelChkCash.Visible = False
        '
        'txtDateValue
        '
        Me.txtDateValue.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDateValue.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateValue.Location = New System.Drawing.Point(75, 35)
        Me.txtDateValue.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtDateValue.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtDateValue.Name = "txtDateValue"
        Me.txtDateValue.Size = New System.Drawing.Size(222, 20)
        Me.txtDateValue.TabIndex = 479
        '
        'btnInterest
        '
        Me.btnInterest.Image = My.Resources.Resources.sss
        Me.btnInterest.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInterest.Location = New System.Drawing.Point(826, 17)
        Me.btnInterest.Name = "btnInterest"
        Me.btnInterest.Size = New System.Drawing.Size(90, 40)
        Me.btnInterest.TabIndex = 459
        Me.btnInterest.Text = "Interest"
        Me.btnInterest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnInterest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnInterest.UseVisualStyleBackColor = True
        '
        'btnChecks
        '
        Me.btnChecks.Image = My.Resources.Resources.Check
        Me.btnChecks.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChecks.Location = New System.Drawing.Point(541, 17)
        Me.btnChecks.Name = "btnChecks"
        Me.btnChecks.Size = New System.Drawing.Size(86, 40)
        Me.btnChecks.TabIndex = 458
        Me.btnChecks.Text = "Check"
        Me.btnChecks.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChecks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnChecks.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDescription.Location = New System.Drawing.Point(75, 61)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(374, 22)
        Me.txtDescription.TabIndex = 457
        Me.txtDescription.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-2, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 16)
        Me.Label1.TabIndex = 456
        Me.Label1.Text = "Description:"
        '
        'btnChecksRet
        '
        Me.btnChecksRet.Image = My.Resources.Resources.Check
        Me.btnChecksRet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChecksRet.Location = New System.Drawing.Point(723, 17)
        Me.btnChecksRet.Name = "btnChecksRet"
        Me.btnChecksRet.Size = New System.Drawing.Size(100, 40)
        Me.btnChecksRet.TabIndex = 454
        Me.btnChecksRet.Text = "Check Returned"
        Me.btnChecksRet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChecksRet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnChecksRet.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(2, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.TabIndex = 480
        Me.Label2.Text = "Value Date:"
        '
        'btnRetCheck
        '
        Me.btnRetCheck.Image = My.Resources.Resources.CheckRet
        Me.btnRetCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRetCheck.Location = New System.Drawing.Point(475, 14)
        Me.btnRetCheck.Name = "btnRetCheck"
        Me.btnRetCheck.Size = New System.Drawing.Size(100, 40)
        Me.btnRetCheck.TabIndex = 454
        Me.btnRetCheck.Text = "Returned Check"
        Me.btnRetCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRetCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRetCheck.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Location = New System.Drawing.Point(50, 32)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker1.TabIndex = 461
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.Location = New System.Drawing.Point(7, 33)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(45, 16)
        Me.lblFrom.TabIndex = 462
        Me.lblFrom.Text = "From:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker2.Location = New System.Drawing.Point(264, 32)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker2.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker2.TabIndex = 463
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.Location = New System.Drawing.Point(239, 34)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(27, 16)
        Me.lblTo.TabIndex = 464
        Me.lblTo.Text = "To:"
        '
        'PanelReturn
        '
        Me.PanelReturn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelReturn.Controls.Add(Me.btnRetCheck)
        Me.PanelReturn.Controls.Add(Me.GrpBxDate)
        Me.PanelReturn.Controls.Add(Me.DateTimePicker2)
        Me.PanelReturn.Controls.Add(Me.DateTimePicker1)
        Me.PanelReturn.Controls.Add(Me.lblTo)
        Me.PanelReturn.Controls.Add(Me.lblFrom)
        Me.PanelReturn.Enabled = False
        Me.PanelReturn.Location = New System.Drawing.Point(1, 132)
        Me.PanelReturn.Name = "PanelReturn"
        Me.PanelReturn.Size = New System.Drawing.Size(842, 68)
        Me.PanelReturn.TabIndex = 465
        Me.PanelReturn.Visible = False
        '
        'GrpBxDate
        '
        Me.GrpBxDate.Controls.Add(Me.RbtnAllDate)
        Me.GrpBxDate.Controls.Add(Me.RbtnRqstDate)
        Me.GrpBxDate.Location = New System.Drawing.Point(53, -2)
        Me.GrpBxDate.Name = "GrpBxDate"
        Me.GrpBxDate.Size = New System.Drawing.Size(182, 29)
        Me.GrpBxDate.TabIndex = 465
        Me.GrpBxDate.TabStop = False
        '
        'RbtnAllDate
        '
        Me.RbtnAllDate.AutoSize = True
        Me.RbtnAllDate.Checked = True
        Me.RbtnAllDate.Location = New System.Drawing.Point(5, 9)
        Me.RbtnAllDate.Name = "RbtnAllDate"
        Me.RbtnAllDate.Size = New System.Drawing.Size(67, 17)
        Me.RbtnAllDate.TabIndex = 1
        Me.RbtnAllDate.TabStop = True
        Me.RbtnAllDate.Text = "All Dates"
        Me.RbtnAllDate.UseVisualStyleBackColor = True
        '
        'RbtnRqstDate
        '
        Me.RbtnRqstDate.AutoSize = True
        Me.RbtnRqstDate.Location = New System.Drawing.Point(77, 9)
        Me.RbtnRqstDate.Name = "RbtnRqstDate"
        Me.RbtnRqstDate.Size = New System.Drawing.Size(103, 17)
        Me.RbtnRqstDate.TabIndex = 0
        Me.RbtnRqstDate.Text = "Requested Date"
        Me.RbtnRqstDate.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnPrint.Location = New System.Drawing.Point(256, 418)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 470
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDelete.Location = New System.Drawing.Point(130, 418)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 468
        Me.btnDelete.Text = "Dele&te"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnNew.Location = New System.Drawing.Point(4, 418)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 466
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnModify.Location = New System.Drawing.Point(67, 418)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 467
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnList
        '
        Me.btnList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnList.Image = My.Resources.Resources.viewls
        Me.btnList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnList.Location = New System.Drawing.Point(193, 418)
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(57, 57)
        Me.btnList.TabIndex = 469
        Me.btnList.Text = "&List"
        Me.btnList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnList.UseVisualStyleBackColor = True
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(683, 418)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 474
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(620, 418)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 473
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(509, 452)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(103, 20)
        Me.txtRecordPosition.TabIndex = 475
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(382, 418)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 471
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(445, 418)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 472
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'txtRef
        '
        Me.txtRef.BackColor = System.Drawing.SystemColors.Window
        Me.txtRef.Enabled = False
        Me.txtRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.Location = New System.Drawing.Point(719, 38)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(221, 22)
        Me.txtRef.TabIndex = 459
        Me.txtRef.TabStop = False
        '
        'lblRef
        '
        Me.lblRef.AutoSize = True
        Me.lblRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRef.Location = New System.Drawing.Point(647, 41)
        Me.lblRef.Name = "lblRef"
        Me.lblRef.Size = New System.Drawing.Size(74, 16)
        Me.lblRef.TabIndex = 458
        Me.lblRef.Text = "Reference:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'lblAccRate
        '
        Me.lblAccRate.AutoSize = True
        Me.lblAccRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccRate.Location = New System.Drawing.Point(387, 72)
        Me.lblAccRate.Name = "lblAccRate"
        Me.lblAccRate.Size = New System.Drawing.Size(33, 16)
        Me.lblAccRate.TabIndex = 458
        Me.lblAccRate.Text = "1.00"
        '
        'lblOperation
        '
        Me.lblOperation.AutoSize = True
        Me.lblOperation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperation.Location = New System.Drawing.Point(-1, 104)
        Me.lblOperation.Name = "lblOperation"
        Me.lblOperation.Size = New System.Drawing.Size(68, 16)
        Me.lblOperation.TabIndex = 476
        Me.lblOperation.Text = "Operation:"
        Me.lblOperation.Visible = False
        '
        'lblAccCurrNo
        '
        Me.lblAccCurrNo.AutoSize = True
        Me.lblAccCurrNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccCurrNo.Location = New System.Drawing.Point(392, 41)
        Me.lblAccCurrNo.Name = "lblAccCurrNo"
        Me.lblAccCurrNo.Size = New System.Drawing.Size(15, 16)
        Me.lblAccCurrNo.TabIndex = 477
        Me.lblAccCurrNo.Text = "1"
        Me.lblAccCurrNo.Visible = False
        '
        'lblAccCurrSymb
        '
        Me.lblAccCurrSymb.AutoSize = True
        Me.lblAccCurrSymb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccCurrSymb.Location = New System.Drawing.Point(407, 41)
        Me.lblAccCurrSymb.Name = "lblAccCurrSymb"
        Me.lblAccCurrSymb.Size = New System.Drawing.Size(22, 16)
        Me.lblAccCurrSymb.TabIndex = 478
        Me.lblAccCurrSymb.Text = "LL"
        Me.lblAccCurrSymb.Visible = False
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(777, 450)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 479
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'BankInOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 478)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.lblAccCurrSymb)
        Me.Controls.Add(Me.lblAccCurrNo)
        Me.Controls.Add(Me.grBxDeposit)
        Me.Controls.Add(Me.lblOperation)
        Me.Controls.Add(Me.lblAccRate)
        Me.Controls.Add(Me.txtRef)
        Me.Controls.Add(Me.cboBank)
        Me.Controls.Add(Me.lblRef)
        Me.Controls.Add(Me.cboAccount)
        Me.Controls.Add(Me.txtDateSent)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnList)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.lblBank)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.PanelTitle)
        Me.Controls.Add(Me.PanelChkCash)
        Me.Controls.Add(Me.PanelReturn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "BankInOut"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitle.PerformLayout()
        Me.grBxDeposit.ResumeLayout(False)
        Me.grBxDeposit.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelChkCash.ResumeLayout(False)
        Me.PanelChkCash.PerformLayout()
        Me.PanelReturn.ResumeLayout(False)
        Me.PanelReturn.PerformLayout()
        Me.GrpBxDate.ResumeLayout(False)
        Me.GrpBxDate.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents PanelTitle As System.Windows.Forms.Panel
    Friend WithEvents RBtnDeposit As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnWithdrawal As System.Windows.Forms.RadioButton
    Friend WithEvents grBxDeposit As System.Windows.Forms.GroupBox
    Friend WithEvents txtDateSent As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents btnCash As System.Windows.Forms.Button
    Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
    Friend WithEvents txtAmountRate As System.Windows.Forms.TextBox
    Friend WithEvents lblRate2 As System.Windows.Forms.Label
    Friend WithEvents cboAmountCurr As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents cboBank As System.Windows.Forms.ComboBox
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents PanelChkCash As System.Windows.Forms.Panel
    Friend WithEvents RBtnRetCheck As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents PanelReturn As System.Windows.Forms.Panel
    Friend WithEvents btnRetCheck As System.Windows.Forms.Button
    Friend WithEvents GrpBxDate As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnAllDate As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnRqstDate As System.Windows.Forms.RadioButton
    Friend WithEvents btnChecksRet As System.Windows.Forms.Button
    Friend WithEvents btnUndepChecks As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtInvYear As System.Windows.Forms.TextBox
    Friend WithEvents txtInvNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSlash As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnList As System.Windows.Forms.Button
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents txtRef As System.Windows.Forms.TextBox
    Friend WithEvents lblRef As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents lblAccRate As System.Windows.Forms.Label
    Friend WithEvents lblOperation As System.Windows.Forms.Label
    Friend WithEvents btnChecks As System.Windows.Forms.Button
    Friend WithEvents lblAccCurrSymb As System.Windows.Forms.Label
    Friend WithEvents lblAccCurrNo As System.Windows.Forms.Label
    Friend WithEvents btnInterest As System.Windows.Forms.Button
    Friend WithEvents btnRenumbering As System.Windows.Forms.Button
    Friend WithEvents txtDateValue As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
End Class

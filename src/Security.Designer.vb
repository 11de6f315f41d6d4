<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Security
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
        Me.lblEmployee = New System.Windows.Forms.Label()
        Me.cboEmployee = New System.Windows.Forms.ComboBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblConfirmPassword = New System.Windows.Forms.Label()
        Me.txtConfirmPassword = New System.Windows.Forms.TextBox()
        Me.lblDiscount = New System.Windows.Forms.Label()
        Me.nupDiscount = New System.Windows.Forms.NumericUpDown()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.ckLimit = New System.Windows.Forms.CheckBox()
        Me.lblPasswordDate = New System.Windows.Forms.Label()
        Me.txtPasswordDate = New System.Windows.Forms.TextBox()
        Me.lblPermissions = New System.Windows.Forms.Label()
        Me.clbSecurity = New System.Windows.Forms.CheckedListBox()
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
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.nupDiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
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
        Me.lblTitle.Text = "Security"
        Me.lblTitle.Location = New System.Drawing.Point(290, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(140, 31)
        Me.lblTitle.TabIndex = 1
        '
        'lblEmployee
        '
        Me.lblEmployee.AutoSize = False
        Me.lblEmployee.Text = "Employee:"
        Me.lblEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmployee.Location = New System.Drawing.Point(3, 52)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(90, 16)
        Me.lblEmployee.TabIndex = 2
        '
        'cboEmployee
        '
        Me.cboEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployee.Enabled = False
        Me.cboEmployee.Location = New System.Drawing.Point(93, 50)
        Me.cboEmployee.Name = "cboEmployee"
        Me.cboEmployee.Size = New System.Drawing.Size(240, 21)
        Me.cboEmployee.TabIndex = 3
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = False
        Me.lblUserName.Text = "User Name:"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblUserName.Location = New System.Drawing.Point(3, 79)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(90, 16)
        Me.lblUserName.TabIndex = 4
        '
        'txtUserName
        '
        Me.txtUserName.ReadOnly = True
        Me.txtUserName.Location = New System.Drawing.Point(93, 77)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(240, 20)
        Me.txtUserName.TabIndex = 5
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = False
        Me.lblPassword.Text = "Password:"
        Me.lblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPassword.Location = New System.Drawing.Point(3, 106)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(90, 16)
        Me.lblPassword.TabIndex = 6
        '
        'txtPassword
        '
        Me.txtPassword.ReadOnly = True
        Me.txtPassword.UseSystemPasswordChar = True
        Me.txtPassword.Location = New System.Drawing.Point(93, 104)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtPassword.TabIndex = 7
        '
        'lblConfirmPassword
        '
        Me.lblConfirmPassword.AutoSize = False
        Me.lblConfirmPassword.Text = "Confirm:"
        Me.lblConfirmPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblConfirmPassword.Location = New System.Drawing.Point(3, 133)
        Me.lblConfirmPassword.Name = "lblConfirmPassword"
        Me.lblConfirmPassword.Size = New System.Drawing.Size(90, 16)
        Me.lblConfirmPassword.TabIndex = 8
        '
        'txtConfirmPassword
        '
        Me.txtConfirmPassword.ReadOnly = True
        Me.txtConfirmPassword.UseSystemPasswordChar = True
        Me.txtConfirmPassword.Location = New System.Drawing.Point(93, 131)
        Me.txtConfirmPassword.Name = "txtConfirmPassword"
        Me.txtConfirmPassword.Size = New System.Drawing.Size(150, 20)
        Me.txtConfirmPassword.TabIndex = 9
        '
        'lblDiscount
        '
        Me.lblDiscount.AutoSize = False
        Me.lblDiscount.Text = "Max Discount:"
        Me.lblDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDiscount.Location = New System.Drawing.Point(3, 160)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(90, 16)
        Me.lblDiscount.TabIndex = 10
        '
        'nupDiscount
        '
        Me.nupDiscount.DecimalPlaces = 2
        Me.nupDiscount.Enabled = False
        Me.nupDiscount.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupDiscount.Location = New System.Drawing.Point(93, 158)
        Me.nupDiscount.Name = "nupDiscount"
        Me.nupDiscount.Size = New System.Drawing.Size(60, 20)
        Me.nupDiscount.TabIndex = 11
        '
        'lblPercent
        '
        Me.lblPercent.AutoSize = False
        Me.lblPercent.Text = "%"
        Me.lblPercent.Location = New System.Drawing.Point(153, 160)
        Me.lblPercent.Name = "lblPercent"
        Me.lblPercent.Size = New System.Drawing.Size(20, 16)
        Me.lblPercent.TabIndex = 12
        '
        'ckLimit
        '
        Me.ckLimit.AutoSize = True
        Me.ckLimit.Enabled = False
        Me.ckLimit.Text = "Limit Discount"
        Me.ckLimit.UseVisualStyleBackColor = True
        Me.ckLimit.Location = New System.Drawing.Point(180, 159)
        Me.ckLimit.Name = "ckLimit"
        Me.ckLimit.Size = New System.Drawing.Size(120, 17)
        Me.ckLimit.TabIndex = 13
        '
        'lblPasswordDate
        '
        Me.lblPasswordDate.AutoSize = False
        Me.lblPasswordDate.Text = "Password Date:"
        Me.lblPasswordDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPasswordDate.Location = New System.Drawing.Point(3, 187)
        Me.lblPasswordDate.Name = "lblPasswordDate"
        Me.lblPasswordDate.Size = New System.Drawing.Size(90, 16)
        Me.lblPasswordDate.TabIndex = 14
        '
        'txtPasswordDate
        '
        Me.txtPasswordDate.ReadOnly = True
        Me.txtPasswordDate.TabStop = False
        Me.txtPasswordDate.Location = New System.Drawing.Point(93, 185)
        Me.txtPasswordDate.Name = "txtPasswordDate"
        Me.txtPasswordDate.Size = New System.Drawing.Size(100, 20)
        Me.txtPasswordDate.TabIndex = 15
        '
        'lblPermissions
        '
        Me.lblPermissions.AutoSize = True
        Me.lblPermissions.Text = "Permissions:"
        Me.lblPermissions.Location = New System.Drawing.Point(345, 50)
        Me.lblPermissions.Name = "lblPermissions"
        Me.lblPermissions.Size = New System.Drawing.Size(65, 13)
        Me.lblPermissions.TabIndex = 16
        '
        'clbSecurity
        '
        Me.clbSecurity.CheckOnClick = True
        Me.clbSecurity.FormattingEnabled = True
        Me.clbSecurity.Items.AddRange(New Object() {"000 Accounting", "001 Cash and Cash Movements", "002 Reports", "003 Backup", "004 Configuration and Archived Years", "005 Bank and Accounts Type", "006 List of Sales", "007 Show Costs and Profits", "008 Third Party", "009 Sales", "010 Sales / Purchases: Modify", "011 Sales / Purchases: Delete", "012 Purchases", "013 Purchases / Expenses Lines: Modify", "014 Purchases / Expenses Lines: Delete", "015 Returns", "016 Returns: Modify", "017 Returns: Delete", "018 Destructions", "019 Destructions: Modify", "020 Destructions: Delete", "021 Payments", "022 Payments: Modify", "023 Payments: Delete", "024 Receipts", "025 Receipts: Modify", "026 Receipts: Delete", "027 Stock, Items and Projects", "028 (not used)", "029 (not used)", "030 Purchases / Delivery: New", "031 Purchases: New", "032 Returns: New", "033 (not used)", "034 Payments: New", "035 Receipts: New", "036 (not used)", "037 Order Taking", "038 Orders: New", "039 Orders: Modify", "040 Orders: Delete", "041 Proforma Invoice", "042 Proforma: New", "043 Proforma: Modify", "044 Proforma: Delete", "045 Sale Order", "046 (not used)", "047 (not used)", "048 (not used)", "049 Warehouse Transfer and Data Collector", "050 Warehouse Transfer: New", "051 Warehouse Transfer: Modify", "052 Warehouse Transfer: Delete", "053 Inventory Count", "054 (not used)", "055 (not used)", "056 (not used)", "057 Formulas", "058 (not used)", "059 (not used)", "060 (not used)", "061 Suppliers", "062 Suppliers: New", "063 Suppliers: Modify", "064 Suppliers: Delete", "065 Clients and Titles", "066 Clients: New", "067 Clients: Modify", "068 Clients: Delete", "069 Organizations", "070 Organizations: New", "071 Organizations: Modify", "072 Organizations: Delete", "073 (not used)", "074 (not used)", "075 (not used)", "076 (not used)", "077 Employees", "078 Employees / Salesmen: New", "079 Employees / Salesmen: Modify", "080 Employees / Salesmen: Delete", "081 Expenses", "082 Expenses: New", "083 Expenses: Modify", "084 Expenses: Delete", "085 List of Collections", "086 Statements", "087 Export to QuickBooks", "088 Change Price", "089 Software Configuration", "090 Inventory and Inventory Difference", "091 Loyalty Cards", "092 Gift Cards", "093 VAT Report", "094 Security, Quantities and Cash Movements", "095 Sales: Change Date, Employee and Price", "096 Sales: Change Discount", "097 Previous Balance", "098 (not used)", "099 Remarks", "100 Remarks: New", "101 Remarks: Modify", "102 Remarks: Delete", "103 (not used)", "104 (not used)", "105 (not used)", "106 (not used)", "107 (not used)", "108 (not used)", "109 (not used)", "110 (not used)", "111 (not used)", "112 (not used)", "113 (not used)", "114 (not used)", "115 (not used)", "116 (not used)", "117 (not used)", "118 (not used)", "119 (not used)", "120 (not used)", "121 (not used)", "122 (not used)", "123 (not used)", "124 (not used)", "125 (not used)", "126 (not used)", "127 (not used)", "128 (not used)", "129 (not used)", "130 (not used)", "131 (not used)", "132 (not used)", "133 (not used)", "134 (not used)", "135 (not used)", "136 (not used)", "137 Delivery Note: New", "138 Delivery Note: Modify", "139 Delivery Note: Delete", "140 Change Price: Transfer", "141 Change Price: Stock Adjustment"})
        Me.clbSecurity.Location = New System.Drawing.Point(345, 68)
        Me.clbSecurity.Name = "clbSecurity"
        Me.clbSecurity.Size = New System.Drawing.Size(372, 289)
        Me.clbSecurity.TabIndex = 17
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
        Me.btnNew.TabIndex = 18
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
        Me.btnModify.TabIndex = 19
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
        Me.btnDelete.TabIndex = 20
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
        Me.btnList.TabIndex = 21
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        Me.btnMoveFirst.Location = New System.Drawing.Point(296, 383)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 22
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        Me.btnMovePrevious.Location = New System.Drawing.Point(342, 383)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 23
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
        Me.txtRecordPosition.TabIndex = 24
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        Me.btnMoveNext.Location = New System.Drawing.Point(516, 383)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 25
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        Me.btnMoveLast.Location = New System.Drawing.Point(562, 383)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 26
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
        Me.btnClose.TabIndex = 27
        '
        'Security
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 424)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Security"
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblEmployee)
        Me.Controls.Add(Me.cboEmployee)
        Me.Controls.Add(Me.lblUserName)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblConfirmPassword)
        Me.Controls.Add(Me.txtConfirmPassword)
        Me.Controls.Add(Me.lblDiscount)
        Me.Controls.Add(Me.nupDiscount)
        Me.Controls.Add(Me.lblPercent)
        Me.Controls.Add(Me.ckLimit)
        Me.Controls.Add(Me.lblPasswordDate)
        Me.Controls.Add(Me.txtPasswordDate)
        Me.Controls.Add(Me.lblPermissions)
        Me.Controls.Add(Me.clbSecurity)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnList)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "Security"
        CType(Me.nupDiscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents cboEmployee As System.Windows.Forms.ComboBox
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblConfirmPassword As System.Windows.Forms.Label
    Friend WithEvents txtConfirmPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents nupDiscount As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPercent As System.Windows.Forms.Label
    Friend WithEvents ckLimit As System.Windows.Forms.CheckBox
    Friend WithEvents lblPasswordDate As System.Windows.Forms.Label
    Friend WithEvents txtPasswordDate As System.Windows.Forms.TextBox
    Friend WithEvents lblPermissions As System.Windows.Forms.Label
    Friend WithEvents clbSecurity As System.Windows.Forms.CheckedListBox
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
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomReport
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
        Me.rBtnAllCurr = New System.Windows.Forms.RadioButton
        Me.btnAddAccount = New System.Windows.Forms.Button
        Me.rBtnCurrency = New System.Windows.Forms.RadioButton
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lblAccountsCount = New System.Windows.Forms.Label
        Me.btnNew = New System.Windows.Forms.Button
        Me.lblAccountName = New System.Windows.Forms.Label
        Me.cboCurr = New System.Windows.Forms.ComboBox
        Me.PanelTitle = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.grdAccounts = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.grd = New System.Windows.Forms.DataGridView
        Me.btnView = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTotalDebit = New System.Windows.Forms.Label
        Me.lblTotalCredit = New System.Windows.Forms.Label
        Me.lblTotalBalance = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rBtnCredit = New System.Windows.Forms.RadioButton
        Me.rBtnDebit = New System.Windows.Forms.RadioButton
        Me.rBtnAllDC = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nupYear = New System.Windows.Forms.NumericUpDown
        Me.rbtnYear = New System.Windows.Forms.RadioButton
        Me.ckBxWithOldBalance = New System.Windows.Forms.CheckBox
        Me.btnNextMonth = New System.Windows.Forms.Button
        Me.btnPreviousMonth = New System.Windows.Forms.Button
        Me.ckDivisionByMonth = New System.Windows.Forms.CheckBox
        Me.rBtnAllDates = New System.Windows.Forms.RadioButton
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.rBtnFromDates = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnGraph = New System.Windows.Forms.Button
        Me.txtAccMap = New System.Windows.Forms.TextBox
        Me.txtAccId = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnDeleteAccount = New System.Windows.Forms.Button
        Me.txtReportName = New System.Windows.Forms.TextBox
        Me.lblReportName = New System.Windows.Forms.Label
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnViewReports = New System.Windows.Forms.Button
        Me.PanelTitle.SuspendLayout()
        CType(Me.grdAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nupYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'rBtnAllCurr
        '
        Me.rBtnAllCurr.AutoSize = True
        Me.rBtnAllCurr.Checked = True
        Me.rBtnAllCurr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnAllCurr.Location = New System.Drawing.Point(3, 8)
        Me.rBtnAllCurr.Name = "rBtnAllCurr"
        Me.rBtnAllCurr.Size = New System.Drawing.Size(38, 19)
        Me.rBtnAllCurr.TabIndex = 255
        Me.rBtnAllCurr.TabStop = True
        Me.rBtnAllCurr.Text = "All"
        Me.rBtnAllCurr.UseVisualStyleBackColor = True
        '
        'btnAddAccount
        '
        Me.btnAddAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAccount.ForeColor = System.Drawing.Color.Blue
        Me.btnAddAccount.Location = New System.Drawing.Point(464, 57)
        Me.btnAddAccount.Name = "btnAddAccount"
        Me.btnAddAccount.Size = New System.Drawing.Size(23, 23)
        Me.btnAddAccount.TabIndex = 509
        Me.btnAddAccount.Text = "+"
        Me.btnAddAccount.UseVisualStyleBackColor = True
        Me.btnAddAccount.Visible = False
        '
        'rBtnCurrency
        '
        Me.rBtnCurrency.AutoSize = True
        Me.rBtnCurrency.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnCurrency.Location = New System.Drawing.Point(3, 24)
        Me.rBtnCurrency.Name = "rBtnCurrency"
        Me.rBtnCurrency.Size = New System.Drawing.Size(74, 19)
        Me.rBtnCurrency.TabIndex = 318
        Me.rBtnCurrency.Text = "Currency"
        Me.rBtnCurrency.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(759, 570)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 502
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(822, 570)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 501
        Me.btnPrint.Tag = "0"
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'lblAccountsCount
        '
        Me.lblAccountsCount.AutoSize = True
        Me.lblAccountsCount.Location = New System.Drawing.Point(587, 570)
        Me.lblAccountsCount.Name = "lblAccountsCount"
        Me.lblAccountsCount.Size = New System.Drawing.Size(47, 13)
        Me.lblAccountsCount.TabIndex = 500
        Me.lblAccountsCount.Text = "Count: 0"
        '
        'btnNew
        '
        Me.btnNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.Location = New System.Drawing.Point(413, 27)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(60, 23)
        Me.btnNew.TabIndex = 497
        Me.btnNew.Tag = "0"
        Me.btnNew.Text = "New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'lblAccountName
        '
        Me.lblAccountName.AutoSize = True
        Me.lblAccountName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccountName.Location = New System.Drawing.Point(78, 31)
        Me.lblAccountName.Name = "lblAccountName"
        Me.lblAccountName.Size = New System.Drawing.Size(0, 16)
        Me.lblAccountName.TabIndex = 496
        '
        'cboCurr
        '
        Me.cboCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurr.FormattingEnabled = True
        Me.cboCurr.Location = New System.Drawing.Point(588, 585)
        Me.cboCurr.Name = "cboCurr"
        Me.cboCurr.Size = New System.Drawing.Size(65, 21)
        Me.cboCurr.TabIndex = 493
        '
        'PanelTitle
        '
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTitle.Controls.Add(Me.lblTitle)
        Me.PanelTitle.Location = New System.Drawing.Point(1, 1)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(943, 25)
        Me.PanelTitle.TabIndex = 484
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(394, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(150, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Custom Report"
        '
        'grdAccounts
        '
        Me.grdAccounts.AllowUserToAddRows = False
        Me.grdAccounts.AllowUserToDeleteRows = False
        Me.grdAccounts.AllowUserToResizeRows = False
        Me.grdAccounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAccounts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdAccounts.Location = New System.Drawing.Point(1, 85)
        Me.grdAccounts.MultiSelect = False
        Me.grdAccounts.Name = "grdAccounts"
        Me.grdAccounts.ReadOnly = True
        Me.grdAccounts.RowHeadersVisible = False
        Me.grdAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdAccounts.Size = New System.Drawing.Size(514, 450)
        Me.grdAccounts.TabIndex = 508
        Me.grdAccounts.Visible = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 486
        Me.btnClose.Tag = "0"
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grd.Location = New System.Drawing.Point(1, 52)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grd.Size = New System.Drawing.Size(942, 483)
        Me.grd.TabIndex = 485
        '
        'btnView
        '
        Me.btnView.Image = My.Resources.Resources.View
        Me.btnView.Location = New System.Drawing.Point(696, 570)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 57)
        Me.btnView.TabIndex = 487
        Me.btnView.Text = "View"
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnView.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblTotalDebit)
        Me.Panel1.Controls.Add(Me.lblTotalCredit)
        Me.Panel1.Controls.Add(Me.lblTotalBalance)
        Me.Panel1.Location = New System.Drawing.Point(1, 537)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(942, 26)
        Me.Panel1.TabIndex = 490
        '
        'lblTotalDebit
        '
        Me.lblTotalDebit.AutoSize = True
        Me.lblTotalDebit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalDebit.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalDebit.Location = New System.Drawing.Point(8, 4)
        Me.lblTotalDebit.Name = "lblTotalDebit"
        Me.lblTotalDebit.Size = New System.Drawing.Size(131, 19)
        Me.lblTotalDebit.TabIndex = 6
        Me.lblTotalDebit.Text = "Total Debit: 0.00"
        '
        'lblTotalCredit
        '
        Me.lblTotalCredit.AutoSize = True
        Me.lblTotalCredit.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCredit.ForeColor = System.Drawing.Color.Red
        Me.lblTotalCredit.Location = New System.Drawing.Point(324, 4)
        Me.lblTotalCredit.Name = "lblTotalCredit"
        Me.lblTotalCredit.Size = New System.Drawing.Size(137, 19)
        Me.lblTotalCredit.TabIndex = 7
        Me.lblTotalCredit.Text = "Total Credit: 0.00"
        '
        'lblTotalBalance
        '
        Me.lblTotalBalance.AutoSize = True
        Me.lblTotalBalance.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalBalance.ForeColor = System.Drawing.Color.Green
        Me.lblTotalBalance.Location = New System.Drawing.Point(646, 4)
        Me.lblTotalBalance.Name = "lblTotalBalance"
        Me.lblTotalBalance.Size = New System.Drawing.Size(112, 19)
        Me.lblTotalBalance.TabIndex = 8
        Me.lblTotalBalance.Text = "Balance: 0.00"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(255, 40)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rBtnCredit)
        Me.GroupBox2.Controls.Add(Me.rBtnDebit)
        Me.GroupBox2.Controls.Add(Me.rBtnAllDC)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 559)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(63, 69)
        Me.GroupBox2.TabIndex = 489
        Me.GroupBox2.TabStop = False
        '
        'rBtnCredit
        '
        Me.rBtnCredit.AutoSize = True
        Me.rBtnCredit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnCredit.ForeColor = System.Drawing.Color.Red
        Me.rBtnCredit.Location = New System.Drawing.Point(3, 47)
        Me.rBtnCredit.Name = "rBtnCredit"
        Me.rBtnCredit.Size = New System.Drawing.Size(58, 19)
        Me.rBtnCredit.TabIndex = 2
        Me.rBtnCredit.TabStop = True
        Me.rBtnCredit.Text = "Credit"
        Me.rBtnCredit.UseVisualStyleBackColor = True
        '
        'rBtnDebit
        '
        Me.rBtnDebit.AutoSize = True
        Me.rBtnDebit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnDebit.ForeColor = System.Drawing.Color.Blue
        Me.rBtnDebit.Location = New System.Drawing.Point(3, 28)
        Me.rBtnDebit.Name = "rBtnDebit"
        Me.rBtnDebit.Size = New System.Drawing.Size(54, 19)
        Me.rBtnDebit.TabIndex = 1
        Me.rBtnDebit.TabStop = True
        Me.rBtnDebit.Text = "Debit"
        Me.rBtnDebit.UseVisualStyleBackColor = True
        '
        'rBtnAllDC
        '
        Me.rBtnAllDC.AutoSize = True
        Me.rBtnAllDC.Checked = True
        Me.rBtnAllDC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnAllDC.Location = New System.Drawing.Point(3, 8)
        Me.rBtnAllDC.Name = "rBtnAllDC"
        Me.rBtnAllDC.Size = New System.Drawing.Size(38, 19)
        Me.rBtnAllDC.TabIndex = 0
        Me.rBtnAllDC.TabStop = True
        Me.rBtnAllDC.Text = "All"
        Me.rBtnAllDC.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(232, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 16)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "To"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nupYear)
        Me.GroupBox1.Controls.Add(Me.rbtnYear)
        Me.GroupBox1.Controls.Add(Me.ckBxWithOldBalance)
        Me.GroupBox1.Controls.Add(Me.btnNextMonth)
        Me.GroupBox1.Controls.Add(Me.btnPreviousMonth)
        Me.GroupBox1.Controls.Add(Me.ckDivisionByMonth)
        Me.GroupBox1.Controls.Add(Me.rBtnAllDates)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.rBtnFromDates)
        Me.GroupBox1.Location = New System.Drawing.Point(181, 559)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 69)
        Me.GroupBox1.TabIndex = 488
        Me.GroupBox1.TabStop = False
        '
        'nupYear
        '
        Me.nupYear.Location = New System.Drawing.Point(172, 42)
        Me.nupYear.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nupYear.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nupYear.Name = "nupYear"
        Me.nupYear.Size = New System.Drawing.Size(47, 20)
        Me.nupYear.TabIndex = 473
        Me.nupYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupYear.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'rbtnYear
        '
        Me.rbtnYear.AutoSize = True
        Me.rbtnYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnYear.Location = New System.Drawing.Point(124, 42)
        Me.rbtnYear.Name = "rbtnYear"
        Me.rbtnYear.Size = New System.Drawing.Size(49, 19)
        Me.rbtnYear.TabIndex = 474
        Me.rbtnYear.Text = "Year"
        Me.rbtnYear.UseVisualStyleBackColor = True
        '
        'ckBxWithOldBalance
        '
        Me.ckBxWithOldBalance.AutoSize = True
        Me.ckBxWithOldBalance.Location = New System.Drawing.Point(5, 30)
        Me.ckBxWithOldBalance.Name = "ckBxWithOldBalance"
        Me.ckBxWithOldBalance.Size = New System.Drawing.Size(106, 17)
        Me.ckBxWithOldBalance.TabIndex = 471
        Me.ckBxWithOldBalance.Text = "With old balance"
        Me.ckBxWithOldBalance.UseVisualStyleBackColor = True
        Me.ckBxWithOldBalance.Visible = False
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Enabled = False
        Me.btnNextMonth.Location = New System.Drawing.Point(358, 39)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(35, 22)
        Me.btnNextMonth.TabIndex = 470
        Me.btnNextMonth.Text = ">"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnPreviousMonth
        '
        Me.btnPreviousMonth.Enabled = False
        Me.btnPreviousMonth.Location = New System.Drawing.Point(358, 10)
        Me.btnPreviousMonth.Name = "btnPreviousMonth"
        Me.btnPreviousMonth.Size = New System.Drawing.Size(35, 22)
        Me.btnPreviousMonth.TabIndex = 469
        Me.btnPreviousMonth.Text = "<"
        Me.btnPreviousMonth.UseVisualStyleBackColor = True
        '
        'ckDivisionByMonth
        '
        Me.ckDivisionByMonth.AutoSize = True
        Me.ckDivisionByMonth.Location = New System.Drawing.Point(5, 49)
        Me.ckDivisionByMonth.Name = "ckDivisionByMonth"
        Me.ckDivisionByMonth.Size = New System.Drawing.Size(109, 17)
        Me.ckDivisionByMonth.TabIndex = 468
        Me.ckDivisionByMonth.Text = "Division by month"
        Me.ckDivisionByMonth.UseVisualStyleBackColor = True
        '
        'rBtnAllDates
        '
        Me.rBtnAllDates.AutoSize = True
        Me.rBtnAllDates.Checked = True
        Me.rBtnAllDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnAllDates.Location = New System.Drawing.Point(124, 10)
        Me.rBtnAllDates.Name = "rBtnAllDates"
        Me.rBtnAllDates.Size = New System.Drawing.Size(74, 19)
        Me.rBtnAllDates.TabIndex = 253
        Me.rBtnAllDates.TabStop = True
        Me.rBtnAllDates.Text = "All Dates"
        Me.rBtnAllDates.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(255, 10)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'rBtnFromDates
        '
        Me.rBtnFromDates.AutoSize = True
        Me.rBtnFromDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBtnFromDates.Location = New System.Drawing.Point(203, 10)
        Me.rBtnFromDates.Name = "rBtnFromDates"
        Me.rBtnFromDates.Size = New System.Drawing.Size(54, 19)
        Me.rBtnFromDates.TabIndex = 254
        Me.rBtnFromDates.Text = "From"
        Me.rBtnFromDates.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboCurrency)
        Me.GroupBox3.Controls.Add(Me.rBtnCurrency)
        Me.GroupBox3.Controls.Add(Me.rBtnAllCurr)
        Me.GroupBox3.Location = New System.Drawing.Point(82, 559)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(79, 69)
        Me.GroupBox3.TabIndex = 492
        Me.GroupBox3.TabStop = False
        '
        'cboCurrency
        '
        Me.cboCurrency.BackColor = System.Drawing.SystemColors.Window
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(2, 42)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(70, 23)
        Me.cboCurrency.TabIndex = 316
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(620, 609)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(68, 15)
        Me.txtRate.TabIndex = 494
        Me.txtRate.TabStop = False
        Me.txtRate.Text = "1.00"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(585, 609)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 495
        Me.Label5.Text = "Rate:"
        '
        'btnGraph
        '
        Me.btnGraph.Enabled = False
        Me.btnGraph.Image = My.Resources.Resources.Graph
        Me.btnGraph.Location = New System.Drawing.Point(822, 570)
        Me.btnGraph.Name = "btnGraph"
        Me.btnGraph.Size = New System.Drawing.Size(57, 57)
        Me.btnGraph.TabIndex = 507
        Me.btnGraph.Text = "&Graph"
        Me.btnGraph.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnGraph.UseVisualStyleBackColor = True
        Me.btnGraph.Visible = False
        '
        'txtAccMap
        '
        Me.txtAccMap.Enabled = False
        Me.txtAccMap.Location = New System.Drawing.Point(899, 29)
        Me.txtAccMap.Name = "txtAccMap"
        Me.txtAccMap.ReadOnly = True
        Me.txtAccMap.Size = New System.Drawing.Size(43, 20)
        Me.txtAccMap.TabIndex = 499
        Me.txtAccMap.Visible = False
        '
        'txtAccId
        '
        Me.txtAccId.Enabled = False
        Me.txtAccId.Location = New System.Drawing.Point(850, 29)
        Me.txtAccId.Name = "txtAccId"
        Me.txtAccId.ReadOnly = True
        Me.txtAccId.Size = New System.Drawing.Size(43, 20)
        Me.txtAccId.TabIndex = 498
        Me.txtAccId.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(45, 28)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(365, 21)
        Me.ComboBox1.TabIndex = 510
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 511
        Me.Label2.Text = "Report:"
        '
        'btnDeleteAccount
        '
        Me.btnDeleteAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteAccount.ForeColor = System.Drawing.Color.Red
        Me.btnDeleteAccount.Location = New System.Drawing.Point(493, 57)
        Me.btnDeleteAccount.Name = "btnDeleteAccount"
        Me.btnDeleteAccount.Size = New System.Drawing.Size(23, 23)
        Me.btnDeleteAccount.TabIndex = 513
        Me.btnDeleteAccount.Text = "-"
        Me.btnDeleteAccount.UseVisualStyleBackColor = True
        Me.btnDeleteAccount.Visible = False
        '
        'txtReportName
        '
        Me.txtReportName.Location = New System.Drawing.Point(43, 59)
        Me.txtReportName.Name = "txtReportName"
        Me.txtReportName.Size = New System.Drawing.Size(415, 20)
        Me.txtReportName.TabIndex = 514
        Me.txtReportName.Visible = False
        '
        'lblReportName
        '
        Me.lblReportName.AutoSize = True
        Me.lblReportName.Location = New System.Drawing.Point(3, 62)
        Me.lblReportName.Name = "lblReportName"
        Me.lblReportName.Size = New System.Drawing.Size(38, 13)
        Me.lblReportName.TabIndex = 515
        Me.lblReportName.Text = "Name:"
        Me.lblReportName.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(475, 27)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(60, 23)
        Me.btnEdit.TabIndex = 516
        Me.btnEdit.Tag = "0"
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Red
        Me.btnDelete.Location = New System.Drawing.Point(537, 27)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(60, 23)
        Me.btnDelete.TabIndex = 517
        Me.btnDelete.Tag = "0"
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnViewReports
        '
        Me.btnViewReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewReports.ForeColor = System.Drawing.Color.Green
        Me.btnViewReports.Location = New System.Drawing.Point(599, 27)
        Me.btnViewReports.Name = "btnViewReports"
        Me.btnViewReports.Size = New System.Drawing.Size(60, 23)
        Me.btnViewReports.TabIndex = 518
        Me.btnViewReports.Tag = "0"
        Me.btnViewReports.Text = "View"
        Me.btnViewReports.UseVisualStyleBackColor = True
        '
        'CustomReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnViewReports)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.lblReportName)
        Me.Controls.Add(Me.txtReportName)
        Me.Controls.Add(Me.btnDeleteAccount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.btnAddAccount)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblAccountsCount)
        Me.Controls.Add(Me.txtAccMap)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.lblAccountName)
        Me.Controls.Add(Me.cboCurr)
        Me.Controls.Add(Me.PanelTitle)
        Me.Controls.Add(Me.grdAccounts)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtAccId)
        Me.Controls.Add(Me.btnGraph)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "CustomReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitle.PerformLayout()
        CType(Me.grdAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rBtnAllCurr As System.Windows.Forms.RadioButton
    Friend WithEvents btnAddAccount As System.Windows.Forms.Button
    Friend WithEvents rBtnCurrency As System.Windows.Forms.RadioButton
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblAccountsCount As System.Windows.Forms.Label
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents lblAccountName As System.Windows.Forms.Label
    Friend WithEvents cboCurr As System.Windows.Forms.ComboBox
    Friend WithEvents PanelTitle As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents grdAccounts As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTotalDebit As System.Windows.Forms.Label
    Friend WithEvents lblTotalCredit As System.Windows.Forms.Label
    Friend WithEvents lblTotalBalance As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnCredit As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnDebit As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnAllDC As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nupYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbtnYear As System.Windows.Forms.RadioButton
    Friend WithEvents ckBxWithOldBalance As System.Windows.Forms.CheckBox
    Friend WithEvents btnNextMonth As System.Windows.Forms.Button
    Friend WithEvents btnPreviousMonth As System.Windows.Forms.Button
    Friend WithEvents ckDivisionByMonth As System.Windows.Forms.CheckBox
    Friend WithEvents rBtnAllDates As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents rBtnFromDates As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnGraph As System.Windows.Forms.Button
    Friend WithEvents txtAccMap As System.Windows.Forms.TextBox
    Friend WithEvents txtAccId As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteAccount As System.Windows.Forms.Button
    Friend WithEvents txtReportName As System.Windows.Forms.TextBox
    Friend WithEvents lblReportName As System.Windows.Forms.Label
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnViewReports As System.Windows.Forms.Button
End Class

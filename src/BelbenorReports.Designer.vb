<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BelbenorReports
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
        Me.grd = New System.Windows.Forms.DataGridView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.PanelDates = New System.Windows.Forms.Panel
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.grBxDates = New System.Windows.Forms.GroupBox
        Me.rbtnRequestDate = New System.Windows.Forms.RadioButton
        Me.rbtnAllDates = New System.Windows.Forms.RadioButton
        Me.ckBxGroup = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RbtnMonth = New System.Windows.Forms.RadioButton
        Me.RbtnYear = New System.Windows.Forms.RadioButton
        Me.RbtnDay = New System.Windows.Forms.RadioButton
        Me.txtItem = New System.Windows.Forms.TextBox
        Me.txtItemNo = New System.Windows.Forms.TextBox
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.txtWarehouse = New System.Windows.Forms.TextBox
        Me.ckBxItem = New System.Windows.Forms.CheckBox
        Me.txtFamily = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbtnReport3 = New System.Windows.Forms.RadioButton
        Me.rbtnReport2 = New System.Windows.Forms.RadioButton
        Me.rbtnReport1 = New System.Windows.Forms.RadioButton
        Me.btnItem = New System.Windows.Forms.Button
        Me.txtWarehouseNo = New System.Windows.Forms.TextBox
        Me.txtFamilyNo = New System.Windows.Forms.TextBox
        Me.btnWarehouse = New System.Windows.Forms.Button
        Me.txtTyp = New System.Windows.Forms.TextBox
        Me.ckBxFamily = New System.Windows.Forms.CheckBox
        Me.txtBrand = New System.Windows.Forms.TextBox
        Me.btnFamily = New System.Windows.Forms.Button
        Me.txtCount = New System.Windows.Forms.TextBox
        Me.txtGeneric = New System.Windows.Forms.TextBox
        Me.txtSup = New System.Windows.Forms.TextBox
        Me.txtWtVol = New System.Windows.Forms.TextBox
        Me.txtForm = New System.Windows.Forms.TextBox
        Me.txtEmp = New System.Windows.Forms.TextBox
        Me.txtGenericNo = New System.Windows.Forms.TextBox
        Me.txtWtVolNo = New System.Windows.Forms.TextBox
        Me.txtTypNo = New System.Windows.Forms.TextBox
        Me.txtFormNo = New System.Windows.Forms.TextBox
        Me.ckBxGeneric = New System.Windows.Forms.CheckBox
        Me.txtBrandNo = New System.Windows.Forms.TextBox
        Me.btnGeneric = New System.Windows.Forms.Button
        Me.ckBxWtVol = New System.Windows.Forms.CheckBox
        Me.txtCountNo = New System.Windows.Forms.TextBox
        Me.btnWtVol = New System.Windows.Forms.Button
        Me.ckBxTyp = New System.Windows.Forms.CheckBox
        Me.ckBxForm = New System.Windows.Forms.CheckBox
        Me.txtSupNo = New System.Windows.Forms.TextBox
        Me.btnForm = New System.Windows.Forms.Button
        Me.btnTyp = New System.Windows.Forms.Button
        Me.ckBxBrand = New System.Windows.Forms.CheckBox
        Me.txtEmpNo = New System.Windows.Forms.TextBox
        Me.btnBrand = New System.Windows.Forms.Button
        Me.ckBxCount = New System.Windows.Forms.CheckBox
        Me.btnCount = New System.Windows.Forms.Button
        Me.ckBxSup = New System.Windows.Forms.CheckBox
        Me.btnSup = New System.Windows.Forms.Button
        Me.ckBxEmp = New System.Windows.Forms.CheckBox
        Me.btnEmp = New System.Windows.Forms.Button
        Me.ckBxWarehouse = New System.Windows.Forms.CheckBox
        Me.btnView = New System.Windows.Forms.Button
        Me.lblTotalTransactions = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RbtnDetails = New System.Windows.Forms.RadioButton
        Me.RbtnSummary = New System.Windows.Forms.RadioButton
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.PanelDates.SuspendLayout()
        Me.grBxDates.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grd.Location = New System.Drawing.Point(2, 2)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(670, 528)
        Me.grd.TabIndex = 314
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.PanelDates)
        Me.Panel2.Controls.Add(Me.grBxDates)
        Me.Panel2.Controls.Add(Me.ckBxGroup)
        Me.Panel2.Controls.Add(Me.GroupBox4)
        Me.Panel2.Controls.Add(Me.txtItem)
        Me.Panel2.Controls.Add(Me.txtItemNo)
        Me.Panel2.Controls.Add(Me.txtRate)
        Me.Panel2.Controls.Add(Me.txtWarehouse)
        Me.Panel2.Controls.Add(Me.ckBxItem)
        Me.Panel2.Controls.Add(Me.txtFamily)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.btnItem)
        Me.Panel2.Controls.Add(Me.txtWarehouseNo)
        Me.Panel2.Controls.Add(Me.txtFamilyNo)
        Me.Panel2.Controls.Add(Me.btnWarehouse)
        Me.Panel2.Controls.Add(Me.txtTyp)
        Me.Panel2.Controls.Add(Me.ckBxFamily)
        Me.Panel2.Controls.Add(Me.txtBrand)
        Me.Panel2.Controls.Add(Me.btnFamily)
        Me.Panel2.Controls.Add(Me.txtCount)
        Me.Panel2.Controls.Add(Me.txtGeneric)
        Me.Panel2.Controls.Add(Me.txtSup)
        Me.Panel2.Controls.Add(Me.txtWtVol)
        Me.Panel2.Controls.Add(Me.txtForm)
        Me.Panel2.Controls.Add(Me.txtEmp)
        Me.Panel2.Controls.Add(Me.txtGenericNo)
        Me.Panel2.Controls.Add(Me.txtWtVolNo)
        Me.Panel2.Controls.Add(Me.txtTypNo)
        Me.Panel2.Controls.Add(Me.txtFormNo)
        Me.Panel2.Controls.Add(Me.ckBxGeneric)
        Me.Panel2.Controls.Add(Me.txtBrandNo)
        Me.Panel2.Controls.Add(Me.btnGeneric)
        Me.Panel2.Controls.Add(Me.ckBxWtVol)
        Me.Panel2.Controls.Add(Me.txtCountNo)
        Me.Panel2.Controls.Add(Me.btnWtVol)
        Me.Panel2.Controls.Add(Me.ckBxTyp)
        Me.Panel2.Controls.Add(Me.ckBxForm)
        Me.Panel2.Controls.Add(Me.txtSupNo)
        Me.Panel2.Controls.Add(Me.btnForm)
        Me.Panel2.Controls.Add(Me.btnTyp)
        Me.Panel2.Controls.Add(Me.ckBxBrand)
        Me.Panel2.Controls.Add(Me.txtEmpNo)
        Me.Panel2.Controls.Add(Me.btnBrand)
        Me.Panel2.Controls.Add(Me.ckBxCount)
        Me.Panel2.Controls.Add(Me.btnCount)
        Me.Panel2.Controls.Add(Me.ckBxSup)
        Me.Panel2.Controls.Add(Me.btnSup)
        Me.Panel2.Controls.Add(Me.ckBxEmp)
        Me.Panel2.Controls.Add(Me.btnEmp)
        Me.Panel2.Controls.Add(Me.ckBxWarehouse)
        Me.Panel2.Location = New System.Drawing.Point(678, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(254, 528)
        Me.Panel2.TabIndex = 320
        '
        'PanelDates
        '
        Me.PanelDates.Controls.Add(Me.DateTimePicker1)
        Me.PanelDates.Controls.Add(Me.DateTimePicker2)
        Me.PanelDates.Controls.Add(Me.Label1)
        Me.PanelDates.Controls.Add(Me.lblDate)
        Me.PanelDates.Enabled = False
        Me.PanelDates.Location = New System.Drawing.Point(6, 31)
        Me.PanelDates.Name = "PanelDates"
        Me.PanelDates.Size = New System.Drawing.Size(239, 51)
        Me.PanelDates.TabIndex = 452
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(46, 4)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(46, 26)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker2.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 16)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "To:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(4, 6)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(45, 16)
        Me.lblDate.TabIndex = 248
        Me.lblDate.Text = "From:"
        '
        'grBxDates
        '
        Me.grBxDates.Controls.Add(Me.rbtnRequestDate)
        Me.grBxDates.Controls.Add(Me.rbtnAllDates)
        Me.grBxDates.Location = New System.Drawing.Point(6, -3)
        Me.grBxDates.Name = "grBxDates"
        Me.grBxDates.Size = New System.Drawing.Size(239, 32)
        Me.grBxDates.TabIndex = 316
        Me.grBxDates.TabStop = False
        '
        'rbtnRequestDate
        '
        Me.rbtnRequestDate.AutoSize = True
        Me.rbtnRequestDate.Checked = True
        Me.rbtnRequestDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnRequestDate.Location = New System.Drawing.Point(111, 10)
        Me.rbtnRequestDate.Name = "rbtnRequestDate"
        Me.rbtnRequestDate.Size = New System.Drawing.Size(117, 17)
        Me.rbtnRequestDate.TabIndex = 2
        Me.rbtnRequestDate.TabStop = True
        Me.rbtnRequestDate.Text = "Requested Date"
        Me.rbtnRequestDate.UseVisualStyleBackColor = True
        '
        'rbtnAllDates
        '
        Me.rbtnAllDates.AutoSize = True
        Me.rbtnAllDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnAllDates.Location = New System.Drawing.Point(9, 10)
        Me.rbtnAllDates.Name = "rbtnAllDates"
        Me.rbtnAllDates.Size = New System.Drawing.Size(76, 17)
        Me.rbtnAllDates.TabIndex = 1
        Me.rbtnAllDates.Text = "All Dates"
        Me.rbtnAllDates.UseVisualStyleBackColor = True
        '
        'ckBxGroup
        '
        Me.ckBxGroup.AutoSize = True
        Me.ckBxGroup.ForeColor = System.Drawing.Color.Blue
        Me.ckBxGroup.Location = New System.Drawing.Point(6, 158)
        Me.ckBxGroup.Name = "ckBxGroup"
        Me.ckBxGroup.Size = New System.Drawing.Size(78, 17)
        Me.ckBxGroup.TabIndex = 321
        Me.ckBxGroup.Text = "Division By"
        Me.ckBxGroup.UseVisualStyleBackColor = True
        Me.ckBxGroup.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RbtnMonth)
        Me.GroupBox4.Controls.Add(Me.RbtnYear)
        Me.GroupBox4.Controls.Add(Me.RbtnDay)
        Me.GroupBox4.Enabled = False
        Me.GroupBox4.Location = New System.Drawing.Point(84, 147)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(163, 32)
        Me.GroupBox4.TabIndex = 315
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'RbtnMonth
        '
        Me.RbtnMonth.AutoSize = True
        Me.RbtnMonth.Location = New System.Drawing.Point(51, 10)
        Me.RbtnMonth.Name = "RbtnMonth"
        Me.RbtnMonth.Size = New System.Drawing.Size(55, 17)
        Me.RbtnMonth.TabIndex = 2
        Me.RbtnMonth.Text = "Month"
        Me.RbtnMonth.UseVisualStyleBackColor = True
        '
        'RbtnYear
        '
        Me.RbtnYear.AutoSize = True
        Me.RbtnYear.Location = New System.Drawing.Point(112, 10)
        Me.RbtnYear.Name = "RbtnYear"
        Me.RbtnYear.Size = New System.Drawing.Size(47, 17)
        Me.RbtnYear.TabIndex = 0
        Me.RbtnYear.Text = "Year"
        Me.RbtnYear.UseVisualStyleBackColor = True
        '
        'RbtnDay
        '
        Me.RbtnDay.AutoSize = True
        Me.RbtnDay.Checked = True
        Me.RbtnDay.Location = New System.Drawing.Point(2, 10)
        Me.RbtnDay.Name = "RbtnDay"
        Me.RbtnDay.Size = New System.Drawing.Size(44, 17)
        Me.RbtnDay.TabIndex = 1
        Me.RbtnDay.TabStop = True
        Me.RbtnDay.Text = "Day"
        Me.RbtnDay.UseVisualStyleBackColor = True
        '
        'txtItem
        '
        Me.txtItem.BackColor = System.Drawing.SystemColors.Window
        Me.txtItem.Location = New System.Drawing.Point(119, 278)
        Me.txtItem.Name = "txtItem"
        Me.txtItem.ReadOnly = True
        Me.txtItem.Size = New System.Drawing.Size(126, 20)
        Me.txtItem.TabIndex = 355
        Me.txtItem.Visible = False
        '
        'txtItemNo
        '
        Me.txtItemNo.Location = New System.Drawing.Point(223, 278)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(20, 20)
        Me.txtItemNo.TabIndex = 357
        Me.txtItemNo.Visible = False
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(183, 516)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(64, 15)
        Me.txtRate.TabIndex = 450
        Me.txtRate.TabStop = False
        Me.txtRate.Visible = False
        '
        'txtWarehouse
        '
        Me.txtWarehouse.BackColor = System.Drawing.SystemColors.Window
        Me.txtWarehouse.Location = New System.Drawing.Point(119, 462)
        Me.txtWarehouse.Name = "txtWarehouse"
        Me.txtWarehouse.ReadOnly = True
        Me.txtWarehouse.Size = New System.Drawing.Size(126, 20)
        Me.txtWarehouse.TabIndex = 350
        Me.txtWarehouse.Visible = False
        '
        'ckBxItem
        '
        Me.ckBxItem.AutoSize = True
        Me.ckBxItem.Location = New System.Drawing.Point(7, 280)
        Me.ckBxItem.Name = "ckBxItem"
        Me.ckBxItem.Size = New System.Drawing.Size(46, 17)
        Me.ckBxItem.TabIndex = 356
        Me.ckBxItem.Text = "Item"
        Me.ckBxItem.UseVisualStyleBackColor = True
        Me.ckBxItem.Visible = False
        '
        'txtFamily
        '
        Me.txtFamily.BackColor = System.Drawing.SystemColors.Window
        Me.txtFamily.Location = New System.Drawing.Point(119, 439)
        Me.txtFamily.Name = "txtFamily"
        Me.txtFamily.ReadOnly = True
        Me.txtFamily.Size = New System.Drawing.Size(126, 20)
        Me.txtFamily.TabIndex = 347
        Me.txtFamily.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtnReport3)
        Me.GroupBox2.Controls.Add(Me.rbtnReport2)
        Me.GroupBox2.Controls.Add(Me.rbtnReport1)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 88)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(239, 57)
        Me.GroupBox2.TabIndex = 314
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'rbtnReport3
        '
        Me.rbtnReport3.AutoSize = True
        Me.rbtnReport3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnReport3.Location = New System.Drawing.Point(9, 33)
        Me.rbtnReport3.Name = "rbtnReport3"
        Me.rbtnReport3.Size = New System.Drawing.Size(74, 17)
        Me.rbtnReport3.TabIndex = 2
        Me.rbtnReport3.Text = "Report 3"
        Me.rbtnReport3.UseVisualStyleBackColor = True
        '
        'rbtnReport2
        '
        Me.rbtnReport2.AutoSize = True
        Me.rbtnReport2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnReport2.Location = New System.Drawing.Point(111, 10)
        Me.rbtnReport2.Name = "rbtnReport2"
        Me.rbtnReport2.Size = New System.Drawing.Size(74, 17)
        Me.rbtnReport2.TabIndex = 0
        Me.rbtnReport2.Text = "Report 2"
        Me.rbtnReport2.UseVisualStyleBackColor = True
        '
        'rbtnReport1
        '
        Me.rbtnReport1.AutoSize = True
        Me.rbtnReport1.Checked = True
        Me.rbtnReport1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnReport1.Location = New System.Drawing.Point(10, 10)
        Me.rbtnReport1.Name = "rbtnReport1"
        Me.rbtnReport1.Size = New System.Drawing.Size(74, 17)
        Me.rbtnReport1.TabIndex = 1
        Me.rbtnReport1.TabStop = True
        Me.rbtnReport1.Text = "Report 1"
        Me.rbtnReport1.UseVisualStyleBackColor = True
        '
        'btnItem
        '
        Me.btnItem.Enabled = False
        Me.btnItem.Location = New System.Drawing.Point(86, 276)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(28, 23)
        Me.btnItem.TabIndex = 354
        Me.btnItem.Text = "O"
        Me.btnItem.UseVisualStyleBackColor = True
        Me.btnItem.Visible = False
        '
        'txtWarehouseNo
        '
        Me.txtWarehouseNo.Location = New System.Drawing.Point(223, 462)
        Me.txtWarehouseNo.Name = "txtWarehouseNo"
        Me.txtWarehouseNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWarehouseNo.TabIndex = 353
        Me.txtWarehouseNo.Visible = False
        '
        'txtFamilyNo
        '
        Me.txtFamilyNo.Location = New System.Drawing.Point(223, 439)
        Me.txtFamilyNo.Name = "txtFamilyNo"
        Me.txtFamilyNo.Size = New System.Drawing.Size(20, 20)
        Me.txtFamilyNo.TabIndex = 352
        Me.txtFamilyNo.Visible = False
        '
        'btnWarehouse
        '
        Me.btnWarehouse.Enabled = False
        Me.btnWarehouse.Location = New System.Drawing.Point(86, 460)
        Me.btnWarehouse.Name = "btnWarehouse"
        Me.btnWarehouse.Size = New System.Drawing.Size(28, 23)
        Me.btnWarehouse.TabIndex = 349
        Me.btnWarehouse.Text = "O"
        Me.btnWarehouse.UseVisualStyleBackColor = True
        Me.btnWarehouse.Visible = False
        '
        'txtTyp
        '
        Me.txtTyp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTyp.Location = New System.Drawing.Point(119, 301)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.ReadOnly = True
        Me.txtTyp.Size = New System.Drawing.Size(126, 20)
        Me.txtTyp.TabIndex = 273
        Me.txtTyp.Visible = False
        '
        'ckBxFamily
        '
        Me.ckBxFamily.AutoSize = True
        Me.ckBxFamily.Location = New System.Drawing.Point(7, 441)
        Me.ckBxFamily.Name = "ckBxFamily"
        Me.ckBxFamily.Size = New System.Drawing.Size(65, 17)
        Me.ckBxFamily.TabIndex = 348
        Me.ckBxFamily.Text = "T.Family"
        Me.ckBxFamily.UseVisualStyleBackColor = True
        Me.ckBxFamily.Visible = False
        '
        'txtBrand
        '
        Me.txtBrand.BackColor = System.Drawing.SystemColors.Window
        Me.txtBrand.Location = New System.Drawing.Point(119, 347)
        Me.txtBrand.Name = "txtBrand"
        Me.txtBrand.ReadOnly = True
        Me.txtBrand.Size = New System.Drawing.Size(126, 20)
        Me.txtBrand.TabIndex = 270
        Me.txtBrand.Visible = False
        '
        'btnFamily
        '
        Me.btnFamily.Enabled = False
        Me.btnFamily.Location = New System.Drawing.Point(86, 437)
        Me.btnFamily.Name = "btnFamily"
        Me.btnFamily.Size = New System.Drawing.Size(28, 23)
        Me.btnFamily.TabIndex = 346
        Me.btnFamily.Text = "O"
        Me.btnFamily.UseVisualStyleBackColor = True
        Me.btnFamily.Visible = False
        '
        'txtCount
        '
        Me.txtCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCount.Location = New System.Drawing.Point(119, 324)
        Me.txtCount.Name = "txtCount"
        Me.txtCount.ReadOnly = True
        Me.txtCount.Size = New System.Drawing.Size(126, 20)
        Me.txtCount.TabIndex = 267
        Me.txtCount.Visible = False
        '
        'txtGeneric
        '
        Me.txtGeneric.BackColor = System.Drawing.SystemColors.Window
        Me.txtGeneric.Location = New System.Drawing.Point(119, 416)
        Me.txtGeneric.Name = "txtGeneric"
        Me.txtGeneric.ReadOnly = True
        Me.txtGeneric.Size = New System.Drawing.Size(126, 20)
        Me.txtGeneric.TabIndex = 341
        Me.txtGeneric.Visible = False
        '
        'txtSup
        '
        Me.txtSup.BackColor = System.Drawing.SystemColors.Window
        Me.txtSup.Location = New System.Drawing.Point(119, 255)
        Me.txtSup.Name = "txtSup"
        Me.txtSup.ReadOnly = True
        Me.txtSup.Size = New System.Drawing.Size(126, 20)
        Me.txtSup.TabIndex = 264
        Me.txtSup.Visible = False
        '
        'txtWtVol
        '
        Me.txtWtVol.BackColor = System.Drawing.SystemColors.Window
        Me.txtWtVol.Location = New System.Drawing.Point(119, 393)
        Me.txtWtVol.Name = "txtWtVol"
        Me.txtWtVol.ReadOnly = True
        Me.txtWtVol.Size = New System.Drawing.Size(126, 20)
        Me.txtWtVol.TabIndex = 338
        Me.txtWtVol.Visible = False
        '
        'txtForm
        '
        Me.txtForm.BackColor = System.Drawing.SystemColors.Window
        Me.txtForm.Location = New System.Drawing.Point(119, 370)
        Me.txtForm.Name = "txtForm"
        Me.txtForm.ReadOnly = True
        Me.txtForm.Size = New System.Drawing.Size(126, 20)
        Me.txtForm.TabIndex = 335
        Me.txtForm.Visible = False
        '
        'txtEmp
        '
        Me.txtEmp.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmp.Location = New System.Drawing.Point(119, 232)
        Me.txtEmp.Name = "txtEmp"
        Me.txtEmp.ReadOnly = True
        Me.txtEmp.Size = New System.Drawing.Size(126, 20)
        Me.txtEmp.TabIndex = 255
        Me.txtEmp.Visible = False
        '
        'txtGenericNo
        '
        Me.txtGenericNo.Location = New System.Drawing.Point(223, 416)
        Me.txtGenericNo.Name = "txtGenericNo"
        Me.txtGenericNo.Size = New System.Drawing.Size(20, 20)
        Me.txtGenericNo.TabIndex = 345
        Me.txtGenericNo.Visible = False
        '
        'txtWtVolNo
        '
        Me.txtWtVolNo.Location = New System.Drawing.Point(223, 393)
        Me.txtWtVolNo.Name = "txtWtVolNo"
        Me.txtWtVolNo.Size = New System.Drawing.Size(20, 20)
        Me.txtWtVolNo.TabIndex = 344
        Me.txtWtVolNo.Visible = False
        '
        'txtTypNo
        '
        Me.txtTypNo.Location = New System.Drawing.Point(223, 301)
        Me.txtTypNo.Name = "txtTypNo"
        Me.txtTypNo.Size = New System.Drawing.Size(20, 20)
        Me.txtTypNo.TabIndex = 286
        Me.txtTypNo.Visible = False
        '
        'txtFormNo
        '
        Me.txtFormNo.Location = New System.Drawing.Point(223, 370)
        Me.txtFormNo.Name = "txtFormNo"
        Me.txtFormNo.Size = New System.Drawing.Size(20, 20)
        Me.txtFormNo.TabIndex = 343
        Me.txtFormNo.Visible = False
        '
        'ckBxGeneric
        '
        Me.ckBxGeneric.AutoSize = True
        Me.ckBxGeneric.Location = New System.Drawing.Point(7, 418)
        Me.ckBxGeneric.Name = "ckBxGeneric"
        Me.ckBxGeneric.Size = New System.Drawing.Size(63, 17)
        Me.ckBxGeneric.TabIndex = 342
        Me.ckBxGeneric.Text = "Generic"
        Me.ckBxGeneric.UseVisualStyleBackColor = True
        Me.ckBxGeneric.Visible = False
        '
        'txtBrandNo
        '
        Me.txtBrandNo.Location = New System.Drawing.Point(223, 347)
        Me.txtBrandNo.Name = "txtBrandNo"
        Me.txtBrandNo.Size = New System.Drawing.Size(20, 20)
        Me.txtBrandNo.TabIndex = 285
        Me.txtBrandNo.Visible = False
        '
        'btnGeneric
        '
        Me.btnGeneric.Enabled = False
        Me.btnGeneric.Location = New System.Drawing.Point(86, 414)
        Me.btnGeneric.Name = "btnGeneric"
        Me.btnGeneric.Size = New System.Drawing.Size(28, 23)
        Me.btnGeneric.TabIndex = 340
        Me.btnGeneric.Text = "O"
        Me.btnGeneric.UseVisualStyleBackColor = True
        Me.btnGeneric.Visible = False
        '
        'ckBxWtVol
        '
        Me.ckBxWtVol.AutoSize = True
        Me.ckBxWtVol.Location = New System.Drawing.Point(7, 395)
        Me.ckBxWtVol.Name = "ckBxWtVol"
        Me.ckBxWtVol.Size = New System.Drawing.Size(70, 17)
        Me.ckBxWtVol.TabIndex = 339
        Me.ckBxWtVol.Text = "Wht. Vol."
        Me.ckBxWtVol.UseVisualStyleBackColor = True
        Me.ckBxWtVol.Visible = False
        '
        'txtCountNo
        '
        Me.txtCountNo.Location = New System.Drawing.Point(223, 324)
        Me.txtCountNo.Name = "txtCountNo"
        Me.txtCountNo.Size = New System.Drawing.Size(20, 20)
        Me.txtCountNo.TabIndex = 284
        Me.txtCountNo.Visible = False
        '
        'btnWtVol
        '
        Me.btnWtVol.Enabled = False
        Me.btnWtVol.Location = New System.Drawing.Point(86, 391)
        Me.btnWtVol.Name = "btnWtVol"
        Me.btnWtVol.Size = New System.Drawing.Size(28, 23)
        Me.btnWtVol.TabIndex = 337
        Me.btnWtVol.Text = "O"
        Me.btnWtVol.UseVisualStyleBackColor = True
        Me.btnWtVol.Visible = False
        '
        'ckBxTyp
        '
        Me.ckBxTyp.AutoSize = True
        Me.ckBxTyp.Location = New System.Drawing.Point(7, 303)
        Me.ckBxTyp.Name = "ckBxTyp"
        Me.ckBxTyp.Size = New System.Drawing.Size(50, 17)
        Me.ckBxTyp.TabIndex = 274
        Me.ckBxTyp.Text = "Type"
        Me.ckBxTyp.UseVisualStyleBackColor = True
        Me.ckBxTyp.Visible = False
        '
        'ckBxForm
        '
        Me.ckBxForm.AutoSize = True
        Me.ckBxForm.Location = New System.Drawing.Point(7, 372)
        Me.ckBxForm.Name = "ckBxForm"
        Me.ckBxForm.Size = New System.Drawing.Size(49, 17)
        Me.ckBxForm.TabIndex = 336
        Me.ckBxForm.Text = "Form"
        Me.ckBxForm.UseVisualStyleBackColor = True
        Me.ckBxForm.Visible = False
        '
        'txtSupNo
        '
        Me.txtSupNo.Location = New System.Drawing.Point(223, 255)
        Me.txtSupNo.Name = "txtSupNo"
        Me.txtSupNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSupNo.TabIndex = 283
        Me.txtSupNo.Visible = False
        '
        'btnForm
        '
        Me.btnForm.Enabled = False
        Me.btnForm.Location = New System.Drawing.Point(86, 368)
        Me.btnForm.Name = "btnForm"
        Me.btnForm.Size = New System.Drawing.Size(28, 23)
        Me.btnForm.TabIndex = 334
        Me.btnForm.Text = "O"
        Me.btnForm.UseVisualStyleBackColor = True
        Me.btnForm.Visible = False
        '
        'btnTyp
        '
        Me.btnTyp.Enabled = False
        Me.btnTyp.Location = New System.Drawing.Point(86, 299)
        Me.btnTyp.Name = "btnTyp"
        Me.btnTyp.Size = New System.Drawing.Size(28, 23)
        Me.btnTyp.TabIndex = 272
        Me.btnTyp.Text = "O"
        Me.btnTyp.UseVisualStyleBackColor = True
        Me.btnTyp.Visible = False
        '
        'ckBxBrand
        '
        Me.ckBxBrand.AutoSize = True
        Me.ckBxBrand.Location = New System.Drawing.Point(7, 349)
        Me.ckBxBrand.Name = "ckBxBrand"
        Me.ckBxBrand.Size = New System.Drawing.Size(54, 17)
        Me.ckBxBrand.TabIndex = 271
        Me.ckBxBrand.Text = "Brand"
        Me.ckBxBrand.UseVisualStyleBackColor = True
        Me.ckBxBrand.Visible = False
        '
        'txtEmpNo
        '
        Me.txtEmpNo.Location = New System.Drawing.Point(223, 232)
        Me.txtEmpNo.Name = "txtEmpNo"
        Me.txtEmpNo.Size = New System.Drawing.Size(20, 20)
        Me.txtEmpNo.TabIndex = 281
        Me.txtEmpNo.Visible = False
        '
        'btnBrand
        '
        Me.btnBrand.Enabled = False
        Me.btnBrand.Location = New System.Drawing.Point(86, 345)
        Me.btnBrand.Name = "btnBrand"
        Me.btnBrand.Size = New System.Drawing.Size(28, 23)
        Me.btnBrand.TabIndex = 269
        Me.btnBrand.Text = "O"
        Me.btnBrand.UseVisualStyleBackColor = True
        Me.btnBrand.Visible = False
        '
        'ckBxCount
        '
        Me.ckBxCount.AutoSize = True
        Me.ckBxCount.Location = New System.Drawing.Point(7, 326)
        Me.ckBxCount.Name = "ckBxCount"
        Me.ckBxCount.Size = New System.Drawing.Size(62, 17)
        Me.ckBxCount.TabIndex = 268
        Me.ckBxCount.Text = "Country"
        Me.ckBxCount.UseVisualStyleBackColor = True
        Me.ckBxCount.Visible = False
        '
        'btnCount
        '
        Me.btnCount.Enabled = False
        Me.btnCount.Location = New System.Drawing.Point(86, 322)
        Me.btnCount.Name = "btnCount"
        Me.btnCount.Size = New System.Drawing.Size(28, 23)
        Me.btnCount.TabIndex = 266
        Me.btnCount.Text = "O"
        Me.btnCount.UseVisualStyleBackColor = True
        Me.btnCount.Visible = False
        '
        'ckBxSup
        '
        Me.ckBxSup.AutoSize = True
        Me.ckBxSup.Location = New System.Drawing.Point(7, 257)
        Me.ckBxSup.Name = "ckBxSup"
        Me.ckBxSup.Size = New System.Drawing.Size(64, 17)
        Me.ckBxSup.TabIndex = 265
        Me.ckBxSup.Text = "Supplier"
        Me.ckBxSup.UseVisualStyleBackColor = True
        Me.ckBxSup.Visible = False
        '
        'btnSup
        '
        Me.btnSup.Enabled = False
        Me.btnSup.Location = New System.Drawing.Point(86, 253)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(28, 23)
        Me.btnSup.TabIndex = 263
        Me.btnSup.Text = "O"
        Me.btnSup.UseVisualStyleBackColor = True
        Me.btnSup.Visible = False
        '
        'ckBxEmp
        '
        Me.ckBxEmp.AutoSize = True
        Me.ckBxEmp.Location = New System.Drawing.Point(7, 234)
        Me.ckBxEmp.Name = "ckBxEmp"
        Me.ckBxEmp.Size = New System.Drawing.Size(48, 17)
        Me.ckBxEmp.TabIndex = 256
        Me.ckBxEmp.Text = "User"
        Me.ckBxEmp.UseVisualStyleBackColor = True
        Me.ckBxEmp.Visible = False
        '
        'btnEmp
        '
        Me.btnEmp.Enabled = False
        Me.btnEmp.Location = New System.Drawing.Point(86, 230)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(28, 23)
        Me.btnEmp.TabIndex = 254
        Me.btnEmp.Text = "O"
        Me.btnEmp.UseVisualStyleBackColor = True
        Me.btnEmp.Visible = False
        '
        'ckBxWarehouse
        '
        Me.ckBxWarehouse.AutoSize = True
        Me.ckBxWarehouse.Location = New System.Drawing.Point(7, 464)
        Me.ckBxWarehouse.Name = "ckBxWarehouse"
        Me.ckBxWarehouse.Size = New System.Drawing.Size(81, 17)
        Me.ckBxWarehouse.TabIndex = 351
        Me.ckBxWarehouse.Text = "Warehouse"
        Me.ckBxWarehouse.UseVisualStyleBackColor = True
        Me.ckBxWarehouse.Visible = False
        '
        'btnView
        '
        Me.btnView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnView.BackgroundImage = Global.Alvetra.My.Resources.Resources.View
        Me.btnView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnView.Location = New System.Drawing.Point(678, 536)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 57)
        Me.btnView.TabIndex = 321
        Me.btnView.Text = "&View"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnView.UseVisualStyleBackColor = True
        '
        'lblTotalTransactions
        '
        Me.lblTotalTransactions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalTransactions.AutoSize = True
        Me.lblTotalTransactions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTransactions.Location = New System.Drawing.Point(481, 536)
        Me.lblTotalTransactions.Name = "lblTotalTransactions"
        Me.lblTotalTransactions.Size = New System.Drawing.Size(91, 16)
        Me.lblTotalTransactions.TabIndex = 253
        Me.lblTotalTransactions.Text = "Transactions:"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = Global.Alvetra.My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(784, 536)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 360
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.Alvetra.My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(875, 536)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 361
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtnDetails)
        Me.GroupBox1.Controls.Add(Me.RbtnSummary)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 181)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(241, 30)
        Me.GroupBox1.TabIndex = 453
        Me.GroupBox1.TabStop = False
        '
        'RbtnDetails
        '
        Me.RbtnDetails.AutoSize = True
        Me.RbtnDetails.Checked = True
        Me.RbtnDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnDetails.Location = New System.Drawing.Point(156, 8)
        Me.RbtnDetails.Name = "RbtnDetails"
        Me.RbtnDetails.Size = New System.Drawing.Size(64, 17)
        Me.RbtnDetails.TabIndex = 0
        Me.RbtnDetails.TabStop = True
        Me.RbtnDetails.Text = "Details"
        Me.RbtnDetails.UseVisualStyleBackColor = True
        '
        'RbtnSummary
        '
        Me.RbtnSummary.AutoSize = True
        Me.RbtnSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnSummary.Location = New System.Drawing.Point(10, 8)
        Me.RbtnSummary.Name = "RbtnSummary"
        Me.RbtnSummary.Size = New System.Drawing.Size(75, 17)
        Me.RbtnSummary.TabIndex = 1
        Me.RbtnSummary.Text = "Summary"
        Me.RbtnSummary.UseVisualStyleBackColor = True
        '
        'BelbenorReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 596)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblTotalTransactions)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.grd)
        Me.Name = "BelbenorReports"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Daily and Monthly Reports"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelDates.ResumeLayout(False)
        Me.PanelDates.PerformLayout()
        Me.grBxDates.ResumeLayout(False)
        Me.grBxDates.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PanelDates As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents grBxDates As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnRequestDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnAllDates As System.Windows.Forms.RadioButton
    Friend WithEvents ckBxGroup As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnMonth As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnYear As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnDay As System.Windows.Forms.RadioButton
    Friend WithEvents txtItem As System.Windows.Forms.TextBox
    Friend WithEvents txtItemNo As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents txtWarehouse As System.Windows.Forms.TextBox
    Friend WithEvents ckBxItem As System.Windows.Forms.CheckBox
    Friend WithEvents txtFamily As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnReport2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnReport1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnItem As System.Windows.Forms.Button
    Friend WithEvents txtWarehouseNo As System.Windows.Forms.TextBox
    Friend WithEvents txtFamilyNo As System.Windows.Forms.TextBox
    Friend WithEvents btnWarehouse As System.Windows.Forms.Button
    Friend WithEvents txtTyp As System.Windows.Forms.TextBox
    Friend WithEvents ckBxFamily As System.Windows.Forms.CheckBox
    Friend WithEvents txtBrand As System.Windows.Forms.TextBox
    Friend WithEvents btnFamily As System.Windows.Forms.Button
    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents txtGeneric As System.Windows.Forms.TextBox
    Friend WithEvents txtSup As System.Windows.Forms.TextBox
    Friend WithEvents txtWtVol As System.Windows.Forms.TextBox
    Friend WithEvents txtForm As System.Windows.Forms.TextBox
    Friend WithEvents txtEmp As System.Windows.Forms.TextBox
    Friend WithEvents txtGenericNo As System.Windows.Forms.TextBox
    Friend WithEvents txtWtVolNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTypNo As System.Windows.Forms.TextBox
    Friend WithEvents txtFormNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxGeneric As System.Windows.Forms.CheckBox
    Friend WithEvents txtBrandNo As System.Windows.Forms.TextBox
    Friend WithEvents btnGeneric As System.Windows.Forms.Button
    Friend WithEvents ckBxWtVol As System.Windows.Forms.CheckBox
    Friend WithEvents txtCountNo As System.Windows.Forms.TextBox
    Friend WithEvents btnWtVol As System.Windows.Forms.Button
    Friend WithEvents ckBxTyp As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxForm As System.Windows.Forms.CheckBox
    Friend WithEvents txtSupNo As System.Windows.Forms.TextBox
    Friend WithEvents btnForm As System.Windows.Forms.Button
    Friend WithEvents btnTyp As System.Windows.Forms.Button
    Friend WithEvents ckBxBrand As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmpNo As System.Windows.Forms.TextBox
    Friend WithEvents btnBrand As System.Windows.Forms.Button
    Friend WithEvents ckBxCount As System.Windows.Forms.CheckBox
    Friend WithEvents btnCount As System.Windows.Forms.Button
    Friend WithEvents ckBxSup As System.Windows.Forms.CheckBox
    Friend WithEvents btnSup As System.Windows.Forms.Button
    Friend WithEvents ckBxEmp As System.Windows.Forms.CheckBox
    Friend WithEvents btnEmp As System.Windows.Forms.Button
    Friend WithEvents ckBxWarehouse As System.Windows.Forms.CheckBox
    Friend WithEvents rbtnReport3 As System.Windows.Forms.RadioButton
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents lblTotalTransactions As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnDetails As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnSummary As System.Windows.Forms.RadioButton
End Class

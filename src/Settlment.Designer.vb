<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settlment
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grdSett = New System.Windows.Forms.DataGridView
        Me.ColPaidLL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColPaidUS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColRetLL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColRetUS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtSettLL = New System.Windows.Forms.TextBox
        Me.txtSettUS = New System.Windows.Forms.TextBox
        Me.txtTotInvoiceLL = New System.Windows.Forms.TextBox
        Me.txtTotSett = New System.Windows.Forms.TextBox
        Me.txtTotRet = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPaidUs = New System.Windows.Forms.Label
        Me.lblTotSale = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblRetUS = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtRetUS = New System.Windows.Forms.TextBox
        Me.txtRetLL = New System.Windows.Forms.TextBox
        Me.PanelChk1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtChkBank = New System.Windows.Forms.TextBox
        Me.txtChkNo = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtChkFrom = New System.Windows.Forms.TextBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.txtChkDate = New System.Windows.Forms.DateTimePicker
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RbtnCash = New System.Windows.Forms.RadioButton
        Me.RbtnCCD = New System.Windows.Forms.RadioButton
        Me.RbtnCheck = New System.Windows.Forms.RadioButton
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtTotDisc = New System.Windows.Forms.TextBox
        Me.txtPercent = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblTotDisc = New System.Windows.Forms.Label
        Me.cboChkCurrency = New System.Windows.Forms.ComboBox
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.txtTotInvoiceUS = New System.Windows.Forms.TextBox
        Me.lblTotInv = New System.Windows.Forms.Label
        Me.lblTotInv2 = New System.Windows.Forms.Label
        CType(Me.grdSett, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelChk1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdSett
        '
        Me.grdSett.AllowUserToAddRows = False
        Me.grdSett.AllowUserToDeleteRows = False
        Me.grdSett.AllowUserToResizeColumns = False
        Me.grdSett.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSett.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSett.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSett.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColPaidLL, Me.ColPaidUS, Me.ColRetLL, Me.ColRetUS})
        Me.grdSett.Location = New System.Drawing.Point(3, 37)
        Me.grdSett.MultiSelect = False
        Me.grdSett.Name = "grdSett"
        Me.grdSett.ReadOnly = True
        Me.grdSett.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSett.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.grdSett.RowTemplate.Height = 28
        Me.grdSett.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdSett.Size = New System.Drawing.Size(603, 270)
        Me.grdSett.TabIndex = 0
        '
        'ColPaidLL
        '
        Me.ColPaidLL.HeaderText = "Paid"
        Me.ColPaidLL.Name = "ColPaidLL"
        Me.ColPaidLL.ReadOnly = True
        Me.ColPaidLL.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColPaidLL.Width = 150
        '
        'ColPaidUS
        '
        Me.ColPaidUS.HeaderText = "Paid"
        Me.ColPaidUS.Name = "ColPaidUS"
        Me.ColPaidUS.ReadOnly = True
        Me.ColPaidUS.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColPaidUS.Width = 150
        '
        'ColRetLL
        '
        Me.ColRetLL.HeaderText = "Return"
        Me.ColRetLL.Name = "ColRetLL"
        Me.ColRetLL.ReadOnly = True
        Me.ColRetLL.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColRetLL.Width = 150
        '
        'ColRetUS
        '
        Me.ColRetUS.HeaderText = "Return"
        Me.ColRetUS.Name = "ColRetUS"
        Me.ColRetUS.ReadOnly = True
        Me.ColRetUS.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ColRetUS.Width = 150
        '
        'txtSettLL
        '
        Me.txtSettLL.BackColor = System.Drawing.SystemColors.Control
        Me.txtSettLL.Cursor = System.Windows.Forms.Cursors.No
        Me.txtSettLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSettLL.ForeColor = System.Drawing.Color.MediumBlue
        Me.txtSettLL.Location = New System.Drawing.Point(4, 310)
        Me.txtSettLL.Name = "txtSettLL"
        Me.txtSettLL.ReadOnly = True
        Me.txtSettLL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSettLL.Size = New System.Drawing.Size(100, 26)
        Me.txtSettLL.TabIndex = 0
        Me.txtSettLL.TabStop = False
        Me.txtSettLL.Text = "0"
        Me.txtSettLL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSettUS
        '
        Me.txtSettUS.BackColor = System.Drawing.SystemColors.Control
        Me.txtSettUS.Cursor = System.Windows.Forms.Cursors.No
        Me.txtSettUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSettUS.ForeColor = System.Drawing.Color.MediumBlue
        Me.txtSettUS.Location = New System.Drawing.Point(159, 310)
        Me.txtSettUS.Name = "txtSettUS"
        Me.txtSettUS.ReadOnly = True
        Me.txtSettUS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSettUS.Size = New System.Drawing.Size(100, 26)
        Me.txtSettUS.TabIndex = 0
        Me.txtSettUS.TabStop = False
        Me.txtSettUS.Text = "0"
        Me.txtSettUS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotInvoiceLL
        '
        Me.txtTotInvoiceLL.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotInvoiceLL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotInvoiceLL.Cursor = System.Windows.Forms.Cursors.No
        Me.txtTotInvoiceLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotInvoiceLL.Location = New System.Drawing.Point(100, 350)
        Me.txtTotInvoiceLL.Name = "txtTotInvoiceLL"
        Me.txtTotInvoiceLL.ReadOnly = True
        Me.txtTotInvoiceLL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotInvoiceLL.Size = New System.Drawing.Size(90, 16)
        Me.txtTotInvoiceLL.TabIndex = 4
        Me.txtTotInvoiceLL.Text = "0"
        Me.txtTotInvoiceLL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotSett
        '
        Me.txtTotSett.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotSett.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotSett.ForeColor = System.Drawing.Color.MediumBlue
        Me.txtTotSett.Location = New System.Drawing.Point(144, 403)
        Me.txtTotSett.Name = "txtTotSett"
        Me.txtTotSett.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotSett.Size = New System.Drawing.Size(128, 26)
        Me.txtTotSett.TabIndex = 1
        Me.txtTotSett.Text = "0"
        Me.txtTotSett.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotRet
        '
        Me.txtTotRet.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotRet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotRet.ForeColor = System.Drawing.Color.Red
        Me.txtTotRet.Location = New System.Drawing.Point(144, 429)
        Me.txtTotRet.Name = "txtTotRet"
        Me.txtTotRet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotRet.Size = New System.Drawing.Size(128, 26)
        Me.txtTotRet.TabIndex = 2
        Me.txtTotRet.Text = "0"
        Me.txtTotRet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label1.Location = New System.Drawing.Point(107, 313)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 20)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "L.L."
        '
        'lblPaidUs
        '
        Me.lblPaidUs.AutoSize = True
        Me.lblPaidUs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaidUs.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblPaidUs.Location = New System.Drawing.Point(261, 313)
        Me.lblPaidUs.Name = "lblPaidUs"
        Me.lblPaidUs.Size = New System.Drawing.Size(40, 20)
        Me.lblPaidUs.TabIndex = 8
        Me.lblPaidUs.Text = "U.S."
        '
        'lblTotSale
        '
        Me.lblTotSale.AutoSize = True
        Me.lblTotSale.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotSale.Location = New System.Drawing.Point(5, 350)
        Me.lblTotSale.Name = "lblTotSale"
        Me.lblTotSale.Size = New System.Drawing.Size(82, 17)
        Me.lblTotSale.TabIndex = 10
        Me.lblTotSale.Text = "Total Sale"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(-1, 407)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(142, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Total Settlement"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(-1, 433)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Total Return"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(253, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 26)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Settlement"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(603, 31)
        Me.Panel1.TabIndex = 14
        '
        'lblRetUS
        '
        Me.lblRetUS.AutoSize = True
        Me.lblRetUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetUS.ForeColor = System.Drawing.Color.Red
        Me.lblRetUS.Location = New System.Drawing.Point(562, 313)
        Me.lblRetUS.Name = "lblRetUS"
        Me.lblRetUS.Size = New System.Drawing.Size(40, 20)
        Me.lblRetUS.TabIndex = 9
        Me.lblRetUS.Text = "U.S."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(416, 313)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 20)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "L.L."
        '
        'txtRetUS
        '
        Me.txtRetUS.BackColor = System.Drawing.SystemColors.Control
        Me.txtRetUS.Cursor = System.Windows.Forms.Cursors.No
        Me.txtRetUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetUS.ForeColor = System.Drawing.Color.Red
        Me.txtRetUS.Location = New System.Drawing.Point(460, 310)
        Me.txtRetUS.Name = "txtRetUS"
        Me.txtRetUS.ReadOnly = True
        Me.txtRetUS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetUS.Size = New System.Drawing.Size(100, 26)
        Me.txtRetUS.TabIndex = 0
        Me.txtRetUS.TabStop = False
        Me.txtRetUS.Text = "0"
        Me.txtRetUS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRetLL
        '
        Me.txtRetLL.BackColor = System.Drawing.SystemColors.Control
        Me.txtRetLL.Cursor = System.Windows.Forms.Cursors.No
        Me.txtRetLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetLL.ForeColor = System.Drawing.Color.Red
        Me.txtRetLL.Location = New System.Drawing.Point(314, 310)
        Me.txtRetLL.Name = "txtRetLL"
        Me.txtRetLL.ReadOnly = True
        Me.txtRetLL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRetLL.Size = New System.Drawing.Size(100, 26)
        Me.txtRetLL.TabIndex = 0
        Me.txtRetLL.TabStop = False
        Me.txtRetLL.Text = "0"
        Me.txtRetLL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelChk1
        '
        Me.PanelChk1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelChk1.Controls.Add(Me.Panel2)
        Me.PanelChk1.Controls.Add(Me.Label2)
        Me.PanelChk1.Location = New System.Drawing.Point(4, 39)
        Me.PanelChk1.Name = "PanelChk1"
        Me.PanelChk1.Size = New System.Drawing.Size(602, 268)
        Me.PanelChk1.TabIndex = 354
        Me.PanelChk1.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.txtChkBank)
        Me.Panel2.Controls.Add(Me.txtChkNo)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtChkFrom)
        Me.Panel2.Controls.Add(Me.lblDate)
        Me.Panel2.Controls.Add(Me.txtChkDate)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Location = New System.Drawing.Point(94, 139)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(411, 119)
        Me.Panel2.TabIndex = 367
        '
        'txtChkBank
        '
        Me.txtChkBank.Location = New System.Drawing.Point(113, 89)
        Me.txtChkBank.Name = "txtChkBank"
        Me.txtChkBank.Size = New System.Drawing.Size(286, 20)
        Me.txtChkBank.TabIndex = 249
        '
        'txtChkNo
        '
        Me.txtChkNo.Location = New System.Drawing.Point(113, 63)
        Me.txtChkNo.Name = "txtChkNo"
        Me.txtChkNo.Size = New System.Drawing.Size(286, 20)
        Me.txtChkNo.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(26, 90)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 17)
        Me.Label13.TabIndex = 250
        Me.Label13.Text = "Bank Name"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 17)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Check Number"
        '
        'txtChkFrom
        '
        Me.txtChkFrom.Location = New System.Drawing.Point(113, 37)
        Me.txtChkFrom.Name = "txtChkFrom"
        Me.txtChkFrom.Size = New System.Drawing.Size(286, 20)
        Me.txtChkFrom.TabIndex = 352
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(26, 13)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(81, 17)
        Me.lblDate.TabIndex = 248
        Me.lblDate.Text = "Check Date"
        '
        'txtChkDate
        '
        Me.txtChkDate.CustomFormat = "d/M/yyyy"
        Me.txtChkDate.Location = New System.Drawing.Point(113, 11)
        Me.txtChkDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtChkDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtChkDate.Name = "txtChkDate"
        Me.txtChkDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtChkDate.Size = New System.Drawing.Size(187, 20)
        Me.txtChkDate.TabIndex = 247
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(23, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 17)
        Me.Label15.TabIndex = 353
        Me.Label15.Text = "Client Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(226, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 26)
        Me.Label2.TabIndex = 366
        Me.Label2.Text = "Check Details"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RbtnCash)
        Me.GroupBox3.Controls.Add(Me.RbtnCCD)
        Me.GroupBox3.Controls.Add(Me.RbtnCheck)
        Me.GroupBox3.Location = New System.Drawing.Point(502, 370)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(102, 88)
        Me.GroupBox3.TabIndex = 357
        Me.GroupBox3.TabStop = False
        '
        'RbtnCash
        '
        Me.RbtnCash.Appearance = System.Windows.Forms.Appearance.Button
        Me.RbtnCash.Checked = True
        Me.RbtnCash.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnCash.Location = New System.Drawing.Point(3, 9)
        Me.RbtnCash.Name = "RbtnCash"
        Me.RbtnCash.Size = New System.Drawing.Size(93, 25)
        Me.RbtnCash.TabIndex = 0
        Me.RbtnCash.TabStop = True
        Me.RbtnCash.Text = "Cash"
        Me.RbtnCash.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbtnCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RbtnCash.UseVisualStyleBackColor = True
        '
        'RbtnCCD
        '
        Me.RbtnCCD.Appearance = System.Windows.Forms.Appearance.Button
        Me.RbtnCCD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnCCD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RbtnCCD.Location = New System.Drawing.Point(3, 59)
        Me.RbtnCCD.Name = "RbtnCCD"
        Me.RbtnCCD.Size = New System.Drawing.Size(93, 25)
        Me.RbtnCCD.TabIndex = 2
        Me.RbtnCCD.Text = "Credit Card"
        Me.RbtnCCD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbtnCCD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RbtnCCD.UseVisualStyleBackColor = True
        '
        'RbtnCheck
        '
        Me.RbtnCheck.Appearance = System.Windows.Forms.Appearance.Button
        Me.RbtnCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnCheck.Location = New System.Drawing.Point(3, 34)
        Me.RbtnCheck.Name = "RbtnCheck"
        Me.RbtnCheck.Size = New System.Drawing.Size(93, 25)
        Me.RbtnCheck.TabIndex = 1
        Me.RbtnCheck.Text = "Cheque"
        Me.RbtnCheck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbtnCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.RbtnCheck.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSave.Location = New System.Drawing.Point(274, 380)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(222, 76)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&S a v e"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(336, 350)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 17)
        Me.Label16.TabIndex = 359
        Me.Label16.Text = "Disc."
        '
        'txtTotDisc
        '
        Me.txtTotDisc.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotDisc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotDisc.Cursor = System.Windows.Forms.Cursors.No
        Me.txtTotDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotDisc.ForeColor = System.Drawing.Color.Red
        Me.txtTotDisc.Location = New System.Drawing.Point(380, 350)
        Me.txtTotDisc.Name = "txtTotDisc"
        Me.txtTotDisc.ReadOnly = True
        Me.txtTotDisc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotDisc.Size = New System.Drawing.Size(87, 16)
        Me.txtTotDisc.TabIndex = 358
        Me.txtTotDisc.Text = "0"
        Me.txtTotDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPercent
        '
        Me.txtPercent.BackColor = System.Drawing.SystemColors.Control
        Me.txtPercent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPercent.Cursor = System.Windows.Forms.Cursors.No
        Me.txtPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercent.ForeColor = System.Drawing.Color.Red
        Me.txtPercent.Location = New System.Drawing.Point(506, 350)
        Me.txtPercent.Name = "txtPercent"
        Me.txtPercent.ReadOnly = True
        Me.txtPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent.Size = New System.Drawing.Size(81, 16)
        Me.txtPercent.TabIndex = 360
        Me.txtPercent.Text = "0"
        Me.txtPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(587, 350)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 15)
        Me.Label17.TabIndex = 361
        Me.Label17.Text = "%"
        '
        'lblTotDisc
        '
        Me.lblTotDisc.AutoSize = True
        Me.lblTotDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotDisc.ForeColor = System.Drawing.Color.Red
        Me.lblTotDisc.Location = New System.Drawing.Point(468, 350)
        Me.lblTotDisc.Name = "lblTotDisc"
        Me.lblTotDisc.Size = New System.Drawing.Size(31, 15)
        Me.lblTotDisc.TabIndex = 362
        Me.lblTotDisc.Text = "L.L."
        '
        'cboChkCurrency
        '
        Me.cboChkCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboChkCurrency.FormattingEnabled = True
        Me.cboChkCurrency.Location = New System.Drawing.Point(203, 376)
        Me.cboChkCurrency.Name = "cboChkCurrency"
        Me.cboChkCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboChkCurrency.TabIndex = 354
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(128, 378)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(68, 16)
        Me.lblCurrency.TabIndex = 355
        Me.lblCurrency.Text = "Currency :"
        '
        'txtTotInvoiceUS
        '
        Me.txtTotInvoiceUS.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotInvoiceUS.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotInvoiceUS.Cursor = System.Windows.Forms.Cursors.No
        Me.txtTotInvoiceUS.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotInvoiceUS.Location = New System.Drawing.Point(226, 350)
        Me.txtTotInvoiceUS.Name = "txtTotInvoiceUS"
        Me.txtTotInvoiceUS.ReadOnly = True
        Me.txtTotInvoiceUS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotInvoiceUS.Size = New System.Drawing.Size(50, 16)
        Me.txtTotInvoiceUS.TabIndex = 363
        Me.txtTotInvoiceUS.Text = "0"
        Me.txtTotInvoiceUS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotInv
        '
        Me.lblTotInv.AutoSize = True
        Me.lblTotInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotInv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotInv.Location = New System.Drawing.Point(195, 350)
        Me.lblTotInv.Name = "lblTotInv"
        Me.lblTotInv.Size = New System.Drawing.Size(31, 15)
        Me.lblTotInv.TabIndex = 364
        Me.lblTotInv.Text = "L.L."
        '
        'lblTotInv2
        '
        Me.lblTotInv2.AutoSize = True
        Me.lblTotInv2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotInv2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTotInv2.Location = New System.Drawing.Point(281, 350)
        Me.lblTotInv2.Name = "lblTotInv2"
        Me.lblTotInv2.Size = New System.Drawing.Size(34, 15)
        Me.lblTotInv2.TabIndex = 365
        Me.lblTotInv2.Text = "U.S."
        '
        'Settlment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 460)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTotInv2)
        Me.Controls.Add(Me.lblTotInv)
        Me.Controls.Add(Me.txtTotInvoiceUS)
        Me.Controls.Add(Me.cboChkCurrency)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.lblTotDisc)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtPercent)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtTotDisc)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblRetUS)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtRetUS)
        Me.Controls.Add(Me.txtRetLL)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblTotSale)
        Me.Controls.Add(Me.lblPaidUs)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTotRet)
        Me.Controls.Add(Me.txtTotSett)
        Me.Controls.Add(Me.txtTotInvoiceLL)
        Me.Controls.Add(Me.txtSettUS)
        Me.Controls.Add(Me.txtSettLL)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelChk1)
        Me.Controls.Add(Me.grdSett)
        Me.Name = "Settlment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.grdSett, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelChk1.ResumeLayout(False)
        Me.PanelChk1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdSett As System.Windows.Forms.DataGridView
    Friend WithEvents txtSettLL As System.Windows.Forms.TextBox
    Friend WithEvents txtSettUS As System.Windows.Forms.TextBox
    Friend WithEvents txtTotInvoiceLL As System.Windows.Forms.TextBox
    Friend WithEvents txtTotSett As System.Windows.Forms.TextBox
    Friend WithEvents txtTotRet As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPaidUs As System.Windows.Forms.Label
    Friend WithEvents lblTotSale As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblRetUS As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRetUS As System.Windows.Forms.TextBox
    Friend WithEvents txtRetLL As System.Windows.Forms.TextBox
    Friend WithEvents PanelChk1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtChkBank As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtChkDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtChkNo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtChkFrom As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnCash As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnCCD As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnCheck As System.Windows.Forms.RadioButton
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTotDisc As System.Windows.Forms.TextBox
    Friend WithEvents txtPercent As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblTotDisc As System.Windows.Forms.Label
    Friend WithEvents cboChkCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents txtTotInvoiceUS As System.Windows.Forms.TextBox
    Friend WithEvents lblTotInv As System.Windows.Forms.Label
    Friend WithEvents lblTotInv2 As System.Windows.Forms.Label
    Friend WithEvents ColPaidLL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColPaidUS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRetLL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColRetUS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class

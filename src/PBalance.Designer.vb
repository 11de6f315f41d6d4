<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PBalance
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
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rBtnAll = New System.Windows.Forms.RadioButton()
        Me.rBtnSupp = New System.Windows.Forms.RadioButton()
        Me.rBtnOrg = New System.Windows.Forms.RadioButton()
        Me.rBtnClients = New System.Windows.Forms.RadioButton()
        Me.txtSelectName = New System.Windows.Forms.TextBox()
        Me.txtSelectNo = New System.Windows.Forms.TextBox()
        Me.btnName = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnViewDetails = New System.Windows.Forms.Button()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.lblOpeningBalance = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.PanelAdd = New System.Windows.Forms.Panel()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rBtnFilter = New System.Windows.Forms.RadioButton()
        Me.RbtnSearch = New System.Windows.Forms.RadioButton()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelAdd.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.Location = New System.Drawing.Point(4, 72)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(558, 312)
        Me.grd.TabIndex = 271
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(505, 438)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 272
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdd.Location = New System.Drawing.Point(58, 79)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(119, 22)
        Me.btnAdd.TabIndex = 273
        Me.btnAdd.Text = "Add to balance"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(159, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(236, 31)
        Me.lblTitle.TabIndex = 274
        Me.lblTitle.Text = "Opening Balance"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(563, 39)
        Me.Panel1.TabIndex = 275
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 15)
        Me.Label1.TabIndex = 279
        Me.Label1.Text = "Date:"
        '
        'txtDate
        '
        Me.txtDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Location = New System.Drawing.Point(58, 30)
        Me.txtDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(197, 20)
        Me.txtDate.TabIndex = 278
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rBtnAll)
        Me.GroupBox1.Controls.Add(Me.rBtnSupp)
        Me.GroupBox1.Controls.Add(Me.rBtnOrg)
        Me.GroupBox1.Controls.Add(Me.rBtnClients)
        Me.GroupBox1.Location = New System.Drawing.Point(296, 383)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 35)
        Me.GroupBox1.TabIndex = 281
        Me.GroupBox1.TabStop = False
        '
        'rBtnAll
        '
        Me.rBtnAll.AutoSize = True
        Me.rBtnAll.Checked = True
        Me.rBtnAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rBtnAll.Location = New System.Drawing.Point(6, 12)
        Me.rBtnAll.Name = "rBtnAll"
        Me.rBtnAll.Size = New System.Drawing.Size(36, 17)
        Me.rBtnAll.TabIndex = 3
        Me.rBtnAll.TabStop = True
        Me.rBtnAll.Text = "All"
        Me.rBtnAll.UseVisualStyleBackColor = True
        '
        'rBtnSupp
        '
        Me.rBtnSupp.AutoSize = True
        Me.rBtnSupp.ForeColor = System.Drawing.Color.Red
        Me.rBtnSupp.Location = New System.Drawing.Point(195, 12)
        Me.rBtnSupp.Name = "rBtnSupp"
        Me.rBtnSupp.Size = New System.Drawing.Size(68, 17)
        Me.rBtnSupp.TabIndex = 2
        Me.rBtnSupp.Text = "Suppliers"
        Me.rBtnSupp.UseVisualStyleBackColor = True
        '
        'rBtnOrg
        '
        Me.rBtnOrg.AutoSize = True
        Me.rBtnOrg.ForeColor = System.Drawing.Color.Green
        Me.rBtnOrg.Location = New System.Drawing.Point(106, 12)
        Me.rBtnOrg.Name = "rBtnOrg"
        Me.rBtnOrg.Size = New System.Drawing.Size(89, 17)
        Me.rBtnOrg.TabIndex = 1
        Me.rBtnOrg.Text = "Organizations"
        Me.rBtnOrg.UseVisualStyleBackColor = True
        '
        'rBtnClients
        '
        Me.rBtnClients.AutoSize = True
        Me.rBtnClients.ForeColor = System.Drawing.Color.Blue
        Me.rBtnClients.Location = New System.Drawing.Point(47, 12)
        Me.rBtnClients.Name = "rBtnClients"
        Me.rBtnClients.Size = New System.Drawing.Size(56, 17)
        Me.rBtnClients.TabIndex = 0
        Me.rBtnClients.Text = "Clients"
        Me.rBtnClients.UseVisualStyleBackColor = True
        '
        'txtSelectName
        '
        Me.txtSelectName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSelectName.Location = New System.Drawing.Point(58, 4)
        Me.txtSelectName.Name = "txtSelectName"
        Me.txtSelectName.ReadOnly = True
        Me.txtSelectName.Size = New System.Drawing.Size(197, 20)
        Me.txtSelectName.TabIndex = 288
        '
        'txtSelectNo
        '
        Me.txtSelectNo.Enabled = False
        Me.txtSelectNo.Location = New System.Drawing.Point(233, 5)
        Me.txtSelectNo.Name = "txtSelectNo"
        Me.txtSelectNo.Size = New System.Drawing.Size(20, 20)
        Me.txtSelectNo.TabIndex = 290
        Me.txtSelectNo.Visible = False
        '
        'btnName
        '
        Me.btnName.Location = New System.Drawing.Point(2, 2)
        Me.btnName.Name = "btnName"
        Me.btnName.Size = New System.Drawing.Size(52, 23)
        Me.btnName.TabIndex = 287
        Me.btnName.Text = "Name:"
        Me.btnName.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(402, 438)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 362
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnViewDetails
        '
        Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
        Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDetails.Location = New System.Drawing.Point(296, 438)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
        Me.btnViewDetails.TabIndex = 361
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(183, 55)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(72, 21)
        Me.cboCurrency.TabIndex = 364
        '
        'lblOpeningBalance
        '
        Me.lblOpeningBalance.AutoSize = True
        Me.lblOpeningBalance.Location = New System.Drawing.Point(11, 59)
        Me.lblOpeningBalance.Name = "lblOpeningBalance"
        Me.lblOpeningBalance.Size = New System.Drawing.Size(46, 13)
        Me.lblOpeningBalance.TabIndex = 365
        Me.lblOpeningBalance.Text = "Amount:"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(58, 56)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(119, 20)
        Me.txtAmount.TabIndex = 363
        Me.txtAmount.Text = "0.00"
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelAdd
        '
        Me.PanelAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAdd.Controls.Add(Me.txtRate)
        Me.PanelAdd.Controls.Add(Me.txtSelectName)
        Me.PanelAdd.Controls.Add(Me.txtDate)
        Me.PanelAdd.Controls.Add(Me.btnAdd)
        Me.PanelAdd.Controls.Add(Me.cboCurrency)
        Me.PanelAdd.Controls.Add(Me.Label1)
        Me.PanelAdd.Controls.Add(Me.lblOpeningBalance)
        Me.PanelAdd.Controls.Add(Me.btnName)
        Me.PanelAdd.Controls.Add(Me.txtAmount)
        Me.PanelAdd.Controls.Add(Me.txtSelectNo)
        Me.PanelAdd.Location = New System.Drawing.Point(4, 390)
        Me.PanelAdd.Name = "PanelAdd"
        Me.PanelAdd.Size = New System.Drawing.Size(260, 104)
        Me.PanelAdd.TabIndex = 366
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(184, 82)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(67, 15)
        Me.txtRate.TabIndex = 366
        Me.txtRate.TabStop = False
        Me.txtRate.Text = "1.00"
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rBtnFilter)
        Me.GroupBox5.Controls.Add(Me.RbtnSearch)
        Me.GroupBox5.Location = New System.Drawing.Point(5, 38)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(116, 29)
        Me.GroupBox5.TabIndex = 468
        Me.GroupBox5.TabStop = False
        '
        'rBtnFilter
        '
        Me.rBtnFilter.AutoSize = True
        Me.rBtnFilter.Location = New System.Drawing.Point(4, 9)
        Me.rBtnFilter.Name = "rBtnFilter"
        Me.rBtnFilter.Size = New System.Drawing.Size(47, 17)
        Me.rBtnFilter.TabIndex = 1
        Me.rBtnFilter.Text = "Filter"
        Me.rBtnFilter.UseVisualStyleBackColor = True
        '
        'RbtnSearch
        '
        Me.RbtnSearch.AutoSize = True
        Me.RbtnSearch.Checked = True
        Me.RbtnSearch.Location = New System.Drawing.Point(52, 9)
        Me.RbtnSearch.Name = "RbtnSearch"
        Me.RbtnSearch.Size = New System.Drawing.Size(59, 17)
        Me.RbtnSearch.TabIndex = 0
        Me.RbtnSearch.TabStop = True
        Me.RbtnSearch.Text = "Search"
        Me.RbtnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(122, 46)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(440, 20)
        Me.txtSearch.TabIndex = 467
        '
        'PBalance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 498)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.PanelAdd)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "PBalance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelAdd.ResumeLayout(False)
        Me.PanelAdd.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnSupp As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnOrg As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnClients As System.Windows.Forms.RadioButton
    Friend WithEvents txtSelectName As System.Windows.Forms.TextBox
    Friend WithEvents txtSelectNo As System.Windows.Forms.TextBox
    Friend WithEvents btnName As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnViewDetails As System.Windows.Forms.Button
    Friend WithEvents rBtnAll As System.Windows.Forms.RadioButton
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblOpeningBalance As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents PanelAdd As System.Windows.Forms.Panel
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnFilter As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnSearch As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
End Class

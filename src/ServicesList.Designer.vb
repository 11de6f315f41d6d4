<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServicesList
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.btnViewDetails = New System.Windows.Forms.Button
        Me.grd = New System.Windows.Forms.DataGridView
        Me.PanelAdSearch = New System.Windows.Forms.Panel
        Me.lblTotalCost = New System.Windows.Forms.Label
        Me.lblCount = New System.Windows.Forms.Label
        Me.txtExpiredDays = New System.Windows.Forms.TextBox
        Me.ckExpiredIn = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cboNotify = New System.Windows.Forms.ComboBox
        Me.GroupBoxDates = New System.Windows.Forms.GroupBox
        Me.rbtnAllDates = New System.Windows.Forms.RadioButton
        Me.rbtSentDate = New System.Windows.Forms.RadioButton
        Me.rbtnNotifyDate = New System.Windows.Forms.RadioButton
        Me.rbtnExpDate = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.PanelDates = New System.Windows.Forms.Panel
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboClient = New System.Windows.Forms.ComboBox
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.btnExport = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAdSearch.SuspendLayout()
        Me.GroupBoxDates.SuspendLayout()
        Me.PanelDates.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(777, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 17)
        Me.Label1.TabIndex = 374
        Me.Label1.Text = "Advanced Search"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(375, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(189, 24)
        Me.lblTitle.TabIndex = 317
        Me.lblTitle.Text = "Recurring Services"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 367
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 28)
        Me.Panel1.TabIndex = 368
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(46, 35)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(703, 20)
        Me.txtSearch.TabIndex = 370
        '
        'btnViewDetails
        '
        Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
        Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDetails.Location = New System.Drawing.Point(754, 570)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
        Me.btnViewDetails.TabIndex = 365
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grd.DefaultCellStyle = DataGridViewCellStyle2
        Me.grd.Location = New System.Drawing.Point(3, 58)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(746, 565)
        Me.grd.TabIndex = 366
        '
        'PanelAdSearch
        '
        Me.PanelAdSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelAdSearch.Controls.Add(Me.lblTotalCost)
        Me.PanelAdSearch.Controls.Add(Me.lblCount)
        Me.PanelAdSearch.Controls.Add(Me.txtExpiredDays)
        Me.PanelAdSearch.Controls.Add(Me.ckExpiredIn)
        Me.PanelAdSearch.Controls.Add(Me.Label7)
        Me.PanelAdSearch.Controls.Add(Me.cboNotify)
        Me.PanelAdSearch.Controls.Add(Me.GroupBoxDates)
        Me.PanelAdSearch.Controls.Add(Me.Label6)
        Me.PanelAdSearch.Controls.Add(Me.cboCategory)
        Me.PanelAdSearch.Controls.Add(Me.Label5)
        Me.PanelAdSearch.Controls.Add(Me.cboType)
        Me.PanelAdSearch.Controls.Add(Me.PanelDates)
        Me.PanelAdSearch.Controls.Add(Me.Label3)
        Me.PanelAdSearch.Controls.Add(Me.Label2)
        Me.PanelAdSearch.Controls.Add(Me.cboClient)
        Me.PanelAdSearch.Controls.Add(Me.cboStatus)
        Me.PanelAdSearch.Location = New System.Drawing.Point(755, 58)
        Me.PanelAdSearch.Name = "PanelAdSearch"
        Me.PanelAdSearch.Size = New System.Drawing.Size(187, 508)
        Me.PanelAdSearch.TabIndex = 369
        '
        'lblTotalCost
        '
        Me.lblTotalCost.AutoSize = True
        Me.lblTotalCost.Location = New System.Drawing.Point(3, 441)
        Me.lblTotalCost.Name = "lblTotalCost"
        Me.lblTotalCost.Size = New System.Drawing.Size(58, 13)
        Me.lblTotalCost.TabIndex = 464
        Me.lblTotalCost.Text = "Total: 0.00"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(5, 488)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(47, 13)
        Me.lblCount.TabIndex = 463
        Me.lblCount.Text = "Count: 0"
        '
        'txtExpiredDays
        '
        Me.txtExpiredDays.Enabled = False
        Me.txtExpiredDays.Location = New System.Drawing.Point(111, 284)
        Me.txtExpiredDays.Name = "txtExpiredDays"
        Me.txtExpiredDays.Size = New System.Drawing.Size(35, 20)
        Me.txtExpiredDays.TabIndex = 462
        Me.txtExpiredDays.Text = "0"
        Me.txtExpiredDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckExpiredIn
        '
        Me.ckExpiredIn.AutoSize = True
        Me.ckExpiredIn.Location = New System.Drawing.Point(41, 285)
        Me.ckExpiredIn.Name = "ckExpiredIn"
        Me.ckExpiredIn.Size = New System.Drawing.Size(139, 17)
        Me.ckExpiredIn.TabIndex = 461
        Me.ckExpiredIn.Text = "Expired In              Days"
        Me.ckExpiredIn.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 245)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 460
        Me.Label7.Text = "Notify"
        '
        'cboNotify
        '
        Me.cboNotify.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNotify.FormattingEnabled = True
        Me.cboNotify.Location = New System.Drawing.Point(58, 241)
        Me.cboNotify.Name = "cboNotify"
        Me.cboNotify.Size = New System.Drawing.Size(121, 21)
        Me.cboNotify.TabIndex = 459
        '
        'GroupBoxDates
        '
        Me.GroupBoxDates.Controls.Add(Me.rbtnAllDates)
        Me.GroupBoxDates.Controls.Add(Me.rbtSentDate)
        Me.GroupBoxDates.Controls.Add(Me.rbtnNotifyDate)
        Me.GroupBoxDates.Controls.Add(Me.rbtnExpDate)
        Me.GroupBoxDates.Location = New System.Drawing.Point(3, 9)
        Me.GroupBoxDates.Name = "GroupBoxDates"
        Me.GroupBoxDates.Size = New System.Drawing.Size(181, 59)
        Me.GroupBoxDates.TabIndex = 454
        Me.GroupBoxDates.TabStop = False
        Me.GroupBoxDates.Text = "Dates"
        '
        'rbtnAllDates
        '
        Me.rbtnAllDates.AutoSize = True
        Me.rbtnAllDates.Checked = True
        Me.rbtnAllDates.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnAllDates.Location = New System.Drawing.Point(67, 13)
        Me.rbtnAllDates.Name = "rbtnAllDates"
        Me.rbtnAllDates.Size = New System.Drawing.Size(36, 17)
        Me.rbtnAllDates.TabIndex = 1
        Me.rbtnAllDates.TabStop = True
        Me.rbtnAllDates.Text = "All"
        Me.rbtnAllDates.UseVisualStyleBackColor = True
        '
        'rbtSentDate
        '
        Me.rbtSentDate.AutoSize = True
        Me.rbtSentDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtSentDate.Location = New System.Drawing.Point(126, 36)
        Me.rbtSentDate.Name = "rbtSentDate"
        Me.rbtSentDate.Size = New System.Drawing.Size(47, 17)
        Me.rbtSentDate.TabIndex = 3
        Me.rbtSentDate.Text = "Sent"
        Me.rbtSentDate.UseVisualStyleBackColor = True
        '
        'rbtnNotifyDate
        '
        Me.rbtnNotifyDate.AutoSize = True
        Me.rbtnNotifyDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnNotifyDate.Location = New System.Drawing.Point(67, 36)
        Me.rbtnNotifyDate.Name = "rbtnNotifyDate"
        Me.rbtnNotifyDate.Size = New System.Drawing.Size(52, 17)
        Me.rbtnNotifyDate.TabIndex = 2
        Me.rbtnNotifyDate.Text = "Notify"
        Me.rbtnNotifyDate.UseVisualStyleBackColor = True
        '
        'rbtnExpDate
        '
        Me.rbtnExpDate.AutoSize = True
        Me.rbtnExpDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnExpDate.Location = New System.Drawing.Point(8, 36)
        Me.rbtnExpDate.Name = "rbtnExpDate"
        Me.rbtnExpDate.Size = New System.Drawing.Size(53, 17)
        Me.rbtnExpDate.TabIndex = 1
        Me.rbtnExpDate.Text = "Expiry"
        Me.rbtnExpDate.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 191)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 458
        Me.Label6.Text = "Category"
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(59, 187)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(121, 21)
        Me.cboCategory.TabIndex = 457
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(26, 164)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 456
        Me.Label5.Text = "Type"
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(59, 160)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(121, 21)
        Me.cboType.TabIndex = 455
        '
        'PanelDates
        '
        Me.PanelDates.Controls.Add(Me.DateTimePicker1)
        Me.PanelDates.Controls.Add(Me.DateTimePicker2)
        Me.PanelDates.Controls.Add(Me.Label4)
        Me.PanelDates.Controls.Add(Me.lblDate)
        Me.PanelDates.Enabled = False
        Me.PanelDates.Location = New System.Drawing.Point(2, 74)
        Me.PanelDates.Name = "PanelDates"
        Me.PanelDates.Size = New System.Drawing.Size(181, 51)
        Me.PanelDates.TabIndex = 454
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MMM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(66, 4)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(111, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MMM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(66, 26)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(111, 20)
        Me.DateTimePicker2.TabIndex = 251
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(39, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 16)
        Me.Label4.TabIndex = 252
        Me.Label4.Text = "To:"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(22, 6)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(42, 16)
        Me.lblDate.TabIndex = 248
        Me.lblDate.Text = "From:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(24, 218)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 288
        Me.Label3.Text = "Client"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 287
        Me.Label2.Text = "Status"
        '
        'cboClient
        '
        Me.cboClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClient.FormattingEnabled = True
        Me.cboClient.Location = New System.Drawing.Point(58, 214)
        Me.cboClient.Name = "cboClient"
        Me.cboClient.Size = New System.Drawing.Size(121, 21)
        Me.cboClient.TabIndex = 286
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(58, 133)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(121, 21)
        Me.cboStatus.TabIndex = 285
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(821, 570)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 473
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 465
        Me.Label8.Text = "Search:"
        '
        'ServicesList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.PanelAdSearch)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.grd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ServicesList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAdSearch.ResumeLayout(False)
        Me.PanelAdSearch.PerformLayout()
        Me.GroupBoxDates.ResumeLayout(False)
        Me.GroupBoxDates.PerformLayout()
        Me.PanelDates.ResumeLayout(False)
        Me.PanelDates.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnViewDetails As System.Windows.Forms.Button
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents PanelAdSearch As System.Windows.Forms.Panel
    Friend WithEvents cboClient As System.Windows.Forms.ComboBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanelDates As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents rbtnAllDates As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxDates As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnNotifyDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnExpDate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtSentDate As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboNotify As System.Windows.Forms.ComboBox
    Friend WithEvents ckExpiredIn As System.Windows.Forms.CheckBox
    Friend WithEvents txtExpiredDays As System.Windows.Forms.TextBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblTotalCost As System.Windows.Forms.Label
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class

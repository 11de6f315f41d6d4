<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SalesProfitDisc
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
        Me.lblProductType = New System.Windows.Forms.Label
        Me.cboProdType = New System.Windows.Forms.ComboBox
        Me.dtpDateFrom = New System.Windows.Forms.DateTimePicker
        Me.lblFromDate = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpDateTo = New System.Windows.Forms.DateTimePicker
        Me.txtDisc = New System.Windows.Forms.TextBox
        Me.txtProfit = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.grd = New System.Windows.Forms.DataGridView
        Me.btnAdd = New System.Windows.Forms.Button
        Me.ckTaxable = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtId = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtpToDateView = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpFromDateView = New System.Windows.Forms.DateTimePicker
        Me.btnViewDetails = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtnView = New System.Windows.Forms.RadioButton
        Me.rbtnEdit = New System.Windows.Forms.RadioButton
        Me.PanelEdit = New System.Windows.Forms.Panel
        Me.PanelView = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbtnDetails = New System.Windows.Forms.RadioButton
        Me.rbtnSummary = New System.Windows.Forms.RadioButton
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblTotalRecords = New System.Windows.Forms.Label
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.PanelEdit.SuspendLayout()
        Me.PanelView.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProductType
        '
        Me.lblProductType.AutoSize = True
        Me.lblProductType.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.lblProductType.Location = New System.Drawing.Point(5, 6)
        Me.lblProductType.Name = "lblProductType"
        Me.lblProductType.Size = New System.Drawing.Size(40, 17)
        Me.lblProductType.TabIndex = 47
        Me.lblProductType.Text = "Type"
        Me.lblProductType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboProdType
        '
        Me.cboProdType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProdType.FormattingEnabled = True
        Me.cboProdType.Location = New System.Drawing.Point(46, 5)
        Me.cboProdType.Name = "cboProdType"
        Me.cboProdType.Size = New System.Drawing.Size(144, 21)
        Me.cboProdType.TabIndex = 46
        '
        'dtpDateFrom
        '
        Me.dtpDateFrom.CustomFormat = "dd/MMM/yyyy"
        Me.dtpDateFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateFrom.Location = New System.Drawing.Point(267, 6)
        Me.dtpDateFrom.Name = "dtpDateFrom"
        Me.dtpDateFrom.Size = New System.Drawing.Size(110, 20)
        Me.dtpDateFrom.TabIndex = 48
        '
        'lblFromDate
        '
        Me.lblFromDate.AutoSize = True
        Me.lblFromDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.lblFromDate.Location = New System.Drawing.Point(193, 7)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(74, 17)
        Me.lblFromDate.TabIndex = 49
        Me.lblFromDate.Text = "From Date"
        Me.lblFromDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(205, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 17)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "To Date"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpDateTo
        '
        Me.dtpDateTo.CustomFormat = "dd/MMM/yyyy"
        Me.dtpDateTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateTo.Location = New System.Drawing.Point(267, 32)
        Me.dtpDateTo.Name = "dtpDateTo"
        Me.dtpDateTo.Size = New System.Drawing.Size(110, 20)
        Me.dtpDateTo.TabIndex = 50
        '
        'txtDisc
        '
        Me.txtDisc.Location = New System.Drawing.Point(432, 3)
        Me.txtDisc.Name = "txtDisc"
        Me.txtDisc.Size = New System.Drawing.Size(60, 20)
        Me.txtDisc.TabIndex = 52
        Me.txtDisc.Text = "0.00"
        Me.txtDisc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtProfit
        '
        Me.txtProfit.Location = New System.Drawing.Point(432, 32)
        Me.txtProfit.Name = "txtProfit"
        Me.txtProfit.Size = New System.Drawing.Size(60, 20)
        Me.txtProfit.TabIndex = 53
        Me.txtProfit.Text = "0.00"
        Me.txtProfit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtProfit.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(377, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Profit %"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(383, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 17)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Disc %"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Location = New System.Drawing.Point(2, 61)
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(781, 348)
        Me.grd.TabIndex = 56
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(494, 2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 57
        Me.btnAdd.Text = "Add"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'ckTaxable
        '
        Me.ckTaxable.AutoSize = True
        Me.ckTaxable.Location = New System.Drawing.Point(46, 34)
        Me.ckTaxable.Name = "ckTaxable"
        Me.ckTaxable.Size = New System.Drawing.Size(64, 17)
        Me.ckTaxable.TabIndex = 58
        Me.ckTaxable.Text = "Taxable"
        Me.ckTaxable.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.ForeColor = System.Drawing.Color.Blue
        Me.btnSave.Location = New System.Drawing.Point(494, 31)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 59
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        Me.btnSave.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.ForeColor = System.Drawing.Color.Red
        Me.btnCancel.Location = New System.Drawing.Point(578, 31)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 60
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        '
        'txtId
        '
        Me.txtId.Location = New System.Drawing.Point(130, 33)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(60, 20)
        Me.txtId.TabIndex = 61
        Me.txtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtId.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(107, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 17)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "To Date"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpToDateView
        '
        Me.dtpToDateView.CustomFormat = "dd/MMM/yyyy"
        Me.dtpToDateView.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpToDateView.Location = New System.Drawing.Point(169, 32)
        Me.dtpToDateView.Name = "dtpToDateView"
        Me.dtpToDateView.Size = New System.Drawing.Size(110, 20)
        Me.dtpToDateView.TabIndex = 64
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(95, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 17)
        Me.Label5.TabIndex = 63
        Me.Label5.Text = "From Date"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpFromDateView
        '
        Me.dtpFromDateView.CustomFormat = "dd/MMM/yyyy"
        Me.dtpFromDateView.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFromDateView.Location = New System.Drawing.Point(169, 6)
        Me.dtpFromDateView.Name = "dtpFromDateView"
        Me.dtpFromDateView.Size = New System.Drawing.Size(110, 20)
        Me.dtpFromDateView.TabIndex = 62
        '
        'btnViewDetails
        '
        Me.btnViewDetails.BackgroundImage = My.Resources.Resources.View
        Me.btnViewDetails.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnViewDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnViewDetails.Location = New System.Drawing.Point(286, 1)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
        Me.btnViewDetails.TabIndex = 394
        Me.btnViewDetails.Text = "&View"
        Me.btnViewDetails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Image = My.Resources.Resources.Export
        Me.btnExport.Location = New System.Drawing.Point(427, 1)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(57, 57)
        Me.btnExport.TabIndex = 504
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        Me.btnExport.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtnView)
        Me.GroupBox1.Controls.Add(Me.rbtnEdit)
        Me.GroupBox1.Location = New System.Drawing.Point(2, -4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(106, 61)
        Me.GroupBox1.TabIndex = 505
        Me.GroupBox1.TabStop = False
        '
        'rbtnView
        '
        Me.rbtnView.AutoSize = True
        Me.rbtnView.Location = New System.Drawing.Point(11, 35)
        Me.rbtnView.Name = "rbtnView"
        Me.rbtnView.Size = New System.Drawing.Size(78, 17)
        Me.rbtnView.TabIndex = 1
        Me.rbtnView.Text = "View Mode"
        Me.rbtnView.UseVisualStyleBackColor = True
        '
        'rbtnEdit
        '
        Me.rbtnEdit.AutoSize = True
        Me.rbtnEdit.Checked = True
        Me.rbtnEdit.Location = New System.Drawing.Point(11, 12)
        Me.rbtnEdit.Name = "rbtnEdit"
        Me.rbtnEdit.Size = New System.Drawing.Size(73, 17)
        Me.rbtnEdit.TabIndex = 0
        Me.rbtnEdit.TabStop = True
        Me.rbtnEdit.Text = "Edit Mode"
        Me.rbtnEdit.UseVisualStyleBackColor = True
        '
        'PanelEdit
        '
        Me.PanelEdit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelEdit.Controls.Add(Me.cboProdType)
        Me.PanelEdit.Controls.Add(Me.lblProductType)
        Me.PanelEdit.Controls.Add(Me.dtpDateFrom)
        Me.PanelEdit.Controls.Add(Me.lblFromDate)
        Me.PanelEdit.Controls.Add(Me.dtpDateTo)
        Me.PanelEdit.Controls.Add(Me.Label1)
        Me.PanelEdit.Controls.Add(Me.txtDisc)
        Me.PanelEdit.Controls.Add(Me.txtProfit)
        Me.PanelEdit.Controls.Add(Me.txtId)
        Me.PanelEdit.Controls.Add(Me.Label2)
        Me.PanelEdit.Controls.Add(Me.btnCancel)
        Me.PanelEdit.Controls.Add(Me.Label3)
        Me.PanelEdit.Controls.Add(Me.btnSave)
        Me.PanelEdit.Controls.Add(Me.btnAdd)
        Me.PanelEdit.Controls.Add(Me.ckTaxable)
        Me.PanelEdit.Location = New System.Drawing.Point(111, 1)
        Me.PanelEdit.Name = "PanelEdit"
        Me.PanelEdit.Size = New System.Drawing.Size(671, 57)
        Me.PanelEdit.TabIndex = 506
        '
        'PanelView
        '
        Me.PanelView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelView.Controls.Add(Me.GroupBox2)
        Me.PanelView.Controls.Add(Me.dtpFromDateView)
        Me.PanelView.Controls.Add(Me.Label5)
        Me.PanelView.Controls.Add(Me.dtpToDateView)
        Me.PanelView.Controls.Add(Me.btnExport)
        Me.PanelView.Controls.Add(Me.Label4)
        Me.PanelView.Controls.Add(Me.btnViewDetails)
        Me.PanelView.Enabled = False
        Me.PanelView.Location = New System.Drawing.Point(1, 412)
        Me.PanelView.Name = "PanelView"
        Me.PanelView.Size = New System.Drawing.Size(491, 61)
        Me.PanelView.TabIndex = 507
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtnDetails)
        Me.GroupBox2.Controls.Add(Me.rbtnSummary)
        Me.GroupBox2.Location = New System.Drawing.Point(3, -2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(88, 54)
        Me.GroupBox2.TabIndex = 506
        Me.GroupBox2.TabStop = False
        '
        'rbtnDetails
        '
        Me.rbtnDetails.AutoSize = True
        Me.rbtnDetails.Location = New System.Drawing.Point(11, 34)
        Me.rbtnDetails.Name = "rbtnDetails"
        Me.rbtnDetails.Size = New System.Drawing.Size(57, 17)
        Me.rbtnDetails.TabIndex = 1
        Me.rbtnDetails.Text = "Details"
        Me.rbtnDetails.UseVisualStyleBackColor = True
        '
        'rbtnSummary
        '
        Me.rbtnSummary.AutoSize = True
        Me.rbtnSummary.Checked = True
        Me.rbtnSummary.Location = New System.Drawing.Point(11, 11)
        Me.rbtnSummary.Name = "rbtnSummary"
        Me.rbtnSummary.Size = New System.Drawing.Size(68, 17)
        Me.rbtnSummary.TabIndex = 0
        Me.rbtnSummary.TabStop = True
        Me.rbtnSummary.Text = "Summary"
        Me.rbtnSummary.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(725, 416)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 508
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblTotalRecords
        '
        Me.lblTotalRecords.AutoSize = True
        Me.lblTotalRecords.Location = New System.Drawing.Point(561, 414)
        Me.lblTotalRecords.Name = "lblTotalRecords"
        Me.lblTotalRecords.Size = New System.Drawing.Size(86, 13)
        Me.lblTotalRecords.TabIndex = 509
        Me.lblTotalRecords.Text = "Total Records: 0"
        '
        'SalesProfitDisc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 475)
        Me.Controls.Add(Me.lblTotalRecords)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.PanelView)
        Me.Controls.Add(Me.PanelEdit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grd)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SalesProfitDisc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sales Profit Disc"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelEdit.ResumeLayout(False)
        Me.PanelEdit.PerformLayout()
        Me.PanelView.ResumeLayout(False)
        Me.PanelView.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProductType As System.Windows.Forms.Label
    Friend WithEvents cboProdType As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDateFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDateTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDisc As System.Windows.Forms.TextBox
    Friend WithEvents txtProfit As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents ckTaxable As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpToDateView As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpFromDateView As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnViewDetails As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnView As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnEdit As System.Windows.Forms.RadioButton
    Friend WithEvents PanelEdit As System.Windows.Forms.Panel
    Friend WithEvents PanelView As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnDetails As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSummary As System.Windows.Forms.RadioButton
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblTotalRecords As System.Windows.Forms.Label
End Class

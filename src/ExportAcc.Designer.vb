<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportAcc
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
    Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
    Me.lblDate = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
    Me.Label3 = New System.Windows.Forms.Label
    Me.Label7 = New System.Windows.Forms.Label
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.btnExport = New System.Windows.Forms.Button
    Me.DataGridView1 = New System.Windows.Forms.DataGridView
    Me.btnClose = New System.Windows.Forms.Button
    Me.lblRecord = New System.Windows.Forms.Label
    Me.btnViewExported = New System.Windows.Forms.Button
    Me.ckBxSales = New System.Windows.Forms.CheckBox
    Me.ckBxPurchase = New System.Windows.Forms.CheckBox
    Me.ckBxReturns = New System.Windows.Forms.CheckBox
    Me.ckBxReceipt = New System.Windows.Forms.CheckBox
    Me.ckBxPayments = New System.Windows.Forms.CheckBox
    Me.Panel2 = New System.Windows.Forms.Panel
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.RbtnExcel = New System.Windows.Forms.RadioButton
    Me.RbtnDBF = New System.Windows.Forms.RadioButton
    Me.btnExpSynapse = New System.Windows.Forms.Button
    Me.grd = New System.Windows.Forms.DataGridView
    Me.btnViewExp = New System.Windows.Forms.Button
    Me.Button1 = New System.Windows.Forms.Button
    Me.btnBefore = New System.Windows.Forms.Button
    Me.btnAfter = New System.Windows.Forms.Button
    Me.txtDB = New System.Windows.Forms.TextBox
    Me.Button2 = New System.Windows.Forms.Button
    Me.Panel1.SuspendLayout()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel2.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'DateTimePicker1
    '
    Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
    Me.DateTimePicker1.Location = New System.Drawing.Point(36, 23)
    Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
    Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
    Me.DateTimePicker1.Name = "DateTimePicker1"
    Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
    Me.DateTimePicker1.TabIndex = 328
    '
    'lblDate
    '
    Me.lblDate.AutoSize = True
    Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDate.Location = New System.Drawing.Point(0, 26)
    Me.lblDate.Name = "lblDate"
    Me.lblDate.Size = New System.Drawing.Size(36, 13)
    Me.lblDate.TabIndex = 329
    Me.lblDate.Text = "From :"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(9, 53)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(26, 13)
    Me.Label1.TabIndex = 331
    Me.Label1.Text = "To :"
    '
    'DateTimePicker2
    '
    Me.DateTimePicker2.CustomFormat = "dd/MM/yyyy"
    Me.DateTimePicker2.Location = New System.Drawing.Point(36, 49)
    Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
    Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
    Me.DateTimePicker2.Name = "DateTimePicker2"
    Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.DateTimePicker2.Size = New System.Drawing.Size(185, 20)
    Me.DateTimePicker2.TabIndex = 330
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(83, 5)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(85, 13)
    Me.Label3.TabIndex = 332
    Me.Label3.Text = "Requested Date"
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(324, 1)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(189, 26)
    Me.Label7.TabIndex = 333
    Me.Label7.Text = "Export Accounting"
    '
    'Panel1
    '
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel1.Controls.Add(Me.Label7)
    Me.Panel1.Location = New System.Drawing.Point(1, 1)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(841, 31)
    Me.Panel1.TabIndex = 334
    '
    'btnExport
    '
    Me.btnExport.Image = My.Resources.Resources.Exprt
    Me.btnExport.Location = New System.Drawing.Point(6, 177)
    Me.btnExport.Name = "btnExport"
    Me.btnExport.Size = New System.Drawing.Size(65, 70)
    Me.btnExport.TabIndex = 335
    Me.btnExport.Text = "Export To Account"
    Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnExport.UseVisualStyleBackColor = True
    '
    'DataGridView1
    '
    Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridView1.Location = New System.Drawing.Point(6, 38)
    Me.DataGridView1.Name = "DataGridView1"
    Me.DataGridView1.ReadOnly = True
    Me.DataGridView1.Size = New System.Drawing.Size(600, 319)
    Me.DataGridView1.TabIndex = 336
    '
    'btnClose
    '
    Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnClose.Image = My.Resources.Resources.Quit
    Me.btnClose.Location = New System.Drawing.Point(777, 477)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(57, 57)
    Me.btnClose.TabIndex = 337
    Me.btnClose.Text = "&Close"
    Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnClose.UseVisualStyleBackColor = True
    '
    'lblRecord
    '
    Me.lblRecord.AutoSize = True
    Me.lblRecord.Location = New System.Drawing.Point(312, 364)
    Me.lblRecord.Name = "lblRecord"
    Me.lblRecord.Size = New System.Drawing.Size(42, 13)
    Me.lblRecord.TabIndex = 338
    Me.lblRecord.Text = "Record"
    '
    'btnViewExported
    '
    Me.btnViewExported.Image = My.Resources.Resources.View
    Me.btnViewExported.Location = New System.Drawing.Point(153, 177)
    Me.btnViewExported.Name = "btnViewExported"
    Me.btnViewExported.Size = New System.Drawing.Size(67, 70)
    Me.btnViewExported.TabIndex = 339
    Me.btnViewExported.Text = "View Exported"
    Me.btnViewExported.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnViewExported.UseVisualStyleBackColor = True
    '
    'ckBxSales
    '
    Me.ckBxSales.AutoSize = True
    Me.ckBxSales.Checked = True
    Me.ckBxSales.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ckBxSales.Location = New System.Drawing.Point(14, 92)
    Me.ckBxSales.Name = "ckBxSales"
    Me.ckBxSales.Size = New System.Drawing.Size(52, 17)
    Me.ckBxSales.TabIndex = 340
    Me.ckBxSales.Text = "Sales"
    Me.ckBxSales.UseVisualStyleBackColor = True
    '
    'ckBxPurchase
    '
    Me.ckBxPurchase.AutoSize = True
    Me.ckBxPurchase.Checked = True
    Me.ckBxPurchase.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ckBxPurchase.Location = New System.Drawing.Point(14, 115)
    Me.ckBxPurchase.Name = "ckBxPurchase"
    Me.ckBxPurchase.Size = New System.Drawing.Size(76, 17)
    Me.ckBxPurchase.TabIndex = 341
    Me.ckBxPurchase.Text = "Purchases"
    Me.ckBxPurchase.UseVisualStyleBackColor = True
    '
    'ckBxReturns
    '
    Me.ckBxReturns.AutoSize = True
    Me.ckBxReturns.Checked = True
    Me.ckBxReturns.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ckBxReturns.Location = New System.Drawing.Point(14, 138)
    Me.ckBxReturns.Name = "ckBxReturns"
    Me.ckBxReturns.Size = New System.Drawing.Size(63, 17)
    Me.ckBxReturns.TabIndex = 342
    Me.ckBxReturns.Text = "Returns"
    Me.ckBxReturns.UseVisualStyleBackColor = True
    '
    'ckBxReceipt
    '
    Me.ckBxReceipt.AutoSize = True
    Me.ckBxReceipt.Checked = True
    Me.ckBxReceipt.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ckBxReceipt.Location = New System.Drawing.Point(148, 92)
    Me.ckBxReceipt.Name = "ckBxReceipt"
    Me.ckBxReceipt.Size = New System.Drawing.Size(68, 17)
    Me.ckBxReceipt.TabIndex = 343
    Me.ckBxReceipt.Text = "Receipts"
    Me.ckBxReceipt.UseVisualStyleBackColor = True
    '
    'ckBxPayments
    '
    Me.ckBxPayments.AutoSize = True
    Me.ckBxPayments.Checked = True
    Me.ckBxPayments.CheckState = System.Windows.Forms.CheckState.Checked
    Me.ckBxPayments.Location = New System.Drawing.Point(148, 115)
    Me.ckBxPayments.Name = "ckBxPayments"
    Me.ckBxPayments.Size = New System.Drawing.Size(72, 17)
    Me.ckBxPayments.TabIndex = 344
    Me.ckBxPayments.Text = "Payments"
    Me.ckBxPayments.UseVisualStyleBackColor = True
    '
    'Panel2
    '
    Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel2.Controls.Add(Me.GroupBox1)
    Me.Panel2.Controls.Add(Me.ckBxPayments)
    Me.Panel2.Controls.Add(Me.btnViewExported)
    Me.Panel2.Controls.Add(Me.ckBxSales)
    Me.Panel2.Controls.Add(Me.ckBxReceipt)
    Me.Panel2.Controls.Add(Me.ckBxPurchase)
    Me.Panel2.Controls.Add(Me.ckBxReturns)
    Me.Panel2.Controls.Add(Me.btnExport)
    Me.Panel2.Controls.Add(Me.DateTimePicker1)
    Me.Panel2.Controls.Add(Me.Label3)
    Me.Panel2.Controls.Add(Me.DateTimePicker2)
    Me.Panel2.Controls.Add(Me.Label1)
    Me.Panel2.Controls.Add(Me.lblDate)
    Me.Panel2.Location = New System.Drawing.Point(612, 38)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(230, 256)
    Me.Panel2.TabIndex = 345
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.RbtnExcel)
    Me.GroupBox1.Controls.Add(Me.RbtnDBF)
    Me.GroupBox1.Location = New System.Drawing.Point(74, 172)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(76, 76)
    Me.GroupBox1.TabIndex = 345
    Me.GroupBox1.TabStop = False
    '
    'RbtnExcel
    '
    Me.RbtnExcel.AutoSize = True
    Me.RbtnExcel.Checked = True
    Me.RbtnExcel.Location = New System.Drawing.Point(7, 16)
    Me.RbtnExcel.Name = "RbtnExcel"
    Me.RbtnExcel.Size = New System.Drawing.Size(51, 17)
    Me.RbtnExcel.TabIndex = 1
    Me.RbtnExcel.TabStop = True
    Me.RbtnExcel.Text = "Excel"
    Me.RbtnExcel.UseVisualStyleBackColor = True
    '
    'RbtnDBF
    '
    Me.RbtnDBF.AutoSize = True
    Me.RbtnDBF.Location = New System.Drawing.Point(7, 46)
    Me.RbtnDBF.Name = "RbtnDBF"
    Me.RbtnDBF.Size = New System.Drawing.Size(46, 17)
    Me.RbtnDBF.TabIndex = 0
    Me.RbtnDBF.Text = "DBF"
    Me.RbtnDBF.UseVisualStyleBackColor = True
    '
    'btnExpSynapse
    '
    Me.btnExpSynapse.Location = New System.Drawing.Point(315, 545)
    Me.btnExpSynapse.Name = "btnExpSynapse"
    Me.btnExpSynapse.Size = New System.Drawing.Size(111, 23)
    Me.btnExpSynapse.TabIndex = 346
    Me.btnExpSynapse.Text = "Export To Synapse"
    Me.btnExpSynapse.UseVisualStyleBackColor = True
    Me.btnExpSynapse.Visible = False
    '
    'grd
    '
    Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grd.Location = New System.Drawing.Point(6, 383)
    Me.grd.Name = "grd"
    Me.grd.ReadOnly = True
    Me.grd.Size = New System.Drawing.Size(600, 151)
    Me.grd.TabIndex = 347
    '
    'btnViewExp
    '
    Me.btnViewExp.Location = New System.Drawing.Point(432, 540)
    Me.btnViewExp.Name = "btnViewExp"
    Me.btnViewExp.Size = New System.Drawing.Size(119, 29)
    Me.btnViewExp.TabIndex = 348
    Me.btnViewExp.Text = "View Export Synapse"
    Me.btnViewExp.UseVisualStyleBackColor = True
    Me.btnViewExp.Visible = False
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(562, 543)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(129, 23)
    Me.Button1.TabIndex = 349
    Me.Button1.Text = "Select Data From KSA"
    Me.Button1.UseVisualStyleBackColor = True
    Me.Button1.Visible = False
    '
    'btnBefore
    '
    Me.btnBefore.Location = New System.Drawing.Point(7, 540)
    Me.btnBefore.Name = "btnBefore"
    Me.btnBefore.Size = New System.Drawing.Size(92, 29)
    Me.btnBefore.TabIndex = 350
    Me.btnBefore.Text = "Before"
    Me.btnBefore.UseVisualStyleBackColor = True
    Me.btnBefore.Visible = False
    '
    'btnAfter
    '
    Me.btnAfter.Location = New System.Drawing.Point(105, 540)
    Me.btnAfter.Name = "btnAfter"
    Me.btnAfter.Size = New System.Drawing.Size(92, 29)
    Me.btnAfter.TabIndex = 351
    Me.btnAfter.Text = "After"
    Me.btnAfter.UseVisualStyleBackColor = True
    Me.btnAfter.Visible = False
    '
    'txtDB
    '
    Me.txtDB.Location = New System.Drawing.Point(203, 545)
    Me.txtDB.Name = "txtDB"
    Me.txtDB.Size = New System.Drawing.Size(100, 20)
    Me.txtDB.TabIndex = 352
    Me.txtDB.Visible = False
    '
    'Button2
    '
    Me.Button2.Location = New System.Drawing.Point(612, 309)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(182, 31)
    Me.Button2.TabIndex = 353
    Me.Button2.Text = "Export Suppliers List to QuickBook"
    Me.Button2.UseVisualStyleBackColor = True
    '
    'ExportAcc
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(843, 582)
    Me.ControlBox = False
    Me.Controls.Add(Me.Button2)
    Me.Controls.Add(Me.txtDB)
    Me.Controls.Add(Me.btnAfter)
    Me.Controls.Add(Me.btnBefore)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.btnViewExp)
    Me.Controls.Add(Me.grd)
    Me.Controls.Add(Me.btnExpSynapse)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.lblRecord)
    Me.Controls.Add(Me.btnClose)
    Me.Controls.Add(Me.DataGridView1)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Name = "ExportAcc"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
  Friend WithEvents lblDate As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents btnExport As System.Windows.Forms.Button
  Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
  Friend WithEvents btnClose As System.Windows.Forms.Button
  Friend WithEvents lblRecord As System.Windows.Forms.Label
  Friend WithEvents btnViewExported As System.Windows.Forms.Button
  Friend WithEvents ckBxPurchase As System.Windows.Forms.CheckBox
  Friend WithEvents ckBxReturns As System.Windows.Forms.CheckBox
  Friend WithEvents ckBxReceipt As System.Windows.Forms.CheckBox
  Friend WithEvents ckBxPayments As System.Windows.Forms.CheckBox
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents ckBxSales As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents RbtnExcel As System.Windows.Forms.RadioButton
  Friend WithEvents RbtnDBF As System.Windows.Forms.RadioButton
  Friend WithEvents btnExpSynapse As System.Windows.Forms.Button
  Friend WithEvents grd As System.Windows.Forms.DataGridView
  Friend WithEvents btnViewExp As System.Windows.Forms.Button
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents btnBefore As System.Windows.Forms.Button
  Friend WithEvents btnAfter As System.Windows.Forms.Button
  Friend WithEvents txtDB As System.Windows.Forms.TextBox
  Friend WithEvents Button2 As System.Windows.Forms.Button
End Class

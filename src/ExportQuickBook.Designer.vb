<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportQuickBook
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
        Me.grdSalesCash = New System.Windows.Forms.DataGridView
        Me.grdCom = New System.Windows.Forms.DataGridView
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblDateInv = New System.Windows.Forms.Label
        Me.lblPurchInv = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RbtnExported = New System.Windows.Forms.RadioButton
        Me.RbtnNotExported = New System.Windows.Forms.RadioButton
        Me.btnRelease = New System.Windows.Forms.Button
        Me.ckBxSelectAllDates = New System.Windows.Forms.CheckBox
        Me.ckBxSelectAllPurchases = New System.Windows.Forms.CheckBox
        Me.grdSalesD = New System.Windows.Forms.DataGridView
        Me.grdSalesS = New System.Windows.Forms.DataGridView
        Me.grdSalesCredit = New System.Windows.Forms.DataGridView
        Me.ckBxSelectAllCreditInv = New System.Windows.Forms.CheckBox
        Me.lblCreditInv = New System.Windows.Forms.Label
        CType(Me.grdSalesCash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdSalesD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSalesS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSalesCredit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdSalesCash
        '
        Me.grdSalesCash.AllowUserToAddRows = False
        Me.grdSalesCash.AllowUserToDeleteRows = False
        Me.grdSalesCash.AllowUserToResizeRows = False
        Me.grdSalesCash.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSalesCash.Location = New System.Drawing.Point(7, 54)
        Me.grdSalesCash.MultiSelect = False
        Me.grdSalesCash.Name = "grdSalesCash"
        Me.grdSalesCash.RowHeadersVisible = False
        Me.grdSalesCash.Size = New System.Drawing.Size(395, 312)
        Me.grdSalesCash.TabIndex = 0
        '
        'grdCom
        '
        Me.grdCom.AllowUserToAddRows = False
        Me.grdCom.AllowUserToDeleteRows = False
        Me.grdCom.AllowUserToResizeRows = False
        Me.grdCom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCom.Location = New System.Drawing.Point(7, 389)
        Me.grdCom.MultiSelect = False
        Me.grdCom.Name = "grdCom"
        Me.grdCom.RowHeadersVisible = False
        Me.grdCom.Size = New System.Drawing.Size(796, 176)
        Me.grdCom.TabIndex = 1
        '
        'btnExport
        '
        Me.btnExport.Image = My.Resources.Resources.Exprt
        Me.btnExport.Location = New System.Drawing.Point(225, 568)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(65, 57)
        Me.btnExport.TabIndex = 336
        Me.btnExport.Text = "Export"
        Me.btnExport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(528, 568)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 338
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblDateInv
        '
        Me.lblDateInv.AutoSize = True
        Me.lblDateInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateInv.ForeColor = System.Drawing.Color.Green
        Me.lblDateInv.Location = New System.Drawing.Point(163, 35)
        Me.lblDateInv.Name = "lblDateInv"
        Me.lblDateInv.Size = New System.Drawing.Size(38, 17)
        Me.lblDateInv.TabIndex = 339
        Me.lblDateInv.Text = "Date"
        '
        'lblPurchInv
        '
        Me.lblPurchInv.AutoSize = True
        Me.lblPurchInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPurchInv.ForeColor = System.Drawing.Color.Blue
        Me.lblPurchInv.Location = New System.Drawing.Point(339, 369)
        Me.lblPurchInv.Name = "lblPurchInv"
        Me.lblPurchInv.Size = New System.Drawing.Size(116, 17)
        Me.lblPurchInv.TabIndex = 340
        Me.lblPurchInv.Text = "Purchase Invoice"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(809, 31)
        Me.Panel1.TabIndex = 342
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(297, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(222, 26)
        Me.Label7.TabIndex = 333
        Me.Label7.Text = "Export to QuickBooks"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtnExported)
        Me.GroupBox1.Controls.Add(Me.RbtnNotExported)
        Me.GroupBox1.Location = New System.Drawing.Point(305, 578)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(200, 32)
        Me.GroupBox1.TabIndex = 343
        Me.GroupBox1.TabStop = False
        '
        'RbtnExported
        '
        Me.RbtnExported.AutoSize = True
        Me.RbtnExported.Location = New System.Drawing.Point(124, 11)
        Me.RbtnExported.Name = "RbtnExported"
        Me.RbtnExported.Size = New System.Drawing.Size(67, 17)
        Me.RbtnExported.TabIndex = 1
        Me.RbtnExported.Text = "Exported"
        Me.RbtnExported.UseVisualStyleBackColor = True
        '
        'RbtnNotExported
        '
        Me.RbtnNotExported.AutoSize = True
        Me.RbtnNotExported.Checked = True
        Me.RbtnNotExported.Location = New System.Drawing.Point(10, 10)
        Me.RbtnNotExported.Name = "RbtnNotExported"
        Me.RbtnNotExported.Size = New System.Drawing.Size(87, 17)
        Me.RbtnNotExported.TabIndex = 0
        Me.RbtnNotExported.TabStop = True
        Me.RbtnNotExported.Text = "Not Exported"
        Me.RbtnNotExported.UseVisualStyleBackColor = True
        '
        'btnRelease
        '
        Me.btnRelease.Image = My.Resources.Resources.unlink
        Me.btnRelease.Location = New System.Drawing.Point(7, 569)
        Me.btnRelease.Name = "btnRelease"
        Me.btnRelease.Size = New System.Drawing.Size(65, 57)
        Me.btnRelease.TabIndex = 344
        Me.btnRelease.Text = "Release"
        Me.btnRelease.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRelease.UseVisualStyleBackColor = True
        Me.btnRelease.Visible = False
        '
        'ckBxSelectAllDates
        '
        Me.ckBxSelectAllDates.AutoSize = True
        Me.ckBxSelectAllDates.ForeColor = System.Drawing.Color.Green
        Me.ckBxSelectAllDates.Location = New System.Drawing.Point(12, 35)
        Me.ckBxSelectAllDates.Name = "ckBxSelectAllDates"
        Me.ckBxSelectAllDates.Size = New System.Drawing.Size(70, 17)
        Me.ckBxSelectAllDates.TabIndex = 345
        Me.ckBxSelectAllDates.Text = "Select All"
        Me.ckBxSelectAllDates.UseVisualStyleBackColor = True
        '
        'ckBxSelectAllPurchases
        '
        Me.ckBxSelectAllPurchases.AutoSize = True
        Me.ckBxSelectAllPurchases.ForeColor = System.Drawing.Color.Blue
        Me.ckBxSelectAllPurchases.Location = New System.Drawing.Point(12, 370)
        Me.ckBxSelectAllPurchases.Name = "ckBxSelectAllPurchases"
        Me.ckBxSelectAllPurchases.Size = New System.Drawing.Size(70, 17)
        Me.ckBxSelectAllPurchases.TabIndex = 346
        Me.ckBxSelectAllPurchases.Text = "Select All"
        Me.ckBxSelectAllPurchases.UseVisualStyleBackColor = True
        '
        'grdSalesD
        '
        Me.grdSalesD.AllowUserToAddRows = False
        Me.grdSalesD.AllowUserToDeleteRows = False
        Me.grdSalesD.AllowUserToResizeRows = False
        Me.grdSalesD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSalesD.Location = New System.Drawing.Point(7, 233)
        Me.grdSalesD.MultiSelect = False
        Me.grdSalesD.Name = "grdSalesD"
        Me.grdSalesD.RowHeadersVisible = False
        Me.grdSalesD.Size = New System.Drawing.Size(395, 133)
        Me.grdSalesD.TabIndex = 348
        Me.grdSalesD.Visible = False
        '
        'grdSalesS
        '
        Me.grdSalesS.AllowUserToAddRows = False
        Me.grdSalesS.AllowUserToDeleteRows = False
        Me.grdSalesS.AllowUserToResizeRows = False
        Me.grdSalesS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSalesS.Location = New System.Drawing.Point(408, 233)
        Me.grdSalesS.MultiSelect = False
        Me.grdSalesS.Name = "grdSalesS"
        Me.grdSalesS.RowHeadersVisible = False
        Me.grdSalesS.Size = New System.Drawing.Size(395, 133)
        Me.grdSalesS.TabIndex = 349
        Me.grdSalesS.Visible = False
        '
        'grdSalesCredit
        '
        Me.grdSalesCredit.AllowUserToAddRows = False
        Me.grdSalesCredit.AllowUserToDeleteRows = False
        Me.grdSalesCredit.AllowUserToResizeRows = False
        Me.grdSalesCredit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSalesCredit.Location = New System.Drawing.Point(408, 54)
        Me.grdSalesCredit.MultiSelect = False
        Me.grdSalesCredit.Name = "grdSalesCredit"
        Me.grdSalesCredit.RowHeadersVisible = False
        Me.grdSalesCredit.Size = New System.Drawing.Size(395, 312)
        Me.grdSalesCredit.TabIndex = 350
        '
        'ckBxSelectAllCreditInv
        '
        Me.ckBxSelectAllCreditInv.AutoSize = True
        Me.ckBxSelectAllCreditInv.ForeColor = System.Drawing.Color.Red
        Me.ckBxSelectAllCreditInv.Location = New System.Drawing.Point(408, 35)
        Me.ckBxSelectAllCreditInv.Name = "ckBxSelectAllCreditInv"
        Me.ckBxSelectAllCreditInv.Size = New System.Drawing.Size(70, 17)
        Me.ckBxSelectAllCreditInv.TabIndex = 352
        Me.ckBxSelectAllCreditInv.Text = "Select All"
        Me.ckBxSelectAllCreditInv.UseVisualStyleBackColor = True
        '
        'lblCreditInv
        '
        Me.lblCreditInv.AutoSize = True
        Me.lblCreditInv.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCreditInv.ForeColor = System.Drawing.Color.Red
        Me.lblCreditInv.Location = New System.Drawing.Point(559, 35)
        Me.lblCreditInv.Name = "lblCreditInv"
        Me.lblCreditInv.Size = New System.Drawing.Size(93, 17)
        Me.lblCreditInv.TabIndex = 351
        Me.lblCreditInv.Text = "Credit Invoice"
        '
        'ExportQuickBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 628)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckBxSelectAllCreditInv)
        Me.Controls.Add(Me.lblCreditInv)
        Me.Controls.Add(Me.grdSalesCredit)
        Me.Controls.Add(Me.grdSalesCash)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grdCom)
        Me.Controls.Add(Me.grdSalesS)
        Me.Controls.Add(Me.grdSalesD)
        Me.Controls.Add(Me.ckBxSelectAllPurchases)
        Me.Controls.Add(Me.ckBxSelectAllDates)
        Me.Controls.Add(Me.btnRelease)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblPurchInv)
        Me.Controls.Add(Me.lblDateInv)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnExport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ExportQuickBook"
        CType(Me.grdSalesCash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdSalesD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSalesS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSalesCredit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grdSalesCash As System.Windows.Forms.DataGridView
    Friend WithEvents grdCom As System.Windows.Forms.DataGridView
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblPurchInv As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnExported As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnNotExported As System.Windows.Forms.RadioButton
    Friend WithEvents btnRelease As System.Windows.Forms.Button
    Friend WithEvents ckBxSelectAllDates As System.Windows.Forms.CheckBox
    Friend WithEvents ckBxSelectAllPurchases As System.Windows.Forms.CheckBox
    Friend WithEvents lblDateInv As System.Windows.Forms.Label
    Friend WithEvents grdSalesD As System.Windows.Forms.DataGridView
    Friend WithEvents grdSalesS As System.Windows.Forms.DataGridView
    Friend WithEvents grdSalesCredit As System.Windows.Forms.DataGridView
    Friend WithEvents ckBxSelectAllCreditInv As System.Windows.Forms.CheckBox
    Friend WithEvents lblCreditInv As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Currency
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblCurrNo = New System.Windows.Forms.Label
        Me.txtCurrNo = New System.Windows.Forms.TextBox
        Me.lblCurrName = New System.Windows.Forms.Label
        Me.txtCurrName = New System.Windows.Forms.TextBox
        Me.lblCurrSymb = New System.Windows.Forms.Label
        Me.txtCurrSymb = New System.Windows.Forms.TextBox
        Me.ckActive = New System.Windows.Forms.CheckBox
        Me.btnAccounts = New System.Windows.Forms.Button
        Me.grdRates = New System.Windows.Forms.DataGridView
        Me.lblDateRate = New System.Windows.Forms.Label
        Me.dtpDateRate = New System.Windows.Forms.DateTimePicker
        Me.lblLowRate = New System.Windows.Forms.Label
        Me.txtLowRate = New System.Windows.Forms.TextBox
        Me.lblHighRate = New System.Windows.Forms.Label
        Me.txtHighRate = New System.Windows.Forms.TextBox
        Me.btnAddRate = New System.Windows.Forms.Button
        Me.btnDelRate = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnList = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grdRates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(595, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(235, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Currency"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnDelRate)
        Me.Panel2.Controls.Add(Me.btnAddRate)
        Me.Panel2.Controls.Add(Me.txtHighRate)
        Me.Panel2.Controls.Add(Me.lblHighRate)
        Me.Panel2.Controls.Add(Me.txtLowRate)
        Me.Panel2.Controls.Add(Me.lblLowRate)
        Me.Panel2.Controls.Add(Me.dtpDateRate)
        Me.Panel2.Controls.Add(Me.lblDateRate)
        Me.Panel2.Controls.Add(Me.grdRates)
        Me.Panel2.Controls.Add(Me.btnAccounts)
        Me.Panel2.Controls.Add(Me.ckActive)
        Me.Panel2.Controls.Add(Me.txtCurrSymb)
        Me.Panel2.Controls.Add(Me.lblCurrSymb)
        Me.Panel2.Controls.Add(Me.txtCurrName)
        Me.Panel2.Controls.Add(Me.lblCurrName)
        Me.Panel2.Controls.Add(Me.txtCurrNo)
        Me.Panel2.Controls.Add(Me.lblCurrNo)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(2, 43)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(595, 216)
        Me.Panel2.TabIndex = 2
        '
        'lblCurrNo
        '
        Me.lblCurrNo.AutoSize = True
        Me.lblCurrNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrNo.Location = New System.Drawing.Point(74, 15)
        Me.lblCurrNo.Name = "lblCurrNo"
        Me.lblCurrNo.TabIndex = 3
        Me.lblCurrNo.Text = "No :"
        '
        'txtCurrNo
        '
        Me.txtCurrNo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCurrNo.Location = New System.Drawing.Point(107, 14)
        Me.txtCurrNo.Name = "txtCurrNo"
        Me.txtCurrNo.ReadOnly = True
        Me.txtCurrNo.Size = New System.Drawing.Size(75, 20)
        Me.txtCurrNo.TabIndex = 4
        '
        'lblCurrName
        '
        Me.lblCurrName.AutoSize = True
        Me.lblCurrName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrName.Location = New System.Drawing.Point(58, 41)
        Me.lblCurrName.Name = "lblCurrName"
        Me.lblCurrName.TabIndex = 5
        Me.lblCurrName.Text = "Name :"
        '
        'txtCurrName
        '
        Me.txtCurrName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCurrName.Location = New System.Drawing.Point(107, 40)
        Me.txtCurrName.Name = "txtCurrName"
        Me.txtCurrName.ReadOnly = True
        Me.txtCurrName.Size = New System.Drawing.Size(300, 20)
        Me.txtCurrName.TabIndex = 6
        '
        'lblCurrSymb
        '
        Me.lblCurrSymb.AutoSize = True
        Me.lblCurrSymb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrSymb.Location = New System.Drawing.Point(46, 67)
        Me.lblCurrSymb.Name = "lblCurrSymb"
        Me.lblCurrSymb.TabIndex = 7
        Me.lblCurrSymb.Text = "Symbol :"
        '
        'txtCurrSymb
        '
        Me.txtCurrSymb.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCurrSymb.Location = New System.Drawing.Point(107, 66)
        Me.txtCurrSymb.Name = "txtCurrSymb"
        Me.txtCurrSymb.ReadOnly = True
        Me.txtCurrSymb.Size = New System.Drawing.Size(100, 20)
        Me.txtCurrSymb.TabIndex = 8
        '
        'ckActive
        '
        Me.ckActive.AutoSize = True
        Me.ckActive.Enabled = False
        Me.ckActive.Location = New System.Drawing.Point(230, 68)
        Me.ckActive.Name = "ckActive"
        Me.ckActive.TabIndex = 9
        Me.ckActive.Text = "Active"
        Me.ckActive.UseVisualStyleBackColor = True
        '
        'btnAccounts
        '
        Me.btnAccounts.Location = New System.Drawing.Point(107, 100)
        Me.btnAccounts.Name = "btnAccounts"
        Me.btnAccounts.Size = New System.Drawing.Size(120, 30)
        Me.btnAccounts.TabIndex = 10
        Me.btnAccounts.Text = "&Accounts"
        Me.btnAccounts.UseVisualStyleBackColor = True
        Me.btnAccounts.Visible = False
        '
        'grdRates
        '
        Me.grdRates.AllowUserToAddRows = False
        Me.grdRates.AllowUserToDeleteRows = False
        Me.grdRates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRates.Location = New System.Drawing.Point(10, 94)
        Me.grdRates.MultiSelect = False
        Me.grdRates.Name = "grdRates"
        Me.grdRates.ReadOnly = True
        Me.grdRates.RowHeadersVisible = False
        Me.grdRates.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdRates.Size = New System.Drawing.Size(360, 115)
        Me.grdRates.TabIndex = 11
        '
        'lblDateRate
        '
        Me.lblDateRate.AutoSize = True
        Me.lblDateRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateRate.Location = New System.Drawing.Point(380, 95)
        Me.lblDateRate.Name = "lblDateRate"
        Me.lblDateRate.TabIndex = 12
        Me.lblDateRate.Text = "Date :"
        '
        'dtpDateRate
        '
        Me.dtpDateRate.CustomFormat = "dd - MMM - yyyy"
        Me.dtpDateRate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateRate.Location = New System.Drawing.Point(430, 92)
        Me.dtpDateRate.Name = "dtpDateRate"
        Me.dtpDateRate.Size = New System.Drawing.Size(155, 20)
        Me.dtpDateRate.TabIndex = 13
        '
        'lblLowRate
        '
        Me.lblLowRate.AutoSize = True
        Me.lblLowRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowRate.Location = New System.Drawing.Point(380, 121)
        Me.lblLowRate.Name = "lblLowRate"
        Me.lblLowRate.TabIndex = 14
        Me.lblLowRate.Text = "Low :"
        '
        'txtLowRate
        '
        Me.txtLowRate.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLowRate.Location = New System.Drawing.Point(430, 118)
        Me.txtLowRate.Name = "txtLowRate"
        Me.txtLowRate.Size = New System.Drawing.Size(155, 20)
        Me.txtLowRate.TabIndex = 15
        '
        'lblHighRate
        '
        Me.lblHighRate.AutoSize = True
        Me.lblHighRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighRate.Location = New System.Drawing.Point(380, 147)
        Me.lblHighRate.Name = "lblHighRate"
        Me.lblHighRate.TabIndex = 16
        Me.lblHighRate.Text = "High :"
        '
        'txtHighRate
        '
        Me.txtHighRate.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHighRate.Location = New System.Drawing.Point(430, 144)
        Me.txtHighRate.Name = "txtHighRate"
        Me.txtHighRate.Size = New System.Drawing.Size(155, 20)
        Me.txtHighRate.TabIndex = 17
        '
        'btnAddRate
        '
        Me.btnAddRate.Location = New System.Drawing.Point(430, 170)
        Me.btnAddRate.Name = "btnAddRate"
        Me.btnAddRate.Size = New System.Drawing.Size(75, 25)
        Me.btnAddRate.TabIndex = 18
        Me.btnAddRate.Text = "Add &Rate"
        Me.btnAddRate.UseVisualStyleBackColor = True
        '
        'btnDelRate
        '
        Me.btnDelRate.Location = New System.Drawing.Point(510, 170)
        Me.btnDelRate.Name = "btnDelRate"
        Me.btnDelRate.Size = New System.Drawing.Size(75, 25)
        Me.btnDelRate.TabIndex = 19
        Me.btnDelRate.Text = "Remo&ve"
        Me.btnDelRate.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(4, 267)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 20
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(67, 267)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 21
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(130, 267)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 22
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnList
        '
        Me.btnList.Image = My.Resources.Resources.viewls
        Me.btnList.Location = New System.Drawing.Point(193, 267)
        Me.btnList.Name = "btnList"
        Me.btnList.Size = New System.Drawing.Size(57, 57)
        Me.btnList.TabIndex = 23
        Me.btnList.Text = "&List"
        Me.btnList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnList.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Location = New System.Drawing.Point(256, 284)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 24
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Location = New System.Drawing.Point(302, 284)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 25
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRecordPosition.Enabled = False
        Me.txtRecordPosition.Location = New System.Drawing.Point(348, 295)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(90, 20)
        Me.txtRecordPosition.TabIndex = 26
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Location = New System.Drawing.Point(444, 284)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 27
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Location = New System.Drawing.Point(490, 284)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 28
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(536, 267)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 29
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Currency
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(599, 327)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnList)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "Currency"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.grdRates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblCurrNo As System.Windows.Forms.Label
    Friend WithEvents txtCurrNo As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrName As System.Windows.Forms.Label
    Friend WithEvents txtCurrName As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrSymb As System.Windows.Forms.Label
    Friend WithEvents txtCurrSymb As System.Windows.Forms.TextBox
    Friend WithEvents ckActive As System.Windows.Forms.CheckBox
    Friend WithEvents btnAccounts As System.Windows.Forms.Button
    Friend WithEvents grdRates As System.Windows.Forms.DataGridView
    Friend WithEvents lblDateRate As System.Windows.Forms.Label
    Friend WithEvents dtpDateRate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblLowRate As System.Windows.Forms.Label
    Friend WithEvents txtLowRate As System.Windows.Forms.TextBox
    Friend WithEvents lblHighRate As System.Windows.Forms.Label
    Friend WithEvents txtHighRate As System.Windows.Forms.TextBox
    Friend WithEvents btnAddRate As System.Windows.Forms.Button
    Friend WithEvents btnDelRate As System.Windows.Forms.Button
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

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cheque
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
        Me.components = New System.ComponentModel.Container
        Me.PanelCheck = New System.Windows.Forms.Panel
        Me.txtTrsYear = New System.Windows.Forms.TextBox
        Me.txtTrsNo = New System.Windows.Forms.TextBox
        Me.btnViewDeposit = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.PanelChk1 = New System.Windows.Forms.Panel
        Me.ckFirstB = New System.Windows.Forms.CheckBox
        Me.txtCheckAmount = New System.Windows.Forms.TextBox
        Me.txtClientName = New System.Windows.Forms.TextBox
        Me.txtCheckDate = New System.Windows.Forms.DateTimePicker
        Me.txtCheckNo = New System.Windows.Forms.TextBox
        Me.txtCheckAmRate = New System.Windows.Forms.TextBox
        Me.lblSettRate1 = New System.Windows.Forms.Label
        Me.cboAmountCurr = New System.Windows.Forms.ComboBox
        Me.lblAmount = New System.Windows.Forms.Label
        Me.txtSumOf = New System.Windows.Forms.TextBox
        Me.lblDays = New System.Windows.Forms.Label
        Me.lblOrder = New System.Windows.Forms.Label
        Me.lblCheckDate = New System.Windows.Forms.Label
        Me.lblCheckNo = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.PanelChk2 = New System.Windows.Forms.Panel
        Me.cboAccount = New System.Windows.Forms.ComboBox
        Me.txtBank = New System.Windows.Forms.TextBox
        Me.lblAccount = New System.Windows.Forms.Label
        Me.cboBank = New System.Windows.Forms.ComboBox
        Me.lblBank = New System.Windows.Forms.Label
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PanelCheck.SuspendLayout()
        Me.PanelChk1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelChk2.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelCheck
        '
        Me.PanelCheck.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCheck.Controls.Add(Me.txtTrsYear)
        Me.PanelCheck.Controls.Add(Me.txtTrsNo)
        Me.PanelCheck.Controls.Add(Me.btnViewDeposit)
        Me.PanelCheck.Controls.Add(Me.btnPrint)
        Me.PanelCheck.Controls.Add(Me.PanelChk1)
        Me.PanelCheck.Controls.Add(Me.btnDelete)
        Me.PanelCheck.Controls.Add(Me.btnClose)
        Me.PanelCheck.Controls.Add(Me.btnSave)
        Me.PanelCheck.Controls.Add(Me.Panel1)
        Me.PanelCheck.Controls.Add(Me.PanelChk2)
        Me.PanelCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelCheck.Location = New System.Drawing.Point(0, 0)
        Me.PanelCheck.Name = "PanelCheck"
        Me.PanelCheck.Size = New System.Drawing.Size(730, 267)
        Me.PanelCheck.TabIndex = 0
        '
        'txtTrsYear
        '
        Me.txtTrsYear.Location = New System.Drawing.Point(54, 214)
        Me.txtTrsYear.Name = "txtTrsYear"
        Me.txtTrsYear.Size = New System.Drawing.Size(43, 20)
        Me.txtTrsYear.TabIndex = 450
        Me.txtTrsYear.Text = "0"
        Me.txtTrsYear.Visible = False
        '
        'txtTrsNo
        '
        Me.txtTrsNo.Location = New System.Drawing.Point(5, 214)
        Me.txtTrsNo.Name = "txtTrsNo"
        Me.txtTrsNo.Size = New System.Drawing.Size(43, 20)
        Me.txtTrsNo.TabIndex = 449
        Me.txtTrsNo.Text = "0"
        Me.txtTrsNo.Visible = False
        '
        'btnViewDeposit
        '
        Me.btnViewDeposit.ForeColor = System.Drawing.Color.Blue
        Me.btnViewDeposit.Location = New System.Drawing.Point(5, 238)
        Me.btnViewDeposit.Name = "btnViewDeposit"
        Me.btnViewDeposit.Size = New System.Drawing.Size(86, 23)
        Me.btnViewDeposit.TabIndex = 448
        Me.btnViewDeposit.Text = "View Deposit"
        Me.btnViewDeposit.UseVisualStyleBackColor = True
        Me.btnViewDeposit.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.Image = Global.Alvetra.My.Resources.Resources.PrintFile
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPrint.Location = New System.Drawing.Point(416, 219)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(55, 42)
        Me.btnPrint.TabIndex = 447
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'PanelChk1
        '
        Me.PanelChk1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelChk1.Controls.Add(Me.ckFirstB)
        Me.PanelChk1.Controls.Add(Me.txtCheckAmount)
        Me.PanelChk1.Controls.Add(Me.txtClientName)
        Me.PanelChk1.Controls.Add(Me.txtCheckDate)
        Me.PanelChk1.Controls.Add(Me.txtCheckNo)
        Me.PanelChk1.Controls.Add(Me.txtCheckAmRate)
        Me.PanelChk1.Controls.Add(Me.lblSettRate1)
        Me.PanelChk1.Controls.Add(Me.cboAmountCurr)
        Me.PanelChk1.Controls.Add(Me.lblAmount)
        Me.PanelChk1.Controls.Add(Me.txtSumOf)
        Me.PanelChk1.Controls.Add(Me.lblDays)
        Me.PanelChk1.Controls.Add(Me.lblOrder)
        Me.PanelChk1.Controls.Add(Me.lblCheckDate)
        Me.PanelChk1.Controls.Add(Me.lblCheckNo)
        Me.PanelChk1.Location = New System.Drawing.Point(5, 70)
        Me.PanelChk1.Name = "PanelChk1"
        Me.PanelChk1.Size = New System.Drawing.Size(717, 143)
        Me.PanelChk1.TabIndex = 1
        '
        'ckFirstB
        '
        Me.ckFirstB.AutoSize = True
        Me.ckFirstB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckFirstB.Location = New System.Drawing.Point(461, 39)
        Me.ckFirstB.Name = "ckFirstB"
        Me.ckFirstB.Size = New System.Drawing.Size(117, 17)
        Me.ckFirstB.TabIndex = 406
        Me.ckFirstB.Text = "First Beneficiary"
        Me.ckFirstB.UseVisualStyleBackColor = True
        '
        'txtCheckAmount
        '
        Me.txtCheckAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCheckAmount.Location = New System.Drawing.Point(388, 5)
        Me.txtCheckAmount.Name = "txtCheckAmount"
        Me.txtCheckAmount.Size = New System.Drawing.Size(149, 23)
        Me.txtCheckAmount.TabIndex = 1
        Me.txtCheckAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtClientName
        '
        Me.txtClientName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientName.Location = New System.Drawing.Point(118, 62)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(591, 23)
        Me.txtClientName.TabIndex = 5
        '
        'txtCheckDate
        '
        Me.txtCheckDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtCheckDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCheckDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtCheckDate.Location = New System.Drawing.Point(118, 35)
        Me.txtCheckDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.txtCheckDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.txtCheckDate.Name = "txtCheckDate"
        Me.txtCheckDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCheckDate.Size = New System.Drawing.Size(226, 23)
        Me.txtCheckDate.TabIndex = 4
        '
        'txtCheckNo
        '
        Me.txtCheckNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCheckNo.Location = New System.Drawing.Point(118, 5)
        Me.txtCheckNo.Name = "txtCheckNo"
        Me.txtCheckNo.Size = New System.Drawing.Size(140, 23)
        Me.txtCheckNo.TabIndex = 0
        '
        'txtCheckAmRate
        '
        Me.txtCheckAmRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtCheckAmRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCheckAmRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCheckAmRate.Location = New System.Drawing.Point(643, 6)
        Me.txtCheckAmRate.Name = "txtCheckAmRate"
        Me.txtCheckAmRate.Size = New System.Drawing.Size(65, 22)
        Me.txtCheckAmRate.TabIndex = 3
        Me.txtCheckAmRate.TabStop = False
        Me.txtCheckAmRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSettRate1
        '
        Me.lblSettRate1.AutoSize = True
        Me.lblSettRate1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettRate1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSettRate1.Location = New System.Drawing.Point(607, 8)
        Me.lblSettRate1.Name = "lblSettRate1"
        Me.lblSettRate1.Size = New System.Drawing.Size(37, 16)
        Me.lblSettRate1.TabIndex = 405
        Me.lblSettRate1.Text = "Rate"
        '
        'cboAmountCurr
        '
        Me.cboAmountCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmountCurr.Enabled = False
        Me.cboAmountCurr.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAmountCurr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cboAmountCurr.FormattingEnabled = True
        Me.cboAmountCurr.Location = New System.Drawing.Point(539, 4)
        Me.cboAmountCurr.Name = "cboAmountCurr"
        Me.cboAmountCurr.Size = New System.Drawing.Size(65, 24)
        Me.cboAmountCurr.TabIndex = 2
        '
        'lblAmount
        '
        Me.lblAmount.AutoSize = True
        Me.lblAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmount.Location = New System.Drawing.Point(329, 8)
        Me.lblAmount.Name = "lblAmount"
        Me.lblAmount.Size = New System.Drawing.Size(60, 17)
        Me.lblAmount.TabIndex = 255
        Me.lblAmount.Text = "Amount:"
        '
        'txtSumOf
        '
        Me.txtSumOf.BackColor = System.Drawing.SystemColors.Control
        Me.txtSumOf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSumOf.Enabled = False
        Me.txtSumOf.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSumOf.Location = New System.Drawing.Point(9, 94)
        Me.txtSumOf.Multiline = True
        Me.txtSumOf.Name = "txtSumOf"
        Me.txtSumOf.ReadOnly = True
        Me.txtSumOf.Size = New System.Drawing.Size(700, 41)
        Me.txtSumOf.TabIndex = 0
        Me.txtSumOf.TabStop = False
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDays.ForeColor = System.Drawing.Color.Blue
        Me.lblDays.Location = New System.Drawing.Point(349, 37)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(62, 17)
        Me.lblDays.TabIndex = 253
        Me.lblDays.Text = "0 Day(s)"
        '
        'lblOrder
        '
        Me.lblOrder.AutoSize = True
        Me.lblOrder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrder.Location = New System.Drawing.Point(13, 65)
        Me.lblOrder.Name = "lblOrder"
        Me.lblOrder.Size = New System.Drawing.Size(107, 17)
        Me.lblOrder.TabIndex = 0
        Me.lblOrder.Text = "To the order of:"
        '
        'lblCheckDate
        '
        Me.lblCheckDate.AutoSize = True
        Me.lblCheckDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckDate.Location = New System.Drawing.Point(25, 38)
        Me.lblCheckDate.Name = "lblCheckDate"
        Me.lblCheckDate.Size = New System.Drawing.Size(95, 17)
        Me.lblCheckDate.TabIndex = 1
        Me.lblCheckDate.Text = "Cheque Date:"
        '
        'lblCheckNo
        '
        Me.lblCheckNo.AutoSize = True
        Me.lblCheckNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckNo.Location = New System.Drawing.Point(5, 8)
        Me.lblCheckNo.Name = "lblCheckNo"
        Me.lblCheckNo.Size = New System.Drawing.Size(115, 17)
        Me.lblCheckNo.TabIndex = 3
        Me.lblCheckNo.Text = "Cheque Number:"
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.Alvetra.My.Resources.Resources.Delete
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(314, 219)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(96, 42)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Visible = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.Alvetra.My.Resources.Resources.Quit
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(529, 219)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 42)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = Global.Alvetra.My.Resources.Resources.Save
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(103, 219)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(92, 42)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(5, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(717, 27)
        Me.Panel1.TabIndex = 446
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(299, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(125, 19)
        Me.lblTitle.TabIndex = 433
        Me.lblTitle.Text = "Cheque Details"
        '
        'PanelChk2
        '
        Me.PanelChk2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelChk2.Controls.Add(Me.cboAccount)
        Me.PanelChk2.Controls.Add(Me.txtBank)
        Me.PanelChk2.Controls.Add(Me.lblAccount)
        Me.PanelChk2.Controls.Add(Me.cboBank)
        Me.PanelChk2.Controls.Add(Me.lblBank)
        Me.PanelChk2.Location = New System.Drawing.Point(5, 33)
        Me.PanelChk2.Name = "PanelChk2"
        Me.PanelChk2.Size = New System.Drawing.Size(717, 33)
        Me.PanelChk2.TabIndex = 0
        '
        'cboAccount
        '
        Me.cboAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAccount.FormattingEnabled = True
        Me.cboAccount.Location = New System.Drawing.Point(440, 3)
        Me.cboAccount.Name = "cboAccount"
        Me.cboAccount.Size = New System.Drawing.Size(270, 24)
        Me.cboAccount.TabIndex = 2
        '
        'txtBank
        '
        Me.txtBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBank.Location = New System.Drawing.Point(52, 3)
        Me.txtBank.Name = "txtBank"
        Me.txtBank.Size = New System.Drawing.Size(257, 23)
        Me.txtBank.TabIndex = 0
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Location = New System.Drawing.Point(351, 6)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(90, 17)
        Me.lblAccount.TabIndex = 3
        Me.lblAccount.Text = "Account Nbr:"
        '
        'cboBank
        '
        Me.cboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBank.FormattingEnabled = True
        Me.cboBank.Location = New System.Drawing.Point(52, 3)
        Me.cboBank.Name = "cboBank"
        Me.cboBank.Size = New System.Drawing.Size(270, 24)
        Me.cboBank.TabIndex = 1
        '
        'lblBank
        '
        Me.lblBank.AutoSize = True
        Me.lblBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBank.Location = New System.Drawing.Point(9, 6)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(44, 17)
        Me.lblBank.TabIndex = 0
        Me.lblBank.Text = "Bank:"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'Cheque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 267)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelCheck)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Cheque"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.PanelCheck.ResumeLayout(False)
        Me.PanelCheck.PerformLayout()
        Me.PanelChk1.ResumeLayout(False)
        Me.PanelChk1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelChk2.ResumeLayout(False)
        Me.PanelChk2.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelCheck As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents PanelChk2 As System.Windows.Forms.Panel
    Friend WithEvents cboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents cboBank As System.Windows.Forms.ComboBox
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents PanelChk1 As System.Windows.Forms.Panel
    Friend WithEvents txtSumOf As System.Windows.Forms.TextBox
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents lblOrder As System.Windows.Forms.Label
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents lblCheckDate As System.Windows.Forms.Label
    Friend WithEvents txtCheckDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblCheckNo As System.Windows.Forms.Label
    Friend WithEvents txtCheckNo As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtBank As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents txtCheckAmount As System.Windows.Forms.TextBox
    Friend WithEvents cboAmountCurr As System.Windows.Forms.ComboBox
    Friend WithEvents txtCheckAmRate As System.Windows.Forms.TextBox
    Friend WithEvents lblSettRate1 As System.Windows.Forms.Label
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents ckFirstB As System.Windows.Forms.CheckBox
    Friend WithEvents btnViewDeposit As System.Windows.Forms.Button
    Friend WithEvents txtTrsYear As System.Windows.Forms.TextBox
    Friend WithEvents txtTrsNo As System.Windows.Forms.TextBox
End Class

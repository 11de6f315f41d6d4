<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckStat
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
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBtnReturned = New System.Windows.Forms.RadioButton
        Me.RBtnAlreadyAcc = New System.Windows.Forms.RadioButton
        Me.RBtnNotDeposit = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RBtnBank = New System.Windows.Forms.RadioButton
        Me.cboBank = New System.Windows.Forms.ComboBox
        Me.cboAccount = New System.Windows.Forms.ComboBox
        Me.lblBank = New System.Windows.Forms.Label
        Me.lblAccount = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.grdStatement = New System.Windows.Forms.DataGridView
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lbltot = New System.Windows.Forms.Label
        Me.btnView = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GrpBxDate = New System.Windows.Forms.GroupBox
        Me.RbtnAllDate = New System.Windows.Forms.RadioButton
        Me.RbtnRqstDate = New System.Windows.Forms.RadioButton
        Me.btnPrint = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblDate = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnViewAll = New System.Windows.Forms.Button
        Me.lblSearch = New System.Windows.Forms.Label
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RBtnCurr = New System.Windows.Forms.RadioButton
        Me.RBtnAmount = New System.Windows.Forms.RadioButton
        Me.RBtnChkNo = New System.Windows.Forms.RadioButton
        Me.RbtnType = New System.Windows.Forms.RadioButton
        Me.RBtnName = New System.Windows.Forms.RadioButton
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdStatement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.GrpBxDate.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Controls.Add(Me.cboBank)
        Me.Panel4.Controls.Add(Me.cboAccount)
        Me.Panel4.Controls.Add(Me.lblBank)
        Me.Panel4.Controls.Add(Me.lblAccount)
        Me.Panel4.Location = New System.Drawing.Point(1, 39)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(692, 74)
        Me.Panel4.TabIndex = 473
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBtnReturned)
        Me.GroupBox1.Controls.Add(Me.RBtnAlreadyAcc)
        Me.GroupBox1.Controls.Add(Me.RBtnNotDeposit)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Controls.Add(Me.RBtnBank)
        Me.GroupBox1.Location = New System.Drawing.Point(1, -1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(685, 33)
        Me.GroupBox1.TabIndex = 315
        Me.GroupBox1.TabStop = False
        '
        'RBtnReturned
        '
        Me.RBtnReturned.AutoSize = True
        Me.RBtnReturned.Location = New System.Drawing.Point(610, 11)
        Me.RBtnReturned.Name = "RBtnReturned"
        Me.RBtnReturned.Size = New System.Drawing.Size(69, 17)
        Me.RBtnReturned.TabIndex = 5
        Me.RBtnReturned.Text = "Returned"
        Me.RBtnReturned.UseVisualStyleBackColor = True
        '
        'RBtnAlreadyAcc
        '
        Me.RBtnAlreadyAcc.AutoSize = True
        Me.RBtnAlreadyAcc.Location = New System.Drawing.Point(433, 11)
        Me.RBtnAlreadyAcc.Name = "RBtnAlreadyAcc"
        Me.RBtnAlreadyAcc.Size = New System.Drawing.Size(115, 17)
        Me.RBtnAlreadyAcc.TabIndex = 3
        Me.RBtnAlreadyAcc.Text = "Already Accounted"
        Me.RBtnAlreadyAcc.UseVisualStyleBackColor = True
        '
        'RBtnNotDeposit
        '
        Me.RBtnNotDeposit.AutoSize = True
        Me.RBtnNotDeposit.Location = New System.Drawing.Point(271, 11)
        Me.RBtnNotDeposit.Name = "RBtnNotDeposit"
        Me.RBtnNotDeposit.Size = New System.Drawing.Size(100, 17)
        Me.RBtnNotDeposit.TabIndex = 2
        Me.RBtnNotDeposit.Text = "Not Deposit Yet"
        Me.RBtnNotDeposit.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 11)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "All"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RBtnBank
        '
        Me.RBtnBank.AutoSize = True
        Me.RBtnBank.Location = New System.Drawing.Point(104, 11)
        Me.RBtnBank.Name = "RBtnBank"
        Me.RBtnBank.Size = New System.Drawing.Size(105, 17)
        Me.RBtnBank.TabIndex = 0
        Me.RBtnBank.Text = "Requested Bank"
        Me.RBtnBank.UseVisualStyleBackColor = True
        '
        'cboBank
        '
        Me.cboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBank.Enabled = False
        Me.cboBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBank.FormattingEnabled = True
        Me.cboBank.Location = New System.Drawing.Point(70, 41)
        Me.cboBank.Name = "cboBank"
        Me.cboBank.Size = New System.Drawing.Size(206, 21)
        Me.cboBank.TabIndex = 461
        '
        'cboAccount
        '
        Me.cboAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAccount.Enabled = False
        Me.cboAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAccount.FormattingEnabled = True
        Me.cboAccount.Location = New System.Drawing.Point(416, 41)
        Me.cboAccount.Name = "cboAccount"
        Me.cboAccount.Size = New System.Drawing.Size(206, 21)
        Me.cboAccount.TabIndex = 462
        '
        'lblBank
        '
        Me.lblBank.AutoSize = True
        Me.lblBank.Enabled = False
        Me.lblBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBank.Location = New System.Drawing.Point(30, 45)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(38, 13)
        Me.lblBank.TabIndex = 460
        Me.lblBank.Text = "Bank :"
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Enabled = False
        Me.lblAccount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccount.Location = New System.Drawing.Point(341, 45)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(73, 13)
        Me.lblAccount.TabIndex = 463
        Me.lblAccount.Text = "Account Nbr :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(263, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(191, 26)
        Me.Label7.TabIndex = 468
        Me.Label7.Text = "Checks Statement"
        '
        'grdStatement
        '
        Me.grdStatement.AllowUserToAddRows = False
        Me.grdStatement.AllowUserToDeleteRows = False
        Me.grdStatement.AllowUserToResizeRows = False
        Me.grdStatement.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdStatement.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdStatement.Location = New System.Drawing.Point(4, 191)
        Me.grdStatement.MultiSelect = False
        Me.grdStatement.Name = "grdStatement"
        Me.grdStatement.ReadOnly = True
        Me.grdStatement.RowHeadersVisible = False
        Me.grdStatement.Size = New System.Drawing.Size(688, 284)
        Me.grdStatement.TabIndex = 466
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.lbltot)
        Me.Panel3.Location = New System.Drawing.Point(3, 480)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(689, 48)
        Me.Panel3.TabIndex = 472
        '
        'lbltot
        '
        Me.lbltot.AutoSize = True
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.Location = New System.Drawing.Point(222, 11)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(17, 17)
        Me.lbltot.TabIndex = 0
        Me.lbltot.Text = "L"
        '
        'btnView
        '
        Me.btnView.BackgroundImage = My.Resources.Resources.View
        Me.btnView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnView.Location = New System.Drawing.Point(70, 535)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 57)
        Me.btnView.TabIndex = 465
        Me.btnView.Text = "View"
        Me.btnView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnView.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(568, 535)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 467
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(1, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(692, 31)
        Me.Panel1.TabIndex = 469
        '
        'GrpBxDate
        '
        Me.GrpBxDate.Controls.Add(Me.RbtnAllDate)
        Me.GrpBxDate.Controls.Add(Me.RbtnRqstDate)
        Me.GrpBxDate.Location = New System.Drawing.Point(4, 0)
        Me.GrpBxDate.Name = "GrpBxDate"
        Me.GrpBxDate.Size = New System.Drawing.Size(184, 32)
        Me.GrpBxDate.TabIndex = 314
        Me.GrpBxDate.TabStop = False
        '
        'RbtnAllDate
        '
        Me.RbtnAllDate.AutoSize = True
        Me.RbtnAllDate.Checked = True
        Me.RbtnAllDate.Location = New System.Drawing.Point(5, 10)
        Me.RbtnAllDate.Name = "RbtnAllDate"
        Me.RbtnAllDate.Size = New System.Drawing.Size(67, 17)
        Me.RbtnAllDate.TabIndex = 1
        Me.RbtnAllDate.TabStop = True
        Me.RbtnAllDate.Text = "All Dates"
        Me.RbtnAllDate.UseVisualStyleBackColor = True
        '
        'RbtnRqstDate
        '
        Me.RbtnRqstDate.AutoSize = True
        Me.RbtnRqstDate.Location = New System.Drawing.Point(78, 10)
        Me.RbtnRqstDate.Name = "RbtnRqstDate"
        Me.RbtnRqstDate.Size = New System.Drawing.Size(103, 17)
        Me.RbtnRqstDate.TabIndex = 0
        Me.RbtnRqstDate.Text = "Requested Date"
        Me.RbtnRqstDate.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(319, 535)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 471
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        Me.btnPrint.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(256, 8)
        Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker1.TabIndex = 247
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.GrpBxDate)
        Me.Panel2.Controls.Add(Me.DateTimePicker1)
        Me.Panel2.Controls.Add(Me.lblDate)
        Me.Panel2.Controls.Add(Me.DateTimePicker2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(1, 117)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(692, 42)
        Me.Panel2.TabIndex = 470
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(216, 11)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(37, 14)
        Me.lblDate.TabIndex = 248
        Me.lblDate.Text = "From :"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker2.Enabled = False
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(489, 8)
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
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(461, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 14)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "To :"
        '
        'btnViewAll
        '
        Me.btnViewAll.Location = New System.Drawing.Point(615, 163)
        Me.btnViewAll.Name = "btnViewAll"
        Me.btnViewAll.Size = New System.Drawing.Size(75, 23)
        Me.btnViewAll.TabIndex = 476
        Me.btnViewAll.Text = "View All"
        Me.btnViewAll.UseVisualStyleBackColor = True
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(1, 166)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(69, 17)
        Me.lblSearch.TabIndex = 475
        Me.lblSearch.Text = "Search :"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(70, 165)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(143, 20)
        Me.txtSearch.TabIndex = 474
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBtnCurr)
        Me.GroupBox2.Controls.Add(Me.RBtnAmount)
        Me.GroupBox2.Controls.Add(Me.RBtnChkNo)
        Me.GroupBox2.Controls.Add(Me.RbtnType)
        Me.GroupBox2.Controls.Add(Me.RBtnName)
        Me.GroupBox2.Location = New System.Drawing.Point(218, 156)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(388, 32)
        Me.GroupBox2.TabIndex = 315
        Me.GroupBox2.TabStop = False
        '
        'RBtnCurr
        '
        Me.RBtnCurr.AutoSize = True
        Me.RBtnCurr.Location = New System.Drawing.Point(312, 10)
        Me.RBtnCurr.Name = "RBtnCurr"
        Me.RBtnCurr.Size = New System.Drawing.Size(67, 17)
        Me.RBtnCurr.TabIndex = 4
        Me.RBtnCurr.Text = "Currency"
        Me.RBtnCurr.UseVisualStyleBackColor = True
        '
        'RBtnAmount
        '
        Me.RBtnAmount.AutoSize = True
        Me.RBtnAmount.Location = New System.Drawing.Point(235, 10)
        Me.RBtnAmount.Name = "RBtnAmount"
        Me.RBtnAmount.Size = New System.Drawing.Size(61, 17)
        Me.RBtnAmount.TabIndex = 3
        Me.RBtnAmount.Text = "Amount"
        Me.RBtnAmount.UseVisualStyleBackColor = True
        '
        'RBtnChkNo
        '
        Me.RBtnChkNo.AutoSize = True
        Me.RBtnChkNo.Location = New System.Drawing.Point(143, 10)
        Me.RBtnChkNo.Name = "RBtnChkNo"
        Me.RBtnChkNo.Size = New System.Drawing.Size(76, 17)
        Me.RBtnChkNo.TabIndex = 2
        Me.RBtnChkNo.Text = "Check Nbr"
        Me.RBtnChkNo.UseVisualStyleBackColor = True
        '
        'RbtnType
        '
        Me.RbtnType.AutoSize = True
        Me.RbtnType.Checked = True
        Me.RbtnType.Location = New System.Drawing.Point(9, 10)
        Me.RbtnType.Name = "RbtnType"
        Me.RbtnType.Size = New System.Drawing.Size(49, 17)
        Me.RbtnType.TabIndex = 1
        Me.RbtnType.TabStop = True
        Me.RbtnType.Text = "Type"
        Me.RbtnType.UseVisualStyleBackColor = True
        '
        'RBtnName
        '
        Me.RBtnName.AutoSize = True
        Me.RBtnName.Location = New System.Drawing.Point(74, 10)
        Me.RBtnName.Name = "RBtnName"
        Me.RBtnName.Size = New System.Drawing.Size(53, 17)
        Me.RBtnName.TabIndex = 0
        Me.RBtnName.Text = "Name"
        Me.RBtnName.UseVisualStyleBackColor = True
        '
        'CheckStat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 594)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnViewAll)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.grdStatement)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "CheckStat"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdStatement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GrpBxDate.ResumeLayout(False)
        Me.GrpBxDate.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents cboBank As System.Windows.Forms.ComboBox
    Friend WithEvents cboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents grdStatement As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GrpBxDate As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnAllDate As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnRqstDate As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnBank As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnReturned As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnAlreadyAcc As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnNotDeposit As System.Windows.Forms.RadioButton
    Friend WithEvents btnViewAll As System.Windows.Forms.Button
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnType As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnName As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnAmount As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnChkNo As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnCurr As System.Windows.Forms.RadioButton
    Friend WithEvents lbltot As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrsAcc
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
        Me.btnFromAccount = New System.Windows.Forms.Button
        Me.lblFromAccountName = New System.Windows.Forms.Label
        Me.btnToAccount = New System.Windows.Forms.Button
        Me.lblToAccountName = New System.Windows.Forms.Label
        Me.txtFromAccId = New System.Windows.Forms.TextBox
        Me.txtToAccId = New System.Windows.Forms.TextBox
        Me.txtFromAccMap = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.PanelTitle = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnView = New System.Windows.Forms.Button
        Me.ckSubAccount = New System.Windows.Forms.CheckBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblNo = New System.Windows.Forms.Label
        Me.lblEmpName = New System.Windows.Forms.Label
        Me.btnTransfer = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.txtTrsId = New System.Windows.Forms.TextBox
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.PanelDates = New System.Windows.Forms.Panel
        Me.lblCount = New System.Windows.Forms.Label
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelTitle.SuspendLayout()
        Me.PanelDates.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grd.Location = New System.Drawing.Point(2, 128)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(763, 329)
        Me.grd.TabIndex = 0
        '
        'btnFromAccount
        '
        Me.btnFromAccount.ForeColor = System.Drawing.Color.Blue
        Me.btnFromAccount.Location = New System.Drawing.Point(2, 30)
        Me.btnFromAccount.Name = "btnFromAccount"
        Me.btnFromAccount.Size = New System.Drawing.Size(110, 23)
        Me.btnFromAccount.TabIndex = 470
        Me.btnFromAccount.Text = "From Account:"
        Me.btnFromAccount.UseVisualStyleBackColor = True
        Me.btnFromAccount.Visible = False
        '
        'lblFromAccountName
        '
        Me.lblFromAccountName.AutoSize = True
        Me.lblFromAccountName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFromAccountName.ForeColor = System.Drawing.Color.Blue
        Me.lblFromAccountName.Location = New System.Drawing.Point(115, 35)
        Me.lblFromAccountName.Name = "lblFromAccountName"
        Me.lblFromAccountName.Size = New System.Drawing.Size(0, 16)
        Me.lblFromAccountName.TabIndex = 469
        Me.lblFromAccountName.Visible = False
        '
        'btnToAccount
        '
        Me.btnToAccount.ForeColor = System.Drawing.Color.Red
        Me.btnToAccount.Location = New System.Drawing.Point(2, 74)
        Me.btnToAccount.Name = "btnToAccount"
        Me.btnToAccount.Size = New System.Drawing.Size(110, 23)
        Me.btnToAccount.TabIndex = 472
        Me.btnToAccount.Text = "To Account:"
        Me.btnToAccount.UseVisualStyleBackColor = True
        Me.btnToAccount.Visible = False
        '
        'lblToAccountName
        '
        Me.lblToAccountName.AutoSize = True
        Me.lblToAccountName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToAccountName.ForeColor = System.Drawing.Color.Red
        Me.lblToAccountName.Location = New System.Drawing.Point(115, 78)
        Me.lblToAccountName.Name = "lblToAccountName"
        Me.lblToAccountName.Size = New System.Drawing.Size(0, 16)
        Me.lblToAccountName.TabIndex = 471
        Me.lblToAccountName.Visible = False
        '
        'txtFromAccId
        '
        Me.txtFromAccId.Location = New System.Drawing.Point(366, 35)
        Me.txtFromAccId.Name = "txtFromAccId"
        Me.txtFromAccId.ReadOnly = True
        Me.txtFromAccId.Size = New System.Drawing.Size(56, 20)
        Me.txtFromAccId.TabIndex = 473
        Me.txtFromAccId.Visible = False
        '
        'txtToAccId
        '
        Me.txtToAccId.Location = New System.Drawing.Point(304, 35)
        Me.txtToAccId.Name = "txtToAccId"
        Me.txtToAccId.ReadOnly = True
        Me.txtToAccId.Size = New System.Drawing.Size(56, 20)
        Me.txtToAccId.TabIndex = 474
        Me.txtToAccId.Visible = False
        '
        'txtFromAccMap
        '
        Me.txtFromAccMap.Location = New System.Drawing.Point(428, 35)
        Me.txtFromAccMap.Name = "txtFromAccMap"
        Me.txtFromAccMap.ReadOnly = True
        Me.txtFromAccMap.Size = New System.Drawing.Size(56, 20)
        Me.txtFromAccMap.TabIndex = 475
        Me.txtFromAccMap.Visible = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(708, 463)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 476
        Me.btnClose.Tag = "0"
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'PanelTitle
        '
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTitle.Controls.Add(Me.lblTitle)
        Me.PanelTitle.Location = New System.Drawing.Point(1, 1)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(766, 25)
        Me.PanelTitle.TabIndex = 477
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(303, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(178, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Transfer Accounts"
        '
        'btnView
        '
        Me.btnView.Enabled = False
        Me.btnView.Image = My.Resources.Resources.View
        Me.btnView.Location = New System.Drawing.Point(645, 463)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 57)
        Me.btnView.TabIndex = 478
        Me.btnView.Text = "View"
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnView.UseVisualStyleBackColor = True
        '
        'ckSubAccount
        '
        Me.ckSubAccount.AutoSize = True
        Me.ckSubAccount.ForeColor = System.Drawing.Color.Blue
        Me.ckSubAccount.Location = New System.Drawing.Point(4, 56)
        Me.ckSubAccount.Name = "ckSubAccount"
        Me.ckSubAccount.Size = New System.Drawing.Size(127, 17)
        Me.ckSubAccount.TabIndex = 479
        Me.ckSubAccount.Text = "With all Subaccounts"
        Me.ckSubAccount.UseVisualStyleBackColor = True
        Me.ckSubAccount.Visible = False
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(614, 30)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(33, 13)
        Me.lblDate.TabIndex = 480
        Me.lblDate.Text = "Date:"
        '
        'lblNo
        '
        Me.lblNo.AutoSize = True
        Me.lblNo.Location = New System.Drawing.Point(581, 54)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(66, 13)
        Me.lblNo.TabIndex = 481
        Me.lblNo.Text = "Transfer No:"
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = True
        Me.lblEmpName.Location = New System.Drawing.Point(591, 79)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(56, 13)
        Me.lblEmpName.TabIndex = 482
        Me.lblEmpName.Text = "Employee:"
        '
        'btnTransfer
        '
        Me.btnTransfer.Enabled = False
        Me.btnTransfer.Image = My.Resources.Resources.Ex
        Me.btnTransfer.Location = New System.Drawing.Point(582, 463)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.Size = New System.Drawing.Size(57, 57)
        Me.btnTransfer.TabIndex = 483
        Me.btnTransfer.Text = "Transfer"
        Me.btnTransfer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTransfer.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(342, 497)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 488
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(476, 480)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 487
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(430, 480)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 486
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(296, 480)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 485
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(250, 480)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 484
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'txtTrsId
        '
        Me.txtTrsId.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTrsId.Location = New System.Drawing.Point(647, 54)
        Me.txtTrsId.Name = "txtTrsId"
        Me.txtTrsId.ReadOnly = True
        Me.txtTrsId.Size = New System.Drawing.Size(115, 13)
        Me.txtTrsId.TabIndex = 489
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(1, 463)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 490
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(64, 463)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 491
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(49, 4)
        Me.DateTimePicker1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker1.TabIndex = 492
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 16)
        Me.Label1.TabIndex = 493
        Me.Label1.Text = "From:"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(262, 4)
        Me.DateTimePicker2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.DateTimePicker2.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DateTimePicker2.Size = New System.Drawing.Size(185, 20)
        Me.DateTimePicker2.TabIndex = 494
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(235, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 16)
        Me.Label2.TabIndex = 495
        Me.Label2.Text = "To:"
        '
        'PanelDates
        '
        Me.PanelDates.Controls.Add(Me.DateTimePicker1)
        Me.PanelDates.Controls.Add(Me.Label2)
        Me.PanelDates.Controls.Add(Me.DateTimePicker2)
        Me.PanelDates.Controls.Add(Me.Label1)
        Me.PanelDates.Location = New System.Drawing.Point(2, 98)
        Me.PanelDates.Name = "PanelDates"
        Me.PanelDates.Size = New System.Drawing.Size(450, 28)
        Me.PanelDates.TabIndex = 496
        Me.PanelDates.Visible = False
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(486, 461)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(47, 13)
        Me.lblCount.TabIndex = 497
        Me.lblCount.Text = "Count: 0"
        '
        'TrsAcc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(767, 522)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.PanelDates)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.txtTrsId)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnTransfer)
        Me.Controls.Add(Me.lblEmpName)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.ckSubAccount)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.PanelTitle)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtFromAccMap)
        Me.Controls.Add(Me.txtToAccId)
        Me.Controls.Add(Me.txtFromAccId)
        Me.Controls.Add(Me.btnToAccount)
        Me.Controls.Add(Me.lblToAccountName)
        Me.Controls.Add(Me.btnFromAccount)
        Me.Controls.Add(Me.lblFromAccountName)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.btnNew)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "TrsAcc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitle.PerformLayout()
        Me.PanelDates.ResumeLayout(False)
        Me.PanelDates.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents btnFromAccount As System.Windows.Forms.Button
    Friend WithEvents lblFromAccountName As System.Windows.Forms.Label
    Friend WithEvents btnToAccount As System.Windows.Forms.Button
    Friend WithEvents lblToAccountName As System.Windows.Forms.Label
    Friend WithEvents txtFromAccId As System.Windows.Forms.TextBox
    Friend WithEvents txtToAccId As System.Windows.Forms.TextBox
    Friend WithEvents txtFromAccMap As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents PanelTitle As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents ckSubAccount As System.Windows.Forms.CheckBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblNo As System.Windows.Forms.Label
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents btnTransfer As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents txtTrsId As System.Windows.Forms.TextBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanelDates As System.Windows.Forms.Panel
    Friend WithEvents lblCount As System.Windows.Forms.Label
End Class

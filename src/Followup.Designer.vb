<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Followup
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
        Me.grdRemarks = New System.Windows.Forms.DataGridView
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.GroupBoxAssigned = New System.Windows.Forms.GroupBox
        Me.rbtnSuperordinate = New System.Windows.Forms.RadioButton
        Me.rbtnSubordinate = New System.Windows.Forms.RadioButton
        Me.rbtnMe = New System.Windows.Forms.RadioButton
        Me.ckDone = New System.Windows.Forms.CheckBox
        Me.grdRFQ = New System.Windows.Forms.DataGridView
        Me.lblRFQ = New System.Windows.Forms.Label
        Me.grdTasks = New System.Windows.Forms.DataGridView
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbtnRFQInProgress = New System.Windows.Forms.RadioButton
        Me.rbtnRFQSent = New System.Windows.Forms.RadioButton
        Me.rbtnRFQAll = New System.Windows.Forms.RadioButton
        Me.rbtnRFQNew = New System.Windows.Forms.RadioButton
        Me.txtSearchName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSearchCompany = New System.Windows.Forms.TextBox
        Me.GroupBoxDetails = New System.Windows.Forms.GroupBox
        Me.rbtnMoreDetails = New System.Windows.Forms.RadioButton
        Me.rbtnLessDetails = New System.Windows.Forms.RadioButton
        Me.cboAssingedToSubordinate = New System.Windows.Forms.ComboBox
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.cboAssingedBy = New System.Windows.Forms.ComboBox
        Me.GroupBoxAssignedBy = New System.Windows.Forms.GroupBox
        Me.GroupBoxAssignedTo = New System.Windows.Forms.GroupBox
        Me.cboAssingedToSuperordinate = New System.Windows.Forms.ComboBox
        Me.GroupBoxStatus = New System.Windows.Forms.GroupBox
        Me.cboStatus = New System.Windows.Forms.ComboBox
        CType(Me.grdRemarks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxAssigned.SuspendLayout()
        CType(Me.grdRFQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxDetails.SuspendLayout()
        Me.GroupBoxAssignedBy.SuspendLayout()
        Me.GroupBoxAssignedTo.SuspendLayout()
        Me.GroupBoxStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdRemarks
        '
        Me.grdRemarks.AllowUserToAddRows = False
        Me.grdRemarks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdRemarks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRemarks.Location = New System.Drawing.Point(0, 42)
        Me.grdRemarks.Name = "grdRemarks"
        Me.grdRemarks.ReadOnly = True
        Me.grdRemarks.RowHeadersVisible = False
        Me.grdRemarks.Size = New System.Drawing.Size(934, 270)
        Me.grdRemarks.TabIndex = 246
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(553, 7)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(50, 32)
        Me.btnMoveNext.TabIndex = 428
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(331, 7)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(50, 32)
        Me.btnMovePrevious.TabIndex = 427
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.DateTimePicker1.CustomFormat = "dddd dd - MMM - yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(381, 18)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(172, 20)
        Me.DateTimePicker1.TabIndex = 429
        '
        'GroupBoxAssigned
        '
        Me.GroupBoxAssigned.Controls.Add(Me.rbtnSuperordinate)
        Me.GroupBoxAssigned.Controls.Add(Me.rbtnSubordinate)
        Me.GroupBoxAssigned.Controls.Add(Me.rbtnMe)
        Me.GroupBoxAssigned.Location = New System.Drawing.Point(2, -1)
        Me.GroupBoxAssigned.Name = "GroupBoxAssigned"
        Me.GroupBoxAssigned.Size = New System.Drawing.Size(215, 38)
        Me.GroupBoxAssigned.TabIndex = 430
        Me.GroupBoxAssigned.TabStop = False
        Me.GroupBoxAssigned.Text = "Assigned To"
        '
        'rbtnSuperordinate
        '
        Me.rbtnSuperordinate.AutoSize = True
        Me.rbtnSuperordinate.Location = New System.Drawing.Point(123, 15)
        Me.rbtnSuperordinate.Name = "rbtnSuperordinate"
        Me.rbtnSuperordinate.Size = New System.Drawing.Size(91, 17)
        Me.rbtnSuperordinate.TabIndex = 1
        Me.rbtnSuperordinate.Text = "Superordinate"
        Me.rbtnSuperordinate.UseVisualStyleBackColor = True
        '
        'rbtnSubordinate
        '
        Me.rbtnSubordinate.AutoSize = True
        Me.rbtnSubordinate.Location = New System.Drawing.Point(43, 15)
        Me.rbtnSubordinate.Name = "rbtnSubordinate"
        Me.rbtnSubordinate.Size = New System.Drawing.Size(82, 17)
        Me.rbtnSubordinate.TabIndex = 2
        Me.rbtnSubordinate.Text = "Subordinate"
        Me.rbtnSubordinate.UseVisualStyleBackColor = True
        '
        'rbtnMe
        '
        Me.rbtnMe.AutoSize = True
        Me.rbtnMe.Checked = True
        Me.rbtnMe.Location = New System.Drawing.Point(4, 15)
        Me.rbtnMe.Name = "rbtnMe"
        Me.rbtnMe.Size = New System.Drawing.Size(40, 17)
        Me.rbtnMe.TabIndex = 0
        Me.rbtnMe.TabStop = True
        Me.rbtnMe.Text = "Me"
        Me.rbtnMe.UseVisualStyleBackColor = True
        '
        'ckDone
        '
        Me.ckDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ckDone.AutoSize = True
        Me.ckDone.Location = New System.Drawing.Point(192, 249)
        Me.ckDone.Name = "ckDone"
        Me.ckDone.Size = New System.Drawing.Size(90, 17)
        Me.ckDone.TabIndex = 431
        Me.ckDone.Text = "Already Done"
        Me.ckDone.UseVisualStyleBackColor = True
        '
        'grdRFQ
        '
        Me.grdRFQ.AllowUserToAddRows = False
        Me.grdRFQ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdRFQ.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRFQ.Location = New System.Drawing.Point(0, 339)
        Me.grdRFQ.Name = "grdRFQ"
        Me.grdRFQ.ReadOnly = True
        Me.grdRFQ.RowHeadersVisible = False
        Me.grdRFQ.Size = New System.Drawing.Size(934, 222)
        Me.grdRFQ.TabIndex = 432
        '
        'lblRFQ
        '
        Me.lblRFQ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRFQ.AutoSize = True
        Me.lblRFQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRFQ.Location = New System.Drawing.Point(447, 320)
        Me.lblRFQ.Name = "lblRFQ"
        Me.lblRFQ.Size = New System.Drawing.Size(40, 13)
        Me.lblRFQ.TabIndex = 433
        Me.lblRFQ.Text = "R.F.Q"
        '
        'grdTasks
        '
        Me.grdTasks.AllowUserToAddRows = False
        Me.grdTasks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTasks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTasks.Location = New System.Drawing.Point(0, 216)
        Me.grdTasks.Name = "grdTasks"
        Me.grdTasks.ReadOnly = True
        Me.grdTasks.RowHeadersVisible = False
        Me.grdTasks.Size = New System.Drawing.Size(934, 96)
        Me.grdTasks.TabIndex = 435
        Me.grdTasks.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.rbtnRFQInProgress)
        Me.GroupBox2.Controls.Add(Me.rbtnRFQSent)
        Me.GroupBox2.Controls.Add(Me.rbtnRFQAll)
        Me.GroupBox2.Controls.Add(Me.rbtnRFQNew)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 309)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(243, 27)
        Me.GroupBox2.TabIndex = 431
        Me.GroupBox2.TabStop = False
        '
        'rbtnRFQInProgress
        '
        Me.rbtnRFQInProgress.AutoSize = True
        Me.rbtnRFQInProgress.Location = New System.Drawing.Point(107, 8)
        Me.rbtnRFQInProgress.Name = "rbtnRFQInProgress"
        Me.rbtnRFQInProgress.Size = New System.Drawing.Size(78, 17)
        Me.rbtnRFQInProgress.TabIndex = 3
        Me.rbtnRFQInProgress.Tag = "2"
        Me.rbtnRFQInProgress.Text = "In Progress"
        Me.rbtnRFQInProgress.UseVisualStyleBackColor = True
        '
        'rbtnRFQSent
        '
        Me.rbtnRFQSent.AutoSize = True
        Me.rbtnRFQSent.Location = New System.Drawing.Point(191, 8)
        Me.rbtnRFQSent.Name = "rbtnRFQSent"
        Me.rbtnRFQSent.Size = New System.Drawing.Size(47, 17)
        Me.rbtnRFQSent.TabIndex = 2
        Me.rbtnRFQSent.Tag = "3"
        Me.rbtnRFQSent.Text = "Sent"
        Me.rbtnRFQSent.UseVisualStyleBackColor = True
        '
        'rbtnRFQAll
        '
        Me.rbtnRFQAll.AutoSize = True
        Me.rbtnRFQAll.Checked = True
        Me.rbtnRFQAll.Location = New System.Drawing.Point(8, 8)
        Me.rbtnRFQAll.Name = "rbtnRFQAll"
        Me.rbtnRFQAll.Size = New System.Drawing.Size(36, 17)
        Me.rbtnRFQAll.TabIndex = 1
        Me.rbtnRFQAll.TabStop = True
        Me.rbtnRFQAll.Tag = "0"
        Me.rbtnRFQAll.Text = "All"
        Me.rbtnRFQAll.UseVisualStyleBackColor = True
        '
        'rbtnRFQNew
        '
        Me.rbtnRFQNew.AutoSize = True
        Me.rbtnRFQNew.Location = New System.Drawing.Point(55, 8)
        Me.rbtnRFQNew.Name = "rbtnRFQNew"
        Me.rbtnRFQNew.Size = New System.Drawing.Size(47, 17)
        Me.rbtnRFQNew.TabIndex = 0
        Me.rbtnRFQNew.Tag = "1"
        Me.rbtnRFQNew.Text = "New"
        Me.rbtnRFQNew.UseVisualStyleBackColor = True
        '
        'txtSearchName
        '
        Me.txtSearchName.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchName.Location = New System.Drawing.Point(635, 315)
        Me.txtSearchName.Name = "txtSearchName"
        Me.txtSearchName.Size = New System.Drawing.Size(120, 20)
        Me.txtSearchName.TabIndex = 436
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(560, 318)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 437
        Me.Label1.Text = "Search Name:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(758, 318)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 439
        Me.Label2.Text = "Company:"
        '
        'txtSearchCompany
        '
        Me.txtSearchCompany.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchCompany.Location = New System.Drawing.Point(811, 315)
        Me.txtSearchCompany.Name = "txtSearchCompany"
        Me.txtSearchCompany.Size = New System.Drawing.Size(120, 20)
        Me.txtSearchCompany.TabIndex = 438
        '
        'GroupBoxDetails
        '
        Me.GroupBoxDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxDetails.Controls.Add(Me.rbtnMoreDetails)
        Me.GroupBoxDetails.Controls.Add(Me.rbtnLessDetails)
        Me.GroupBoxDetails.Location = New System.Drawing.Point(831, -1)
        Me.GroupBoxDetails.Name = "GroupBoxDetails"
        Me.GroupBoxDetails.Size = New System.Drawing.Size(99, 38)
        Me.GroupBoxDetails.TabIndex = 431
        Me.GroupBoxDetails.TabStop = False
        Me.GroupBoxDetails.Text = "Details"
        '
        'rbtnMoreDetails
        '
        Me.rbtnMoreDetails.AutoSize = True
        Me.rbtnMoreDetails.Location = New System.Drawing.Point(49, 15)
        Me.rbtnMoreDetails.Name = "rbtnMoreDetails"
        Me.rbtnMoreDetails.Size = New System.Drawing.Size(49, 17)
        Me.rbtnMoreDetails.TabIndex = 2
        Me.rbtnMoreDetails.Text = "More"
        Me.rbtnMoreDetails.UseVisualStyleBackColor = True
        '
        'rbtnLessDetails
        '
        Me.rbtnLessDetails.AutoSize = True
        Me.rbtnLessDetails.Checked = True
        Me.rbtnLessDetails.Location = New System.Drawing.Point(4, 15)
        Me.rbtnLessDetails.Name = "rbtnLessDetails"
        Me.rbtnLessDetails.Size = New System.Drawing.Size(47, 17)
        Me.rbtnLessDetails.TabIndex = 0
        Me.rbtnLessDetails.TabStop = True
        Me.rbtnLessDetails.Text = "Less"
        Me.rbtnLessDetails.UseVisualStyleBackColor = True
        '
        'cboAssingedToSubordinate
        '
        Me.cboAssingedToSubordinate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboAssingedToSubordinate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssingedToSubordinate.FormattingEnabled = True
        Me.cboAssingedToSubordinate.Location = New System.Drawing.Point(2, 14)
        Me.cboAssingedToSubordinate.Name = "cboAssingedToSubordinate"
        Me.cboAssingedToSubordinate.Size = New System.Drawing.Size(106, 21)
        Me.cboAssingedToSubordinate.TabIndex = 453
        Me.cboAssingedToSubordinate.Visible = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.Blue
        Me.btnRefresh.Location = New System.Drawing.Point(443, 0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(48, 18)
        Me.btnRefresh.TabIndex = 454
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'cboAssingedBy
        '
        Me.cboAssingedBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssingedBy.FormattingEnabled = True
        Me.cboAssingedBy.Location = New System.Drawing.Point(2, 14)
        Me.cboAssingedBy.Name = "cboAssingedBy"
        Me.cboAssingedBy.Size = New System.Drawing.Size(106, 21)
        Me.cboAssingedBy.TabIndex = 455
        '
        'GroupBoxAssignedBy
        '
        Me.GroupBoxAssignedBy.Controls.Add(Me.cboAssingedBy)
        Me.GroupBoxAssignedBy.Location = New System.Drawing.Point(218, -1)
        Me.GroupBoxAssignedBy.Name = "GroupBoxAssignedBy"
        Me.GroupBoxAssignedBy.Size = New System.Drawing.Size(111, 38)
        Me.GroupBoxAssignedBy.TabIndex = 456
        Me.GroupBoxAssignedBy.TabStop = False
        Me.GroupBoxAssignedBy.Text = "Assigned By"
        '
        'GroupBoxAssignedTo
        '
        Me.GroupBoxAssignedTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxAssignedTo.Controls.Add(Me.cboAssingedToSuperordinate)
        Me.GroupBoxAssignedTo.Controls.Add(Me.cboAssingedToSubordinate)
        Me.GroupBoxAssignedTo.Location = New System.Drawing.Point(605, -1)
        Me.GroupBoxAssignedTo.Name = "GroupBoxAssignedTo"
        Me.GroupBoxAssignedTo.Size = New System.Drawing.Size(111, 38)
        Me.GroupBoxAssignedTo.TabIndex = 457
        Me.GroupBoxAssignedTo.TabStop = False
        Me.GroupBoxAssignedTo.Text = "Assigned To"
        Me.GroupBoxAssignedTo.Visible = False
        '
        'cboAssingedToSuperordinate
        '
        Me.cboAssingedToSuperordinate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboAssingedToSuperordinate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAssingedToSuperordinate.FormattingEnabled = True
        Me.cboAssingedToSuperordinate.Location = New System.Drawing.Point(2, 14)
        Me.cboAssingedToSuperordinate.Name = "cboAssingedToSuperordinate"
        Me.cboAssingedToSuperordinate.Size = New System.Drawing.Size(106, 21)
        Me.cboAssingedToSuperordinate.TabIndex = 454
        Me.cboAssingedToSuperordinate.Visible = False
        '
        'GroupBoxStatus
        '
        Me.GroupBoxStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxStatus.Controls.Add(Me.cboStatus)
        Me.GroupBoxStatus.Location = New System.Drawing.Point(718, -1)
        Me.GroupBoxStatus.Name = "GroupBoxStatus"
        Me.GroupBoxStatus.Size = New System.Drawing.Size(111, 38)
        Me.GroupBoxStatus.TabIndex = 458
        Me.GroupBoxStatus.TabStop = False
        Me.GroupBoxStatus.Text = "Status"
        '
        'cboStatus
        '
        Me.cboStatus.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(2, 14)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(106, 21)
        Me.cboStatus.TabIndex = 453
        '
        'Followup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBoxStatus)
        Me.Controls.Add(Me.GroupBoxAssignedTo)
        Me.Controls.Add(Me.GroupBoxAssignedBy)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.GroupBoxDetails)
        Me.Controls.Add(Me.txtSearchName)
        Me.Controls.Add(Me.txtSearchCompany)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblRFQ)
        Me.Controls.Add(Me.grdRFQ)
        Me.Controls.Add(Me.GroupBoxAssigned)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.grdRemarks)
        Me.Controls.Add(Me.grdTasks)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ckDone)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Followup"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Follow up"
        CType(Me.grdRemarks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxAssigned.ResumeLayout(False)
        Me.GroupBoxAssigned.PerformLayout()
        CType(Me.grdRFQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxDetails.ResumeLayout(False)
        Me.GroupBoxDetails.PerformLayout()
        Me.GroupBoxAssignedBy.ResumeLayout(False)
        Me.GroupBoxAssignedTo.ResumeLayout(False)
        Me.GroupBoxStatus.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdRemarks As System.Windows.Forms.DataGridView
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBoxAssigned As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnSuperordinate As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnMe As System.Windows.Forms.RadioButton
    Friend WithEvents ckDone As System.Windows.Forms.CheckBox
    Friend WithEvents grdRFQ As System.Windows.Forms.DataGridView
    Friend WithEvents lblRFQ As System.Windows.Forms.Label
    Friend WithEvents grdTasks As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnRFQAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRFQNew As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRFQInProgress As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRFQSent As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSubordinate As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearchName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSearchCompany As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxDetails As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnMoreDetails As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLessDetails As System.Windows.Forms.RadioButton
    Friend WithEvents cboAssingedToSubordinate As System.Windows.Forms.ComboBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents cboAssingedBy As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxAssignedBy As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxAssignedTo As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxStatus As System.Windows.Forms.GroupBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboAssingedToSuperordinate As System.Windows.Forms.ComboBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeManage
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne le modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtCardNo = New System.Windows.Forms.TextBox()
        Me.lblCardNo = New System.Windows.Forms.Label()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.grdWorkTime = New System.Windows.Forms.DataGridView()
        Me.grdTimeDetails = New System.Windows.Forms.DataGridView()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.grdEmpTime = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnNextMonth = New System.Windows.Forms.Button()
        Me.btnPreviousMonth = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.txtNo = New System.Windows.Forms.TextBox()
        Me.lblTotWorkHours = New System.Windows.Forms.Label()
        Me.lblTotWorked = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbltotalDiff = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.grdWorkTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTimeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEmpTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(768, 495)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 283
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRecordPosition.Enabled = False
        Me.txtRecordPosition.Location = New System.Drawing.Point(373, 523)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(90, 20)
        Me.txtRecordPosition.TabIndex = 288
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Location = New System.Drawing.Point(515, 512)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 282
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Location = New System.Drawing.Point(469, 512)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 281
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Location = New System.Drawing.Point(281, 512)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 279
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(314, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(202, 31)
        Me.lblTitle.TabIndex = 16
        Me.lblTitle.Text = "Work scheduler"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtCardNo)
        Me.Panel1.Controls.Add(Me.lblCardNo)
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(835, 36)
        Me.Panel1.TabIndex = 289
        '
        'txtCardNo
        '
        Me.txtCardNo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtCardNo.Location = New System.Drawing.Point(68, 6)
        Me.txtCardNo.Name = "txtCardNo"
        Me.txtCardNo.ReadOnly = True
        Me.txtCardNo.Size = New System.Drawing.Size(240, 20)
        Me.txtCardNo.TabIndex = 380
        Me.txtCardNo.Visible = False
        '
        'lblCardNo
        '
        Me.lblCardNo.AutoSize = True
        Me.lblCardNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardNo.Location = New System.Drawing.Point(4, 6)
        Me.lblCardNo.Name = "lblCardNo"
        Me.lblCardNo.Size = New System.Drawing.Size(64, 17)
        Me.lblCardNo.TabIndex = 381
        Me.lblCardNo.Text = "Card No:"
        Me.lblCardNo.Visible = False
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Location = New System.Drawing.Point(327, 512)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 280
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(4, 11)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(70, 17)
        Me.lblName.TabIndex = 287
        Me.lblName.Text = "Employee"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtName.Location = New System.Drawing.Point(78, 11)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(155, 20)
        Me.txtName.TabIndex = 284
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(12, 495)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 295
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'grdWorkTime
        '
        Me.grdWorkTime.AllowUserToAddRows = False
        Me.grdWorkTime.AllowUserToDeleteRows = False
        Me.grdWorkTime.AllowUserToResizeColumns = False
        Me.grdWorkTime.AllowUserToResizeRows = False
        Me.grdWorkTime.BackgroundColor = System.Drawing.Color.White
        Me.grdWorkTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdWorkTime.Location = New System.Drawing.Point(14, 19)
        Me.grdWorkTime.MultiSelect = False
        Me.grdWorkTime.Name = "grdWorkTime"
        Me.grdWorkTime.ReadOnly = True
        Me.grdWorkTime.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdWorkTime.RowHeadersVisible = False
        Me.grdWorkTime.RowTemplate.Height = 17
        Me.grdWorkTime.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdWorkTime.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdWorkTime.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdWorkTime.ShowCellErrors = False
        Me.grdWorkTime.Size = New System.Drawing.Size(303, 142)
        Me.grdWorkTime.TabIndex = 296
        '
        'grdTimeDetails
        '
        Me.grdTimeDetails.AllowUserToAddRows = False
        Me.grdTimeDetails.AllowUserToDeleteRows = False
        Me.grdTimeDetails.AllowUserToResizeRows = False
        Me.grdTimeDetails.BackgroundColor = System.Drawing.Color.White
        Me.grdTimeDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTimeDetails.Location = New System.Drawing.Point(14, 22)
        Me.grdTimeDetails.MultiSelect = False
        Me.grdTimeDetails.Name = "grdTimeDetails"
        Me.grdTimeDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdTimeDetails.RowHeadersVisible = False
        Me.grdTimeDetails.RowTemplate.Height = 17
        Me.grdTimeDetails.RowTemplate.ReadOnly = True
        Me.grdTimeDetails.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTimeDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdTimeDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdTimeDetails.ShowCellErrors = False
        Me.grdTimeDetails.ShowCellToolTips = False
        Me.grdTimeDetails.ShowEditingIcon = False
        Me.grdTimeDetails.ShowRowErrors = False
        Me.grdTimeDetails.Size = New System.Drawing.Size(303, 142)
        Me.grdTimeDetails.TabIndex = 297
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyy hh:mm tt"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(674, 11)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(144, 20)
        Me.DateTimePicker1.TabIndex = 298
        '
        'grdEmpTime
        '
        Me.grdEmpTime.AllowUserToAddRows = False
        Me.grdEmpTime.AllowUserToDeleteRows = False
        Me.grdEmpTime.AllowUserToResizeColumns = False
        Me.grdEmpTime.AllowUserToResizeRows = False
        Me.grdEmpTime.BackgroundColor = System.Drawing.Color.White
        Me.grdEmpTime.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEmpTime.Location = New System.Drawing.Point(6, 19)
        Me.grdEmpTime.MultiSelect = False
        Me.grdEmpTime.Name = "grdEmpTime"
        Me.grdEmpTime.ReadOnly = True
        Me.grdEmpTime.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdEmpTime.RowHeadersVisible = False
        Me.grdEmpTime.RowTemplate.Height = 17
        Me.grdEmpTime.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdEmpTime.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdEmpTime.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEmpTime.ShowCellErrors = False
        Me.grdEmpTime.Size = New System.Drawing.Size(481, 363)
        Me.grdEmpTime.TabIndex = 299
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnNextMonth)
        Me.Panel2.Controls.Add(Me.btnPreviousMonth)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.DateTimePicker1)
        Me.Panel2.Controls.Add(Me.DateTimePicker2)
        Me.Panel2.Controls.Add(Me.lblName)
        Me.Panel2.Controls.Add(Me.txtNo)
        Me.Panel2.Location = New System.Drawing.Point(1, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(835, 44)
        Me.Panel2.TabIndex = 300
        '
        'btnNextMonth
        '
        Me.btnNextMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNextMonth.Location = New System.Drawing.Point(478, 9)
        Me.btnNextMonth.Name = "btnNextMonth"
        Me.btnNextMonth.Size = New System.Drawing.Size(57, 22)
        Me.btnNextMonth.TabIndex = 377
        Me.btnNextMonth.Text = ">"
        Me.btnNextMonth.UseVisualStyleBackColor = True
        '
        'btnPreviousMonth
        '
        Me.btnPreviousMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreviousMonth.Location = New System.Drawing.Point(296, 9)
        Me.btnPreviousMonth.Name = "btnPreviousMonth"
        Me.btnPreviousMonth.Size = New System.Drawing.Size(57, 22)
        Me.btnPreviousMonth.TabIndex = 376
        Me.btnPreviousMonth.Text = "<"
        Me.btnPreviousMonth.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(632, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 17)
        Me.Label4.TabIndex = 301
        Me.Label4.Text = "Date"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "MMMM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(355, 11)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(117, 20)
        Me.DateTimePicker2.TabIndex = 300
        '
        'txtNo
        '
        Me.txtNo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNo.Enabled = False
        Me.txtNo.Location = New System.Drawing.Point(146, 11)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.ReadOnly = True
        Me.txtNo.Size = New System.Drawing.Size(87, 20)
        Me.txtNo.TabIndex = 286
        '
        'lblTotWorkHours
        '
        Me.lblTotWorkHours.AutoSize = True
        Me.lblTotWorkHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotWorkHours.Location = New System.Drawing.Point(125, 161)
        Me.lblTotWorkHours.Name = "lblTotWorkHours"
        Me.lblTotWorkHours.Size = New System.Drawing.Size(134, 15)
        Me.lblTotWorkHours.TabIndex = 299
        Me.lblTotWorkHours.Text = "Total hours per week: 0"
        '
        'lblTotWorked
        '
        Me.lblTotWorked.AutoSize = True
        Me.lblTotWorked.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotWorked.Location = New System.Drawing.Point(11, 169)
        Me.lblTotWorked.Name = "lblTotWorked"
        Me.lblTotWorked.Size = New System.Drawing.Size(124, 15)
        Me.lblTotWorked.TabIndex = 301
        Me.lblTotWorked.Text = "Total worked hours: 0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(107, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 17)
        Me.Label1.TabIndex = 302
        Me.Label1.Text = "Weekly schedule"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(90, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 17)
        Me.Label2.TabIndex = 303
        Me.Label2.Text = "Actual worked hours"
        '
        'lbltotalDiff
        '
        Me.lbltotalDiff.AutoSize = True
        Me.lbltotalDiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalDiff.Location = New System.Drawing.Point(175, 169)
        Me.lbltotalDiff.Name = "lbltotalDiff"
        Me.lbltotalDiff.Size = New System.Drawing.Size(100, 15)
        Me.lbltotalDiff.TabIndex = 304
        Me.lbltotalDiff.Text = "Total overtime : 0"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.grdWorkTime)
        Me.Panel3.Controls.Add(Me.lblTotWorkHours)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(1, 87)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(335, 182)
        Me.Panel3.TabIndex = 305
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.grdTimeDetails)
        Me.Panel4.Controls.Add(Me.lbltotalDiff)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.lblTotWorked)
        Me.Panel4.Location = New System.Drawing.Point(1, 288)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(335, 193)
        Me.Panel4.TabIndex = 306
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.grdEmpTime)
        Me.Panel5.Location = New System.Drawing.Point(339, 87)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(497, 394)
        Me.Panel5.TabIndex = 307
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(189, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 17)
        Me.Label5.TabIndex = 305
        Me.Label5.Text = "Details log in/out"
        '
        'TimeManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(837, 564)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "TimeManage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdWorkTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTimeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEmpTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents grdWorkTime As System.Windows.Forms.DataGridView
    Friend WithEvents grdTimeDetails As System.Windows.Forms.DataGridView
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents grdEmpTime As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblTotWorkHours As System.Windows.Forms.Label
    Friend WithEvents lblTotWorked As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbltotalDiff As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnNextMonth As System.Windows.Forms.Button
    Friend WithEvents btnPreviousMonth As System.Windows.Forms.Button
    Friend WithEvents txtCardNo As System.Windows.Forms.TextBox
    Friend WithEvents lblCardNo As System.Windows.Forms.Label
End Class

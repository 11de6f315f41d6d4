<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Warehouse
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
        Me.lblNo = New System.Windows.Forms.Label
        Me.txtNo = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblExtra1 = New System.Windows.Forms.Label
        Me.txtExtra1 = New System.Windows.Forms.TextBox
        Me.lblExtra2 = New System.Windows.Forms.Label
        Me.txtExtra2 = New System.Windows.Forms.TextBox
        Me.lblExtra3 = New System.Windows.Forms.Label
        Me.txtExtra3 = New System.Windows.Forms.TextBox
        Me.ckExtra = New System.Windows.Forms.CheckBox
        Me.lblCombo = New System.Windows.Forms.Label
        Me.cboExtra = New System.Windows.Forms.ComboBox
        Me.lblInteract = New System.Windows.Forms.Label
        Me.grdInteract = New System.Windows.Forms.DataGridView
        Me.lblLevel = New System.Windows.Forms.Label
        Me.nupLevel = New System.Windows.Forms.NumericUpDown
        Me.btnAddInteract = New System.Windows.Forms.Button
        Me.btnDelInteract = New System.Windows.Forms.Button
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
        CType(Me.grdInteract, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupLevel, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblTitle.Text = "Warehouse"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnDelInteract)
        Me.Panel2.Controls.Add(Me.btnAddInteract)
        Me.Panel2.Controls.Add(Me.nupLevel)
        Me.Panel2.Controls.Add(Me.lblLevel)
        Me.Panel2.Controls.Add(Me.grdInteract)
        Me.Panel2.Controls.Add(Me.lblInteract)
        Me.Panel2.Controls.Add(Me.cboExtra)
        Me.Panel2.Controls.Add(Me.lblCombo)
        Me.Panel2.Controls.Add(Me.ckExtra)
        Me.Panel2.Controls.Add(Me.txtExtra3)
        Me.Panel2.Controls.Add(Me.lblExtra3)
        Me.Panel2.Controls.Add(Me.txtExtra2)
        Me.Panel2.Controls.Add(Me.lblExtra2)
        Me.Panel2.Controls.Add(Me.txtExtra1)
        Me.Panel2.Controls.Add(Me.lblExtra1)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.lblName)
        Me.Panel2.Controls.Add(Me.txtNo)
        Me.Panel2.Controls.Add(Me.lblNo)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(2, 43)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(595, 216)
        Me.Panel2.TabIndex = 2
        '
        'lblNo
        '
        Me.lblNo.AutoSize = True
        Me.lblNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNo.Location = New System.Drawing.Point(74, 15)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.TabIndex = 3
        Me.lblNo.Text = "No :"
        '
        'txtNo
        '
        Me.txtNo.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtNo.Location = New System.Drawing.Point(107, 14)
        Me.txtNo.Name = "txtNo"
        Me.txtNo.ReadOnly = True
        Me.txtNo.Size = New System.Drawing.Size(75, 20)
        Me.txtNo.TabIndex = 4
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(58, 41)
        Me.lblName.Name = "lblName"
        Me.lblName.TabIndex = 5
        Me.lblName.Text = "Name :"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtName.Location = New System.Drawing.Point(107, 40)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(438, 20)
        Me.txtName.TabIndex = 6
        '
        'lblExtra1
        '
        Me.lblExtra1.AutoSize = True
        Me.lblExtra1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtra1.Location = New System.Drawing.Point(10, 67)
        Me.lblExtra1.Name = "lblExtra1"
        Me.lblExtra1.TabIndex = 7
        Me.lblExtra1.Text = ""
        Me.lblExtra1.Visible = False
        '
        'txtExtra1
        '
        Me.txtExtra1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtExtra1.Location = New System.Drawing.Point(107, 66)
        Me.txtExtra1.Name = "txtExtra1"
        Me.txtExtra1.ReadOnly = True
        Me.txtExtra1.Size = New System.Drawing.Size(200, 20)
        Me.txtExtra1.TabIndex = 8
        Me.txtExtra1.Visible = False
        '
        'lblExtra2
        '
        Me.lblExtra2.AutoSize = True
        Me.lblExtra2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtra2.Location = New System.Drawing.Point(10, 93)
        Me.lblExtra2.Name = "lblExtra2"
        Me.lblExtra2.TabIndex = 9
        Me.lblExtra2.Text = ""
        Me.lblExtra2.Visible = False
        '
        'txtExtra2
        '
        Me.txtExtra2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtExtra2.Location = New System.Drawing.Point(107, 92)
        Me.txtExtra2.Name = "txtExtra2"
        Me.txtExtra2.ReadOnly = True
        Me.txtExtra2.Size = New System.Drawing.Size(200, 20)
        Me.txtExtra2.TabIndex = 10
        Me.txtExtra2.Visible = False
        '
        'lblExtra3
        '
        Me.lblExtra3.AutoSize = True
        Me.lblExtra3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtra3.Location = New System.Drawing.Point(10, 119)
        Me.lblExtra3.Name = "lblExtra3"
        Me.lblExtra3.TabIndex = 11
        Me.lblExtra3.Text = ""
        Me.lblExtra3.Visible = False
        '
        'txtExtra3
        '
        Me.txtExtra3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtExtra3.Location = New System.Drawing.Point(107, 118)
        Me.txtExtra3.Name = "txtExtra3"
        Me.txtExtra3.ReadOnly = True
        Me.txtExtra3.Size = New System.Drawing.Size(200, 20)
        Me.txtExtra3.TabIndex = 12
        Me.txtExtra3.Visible = False
        '
        'ckExtra
        '
        Me.ckExtra.AutoSize = True
        Me.ckExtra.Enabled = False
        Me.ckExtra.Location = New System.Drawing.Point(330, 68)
        Me.ckExtra.Name = "ckExtra"
        Me.ckExtra.TabIndex = 13
        Me.ckExtra.UseVisualStyleBackColor = True
        Me.ckExtra.Visible = False
        '
        'lblCombo
        '
        Me.lblCombo.AutoSize = True
        Me.lblCombo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCombo.Location = New System.Drawing.Point(10, 145)
        Me.lblCombo.Name = "lblCombo"
        Me.lblCombo.TabIndex = 14
        Me.lblCombo.Text = ""
        Me.lblCombo.Visible = False
        '
        'cboExtra
        '
        Me.cboExtra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExtra.Enabled = False
        Me.cboExtra.FormattingEnabled = True
        Me.cboExtra.Location = New System.Drawing.Point(107, 144)
        Me.cboExtra.Name = "cboExtra"
        Me.cboExtra.Size = New System.Drawing.Size(200, 21)
        Me.cboExtra.TabIndex = 15
        Me.cboExtra.Visible = False
        '
        'lblInteract
        '
        Me.lblInteract.AutoSize = True
        Me.lblInteract.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInteract.Location = New System.Drawing.Point(10, 67)
        Me.lblInteract.Name = "lblInteract"
        Me.lblInteract.TabIndex = 16
        Me.lblInteract.Text = "Interactions :"
        Me.lblInteract.Visible = False
        '
        'grdInteract
        '
        Me.grdInteract.AllowUserToAddRows = False
        Me.grdInteract.AllowUserToDeleteRows = False
        Me.grdInteract.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdInteract.Location = New System.Drawing.Point(107, 66)
        Me.grdInteract.MultiSelect = False
        Me.grdInteract.Name = "grdInteract"
        Me.grdInteract.ReadOnly = True
        Me.grdInteract.RowHeadersVisible = False
        Me.grdInteract.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdInteract.Size = New System.Drawing.Size(360, 140)
        Me.grdInteract.TabIndex = 17
        Me.grdInteract.Visible = False
        '
        'lblLevel
        '
        Me.lblLevel.AutoSize = True
        Me.lblLevel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLevel.Location = New System.Drawing.Point(475, 67)
        Me.lblLevel.Name = "lblLevel"
        Me.lblLevel.TabIndex = 18
        Me.lblLevel.Text = "Level :"
        Me.lblLevel.Visible = False
        '
        'nupLevel
        '
        Me.nupLevel.Location = New System.Drawing.Point(475, 87)
        Me.nupLevel.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nupLevel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupLevel.Name = "nupLevel"
        Me.nupLevel.Size = New System.Drawing.Size(70, 20)
        Me.nupLevel.TabIndex = 19
        Me.nupLevel.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupLevel.Visible = False
        '
        'btnAddInteract
        '
        Me.btnAddInteract.Location = New System.Drawing.Point(475, 113)
        Me.btnAddInteract.Name = "btnAddInteract"
        Me.btnAddInteract.Size = New System.Drawing.Size(70, 25)
        Me.btnAddInteract.TabIndex = 20
        Me.btnAddInteract.Text = "&Add"
        Me.btnAddInteract.UseVisualStyleBackColor = True
        Me.btnAddInteract.Visible = False
        '
        'btnDelInteract
        '
        Me.btnDelInteract.Location = New System.Drawing.Point(475, 143)
        Me.btnDelInteract.Name = "btnDelInteract"
        Me.btnDelInteract.Size = New System.Drawing.Size(70, 25)
        Me.btnDelInteract.TabIndex = 21
        Me.btnDelInteract.Text = "&Remove"
        Me.btnDelInteract.UseVisualStyleBackColor = True
        Me.btnDelInteract.Visible = False
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(4, 267)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 22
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
        Me.btnModify.TabIndex = 23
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
        Me.btnDelete.TabIndex = 24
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
        Me.btnList.TabIndex = 25
        Me.btnList.Text = "&List"
        Me.btnList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnList.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Location = New System.Drawing.Point(256, 284)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveFirst.TabIndex = 26
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Location = New System.Drawing.Point(302, 284)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(40, 40)
        Me.btnMovePrevious.TabIndex = 27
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
        Me.txtRecordPosition.TabIndex = 28
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Location = New System.Drawing.Point(444, 284)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveNext.TabIndex = 29
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Location = New System.Drawing.Point(490, 284)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(40, 40)
        Me.btnMoveLast.TabIndex = 30
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(536, 267)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 31
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Warehouse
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
        Me.Name = "Warehouse"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.grdInteract, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupLevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblNo As System.Windows.Forms.Label
    Friend WithEvents txtNo As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblExtra1 As System.Windows.Forms.Label
    Friend WithEvents txtExtra1 As System.Windows.Forms.TextBox
    Friend WithEvents lblExtra2 As System.Windows.Forms.Label
    Friend WithEvents txtExtra2 As System.Windows.Forms.TextBox
    Friend WithEvents lblExtra3 As System.Windows.Forms.Label
    Friend WithEvents txtExtra3 As System.Windows.Forms.TextBox
    Friend WithEvents ckExtra As System.Windows.Forms.CheckBox
    Friend WithEvents lblCombo As System.Windows.Forms.Label
    Friend WithEvents cboExtra As System.Windows.Forms.ComboBox
    Friend WithEvents lblInteract As System.Windows.Forms.Label
    Friend WithEvents grdInteract As System.Windows.Forms.DataGridView
    Friend WithEvents lblLevel As System.Windows.Forms.Label
    Friend WithEvents nupLevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnAddInteract As System.Windows.Forms.Button
    Friend WithEvents btnDelInteract As System.Windows.Forms.Button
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

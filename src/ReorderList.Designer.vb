<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReorderList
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.ckBxSelectAll = New System.Windows.Forms.CheckBox
        Me.btnOrderItems = New System.Windows.Forms.Button
        Me.GroupBoxType = New System.Windows.Forms.GroupBox
        Me.rBtnAll = New System.Windows.Forms.RadioButton
        Me.RbtnSupplier = New System.Windows.Forms.RadioButton
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxType.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Location = New System.Drawing.Point(1, 46)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(558, 415)
        Me.grd.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(558, 39)
        Me.Panel1.TabIndex = 19
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(226, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(103, 31)
        Me.lblTitle.TabIndex = 18
        Me.lblTitle.Text = "Orders"
        '
        'ckBxSelectAll
        '
        Me.ckBxSelectAll.AutoSize = True
        Me.ckBxSelectAll.Location = New System.Drawing.Point(3, 471)
        Me.ckBxSelectAll.Name = "ckBxSelectAll"
        Me.ckBxSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.ckBxSelectAll.TabIndex = 20
        Me.ckBxSelectAll.Text = "Select All"
        Me.ckBxSelectAll.UseVisualStyleBackColor = True
        '
        'btnOrderItems
        '
        Me.btnOrderItems.Location = New System.Drawing.Point(139, 467)
        Me.btnOrderItems.Name = "btnOrderItems"
        Me.btnOrderItems.Size = New System.Drawing.Size(145, 23)
        Me.btnOrderItems.TabIndex = 288
        Me.btnOrderItems.Text = "Order Selected Items From"
        Me.btnOrderItems.UseVisualStyleBackColor = True
        '
        'GroupBoxType
        '
        Me.GroupBoxType.Controls.Add(Me.rBtnAll)
        Me.GroupBoxType.Controls.Add(Me.RbtnSupplier)
        Me.GroupBoxType.Location = New System.Drawing.Point(290, 462)
        Me.GroupBoxType.Name = "GroupBoxType"
        Me.GroupBoxType.Size = New System.Drawing.Size(144, 29)
        Me.GroupBoxType.TabIndex = 362
        Me.GroupBoxType.TabStop = False
        '
        'rBtnAll
        '
        Me.rBtnAll.AutoSize = True
        Me.rBtnAll.Checked = True
        Me.rBtnAll.Location = New System.Drawing.Point(6, 9)
        Me.rBtnAll.Name = "rBtnAll"
        Me.rBtnAll.Size = New System.Drawing.Size(36, 17)
        Me.rBtnAll.TabIndex = 1
        Me.rBtnAll.TabStop = True
        Me.rBtnAll.Text = "All"
        Me.rBtnAll.UseVisualStyleBackColor = True
        '
        'RbtnSupplier
        '
        Me.RbtnSupplier.AutoSize = True
        Me.RbtnSupplier.Location = New System.Drawing.Point(76, 9)
        Me.RbtnSupplier.Name = "RbtnSupplier"
        Me.RbtnSupplier.Size = New System.Drawing.Size(63, 17)
        Me.RbtnSupplier.TabIndex = 0
        Me.RbtnSupplier.Text = "Supplier"
        Me.RbtnSupplier.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.Alvetra.My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(491, 498)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 363
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = Global.Alvetra.My.Resources.Resources.Save
        Me.btnSave.Location = New System.Drawing.Point(12, 498)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 57)
        Me.btnSave.TabIndex = 373
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'ReorderList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 557)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.GroupBoxType)
        Me.Controls.Add(Me.btnOrderItems)
        Me.Controls.Add(Me.ckBxSelectAll)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ReorderList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBoxType.ResumeLayout(False)
        Me.GroupBoxType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents ckBxSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnOrderItems As System.Windows.Forms.Button
    Friend WithEvents GroupBoxType As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnAll As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnSupplier As System.Windows.Forms.RadioButton
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestList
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
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RbtnCode = New System.Windows.Forms.RadioButton
        Me.RbtnDesc = New System.Windows.Forms.RadioButton
        Me.RBtnEnding = New System.Windows.Forms.RadioButton
        Me.rBtnFilter = New System.Windows.Forms.RadioButton
        Me.GroupBoxSearch = New System.Windows.Forms.GroupBox
        Me.RbtnSearch = New System.Windows.Forms.RadioButton
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.RBtnStarting = New System.Windows.Forms.RadioButton
        Me.btnOk = New System.Windows.Forms.Button
        Me.grd = New System.Windows.Forms.DataGridView
        Me.RBtnIncluding = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.ckSelectAll = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxSearch.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(452, 501)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 366
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(688, 28)
        Me.Panel1.TabIndex = 370
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(315, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(55, 27)
        Me.lblTitle.TabIndex = 17
        Me.lblTitle.Text = "Test"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbtnCode)
        Me.GroupBox2.Controls.Add(Me.RbtnDesc)
        Me.GroupBox2.Location = New System.Drawing.Point(557, 26)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(130, 30)
        Me.GroupBox2.TabIndex = 369
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'RbtnCode
        '
        Me.RbtnCode.AutoSize = True
        Me.RbtnCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnCode.Location = New System.Drawing.Point(77, 10)
        Me.RbtnCode.Name = "RbtnCode"
        Me.RbtnCode.Size = New System.Drawing.Size(50, 17)
        Me.RbtnCode.TabIndex = 4
        Me.RbtnCode.TabStop = True
        Me.RbtnCode.Text = "Code"
        Me.RbtnCode.UseVisualStyleBackColor = True
        '
        'RbtnDesc
        '
        Me.RbtnDesc.AutoSize = True
        Me.RbtnDesc.Checked = True
        Me.RbtnDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnDesc.Location = New System.Drawing.Point(3, 10)
        Me.RbtnDesc.Name = "RbtnDesc"
        Me.RbtnDesc.Size = New System.Drawing.Size(77, 17)
        Me.RbtnDesc.TabIndex = 3
        Me.RbtnDesc.TabStop = True
        Me.RbtnDesc.Text = "Description"
        Me.RbtnDesc.UseVisualStyleBackColor = True
        '
        'RBtnEnding
        '
        Me.RBtnEnding.AutoSize = True
        Me.RBtnEnding.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnEnding.Location = New System.Drawing.Point(102, 10)
        Me.RBtnEnding.Name = "RBtnEnding"
        Me.RBtnEnding.Size = New System.Drawing.Size(44, 17)
        Me.RBtnEnding.TabIndex = 5
        Me.RBtnEnding.TabStop = True
        Me.RBtnEnding.Text = "End"
        Me.RBtnEnding.UseVisualStyleBackColor = True
        '
        'rBtnFilter
        '
        Me.rBtnFilter.AutoSize = True
        Me.rBtnFilter.Location = New System.Drawing.Point(4, 9)
        Me.rBtnFilter.Name = "rBtnFilter"
        Me.rBtnFilter.Size = New System.Drawing.Size(47, 17)
        Me.rBtnFilter.TabIndex = 1
        Me.rBtnFilter.Text = "Filter"
        Me.rBtnFilter.UseVisualStyleBackColor = True
        '
        'GroupBoxSearch
        '
        Me.GroupBoxSearch.Controls.Add(Me.rBtnFilter)
        Me.GroupBoxSearch.Controls.Add(Me.RbtnSearch)
        Me.GroupBoxSearch.Location = New System.Drawing.Point(21, 26)
        Me.GroupBoxSearch.Name = "GroupBoxSearch"
        Me.GroupBoxSearch.Size = New System.Drawing.Size(112, 30)
        Me.GroupBoxSearch.TabIndex = 371
        Me.GroupBoxSearch.TabStop = False
        Me.GroupBoxSearch.Visible = False
        '
        'RbtnSearch
        '
        Me.RbtnSearch.AutoSize = True
        Me.RbtnSearch.Checked = True
        Me.RbtnSearch.Location = New System.Drawing.Point(51, 9)
        Me.RbtnSearch.Name = "RbtnSearch"
        Me.RbtnSearch.Size = New System.Drawing.Size(59, 17)
        Me.RbtnSearch.TabIndex = 0
        Me.RbtnSearch.TabStop = True
        Me.RbtnSearch.Text = "Search"
        Me.RbtnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(134, 34)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(271, 20)
        Me.txtSearch.TabIndex = 364
        Me.txtSearch.Visible = False
        '
        'RBtnStarting
        '
        Me.RBtnStarting.AutoSize = True
        Me.RBtnStarting.Checked = True
        Me.RBtnStarting.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnStarting.Location = New System.Drawing.Point(4, 10)
        Me.RBtnStarting.Name = "RBtnStarting"
        Me.RBtnStarting.Size = New System.Drawing.Size(47, 17)
        Me.RBtnStarting.TabIndex = 3
        Me.RBtnStarting.TabStop = True
        Me.RBtnStarting.Text = "Start"
        Me.RBtnStarting.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(164, 501)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 365
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Location = New System.Drawing.Point(3, 32)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grd.Size = New System.Drawing.Size(686, 463)
        Me.grd.TabIndex = 363
        '
        'RBtnIncluding
        '
        Me.RBtnIncluding.AutoSize = True
        Me.RBtnIncluding.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnIncluding.Location = New System.Drawing.Point(50, 10)
        Me.RBtnIncluding.Name = "RBtnIncluding"
        Me.RBtnIncluding.Size = New System.Drawing.Size(53, 17)
        Me.RBtnIncluding.TabIndex = 4
        Me.RBtnIncluding.TabStop = True
        Me.RBtnIncluding.Text = "Includ"
        Me.RBtnIncluding.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBtnEnding)
        Me.GroupBox1.Controls.Add(Me.RBtnIncluding)
        Me.GroupBox1.Controls.Add(Me.RBtnStarting)
        Me.GroupBox1.Location = New System.Drawing.Point(408, 26)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(148, 30)
        Me.GroupBox1.TabIndex = 368
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Location = New System.Drawing.Point(304, 505)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(71, 13)
        Me.lblTotItems.TabIndex = 367
        Me.lblTotItems.Text = "Total Items: 0"
        '
        'ckSelectAll
        '
        Me.ckSelectAll.AutoSize = True
        Me.ckSelectAll.Location = New System.Drawing.Point(8, 13)
        Me.ckSelectAll.Name = "ckSelectAll"
        Me.ckSelectAll.Size = New System.Drawing.Size(15, 14)
        Me.ckSelectAll.TabIndex = 18
        Me.ckSelectAll.UseVisualStyleBackColor = True
        '
        'TestList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 530)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckSelectAll)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBoxSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblTotItems)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "TestList"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxSearch.ResumeLayout(False)
        Me.GroupBoxSearch.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnCode As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnDesc As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnEnding As System.Windows.Forms.RadioButton
    Friend WithEvents rBtnFilter As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxSearch As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnSearch As System.Windows.Forms.RadioButton
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents RBtnStarting As System.Windows.Forms.RadioButton
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents RBtnIncluding As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotItems As System.Windows.Forms.Label
    Friend WithEvents ckSelectAll As System.Windows.Forms.CheckBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CostDiff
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnFix = New System.Windows.Forms.Button
        Me.lblCount = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.grd = New System.Windows.Forms.DataGridView
        Me.lblLastAvgCost = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtnCostSales = New System.Windows.Forms.RadioButton
        Me.rbtnCostStock = New System.Windows.Forms.RadioButton
        Me.Panel1.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(675, 29)
        Me.Panel1.TabIndex = 366
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(244, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(236, 27)
        Me.lblTitle.TabIndex = 17
        Me.lblTitle.Text = "Average Cost History"
        '
        'btnFix
        '
        Me.btnFix.Image = My.Resources.Resources.Save
        Me.btnFix.Location = New System.Drawing.Point(130, 486)
        Me.btnFix.Name = "btnFix"
        Me.btnFix.Size = New System.Drawing.Size(57, 57)
        Me.btnFix.TabIndex = 370
        Me.btnFix.Text = "&Fix to"
        Me.btnFix.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFix.UseVisualStyleBackColor = True
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(566, 486)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(47, 13)
        Me.lblCount.TabIndex = 369
        Me.lblCount.Text = "Count: 0"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(482, 486)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 368
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Location = New System.Drawing.Point(1, 37)
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(674, 443)
        Me.grd.TabIndex = 367
        '
        'lblLastAvgCost
        '
        Me.lblLastAvgCost.AutoSize = True
        Me.lblLastAvgCost.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastAvgCost.Location = New System.Drawing.Point(207, 521)
        Me.lblLastAvgCost.Name = "lblLastAvgCost"
        Me.lblLastAvgCost.Size = New System.Drawing.Size(48, 22)
        Me.lblLastAvgCost.TabIndex = 18
        Me.lblLastAvgCost.Text = "0.00"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtnCostSales)
        Me.GroupBox1.Controls.Add(Me.rbtnCostStock)
        Me.GroupBox1.Location = New System.Drawing.Point(212, 476)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(253, 39)
        Me.GroupBox1.TabIndex = 372
        Me.GroupBox1.TabStop = False
        '
        'rbtnCostSales
        '
        Me.rbtnCostSales.AutoSize = True
        Me.rbtnCostSales.Location = New System.Drawing.Point(151, 14)
        Me.rbtnCostSales.Name = "rbtnCostSales"
        Me.rbtnCostSales.Size = New System.Drawing.Size(86, 17)
        Me.rbtnCostSales.TabIndex = 1
        Me.rbtnCostSales.Text = "Cost in Sales"
        Me.rbtnCostSales.UseVisualStyleBackColor = True
        '
        'rbtnCostStock
        '
        Me.rbtnCostStock.AutoSize = True
        Me.rbtnCostStock.Checked = True
        Me.rbtnCostStock.Location = New System.Drawing.Point(18, 14)
        Me.rbtnCostStock.Name = "rbtnCostStock"
        Me.rbtnCostStock.Size = New System.Drawing.Size(88, 17)
        Me.rbtnCostStock.TabIndex = 0
        Me.rbtnCostStock.TabStop = True
        Me.rbtnCostStock.Text = "Cost in Stock"
        Me.rbtnCostStock.UseVisualStyleBackColor = True
        '
        'CostDiff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 544)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblLastAvgCost)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnFix)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "CostDiff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnFix As System.Windows.Forms.Button
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents lblLastAvgCost As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnCostSales As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCostStock As System.Windows.Forms.RadioButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StockList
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
        Me.btnClose = New System.Windows.Forms.Button
        Me.grdStockList = New System.Windows.Forms.DataGridView
        Me.btnOk = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBtnEnding = New System.Windows.Forms.RadioButton
        Me.RBtnIncluding = New System.Windows.Forms.RadioButton
        Me.RBtnStarting = New System.Windows.Forms.RadioButton
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbtnBarcode = New System.Windows.Forms.RadioButton
        Me.RbtnCode = New System.Windows.Forms.RadioButton
        Me.RbtnDesc = New System.Windows.Forms.RadioButton
        Me.GroupBoxSearch = New System.Windows.Forms.GroupBox
        Me.rBtnFilter = New System.Windows.Forms.RadioButton
        Me.RbtnSearch = New System.Windows.Forms.RadioButton
        CType(Me.grdStockList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(452, 461)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'grdStockList
        '
        Me.grdStockList.AllowUserToAddRows = False
        Me.grdStockList.AllowUserToDeleteRows = False
        Me.grdStockList.AllowUserToResizeRows = False
        Me.grdStockList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdStockList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdStockList.Location = New System.Drawing.Point(1, 61)
        Me.grdStockList.MultiSelect = False
        Me.grdStockList.Name = "grdStockList"
        Me.grdStockList.ReadOnly = True
        Me.grdStockList.RowHeadersVisible = False
        Me.grdStockList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdStockList.Size = New System.Drawing.Size(689, 394)
        Me.grdStockList.StandardTab = True
        Me.grdStockList.TabIndex = 0
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(164, 461)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(114, 35)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(195, 20)
        Me.txtSearch.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(455, 2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 9
        Me.TextBox1.Visible = False
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Location = New System.Drawing.Point(304, 465)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(71, 13)
        Me.lblTotItems.TabIndex = 10
        Me.lblTotItems.Text = "Total Items: 0"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBtnEnding)
        Me.GroupBox1.Controls.Add(Me.RBtnIncluding)
        Me.GroupBox1.Controls.Add(Me.RBtnStarting)
        Me.GroupBox1.Location = New System.Drawing.Point(311, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(154, 30)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'RBtnEnding
        '
        Me.RBtnEnding.AutoSize = True
        Me.RBtnEnding.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnEnding.Location = New System.Drawing.Point(107, 10)
        Me.RBtnEnding.Name = "RBtnEnding"
        Me.RBtnEnding.Size = New System.Drawing.Size(44, 17)
        Me.RBtnEnding.TabIndex = 5
        Me.RBtnEnding.TabStop = True
        Me.RBtnEnding.Text = "End"
        Me.RBtnEnding.UseVisualStyleBackColor = True
        '
        'RBtnIncluding
        '
        Me.RBtnIncluding.AutoSize = True
        Me.RBtnIncluding.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnIncluding.Location = New System.Drawing.Point(50, 10)
        Me.RBtnIncluding.Name = "RBtnIncluding"
        Me.RBtnIncluding.Size = New System.Drawing.Size(59, 17)
        Me.RBtnIncluding.TabIndex = 4
        Me.RBtnIncluding.TabStop = True
        Me.RBtnIncluding.Text = "Include"
        Me.RBtnIncluding.UseVisualStyleBackColor = True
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
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(254, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(176, 27)
        Me.lblTitle.TabIndex = 17
        Me.lblTitle.Text = "Search for Item"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(689, 28)
        Me.Panel1.TabIndex = 18
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtnBarcode)
        Me.GroupBox2.Controls.Add(Me.RbtnCode)
        Me.GroupBox2.Controls.Add(Me.RbtnDesc)
        Me.GroupBox2.Location = New System.Drawing.Point(466, 27)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(222, 30)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        '
        'rbtnBarcode
        '
        Me.rbtnBarcode.AutoSize = True
        Me.rbtnBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtnBarcode.Location = New System.Drawing.Point(154, 10)
        Me.rbtnBarcode.Name = "rbtnBarcode"
        Me.rbtnBarcode.Size = New System.Drawing.Size(64, 17)
        Me.rbtnBarcode.TabIndex = 5
        Me.rbtnBarcode.TabStop = True
        Me.rbtnBarcode.Text = "Barcode"
        Me.rbtnBarcode.UseVisualStyleBackColor = True
        '
        'RbtnCode
        '
        Me.RbtnCode.AutoSize = True
        Me.RbtnCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnCode.Location = New System.Drawing.Point(93, 10)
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
        Me.RbtnDesc.Location = New System.Drawing.Point(6, 10)
        Me.RbtnDesc.Name = "RbtnDesc"
        Me.RbtnDesc.Size = New System.Drawing.Size(77, 17)
        Me.RbtnDesc.TabIndex = 3
        Me.RbtnDesc.TabStop = True
        Me.RbtnDesc.Text = "Description"
        Me.RbtnDesc.UseVisualStyleBackColor = True
        '
        'GroupBoxSearch
        '
        Me.GroupBoxSearch.Controls.Add(Me.rBtnFilter)
        Me.GroupBoxSearch.Controls.Add(Me.RbtnSearch)
        Me.GroupBoxSearch.Location = New System.Drawing.Point(1, 27)
        Me.GroupBoxSearch.Name = "GroupBoxSearch"
        Me.GroupBoxSearch.Size = New System.Drawing.Size(112, 30)
        Me.GroupBoxSearch.TabIndex = 362
        Me.GroupBoxSearch.TabStop = False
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
        'StockList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 486)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBoxSearch)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblTotItems)
        Me.Controls.Add(Me.grdStockList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "StockList"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.grdStockList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxSearch.ResumeLayout(False)
        Me.GroupBoxSearch.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents grdStockList As System.Windows.Forms.DataGridView
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTotItems As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBtnEnding As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnIncluding As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnStarting As System.Windows.Forms.RadioButton
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnCode As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnDesc As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxSearch As System.Windows.Forms.GroupBox
    Friend WithEvents rBtnFilter As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnSearch As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnBarcode As System.Windows.Forms.RadioButton
End Class

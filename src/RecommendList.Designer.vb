<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecommendList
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
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTotItems = New System.Windows.Forms.Label
        Me.lblSearch = New System.Windows.Forms.Label
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.grdRecomList = New System.Windows.Forms.DataGridView
        Me.grdAlternList = New System.Windows.Forms.DataGridView
        Me.lblAlternProducts = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBoxType = New System.Windows.Forms.GroupBox
        Me.RbtnAltern = New System.Windows.Forms.RadioButton
        Me.RbtnRecomm = New System.Windows.Forms.RadioButton
        Me.lblRecomProducts = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        CType(Me.grdRecomList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdAlternList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxType.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(189, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(206, 24)
        Me.lblTitle.TabIndex = 27
        Me.lblTitle.Text = "Recommended List"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(0, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(588, 27)
        Me.Panel1.TabIndex = 28
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = True
        Me.lblTotItems.Location = New System.Drawing.Point(272, 488)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(44, 13)
        Me.lblTotItems.TabIndex = 24
        Me.lblTotItems.Text = "Items: 0"
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearch.Location = New System.Drawing.Point(3, 42)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(69, 17)
        Me.lblSearch.TabIndex = 23
        Me.lblSearch.Text = "Search :"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(73, 41)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(313, 20)
        Me.txtSearch.TabIndex = 19
        '
        'grdRecomList
        '
        Me.grdRecomList.AllowUserToAddRows = False
        Me.grdRecomList.AllowUserToDeleteRows = False
        Me.grdRecomList.AllowUserToResizeRows = False
        Me.grdRecomList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdRecomList.Location = New System.Drawing.Point(1, 94)
        Me.grdRecomList.MultiSelect = False
        Me.grdRecomList.Name = "grdRecomList"
        Me.grdRecomList.RowHeadersVisible = False
        Me.grdRecomList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdRecomList.Size = New System.Drawing.Size(586, 233)
        Me.grdRecomList.StandardTab = True
        Me.grdRecomList.TabIndex = 20
        '
        'grdAlternList
        '
        Me.grdAlternList.AllowUserToAddRows = False
        Me.grdAlternList.AllowUserToDeleteRows = False
        Me.grdAlternList.AllowUserToResizeRows = False
        Me.grdAlternList.Location = New System.Drawing.Point(1, 348)
        Me.grdAlternList.MultiSelect = False
        Me.grdAlternList.Name = "grdAlternList"
        Me.grdAlternList.ReadOnly = True
        Me.grdAlternList.RowHeadersVisible = False
        Me.grdAlternList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdAlternList.Size = New System.Drawing.Size(586, 134)
        Me.grdAlternList.TabIndex = 29
        '
        'lblAlternProducts
        '
        Me.lblAlternProducts.AutoSize = True
        Me.lblAlternProducts.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlternProducts.ForeColor = System.Drawing.Color.Red
        Me.lblAlternProducts.Location = New System.Drawing.Point(227, 329)
        Me.lblAlternProducts.Name = "lblAlternProducts"
        Me.lblAlternProducts.Size = New System.Drawing.Size(135, 17)
        Me.lblAlternProducts.TabIndex = 30
        Me.lblAlternProducts.Text = "Alternative Products"
        '
        'btnDelete
        '
        Me.btnDelete.Image = Global.Alvetra.My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(66, 488)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 33
        Me.btnDelete.Tag = "0"
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = Global.Alvetra.My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(3, 488)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 32
        Me.btnModify.Tag = "0"
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.Alvetra.My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(530, 488)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 34
        Me.btnClose.Tag = "0"
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBoxType
        '
        Me.GroupBoxType.Controls.Add(Me.RbtnAltern)
        Me.GroupBoxType.Controls.Add(Me.RbtnRecomm)
        Me.GroupBoxType.Location = New System.Drawing.Point(392, 34)
        Me.GroupBoxType.Name = "GroupBoxType"
        Me.GroupBoxType.Size = New System.Drawing.Size(195, 30)
        Me.GroupBoxType.TabIndex = 35
        Me.GroupBoxType.TabStop = False
        Me.GroupBoxType.Visible = False
        '
        'RbtnAltern
        '
        Me.RbtnAltern.AutoSize = True
        Me.RbtnAltern.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnAltern.ForeColor = System.Drawing.Color.Red
        Me.RbtnAltern.Location = New System.Drawing.Point(109, 10)
        Me.RbtnAltern.Name = "RbtnAltern"
        Me.RbtnAltern.Size = New System.Drawing.Size(75, 17)
        Me.RbtnAltern.TabIndex = 4
        Me.RbtnAltern.TabStop = True
        Me.RbtnAltern.Text = "Alternative"
        Me.RbtnAltern.UseVisualStyleBackColor = True
        '
        'RbtnRecomm
        '
        Me.RbtnRecomm.AutoSize = True
        Me.RbtnRecomm.Checked = True
        Me.RbtnRecomm.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbtnRecomm.ForeColor = System.Drawing.Color.Blue
        Me.RbtnRecomm.Location = New System.Drawing.Point(7, 10)
        Me.RbtnRecomm.Name = "RbtnRecomm"
        Me.RbtnRecomm.Size = New System.Drawing.Size(95, 17)
        Me.RbtnRecomm.TabIndex = 3
        Me.RbtnRecomm.TabStop = True
        Me.RbtnRecomm.Text = "Recommended"
        Me.RbtnRecomm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbtnRecomm.UseVisualStyleBackColor = True
        '
        'lblRecomProducts
        '
        Me.lblRecomProducts.AutoSize = True
        Me.lblRecomProducts.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecomProducts.ForeColor = System.Drawing.Color.Blue
        Me.lblRecomProducts.Location = New System.Drawing.Point(213, 74)
        Me.lblRecomProducts.Name = "lblRecomProducts"
        Me.lblRecomProducts.Size = New System.Drawing.Size(163, 17)
        Me.lblRecomProducts.TabIndex = 36
        Me.lblRecomProducts.Text = "Recommended Products"
        '
        'RecommendList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 549)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblRecomProducts)
        Me.Controls.Add(Me.GroupBoxType)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.lblAlternProducts)
        Me.Controls.Add(Me.grdAlternList)
        Me.Controls.Add(Me.lblTotItems)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.grdRecomList)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "RecommendList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grdRecomList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdAlternList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxType.ResumeLayout(False)
        Me.GroupBoxType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTotItems As System.Windows.Forms.Label
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents grdRecomList As System.Windows.Forms.DataGridView
    Friend WithEvents grdAlternList As System.Windows.Forms.DataGridView
    Friend WithEvents lblAlternProducts As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBoxType As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnAltern As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnRecomm As System.Windows.Forms.RadioButton
    Friend WithEvents lblRecomProducts As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Coeff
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblCoeff = New System.Windows.Forms.Label()
        Me.txtCoeff = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.grdCoeff = New System.Windows.Forms.DataGridView()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.grdCoeff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(518, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = False
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Text = "Price Coefficient"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.Location = New System.Drawing.Point(10, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(490, 31)
        Me.lblTitle.TabIndex = 1
        '
        'lblCoeff
        '
        Me.lblCoeff.AutoSize = False
        Me.lblCoeff.Text = "Coefficient:"
        Me.lblCoeff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCoeff.Location = New System.Drawing.Point(5, 47)
        Me.lblCoeff.Name = "lblCoeff"
        Me.lblCoeff.Size = New System.Drawing.Size(80, 16)
        Me.lblCoeff.TabIndex = 2
        '
        'txtCoeff
        '
        Me.txtCoeff.ReadOnly = True
        Me.txtCoeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCoeff.Location = New System.Drawing.Point(90, 45)
        Me.txtCoeff.Name = "txtCoeff"
        Me.txtCoeff.Size = New System.Drawing.Size(90, 20)
        Me.txtCoeff.TabIndex = 3
        '
        'lblType
        '
        Me.lblType.AutoSize = False
        Me.lblType.Text = "Type:"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblType.Location = New System.Drawing.Point(190, 47)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(50, 16)
        Me.lblType.TabIndex = 4
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Enabled = False
        Me.cboType.Location = New System.Drawing.Point(245, 45)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(200, 21)
        Me.cboType.TabIndex = 5
        '
        'grdCoeff
        '
        Me.grdCoeff.AllowUserToAddRows = False
        Me.grdCoeff.AllowUserToDeleteRows = False
        Me.grdCoeff.AllowUserToResizeRows = False
        Me.grdCoeff.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdCoeff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCoeff.MultiSelect = False
        Me.grdCoeff.ReadOnly = True
        Me.grdCoeff.RowHeadersVisible = False
        Me.grdCoeff.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCoeff.Location = New System.Drawing.Point(2, 75)
        Me.grdCoeff.Name = "grdCoeff"
        Me.grdCoeff.Size = New System.Drawing.Size(516, 275)
        Me.grdCoeff.TabIndex = 6
        '
        'btnNew
        '
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(4, 358)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 7
        '
        'btnClose
        '
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(459, 358)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 8
        '
        'Coeff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 420)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblCoeff)
        Me.Controls.Add(Me.txtCoeff)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.grdCoeff)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "Coeff"
        Me.Text = "Coefficient"
        CType(Me.grdCoeff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblCoeff As System.Windows.Forms.Label
    Friend WithEvents txtCoeff As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents grdCoeff As System.Windows.Forms.DataGridView
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

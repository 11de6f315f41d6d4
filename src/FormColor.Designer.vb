<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormColor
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
        Me.lblColor = New System.Windows.Forms.Label
        Me.pnlColor = New System.Windows.Forms.Panel
        Me.btnColor = New System.Windows.Forms.Button
        Me.ckColorGrid = New System.Windows.Forms.CheckBox
        Me.lblImage = New System.Windows.Forms.Label
        Me.txtImagePath = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.btnNoImage = New System.Windows.Forms.Button
        Me.lblLayout = New System.Windows.Forms.Label
        Me.cboLayout = New System.Windows.Forms.ComboBox
        Me.picPreview = New System.Windows.Forms.PictureBox
        Me.btnDefault = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlColor.SuspendLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(495, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(190, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Display"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.picPreview)
        Me.Panel2.Controls.Add(Me.cboLayout)
        Me.Panel2.Controls.Add(Me.lblLayout)
        Me.Panel2.Controls.Add(Me.btnNoImage)
        Me.Panel2.Controls.Add(Me.btnBrowse)
        Me.Panel2.Controls.Add(Me.txtImagePath)
        Me.Panel2.Controls.Add(Me.lblImage)
        Me.Panel2.Controls.Add(Me.ckColorGrid)
        Me.Panel2.Controls.Add(Me.btnColor)
        Me.Panel2.Controls.Add(Me.pnlColor)
        Me.Panel2.Controls.Add(Me.lblColor)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(2, 43)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(495, 216)
        Me.Panel2.TabIndex = 2
        '
        'lblColor
        '
        Me.lblColor.AutoSize = True
        Me.lblColor.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColor.Location = New System.Drawing.Point(10, 15)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.TabIndex = 3
        Me.lblColor.Text = "Background Colour :"
        '
        'pnlColor
        '
        Me.pnlColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlColor.Location = New System.Drawing.Point(150, 12)
        Me.pnlColor.Name = "pnlColor"
        Me.pnlColor.Size = New System.Drawing.Size(60, 22)
        Me.pnlColor.TabIndex = 4
        '
        'btnColor
        '
        Me.btnColor.Location = New System.Drawing.Point(215, 12)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(30, 22)
        Me.btnColor.TabIndex = 5
        Me.btnColor.Text = "..."
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'ckColorGrid
        '
        Me.ckColorGrid.AutoSize = True
        Me.ckColorGrid.Location = New System.Drawing.Point(150, 42)
        Me.ckColorGrid.Name = "ckColorGrid"
        Me.ckColorGrid.TabIndex = 6
        Me.ckColorGrid.Text = "Colour the lists too"
        Me.ckColorGrid.UseVisualStyleBackColor = True
        '
        'lblImage
        '
        Me.lblImage.AutoSize = True
        Me.lblImage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImage.Location = New System.Drawing.Point(10, 70)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.TabIndex = 7
        Me.lblImage.Text = "Background Image :"
        '
        'txtImagePath
        '
        Me.txtImagePath.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtImagePath.Location = New System.Drawing.Point(150, 68)
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.ReadOnly = True
        Me.txtImagePath.Size = New System.Drawing.Size(270, 20)
        Me.txtImagePath.TabIndex = 8
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(425, 67)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(30, 22)
        Me.btnBrowse.TabIndex = 9
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnNoImage
        '
        Me.btnNoImage.Location = New System.Drawing.Point(458, 67)
        Me.btnNoImage.Name = "btnNoImage"
        Me.btnNoImage.Size = New System.Drawing.Size(25, 22)
        Me.btnNoImage.TabIndex = 10
        Me.btnNoImage.Text = "X"
        Me.btnNoImage.UseVisualStyleBackColor = True
        '
        'lblLayout
        '
        Me.lblLayout.AutoSize = True
        Me.lblLayout.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLayout.Location = New System.Drawing.Point(10, 98)
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.TabIndex = 11
        Me.lblLayout.Text = "Image Layout :"
        '
        'cboLayout
        '
        Me.cboLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLayout.FormattingEnabled = True
        Me.cboLayout.Location = New System.Drawing.Point(150, 96)
        Me.cboLayout.Name = "cboLayout"
        Me.cboLayout.Size = New System.Drawing.Size(150, 21)
        Me.cboLayout.TabIndex = 12
        '
        'picPreview
        '
        Me.picPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPreview.Location = New System.Drawing.Point(150, 125)
        Me.picPreview.Name = "picPreview"
        Me.picPreview.Size = New System.Drawing.Size(200, 80)
        Me.picPreview.TabIndex = 13
        '
        'btnDefault
        '
        Me.btnDefault.Image = My.Resources.Resources.Modif
        Me.btnDefault.Location = New System.Drawing.Point(4, 267)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(57, 57)
        Me.btnDefault.TabIndex = 14
        Me.btnDefault.Text = "&Default"
        Me.btnDefault.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.Save
        Me.btnSave.Location = New System.Drawing.Point(373, 267)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 57)
        Me.btnSave.TabIndex = 15
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(436, 267)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 16
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ColorDialog1
        '
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Images (*.jpg;*.jpeg;*.png;*.bmp;*.gif)|*.jpg;*.jpeg;*.png;*.bmp;*.gif|All files (*.*)|*.*"
        '
        'FormColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 327)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "FormColor"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlColor.ResumeLayout(False)
        Me.pnlColor.PerformLayout()
        CType(Me.picPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents pnlColor As System.Windows.Forms.Panel
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents ckColorGrid As System.Windows.Forms.CheckBox
    Friend WithEvents lblImage As System.Windows.Forms.Label
    Friend WithEvents txtImagePath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnNoImage As System.Windows.Forms.Button
    Friend WithEvents lblLayout As System.Windows.Forms.Label
    Friend WithEvents cboLayout As System.Windows.Forms.ComboBox
    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class

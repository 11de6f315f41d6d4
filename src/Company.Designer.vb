<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Company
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.btnAddPicture = New System.Windows.Forms.Button()
        Me.btnDelPicture = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(459, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Text = "Company"
        Me.lblTitle.Location = New System.Drawing.Point(160, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(140, 31)
        Me.lblTitle.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.AutoSize = False
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblName.Location = New System.Drawing.Point(5, 52)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(90, 16)
        Me.lblName.TabIndex = 2
        '
        'lblLogo
        '
        Me.lblLogo.AutoSize = False
        Me.lblLogo.Text = "Logo:"
        Me.lblLogo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblLogo.Location = New System.Drawing.Point(5, 82)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(90, 16)
        Me.lblLogo.TabIndex = 3
        '
        'txtName
        '
        Me.txtName.ReadOnly = True
        Me.txtName.Location = New System.Drawing.Point(100, 50)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(340, 20)
        Me.txtName.TabIndex = 4
        '
        'PicLogo
        '
        Me.PicLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicLogo.TabStop = False
        Me.PicLogo.Location = New System.Drawing.Point(100, 80)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(126, 126)
        Me.PicLogo.TabIndex = 5
        '
        'btnAddPicture
        '
        Me.btnAddPicture.Text = "+"
        Me.btnAddPicture.UseVisualStyleBackColor = True
        Me.btnAddPicture.ForeColor = System.Drawing.Color.Blue
        Me.btnAddPicture.Visible = False
        Me.btnAddPicture.Location = New System.Drawing.Point(230, 162)
        Me.btnAddPicture.Name = "btnAddPicture"
        Me.btnAddPicture.Size = New System.Drawing.Size(21, 22)
        Me.btnAddPicture.TabIndex = 6
        '
        'btnDelPicture
        '
        Me.btnDelPicture.Text = "-"
        Me.btnDelPicture.UseVisualStyleBackColor = True
        Me.btnDelPicture.ForeColor = System.Drawing.Color.Red
        Me.btnDelPicture.Visible = False
        Me.btnDelPicture.Location = New System.Drawing.Point(230, 184)
        Me.btnDelPicture.Name = "btnDelPicture"
        Me.btnDelPicture.Size = New System.Drawing.Size(21, 22)
        Me.btnDelPicture.TabIndex = 7
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        Me.btnModify.Location = New System.Drawing.Point(4, 215)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 8
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Location = New System.Drawing.Point(402, 215)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 9
        '
        'Company
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 273)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company"
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblLogo)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.btnAddPicture)
        Me.Controls.Add(Me.btnDelPicture)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "Company"
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnAddPicture As System.Windows.Forms.Button
    Friend WithEvents btnDelPicture As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

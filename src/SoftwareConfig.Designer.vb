<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SoftwareConfig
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
        Me.lblFtpFolder = New System.Windows.Forms.Label
        Me.txtFtpFolder = New System.Windows.Forms.TextBox
        Me.lblLogin = New System.Windows.Forms.Label
        Me.txtLogin = New System.Windows.Forms.TextBox
        Me.lblPassword = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.ckCompress = New System.Windows.Forms.CheckBox
        Me.btnSendFile = New System.Windows.Forms.Button
        Me.lblAddress = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.btnDownloadFile = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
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
        Me.lblTitle.Location = New System.Drawing.Point(90, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Software Configuration"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnDownloadFile)
        Me.Panel2.Controls.Add(Me.txtAddress)
        Me.Panel2.Controls.Add(Me.lblAddress)
        Me.Panel2.Controls.Add(Me.btnSendFile)
        Me.Panel2.Controls.Add(Me.ckCompress)
        Me.Panel2.Controls.Add(Me.txtPassword)
        Me.Panel2.Controls.Add(Me.lblPassword)
        Me.Panel2.Controls.Add(Me.txtLogin)
        Me.Panel2.Controls.Add(Me.lblLogin)
        Me.Panel2.Controls.Add(Me.txtFtpFolder)
        Me.Panel2.Controls.Add(Me.lblFtpFolder)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(2, 43)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(495, 190)
        Me.Panel2.TabIndex = 2
        '
        'lblFtpFolder
        '
        Me.lblFtpFolder.AutoSize = True
        Me.lblFtpFolder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFtpFolder.Location = New System.Drawing.Point(10, 15)
        Me.lblFtpFolder.Name = "lblFtpFolder"
        Me.lblFtpFolder.TabIndex = 3
        Me.lblFtpFolder.Text = "FTP Folder :"
        '
        'txtFtpFolder
        '
        Me.txtFtpFolder.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtFtpFolder.Location = New System.Drawing.Point(110, 13)
        Me.txtFtpFolder.Name = "txtFtpFolder"
        Me.txtFtpFolder.Size = New System.Drawing.Size(370, 20)
        Me.txtFtpFolder.TabIndex = 4
        '
        'lblLogin
        '
        Me.lblLogin.AutoSize = True
        Me.lblLogin.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLogin.Location = New System.Drawing.Point(10, 41)
        Me.lblLogin.Name = "lblLogin"
        Me.lblLogin.TabIndex = 5
        Me.lblLogin.Text = "Login :"
        '
        'txtLogin
        '
        Me.txtLogin.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtLogin.Location = New System.Drawing.Point(110, 39)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(150, 20)
        Me.txtLogin.TabIndex = 6
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Location = New System.Drawing.Point(275, 41)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.TabIndex = 7
        Me.lblPassword.Text = "Password :"
        '
        'txtPassword
        '
        Me.txtPassword.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtPassword.Location = New System.Drawing.Point(350, 39)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(130, 20)
        Me.txtPassword.TabIndex = 8
        '
        'ckCompress
        '
        Me.ckCompress.AutoSize = True
        Me.ckCompress.Location = New System.Drawing.Point(110, 66)
        Me.ckCompress.Name = "ckCompress"
        Me.ckCompress.TabIndex = 9
        Me.ckCompress.Text = "Compress before sending, decompress after download"
        Me.ckCompress.UseVisualStyleBackColor = True
        '
        'btnSendFile
        '
        Me.btnSendFile.Location = New System.Drawing.Point(110, 90)
        Me.btnSendFile.Name = "btnSendFile"
        Me.btnSendFile.Size = New System.Drawing.Size(120, 28)
        Me.btnSendFile.TabIndex = 10
        Me.btnSendFile.Text = "&Send File"
        Me.btnSendFile.UseVisualStyleBackColor = True
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(10, 130)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.TabIndex = 11
        Me.lblAddress.Text = "File Address :"
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtAddress.Location = New System.Drawing.Point(110, 128)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(370, 20)
        Me.txtAddress.TabIndex = 12
        '
        'btnDownloadFile
        '
        Me.btnDownloadFile.Location = New System.Drawing.Point(110, 154)
        Me.btnDownloadFile.Name = "btnDownloadFile"
        Me.btnDownloadFile.Size = New System.Drawing.Size(120, 28)
        Me.btnDownloadFile.TabIndex = 13
        Me.btnDownloadFile.Text = "&Download File"
        Me.btnDownloadFile.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(436, 240)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        '
        'FolderBrowserDialog1
        '
        '
        'SoftwareConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 300)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "SoftwareConfig"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblFtpFolder As System.Windows.Forms.Label
    Friend WithEvents txtFtpFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblLogin As System.Windows.Forms.Label
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents ckCompress As System.Windows.Forms.CheckBox
    Friend WithEvents btnSendFile As System.Windows.Forms.Button
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnDownloadFile As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FtpServer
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FtpServer))
        Me.WebsiteTree = New System.Windows.Forms.TreeView()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtFtpLink = New System.Windows.Forms.TextBox()
        Me.btnView = New System.Windows.Forms.Button()
        Me.txtLink = New System.Windows.Forms.TextBox()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCreateDirectory = New System.Windows.Forms.Button()
        Me.txtServerIP = New System.Windows.Forms.TextBox()
        Me.txtFtpUser = New System.Windows.Forms.TextBox()
        Me.txtFtpPassword = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnUploadFile = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'WebsiteTree
        '
        Me.WebsiteTree.ImageIndex = 0
        Me.WebsiteTree.ImageList = Me.imageList1
        Me.WebsiteTree.Location = New System.Drawing.Point(2, 57)
        Me.WebsiteTree.Name = "WebsiteTree"
        Me.WebsiteTree.SelectedImageIndex = 0
        Me.WebsiteTree.Size = New System.Drawing.Size(552, 391)
        Me.WebsiteTree.TabIndex = 50
        '
        'imageList1
        '
        Me.imageList1.ImageStream = CType(resources.GetObject("imageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.imageList1.Images.SetKeyName(0, "folder2.ico")
        Me.imageList1.Images.SetKeyName(1, "folder1.ico")
        Me.imageList1.Images.SetKeyName(2, "file.ico")
        '
        'txtFtpLink
        '
        Me.txtFtpLink.Location = New System.Drawing.Point(2, 31)
        Me.txtFtpLink.Name = "txtFtpLink"
        Me.txtFtpLink.Size = New System.Drawing.Size(476, 20)
        Me.txtFtpLink.TabIndex = 51
        '
        'btnView
        '
        Me.btnView.Location = New System.Drawing.Point(479, 29)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(75, 23)
        Me.btnView.TabIndex = 52
        Me.btnView.Text = "View"
        Me.btnView.UseVisualStyleBackColor = True
        '
        'txtLink
        '
        Me.txtLink.Location = New System.Drawing.Point(2, 454)
        Me.txtLink.Name = "txtLink"
        Me.txtLink.Size = New System.Drawing.Size(552, 20)
        Me.txtLink.TabIndex = 53
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(479, 480)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(75, 23)
        Me.btnDownload.TabIndex = 54
        Me.btnDownload.Text = "Download"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.ForeColor = System.Drawing.Color.Red
        Me.btnDelete.Location = New System.Drawing.Point(2, 480)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(47, 23)
        Me.btnDelete.TabIndex = 55
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnCreateDirectory
        '
        Me.btnCreateDirectory.Location = New System.Drawing.Point(298, 480)
        Me.btnCreateDirectory.Name = "btnCreateDirectory"
        Me.btnCreateDirectory.Size = New System.Drawing.Size(94, 23)
        Me.btnCreateDirectory.TabIndex = 56
        Me.btnCreateDirectory.Text = "Create Directory"
        Me.btnCreateDirectory.UseVisualStyleBackColor = True
        '
        'txtServerIP
        '
        Me.txtServerIP.Location = New System.Drawing.Point(75, 6)
        Me.txtServerIP.Name = "txtServerIP"
        Me.txtServerIP.Size = New System.Drawing.Size(120, 20)
        Me.txtServerIP.TabIndex = 57
        '
        'txtFtpUser
        '
        Me.txtFtpUser.Location = New System.Drawing.Point(262, 6)
        Me.txtFtpUser.Name = "txtFtpUser"
        Me.txtFtpUser.Size = New System.Drawing.Size(100, 20)
        Me.txtFtpUser.TabIndex = 58
        '
        'txtFtpPassword
        '
        Me.txtFtpPassword.Location = New System.Drawing.Point(452, 6)
        Me.txtFtpPassword.Name = "txtFtpPassword"
        Me.txtFtpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFtpPassword.Size = New System.Drawing.Size(100, 20)
        Me.txtFtpPassword.TabIndex = 59
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Ftp Server/IP:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(214, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Ftp User:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(380, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Ftp Password:"
        '
        'btnUploadFile
        '
        Me.btnUploadFile.Location = New System.Drawing.Point(398, 480)
        Me.btnUploadFile.Name = "btnUploadFile"
        Me.btnUploadFile.Size = New System.Drawing.Size(75, 23)
        Me.btnUploadFile.TabIndex = 63
        Me.btnUploadFile.Text = "Upload File"
        Me.btnUploadFile.UseVisualStyleBackColor = True
        '
        'FtpServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 509)
        Me.Controls.Add(Me.btnUploadFile)
        Me.Controls.Add(Me.txtFtpPassword)
        Me.Controls.Add(Me.txtFtpUser)
        Me.Controls.Add(Me.txtServerIP)
        Me.Controls.Add(Me.btnCreateDirectory)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.txtLink)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.txtFtpLink)
        Me.Controls.Add(Me.WebsiteTree)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FtpServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FTP Server"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebsiteTree As System.Windows.Forms.TreeView
    Friend WithEvents txtFtpLink As System.Windows.Forms.TextBox
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents txtLink As System.Windows.Forms.TextBox
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCreateDirectory As System.Windows.Forms.Button
    Friend WithEvents txtServerIP As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpUser As System.Windows.Forms.TextBox
    Friend WithEvents txtFtpPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnUploadFile As System.Windows.Forms.Button
    Private WithEvents imageList1 As System.Windows.Forms.ImageList
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Backup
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnOpen = New System.Windows.Forms.Button
        Me.txtfile = New System.Windows.Forms.TextBox
        Me.btnDeleteDataBase = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btnRestore = New System.Windows.Forms.Button
        Me.cboArchivedYears = New System.Windows.Forms.ComboBox
        Me.cboComYear = New System.Windows.Forms.ComboBox
        Me.btnBackup = New System.Windows.Forms.Button
        Me.btnArchiveYears = New System.Windows.Forms.Button
        Me.cboBackupDrive = New System.Windows.Forms.ComboBox
        Me.cboDataBack = New System.Windows.Forms.ComboBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblBkupCopies = New System.Windows.Forms.Label
        Me.lblSelectYear1 = New System.Windows.Forms.Label
        Me.lblSelectYear2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnUpdateData = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtnOnline = New System.Windows.Forms.RadioButton
        Me.rbtnLocal = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(305, 306)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(75, 23)
        Me.btnOpen.TabIndex = 1
        Me.btnOpen.Text = "Browse"
        Me.btnOpen.UseVisualStyleBackColor = True
        Me.btnOpen.Visible = False
        '
        'txtfile
        '
        Me.txtfile.Location = New System.Drawing.Point(386, 307)
        Me.txtfile.Multiline = True
        Me.txtfile.Name = "txtfile"
        Me.txtfile.Size = New System.Drawing.Size(72, 21)
        Me.txtfile.TabIndex = 2
        Me.txtfile.Visible = False
        '
        'btnDeleteDataBase
        '
        Me.btnDeleteDataBase.ForeColor = System.Drawing.Color.Red
        Me.btnDeleteDataBase.Image = My.Resources.Resources.Delete
        Me.btnDeleteDataBase.Location = New System.Drawing.Point(297, 33)
        Me.btnDeleteDataBase.Name = "btnDeleteDataBase"
        Me.btnDeleteDataBase.Size = New System.Drawing.Size(104, 50)
        Me.btnDeleteDataBase.TabIndex = 8
        Me.btnDeleteDataBase.Text = "Delete Year"
        Me.btnDeleteDataBase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDeleteDataBase.UseVisualStyleBackColor = True
        Me.btnDeleteDataBase.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(1, 286)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(469, 18)
        Me.ProgressBar1.TabIndex = 9
        Me.ProgressBar1.Visible = False
        '
        'btnRestore
        '
        Me.btnRestore.ForeColor = System.Drawing.Color.Red
        Me.btnRestore.Image = My.Resources.Resources.RSTDisk
        Me.btnRestore.Location = New System.Drawing.Point(297, 45)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(104, 50)
        Me.btnRestore.TabIndex = 10
        Me.btnRestore.Text = "Restore"
        Me.btnRestore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'cboArchivedYears
        '
        Me.cboArchivedYears.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboArchivedYears.ForeColor = System.Drawing.Color.Red
        Me.cboArchivedYears.Location = New System.Drawing.Point(330, 6)
        Me.cboArchivedYears.Name = "cboArchivedYears"
        Me.cboArchivedYears.Size = New System.Drawing.Size(70, 21)
        Me.cboArchivedYears.TabIndex = 11
        Me.cboArchivedYears.Visible = False
        '
        'cboComYear
        '
        Me.cboComYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboComYear.Enabled = False
        Me.cboComYear.Location = New System.Drawing.Point(99, 5)
        Me.cboComYear.Name = "cboComYear"
        Me.cboComYear.Size = New System.Drawing.Size(70, 21)
        Me.cboComYear.TabIndex = 12
        Me.cboComYear.Visible = False
        '
        'btnBackup
        '
        Me.btnBackup.Image = My.Resources.Resources.BKUpDisk
        Me.btnBackup.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBackup.Location = New System.Drawing.Point(66, 45)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(104, 50)
        Me.btnBackup.TabIndex = 6
        Me.btnBackup.Text = "Backup"
        Me.btnBackup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBackup.UseVisualStyleBackColor = True
        '
        'btnArchiveYears
        '
        Me.btnArchiveYears.Enabled = False
        Me.btnArchiveYears.Image = My.Resources.Resources.ArchvY
        Me.btnArchiveYears.Location = New System.Drawing.Point(66, 32)
        Me.btnArchiveYears.Name = "btnArchiveYears"
        Me.btnArchiveYears.Size = New System.Drawing.Size(104, 50)
        Me.btnArchiveYears.TabIndex = 4
        Me.btnArchiveYears.Text = "Closing Year"
        Me.btnArchiveYears.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnArchiveYears.UseVisualStyleBackColor = True
        Me.btnArchiveYears.Visible = False
        '
        'cboBackupDrive
        '
        Me.cboBackupDrive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBackupDrive.FormattingEnabled = True
        Me.cboBackupDrive.Location = New System.Drawing.Point(69, 3)
        Me.cboBackupDrive.Name = "cboBackupDrive"
        Me.cboBackupDrive.Size = New System.Drawing.Size(50, 21)
        Me.cboBackupDrive.TabIndex = 13
        '
        'cboDataBack
        '
        Me.cboDataBack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDataBack.FormattingEnabled = True
        Me.cboDataBack.Location = New System.Drawing.Point(198, 3)
        Me.cboDataBack.Name = "cboDataBack"
        Me.cboDataBack.Size = New System.Drawing.Size(267, 21)
        Me.cboDataBack.TabIndex = 17
        Me.cboDataBack.Visible = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(208, 307)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(76, 1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(315, 31)
        Me.lblTitle.TabIndex = 16
        Me.lblTitle.Text = "Backup and Restore Data"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(470, 36)
        Me.Panel1.TabIndex = 58
        '
        'lblBkupCopies
        '
        Me.lblBkupCopies.AutoSize = True
        Me.lblBkupCopies.Location = New System.Drawing.Point(119, 7)
        Me.lblBkupCopies.Name = "lblBkupCopies"
        Me.lblBkupCopies.Size = New System.Drawing.Size(79, 13)
        Me.lblBkupCopies.TabIndex = 59
        Me.lblBkupCopies.Text = "Backup Copies"
        Me.lblBkupCopies.Visible = False
        '
        'lblSelectYear1
        '
        Me.lblSelectYear1.AutoSize = True
        Me.lblSelectYear1.Location = New System.Drawing.Point(34, 9)
        Me.lblSelectYear1.Name = "lblSelectYear1"
        Me.lblSelectYear1.Size = New System.Drawing.Size(62, 13)
        Me.lblSelectYear1.TabIndex = 61
        Me.lblSelectYear1.Text = "Select Year"
        Me.lblSelectYear1.Visible = False
        '
        'lblSelectYear2
        '
        Me.lblSelectYear2.AutoSize = True
        Me.lblSelectYear2.Location = New System.Drawing.Point(256, 10)
        Me.lblSelectYear2.Name = "lblSelectYear2"
        Me.lblSelectYear2.Size = New System.Drawing.Size(68, 13)
        Me.lblSelectYear2.TabIndex = 62
        Me.lblSelectYear2.Text = "Select Year :"
        Me.lblSelectYear2.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnArchiveYears)
        Me.Panel2.Controls.Add(Me.btnDeleteDataBase)
        Me.Panel2.Controls.Add(Me.lblSelectYear2)
        Me.Panel2.Controls.Add(Me.cboArchivedYears)
        Me.Panel2.Controls.Add(Me.lblSelectYear1)
        Me.Panel2.Controls.Add(Me.cboComYear)
        Me.Panel2.Location = New System.Drawing.Point(1, 196)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(470, 90)
        Me.Panel2.TabIndex = 63
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cboBackupDrive)
        Me.Panel3.Controls.Add(Me.btnUpdateData)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.cboDataBack)
        Me.Panel3.Controls.Add(Me.btnBackup)
        Me.Panel3.Controls.Add(Me.lblBkupCopies)
        Me.Panel3.Controls.Add(Me.btnRestore)
        Me.Panel3.Location = New System.Drawing.Point(1, 54)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(470, 121)
        Me.Panel3.TabIndex = 64
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Select Drive"
        '
        'btnUpdateData
        '
        Me.btnUpdateData.Image = My.Resources.Resources.Ex
        Me.btnUpdateData.Location = New System.Drawing.Point(190, 45)
        Me.btnUpdateData.Name = "btnUpdateData"
        Me.btnUpdateData.Size = New System.Drawing.Size(87, 50)
        Me.btnUpdateData.TabIndex = 66
        Me.btnUpdateData.Text = "Update Data"
        Me.btnUpdateData.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnUpdateData.UseVisualStyleBackColor = True
        Me.btnUpdateData.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtnOnline)
        Me.GroupBox1.Controls.Add(Me.rbtnLocal)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(65, 55)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        '
        'rbtnOnline
        '
        Me.rbtnOnline.AutoSize = True
        Me.rbtnOnline.Location = New System.Drawing.Point(4, 33)
        Me.rbtnOnline.Name = "rbtnOnline"
        Me.rbtnOnline.Size = New System.Drawing.Size(55, 17)
        Me.rbtnOnline.TabIndex = 63
        Me.rbtnOnline.Text = "Online"
        Me.rbtnOnline.UseVisualStyleBackColor = True
        '
        'rbtnLocal
        '
        Me.rbtnLocal.AutoSize = True
        Me.rbtnLocal.Checked = True
        Me.rbtnLocal.Location = New System.Drawing.Point(4, 11)
        Me.rbtnLocal.Name = "rbtnLocal"
        Me.rbtnLocal.Size = New System.Drawing.Size(51, 17)
        Me.rbtnLocal.TabIndex = 62
        Me.rbtnLocal.TabStop = True
        Me.rbtnLocal.Text = "Local"
        Me.rbtnLocal.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(201, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "Backup Data"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(202, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "Archive Data"
        '
        'Backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.txtfile)
        Me.Controls.Add(Me.btnOpen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Backup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents txtfile As System.Windows.Forms.TextBox
    Friend WithEvents btnArchiveYears As System.Windows.Forms.Button
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents btnDeleteDataBase As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents cboArchivedYears As System.Windows.Forms.ComboBox
    Friend WithEvents cboComYear As System.Windows.Forms.ComboBox
    Friend WithEvents cboBackupDrive As System.Windows.Forms.ComboBox
    Friend WithEvents cboDataBack As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblBkupCopies As System.Windows.Forms.Label
    Friend WithEvents lblSelectYear1 As System.Windows.Forms.Label
    Friend WithEvents lblSelectYear2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnOnline As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnLocal As System.Windows.Forms.RadioButton
    Friend WithEvents btnUpdateData As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class

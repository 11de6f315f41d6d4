<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Licenses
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
        Me.cboApplication = New System.Windows.Forms.ComboBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.lblBody = New System.Windows.Forms.Label()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.lblDays = New System.Windows.Forms.Label()
        Me.lblcover = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtExpDate = New System.Windows.Forms.DateTimePicker()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPcName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDBName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtInsDate = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.txtOnlineServer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSqlQuery = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBoxSynch = New System.Windows.Forms.GroupBox()
        Me.RbtnNone = New System.Windows.Forms.RadioButton()
        Me.RbtnExportData = New System.Windows.Forms.RadioButton()
        Me.RbtnImportData = New System.Windows.Forms.RadioButton()
        Me.ckInactive = New System.Windows.Forms.CheckBox()
        Me.txtOnlineDatabase = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBoxConnection = New System.Windows.Forms.GroupBox()
        Me.rbtnLocalConnection = New System.Windows.Forms.RadioButton()
        Me.rbtnOnlineConnection = New System.Windows.Forms.RadioButton()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnPast = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtSearchComputer = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grbSearch = New System.Windows.Forms.GroupBox()
        Me.txtSearchCode = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearchOnlineDatabase = New System.Windows.Forms.TextBox()
        Me.txtSearchOnlineServer = New System.Windows.Forms.TextBox()
        Me.txtSearchCompany = New System.Windows.Forms.TextBox()
        Me.txtSearchLocalDatabase = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblLastAccess = New System.Windows.Forms.Label()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxSynch.SuspendLayout()
        Me.GroupBoxConnection.SuspendLayout()
        Me.grbSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboApplication
        '
        Me.cboApplication.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboApplication.Enabled = False
        Me.cboApplication.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboApplication.FormattingEnabled = True
        Me.cboApplication.Location = New System.Drawing.Point(88, 36)
        Me.cboApplication.Name = "cboApplication"
        Me.cboApplication.Size = New System.Drawing.Size(130, 21)
        Me.cboApplication.TabIndex = 503
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = True
        Me.lblCompany.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompany.Location = New System.Drawing.Point(14, 38)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCompany.Size = New System.Drawing.Size(76, 16)
        Me.lblCompany.TabIndex = 502
        Me.lblCompany.Text = "Application:"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnModify
        '
        Me.btnModify.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnModify.Location = New System.Drawing.Point(874, 186)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(75, 23)
        Me.btnModify.TabIndex = 487
        Me.btnModify.Tag = "0"
        Me.btnModify.Text = "&Modify"
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.ForeColor = System.Drawing.Color.Red
        Me.btnDelete.Location = New System.Drawing.Point(874, 131)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 486
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnCancel.Location = New System.Drawing.Point(874, 102)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 485
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        '
        'txtId
        '
        Me.txtId.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtId.Location = New System.Drawing.Point(189, 10)
        Me.txtId.Name = "txtId"
        Me.txtId.ReadOnly = True
        Me.txtId.Size = New System.Drawing.Size(40, 21)
        Me.txtId.TabIndex = 493
        Me.txtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtId.Visible = False
        '
        'txtCode
        '
        Me.txtCode.Enabled = False
        Me.txtCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.Location = New System.Drawing.Point(88, 9)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(90, 21)
        Me.txtCode.TabIndex = 478
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Enabled = False
        Me.cboType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(88, 64)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(130, 21)
        Me.cboType.TabIndex = 484
        '
        'lblBody
        '
        Me.lblBody.AutoSize = True
        Me.lblBody.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBody.Location = New System.Drawing.Point(48, 66)
        Me.lblBody.Name = "lblBody"
        Me.lblBody.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBody.Size = New System.Drawing.Size(43, 16)
        Me.lblBody.TabIndex = 489
        Me.lblBody.Text = "Type:"
        Me.lblBody.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grd.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grd.Location = New System.Drawing.Point(3, 251)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grd.Size = New System.Drawing.Size(950, 286)
        Me.grd.TabIndex = 477
        '
        'lblDays
        '
        Me.lblDays.AutoSize = True
        Me.lblDays.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDays.ForeColor = System.Drawing.Color.Blue
        Me.lblDays.Location = New System.Drawing.Point(220, 125)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDays.Size = New System.Drawing.Size(93, 14)
        Me.lblDays.TabIndex = 495
        Me.lblDays.Text = "Days 0 Remaining"
        Me.lblDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcover
        '
        Me.lblcover.AutoSize = True
        Me.lblcover.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcover.Location = New System.Drawing.Point(43, 123)
        Me.lblcover.Name = "lblcover"
        Me.lblcover.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcover.Size = New System.Drawing.Size(79, 16)
        Me.lblcover.TabIndex = 491
        Me.lblcover.Text = "Expired on:"
        Me.lblcover.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(46, 16)
        Me.Label1.TabIndex = 492
        Me.Label1.Text = "Code:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtExpDate
        '
        Me.txtExpDate.CustomFormat = "dd/MM/yyyy"
        Me.txtExpDate.Enabled = False
        Me.txtExpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtExpDate.Location = New System.Drawing.Point(119, 121)
        Me.txtExpDate.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.txtExpDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.Size = New System.Drawing.Size(99, 20)
        Me.txtExpDate.TabIndex = 504
        '
        'txtCompany
        '
        Me.txtCompany.Enabled = False
        Me.txtCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompany.Location = New System.Drawing.Point(384, 7)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(213, 21)
        Me.txtCompany.TabIndex = 505
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(270, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(117, 16)
        Me.Label6.TabIndex = 506
        Me.Label6.Text = "*Company Name:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNote
        '
        Me.txtNote.Enabled = False
        Me.txtNote.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(384, 118)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNote.Size = New System.Drawing.Size(475, 39)
        Me.txtNote.TabIndex = 507
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(341, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(46, 16)
        Me.Label7.TabIndex = 508
        Me.Label7.Text = "*Note:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPcName
        '
        Me.txtPcName.Enabled = False
        Me.txtPcName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPcName.Location = New System.Drawing.Point(384, 63)
        Me.txtPcName.Name = "txtPcName"
        Me.txtPcName.Size = New System.Drawing.Size(213, 21)
        Me.txtPcName.TabIndex = 509
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(268, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(119, 16)
        Me.Label8.TabIndex = 510
        Me.Label8.Text = "*Computer Name:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDBName
        '
        Me.txtDBName.Enabled = False
        Me.txtDBName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDBName.Location = New System.Drawing.Point(384, 92)
        Me.txtDBName.Name = "txtDBName"
        Me.txtDBName.Size = New System.Drawing.Size(213, 21)
        Me.txtDBName.TabIndex = 511
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(275, 94)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(111, 16)
        Me.Label9.TabIndex = 512
        Me.Label9.Text = "Local Database:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInsDate
        '
        Me.txtInsDate.CustomFormat = "dd/MM/yyyy"
        Me.txtInsDate.Enabled = False
        Me.txtInsDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtInsDate.Location = New System.Drawing.Point(121, 91)
        Me.txtInsDate.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.txtInsDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtInsDate.Name = "txtInsDate"
        Me.txtInsDate.Size = New System.Drawing.Size(97, 20)
        Me.txtInsDate.TabIndex = 514
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(118, 16)
        Me.Label10.TabIndex = 513
        Me.Label10.Text = "*Installation Date:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress
        '
        Me.txtAddress.Enabled = False
        Me.txtAddress.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress.Location = New System.Drawing.Point(384, 34)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(213, 21)
        Me.txtAddress.TabIndex = 515
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(319, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(69, 16)
        Me.Label3.TabIndex = 516
        Me.Label3.Text = "*Address:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnRefresh
        '
        Me.btnRefresh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnRefresh.Location = New System.Drawing.Point(874, 75)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 517
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnNew.Location = New System.Drawing.Point(874, 160)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 23)
        Me.btnNew.TabIndex = 518
        Me.btnNew.Tag = "0"
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnCheck
        '
        Me.btnCheck.Location = New System.Drawing.Point(180, 8)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(80, 23)
        Me.btnCheck.TabIndex = 519
        Me.btnCheck.Text = "Check if exist"
        Me.btnCheck.UseVisualStyleBackColor = True
        Me.btnCheck.Visible = False
        '
        'txtOnlineServer
        '
        Me.txtOnlineServer.Enabled = False
        Me.txtOnlineServer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOnlineServer.Location = New System.Drawing.Point(727, 6)
        Me.txtOnlineServer.Name = "txtOnlineServer"
        Me.txtOnlineServer.Size = New System.Drawing.Size(132, 21)
        Me.txtOnlineServer.TabIndex = 520
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(629, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(99, 16)
        Me.Label2.TabIndex = 521
        Me.Label2.Text = "Online Server:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLogin
        '
        Me.txtLogin.Enabled = False
        Me.txtLogin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogin.Location = New System.Drawing.Point(727, 57)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(132, 21)
        Me.txtLogin.TabIndex = 522
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(681, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(47, 16)
        Me.Label4.TabIndex = 523
        Me.Label4.Text = "Login:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPassword
        '
        Me.txtPassword.Enabled = False
        Me.txtPassword.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(727, 83)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(132, 21)
        Me.txtPassword.TabIndex = 524
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(656, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 525
        Me.Label5.Text = "Password:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSqlQuery
        '
        Me.txtSqlQuery.Enabled = False
        Me.txtSqlQuery.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSqlQuery.Location = New System.Drawing.Point(384, 160)
        Me.txtSqlQuery.Multiline = True
        Me.txtSqlQuery.Name = "txtSqlQuery"
        Me.txtSqlQuery.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSqlQuery.Size = New System.Drawing.Size(475, 49)
        Me.txtSqlQuery.TabIndex = 526
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(304, 162)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(82, 16)
        Me.Label11.TabIndex = 527
        Me.Label11.Text = "SQL Query:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxSynch
        '
        Me.GroupBoxSynch.Controls.Add(Me.RbtnNone)
        Me.GroupBoxSynch.Controls.Add(Me.RbtnExportData)
        Me.GroupBoxSynch.Controls.Add(Me.RbtnImportData)
        Me.GroupBoxSynch.Enabled = False
        Me.GroupBoxSynch.Location = New System.Drawing.Point(7, 161)
        Me.GroupBoxSynch.Name = "GroupBoxSynch"
        Me.GroupBoxSynch.Size = New System.Drawing.Size(241, 48)
        Me.GroupBoxSynch.TabIndex = 528
        Me.GroupBoxSynch.TabStop = False
        Me.GroupBoxSynch.Text = "Send and Receive Data"
        '
        'RbtnNone
        '
        Me.RbtnNone.AutoSize = True
        Me.RbtnNone.Checked = True
        Me.RbtnNone.Location = New System.Drawing.Point(10, 23)
        Me.RbtnNone.Name = "RbtnNone"
        Me.RbtnNone.Size = New System.Drawing.Size(51, 17)
        Me.RbtnNone.TabIndex = 2
        Me.RbtnNone.TabStop = True
        Me.RbtnNone.Text = "None"
        Me.RbtnNone.UseVisualStyleBackColor = True
        '
        'RbtnExportData
        '
        Me.RbtnExportData.AutoSize = True
        Me.RbtnExportData.ForeColor = System.Drawing.Color.Blue
        Me.RbtnExportData.Location = New System.Drawing.Point(67, 23)
        Me.RbtnExportData.Name = "RbtnExportData"
        Me.RbtnExportData.Size = New System.Drawing.Size(81, 17)
        Me.RbtnExportData.TabIndex = 1
        Me.RbtnExportData.Text = "Export Data"
        Me.RbtnExportData.UseVisualStyleBackColor = True
        '
        'RbtnImportData
        '
        Me.RbtnImportData.AutoSize = True
        Me.RbtnImportData.ForeColor = System.Drawing.Color.Red
        Me.RbtnImportData.Location = New System.Drawing.Point(154, 22)
        Me.RbtnImportData.Name = "RbtnImportData"
        Me.RbtnImportData.Size = New System.Drawing.Size(80, 17)
        Me.RbtnImportData.TabIndex = 0
        Me.RbtnImportData.Text = "Import Data"
        Me.RbtnImportData.UseVisualStyleBackColor = True
        '
        'ckInactive
        '
        Me.ckInactive.AutoSize = True
        Me.ckInactive.Enabled = False
        Me.ckInactive.Location = New System.Drawing.Point(254, 192)
        Me.ckInactive.Name = "ckInactive"
        Me.ckInactive.Size = New System.Drawing.Size(64, 17)
        Me.ckInactive.TabIndex = 529
        Me.ckInactive.Text = "Inactive"
        Me.ckInactive.UseVisualStyleBackColor = True
        '
        'txtOnlineDatabase
        '
        Me.txtOnlineDatabase.Enabled = False
        Me.txtOnlineDatabase.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOnlineDatabase.Location = New System.Drawing.Point(727, 32)
        Me.txtOnlineDatabase.Name = "txtOnlineDatabase"
        Me.txtOnlineDatabase.Size = New System.Drawing.Size(132, 21)
        Me.txtOnlineDatabase.TabIndex = 530
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(610, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(118, 16)
        Me.Label12.TabIndex = 531
        Me.Label12.Text = "Online Database:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxConnection
        '
        Me.GroupBoxConnection.Controls.Add(Me.rbtnLocalConnection)
        Me.GroupBoxConnection.Controls.Add(Me.rbtnOnlineConnection)
        Me.GroupBoxConnection.Location = New System.Drawing.Point(874, 6)
        Me.GroupBoxConnection.Name = "GroupBoxConnection"
        Me.GroupBoxConnection.Size = New System.Drawing.Size(77, 64)
        Me.GroupBoxConnection.TabIndex = 529
        Me.GroupBoxConnection.TabStop = False
        Me.GroupBoxConnection.Text = "Connection"
        '
        'rbtnLocalConnection
        '
        Me.rbtnLocalConnection.AutoSize = True
        Me.rbtnLocalConnection.Checked = True
        Me.rbtnLocalConnection.ForeColor = System.Drawing.Color.Blue
        Me.rbtnLocalConnection.Location = New System.Drawing.Point(9, 19)
        Me.rbtnLocalConnection.Name = "rbtnLocalConnection"
        Me.rbtnLocalConnection.Size = New System.Drawing.Size(51, 17)
        Me.rbtnLocalConnection.TabIndex = 1
        Me.rbtnLocalConnection.TabStop = True
        Me.rbtnLocalConnection.Text = "Local"
        Me.rbtnLocalConnection.UseVisualStyleBackColor = True
        '
        'rbtnOnlineConnection
        '
        Me.rbtnOnlineConnection.AutoSize = True
        Me.rbtnOnlineConnection.ForeColor = System.Drawing.Color.Red
        Me.rbtnOnlineConnection.Location = New System.Drawing.Point(9, 43)
        Me.rbtnOnlineConnection.Name = "rbtnOnlineConnection"
        Me.rbtnOnlineConnection.Size = New System.Drawing.Size(55, 17)
        Me.rbtnOnlineConnection.TabIndex = 0
        Me.rbtnOnlineConnection.Text = "Online"
        Me.rbtnOnlineConnection.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.ForeColor = System.Drawing.Color.Blue
        Me.btnCopy.Location = New System.Drawing.Point(613, 54)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(43, 23)
        Me.btnCopy.TabIndex = 532
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.UseVisualStyleBackColor = True
        Me.btnCopy.Visible = False
        '
        'btnPast
        '
        Me.btnPast.ForeColor = System.Drawing.Color.Red
        Me.btnPast.Location = New System.Drawing.Point(613, 78)
        Me.btnPast.Name = "btnPast"
        Me.btnPast.Size = New System.Drawing.Size(43, 23)
        Me.btnPast.TabIndex = 533
        Me.btnPast.Text = "Past"
        Me.btnPast.UseVisualStyleBackColor = True
        Me.btnPast.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(603, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(258, 111)
        Me.Panel1.TabIndex = 534
        '
        'txtSearchComputer
        '
        Me.txtSearchComputer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchComputer.Location = New System.Drawing.Point(377, 13)
        Me.txtSearchComputer.Name = "txtSearchComputer"
        Me.txtSearchComputer.Size = New System.Drawing.Size(80, 21)
        Me.txtSearchComputer.TabIndex = 535
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(308, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(70, 16)
        Me.Label13.TabIndex = 536
        Me.Label13.Text = "Computer"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grbSearch
        '
        Me.grbSearch.Controls.Add(Me.txtSearchCode)
        Me.grbSearch.Controls.Add(Me.btnSearch)
        Me.grbSearch.Controls.Add(Me.txtSearchOnlineDatabase)
        Me.grbSearch.Controls.Add(Me.txtSearchOnlineServer)
        Me.grbSearch.Controls.Add(Me.txtSearchCompany)
        Me.grbSearch.Controls.Add(Me.txtSearchLocalDatabase)
        Me.grbSearch.Controls.Add(Me.txtSearchComputer)
        Me.grbSearch.Controls.Add(Me.Label18)
        Me.grbSearch.Controls.Add(Me.Label15)
        Me.grbSearch.Controls.Add(Me.Label13)
        Me.grbSearch.Controls.Add(Me.Label14)
        Me.grbSearch.Controls.Add(Me.Label16)
        Me.grbSearch.Controls.Add(Me.Label17)
        Me.grbSearch.Location = New System.Drawing.Point(3, 211)
        Me.grbSearch.Name = "grbSearch"
        Me.grbSearch.Size = New System.Drawing.Size(880, 37)
        Me.grbSearch.TabIndex = 537
        Me.grbSearch.TabStop = False
        '
        'txtSearchCode
        '
        Me.txtSearchCode.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchCode.Location = New System.Drawing.Point(93, 13)
        Me.txtSearchCode.Name = "txtSearchCode"
        Me.txtSearchCode.Size = New System.Drawing.Size(70, 21)
        Me.txtSearchCode.TabIndex = 540
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(4, 11)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(50, 23)
        Me.btnSearch.TabIndex = 538
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearchOnlineDatabase
        '
        Me.txtSearchOnlineDatabase.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchOnlineDatabase.Location = New System.Drawing.Point(798, 13)
        Me.txtSearchOnlineDatabase.Name = "txtSearchOnlineDatabase"
        Me.txtSearchOnlineDatabase.Size = New System.Drawing.Size(80, 21)
        Me.txtSearchOnlineDatabase.TabIndex = 538
        '
        'txtSearchOnlineServer
        '
        Me.txtSearchOnlineServer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchOnlineServer.Location = New System.Drawing.Point(651, 13)
        Me.txtSearchOnlineServer.Name = "txtSearchOnlineServer"
        Me.txtSearchOnlineServer.Size = New System.Drawing.Size(80, 21)
        Me.txtSearchOnlineServer.TabIndex = 538
        '
        'txtSearchCompany
        '
        Me.txtSearchCompany.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchCompany.Location = New System.Drawing.Point(229, 13)
        Me.txtSearchCompany.Name = "txtSearchCompany"
        Me.txtSearchCompany.Size = New System.Drawing.Size(80, 21)
        Me.txtSearchCompany.TabIndex = 538
        '
        'txtSearchLocalDatabase
        '
        Me.txtSearchLocalDatabase.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchLocalDatabase.Location = New System.Drawing.Point(524, 13)
        Me.txtSearchLocalDatabase.Name = "txtSearchLocalDatabase"
        Me.txtSearchLocalDatabase.Size = New System.Drawing.Size(80, 21)
        Me.txtSearchLocalDatabase.TabIndex = 538
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(52, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(42, 16)
        Me.Label18.TabIndex = 541
        Me.Label18.Text = "Code"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(161, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(68, 16)
        Me.Label15.TabIndex = 539
        Me.Label15.Text = "Company"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(457, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(69, 16)
        Me.Label14.TabIndex = 539
        Me.Label14.Text = "Database"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(603, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(50, 16)
        Me.Label16.TabIndex = 539
        Me.Label16.Text = "Server"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(730, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(69, 16)
        Me.Label17.TabIndex = 539
        Me.Label17.Text = "Database"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(903, 227)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCount.Size = New System.Drawing.Size(16, 16)
        Me.lblCount.TabIndex = 538
        Me.lblCount.Text = "0"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastAccess
        '
        Me.lblLastAccess.AutoSize = True
        Me.lblLastAccess.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastAccess.ForeColor = System.Drawing.Color.Red
        Me.lblLastAccess.Location = New System.Drawing.Point(4, 144)
        Me.lblLastAccess.Name = "lblLastAccess"
        Me.lblLastAccess.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastAccess.Size = New System.Drawing.Size(71, 14)
        Me.lblLastAccess.TabIndex = 539
        Me.lblLastAccess.Text = "Last Access:"
        Me.lblLastAccess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Licenses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(957, 541)
        Me.Controls.Add(Me.lblLastAccess)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.grbSearch)
        Me.Controls.Add(Me.btnPast)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.GroupBoxConnection)
        Me.Controls.Add(Me.txtOnlineDatabase)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ckInactive)
        Me.Controls.Add(Me.GroupBoxSynch)
        Me.Controls.Add(Me.txtSqlQuery)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtLogin)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtOnlineServer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDBName)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtPcName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtExpDate)
        Me.Controls.Add(Me.cboApplication)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.txtId)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.lblDays)
        Me.Controls.Add(Me.lblcover)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblBody)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtInsDate)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Licenses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Licenses"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSynch.ResumeLayout(False)
        Me.GroupBoxSynch.PerformLayout()
        Me.GroupBoxConnection.ResumeLayout(False)
        Me.GroupBoxConnection.PerformLayout()
        Me.grbSearch.ResumeLayout(False)
        Me.grbSearch.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboApplication As System.Windows.Forms.ComboBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents lblBody As System.Windows.Forms.Label
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents lblDays As System.Windows.Forms.Label
    Friend WithEvents lblcover As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtExpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPcName As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDBName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtInsDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents txtOnlineServer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSqlQuery As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxSynch As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnExportData As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnImportData As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnNone As System.Windows.Forms.RadioButton
    Friend WithEvents ckInactive As System.Windows.Forms.CheckBox
    Friend WithEvents txtOnlineDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxConnection As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnLocalConnection As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnOnlineConnection As System.Windows.Forms.RadioButton
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnPast As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtSearchComputer As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents grbSearch As System.Windows.Forms.GroupBox
    Friend WithEvents txtSearchLocalDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSearchCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSearchOnlineDatabase As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtSearchOnlineServer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearchCode As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblLastAccess As System.Windows.Forms.Label
End Class

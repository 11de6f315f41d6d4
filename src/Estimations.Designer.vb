<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Estimations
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
        Me.lblNo = New System.Windows.Forms.Label()
        Me.txtInvNo = New System.Windows.Forms.TextBox()
        Me.lblSlash = New System.Windows.Forms.Label()
        Me.txtInvYear = New System.Windows.Forms.TextBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtInvDate = New System.Windows.Forms.DateTimePicker()
        Me.lblProject = New System.Windows.Forms.Label()
        Me.cboProject = New System.Windows.Forms.ComboBox()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblEmp = New System.Windows.Forms.Label()
        Me.cboEmp = New System.Windows.Forms.ComboBox()
        Me.lblCostPerHour = New System.Windows.Forms.Label()
        Me.txtCostPerHour = New System.Windows.Forms.TextBox()
        Me.lblVolume = New System.Windows.Forms.Label()
        Me.cboVolume = New System.Windows.Forms.ComboBox()
        Me.lblRef = New System.Windows.Forms.Label()
        Me.txtRef = New System.Windows.Forms.TextBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.grdDetails = New System.Windows.Forms.DataGridView()
        Me.lblTotItems = New System.Windows.Forms.Label()
        Me.txtTotItems = New System.Windows.Forms.TextBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblTotalVat = New System.Windows.Forms.Label()
        Me.txtTotalVat = New System.Windows.Forms.TextBox()
        Me.lblTotalTtc = New System.Windows.Forms.Label()
        Me.txtTotalTtc = New System.Windows.Forms.TextBox()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(798, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = False
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Text = "Estimations"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.Location = New System.Drawing.Point(10, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(770, 31)
        Me.lblTitle.TabIndex = 1
        '
        'lblNo
        '
        Me.lblNo.AutoSize = False
        Me.lblNo.Text = "No:"
        Me.lblNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNo.Location = New System.Drawing.Point(5, 47)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(80, 16)
        Me.lblNo.TabIndex = 2
        '
        'txtInvNo
        '
        Me.txtInvNo.ReadOnly = True
        Me.txtInvNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtInvNo.Location = New System.Drawing.Point(90, 45)
        Me.txtInvNo.Name = "txtInvNo"
        Me.txtInvNo.Size = New System.Drawing.Size(60, 20)
        Me.txtInvNo.TabIndex = 3
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = False
        Me.lblSlash.Text = "/"
        Me.lblSlash.Location = New System.Drawing.Point(150, 47)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(10, 16)
        Me.lblSlash.TabIndex = 4
        '
        'txtInvYear
        '
        Me.txtInvYear.ReadOnly = True
        Me.txtInvYear.Location = New System.Drawing.Point(160, 45)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.Size = New System.Drawing.Size(45, 20)
        Me.txtInvYear.TabIndex = 5
        '
        'lblDate
        '
        Me.lblDate.AutoSize = False
        Me.lblDate.Text = "Date:"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDate.Location = New System.Drawing.Point(215, 47)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(60, 16)
        Me.lblDate.TabIndex = 6
        '
        'txtInvDate
        '
        Me.txtInvDate.CustomFormat = "dd/MM/yyyy"
        Me.txtInvDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtInvDate.Enabled = False
        Me.txtInvDate.Location = New System.Drawing.Point(280, 45)
        Me.txtInvDate.Name = "txtInvDate"
        Me.txtInvDate.Size = New System.Drawing.Size(100, 20)
        Me.txtInvDate.TabIndex = 7
        '
        'lblProject
        '
        Me.lblProject.AutoSize = False
        Me.lblProject.Text = "Project:"
        Me.lblProject.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblProject.Location = New System.Drawing.Point(390, 47)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(80, 16)
        Me.lblProject.TabIndex = 8
        '
        'cboProject
        '
        Me.cboProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProject.FormattingEnabled = True
        Me.cboProject.Enabled = False
        Me.cboProject.Location = New System.Drawing.Point(475, 45)
        Me.cboProject.Name = "cboProject"
        Me.cboProject.Size = New System.Drawing.Size(250, 21)
        Me.cboProject.TabIndex = 9
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = False
        Me.lblCurrency.Text = "Currency:"
        Me.lblCurrency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCurrency.Location = New System.Drawing.Point(5, 74)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(80, 16)
        Me.lblCurrency.TabIndex = 10
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.Location = New System.Drawing.Point(90, 72)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(70, 21)
        Me.cboCurrency.TabIndex = 11
        '
        'lblRate
        '
        Me.lblRate.AutoSize = False
        Me.lblRate.Text = "Rate:"
        Me.lblRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRate.Location = New System.Drawing.Point(165, 74)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(45, 16)
        Me.lblRate.TabIndex = 12
        '
        'txtRate
        '
        Me.txtRate.ReadOnly = True
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRate.Location = New System.Drawing.Point(215, 72)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(80, 20)
        Me.txtRate.TabIndex = 13
        '
        'lblEmp
        '
        Me.lblEmp.AutoSize = False
        Me.lblEmp.Text = "Employee:"
        Me.lblEmp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmp.Location = New System.Drawing.Point(390, 74)
        Me.lblEmp.Name = "lblEmp"
        Me.lblEmp.Size = New System.Drawing.Size(80, 16)
        Me.lblEmp.TabIndex = 14
        '
        'cboEmp
        '
        Me.cboEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmp.FormattingEnabled = True
        Me.cboEmp.Enabled = False
        Me.cboEmp.Location = New System.Drawing.Point(475, 72)
        Me.cboEmp.Name = "cboEmp"
        Me.cboEmp.Size = New System.Drawing.Size(250, 21)
        Me.cboEmp.TabIndex = 15
        '
        'lblCostPerHour
        '
        Me.lblCostPerHour.AutoSize = False
        Me.lblCostPerHour.Text = "Labour Cost:"
        Me.lblCostPerHour.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCostPerHour.Location = New System.Drawing.Point(5, 101)
        Me.lblCostPerHour.Name = "lblCostPerHour"
        Me.lblCostPerHour.Size = New System.Drawing.Size(80, 16)
        Me.lblCostPerHour.TabIndex = 16
        '
        'txtCostPerHour
        '
        Me.txtCostPerHour.ReadOnly = True
        Me.txtCostPerHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCostPerHour.Location = New System.Drawing.Point(90, 99)
        Me.txtCostPerHour.Name = "txtCostPerHour"
        Me.txtCostPerHour.Size = New System.Drawing.Size(70, 20)
        Me.txtCostPerHour.TabIndex = 17
        '
        'lblVolume
        '
        Me.lblVolume.AutoSize = False
        Me.lblVolume.Text = "Per:"
        Me.lblVolume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVolume.Location = New System.Drawing.Point(165, 101)
        Me.lblVolume.Name = "lblVolume"
        Me.lblVolume.Size = New System.Drawing.Size(45, 16)
        Me.lblVolume.TabIndex = 18
        '
        'cboVolume
        '
        Me.cboVolume.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVolume.FormattingEnabled = True
        Me.cboVolume.Enabled = False
        Me.cboVolume.Location = New System.Drawing.Point(215, 99)
        Me.cboVolume.Name = "cboVolume"
        Me.cboVolume.Size = New System.Drawing.Size(120, 21)
        Me.cboVolume.TabIndex = 19
        '
        'lblRef
        '
        Me.lblRef.AutoSize = False
        Me.lblRef.Text = "Ref:"
        Me.lblRef.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRef.Location = New System.Drawing.Point(390, 101)
        Me.lblRef.Name = "lblRef"
        Me.lblRef.Size = New System.Drawing.Size(80, 16)
        Me.lblRef.TabIndex = 20
        '
        'txtRef
        '
        Me.txtRef.ReadOnly = True
        Me.txtRef.Location = New System.Drawing.Point(475, 99)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(250, 20)
        Me.txtRef.TabIndex = 21
        '
        'lblNote
        '
        Me.lblNote.AutoSize = False
        Me.lblNote.Text = "Note:"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNote.Location = New System.Drawing.Point(5, 128)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(80, 16)
        Me.lblNote.TabIndex = 22
        '
        'txtNote
        '
        Me.txtNote.ReadOnly = True
        Me.txtNote.Location = New System.Drawing.Point(90, 126)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(635, 20)
        Me.txtNote.TabIndex = 23
        '
        'grdDetails
        '
        Me.grdDetails.AllowUserToAddRows = False
        Me.grdDetails.AllowUserToDeleteRows = False
        Me.grdDetails.AllowUserToResizeRows = False
        Me.grdDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetails.MultiSelect = False
        Me.grdDetails.ReadOnly = True
        Me.grdDetails.RowHeadersVisible = False
        Me.grdDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDetails.Location = New System.Drawing.Point(2, 154)
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.Size = New System.Drawing.Size(796, 283)
        Me.grdDetails.TabIndex = 24
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = False
        Me.lblTotItems.Text = "Items:"
        Me.lblTotItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotItems.Location = New System.Drawing.Point(5, 449)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(50, 16)
        Me.lblTotItems.TabIndex = 25
        '
        'txtTotItems
        '
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotItems.Location = New System.Drawing.Point(60, 447)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.Size = New System.Drawing.Size(50, 20)
        Me.txtTotItems.TabIndex = 26
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = False
        Me.lblTotal.Text = "Total:"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.Location = New System.Drawing.Point(120, 449)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(60, 16)
        Me.lblTotal.TabIndex = 27
        '
        'txtTotal
        '
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Location = New System.Drawing.Point(185, 447)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(110, 20)
        Me.txtTotal.TabIndex = 28
        '
        'lblTotalVat
        '
        Me.lblTotalVat.AutoSize = False
        Me.lblTotalVat.Text = "VAT:"
        Me.lblTotalVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalVat.Location = New System.Drawing.Point(300, 449)
        Me.lblTotalVat.Name = "lblTotalVat"
        Me.lblTotalVat.Size = New System.Drawing.Size(60, 16)
        Me.lblTotalVat.TabIndex = 29
        '
        'txtTotalVat
        '
        Me.txtTotalVat.ReadOnly = True
        Me.txtTotalVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotalVat.Location = New System.Drawing.Point(365, 447)
        Me.txtTotalVat.Name = "txtTotalVat"
        Me.txtTotalVat.Size = New System.Drawing.Size(110, 20)
        Me.txtTotalVat.TabIndex = 30
        '
        'lblTotalTtc
        '
        Me.lblTotalTtc.AutoSize = False
        Me.lblTotalTtc.Text = "Total TTC:"
        Me.lblTotalTtc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalTtc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalTtc.Location = New System.Drawing.Point(480, 449)
        Me.lblTotalTtc.Name = "lblTotalTtc"
        Me.lblTotalTtc.Size = New System.Drawing.Size(75, 16)
        Me.lblTotalTtc.TabIndex = 31
        '
        'txtTotalTtc
        '
        Me.txtTotalTtc.ReadOnly = True
        Me.txtTotalTtc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalTtc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotalTtc.Location = New System.Drawing.Point(560, 447)
        Me.txtTotalTtc.Name = "txtTotalTtc"
        Me.txtTotalTtc.Size = New System.Drawing.Size(120, 20)
        Me.txtTotalTtc.TabIndex = 32
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        Me.btnMoveFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMoveFirst.Location = New System.Drawing.Point(300, 477)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(30, 23)
        Me.btnMoveFirst.TabIndex = 33
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        Me.btnMovePrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMovePrevious.Location = New System.Drawing.Point(330, 477)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(30, 23)
        Me.btnMovePrevious.TabIndex = 34
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRecordPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRecordPosition.Location = New System.Drawing.Point(360, 478)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.Size = New System.Drawing.Size(90, 20)
        Me.txtRecordPosition.TabIndex = 35
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        Me.btnMoveNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMoveNext.Location = New System.Drawing.Point(450, 477)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(30, 23)
        Me.btnMoveNext.TabIndex = 36
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        Me.btnMoveLast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMoveLast.Location = New System.Drawing.Point(480, 477)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(30, 23)
        Me.btnMoveLast.TabIndex = 37
        '
        'btnNew
        '
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(4, 507)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 38
        '
        'btnModify
        '
        Me.btnModify.Text = "&Modify"
        Me.btnModify.UseVisualStyleBackColor = True
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModify.Location = New System.Drawing.Point(63, 507)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 39
        '
        'btnDelete
        '
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(122, 507)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 40
        '
        'btnClose
        '
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(739, 507)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 41
        '
        'Estimations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 580)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.txtInvNo)
        Me.Controls.Add(Me.lblSlash)
        Me.Controls.Add(Me.txtInvYear)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtInvDate)
        Me.Controls.Add(Me.lblProject)
        Me.Controls.Add(Me.cboProject)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.cboCurrency)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.lblEmp)
        Me.Controls.Add(Me.cboEmp)
        Me.Controls.Add(Me.lblCostPerHour)
        Me.Controls.Add(Me.txtCostPerHour)
        Me.Controls.Add(Me.lblVolume)
        Me.Controls.Add(Me.cboVolume)
        Me.Controls.Add(Me.lblRef)
        Me.Controls.Add(Me.txtRef)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.lblTotItems)
        Me.Controls.Add(Me.txtTotItems)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.lblTotalVat)
        Me.Controls.Add(Me.txtTotalVat)
        Me.Controls.Add(Me.lblTotalTtc)
        Me.Controls.Add(Me.txtTotalTtc)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "Estimations"
        Me.Text = "Estimations"
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblNo As System.Windows.Forms.Label
    Friend WithEvents txtInvNo As System.Windows.Forms.TextBox
    Friend WithEvents lblSlash As System.Windows.Forms.Label
    Friend WithEvents txtInvYear As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtInvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents cboProject As System.Windows.Forms.ComboBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblEmp As System.Windows.Forms.Label
    Friend WithEvents cboEmp As System.Windows.Forms.ComboBox
    Friend WithEvents lblCostPerHour As System.Windows.Forms.Label
    Friend WithEvents txtCostPerHour As System.Windows.Forms.TextBox
    Friend WithEvents lblVolume As System.Windows.Forms.Label
    Friend WithEvents cboVolume As System.Windows.Forms.ComboBox
    Friend WithEvents lblRef As System.Windows.Forms.Label
    Friend WithEvents txtRef As System.Windows.Forms.TextBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotItems As System.Windows.Forms.Label
    Friend WithEvents txtTotItems As System.Windows.Forms.TextBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalVat As System.Windows.Forms.Label
    Friend WithEvents txtTotalVat As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalTtc As System.Windows.Forms.Label
    Friend WithEvents txtTotalTtc As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RequestQuotes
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
        Me.lblId = New System.Windows.Forms.Label()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.DateTimePicker()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblEmp = New System.Windows.Forms.Label()
        Me.cboEmp = New System.Windows.Forms.ComboBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.lblSource = New System.Windows.Forms.Label()
        Me.cboSource = New System.Windows.Forms.ComboBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.lblDateSent = New System.Windows.Forms.Label()
        Me.txtDateSent = New System.Windows.Forms.DateTimePicker()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.txtPrice = New System.Windows.Forms.TextBox()
        Me.lblDueDate = New System.Windows.Forms.Label()
        Me.txtDueDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDetails = New System.Windows.Forms.Label()
        Me.txtDetails = New System.Windows.Forms.TextBox()
        Me.btnMoveFirst = New System.Windows.Forms.Button()
        Me.btnMovePrevious = New System.Windows.Forms.Button()
        Me.txtRecordPosition = New System.Windows.Forms.TextBox()
        Me.btnMoveNext = New System.Windows.Forms.Button()
        Me.btnMoveLast = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnRemarks = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(618, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = False
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Text = "Request for Quotation"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.Location = New System.Drawing.Point(10, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(590, 31)
        Me.lblTitle.TabIndex = 1
        '
        'lblId
        '
        Me.lblId.AutoSize = False
        Me.lblId.Text = "No:"
        Me.lblId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblId.Location = New System.Drawing.Point(5, 47)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(90, 16)
        Me.lblId.TabIndex = 2
        '
        'txtId
        '
        Me.txtId.ReadOnly = True
        Me.txtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtId.Location = New System.Drawing.Point(100, 45)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(60, 20)
        Me.txtId.TabIndex = 3
        '
        'lblDate
        '
        Me.lblDate.AutoSize = False
        Me.lblDate.Text = "Date:"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDate.Location = New System.Drawing.Point(300, 47)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(90, 16)
        Me.lblDate.TabIndex = 4
        '
        'txtDate
        '
        Me.txtDate.CustomFormat = "dd/MM/yyyy"
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Enabled = False
        Me.txtDate.Location = New System.Drawing.Point(395, 45)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(100, 20)
        Me.txtDate.TabIndex = 5
        '
        'lblName
        '
        Me.lblName.AutoSize = False
        Me.lblName.Text = "Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblName.Location = New System.Drawing.Point(5, 74)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(90, 16)
        Me.lblName.TabIndex = 6
        '
        'txtName
        '
        Me.txtName.ReadOnly = True
        Me.txtName.Location = New System.Drawing.Point(100, 72)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(195, 20)
        Me.txtName.TabIndex = 7
        '
        'lblCompany
        '
        Me.lblCompany.AutoSize = False
        Me.lblCompany.Text = "Company:"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCompany.Location = New System.Drawing.Point(300, 74)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(90, 16)
        Me.lblCompany.TabIndex = 8
        '
        'txtCompany
        '
        Me.txtCompany.ReadOnly = True
        Me.txtCompany.Location = New System.Drawing.Point(395, 72)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(200, 20)
        Me.txtCompany.TabIndex = 9
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = False
        Me.lblPhone.Text = "Phone:"
        Me.lblPhone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPhone.Location = New System.Drawing.Point(5, 101)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(90, 16)
        Me.lblPhone.TabIndex = 10
        '
        'txtPhone
        '
        Me.txtPhone.ReadOnly = True
        Me.txtPhone.Location = New System.Drawing.Point(100, 99)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(195, 20)
        Me.txtPhone.TabIndex = 11
        '
        'lblEmp
        '
        Me.lblEmp.AutoSize = False
        Me.lblEmp.Text = "Employee:"
        Me.lblEmp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmp.Location = New System.Drawing.Point(300, 101)
        Me.lblEmp.Name = "lblEmp"
        Me.lblEmp.Size = New System.Drawing.Size(90, 16)
        Me.lblEmp.TabIndex = 12
        '
        'cboEmp
        '
        Me.cboEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmp.FormattingEnabled = True
        Me.cboEmp.Enabled = False
        Me.cboEmp.Location = New System.Drawing.Point(395, 99)
        Me.cboEmp.Name = "cboEmp"
        Me.cboEmp.Size = New System.Drawing.Size(200, 21)
        Me.cboEmp.TabIndex = 13
        '
        'lblType
        '
        Me.lblType.AutoSize = False
        Me.lblType.Text = "Project Type:"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblType.Location = New System.Drawing.Point(5, 128)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(90, 16)
        Me.lblType.TabIndex = 14
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Enabled = False
        Me.cboType.Location = New System.Drawing.Point(100, 126)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(195, 21)
        Me.cboType.TabIndex = 15
        '
        'lblSource
        '
        Me.lblSource.AutoSize = False
        Me.lblSource.Text = "Source:"
        Me.lblSource.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSource.Location = New System.Drawing.Point(300, 128)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(90, 16)
        Me.lblSource.TabIndex = 16
        '
        'cboSource
        '
        Me.cboSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSource.FormattingEnabled = True
        Me.cboSource.Enabled = False
        Me.cboSource.Location = New System.Drawing.Point(395, 126)
        Me.cboSource.Name = "cboSource"
        Me.cboSource.Size = New System.Drawing.Size(200, 21)
        Me.cboSource.TabIndex = 17
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = False
        Me.lblStatus.Text = "Status:"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblStatus.Location = New System.Drawing.Point(5, 155)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(90, 16)
        Me.lblStatus.TabIndex = 18
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Enabled = False
        Me.cboStatus.Location = New System.Drawing.Point(100, 153)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(195, 21)
        Me.cboStatus.TabIndex = 19
        '
        'lblDateSent
        '
        Me.lblDateSent.AutoSize = False
        Me.lblDateSent.Text = "Sent On:"
        Me.lblDateSent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDateSent.Location = New System.Drawing.Point(300, 155)
        Me.lblDateSent.Name = "lblDateSent"
        Me.lblDateSent.Size = New System.Drawing.Size(90, 16)
        Me.lblDateSent.TabIndex = 20
        '
        'txtDateSent
        '
        Me.txtDateSent.CustomFormat = "dd/MM/yyyy"
        Me.txtDateSent.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDateSent.Enabled = False
        Me.txtDateSent.Location = New System.Drawing.Point(395, 153)
        Me.txtDateSent.Name = "txtDateSent"
        Me.txtDateSent.Size = New System.Drawing.Size(100, 20)
        Me.txtDateSent.TabIndex = 21
        '
        'lblPrice
        '
        Me.lblPrice.AutoSize = False
        Me.lblPrice.Text = "Price:"
        Me.lblPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPrice.Location = New System.Drawing.Point(5, 182)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(90, 16)
        Me.lblPrice.TabIndex = 22
        '
        'txtPrice
        '
        Me.txtPrice.ReadOnly = True
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPrice.Location = New System.Drawing.Point(100, 180)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(100, 20)
        Me.txtPrice.TabIndex = 23
        '
        'lblDueDate
        '
        Me.lblDueDate.AutoSize = False
        Me.lblDueDate.Text = "Due Date:"
        Me.lblDueDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDueDate.Location = New System.Drawing.Point(300, 182)
        Me.lblDueDate.Name = "lblDueDate"
        Me.lblDueDate.Size = New System.Drawing.Size(90, 16)
        Me.lblDueDate.TabIndex = 24
        '
        'txtDueDate
        '
        Me.txtDueDate.CustomFormat = "dd/MM/yyyy"
        Me.txtDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDueDate.Enabled = False
        Me.txtDueDate.Location = New System.Drawing.Point(395, 180)
        Me.txtDueDate.Name = "txtDueDate"
        Me.txtDueDate.Size = New System.Drawing.Size(100, 20)
        Me.txtDueDate.TabIndex = 25
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = False
        Me.lblDetails.Text = "Details:"
        Me.lblDetails.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDetails.Location = New System.Drawing.Point(5, 209)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(90, 16)
        Me.lblDetails.TabIndex = 26
        '
        'txtDetails
        '
        Me.txtDetails.ReadOnly = True
        Me.txtDetails.Multiline = True
        Me.txtDetails.Location = New System.Drawing.Point(100, 207)
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.Size = New System.Drawing.Size(495, 130)
        Me.txtDetails.TabIndex = 27
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        Me.btnMoveFirst.Location = New System.Drawing.Point(210, 380)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(30, 23)
        Me.btnMoveFirst.TabIndex = 28
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        Me.btnMovePrevious.Location = New System.Drawing.Point(240, 380)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(30, 23)
        Me.btnMovePrevious.TabIndex = 29
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRecordPosition.Location = New System.Drawing.Point(270, 381)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.Size = New System.Drawing.Size(90, 20)
        Me.txtRecordPosition.TabIndex = 30
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        Me.btnMoveNext.Location = New System.Drawing.Point(360, 380)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(30, 23)
        Me.btnMoveNext.TabIndex = 31
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        Me.btnMoveLast.Location = New System.Drawing.Point(390, 380)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(30, 23)
        Me.btnMoveLast.TabIndex = 32
        '
        'btnNew
        '
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.Location = New System.Drawing.Point(4, 408)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 33
        '
        'btnModify
        '
        Me.btnModify.Text = "&Modify"
        Me.btnModify.UseVisualStyleBackColor = True
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.Location = New System.Drawing.Point(63, 408)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 34
        '
        'btnDelete
        '
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.Location = New System.Drawing.Point(122, 408)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 35
        '
        'btnRemarks
        '
        Me.btnRemarks.Text = "&Follow-up"
        Me.btnRemarks.UseVisualStyleBackColor = True
        Me.btnRemarks.Image = My.Resources.Resources.View
        Me.btnRemarks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRemarks.Location = New System.Drawing.Point(181, 408)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(57, 57)
        Me.btnRemarks.TabIndex = 36
        '
        'btnClose
        '
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(559, 408)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 37
        '
        'RequestQuotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 470)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblId)
        Me.Controls.Add(Me.txtId)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.lblPhone)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.lblEmp)
        Me.Controls.Add(Me.cboEmp)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.cboSource)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cboStatus)
        Me.Controls.Add(Me.lblDateSent)
        Me.Controls.Add(Me.txtDateSent)
        Me.Controls.Add(Me.lblPrice)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.lblDueDate)
        Me.Controls.Add(Me.txtDueDate)
        Me.Controls.Add(Me.lblDetails)
        Me.Controls.Add(Me.txtDetails)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "RequestQuotes"
        Me.Text = "RFQ"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblEmp As System.Windows.Forms.Label
    Friend WithEvents cboEmp As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents cboSource As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblDateSent As System.Windows.Forms.Label
    Friend WithEvents txtDateSent As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents lblDueDate As System.Windows.Forms.Label
    Friend WithEvents txtDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnRemarks As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

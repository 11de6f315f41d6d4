<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaleOrders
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
        Me.txtOrdDate = New System.Windows.Forms.DateTimePicker()
        Me.lblClient = New System.Windows.Forms.Label()
        Me.cboClient = New System.Windows.Forms.ComboBox()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblEmpName = New System.Windows.Forms.Label()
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
        Me.lblTitle.Text = "Sale Orders"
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
        'txtOrdDate
        '
        Me.txtOrdDate.CustomFormat = "dd/MM/yyyy"
        Me.txtOrdDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtOrdDate.Enabled = False
        Me.txtOrdDate.Location = New System.Drawing.Point(280, 45)
        Me.txtOrdDate.Name = "txtOrdDate"
        Me.txtOrdDate.Size = New System.Drawing.Size(100, 20)
        Me.txtOrdDate.TabIndex = 7
        '
        'lblClient
        '
        Me.lblClient.AutoSize = False
        Me.lblClient.Text = "Client:"
        Me.lblClient.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblClient.Location = New System.Drawing.Point(390, 47)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(80, 16)
        Me.lblClient.TabIndex = 8
        '
        'cboClient
        '
        Me.cboClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClient.FormattingEnabled = True
        Me.cboClient.Enabled = False
        Me.cboClient.Location = New System.Drawing.Point(475, 45)
        Me.cboClient.Name = "cboClient"
        Me.cboClient.Size = New System.Drawing.Size(250, 21)
        Me.cboClient.TabIndex = 9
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
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = False
        Me.lblEmpName.Text = ""
        Me.lblEmpName.Location = New System.Drawing.Point(475, 74)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(250, 16)
        Me.lblEmpName.TabIndex = 14
        '
        'lblNote
        '
        Me.lblNote.AutoSize = False
        Me.lblNote.Text = "Note:"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNote.Location = New System.Drawing.Point(5, 101)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(80, 16)
        Me.lblNote.TabIndex = 15
        '
        'txtNote
        '
        Me.txtNote.ReadOnly = True
        Me.txtNote.Location = New System.Drawing.Point(90, 99)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(635, 20)
        Me.txtNote.TabIndex = 16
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
        Me.grdDetails.Location = New System.Drawing.Point(2, 127)
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.Size = New System.Drawing.Size(796, 290)
        Me.grdDetails.TabIndex = 17
        '
        'lblTotItems
        '
        Me.lblTotItems.AutoSize = False
        Me.lblTotItems.Text = "Items:"
        Me.lblTotItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotItems.Location = New System.Drawing.Point(5, 429)
        Me.lblTotItems.Name = "lblTotItems"
        Me.lblTotItems.Size = New System.Drawing.Size(50, 16)
        Me.lblTotItems.TabIndex = 18
        '
        'txtTotItems
        '
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotItems.Location = New System.Drawing.Point(60, 427)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.Size = New System.Drawing.Size(50, 20)
        Me.txtTotItems.TabIndex = 19
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = False
        Me.lblTotal.Text = "Total:"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.Location = New System.Drawing.Point(120, 429)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(60, 16)
        Me.lblTotal.TabIndex = 20
        '
        'txtTotal
        '
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Location = New System.Drawing.Point(185, 427)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(110, 20)
        Me.txtTotal.TabIndex = 21
        '
        'lblTotalVat
        '
        Me.lblTotalVat.AutoSize = False
        Me.lblTotalVat.Text = "VAT:"
        Me.lblTotalVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalVat.Location = New System.Drawing.Point(300, 429)
        Me.lblTotalVat.Name = "lblTotalVat"
        Me.lblTotalVat.Size = New System.Drawing.Size(60, 16)
        Me.lblTotalVat.TabIndex = 22
        '
        'txtTotalVat
        '
        Me.txtTotalVat.ReadOnly = True
        Me.txtTotalVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotalVat.Location = New System.Drawing.Point(365, 427)
        Me.txtTotalVat.Name = "txtTotalVat"
        Me.txtTotalVat.Size = New System.Drawing.Size(110, 20)
        Me.txtTotalVat.TabIndex = 23
        '
        'lblTotalTtc
        '
        Me.lblTotalTtc.AutoSize = False
        Me.lblTotalTtc.Text = "Total TTC:"
        Me.lblTotalTtc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotalTtc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotalTtc.Location = New System.Drawing.Point(480, 429)
        Me.lblTotalTtc.Name = "lblTotalTtc"
        Me.lblTotalTtc.Size = New System.Drawing.Size(75, 16)
        Me.lblTotalTtc.TabIndex = 24
        '
        'txtTotalTtc
        '
        Me.txtTotalTtc.ReadOnly = True
        Me.txtTotalTtc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotalTtc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotalTtc.Location = New System.Drawing.Point(560, 427)
        Me.txtTotalTtc.Name = "txtTotalTtc"
        Me.txtTotalTtc.Size = New System.Drawing.Size(120, 20)
        Me.txtTotalTtc.TabIndex = 25
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        Me.btnMoveFirst.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMoveFirst.Location = New System.Drawing.Point(300, 457)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(30, 23)
        Me.btnMoveFirst.TabIndex = 26
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        Me.btnMovePrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMovePrevious.Location = New System.Drawing.Point(330, 457)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(30, 23)
        Me.btnMovePrevious.TabIndex = 27
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtRecordPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtRecordPosition.Location = New System.Drawing.Point(360, 458)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.Size = New System.Drawing.Size(90, 20)
        Me.txtRecordPosition.TabIndex = 28
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        Me.btnMoveNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMoveNext.Location = New System.Drawing.Point(450, 457)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(30, 23)
        Me.btnMoveNext.TabIndex = 29
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        Me.btnMoveLast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMoveLast.Location = New System.Drawing.Point(480, 457)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(30, 23)
        Me.btnMoveLast.TabIndex = 30
        '
        'btnNew
        '
        Me.btnNew.Text = "&New"
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(4, 487)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 31
        '
        'btnModify
        '
        Me.btnModify.Text = "&Modify"
        Me.btnModify.UseVisualStyleBackColor = True
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnModify.Location = New System.Drawing.Point(63, 487)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 32
        '
        'btnDelete
        '
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(122, 487)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 33
        '
        'btnClose
        '
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(739, 487)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 34
        '
        'SaleOrders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 560)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblNo)
        Me.Controls.Add(Me.txtInvNo)
        Me.Controls.Add(Me.lblSlash)
        Me.Controls.Add(Me.txtInvYear)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.txtOrdDate)
        Me.Controls.Add(Me.lblClient)
        Me.Controls.Add(Me.cboClient)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.cboCurrency)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.lblEmpName)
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
        Me.Name = "SaleOrders"
        Me.Text = "Sale Orders"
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
    Friend WithEvents txtOrdDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents cboClient As System.Windows.Forms.ComboBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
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

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Productions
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
        Me.lblWare = New System.Windows.Forms.Label()
        Me.cboWare = New System.Windows.Forms.ComboBox()
        Me.lblFormula = New System.Windows.Forms.Label()
        Me.cboFormula = New System.Windows.Forms.ComboBox()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.cboCurrency = New System.Windows.Forms.ComboBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.txtRate = New System.Windows.Forms.TextBox()
        Me.lblEmpName = New System.Windows.Forms.Label()
        Me.grdDetails = New System.Windows.Forms.DataGridView()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblCost = New System.Windows.Forms.Label()
        Me.txtCost = New System.Windows.Forms.TextBox()
        Me.lblSale = New System.Windows.Forms.Label()
        Me.txtSale = New System.Windows.Forms.TextBox()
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
        Me.lblTitle.Text = "Productions"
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
        'lblWare
        '
        Me.lblWare.AutoSize = False
        Me.lblWare.Text = "Warehouse:"
        Me.lblWare.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWare.Location = New System.Drawing.Point(390, 47)
        Me.lblWare.Name = "lblWare"
        Me.lblWare.Size = New System.Drawing.Size(80, 16)
        Me.lblWare.TabIndex = 8
        '
        'cboWare
        '
        Me.cboWare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWare.FormattingEnabled = True
        Me.cboWare.Enabled = False
        Me.cboWare.Location = New System.Drawing.Point(475, 45)
        Me.cboWare.Name = "cboWare"
        Me.cboWare.Size = New System.Drawing.Size(160, 21)
        Me.cboWare.TabIndex = 9
        '
        'lblFormula
        '
        Me.lblFormula.AutoSize = False
        Me.lblFormula.Text = "Product:"
        Me.lblFormula.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFormula.Location = New System.Drawing.Point(5, 74)
        Me.lblFormula.Name = "lblFormula"
        Me.lblFormula.Size = New System.Drawing.Size(80, 16)
        Me.lblFormula.TabIndex = 10
        '
        'cboFormula
        '
        Me.cboFormula.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormula.FormattingEnabled = True
        Me.cboFormula.Enabled = False
        Me.cboFormula.Location = New System.Drawing.Point(90, 72)
        Me.cboFormula.Name = "cboFormula"
        Me.cboFormula.Size = New System.Drawing.Size(295, 21)
        Me.cboFormula.TabIndex = 11
        '
        'lblQty
        '
        Me.lblQty.AutoSize = False
        Me.lblQty.Text = "Qty:"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblQty.Location = New System.Drawing.Point(390, 74)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(80, 16)
        Me.lblQty.TabIndex = 12
        '
        'txtQty
        '
        Me.txtQty.ReadOnly = True
        Me.txtQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtQty.Location = New System.Drawing.Point(475, 72)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(70, 20)
        Me.txtQty.TabIndex = 13
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = False
        Me.lblCurrency.Text = "Currency:"
        Me.lblCurrency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCurrency.Location = New System.Drawing.Point(5, 101)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(80, 16)
        Me.lblCurrency.TabIndex = 14
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.Location = New System.Drawing.Point(90, 99)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(70, 21)
        Me.cboCurrency.TabIndex = 15
        '
        'lblRate
        '
        Me.lblRate.AutoSize = False
        Me.lblRate.Text = "Rate:"
        Me.lblRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRate.Location = New System.Drawing.Point(165, 101)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(45, 16)
        Me.lblRate.TabIndex = 16
        '
        'txtRate
        '
        Me.txtRate.ReadOnly = True
        Me.txtRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtRate.Location = New System.Drawing.Point(215, 99)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.Size = New System.Drawing.Size(80, 20)
        Me.txtRate.TabIndex = 17
        '
        'lblEmpName
        '
        Me.lblEmpName.AutoSize = False
        Me.lblEmpName.Text = ""
        Me.lblEmpName.Location = New System.Drawing.Point(475, 101)
        Me.lblEmpName.Name = "lblEmpName"
        Me.lblEmpName.Size = New System.Drawing.Size(250, 16)
        Me.lblEmpName.TabIndex = 18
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
        Me.grdDetails.TabIndex = 19
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = False
        Me.lblTotal.Text = "Total Cost:"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.Location = New System.Drawing.Point(5, 429)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(75, 16)
        Me.lblTotal.TabIndex = 20
        '
        'txtTotal
        '
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Location = New System.Drawing.Point(85, 427)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(110, 20)
        Me.txtTotal.TabIndex = 21
        '
        'lblCost
        '
        Me.lblCost.AutoSize = False
        Me.lblCost.Text = "Unit Cost:"
        Me.lblCost.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCost.Location = New System.Drawing.Point(200, 429)
        Me.lblCost.Name = "lblCost"
        Me.lblCost.Size = New System.Drawing.Size(75, 16)
        Me.lblCost.TabIndex = 22
        '
        'txtCost
        '
        Me.txtCost.ReadOnly = True
        Me.txtCost.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCost.Location = New System.Drawing.Point(280, 427)
        Me.txtCost.Name = "txtCost"
        Me.txtCost.Size = New System.Drawing.Size(110, 20)
        Me.txtCost.TabIndex = 23
        '
        'lblSale
        '
        Me.lblSale.AutoSize = False
        Me.lblSale.Text = "Unit Sale:"
        Me.lblSale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSale.Location = New System.Drawing.Point(395, 429)
        Me.lblSale.Name = "lblSale"
        Me.lblSale.Size = New System.Drawing.Size(75, 16)
        Me.lblSale.TabIndex = 24
        '
        'txtSale
        '
        Me.txtSale.ReadOnly = True
        Me.txtSale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSale.Location = New System.Drawing.Point(475, 427)
        Me.txtSale.Name = "txtSale"
        Me.txtSale.Size = New System.Drawing.Size(110, 20)
        Me.txtSale.TabIndex = 25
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
        'btnRemarks
        '
        Me.btnRemarks.Text = "&Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        Me.btnRemarks.Image = My.Resources.Resources.View
        Me.btnRemarks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRemarks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemarks.Location = New System.Drawing.Point(181, 487)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(57, 57)
        Me.btnRemarks.TabIndex = 34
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
        Me.btnClose.TabIndex = 35
        '
        'Productions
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
        Me.Controls.Add(Me.txtInvDate)
        Me.Controls.Add(Me.lblWare)
        Me.Controls.Add(Me.cboWare)
        Me.Controls.Add(Me.lblFormula)
        Me.Controls.Add(Me.cboFormula)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.txtQty)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.cboCurrency)
        Me.Controls.Add(Me.lblRate)
        Me.Controls.Add(Me.txtRate)
        Me.Controls.Add(Me.lblEmpName)
        Me.Controls.Add(Me.grdDetails)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.lblCost)
        Me.Controls.Add(Me.txtCost)
        Me.Controls.Add(Me.lblSale)
        Me.Controls.Add(Me.txtSale)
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
        Me.Name = "Productions"
        Me.Text = "Productions"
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
    Friend WithEvents lblWare As System.Windows.Forms.Label
    Friend WithEvents cboWare As System.Windows.Forms.ComboBox
    Friend WithEvents lblFormula As System.Windows.Forms.Label
    Friend WithEvents cboFormula As System.Windows.Forms.ComboBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents txtRate As System.Windows.Forms.TextBox
    Friend WithEvents lblEmpName As System.Windows.Forms.Label
    Friend WithEvents grdDetails As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblCost As System.Windows.Forms.Label
    Friend WithEvents txtCost As System.Windows.Forms.TextBox
    Friend WithEvents lblSale As System.Windows.Forms.Label
    Friend WithEvents txtSale As System.Windows.Forms.TextBox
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

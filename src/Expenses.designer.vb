<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Expenses
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle doit être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.btnDelete = New System.Windows.Forms.Button
        Me.grdExpDetails = New System.Windows.Forms.DataGridView
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.AlvetraDataSet = New Alvetra.AlvetraDataSet
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnViewList = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cboPaymentCategory = New System.Windows.Forms.ComboBox
        Me.txtCompName = New System.Windows.Forms.TextBox
        Me.btnRenumbering = New System.Windows.Forms.Button
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.txtCompNo = New System.Windows.Forms.TextBox
        Me.btnPayTo = New System.Windows.Forms.Button
        Me.txtReference = New System.Windows.Forms.TextBox
        Me.txtDate = New System.Windows.Forms.DateTimePicker
        Me.txtExpNote = New System.Windows.Forms.TextBox
        Me.lblNote = New System.Windows.Forms.Label
        Me.txtExpNo = New System.Windows.Forms.TextBox
        Me.lblSlash = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblReference = New System.Windows.Forms.Label
        Me.txtRate = New System.Windows.Forms.TextBox
        Me.lblRate = New System.Windows.Forms.Label
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.txtExpYear = New System.Windows.Forms.TextBox
        Me.lblCurrency = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cboVatCurr = New System.Windows.Forms.ComboBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.grdPayment = New System.Windows.Forms.DataGridView
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.txtTotalTTC = New System.Windows.Forms.TextBox
        Me.lblTotalTTC = New System.Windows.Forms.Label
        Me.lblLL3 = New System.Windows.Forms.Label
        Me.lblLL2 = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.lblTotal = New System.Windows.Forms.Label
        Me.lblLL1 = New System.Windows.Forms.Label
        Me.txtTotalVat = New System.Windows.Forms.TextBox
        Me.lblVat = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnUnpaid = New System.Windows.Forms.Button
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.txtAmountRate = New System.Windows.Forms.TextBox
        Me.lblRate2 = New System.Windows.Forms.Label
        Me.btnDiscount = New System.Windows.Forms.Button
        Me.btnCash = New System.Windows.Forms.Button
        Me.cboAmountCurr = New System.Windows.Forms.ComboBox
        Me.btnAccnt = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnCheck = New System.Windows.Forms.Button
        Me.btnRemarks = New System.Windows.Forms.Button
        CType(Me.grdExpDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlvetraDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.grdPayment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(129, 571)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 335
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'grdExpDetails
        '
        Me.grdExpDetails.AllowUserToAddRows = False
        Me.grdExpDetails.AllowUserToResizeRows = False
        Me.grdExpDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdExpDetails.CausesValidation = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdExpDetails.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdExpDetails.ColumnHeadersHeight = 30
        Me.grdExpDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdExpDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.grdExpDetails.Location = New System.Drawing.Point(1, 134)
        Me.grdExpDetails.MultiSelect = False
        Me.grdExpDetails.Name = "grdExpDetails"
        Me.grdExpDetails.ReadOnly = True
        Me.grdExpDetails.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdExpDetails.RowHeadersVisible = False
        Me.grdExpDetails.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdExpDetails.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdExpDetails.ShowCellErrors = False
        Me.grdExpDetails.ShowCellToolTips = False
        Me.grdExpDetails.ShowEditingIcon = False
        Me.grdExpDetails.ShowRowErrors = False
        Me.grdExpDetails.Size = New System.Drawing.Size(942, 292)
        Me.grdExpDetails.TabIndex = 347
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(3, 571)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 333
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(66, 571)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 334
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(255, 571)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 336
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(880, 571)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 342
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'AlvetraDataSet
        '
        Me.AlvetraDataSet.DataSetName = "AlvetraDataSet"
        Me.AlvetraDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveFirst.Location = New System.Drawing.Point(421, 571)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveFirst.TabIndex = 338
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMovePrevious.Location = New System.Drawing.Point(484, 571)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
        Me.btnMovePrevious.TabIndex = 339
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.Control
        Me.txtRecordPosition.Location = New System.Drawing.Point(547, 605)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(82, 20)
        Me.txtRecordPosition.TabIndex = 343
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveLast.Location = New System.Drawing.Point(698, 571)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveLast.TabIndex = 341
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(372, 4)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(74, 22)
        Me.lblTitle.TabIndex = 131
        Me.lblTitle.Text = "Pay To"
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveNext.Location = New System.Drawing.Point(635, 571)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
        Me.btnMoveNext.TabIndex = 340
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnViewList
        '
        Me.btnViewList.Image = My.Resources.Resources.viewls
        Me.btnViewList.Location = New System.Drawing.Point(192, 571)
        Me.btnViewList.Name = "btnViewList"
        Me.btnViewList.Size = New System.Drawing.Size(57, 57)
        Me.btnViewList.TabIndex = 337
        Me.btnViewList.Text = "&List"
        Me.btnViewList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewList.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.cboPaymentCategory)
        Me.Panel2.Controls.Add(Me.txtCompName)
        Me.Panel2.Controls.Add(Me.btnRenumbering)
        Me.Panel2.Controls.Add(Me.cboType)
        Me.Panel2.Controls.Add(Me.txtCompNo)
        Me.Panel2.Controls.Add(Me.btnPayTo)
        Me.Panel2.Controls.Add(Me.txtReference)
        Me.Panel2.Controls.Add(Me.txtDate)
        Me.Panel2.Controls.Add(Me.txtExpNote)
        Me.Panel2.Controls.Add(Me.lblNote)
        Me.Panel2.Controls.Add(Me.txtExpNo)
        Me.Panel2.Controls.Add(Me.lblTitle)
        Me.Panel2.Controls.Add(Me.lblSlash)
        Me.Panel2.Controls.Add(Me.lblDate)
        Me.Panel2.Controls.Add(Me.lblReference)
        Me.Panel2.Controls.Add(Me.txtRate)
        Me.Panel2.Controls.Add(Me.lblRate)
        Me.Panel2.Controls.Add(Me.cboCurrency)
        Me.Panel2.Controls.Add(Me.txtExpYear)
        Me.Panel2.Controls.Add(Me.lblCurrency)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(943, 131)
        Me.Panel2.TabIndex = 349
        '
        'cboPaymentCategory
        '
        Me.cboPaymentCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentCategory.Enabled = False
        Me.cboPaymentCategory.FormattingEnabled = True
        Me.cboPaymentCategory.Location = New System.Drawing.Point(492, 96)
        Me.cboPaymentCategory.Name = "cboPaymentCategory"
        Me.cboPaymentCategory.Size = New System.Drawing.Size(133, 21)
        Me.cboPaymentCategory.TabIndex = 441
        '
        'txtCompName
        '
        Me.txtCompName.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompName.Location = New System.Drawing.Point(155, 96)
        Me.txtCompName.Name = "txtCompName"
        Me.txtCompName.ReadOnly = True
        Me.txtCompName.Size = New System.Drawing.Size(275, 20)
        Me.txtCompName.TabIndex = 437
        Me.txtCompName.TabStop = False
        '
        'btnRenumbering
        '
        Me.btnRenumbering.Location = New System.Drawing.Point(859, 0)
        Me.btnRenumbering.Name = "btnRenumbering"
        Me.btnRenumbering.Size = New System.Drawing.Size(81, 23)
        Me.btnRenumbering.TabIndex = 433
        Me.btnRenumbering.Text = "Renumbering"
        Me.btnRenumbering.UseVisualStyleBackColor = True
        Me.btnRenumbering.Visible = False
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Enabled = False
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(2, 95)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(81, 21)
        Me.cboType.TabIndex = 438
        '
        'txtCompNo
        '
        Me.txtCompNo.Location = New System.Drawing.Point(274, 96)
        Me.txtCompNo.Name = "txtCompNo"
        Me.txtCompNo.ReadOnly = True
        Me.txtCompNo.Size = New System.Drawing.Size(30, 20)
        Me.txtCompNo.TabIndex = 435
        Me.txtCompNo.TabStop = False
        '
        'btnPayTo
        '
        Me.btnPayTo.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnPayTo.Enabled = False
        Me.btnPayTo.Location = New System.Drawing.Point(84, 94)
        Me.btnPayTo.Name = "btnPayTo"
        Me.btnPayTo.Size = New System.Drawing.Size(69, 23)
        Me.btnPayTo.TabIndex = 436
        Me.btnPayTo.Text = "&Pay To"
        Me.btnPayTo.UseVisualStyleBackColor = True
        '
        'txtReference
        '
        Me.txtReference.BackColor = System.Drawing.SystemColors.Window
        Me.txtReference.Location = New System.Drawing.Point(255, 61)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(102, 20)
        Me.txtReference.TabIndex = 11
        '
        'txtDate
        '
        Me.txtDate.CustomFormat = "dddd dd - MMM - yyyy"
        Me.txtDate.Enabled = False
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Location = New System.Drawing.Point(36, 61)
        Me.txtDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.txtDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDate.Size = New System.Drawing.Size(184, 20)
        Me.txtDate.TabIndex = 193
        '
        'txtExpNote
        '
        Me.txtExpNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtExpNote.Location = New System.Drawing.Point(628, 62)
        Me.txtExpNote.Multiline = True
        Me.txtExpNote.Name = "txtExpNote"
        Me.txtExpNote.ReadOnly = True
        Me.txtExpNote.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtExpNote.Size = New System.Drawing.Size(310, 61)
        Me.txtExpNote.TabIndex = 433
        Me.txtExpNote.TabStop = False
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(592, 63)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(39, 16)
        Me.lblNote.TabIndex = 434
        Me.lblNote.Text = "Note:"
        '
        'txtExpNo
        '
        Me.txtExpNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExpNo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtExpNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtExpNo.Location = New System.Drawing.Point(453, 4)
        Me.txtExpNo.Name = "txtExpNo"
        Me.txtExpNo.ReadOnly = True
        Me.txtExpNo.Size = New System.Drawing.Size(71, 22)
        Me.txtExpNo.TabIndex = 133
        Me.txtExpNo.TabStop = False
        Me.txtExpNo.Text = "0"
        Me.txtExpNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSlash
        '
        Me.lblSlash.AutoSize = True
        Me.lblSlash.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblSlash.Location = New System.Drawing.Point(524, 4)
        Me.lblSlash.Name = "lblSlash"
        Me.lblSlash.Size = New System.Drawing.Size(15, 22)
        Me.lblSlash.TabIndex = 195
        Me.lblSlash.Text = "/"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(0, 63)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(39, 16)
        Me.lblDate.TabIndex = 104
        Me.lblDate.Text = "Date:"
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReference.Location = New System.Drawing.Point(221, 63)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(35, 16)
        Me.lblReference.TabIndex = 160
        Me.lblReference.Text = "Ref.:"
        '
        'txtRate
        '
        Me.txtRate.BackColor = System.Drawing.SystemColors.Control
        Me.txtRate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRate.Location = New System.Drawing.Point(528, 63)
        Me.txtRate.Name = "txtRate"
        Me.txtRate.ReadOnly = True
        Me.txtRate.Size = New System.Drawing.Size(57, 15)
        Me.txtRate.TabIndex = 189
        Me.txtRate.Text = "1.00"
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate.Location = New System.Drawing.Point(489, 63)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Size = New System.Drawing.Size(39, 16)
        Me.lblRate.TabIndex = 192
        Me.lblRate.Text = "Rate:"
        '
        'cboCurrency
        '
        Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCurrency.Enabled = False
        Me.cboCurrency.FormattingEnabled = True
        Me.cboCurrency.Location = New System.Drawing.Point(422, 60)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(65, 21)
        Me.cboCurrency.TabIndex = 12
        '
        'txtExpYear
        '
        Me.txtExpYear.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExpYear.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.txtExpYear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtExpYear.Location = New System.Drawing.Point(539, 4)
        Me.txtExpYear.Name = "txtExpYear"
        Me.txtExpYear.ReadOnly = True
        Me.txtExpYear.Size = New System.Drawing.Size(55, 22)
        Me.txtExpYear.TabIndex = 194
        Me.txtExpYear.TabStop = False
        Me.txtExpYear.Text = "2000"
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrency.Location = New System.Drawing.Point(360, 62)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(64, 16)
        Me.lblCurrency.TabIndex = 161
        Me.lblCurrency.Text = "Currency:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(430, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 442
        Me.Label1.Text = "Category:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cboVatCurr)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Location = New System.Drawing.Point(1, 427)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(943, 139)
        Me.Panel1.TabIndex = 432
        '
        'cboVatCurr
        '
        Me.cboVatCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVatCurr.Enabled = False
        Me.cboVatCurr.FormattingEnabled = True
        Me.cboVatCurr.Location = New System.Drawing.Point(858, 6)
        Me.cboVatCurr.Name = "cboVatCurr"
        Me.cboVatCurr.Size = New System.Drawing.Size(65, 21)
        Me.cboVatCurr.TabIndex = 407
        Me.cboVatCurr.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.grdPayment)
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(278, 133)
        Me.Panel5.TabIndex = 396
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(70, -3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 17)
        Me.Label8.TabIndex = 373
        Me.Label8.Text = "Payment Details"
        '
        'grdPayment
        '
        Me.grdPayment.AllowUserToAddRows = False
        Me.grdPayment.AllowUserToResizeRows = False
        Me.grdPayment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPayment.ColumnHeadersVisible = False
        Me.grdPayment.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdPayment.Location = New System.Drawing.Point(1, 15)
        Me.grdPayment.MultiSelect = False
        Me.grdPayment.Name = "grdPayment"
        Me.grdPayment.RowHeadersVisible = False
        Me.grdPayment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdPayment.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdPayment.Size = New System.Drawing.Size(272, 114)
        Me.grdPayment.TabIndex = 372
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Controls.Add(Me.txtTotalTTC)
        Me.Panel6.Controls.Add(Me.lblTotalTTC)
        Me.Panel6.Controls.Add(Me.lblLL3)
        Me.Panel6.Controls.Add(Me.lblLL2)
        Me.Panel6.Controls.Add(Me.txtTotal)
        Me.Panel6.Controls.Add(Me.lblTotal)
        Me.Panel6.Controls.Add(Me.lblLL1)
        Me.Panel6.Controls.Add(Me.txtTotalVat)
        Me.Panel6.Controls.Add(Me.lblVat)
        Me.Panel6.Location = New System.Drawing.Point(719, 33)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(217, 100)
        Me.Panel6.TabIndex = 399
        '
        'txtTotalTTC
        '
        Me.txtTotalTTC.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalTTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTTC.Location = New System.Drawing.Point(69, 68)
        Me.txtTotalTTC.Name = "txtTotalTTC"
        Me.txtTotalTTC.ReadOnly = True
        Me.txtTotalTTC.Size = New System.Drawing.Size(105, 22)
        Me.txtTotalTTC.TabIndex = 409
        Me.txtTotalTTC.TabStop = False
        Me.txtTotalTTC.Text = "0"
        Me.txtTotalTTC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalTTC
        '
        Me.lblTotalTTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalTTC.Location = New System.Drawing.Point(-1, 71)
        Me.lblTotalTTC.Name = "lblTotalTTC"
        Me.lblTotalTTC.Size = New System.Drawing.Size(72, 16)
        Me.lblTotalTTC.TabIndex = 408
        Me.lblTotalTTC.Text = "Total TTC:"
        '
        'lblLL3
        '
        Me.lblLL3.AutoSize = True
        Me.lblLL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL3.Location = New System.Drawing.Point(174, 71)
        Me.lblLL3.Name = "lblLL3"
        Me.lblLL3.Size = New System.Drawing.Size(28, 16)
        Me.lblLL3.TabIndex = 410
        Me.lblLL3.Text = "L.L."
        '
        'lblLL2
        '
        Me.lblLL2.AutoSize = True
        Me.lblLL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL2.Location = New System.Drawing.Point(174, 41)
        Me.lblLL2.Name = "lblLL2"
        Me.lblLL2.Size = New System.Drawing.Size(28, 16)
        Me.lblLL2.TabIndex = 407
        Me.lblLL2.Text = "L.L."
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(69, 7)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(105, 22)
        Me.txtTotal.TabIndex = 281
        Me.txtTotal.TabStop = False
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(26, 10)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(45, 16)
        Me.lblTotal.TabIndex = 276
        Me.lblTotal.Text = "Total :"
        '
        'lblLL1
        '
        Me.lblLL1.AutoSize = True
        Me.lblLL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLL1.Location = New System.Drawing.Point(174, 10)
        Me.lblLL1.Name = "lblLL1"
        Me.lblLL1.Size = New System.Drawing.Size(28, 16)
        Me.lblLL1.TabIndex = 282
        Me.lblLL1.Text = "L.L."
        '
        'txtTotalVat
        '
        Me.txtTotalVat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalVat.Location = New System.Drawing.Point(69, 38)
        Me.txtTotalVat.Name = "txtTotalVat"
        Me.txtTotalVat.ReadOnly = True
        Me.txtTotalVat.Size = New System.Drawing.Size(105, 22)
        Me.txtTotalVat.TabIndex = 406
        Me.txtTotalVat.TabStop = False
        Me.txtTotalVat.Text = "0"
        Me.txtTotalVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVat
        '
        Me.lblVat.AutoSize = True
        Me.lblVat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVat.Location = New System.Drawing.Point(30, 41)
        Me.lblVat.Name = "lblVat"
        Me.lblVat.Size = New System.Drawing.Size(41, 16)
        Me.lblVat.TabIndex = 405
        Me.lblVat.Text = "VAT :"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.btnUnpaid)
        Me.Panel3.Controls.Add(Me.txtAmount)
        Me.Panel3.Controls.Add(Me.txtAmountRate)
        Me.Panel3.Controls.Add(Me.lblRate2)
        Me.Panel3.Controls.Add(Me.btnDiscount)
        Me.Panel3.Controls.Add(Me.btnCash)
        Me.Panel3.Controls.Add(Me.cboAmountCurr)
        Me.Panel3.Controls.Add(Me.btnAccnt)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.btnCheck)
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(282, 33)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(434, 100)
        Me.Panel3.TabIndex = 448
        '
        'btnUnpaid
        '
        Me.btnUnpaid.Image = My.Resources.Resources.Trash
        Me.btnUnpaid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUnpaid.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnUnpaid.Location = New System.Drawing.Point(355, 51)
        Me.btnUnpaid.Name = "btnUnpaid"
        Me.btnUnpaid.Size = New System.Drawing.Size(75, 40)
        Me.btnUnpaid.TabIndex = 456
        Me.btnUnpaid.Text = "Unpaid"
        Me.btnUnpaid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnUnpaid.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnUnpaid.UseVisualStyleBackColor = True
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.Location = New System.Drawing.Point(64, 11)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(123, 22)
        Me.txtAmount.TabIndex = 401
        Me.txtAmount.TabStop = False
        Me.txtAmount.Text = "0"
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAmountRate
        '
        Me.txtAmountRate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAmountRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountRate.Location = New System.Drawing.Point(298, 11)
        Me.txtAmountRate.Name = "txtAmountRate"
        Me.txtAmountRate.Size = New System.Drawing.Size(79, 22)
        Me.txtAmountRate.TabIndex = 433
        Me.txtAmountRate.TabStop = False
        Me.txtAmountRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRate2
        '
        Me.lblRate2.AutoSize = True
        Me.lblRate2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRate2.Location = New System.Drawing.Point(263, 14)
        Me.lblRate2.Name = "lblRate2"
        Me.lblRate2.Size = New System.Drawing.Size(39, 16)
        Me.lblRate2.TabIndex = 434
        Me.lblRate2.Text = "Rate:"
        '
        'btnDiscount
        '
        Me.btnDiscount.Image = My.Resources.Resources.Disc
        Me.btnDiscount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDiscount.Location = New System.Drawing.Point(277, 51)
        Me.btnDiscount.Name = "btnDiscount"
        Me.btnDiscount.Size = New System.Drawing.Size(76, 40)
        Me.btnDiscount.TabIndex = 447
        Me.btnDiscount.Text = "Disc"
        Me.btnDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDiscount.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDiscount.UseVisualStyleBackColor = True
        '
        'btnCash
        '
        Me.btnCash.Image = My.Resources.Resources.CASH2
        Me.btnCash.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCash.Location = New System.Drawing.Point(1, 51)
        Me.btnCash.Name = "btnCash"
        Me.btnCash.Size = New System.Drawing.Size(80, 40)
        Me.btnCash.TabIndex = 444
        Me.btnCash.Text = "Cash"
        Me.btnCash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCash.UseVisualStyleBackColor = True
        '
        'cboAmountCurr
        '
        Me.cboAmountCurr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAmountCurr.FormattingEnabled = True
        Me.cboAmountCurr.Location = New System.Drawing.Point(189, 12)
        Me.cboAmountCurr.Name = "cboAmountCurr"
        Me.cboAmountCurr.Size = New System.Drawing.Size(65, 21)
        Me.cboAmountCurr.TabIndex = 404
        '
        'btnAccnt
        '
        Me.btnAccnt.Image = My.Resources.Resources.Acc
        Me.btnAccnt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAccnt.Location = New System.Drawing.Point(179, 51)
        Me.btnAccnt.Name = "btnAccnt"
        Me.btnAccnt.Size = New System.Drawing.Size(96, 40)
        Me.btnAccnt.TabIndex = 446
        Me.btnAccnt.Text = "Accnt."
        Me.btnAccnt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAccnt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAccnt.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 400
        Me.Label6.Text = "Amount:"
        '
        'btnCheck
        '
        Me.btnCheck.Image = My.Resources.Resources.Check
        Me.btnCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCheck.Location = New System.Drawing.Point(84, 51)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(92, 40)
        Me.btnCheck.TabIndex = 445
        Me.btnCheck.Text = "Cheque"
        Me.btnCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'btnRemarks
        '
        Me.btnRemarks.Location = New System.Drawing.Point(793, 603)
        Me.btnRemarks.Name = "btnRemarks"
        Me.btnRemarks.Size = New System.Drawing.Size(75, 23)
        Me.btnRemarks.TabIndex = 462
        Me.btnRemarks.Text = "Remarks"
        Me.btnRemarks.UseVisualStyleBackColor = True
        '
        'Expenses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(944, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRemarks)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnViewList)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.grdExpDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Expenses"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.grdExpDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlvetraDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.grdPayment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents AlvetraDataSet As Alvetra.AlvetraDataSet
    Friend WithEvents btnMoveFirst As System.Windows.Forms.Button
    Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
    Friend WithEvents txtRecordPosition As System.Windows.Forms.TextBox
    Friend WithEvents btnMoveLast As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnMoveNext As System.Windows.Forms.Button
    Friend WithEvents btnViewList As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnRenumbering As System.Windows.Forms.Button
    Friend WithEvents btnPayTo As System.Windows.Forms.Button
    Friend WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents txtExpNote As System.Windows.Forms.TextBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblSlash As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblReference As System.Windows.Forms.Label
    Friend WithEvents lblRate As System.Windows.Forms.Label
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboVatCurr As System.Windows.Forms.ComboBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblVat As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblRate2 As System.Windows.Forms.Label
    Friend WithEvents btnDiscount As System.Windows.Forms.Button
    Friend WithEvents btnCash As System.Windows.Forms.Button
    Friend WithEvents btnAccnt As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCheck As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VAT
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
        Me.lblDate1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblDate2 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.btnView = New System.Windows.Forms.Button()
        Me.grdVat = New System.Windows.Forms.DataGridView()
        Me.lblSalesVat = New System.Windows.Forms.Label()
        Me.txtSalesVat = New System.Windows.Forms.TextBox()
        Me.lblPurchasesVat = New System.Windows.Forms.Label()
        Me.txtPurchasesVat = New System.Windows.Forms.TextBox()
        Me.lblVatDue = New System.Windows.Forms.Label()
        Me.txtVatDue = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.grdVat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(758, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = False
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Text = "VAT Report"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.Location = New System.Drawing.Point(10, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(730, 31)
        Me.lblTitle.TabIndex = 1
        '
        'lblDate1
        '
        Me.lblDate1.AutoSize = False
        Me.lblDate1.Text = "From:"
        Me.lblDate1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDate1.Location = New System.Drawing.Point(5, 47)
        Me.lblDate1.Name = "lblDate1"
        Me.lblDate1.Size = New System.Drawing.Size(60, 16)
        Me.lblDate1.TabIndex = 2
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(70, 45)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.TabIndex = 3
        '
        'lblDate2
        '
        Me.lblDate2.AutoSize = False
        Me.lblDate2.Text = "To:"
        Me.lblDate2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDate2.Location = New System.Drawing.Point(175, 47)
        Me.lblDate2.Name = "lblDate2"
        Me.lblDate2.Size = New System.Drawing.Size(30, 16)
        Me.lblDate2.TabIndex = 4
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(210, 45)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker2.TabIndex = 5
        '
        'btnView
        '
        Me.btnView.Text = "&View"
        Me.btnView.UseVisualStyleBackColor = True
        Me.btnView.Image = My.Resources.Resources.View
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnView.Location = New System.Drawing.Point(660, 40)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 52)
        Me.btnView.TabIndex = 6
        '
        'grdVat
        '
        Me.grdVat.AllowUserToAddRows = False
        Me.grdVat.AllowUserToDeleteRows = False
        Me.grdVat.AllowUserToResizeRows = False
        Me.grdVat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdVat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdVat.MultiSelect = False
        Me.grdVat.ReadOnly = True
        Me.grdVat.RowHeadersVisible = False
        Me.grdVat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdVat.Location = New System.Drawing.Point(2, 97)
        Me.grdVat.Name = "grdVat"
        Me.grdVat.Size = New System.Drawing.Size(756, 355)
        Me.grdVat.TabIndex = 7
        '
        'lblSalesVat
        '
        Me.lblSalesVat.AutoSize = False
        Me.lblSalesVat.Text = "Sales VAT:"
        Me.lblSalesVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSalesVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSalesVat.Location = New System.Drawing.Point(5, 464)
        Me.lblSalesVat.Name = "lblSalesVat"
        Me.lblSalesVat.Size = New System.Drawing.Size(100, 16)
        Me.lblSalesVat.TabIndex = 8
        '
        'txtSalesVat
        '
        Me.txtSalesVat.ReadOnly = True
        Me.txtSalesVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtSalesVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSalesVat.Location = New System.Drawing.Point(110, 462)
        Me.txtSalesVat.Name = "txtSalesVat"
        Me.txtSalesVat.Size = New System.Drawing.Size(120, 20)
        Me.txtSalesVat.TabIndex = 9
        '
        'lblPurchasesVat
        '
        Me.lblPurchasesVat.AutoSize = False
        Me.lblPurchasesVat.Text = "Purchases VAT:"
        Me.lblPurchasesVat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPurchasesVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPurchasesVat.Location = New System.Drawing.Point(235, 464)
        Me.lblPurchasesVat.Name = "lblPurchasesVat"
        Me.lblPurchasesVat.Size = New System.Drawing.Size(100, 16)
        Me.lblPurchasesVat.TabIndex = 10
        '
        'txtPurchasesVat
        '
        Me.txtPurchasesVat.ReadOnly = True
        Me.txtPurchasesVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPurchasesVat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPurchasesVat.Location = New System.Drawing.Point(340, 462)
        Me.txtPurchasesVat.Name = "txtPurchasesVat"
        Me.txtPurchasesVat.Size = New System.Drawing.Size(120, 20)
        Me.txtPurchasesVat.TabIndex = 11
        '
        'lblVatDue
        '
        Me.lblVatDue.AutoSize = False
        Me.lblVatDue.Text = "VAT Due:"
        Me.lblVatDue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVatDue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVatDue.Location = New System.Drawing.Point(465, 464)
        Me.lblVatDue.Name = "lblVatDue"
        Me.lblVatDue.Size = New System.Drawing.Size(70, 16)
        Me.lblVatDue.TabIndex = 12
        '
        'txtVatDue
        '
        Me.txtVatDue.ReadOnly = True
        Me.txtVatDue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtVatDue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtVatDue.Location = New System.Drawing.Point(540, 462)
        Me.txtVatDue.Name = "txtVatDue"
        Me.txtVatDue.Size = New System.Drawing.Size(120, 20)
        Me.txtVatDue.TabIndex = 13
        '
        'btnClose
        '
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(699, 498)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 14
        '
        'VAT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 560)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblDate1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.lblDate2)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.grdVat)
        Me.Controls.Add(Me.lblSalesVat)
        Me.Controls.Add(Me.txtSalesVat)
        Me.Controls.Add(Me.lblPurchasesVat)
        Me.Controls.Add(Me.txtPurchasesVat)
        Me.Controls.Add(Me.lblVatDue)
        Me.Controls.Add(Me.txtVatDue)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "VAT"
        Me.Text = "VAT Report"
        CType(Me.grdVat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblDate1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents grdVat As System.Windows.Forms.DataGridView
    Friend WithEvents lblSalesVat As System.Windows.Forms.Label
    Friend WithEvents txtSalesVat As System.Windows.Forms.TextBox
    Friend WithEvents lblPurchasesVat As System.Windows.Forms.Label
    Friend WithEvents txtPurchasesVat As System.Windows.Forms.TextBox
    Friend WithEvents lblVatDue As System.Windows.Forms.Label
    Friend WithEvents txtVatDue As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

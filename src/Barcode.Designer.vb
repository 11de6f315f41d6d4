<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Barcode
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
        Me.txtUsed = New System.Windows.Forms.TextBox
        Me.btnPrint = New System.Windows.Forms.Button
        Me.grdBarcode = New System.Windows.Forms.DataGridView
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnDelAll = New System.Windows.Forms.Button
        Me.lblUsed = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtTotItems = New System.Windows.Forms.TextBox
        Me.txtTotQty = New System.Windows.Forms.TextBox
        Me.lbltotBarcodes = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnAddBasket = New System.Windows.Forms.Button
        Me.btnUsedP = New System.Windows.Forms.Button
        Me.btnEmptyP = New System.Windows.Forms.Button
        Me.btnPrintBarcode2 = New System.Windows.Forms.Button
        Me.ckPrintPrice = New System.Windows.Forms.CheckBox
        CType(Me.grdBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtUsed
        '
        Me.txtUsed.Enabled = False
        Me.txtUsed.Location = New System.Drawing.Point(146, 311)
        Me.txtUsed.Name = "txtUsed"
        Me.txtUsed.Size = New System.Drawing.Size(26, 20)
        Me.txtUsed.TabIndex = 3
        Me.txtUsed.Text = "0"
        '
        'btnPrint
        '
        Me.btnPrint.AutoSize = True
        Me.btnPrint.Location = New System.Drawing.Point(12, 384)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'grdBarcode
        '
        Me.grdBarcode.AllowUserToAddRows = False
        Me.grdBarcode.AllowUserToDeleteRows = False
        Me.grdBarcode.AllowUserToResizeRows = False
        Me.grdBarcode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdBarcode.Location = New System.Drawing.Point(4, 39)
        Me.grdBarcode.Name = "grdBarcode"
        Me.grdBarcode.RowHeadersVisible = False
        Me.grdBarcode.Size = New System.Drawing.Size(385, 199)
        Me.grdBarcode.TabIndex = 7
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(21, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(349, 31)
        Me.lblTitle.TabIndex = 8
        Me.lblTitle.Text = "Print Barcodes"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelAll
        '
        Me.btnDelAll.ForeColor = System.Drawing.Color.Red
        Me.btnDelAll.Location = New System.Drawing.Point(148, 242)
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.Size = New System.Drawing.Size(90, 23)
        Me.btnDelAll.TabIndex = 9
        Me.btnDelAll.Text = "Delete All Items"
        Me.btnDelAll.UseVisualStyleBackColor = True
        '
        'lblUsed
        '
        Me.lblUsed.AutoSize = True
        Me.lblUsed.Enabled = False
        Me.lblUsed.Location = New System.Drawing.Point(175, 314)
        Me.lblUsed.Name = "lblUsed"
        Me.lblUsed.Size = New System.Drawing.Size(75, 13)
        Me.lblUsed.TabIndex = 10
        Me.lblUsed.Text = "Used Barcode"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(311, 384)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtTotItems
        '
        Me.txtTotItems.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotItems.Location = New System.Drawing.Point(69, 243)
        Me.txtTotItems.Name = "txtTotItems"
        Me.txtTotItems.ReadOnly = True
        Me.txtTotItems.Size = New System.Drawing.Size(35, 13)
        Me.txtTotItems.TabIndex = 12
        Me.txtTotItems.Text = "0"
        '
        'txtTotQty
        '
        Me.txtTotQty.BackColor = System.Drawing.SystemColors.Control
        Me.txtTotQty.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotQty.Location = New System.Drawing.Point(345, 244)
        Me.txtTotQty.Name = "txtTotQty"
        Me.txtTotQty.ReadOnly = True
        Me.txtTotQty.Size = New System.Drawing.Size(41, 13)
        Me.txtTotQty.TabIndex = 13
        '
        'lbltotBarcodes
        '
        Me.lbltotBarcodes.AutoSize = True
        Me.lbltotBarcodes.Location = New System.Drawing.Point(257, 243)
        Me.lbltotBarcodes.Name = "lbltotBarcodes"
        Me.lbltotBarcodes.Size = New System.Drawing.Size(82, 13)
        Me.lbltotBarcodes.TabIndex = 14
        Me.lbltotBarcodes.Text = "Total Barcodes:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 242)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Total Items :"
        '
        'btnAddBasket
        '
        Me.btnAddBasket.Image = My.Resources.Resources.addbas
        Me.btnAddBasket.Location = New System.Drawing.Point(301, 313)
        Me.btnAddBasket.Name = "btnAddBasket"
        Me.btnAddBasket.Size = New System.Drawing.Size(86, 43)
        Me.btnAddBasket.TabIndex = 5
        Me.btnAddBasket.Text = "Add to Basket"
        Me.btnAddBasket.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddBasket.UseVisualStyleBackColor = True
        '
        'btnUsedP
        '
        Me.btnUsedP.Image = My.Resources.Resources.PageU
        Me.btnUsedP.Location = New System.Drawing.Point(76, 284)
        Me.btnUsedP.Name = "btnUsedP"
        Me.btnUsedP.Size = New System.Drawing.Size(62, 72)
        Me.btnUsedP.TabIndex = 1
        Me.btnUsedP.Text = "Used Page"
        Me.btnUsedP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnUsedP.UseVisualStyleBackColor = True
        '
        'btnEmptyP
        '
        Me.btnEmptyP.Enabled = False
        Me.btnEmptyP.Image = My.Resources.Resources.PageE
        Me.btnEmptyP.Location = New System.Drawing.Point(8, 284)
        Me.btnEmptyP.Name = "btnEmptyP"
        Me.btnEmptyP.Size = New System.Drawing.Size(62, 72)
        Me.btnEmptyP.TabIndex = 0
        Me.btnEmptyP.Text = "Empty Page"
        Me.btnEmptyP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnEmptyP.UseVisualStyleBackColor = True
        '
        'btnPrintBarcode2
        '
        Me.btnPrintBarcode2.AutoSize = True
        Me.btnPrintBarcode2.Location = New System.Drawing.Point(12, 384)
        Me.btnPrintBarcode2.Name = "btnPrintBarcode2"
        Me.btnPrintBarcode2.Size = New System.Drawing.Size(81, 23)
        Me.btnPrintBarcode2.TabIndex = 16
        Me.btnPrintBarcode2.Text = "Print Barcode"
        Me.btnPrintBarcode2.UseVisualStyleBackColor = True
        Me.btnPrintBarcode2.Visible = False
        '
        'ckPrintPrice
        '
        Me.ckPrintPrice.AutoSize = True
        Me.ckPrintPrice.Location = New System.Drawing.Point(146, 339)
        Me.ckPrintPrice.Name = "ckPrintPrice"
        Me.ckPrintPrice.Size = New System.Drawing.Size(74, 17)
        Me.ckPrintPrice.TabIndex = 17
        Me.ckPrintPrice.Text = "Print Price"
        Me.ckPrintPrice.UseVisualStyleBackColor = True
        '
        'Barcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(391, 409)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckPrintPrice)
        Me.Controls.Add(Me.btnPrintBarcode2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbltotBarcodes)
        Me.Controls.Add(Me.txtTotQty)
        Me.Controls.Add(Me.txtTotItems)
        Me.Controls.Add(Me.lblUsed)
        Me.Controls.Add(Me.btnDelAll)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.grdBarcode)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnAddBasket)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.txtUsed)
        Me.Controls.Add(Me.btnUsedP)
        Me.Controls.Add(Me.btnEmptyP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Barcode"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.grdBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnEmptyP As System.Windows.Forms.Button
    Friend WithEvents btnUsedP As System.Windows.Forms.Button
    Friend WithEvents txtUsed As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnAddBasket As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents grdBarcode As System.Windows.Forms.DataGridView
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnDelAll As System.Windows.Forms.Button
    Friend WithEvents lblUsed As System.Windows.Forms.Label
    Friend WithEvents txtTotItems As System.Windows.Forms.TextBox
    Friend WithEvents txtTotQty As System.Windows.Forms.TextBox
    Friend WithEvents lbltotBarcodes As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnPrintBarcode2 As System.Windows.Forms.Button
    Friend WithEvents ckPrintPrice As System.Windows.Forms.CheckBox
End Class

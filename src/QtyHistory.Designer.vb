<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QtyHistory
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.grd = New System.Windows.Forms.DataGridView
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtTotPur = New System.Windows.Forms.TextBox
        Me.txtTotRetOut = New System.Windows.Forms.TextBox
        Me.txtTotInv = New System.Windows.Forms.TextBox
        Me.txtTotSalOut = New System.Windows.Forms.TextBox
        Me.txtQtyTotIn = New System.Windows.Forms.TextBox
        Me.txtQtyBalance = New System.Windows.Forms.TextBox
        Me.txtQtyTotOut = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTotSalIn = New System.Windows.Forms.TextBox
        Me.txtTotRetIn = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ckInventory = New System.Windows.Forms.CheckBox
        Me.ckPurchases = New System.Windows.Forms.CheckBox
        Me.ckReturns = New System.Windows.Forms.CheckBox
        Me.ckSales = New System.Windows.Forms.CheckBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtQtyDifference = New System.Windows.Forms.TextBox
        Me.btnViewQtyDifference = New System.Windows.Forms.Button
        Me.txtTotProduction = New System.Windows.Forms.TextBox
        Me.ckProduction = New System.Windows.Forms.CheckBox
        Me.btnFixAll = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(675, 29)
        Me.Panel1.TabIndex = 19
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(243, -1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(184, 27)
        Me.lblTitle.TabIndex = 17
        Me.lblTitle.Text = "Quantity History"
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Location = New System.Drawing.Point(1, 51)
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.Size = New System.Drawing.Size(674, 455)
        Me.grd.TabIndex = 20
        '
        'btnPrint
        '
        Me.btnPrint.Enabled = False
        Me.btnPrint.Image = My.Resources.Resources.PrintFile
        Me.btnPrint.Location = New System.Drawing.Point(555, 535)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrint.Size = New System.Drawing.Size(57, 57)
        Me.btnPrint.TabIndex = 363
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(618, 535)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 362
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtTotPur
        '
        Me.txtTotPur.BackColor = System.Drawing.Color.White
        Me.txtTotPur.ForeColor = System.Drawing.Color.Blue
        Me.txtTotPur.Location = New System.Drawing.Point(79, 531)
        Me.txtTotPur.Name = "txtTotPur"
        Me.txtTotPur.ReadOnly = True
        Me.txtTotPur.Size = New System.Drawing.Size(100, 20)
        Me.txtTotPur.TabIndex = 364
        Me.txtTotPur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotRetOut
        '
        Me.txtTotRetOut.BackColor = System.Drawing.Color.White
        Me.txtTotRetOut.ForeColor = System.Drawing.Color.Red
        Me.txtTotRetOut.Location = New System.Drawing.Point(205, 552)
        Me.txtTotRetOut.Name = "txtTotRetOut"
        Me.txtTotRetOut.ReadOnly = True
        Me.txtTotRetOut.Size = New System.Drawing.Size(100, 20)
        Me.txtTotRetOut.TabIndex = 365
        Me.txtTotRetOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotInv
        '
        Me.txtTotInv.BackColor = System.Drawing.Color.White
        Me.txtTotInv.ForeColor = System.Drawing.Color.Blue
        Me.txtTotInv.Location = New System.Drawing.Point(79, 510)
        Me.txtTotInv.Name = "txtTotInv"
        Me.txtTotInv.ReadOnly = True
        Me.txtTotInv.Size = New System.Drawing.Size(100, 20)
        Me.txtTotInv.TabIndex = 366
        Me.txtTotInv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotSalOut
        '
        Me.txtTotSalOut.BackColor = System.Drawing.Color.White
        Me.txtTotSalOut.ForeColor = System.Drawing.Color.Red
        Me.txtTotSalOut.Location = New System.Drawing.Point(205, 573)
        Me.txtTotSalOut.Name = "txtTotSalOut"
        Me.txtTotSalOut.ReadOnly = True
        Me.txtTotSalOut.Size = New System.Drawing.Size(100, 20)
        Me.txtTotSalOut.TabIndex = 367
        Me.txtTotSalOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQtyTotIn
        '
        Me.txtQtyTotIn.BackColor = System.Drawing.Color.White
        Me.txtQtyTotIn.Location = New System.Drawing.Point(428, 510)
        Me.txtQtyTotIn.Name = "txtQtyTotIn"
        Me.txtQtyTotIn.ReadOnly = True
        Me.txtQtyTotIn.Size = New System.Drawing.Size(100, 20)
        Me.txtQtyTotIn.TabIndex = 374
        Me.txtQtyTotIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQtyBalance
        '
        Me.txtQtyBalance.BackColor = System.Drawing.Color.White
        Me.txtQtyBalance.Location = New System.Drawing.Point(428, 552)
        Me.txtQtyBalance.Name = "txtQtyBalance"
        Me.txtQtyBalance.ReadOnly = True
        Me.txtQtyBalance.Size = New System.Drawing.Size(100, 20)
        Me.txtQtyBalance.TabIndex = 373
        Me.txtQtyBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtQtyTotOut
        '
        Me.txtQtyTotOut.BackColor = System.Drawing.Color.White
        Me.txtQtyTotOut.Location = New System.Drawing.Point(428, 531)
        Me.txtQtyTotOut.Name = "txtQtyTotOut"
        Me.txtQtyTotOut.ReadOnly = True
        Me.txtQtyTotOut.Size = New System.Drawing.Size(100, 20)
        Me.txtQtyTotOut.TabIndex = 372
        Me.txtQtyTotOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(379, 556)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 377
        Me.Label5.Text = "Balance:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(374, 534)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 376
        Me.Label6.Text = "Total Out:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(382, 513)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 375
        Me.Label7.Text = "Total In:"
        '
        'txtTotSalIn
        '
        Me.txtTotSalIn.BackColor = System.Drawing.Color.White
        Me.txtTotSalIn.ForeColor = System.Drawing.Color.Blue
        Me.txtTotSalIn.Location = New System.Drawing.Point(79, 573)
        Me.txtTotSalIn.Name = "txtTotSalIn"
        Me.txtTotSalIn.ReadOnly = True
        Me.txtTotSalIn.Size = New System.Drawing.Size(100, 20)
        Me.txtTotSalIn.TabIndex = 379
        Me.txtTotSalIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotRetIn
        '
        Me.txtTotRetIn.BackColor = System.Drawing.Color.White
        Me.txtTotRetIn.ForeColor = System.Drawing.Color.Blue
        Me.txtTotRetIn.Location = New System.Drawing.Point(79, 552)
        Me.txtTotRetIn.Name = "txtTotRetIn"
        Me.txtTotRetIn.ReadOnly = True
        Me.txtTotRetIn.Size = New System.Drawing.Size(100, 20)
        Me.txtTotRetIn.TabIndex = 378
        Me.txtTotRetIn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(181, 575)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 381
        Me.Label8.Text = "Out:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(181, 555)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 13)
        Me.Label9.TabIndex = 380
        Me.Label9.Text = "Out:"
        '
        'ckInventory
        '
        Me.ckInventory.AutoSize = True
        Me.ckInventory.Checked = True
        Me.ckInventory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckInventory.Location = New System.Drawing.Point(4, 513)
        Me.ckInventory.Name = "ckInventory"
        Me.ckInventory.Size = New System.Drawing.Size(73, 17)
        Me.ckInventory.TabIndex = 382
        Me.ckInventory.Text = "Inventory:"
        Me.ckInventory.UseVisualStyleBackColor = True
        '
        'ckPurchases
        '
        Me.ckPurchases.AutoSize = True
        Me.ckPurchases.Checked = True
        Me.ckPurchases.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPurchases.Location = New System.Drawing.Point(4, 534)
        Me.ckPurchases.Name = "ckPurchases"
        Me.ckPurchases.Size = New System.Drawing.Size(79, 17)
        Me.ckPurchases.TabIndex = 383
        Me.ckPurchases.Text = "Purchases:"
        Me.ckPurchases.UseVisualStyleBackColor = True
        '
        'ckReturns
        '
        Me.ckReturns.AutoSize = True
        Me.ckReturns.Checked = True
        Me.ckReturns.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckReturns.Location = New System.Drawing.Point(4, 555)
        Me.ckReturns.Name = "ckReturns"
        Me.ckReturns.Size = New System.Drawing.Size(78, 17)
        Me.ckReturns.TabIndex = 384
        Me.ckReturns.Text = "Returns In:"
        Me.ckReturns.UseVisualStyleBackColor = True
        '
        'ckSales
        '
        Me.ckSales.AutoSize = True
        Me.ckSales.Checked = True
        Me.ckSales.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckSales.Location = New System.Drawing.Point(4, 576)
        Me.ckSales.Name = "ckSales"
        Me.ckSales.Size = New System.Drawing.Size(67, 17)
        Me.ckSales.TabIndex = 385
        Me.ckSales.Text = "Sales In:"
        Me.ckSales.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(5, 34)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 386
        Me.lblDescription.Text = "Description"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(369, 578)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 388
        Me.Label1.Text = "Difference:"
        '
        'txtQtyDifference
        '
        Me.txtQtyDifference.BackColor = System.Drawing.Color.White
        Me.txtQtyDifference.Location = New System.Drawing.Point(428, 574)
        Me.txtQtyDifference.Name = "txtQtyDifference"
        Me.txtQtyDifference.ReadOnly = True
        Me.txtQtyDifference.Size = New System.Drawing.Size(100, 20)
        Me.txtQtyDifference.TabIndex = 387
        Me.txtQtyDifference.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnViewQtyDifference
        '
        Me.btnViewQtyDifference.Location = New System.Drawing.Point(555, 508)
        Me.btnViewQtyDifference.Name = "btnViewQtyDifference"
        Me.btnViewQtyDifference.Size = New System.Drawing.Size(120, 23)
        Me.btnViewQtyDifference.TabIndex = 389
        Me.btnViewQtyDifference.Text = "View Qty Difference"
        Me.btnViewQtyDifference.UseVisualStyleBackColor = True
        '
        'txtTotProduction
        '
        Me.txtTotProduction.BackColor = System.Drawing.Color.White
        Me.txtTotProduction.ForeColor = System.Drawing.Color.Blue
        Me.txtTotProduction.Location = New System.Drawing.Point(262, 510)
        Me.txtTotProduction.Name = "txtTotProduction"
        Me.txtTotProduction.ReadOnly = True
        Me.txtTotProduction.Size = New System.Drawing.Size(100, 20)
        Me.txtTotProduction.TabIndex = 390
        Me.txtTotProduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ckProduction
        '
        Me.ckProduction.AutoSize = True
        Me.ckProduction.Checked = True
        Me.ckProduction.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckProduction.Location = New System.Drawing.Point(186, 513)
        Me.ckProduction.Name = "ckProduction"
        Me.ckProduction.Size = New System.Drawing.Size(80, 17)
        Me.ckProduction.TabIndex = 391
        Me.ckProduction.Text = "Production:"
        Me.ckProduction.UseVisualStyleBackColor = True
        '
        'btnFixAll
        '
        Me.btnFixAll.ForeColor = System.Drawing.Color.Red
        Me.btnFixAll.Location = New System.Drawing.Point(607, 30)
        Me.btnFixAll.Name = "btnFixAll"
        Me.btnFixAll.Size = New System.Drawing.Size(68, 20)
        Me.btnFixAll.TabIndex = 392
        Me.btnFixAll.Text = "Fix All"
        Me.btnFixAll.UseVisualStyleBackColor = True
        Me.btnFixAll.Visible = False
        '
        'QtyHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(676, 594)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnFixAll)
        Me.Controls.Add(Me.txtTotProduction)
        Me.Controls.Add(Me.btnViewQtyDifference)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtQtyDifference)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.txtTotSalIn)
        Me.Controls.Add(Me.txtTotRetIn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtQtyTotIn)
        Me.Controls.Add(Me.txtQtyBalance)
        Me.Controls.Add(Me.txtQtyTotOut)
        Me.Controls.Add(Me.txtTotSalOut)
        Me.Controls.Add(Me.txtTotInv)
        Me.Controls.Add(Me.txtTotRetOut)
        Me.Controls.Add(Me.txtTotPur)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ckSales)
        Me.Controls.Add(Me.ckReturns)
        Me.Controls.Add(Me.ckPurchases)
        Me.Controls.Add(Me.ckInventory)
        Me.Controls.Add(Me.ckProduction)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "QtyHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtTotPur As System.Windows.Forms.TextBox
    Friend WithEvents txtTotRetOut As System.Windows.Forms.TextBox
    Friend WithEvents txtTotInv As System.Windows.Forms.TextBox
    Friend WithEvents txtTotSalOut As System.Windows.Forms.TextBox
    Friend WithEvents txtQtyTotIn As System.Windows.Forms.TextBox
    Friend WithEvents txtQtyBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtQtyTotOut As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTotSalIn As System.Windows.Forms.TextBox
    Friend WithEvents txtTotRetIn As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ckInventory As System.Windows.Forms.CheckBox
    Friend WithEvents ckPurchases As System.Windows.Forms.CheckBox
    Friend WithEvents ckReturns As System.Windows.Forms.CheckBox
    Friend WithEvents ckSales As System.Windows.Forms.CheckBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtQtyDifference As System.Windows.Forms.TextBox
    Friend WithEvents btnViewQtyDifference As System.Windows.Forms.Button
    Friend WithEvents txtTotProduction As System.Windows.Forms.TextBox
    Friend WithEvents ckProduction As System.Windows.Forms.CheckBox
    Friend WithEvents btnFixAll As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProformaConfig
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
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.txtELine1 = New System.Windows.Forms.TextBox()
        Me.txtELine2 = New System.Windows.Forms.TextBox()
        Me.txtELine3 = New System.Windows.Forms.TextBox()
        Me.txtELine4 = New System.Windows.Forms.TextBox()
        Me.txtELine5 = New System.Windows.Forms.TextBox()
        Me.txtELine6 = New System.Windows.Forms.TextBox()
        Me.txtELine7 = New System.Windows.Forms.TextBox()
        Me.txtALine7 = New System.Windows.Forms.TextBox()
        Me.txtALine6 = New System.Windows.Forms.TextBox()
        Me.txtALine5 = New System.Windows.Forms.TextBox()
        Me.txtALine4 = New System.Windows.Forms.TextBox()
        Me.txtALine3 = New System.Windows.Forms.TextBox()
        Me.txtALine2 = New System.Windows.Forms.TextBox()
        Me.txtALine1 = New System.Windows.Forms.TextBox()
        Me.lblInvoiceNo = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblClient = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblUnitPrice = New System.Windows.Forms.Label()
        Me.lblTotalPrice = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lblOnlyE = New System.Windows.Forms.Label()
        Me.lblOnlyA = New System.Windows.Forms.Label()
        Me.lblSignature = New System.Windows.Forms.Label()
        Me.lblPaidCash = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSkip = New System.Windows.Forms.TextBox()
        Me.lblSkip = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.txtStart = New System.Windows.Forms.TextBox()
        Me.PicLogo = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblNumber)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(687, 37)
        Me.Panel1.TabIndex = 0
        '
        'lblNumber
        '
        Me.lblNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumber.AutoSize = True
        Me.lblNumber.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(175, 1)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(332, 31)
        Me.lblNumber.TabIndex = 389
        Me.lblNumber.Text = "Prescription Configuration"
        '
        'txtELine1
        '
        Me.txtELine1.Location = New System.Drawing.Point(12, 54)
        Me.txtELine1.Name = "txtELine1"
        Me.txtELine1.Size = New System.Drawing.Size(220, 20)
        Me.txtELine1.TabIndex = 1
        '
        'txtELine2
        '
        Me.txtELine2.Location = New System.Drawing.Point(12, 76)
        Me.txtELine2.Name = "txtELine2"
        Me.txtELine2.Size = New System.Drawing.Size(220, 20)
        Me.txtELine2.TabIndex = 2
        '
        'txtELine3
        '
        Me.txtELine3.Location = New System.Drawing.Point(12, 98)
        Me.txtELine3.Name = "txtELine3"
        Me.txtELine3.Size = New System.Drawing.Size(220, 20)
        Me.txtELine3.TabIndex = 3
        '
        'txtELine4
        '
        Me.txtELine4.Location = New System.Drawing.Point(12, 120)
        Me.txtELine4.Name = "txtELine4"
        Me.txtELine4.Size = New System.Drawing.Size(220, 20)
        Me.txtELine4.TabIndex = 4
        '
        'txtELine5
        '
        Me.txtELine5.Location = New System.Drawing.Point(12, 142)
        Me.txtELine5.Name = "txtELine5"
        Me.txtELine5.Size = New System.Drawing.Size(220, 20)
        Me.txtELine5.TabIndex = 5
        '
        'txtELine6
        '
        Me.txtELine6.Location = New System.Drawing.Point(12, 164)
        Me.txtELine6.Name = "txtELine6"
        Me.txtELine6.Size = New System.Drawing.Size(220, 20)
        Me.txtELine6.TabIndex = 6
        '
        'txtELine7
        '
        Me.txtELine7.Location = New System.Drawing.Point(12, 186)
        Me.txtELine7.Name = "txtELine7"
        Me.txtELine7.Size = New System.Drawing.Size(220, 20)
        Me.txtELine7.TabIndex = 7
        '
        'txtALine7
        '
        Me.txtALine7.Location = New System.Drawing.Point(456, 186)
        Me.txtALine7.Name = "txtALine7"
        Me.txtALine7.Size = New System.Drawing.Size(220, 20)
        Me.txtALine7.TabIndex = 14
        Me.txtALine7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtALine6
        '
        Me.txtALine6.Location = New System.Drawing.Point(456, 164)
        Me.txtALine6.Name = "txtALine6"
        Me.txtALine6.Size = New System.Drawing.Size(220, 20)
        Me.txtALine6.TabIndex = 13
        Me.txtALine6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtALine5
        '
        Me.txtALine5.Location = New System.Drawing.Point(456, 142)
        Me.txtALine5.Name = "txtALine5"
        Me.txtALine5.Size = New System.Drawing.Size(220, 20)
        Me.txtALine5.TabIndex = 12
        Me.txtALine5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtALine4
        '
        Me.txtALine4.Location = New System.Drawing.Point(456, 120)
        Me.txtALine4.Name = "txtALine4"
        Me.txtALine4.Size = New System.Drawing.Size(220, 20)
        Me.txtALine4.TabIndex = 11
        Me.txtALine4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtALine3
        '
        Me.txtALine3.Location = New System.Drawing.Point(456, 98)
        Me.txtALine3.Name = "txtALine3"
        Me.txtALine3.Size = New System.Drawing.Size(220, 20)
        Me.txtALine3.TabIndex = 10
        Me.txtALine3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtALine2
        '
        Me.txtALine2.Location = New System.Drawing.Point(456, 76)
        Me.txtALine2.Name = "txtALine2"
        Me.txtALine2.Size = New System.Drawing.Size(220, 20)
        Me.txtALine2.TabIndex = 9
        Me.txtALine2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtALine1
        '
        Me.txtALine1.Location = New System.Drawing.Point(456, 54)
        Me.txtALine1.Name = "txtALine1"
        Me.txtALine1.Size = New System.Drawing.Size(220, 20)
        Me.txtALine1.TabIndex = 8
        Me.txtALine1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInvoiceNo
        '
        Me.lblInvoiceNo.AutoSize = True
        Me.lblInvoiceNo.Location = New System.Drawing.Point(315, 209)
        Me.lblInvoiceNo.Name = "lblInvoiceNo"
        Me.lblInvoiceNo.Size = New System.Drawing.Size(59, 13)
        Me.lblInvoiceNo.TabIndex = 16
        Me.lblInvoiceNo.Text = "Invoice No"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(329, 231)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 17
        Me.lblDate.Text = "Date"
        '
        'lblClient
        '
        Me.lblClient.Location = New System.Drawing.Point(42, 252)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(604, 19)
        Me.lblClient.TabIndex = 18
        Me.lblClient.Text = "Duo From: ________________________________________________________________________" & _
            "________: المطلوب من"
        '
        'lblQty
        '
        Me.lblQty.AutoSize = True
        Me.lblQty.Location = New System.Drawing.Point(42, 286)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(23, 13)
        Me.lblQty.TabIndex = 19
        Me.lblQty.Text = "Qty"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(151, 286)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(60, 13)
        Me.lblDescription.TabIndex = 20
        Me.lblDescription.Text = "Description"
        '
        'lblUnitPrice
        '
        Me.lblUnitPrice.AutoSize = True
        Me.lblUnitPrice.Location = New System.Drawing.Point(409, 286)
        Me.lblUnitPrice.Name = "lblUnitPrice"
        Me.lblUnitPrice.Size = New System.Drawing.Size(53, 13)
        Me.lblUnitPrice.TabIndex = 21
        Me.lblUnitPrice.Text = "Unit Price"
        '
        'lblTotalPrice
        '
        Me.lblTotalPrice.AutoSize = True
        Me.lblTotalPrice.Location = New System.Drawing.Point(541, 286)
        Me.lblTotalPrice.Name = "lblTotalPrice"
        Me.lblTotalPrice.Size = New System.Drawing.Size(58, 13)
        Me.lblTotalPrice.TabIndex = 22
        Me.lblTotalPrice.Text = "Total Price"
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Location = New System.Drawing.Point(551, 340)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(31, 13)
        Me.lblTotal.TabIndex = 23
        Me.lblTotal.Text = "Total"
        '
        'lblOnlyE
        '
        Me.lblOnlyE.AutoSize = True
        Me.lblOnlyE.Location = New System.Drawing.Point(12, 413)
        Me.lblOnlyE.Name = "lblOnlyE"
        Me.lblOnlyE.Size = New System.Drawing.Size(640, 13)
        Me.lblOnlyE.TabIndex = 24
        Me.lblOnlyE.Text = "Only: __________________________________________________________________________" & _
            "___________________________________"
        '
        'lblOnlyA
        '
        Me.lblOnlyA.AutoSize = True
        Me.lblOnlyA.Location = New System.Drawing.Point(51, 385)
        Me.lblOnlyA.Name = "lblOnlyA"
        Me.lblOnlyA.Size = New System.Drawing.Size(625, 13)
        Me.lblOnlyA.TabIndex = 25
        Me.lblOnlyA.Text = " ___________________________________________________________________________" & _
            "______________________:فقط"
        '
        'lblSignature
        '
        Me.lblSignature.AutoSize = True
        Me.lblSignature.Location = New System.Drawing.Point(42, 452)
        Me.lblSignature.Name = "lblSignature"
        Me.lblSignature.Size = New System.Drawing.Size(106, 26)
        Me.lblSignature.TabIndex = 26
        Me.lblSignature.Text = "الختم والتوقيع" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Signature and Stamp"
        '
        'lblPaidCash
        '
        Me.lblPaidCash.AutoSize = True
        Me.lblPaidCash.Location = New System.Drawing.Point(541, 452)
        Me.lblPaidCash.Name = "lblPaidCash"
        Me.lblPaidCash.Size = New System.Drawing.Size(109, 26)
        Me.lblPaidCash.TabIndex = 27
        Me.lblPaidCash.Text = "القيمة وصلتنا نقدا وعدا" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Paid Cash"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.Alvetra.My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(504, 527)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 457
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSave.Image = Global.Alvetra.My.Resources.Resources.Save
        Me.btnSave.Location = New System.Drawing.Point(128, 527)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 57)
        Me.btnSave.TabIndex = 458
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(97, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 459
        Me.Label1.Text = "English"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(553, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 460
        Me.Label2.Text = "Arabic"
        '
        'txtSkip
        '
        Me.txtSkip.Location = New System.Drawing.Point(377, 174)
        Me.txtSkip.Name = "txtSkip"
        Me.txtSkip.Size = New System.Drawing.Size(40, 20)
        Me.txtSkip.TabIndex = 461
        Me.txtSkip.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSkip
        '
        Me.lblSkip.AutoSize = True
        Me.lblSkip.Location = New System.Drawing.Point(347, 177)
        Me.lblSkip.Name = "lblSkip"
        Me.lblSkip.Size = New System.Drawing.Size(28, 13)
        Me.lblSkip.TabIndex = 462
        Me.lblSkip.Text = "Skip"
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(271, 177)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(29, 13)
        Me.lblStart.TabIndex = 464
        Me.lblStart.Text = "Start"
        '
        'txtStart
        '
        Me.txtStart.Location = New System.Drawing.Point(301, 174)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(40, 20)
        Me.txtStart.TabIndex = 463
        Me.txtStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PicLogo
        '
        Me.PicLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicLogo.Location = New System.Drawing.Point(289, 44)
        Me.PicLogo.Name = "PicLogo"
        Me.PicLogo.Size = New System.Drawing.Size(110, 110)
        Me.PicLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicLogo.TabIndex = 465
        Me.PicLogo.TabStop = False
        '
        'ProformaConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(688, 589)
        Me.ControlBox = False
        Me.Controls.Add(Me.PicLogo)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.txtStart)
        Me.Controls.Add(Me.lblSkip)
        Me.Controls.Add(Me.txtSkip)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblPaidCash)
        Me.Controls.Add(Me.lblSignature)
        Me.Controls.Add(Me.lblOnlyA)
        Me.Controls.Add(Me.lblOnlyE)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.lblTotalPrice)
        Me.Controls.Add(Me.lblUnitPrice)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblClient)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.lblInvoiceNo)
        Me.Controls.Add(Me.txtALine7)
        Me.Controls.Add(Me.txtALine6)
        Me.Controls.Add(Me.txtALine5)
        Me.Controls.Add(Me.txtALine4)
        Me.Controls.Add(Me.txtALine3)
        Me.Controls.Add(Me.txtALine2)
        Me.Controls.Add(Me.txtALine1)
        Me.Controls.Add(Me.txtELine7)
        Me.Controls.Add(Me.txtELine6)
        Me.Controls.Add(Me.txtELine5)
        Me.Controls.Add(Me.txtELine4)
        Me.Controls.Add(Me.txtELine3)
        Me.Controls.Add(Me.txtELine2)
        Me.Controls.Add(Me.txtELine1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ProformaConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents txtELine1 As System.Windows.Forms.TextBox
    Friend WithEvents txtELine2 As System.Windows.Forms.TextBox
    Friend WithEvents txtELine3 As System.Windows.Forms.TextBox
    Friend WithEvents txtELine4 As System.Windows.Forms.TextBox
    Friend WithEvents txtELine5 As System.Windows.Forms.TextBox
    Friend WithEvents txtELine6 As System.Windows.Forms.TextBox
    Friend WithEvents txtELine7 As System.Windows.Forms.TextBox
    Friend WithEvents txtALine7 As System.Windows.Forms.TextBox
    Friend WithEvents txtALine6 As System.Windows.Forms.TextBox
    Friend WithEvents txtALine5 As System.Windows.Forms.TextBox
    Friend WithEvents txtALine4 As System.Windows.Forms.TextBox
    Friend WithEvents txtALine3 As System.Windows.Forms.TextBox
    Friend WithEvents txtALine2 As System.Windows.Forms.TextBox
    Friend WithEvents txtALine1 As System.Windows.Forms.TextBox
    Friend WithEvents lblInvoiceNo As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblUnitPrice As System.Windows.Forms.Label
    Friend WithEvents lblTotalPrice As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents lblOnlyE As System.Windows.Forms.Label
    Friend WithEvents lblOnlyA As System.Windows.Forms.Label
    Friend WithEvents lblSignature As System.Windows.Forms.Label
    Friend WithEvents lblPaidCash As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSkip As System.Windows.Forms.TextBox
    Friend WithEvents lblSkip As System.Windows.Forms.Label
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents PicLogo As System.Windows.Forms.PictureBox
End Class

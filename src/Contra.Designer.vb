<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Contra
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
        Me.btnBabies = New System.Windows.Forms.Button
        Me.btnChildren = New System.Windows.Forms.Button
        Me.btnNursing = New System.Windows.Forms.Button
        Me.btnPregnant = New System.Windows.Forms.Button
        Me.btnTension = New System.Windows.Forms.Button
        Me.btnHeart = New System.Windows.Forms.Button
        Me.btnInteract = New System.Windows.Forms.Button
        Me.btnAllergy = New System.Windows.Forms.Button
        Me.btnSmokers = New System.Windows.Forms.Button
        Me.btnAlcohol = New System.Windows.Forms.Button
        Me.btnDiabetes = New System.Windows.Forms.Button
        Me.btnCholest = New System.Windows.Forms.Button
        Me.lblNumber = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtOther = New System.Windows.Forms.TextBox
        Me.btnOther = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBabies
        '
        Me.btnBabies.Image = My.Resources.Resources.cBabies
        Me.btnBabies.Location = New System.Drawing.Point(9, 9)
        Me.btnBabies.Name = "btnBabies"
        Me.btnBabies.Size = New System.Drawing.Size(58, 58)
        Me.btnBabies.TabIndex = 0
        Me.btnBabies.Text = "Babies"
        Me.btnBabies.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnBabies.UseVisualStyleBackColor = True
        '
        'btnChildren
        '
        Me.btnChildren.Image = My.Resources.Resources.cChildren
        Me.btnChildren.Location = New System.Drawing.Point(70, 9)
        Me.btnChildren.Name = "btnChildren"
        Me.btnChildren.Size = New System.Drawing.Size(58, 58)
        Me.btnChildren.TabIndex = 1
        Me.btnChildren.Text = "Children"
        Me.btnChildren.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnChildren.UseVisualStyleBackColor = True
        '
        'btnNursing
        '
        Me.btnNursing.Image = My.Resources.Resources.cNursing
        Me.btnNursing.Location = New System.Drawing.Point(192, 9)
        Me.btnNursing.Name = "btnNursing"
        Me.btnNursing.Size = New System.Drawing.Size(58, 58)
        Me.btnNursing.TabIndex = 3
        Me.btnNursing.Text = "Nursing"
        Me.btnNursing.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNursing.UseVisualStyleBackColor = True
        '
        'btnPregnant
        '
        Me.btnPregnant.Image = My.Resources.Resources.cPregnant
        Me.btnPregnant.Location = New System.Drawing.Point(131, 9)
        Me.btnPregnant.Name = "btnPregnant"
        Me.btnPregnant.Size = New System.Drawing.Size(58, 58)
        Me.btnPregnant.TabIndex = 2
        Me.btnPregnant.Text = "Pregnant"
        Me.btnPregnant.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPregnant.UseVisualStyleBackColor = True
        '
        'btnTension
        '
        Me.btnTension.Image = My.Resources.Resources.cTension
        Me.btnTension.Location = New System.Drawing.Point(70, 70)
        Me.btnTension.Name = "btnTension"
        Me.btnTension.Size = New System.Drawing.Size(58, 58)
        Me.btnTension.TabIndex = 5
        Me.btnTension.Text = "Tension"
        Me.btnTension.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTension.UseVisualStyleBackColor = True
        '
        'btnHeart
        '
        Me.btnHeart.Image = My.Resources.Resources.cHeart
        Me.btnHeart.Location = New System.Drawing.Point(9, 70)
        Me.btnHeart.Name = "btnHeart"
        Me.btnHeart.Size = New System.Drawing.Size(58, 58)
        Me.btnHeart.TabIndex = 4
        Me.btnHeart.Text = "Heart Pr"
        Me.btnHeart.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnHeart.UseVisualStyleBackColor = True
        '
        'btnInteract
        '
        Me.btnInteract.Image = My.Resources.Resources.cInteract
        Me.btnInteract.Location = New System.Drawing.Point(192, 70)
        Me.btnInteract.Name = "btnInteract"
        Me.btnInteract.Size = New System.Drawing.Size(58, 58)
        Me.btnInteract.TabIndex = 7
        Me.btnInteract.Text = "Interact."
        Me.btnInteract.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnInteract.UseVisualStyleBackColor = True
        '
        'btnAllergy
        '
        Me.btnAllergy.Image = My.Resources.Resources.cAllergy
        Me.btnAllergy.Location = New System.Drawing.Point(131, 70)
        Me.btnAllergy.Name = "btnAllergy"
        Me.btnAllergy.Size = New System.Drawing.Size(58, 58)
        Me.btnAllergy.TabIndex = 6
        Me.btnAllergy.Text = "Allergy"
        Me.btnAllergy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAllergy.UseVisualStyleBackColor = True
        '
        'btnSmokers
        '
        Me.btnSmokers.Image = My.Resources.Resources.cSmokers
        Me.btnSmokers.Location = New System.Drawing.Point(192, 131)
        Me.btnSmokers.Name = "btnSmokers"
        Me.btnSmokers.Size = New System.Drawing.Size(58, 58)
        Me.btnSmokers.TabIndex = 11
        Me.btnSmokers.Text = "Smokers"
        Me.btnSmokers.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSmokers.UseVisualStyleBackColor = True
        '
        'btnAlcohol
        '
        Me.btnAlcohol.Image = My.Resources.Resources.cAlcohol
        Me.btnAlcohol.Location = New System.Drawing.Point(131, 131)
        Me.btnAlcohol.Name = "btnAlcohol"
        Me.btnAlcohol.Size = New System.Drawing.Size(58, 58)
        Me.btnAlcohol.TabIndex = 10
        Me.btnAlcohol.Text = "Alcohol"
        Me.btnAlcohol.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAlcohol.UseVisualStyleBackColor = True
        '
        'btnDiabetes
        '
        Me.btnDiabetes.Image = My.Resources.Resources.cDiabetes
        Me.btnDiabetes.Location = New System.Drawing.Point(70, 131)
        Me.btnDiabetes.Name = "btnDiabetes"
        Me.btnDiabetes.Size = New System.Drawing.Size(58, 58)
        Me.btnDiabetes.TabIndex = 9
        Me.btnDiabetes.Text = "Diabetes"
        Me.btnDiabetes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDiabetes.UseVisualStyleBackColor = True
        '
        'btnCholest
        '
        Me.btnCholest.Image = My.Resources.Resources.cCholest
        Me.btnCholest.Location = New System.Drawing.Point(9, 131)
        Me.btnCholest.Name = "btnCholest"
        Me.btnCholest.Size = New System.Drawing.Size(58, 58)
        Me.btnCholest.TabIndex = 8
        Me.btnCholest.Text = "Cholest."
        Me.btnCholest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCholest.UseVisualStyleBackColor = True
        '
        'lblNumber
        '
        Me.lblNumber.AutoSize = True
        Me.lblNumber.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(16, 0)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(227, 31)
        Me.lblNumber.TabIndex = 388
        Me.lblNumber.Text = "Contraindications"
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.lblNumber)
        Me.Panel7.Location = New System.Drawing.Point(1, 1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(262, 37)
        Me.Panel7.TabIndex = 423
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtOther)
        Me.Panel1.Controls.Add(Me.btnOther)
        Me.Panel1.Controls.Add(Me.btnAlcohol)
        Me.Panel1.Controls.Add(Me.btnBabies)
        Me.Panel1.Controls.Add(Me.btnSmokers)
        Me.Panel1.Controls.Add(Me.btnChildren)
        Me.Panel1.Controls.Add(Me.btnPregnant)
        Me.Panel1.Controls.Add(Me.btnDiabetes)
        Me.Panel1.Controls.Add(Me.btnNursing)
        Me.Panel1.Controls.Add(Me.btnCholest)
        Me.Panel1.Controls.Add(Me.btnHeart)
        Me.Panel1.Controls.Add(Me.btnInteract)
        Me.Panel1.Controls.Add(Me.btnTension)
        Me.Panel1.Controls.Add(Me.btnAllergy)
        Me.Panel1.Location = New System.Drawing.Point(1, 44)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(262, 276)
        Me.Panel1.TabIndex = 424
        '
        'txtOther
        '
        Me.txtOther.BackColor = System.Drawing.SystemColors.Window
        Me.txtOther.Location = New System.Drawing.Point(73, 246)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.ReadOnly = True
        Me.txtOther.Size = New System.Drawing.Size(177, 20)
        Me.txtOther.TabIndex = 13
        Me.txtOther.Visible = False
        '
        'btnOther
        '
        Me.btnOther.Image = My.Resources.Resources.cOther
        Me.btnOther.Location = New System.Drawing.Point(9, 208)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(58, 58)
        Me.btnOther.TabIndex = 12
        Me.btnOther.Text = "Other"
        Me.btnOther.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOther.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(106, 326)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 425
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Contra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(264, 388)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel7)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Contra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBabies As System.Windows.Forms.Button
    Friend WithEvents btnChildren As System.Windows.Forms.Button
    Friend WithEvents btnNursing As System.Windows.Forms.Button
    Friend WithEvents btnPregnant As System.Windows.Forms.Button
    Friend WithEvents btnTension As System.Windows.Forms.Button
    Friend WithEvents btnHeart As System.Windows.Forms.Button
    Friend WithEvents btnInteract As System.Windows.Forms.Button
    Friend WithEvents btnAllergy As System.Windows.Forms.Button
    Friend WithEvents btnSmokers As System.Windows.Forms.Button
    Friend WithEvents btnAlcohol As System.Windows.Forms.Button
    Friend WithEvents btnDiabetes As System.Windows.Forms.Button
    Friend WithEvents btnCholest As System.Windows.Forms.Button
    Friend WithEvents lblNumber As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOther As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
End Class

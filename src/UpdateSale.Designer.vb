<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateSale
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
        Me.lblYear = New System.Windows.Forms.Label()
        Me.txtInvYear = New System.Windows.Forms.TextBox()
        Me.lblOldNo = New System.Windows.Forms.Label()
        Me.txtOldNo = New System.Windows.Forms.TextBox()
        Me.lblNewNo = New System.Windows.Forms.Label()
        Me.txtNewNo = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblYear
        '
        Me.lblYear.Location = New System.Drawing.Point(12, 12)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(110, 23)
        Me.lblYear.TabIndex = 10
        Me.lblYear.Text = "Year"
        Me.lblYear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInvYear
        '
        Me.txtInvYear.Location = New System.Drawing.Point(130, 14)
        Me.txtInvYear.Name = "txtInvYear"
        Me.txtInvYear.Size = New System.Drawing.Size(80, 20)
        Me.txtInvYear.TabIndex = 0
        '
        'lblOldNo
        '
        Me.lblOldNo.Location = New System.Drawing.Point(12, 40)
        Me.lblOldNo.Name = "lblOldNo"
        Me.lblOldNo.Size = New System.Drawing.Size(110, 23)
        Me.lblOldNo.TabIndex = 11
        Me.lblOldNo.Text = "Sale Number"
        Me.lblOldNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOldNo
        '
        Me.txtOldNo.Location = New System.Drawing.Point(130, 42)
        Me.txtOldNo.Name = "txtOldNo"
        Me.txtOldNo.Size = New System.Drawing.Size(80, 20)
        Me.txtOldNo.TabIndex = 1
        '
        'lblNewNo
        '
        Me.lblNewNo.Location = New System.Drawing.Point(12, 68)
        Me.lblNewNo.Name = "lblNewNo"
        Me.lblNewNo.Size = New System.Drawing.Size(110, 23)
        Me.lblNewNo.TabIndex = 12
        Me.lblNewNo.Text = "New Number"
        Me.lblNewNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNewNo
        '
        Me.txtNewNo.Location = New System.Drawing.Point(130, 70)
        Me.txtNewNo.Name = "txtNewNo"
        Me.txtNewNo.Size = New System.Drawing.Size(80, 20)
        Me.txtNewNo.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Image = Global.Alvetra.My.Resources.Resources.Save
        Me.btnSave.Location = New System.Drawing.Point(30, 105)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 57)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.Alvetra.My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(213, 105)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'UpdateSale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(300, 170)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtNewNo)
        Me.Controls.Add(Me.lblNewNo)
        Me.Controls.Add(Me.txtOldNo)
        Me.Controls.Add(Me.lblOldNo)
        Me.Controls.Add(Me.txtInvYear)
        Me.Controls.Add(Me.lblYear)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "UpdateSale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change Sale Number"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents txtInvYear As System.Windows.Forms.TextBox
    Friend WithEvents lblOldNo As System.Windows.Forms.Label
    Friend WithEvents txtOldNo As System.Windows.Forms.TextBox
    Friend WithEvents lblNewNo As System.Windows.Forms.Label
    Friend WithEvents txtNewNo As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

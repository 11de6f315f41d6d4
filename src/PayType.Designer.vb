<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PayType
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
        Me.btnSup = New System.Windows.Forms.Button
        Me.btnEmp = New System.Windows.Forms.Button
        Me.btnCli = New System.Windows.Forms.Button
        Me.btnOrg = New System.Windows.Forms.Button
        Me.btnOther = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnSup
        '
        Me.btnSup.Image = My.Resources.Resources.Supplier
        Me.btnSup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSup.Location = New System.Drawing.Point(8, 44)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(126, 55)
        Me.btnSup.TabIndex = 0
        Me.btnSup.Text = "Suppliers"
        Me.btnSup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSup.UseVisualStyleBackColor = True
        '
        'btnEmp
        '
        Me.btnEmp.Image = My.Resources.Resources.Employee
        Me.btnEmp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmp.Location = New System.Drawing.Point(8, 105)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(126, 55)
        Me.btnEmp.TabIndex = 1
        Me.btnEmp.Text = "Employees"
        Me.btnEmp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEmp.UseVisualStyleBackColor = True
        '
        'btnCli
        '
        Me.btnCli.Image = My.Resources.Resources.Client
        Me.btnCli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCli.Location = New System.Drawing.Point(8, 166)
        Me.btnCli.Name = "btnCli"
        Me.btnCli.Size = New System.Drawing.Size(126, 55)
        Me.btnCli.TabIndex = 2
        Me.btnCli.Text = "Clients"
        Me.btnCli.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCli.UseVisualStyleBackColor = True
        '
        'btnOrg
        '
        Me.btnOrg.Image = My.Resources.Resources.Organisation
        Me.btnOrg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOrg.Location = New System.Drawing.Point(8, 227)
        Me.btnOrg.Name = "btnOrg"
        Me.btnOrg.Size = New System.Drawing.Size(126, 55)
        Me.btnOrg.TabIndex = 3
        Me.btnOrg.Text = "Organizations"
        Me.btnOrg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOrg.UseVisualStyleBackColor = True
        '
        'btnOther
        '
        Me.btnOther.Image = My.Resources.Resources.Other
        Me.btnOther.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOther.Location = New System.Drawing.Point(8, 288)
        Me.btnOther.Name = "btnOther"
        Me.btnOther.Size = New System.Drawing.Size(126, 55)
        Me.btnOther.TabIndex = 4
        Me.btnOther.Text = "Other"
        Me.btnOther.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOther.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 24)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Choose"
        '
        'PayType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(142, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOther)
        Me.Controls.Add(Me.btnOrg)
        Me.Controls.Add(Me.btnCli)
        Me.Controls.Add(Me.btnEmp)
        Me.Controls.Add(Me.btnSup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "PayType"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSup As System.Windows.Forms.Button
    Friend WithEvents btnEmp As System.Windows.Forms.Button
    Friend WithEvents btnCli As System.Windows.Forms.Button
    Friend WithEvents btnOrg As System.Windows.Forms.Button
    Friend WithEvents btnOther As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class

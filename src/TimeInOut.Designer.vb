<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeInOut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimeInOut))
        Me.EmpPicture = New System.Windows.Forms.PictureBox
        Me.btnCheckIn = New System.Windows.Forms.Button
        Me.btnCheckOut = New System.Windows.Forms.Button
        Me.lblName = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        CType(Me.EmpPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EmpPicture
        '
        Me.EmpPicture.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EmpPicture.Location = New System.Drawing.Point(193, 4)
        Me.EmpPicture.Name = "EmpPicture"
        Me.EmpPicture.Size = New System.Drawing.Size(240, 211)
        Me.EmpPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.EmpPicture.TabIndex = 392
        Me.EmpPicture.TabStop = False
        '
        'btnCheckIn
        '
        Me.btnCheckIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheckIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheckIn.Image = CType(resources.GetObject("btnCheckIn.Image"), System.Drawing.Image)
        Me.btnCheckIn.Location = New System.Drawing.Point(55, 261)
        Me.btnCheckIn.Name = "btnCheckIn"
        Me.btnCheckIn.Size = New System.Drawing.Size(150, 150)
        Me.btnCheckIn.TabIndex = 393
        Me.btnCheckIn.Text = "Check In"
        Me.btnCheckIn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCheckIn.UseVisualStyleBackColor = True
        '
        'btnCheckOut
        '
        Me.btnCheckOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheckOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCheckOut.Image = Global.Alvetra.My.Resources.Resources.Check_out
        Me.btnCheckOut.Location = New System.Drawing.Point(421, 261)
        Me.btnCheckOut.Name = "btnCheckOut"
        Me.btnCheckOut.Size = New System.Drawing.Size(150, 150)
        Me.btnCheckOut.TabIndex = 394
        Me.btnCheckOut.Text = "Check Out"
        Me.btnCheckOut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCheckOut.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(12, 224)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(602, 30)
        Me.lblName.TabIndex = 395
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTime
        '
        Me.lblTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.Location = New System.Drawing.Point(211, 321)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(204, 30)
        Me.lblTime.TabIndex = 396
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimeInOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(626, 422)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.btnCheckOut)
        Me.Controls.Add(Me.btnCheckIn)
        Me.Controls.Add(Me.EmpPicture)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TimeInOut"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Check In / Out"
        CType(Me.EmpPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EmpPicture As System.Windows.Forms.PictureBox
    Friend WithEvents btnCheckIn As System.Windows.Forms.Button
    Friend WithEvents btnCheckOut As System.Windows.Forms.Button
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CardSwipe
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btnPoint = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = False
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Text = "Swipe Card"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTitle.Location = New System.Drawing.Point(6, 14)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(135, 29)
        Me.lblTitle.TabIndex = 0
        '
        'txtCode
        '
        Me.txtCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCode.UseSystemPasswordChar = True
        Me.txtCode.Location = New System.Drawing.Point(145, 14)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(290, 29)
        Me.txtCode.TabIndex = 1
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        Me.btn7.Location = New System.Drawing.Point(8, 58)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(105, 100)
        Me.btn7.TabIndex = 2
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        Me.btn8.Location = New System.Drawing.Point(116, 58)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(105, 100)
        Me.btn8.TabIndex = 3
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        Me.btn9.Location = New System.Drawing.Point(224, 58)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(105, 100)
        Me.btn9.TabIndex = 4
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Text = "C"
        Me.btnClear.UseVisualStyleBackColor = True
        Me.btnClear.Location = New System.Drawing.Point(332, 58)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(105, 100)
        Me.btnClear.TabIndex = 5
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        Me.btn4.Location = New System.Drawing.Point(8, 162)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(105, 100)
        Me.btn4.TabIndex = 6
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        Me.btn5.Location = New System.Drawing.Point(116, 162)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(105, 100)
        Me.btn5.TabIndex = 7
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        Me.btn6.Location = New System.Drawing.Point(224, 162)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(105, 100)
        Me.btn6.TabIndex = 8
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Text = "<-"
        Me.btnBack.UseVisualStyleBackColor = True
        Me.btnBack.Location = New System.Drawing.Point(332, 162)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(105, 100)
        Me.btnBack.TabIndex = 9
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        Me.btn1.Location = New System.Drawing.Point(8, 266)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(105, 100)
        Me.btn1.TabIndex = 10
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        Me.btn2.Location = New System.Drawing.Point(116, 266)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(105, 100)
        Me.btn2.TabIndex = 11
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        Me.btn3.Location = New System.Drawing.Point(224, 266)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(105, 100)
        Me.btn3.TabIndex = 12
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Text = "Esc"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(332, 266)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(105, 100)
        Me.btnCancel.TabIndex = 13
        '
        'btn0
        '
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        Me.btn0.Location = New System.Drawing.Point(8, 370)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(105, 100)
        Me.btn0.TabIndex = 14
        '
        'btnPoint
        '
        Me.btnPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPoint.Text = "."
        Me.btnPoint.UseVisualStyleBackColor = True
        Me.btnPoint.Location = New System.Drawing.Point(116, 370)
        Me.btnPoint.Name = "btnPoint"
        Me.btnPoint.Size = New System.Drawing.Size(105, 100)
        Me.btnPoint.TabIndex = 15
        '
        'btnOk
        '
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        Me.btnOk.Location = New System.Drawing.Point(224, 370)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(213, 100)
        Me.btnOk.TabIndex = 16
        '
        'CardSwipe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 474)
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.btn7)
        Me.Controls.Add(Me.btn8)
        Me.Controls.Add(Me.btn9)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn6)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btn0)
        Me.Controls.Add(Me.btnPoint)
        Me.Controls.Add(Me.btnOk)
        Me.Name = "CardSwipe"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btnPoint As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GodexConfig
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtLabelPort = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSetup1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSetup2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSetup3 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSetup4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSetup6 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSetup5 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCom1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCom2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCom3 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtCom4 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtCom5 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextOut1 = New System.Windows.Forms.TextBox
        Me.TextOut2 = New System.Windows.Forms.TextBox
        Me.TextOut4 = New System.Windows.Forms.TextBox
        Me.TextOut5 = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 344)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(114, 32)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Run Commands"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtLabelPort
        '
        Me.txtLabelPort.Location = New System.Drawing.Point(157, 24)
        Me.txtLabelPort.Name = "txtLabelPort"
        Me.txtLabelPort.Size = New System.Drawing.Size(25, 20)
        Me.txtLabelPort.TabIndex = 1
        Me.txtLabelPort.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(80, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Port No (0~5)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "label size setting (in mm)"
        '
        'txtSetup1
        '
        Me.txtSetup1.Location = New System.Drawing.Point(157, 50)
        Me.txtSetup1.Name = "txtSetup1"
        Me.txtSetup1.Size = New System.Drawing.Size(25, 20)
        Me.txtSetup1.TabIndex = 3
        Me.txtSetup1.Text = "30"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(67, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "darkness (0~19)"
        '
        'txtSetup2
        '
        Me.txtSetup2.Location = New System.Drawing.Point(157, 76)
        Me.txtSetup2.Name = "txtSetup2"
        Me.txtSetup2.Size = New System.Drawing.Size(25, 20)
        Me.txtSetup2.TabIndex = 5
        Me.txtSetup2.Text = "7"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(50, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "printing speed (1~3)"
        '
        'txtSetup3
        '
        Me.txtSetup3.Location = New System.Drawing.Point(157, 102)
        Me.txtSetup3.Name = "txtSetup3"
        Me.txtSetup3.Size = New System.Drawing.Size(25, 20)
        Me.txtSetup3.TabIndex = 7
        Me.txtSetup3.Text = "2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(93, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "label mode"
        '
        'txtSetup4
        '
        Me.txtSetup4.Location = New System.Drawing.Point(157, 128)
        Me.txtSetup4.Name = "txtSetup4"
        Me.txtSetup4.Size = New System.Drawing.Size(25, 20)
        Me.txtSetup4.TabIndex = 9
        Me.txtSetup4.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(184, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 39)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "0: label with gap" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1: plain(paper)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2: black mark la" & _
            "bel"
        '
        'txtSetup6
        '
        Me.txtSetup6.Location = New System.Drawing.Point(157, 180)
        Me.txtSetup6.Name = "txtSetup6"
        Me.txtSetup6.Size = New System.Drawing.Size(25, 20)
        Me.txtSetup6.TabIndex = 11
        Me.txtSetup6.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(65, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "label gap (in mm)"
        '
        'txtSetup5
        '
        Me.txtSetup5.Location = New System.Drawing.Point(157, 154)
        Me.txtSetup5.Name = "txtSetup5"
        Me.txtSetup5.Size = New System.Drawing.Size(25, 20)
        Me.txtSetup5.TabIndex = 13
        Me.txtSetup5.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 183)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "black top for black mark label"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(339, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Command1"
        '
        'txtCom1
        '
        Me.txtCom1.Location = New System.Drawing.Point(400, 27)
        Me.txtCom1.Name = "txtCom1"
        Me.txtCom1.Size = New System.Drawing.Size(200, 20)
        Me.txtCom1.TabIndex = 16
        Me.txtCom1.Text = "W70"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(339, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Command2"
        '
        'txtCom2
        '
        Me.txtCom2.Location = New System.Drawing.Point(400, 53)
        Me.txtCom2.Name = "txtCom2"
        Me.txtCom2.Size = New System.Drawing.Size(200, 20)
        Me.txtCom2.TabIndex = 18
        Me.txtCom2.Text = "^P1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(339, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Command3"
        '
        'txtCom3
        '
        Me.txtCom3.Location = New System.Drawing.Point(400, 79)
        Me.txtCom3.Name = "txtCom3"
        Me.txtCom3.Size = New System.Drawing.Size(200, 20)
        Me.txtCom3.TabIndex = 20
        Me.txtCom3.Text = "^L"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(339, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Command4"
        '
        'txtCom4
        '
        Me.txtCom4.Location = New System.Drawing.Point(400, 105)
        Me.txtCom4.Name = "txtCom4"
        Me.txtCom4.Size = New System.Drawing.Size(200, 20)
        Me.txtCom4.TabIndex = 22
        Me.txtCom4.Text = "AC,20,60,1,1,1,0,TEST"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(339, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Command5"
        '
        'txtCom5
        '
        Me.txtCom5.Location = New System.Drawing.Point(400, 157)
        Me.txtCom5.Name = "txtCom5"
        Me.txtCom5.Size = New System.Drawing.Size(200, 20)
        Me.txtCom5.TabIndex = 26
        Me.txtCom5.Text = "E"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(339, 134)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "ecTextOut"
        '
        'TextOut1
        '
        Me.TextOut1.Location = New System.Drawing.Point(400, 131)
        Me.TextOut1.Name = "TextOut1"
        Me.TextOut1.Size = New System.Drawing.Size(25, 20)
        Me.TextOut1.TabIndex = 24
        Me.TextOut1.Text = "10"
        '
        'TextOut2
        '
        Me.TextOut2.Location = New System.Drawing.Point(427, 131)
        Me.TextOut2.Name = "TextOut2"
        Me.TextOut2.Size = New System.Drawing.Size(25, 20)
        Me.TextOut2.TabIndex = 28
        Me.TextOut2.Text = "15"
        '
        'TextOut4
        '
        Me.TextOut4.Location = New System.Drawing.Point(455, 131)
        Me.TextOut4.Name = "TextOut4"
        Me.TextOut4.Size = New System.Drawing.Size(78, 20)
        Me.TextOut4.TabIndex = 30
        Me.TextOut4.Text = "Arial"
        '
        'TextOut5
        '
        Me.TextOut5.Location = New System.Drawing.Point(535, 131)
        Me.TextOut5.Name = "TextOut5"
        Me.TextOut5.Size = New System.Drawing.Size(78, 20)
        Me.TextOut5.TabIndex = 31
        Me.TextOut5.Text = "Win Font"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(315, 257)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 36)
        Me.Button2.TabIndex = 32
        Me.Button2.Text = "forward"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(315, 299)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 36)
        Me.Button3.TabIndex = 33
        Me.Button3.Text = "backward"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(440, 257)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 36)
        Me.Button4.TabIndex = 34
        Me.Button4.Text = "feed"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GodexConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 388)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextOut5)
        Me.Controls.Add(Me.TextOut4)
        Me.Controls.Add(Me.TextOut2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtCom5)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextOut1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtCom4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtCom3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtCom2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtCom1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSetup5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtSetup6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSetup4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSetup3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSetup2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSetup1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLabelPort)
        Me.Controls.Add(Me.Button1)
        Me.Name = "GodexConfig"
        Me.Text = "GodexConfig"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtLabelPort As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSetup1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSetup2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSetup3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSetup4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSetup6 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSetup5 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCom1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCom2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCom3 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCom4 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCom5 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextOut1 As System.Windows.Forms.TextBox
    Friend WithEvents TextOut2 As System.Windows.Forms.TextBox
    Friend WithEvents TextOut4 As System.Windows.Forms.TextBox
    Friend WithEvents TextOut5 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class

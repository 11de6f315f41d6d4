<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CallerID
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
        Me.components = New System.ComponentModel.Container
        Me.lblPort = New System.Windows.Forms.Label
        Me.cboPort = New System.Windows.Forms.ComboBox
        Me.btnConnect = New System.Windows.Forms.Button
        Me.btnClient = New System.Windows.Forms.Button
        Me.grdCalls = New System.Windows.Forms.DataGridView
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.grdCalls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort.Location = New System.Drawing.Point(6, 10)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.TabIndex = 0
        Me.lblPort.Text = "Port :"
        '
        'cboPort
        '
        Me.cboPort.FormattingEnabled = True
        Me.cboPort.Location = New System.Drawing.Point(50, 7)
        Me.cboPort.Name = "cboPort"
        Me.cboPort.Size = New System.Drawing.Size(150, 21)
        Me.cboPort.TabIndex = 1
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(206, 5)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(90, 25)
        Me.btnConnect.TabIndex = 2
        Me.btnConnect.Text = "&Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'btnClient
        '
        Me.btnClient.Location = New System.Drawing.Point(302, 5)
        Me.btnClient.Name = "btnClient"
        Me.btnClient.Size = New System.Drawing.Size(90, 25)
        Me.btnClient.TabIndex = 3
        Me.btnClient.Text = "C&lient"
        Me.btnClient.UseVisualStyleBackColor = True
        '
        'grdCalls
        '
        Me.grdCalls.AllowUserToAddRows = False
        Me.grdCalls.AllowUserToDeleteRows = False
        Me.grdCalls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCalls.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grdCalls.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCalls.Location = New System.Drawing.Point(6, 36)
        Me.grdCalls.MultiSelect = False
        Me.grdCalls.Name = "grdCalls"
        Me.grdCalls.ReadOnly = True
        Me.grdCalls.RowHeadersVisible = False
        Me.grdCalls.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdCalls.Size = New System.Drawing.Size(588, 100)
        Me.grdCalls.TabIndex = 4
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'CallerID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 142)
        Me.Controls.Add(Me.grdCalls)
        Me.Controls.Add(Me.btnClient)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.cboPort)
        Me.Controls.Add(Me.lblPort)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(0, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Caller ID"
        Me.Name = "CallerID"
        CType(Me.grdCalls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents cboPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnClient As System.Windows.Forms.Button
    Friend WithEvents grdCalls As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class

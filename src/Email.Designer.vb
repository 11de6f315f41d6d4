<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Email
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
        Me.btnSend = New System.Windows.Forms.Button
        Me.btnTo = New System.Windows.Forms.Button
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.lblSubject = New System.Windows.Forms.Label
        Me.RichTxtMessage = New System.Windows.Forms.RichTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAttached = New System.Windows.Forms.TextBox
        Me.grd = New System.Windows.Forms.DataGridView
        Me.ckSelectAll = New System.Windows.Forms.CheckBox
        Me.btnAttach = New System.Windows.Forms.Button
        Me.btnClearAll = New System.Windows.Forms.Button
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSend
        '
        Me.btnSend.Image = My.Resources.Resources.Send
        Me.btnSend.Location = New System.Drawing.Point(12, 14)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(52, 74)
        Me.btnSend.TabIndex = 0
        Me.btnSend.Text = "Send"
        Me.btnSend.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnTo
        '
        Me.btnTo.Location = New System.Drawing.Point(70, 14)
        Me.btnTo.Name = "btnTo"
        Me.btnTo.Size = New System.Drawing.Size(60, 23)
        Me.btnTo.TabIndex = 1
        Me.btnTo.Text = "To..."
        Me.btnTo.UseVisualStyleBackColor = True
        '
        'txtTo
        '
        Me.txtTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTo.Location = New System.Drawing.Point(136, 16)
        Me.txtTo.Multiline = True
        Me.txtTo.Name = "txtTo"
        Me.txtTo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTo.Size = New System.Drawing.Size(553, 20)
        Me.txtTo.TabIndex = 4
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.Location = New System.Drawing.Point(136, 42)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(553, 20)
        Me.txtSubject.TabIndex = 5
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(84, 45)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(46, 13)
        Me.lblSubject.TabIndex = 6
        Me.lblSubject.Text = "Subject:"
        '
        'RichTxtMessage
        '
        Me.RichTxtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTxtMessage.Location = New System.Drawing.Point(12, 95)
        Me.RichTxtMessage.Name = "RichTxtMessage"
        Me.RichTxtMessage.Size = New System.Drawing.Size(765, 410)
        Me.RichTxtMessage.TabIndex = 7
        Me.RichTxtMessage.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(77, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Attached:"
        '
        'txtAttached
        '
        Me.txtAttached.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAttached.Location = New System.Drawing.Point(136, 68)
        Me.txtAttached.Name = "txtAttached"
        Me.txtAttached.Size = New System.Drawing.Size(553, 20)
        Me.txtAttached.TabIndex = 8
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Location = New System.Drawing.Point(136, 40)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.RowHeadersVisible = False
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grd.Size = New System.Drawing.Size(407, 22)
        Me.grd.TabIndex = 507
        Me.grd.Visible = False
        '
        'ckSelectAll
        '
        Me.ckSelectAll.AutoSize = True
        Me.ckSelectAll.Location = New System.Drawing.Point(143, 44)
        Me.ckSelectAll.Name = "ckSelectAll"
        Me.ckSelectAll.Size = New System.Drawing.Size(15, 14)
        Me.ckSelectAll.TabIndex = 508
        Me.ckSelectAll.UseVisualStyleBackColor = True
        Me.ckSelectAll.Visible = False
        '
        'btnAttach
        '
        Me.btnAttach.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAttach.CausesValidation = False
        Me.btnAttach.Image = My.Resources.Resources.Attach
        Me.btnAttach.Location = New System.Drawing.Point(695, 66)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(81, 23)
        Me.btnAttach.TabIndex = 509
        Me.btnAttach.Text = "Attach"
        Me.btnAttach.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnAttach.UseVisualStyleBackColor = True
        '
        'btnClearAll
        '
        Me.btnClearAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClearAll.ForeColor = System.Drawing.Color.Red
        Me.btnClearAll.Location = New System.Drawing.Point(695, 14)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(81, 23)
        Me.btnClearAll.TabIndex = 510
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'Email
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 511)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnAttach)
        Me.Controls.Add(Me.ckSelectAll)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAttached)
        Me.Controls.Add(Me.RichTxtMessage)
        Me.Controls.Add(Me.lblSubject)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.btnTo)
        Me.Controls.Add(Me.btnSend)
        Me.Name = "Email"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnTo As System.Windows.Forms.Button
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents RichTxtMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAttached As System.Windows.Forms.TextBox
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents ckSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnAttach As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
End Class

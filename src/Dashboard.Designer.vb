<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dashboard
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
        Me.grdTasks = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtnProjects = New System.Windows.Forms.RadioButton
        Me.rbtnTasks = New System.Windows.Forms.RadioButton
        Me.rbtUsers = New System.Windows.Forms.RadioButton
        CType(Me.grdTasks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdTasks
        '
        Me.grdTasks.AllowUserToAddRows = False
        Me.grdTasks.AllowUserToDeleteRows = False
        Me.grdTasks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTasks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTasks.Location = New System.Drawing.Point(3, 76)
        Me.grdTasks.Name = "grdTasks"
        Me.grdTasks.RowHeadersVisible = False
        Me.grdTasks.Size = New System.Drawing.Size(929, 508)
        Me.grdTasks.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtUsers)
        Me.GroupBox1.Controls.Add(Me.rbtnTasks)
        Me.GroupBox1.Controls.Add(Me.rbtnProjects)
        Me.GroupBox1.Location = New System.Drawing.Point(370, -1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(195, 74)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'rbtnProjects
        '
        Me.rbtnProjects.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnProjects.Checked = True
        Me.rbtnProjects.Image = My.Resources.Resources.Proj
        Me.rbtnProjects.Location = New System.Drawing.Point(6, 12)
        Me.rbtnProjects.Name = "rbtnProjects"
        Me.rbtnProjects.Size = New System.Drawing.Size(57, 57)
        Me.rbtnProjects.TabIndex = 0
        Me.rbtnProjects.TabStop = True
        Me.rbtnProjects.Text = "Projects"
        Me.rbtnProjects.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnProjects.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rbtnProjects.UseVisualStyleBackColor = True
        '
        'rbtnTasks
        '
        Me.rbtnTasks.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtnTasks.Image = My.Resources.Resources.Confirm
        Me.rbtnTasks.Location = New System.Drawing.Point(69, 12)
        Me.rbtnTasks.Name = "rbtnTasks"
        Me.rbtnTasks.Size = New System.Drawing.Size(57, 57)
        Me.rbtnTasks.TabIndex = 1
        Me.rbtnTasks.Text = "Tasks"
        Me.rbtnTasks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtnTasks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rbtnTasks.UseVisualStyleBackColor = True
        '
        'rbtUsers
        '
        Me.rbtUsers.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbtUsers.Image = My.Resources.Resources.Other
        Me.rbtUsers.Location = New System.Drawing.Point(132, 12)
        Me.rbtUsers.Name = "rbtUsers"
        Me.rbtUsers.Size = New System.Drawing.Size(57, 57)
        Me.rbtUsers.TabIndex = 2
        Me.rbtUsers.Text = "Users"
        Me.rbtUsers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtUsers.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.rbtUsers.UseVisualStyleBackColor = True
        '
        'Dashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 596)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdTasks)
        Me.Name = "Dashboard"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Dashboard"
        CType(Me.grdTasks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdTasks As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnProjects As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnTasks As System.Windows.Forms.RadioButton
    Friend WithEvents rbtUsers As System.Windows.Forms.RadioButton

End Class

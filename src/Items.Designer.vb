<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Items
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
        Me.grdItemsList = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        CType(Me.grdItemsList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdItemsList
        '
        Me.grdItemsList.AllowUserToAddRows = False
        Me.grdItemsList.AllowUserToDeleteRows = False
        Me.grdItemsList.AllowUserToResizeColumns = False
        Me.grdItemsList.AllowUserToResizeRows = False
        Me.grdItemsList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdItemsList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdItemsList.ColumnHeadersHeight = 26
        Me.grdItemsList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grdItemsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdItemsList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdItemsList.GridColor = System.Drawing.SystemColors.HotTrack
        Me.grdItemsList.Location = New System.Drawing.Point(0, 0)
        Me.grdItemsList.MultiSelect = False
        Me.grdItemsList.Name = "grdItemsList"
        Me.grdItemsList.ReadOnly = True
        Me.grdItemsList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.grdItemsList.RowHeadersVisible = False
        Me.grdItemsList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdItemsList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdItemsList.ShowCellErrors = False
        Me.grdItemsList.ShowCellToolTips = False
        Me.grdItemsList.ShowEditingIcon = False
        Me.grdItemsList.ShowRowErrors = False
        Me.grdItemsList.Size = New System.Drawing.Size(364, 135)
        Me.grdItemsList.TabIndex = 309
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(89, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(10, 23)
        Me.btnClose.TabIndex = 310
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Items
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(364, 135)
        Me.ControlBox = False
        Me.Controls.Add(Me.grdItemsList)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Items"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        CType(Me.grdItemsList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grdItemsList As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

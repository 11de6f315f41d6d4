<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZoneBin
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblProduct = New System.Windows.Forms.Label()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.lblWare = New System.Windows.Forms.Label()
        Me.cboWare = New System.Windows.Forms.ComboBox()
        Me.lblZone = New System.Windows.Forms.Label()
        Me.cboZone = New System.Windows.Forms.ComboBox()
        Me.lblBin = New System.Windows.Forms.Label()
        Me.cboBin = New System.Windows.Forms.ComboBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblProduct
        '
        Me.lblProduct.Location = New System.Drawing.Point(12, 9)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(436, 23)
        Me.lblProduct.TabIndex = 10
        Me.lblProduct.Text = ""
        Me.lblProduct.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grd
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.grd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Location = New System.Drawing.Point(12, 38)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.RowHeadersVisible = False
        Me.grd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd.Size = New System.Drawing.Size(436, 160)
        Me.grd.TabIndex = 0
        '
        'lblWare
        '
        Me.lblWare.Location = New System.Drawing.Point(12, 206)
        Me.lblWare.Name = "lblWare"
        Me.lblWare.Size = New System.Drawing.Size(70, 23)
        Me.lblWare.TabIndex = 11
        Me.lblWare.Text = "Warehouse"
        Me.lblWare.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboWare
        '
        Me.cboWare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWare.FormattingEnabled = True
        Me.cboWare.Location = New System.Drawing.Point(90, 207)
        Me.cboWare.Name = "cboWare"
        Me.cboWare.Size = New System.Drawing.Size(200, 21)
        Me.cboWare.TabIndex = 1
        '
        'lblZone
        '
        Me.lblZone.Location = New System.Drawing.Point(12, 233)
        Me.lblZone.Name = "lblZone"
        Me.lblZone.Size = New System.Drawing.Size(70, 23)
        Me.lblZone.TabIndex = 12
        Me.lblZone.Text = "Zone"
        Me.lblZone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboZone
        '
        Me.cboZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZone.FormattingEnabled = True
        Me.cboZone.Location = New System.Drawing.Point(90, 234)
        Me.cboZone.Name = "cboZone"
        Me.cboZone.Size = New System.Drawing.Size(200, 21)
        Me.cboZone.TabIndex = 2
        '
        'lblBin
        '
        Me.lblBin.Location = New System.Drawing.Point(12, 260)
        Me.lblBin.Name = "lblBin"
        Me.lblBin.Size = New System.Drawing.Size(70, 23)
        Me.lblBin.TabIndex = 13
        Me.lblBin.Text = "Bin"
        Me.lblBin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboBin
        '
        Me.cboBin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBin.FormattingEnabled = True
        Me.cboBin.Location = New System.Drawing.Point(90, 261)
        Me.cboBin.Name = "cboBin"
        Me.cboBin.Size = New System.Drawing.Size(200, 21)
        Me.cboBin.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Image = Global.Alvetra.My.Resources.Resources.Save
        Me.btnSave.Location = New System.Drawing.Point(90, 295)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(57, 57)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = Global.Alvetra.My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(391, 295)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ZoneBin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(460, 360)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cboBin)
        Me.Controls.Add(Me.lblBin)
        Me.Controls.Add(Me.cboZone)
        Me.Controls.Add(Me.lblZone)
        Me.Controls.Add(Me.cboWare)
        Me.Controls.Add(Me.lblWare)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.lblProduct)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "ZoneBin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zone and Bin"
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents grd As System.Windows.Forms.DataGridView
    Friend WithEvents lblWare As System.Windows.Forms.Label
    Friend WithEvents cboWare As System.Windows.Forms.ComboBox
    Friend WithEvents lblZone As System.Windows.Forms.Label
    Friend WithEvents cboZone As System.Windows.Forms.ComboBox
    Friend WithEvents lblBin As System.Windows.Forms.Label
    Friend WithEvents cboBin As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

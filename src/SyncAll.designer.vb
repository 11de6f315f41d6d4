Partial Class SyncAll
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SyncAll))
        Me.btnStartSynch = New System.Windows.Forms.Button
        Me.txtErrors = New System.Windows.Forms.TextBox
        Me.txtDone = New System.Windows.Forms.TextBox
        Me.btnTimer = New System.Windows.Forms.Button
        Me.SynchTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Nic = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NupMinutes = New System.Windows.Forms.NumericUpDown
        Me.btnSettings = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblServerDatabaseName = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListViewDone = New System.Windows.Forms.ListView
        Me.collsvID = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.colLsvText = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ckBxWithDelete = New System.Windows.Forms.CheckBox
        Me.NupSecounds = New System.Windows.Forms.NumericUpDown
        Me.lblHMS = New System.Windows.Forms.Label
        Me.NupHours = New System.Windows.Forms.NumericUpDown
        Me.nupSynchRecords = New System.Windows.Forms.NumericUpDown
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnStopSynch = New System.Windows.Forms.Button
        Me.lblCountingTables = New System.Windows.Forms.Label
        Me.ProgressBarSQLRows = New System.Windows.Forms.ProgressBar
        Me.ProgressBarSQLTables = New System.Windows.Forms.ProgressBar
        Me.lblCountingRows = New System.Windows.Forms.Label
        Me.btnViewDetails = New System.Windows.Forms.Button
        Me.lblTableSynch = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.NupMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NupSecounds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NupHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupSynchRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnStartSynch
        '
        Me.btnStartSynch.Image = My.Resources.Resources.Synch
        Me.btnStartSynch.Location = New System.Drawing.Point(68, 62)
        Me.btnStartSynch.Name = "btnStartSynch"
        Me.btnStartSynch.Size = New System.Drawing.Size(57, 57)
        Me.btnStartSynch.TabIndex = 0
        Me.btnStartSynch.Text = "&Synch."
        Me.btnStartSynch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStartSynch.UseVisualStyleBackColor = True
        '
        'txtErrors
        '
        Me.txtErrors.BackColor = System.Drawing.SystemColors.Window
        Me.txtErrors.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtErrors.ForeColor = System.Drawing.Color.Red
        Me.txtErrors.Location = New System.Drawing.Point(5, 341)
        Me.txtErrors.MaxLength = 1000000000
        Me.txtErrors.Multiline = True
        Me.txtErrors.Name = "txtErrors"
        Me.txtErrors.ReadOnly = True
        Me.txtErrors.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtErrors.Size = New System.Drawing.Size(540, 99)
        Me.txtErrors.TabIndex = 295
        Me.txtErrors.Visible = False
        '
        'txtDone
        '
        Me.txtDone.BackColor = System.Drawing.SystemColors.Window
        Me.txtDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDone.ForeColor = System.Drawing.Color.Blue
        Me.txtDone.Location = New System.Drawing.Point(5, 251)
        Me.txtDone.MaxLength = 1000000000
        Me.txtDone.Multiline = True
        Me.txtDone.Name = "txtDone"
        Me.txtDone.ReadOnly = True
        Me.txtDone.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDone.Size = New System.Drawing.Size(540, 83)
        Me.txtDone.TabIndex = 294
        Me.txtDone.Visible = False
        '
        'btnTimer
        '
        Me.btnTimer.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnTimer.Image = My.Resources.Resources.CLOCK06
        Me.btnTimer.Location = New System.Drawing.Point(299, 46)
        Me.btnTimer.Name = "btnTimer"
        Me.btnTimer.Size = New System.Drawing.Size(88, 73)
        Me.btnTimer.TabIndex = 297
        Me.btnTimer.Tag = "0"
        Me.btnTimer.Text = "Timer is OFF"
        Me.btnTimer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnTimer.UseVisualStyleBackColor = True
        '
        'SynchTimer
        '
        Me.SynchTimer.Enabled = True
        Me.SynchTimer.Interval = 1000
        '
        'Nic
        '
        Me.Nic.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.Nic.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Nic.Icon = CType(resources.GetObject("Nic.Icon"), System.Drawing.Icon)
        Me.Nic.Text = "Data Synchronization"
        Me.Nic.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowToolStripMenuItem, Me.HideToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(104, 70)
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ShowToolStripMenuItem.Text = "&Show"
        '
        'HideToolStripMenuItem
        '
        Me.HideToolStripMenuItem.Name = "HideToolStripMenuItem"
        Me.HideToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.HideToolStripMenuItem.Text = "&Hide"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'NupMinutes
        '
        Me.NupMinutes.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.NupMinutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NupMinutes.Location = New System.Drawing.Point(194, 90)
        Me.NupMinutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NupMinutes.Name = "NupMinutes"
        Me.NupMinutes.Size = New System.Drawing.Size(50, 27)
        Me.NupMinutes.TabIndex = 299
        Me.NupMinutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSettings
        '
        Me.btnSettings.Image = My.Resources.Resources.Settings
        Me.btnSettings.Location = New System.Drawing.Point(5, 62)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(57, 57)
        Me.btnSettings.TabIndex = 301
        Me.btnSettings.Text = "Set&tings"
        Me.btnSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(531, 62)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 302
        Me.btnClose.Tag = "0"
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(183, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(219, 27)
        Me.lblTitle.TabIndex = 308
        Me.lblTitle.Text = "Data Synchronization"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(588, 30)
        Me.Panel1.TabIndex = 309
        '
        'lblServerDatabaseName
        '
        Me.lblServerDatabaseName.AutoSize = True
        Me.lblServerDatabaseName.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServerDatabaseName.ForeColor = System.Drawing.Color.Red
        Me.lblServerDatabaseName.Location = New System.Drawing.Point(398, 33)
        Me.lblServerDatabaseName.Name = "lblServerDatabaseName"
        Me.lblServerDatabaseName.Size = New System.Drawing.Size(80, 13)
        Me.lblServerDatabaseName.TabIndex = 309
        Me.lblServerDatabaseName.Text = "ServerDBName"
        Me.lblServerDatabaseName.Visible = False
        '
        'lblTime
        '
        Me.lblTime.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblTime.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblTime.Location = New System.Drawing.Point(198, 32)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTime.Size = New System.Drawing.Size(194, 13)
        Me.lblTime.TabIndex = 322
        Me.lblTime.Text = "Date and Time"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(1, 222)
        Me.ProgressBar1.Maximum = 4
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(588, 15)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 310
        Me.ProgressBar1.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(142, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 17)
        Me.Label2.TabIndex = 311
        Me.Label2.Text = "Synchronize Data Every"
        '
        'ListViewDone
        '
        Me.ListViewDone.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewDone.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.collsvID, Me.colLsvText})
        Me.ListViewDone.FullRowSelect = True
        Me.ListViewDone.GridLines = True
        Me.ListViewDone.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewDone.HideSelection = False
        Me.ListViewDone.Location = New System.Drawing.Point(1, 177)
        Me.ListViewDone.Margin = New System.Windows.Forms.Padding(4)
        Me.ListViewDone.MultiSelect = False
        Me.ListViewDone.Name = "ListViewDone"
        Me.ListViewDone.ShowItemToolTips = True
        Me.ListViewDone.Size = New System.Drawing.Size(588, 293)
        Me.ListViewDone.TabIndex = 314
        Me.ListViewDone.UseCompatibleStateImageBehavior = False
        Me.ListViewDone.View = System.Windows.Forms.View.Details
        '
        'collsvID
        '
        Me.collsvID.Text = "ID"
        Me.collsvID.Width = 0
        '
        'colLsvText
        '
        Me.colLsvText.Text = "Text"
        Me.colLsvText.Width = 1500
        '
        'ckBxWithDelete
        '
        Me.ckBxWithDelete.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ckBxWithDelete.AutoSize = True
        Me.ckBxWithDelete.Checked = True
        Me.ckBxWithDelete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckBxWithDelete.Location = New System.Drawing.Point(5, 35)
        Me.ckBxWithDelete.Name = "ckBxWithDelete"
        Me.ckBxWithDelete.Size = New System.Drawing.Size(82, 17)
        Me.ckBxWithDelete.TabIndex = 315
        Me.ckBxWithDelete.Text = "With Delete"
        Me.ckBxWithDelete.UseVisualStyleBackColor = True
        Me.ckBxWithDelete.Visible = False
        '
        'NupSecounds
        '
        Me.NupSecounds.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.NupSecounds.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NupSecounds.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NupSecounds.Location = New System.Drawing.Point(246, 90)
        Me.NupSecounds.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NupSecounds.Name = "NupSecounds"
        Me.NupSecounds.Size = New System.Drawing.Size(50, 27)
        Me.NupSecounds.TabIndex = 317
        Me.NupSecounds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHMS
        '
        Me.lblHMS.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblHMS.AutoSize = True
        Me.lblHMS.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHMS.Location = New System.Drawing.Point(141, 72)
        Me.lblHMS.Name = "lblHMS"
        Me.lblHMS.Size = New System.Drawing.Size(161, 16)
        Me.lblHMS.TabIndex = 319
        Me.lblHMS.Text = "hours     Minutes  Seconds"
        '
        'NupHours
        '
        Me.NupHours.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.NupHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NupHours.Location = New System.Drawing.Point(142, 90)
        Me.NupHours.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NupHours.Name = "NupHours"
        Me.NupHours.Size = New System.Drawing.Size(50, 27)
        Me.NupHours.TabIndex = 320
        Me.NupHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nupSynchRecords
        '
        Me.nupSynchRecords.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.nupSynchRecords.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nupSynchRecords.Location = New System.Drawing.Point(144, 34)
        Me.nupSynchRecords.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nupSynchRecords.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nupSynchRecords.Name = "nupSynchRecords"
        Me.nupSynchRecords.Size = New System.Drawing.Size(45, 20)
        Me.nupSynchRecords.TabIndex = 321
        Me.nupSynchRecords.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupSynchRecords.ThousandsSeparator = True
        Me.nupSynchRecords.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nupSynchRecords.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'btnStopSynch
        '
        Me.btnStopSynch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStopSynch.Image = My.Resources.Resources._Exit
        Me.btnStopSynch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnStopSynch.Location = New System.Drawing.Point(405, 62)
        Me.btnStopSynch.Name = "btnStopSynch"
        Me.btnStopSynch.Size = New System.Drawing.Size(57, 57)
        Me.btnStopSynch.TabIndex = 316
        Me.btnStopSynch.Text = "Sto&p"
        Me.btnStopSynch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStopSynch.UseVisualStyleBackColor = True
        Me.btnStopSynch.Visible = False
        '
        'lblCountingTables
        '
        Me.lblCountingTables.Location = New System.Drawing.Point(277, 122)
        Me.lblCountingTables.Name = "lblCountingTables"
        Me.lblCountingTables.Size = New System.Drawing.Size(36, 13)
        Me.lblCountingTables.TabIndex = 326
        Me.lblCountingTables.Text = "0/100"
        '
        'ProgressBarSQLRows
        '
        Me.ProgressBarSQLRows.Location = New System.Drawing.Point(2, 162)
        Me.ProgressBarSQLRows.Name = "ProgressBarSQLRows"
        Me.ProgressBarSQLRows.Size = New System.Drawing.Size(587, 12)
        Me.ProgressBarSQLRows.Step = 1
        Me.ProgressBarSQLRows.TabIndex = 325
        '
        'ProgressBarSQLTables
        '
        Me.ProgressBarSQLTables.Location = New System.Drawing.Point(2, 135)
        Me.ProgressBarSQLTables.Name = "ProgressBarSQLTables"
        Me.ProgressBarSQLTables.Size = New System.Drawing.Size(587, 12)
        Me.ProgressBarSQLTables.Step = 1
        Me.ProgressBarSQLTables.TabIndex = 324
        '
        'lblCountingRows
        '
        Me.lblCountingRows.AutoSize = True
        Me.lblCountingRows.Location = New System.Drawing.Point(277, 150)
        Me.lblCountingRows.Name = "lblCountingRows"
        Me.lblCountingRows.Size = New System.Drawing.Size(36, 13)
        Me.lblCountingRows.TabIndex = 323
        Me.lblCountingRows.Text = "0/100"
        '
        'btnViewDetails
        '
        Me.btnViewDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnViewDetails.Image = My.Resources.Resources.ViewSettings
        Me.btnViewDetails.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnViewDetails.Location = New System.Drawing.Point(468, 62)
        Me.btnViewDetails.Name = "btnViewDetails"
        Me.btnViewDetails.Size = New System.Drawing.Size(57, 57)
        Me.btnViewDetails.TabIndex = 327
        Me.btnViewDetails.Text = "Details"
        Me.btnViewDetails.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewDetails.UseVisualStyleBackColor = True
        '
        'lblTableSynch
        '
        Me.lblTableSynch.AutoSize = True
        Me.lblTableSynch.Location = New System.Drawing.Point(1, 147)
        Me.lblTableSynch.Name = "lblTableSynch"
        Me.lblTableSynch.Size = New System.Drawing.Size(97, 13)
        Me.lblTableSynch.TabIndex = 328
        Me.lblTableSynch.Text = "Table is updating..."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(494, 34)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 329
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SyncAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 470)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblTableSynch)
        Me.Controls.Add(Me.btnViewDetails)
        Me.Controls.Add(Me.lblCountingTables)
        Me.Controls.Add(Me.ProgressBarSQLRows)
        Me.Controls.Add(Me.ProgressBarSQLTables)
        Me.Controls.Add(Me.lblCountingRows)
        Me.Controls.Add(Me.btnTimer)
        Me.Controls.Add(Me.lblServerDatabaseName)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.NupSecounds)
        Me.Controls.Add(Me.NupHours)
        Me.Controls.Add(Me.nupSynchRecords)
        Me.Controls.Add(Me.ListViewDone)
        Me.Controls.Add(Me.lblHMS)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ckBxWithDelete)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.txtErrors)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnStopSynch)
        Me.Controls.Add(Me.txtDone)
        Me.Controls.Add(Me.NupMinutes)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.btnStartSynch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "SyncAll"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Synchronize"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.NupMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NupSecounds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NupHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupSynchRecords, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnStartSynch As System.Windows.Forms.Button
    Friend WithEvents txtErrors As System.Windows.Forms.TextBox
    Friend WithEvents txtDone As System.Windows.Forms.TextBox
    Friend WithEvents btnTimer As System.Windows.Forms.Button
    Friend WithEvents SynchTimer As System.Windows.Forms.Timer
    Friend WithEvents Nic As System.Windows.Forms.NotifyIcon
    Friend WithEvents NupMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class

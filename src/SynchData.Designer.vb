<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SynchData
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SynchData))
        Me.collsvID = New System.Windows.Forms.ColumnHeader
        Me.colLsvText = New System.Windows.Forms.ColumnHeader
        Me.lblCountingTables = New System.Windows.Forms.Label
        Me.lblTableSynch = New System.Windows.Forms.Label
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.btnHide = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBarSQLRows = New System.Windows.Forms.ProgressBar
        Me.ProgressBarSQLTables = New System.Windows.Forms.ProgressBar
        Me.lblCountingRows = New System.Windows.Forms.Label
        Me.lblTime = New System.Windows.Forms.Label
        Me.NupSecounds = New System.Windows.Forms.NumericUpDown
        Me.NupHours = New System.Windows.Forms.NumericUpDown
        Me.nupSynchRecords = New System.Windows.Forms.NumericUpDown
        Me.ListViewDone = New System.Windows.Forms.ListView
        Me.lblHMS = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnStopSynch = New System.Windows.Forms.Button
        Me.SynchTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NupMinutes = New System.Windows.Forms.NumericUpDown
        Me.btnStartSynch = New System.Windows.Forms.Button
        Me.btnSettings = New System.Windows.Forms.Button
        Me.Nic = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.lblNextTansfer = New System.Windows.Forms.Label
        CType(Me.NupSecounds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NupHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupSynchRecords, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NupMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'lblCountingTables
        '
        Me.lblCountingTables.AutoSize = True
        Me.lblCountingTables.Location = New System.Drawing.Point(279, 77)
        Me.lblCountingTables.Name = "lblCountingTables"
        Me.lblCountingTables.Size = New System.Drawing.Size(36, 13)
        Me.lblCountingTables.TabIndex = 352
        Me.lblCountingTables.Text = "0/100"
        '
        'lblTableSynch
        '
        Me.lblTableSynch.AutoSize = True
        Me.lblTableSynch.Location = New System.Drawing.Point(3, 102)
        Me.lblTableSynch.Name = "lblTableSynch"
        Me.lblTableSynch.Size = New System.Drawing.Size(97, 13)
        Me.lblTableSynch.TabIndex = 354
        Me.lblTableSynch.Text = "Table is updating..."
        '
        'BackgroundWorker1
        '
        '
        'btnHide
        '
        Me.btnHide.Image = My.Resources.Resources.Minimize
        Me.btnHide.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnHide.Location = New System.Drawing.Point(470, 4)
        Me.btnHide.Name = "btnHide"
        Me.btnHide.Size = New System.Drawing.Size(57, 57)
        Me.btnHide.TabIndex = 353
        Me.btnHide.Text = "Hide"
        Me.btnHide.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnHide.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'ProgressBarSQLRows
        '
        Me.ProgressBarSQLRows.Location = New System.Drawing.Point(4, 117)
        Me.ProgressBarSQLRows.Name = "ProgressBarSQLRows"
        Me.ProgressBarSQLRows.Size = New System.Drawing.Size(587, 12)
        Me.ProgressBarSQLRows.Step = 1
        Me.ProgressBarSQLRows.TabIndex = 351
        '
        'ProgressBarSQLTables
        '
        Me.ProgressBarSQLTables.Location = New System.Drawing.Point(4, 90)
        Me.ProgressBarSQLTables.Name = "ProgressBarSQLTables"
        Me.ProgressBarSQLTables.Size = New System.Drawing.Size(587, 12)
        Me.ProgressBarSQLTables.Step = 1
        Me.ProgressBarSQLTables.TabIndex = 350
        '
        'lblCountingRows
        '
        Me.lblCountingRows.AutoSize = True
        Me.lblCountingRows.Location = New System.Drawing.Point(279, 105)
        Me.lblCountingRows.Name = "lblCountingRows"
        Me.lblCountingRows.Size = New System.Drawing.Size(36, 13)
        Me.lblCountingRows.TabIndex = 349
        Me.lblCountingRows.Text = "0/100"
        '
        'lblTime
        '
        Me.lblTime.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblTime.Location = New System.Drawing.Point(367, 74)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(221, 13)
        Me.lblTime.TabIndex = 348
        Me.lblTime.Text = "Date and Time"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NupSecounds
        '
        Me.NupSecounds.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NupSecounds.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NupSecounds.Location = New System.Drawing.Point(333, 42)
        Me.NupSecounds.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NupSecounds.Name = "NupSecounds"
        Me.NupSecounds.Size = New System.Drawing.Size(53, 27)
        Me.NupSecounds.TabIndex = 344
        Me.NupSecounds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NupHours
        '
        Me.NupHours.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NupHours.Location = New System.Drawing.Point(167, 42)
        Me.NupHours.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NupHours.Name = "NupHours"
        Me.NupHours.Size = New System.Drawing.Size(53, 27)
        Me.NupHours.TabIndex = 346
        Me.NupHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nupSynchRecords
        '
        Me.nupSynchRecords.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nupSynchRecords.Location = New System.Drawing.Point(165, 4)
        Me.nupSynchRecords.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nupSynchRecords.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nupSynchRecords.Name = "nupSynchRecords"
        Me.nupSynchRecords.ReadOnly = True
        Me.nupSynchRecords.Size = New System.Drawing.Size(48, 20)
        Me.nupSynchRecords.TabIndex = 347
        Me.nupSynchRecords.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupSynchRecords.ThousandsSeparator = True
        Me.nupSynchRecords.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'ListViewDone
        '
        Me.ListViewDone.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.collsvID, Me.colLsvText})
        Me.ListViewDone.FullRowSelect = True
        Me.ListViewDone.GridLines = True
        Me.ListViewDone.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewDone.HideSelection = False
        Me.ListViewDone.Location = New System.Drawing.Point(3, 132)
        Me.ListViewDone.Margin = New System.Windows.Forms.Padding(4)
        Me.ListViewDone.MultiSelect = False
        Me.ListViewDone.Name = "ListViewDone"
        Me.ListViewDone.ShowItemToolTips = True
        Me.ListViewDone.Size = New System.Drawing.Size(588, 348)
        Me.ListViewDone.TabIndex = 341
        Me.ListViewDone.UseCompatibleStateImageBehavior = False
        Me.ListViewDone.View = System.Windows.Forms.View.Details
        '
        'lblHMS
        '
        Me.lblHMS.AutoSize = True
        Me.lblHMS.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHMS.Location = New System.Drawing.Point(171, 24)
        Me.lblHMS.Name = "lblHMS"
        Me.lblHMS.Size = New System.Drawing.Size(219, 16)
        Me.lblHMS.TabIndex = 345
        Me.lblHMS.Text = "Hours            Minutes         Seconds"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(215, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 16)
        Me.Label2.TabIndex = 340
        Me.Label2.Text = "Records Send / Receive Every"
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(533, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 336
        Me.btnClose.Tag = "0"
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnStopSynch
        '
        Me.btnStopSynch.Enabled = False
        Me.btnStopSynch.Image = My.Resources.Resources.ExitFile
        Me.btnStopSynch.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnStopSynch.Location = New System.Drawing.Point(69, 4)
        Me.btnStopSynch.Name = "btnStopSynch"
        Me.btnStopSynch.Size = New System.Drawing.Size(57, 57)
        Me.btnStopSynch.TabIndex = 343
        Me.btnStopSynch.Tag = "0"
        Me.btnStopSynch.Text = "Sto&p"
        Me.btnStopSynch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStopSynch.UseVisualStyleBackColor = True
        '
        'SynchTimer
        '
        Me.SynchTimer.Enabled = True
        Me.SynchTimer.Interval = 1000
        '
        'NupMinutes
        '
        Me.NupMinutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NupMinutes.Location = New System.Drawing.Point(247, 42)
        Me.NupMinutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NupMinutes.Name = "NupMinutes"
        Me.NupMinutes.Size = New System.Drawing.Size(53, 27)
        Me.NupMinutes.TabIndex = 334
        Me.NupMinutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnStartSynch
        '
        Me.btnStartSynch.Image = My.Resources.Resources.Synch
        Me.btnStartSynch.Location = New System.Drawing.Point(6, 4)
        Me.btnStartSynch.Name = "btnStartSynch"
        Me.btnStartSynch.Size = New System.Drawing.Size(57, 57)
        Me.btnStartSynch.TabIndex = 330
        Me.btnStartSynch.Text = "&Synch."
        Me.btnStartSynch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStartSynch.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Image = My.Resources.Resources.Settings
        Me.btnSettings.Location = New System.Drawing.Point(407, 4)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(57, 57)
        Me.btnSettings.TabIndex = 335
        Me.btnSettings.Text = "Set&tings"
        Me.btnSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'Nic
        '
        Me.Nic.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.Nic.Icon = CType(resources.GetObject("Nic.Icon"), System.Drawing.Icon)
        Me.Nic.Text = "Data Send/Receive"
        Me.Nic.Visible = True
        '
        'lblNextTansfer
        '
        Me.lblNextTansfer.AutoSize = True
        Me.lblNextTansfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNextTansfer.ForeColor = System.Drawing.Color.Red
        Me.lblNextTansfer.Location = New System.Drawing.Point(6, 74)
        Me.lblNextTansfer.Name = "lblNextTansfer"
        Me.lblNextTansfer.Size = New System.Drawing.Size(79, 13)
        Me.lblNextTansfer.TabIndex = 355
        Me.lblNextTansfer.Text = "Next Transfer in"
        '
        'SynchData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 482)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNextTansfer)
        Me.Controls.Add(Me.lblCountingTables)
        Me.Controls.Add(Me.lblTableSynch)
        Me.Controls.Add(Me.btnHide)
        Me.Controls.Add(Me.ProgressBarSQLRows)
        Me.Controls.Add(Me.ProgressBarSQLTables)
        Me.Controls.Add(Me.lblCountingRows)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.NupSecounds)
        Me.Controls.Add(Me.NupHours)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.lblHMS)
        Me.Controls.Add(Me.btnStopSynch)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NupMinutes)
        Me.Controls.Add(Me.btnStartSynch)
        Me.Controls.Add(Me.ListViewDone)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.nupSynchRecords)
        Me.Name = "SynchData"
        Me.Text = "Send / Receive Data"
        CType(Me.NupSecounds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NupHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupSynchRecords, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NupMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents collsvID As System.Windows.Forms.ColumnHeader
    Friend WithEvents colLsvText As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblCountingTables As System.Windows.Forms.Label
    Friend WithEvents lblTableSynch As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnHide As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBarSQLRows As System.Windows.Forms.ProgressBar
    Friend WithEvents ProgressBarSQLTables As System.Windows.Forms.ProgressBar
    Friend WithEvents lblCountingRows As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents NupSecounds As System.Windows.Forms.NumericUpDown
    Friend WithEvents NupHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupSynchRecords As System.Windows.Forms.NumericUpDown
    Friend WithEvents ListViewDone As System.Windows.Forms.ListView
    Friend WithEvents lblHMS As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnStopSynch As System.Windows.Forms.Button
    Friend WithEvents SynchTimer As System.Windows.Forms.Timer
    Friend WithEvents NupMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnStartSynch As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents Nic As System.Windows.Forms.NotifyIcon
    Friend WithEvents lblNextTansfer As System.Windows.Forms.Label
End Class

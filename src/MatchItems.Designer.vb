<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MatchItems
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
        Me.grdStockMOPH = New System.Windows.Forms.DataGridView()
        Me.btnStartMatching = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.ckCode = New System.Windows.Forms.CheckBox()
        Me.ckPrice = New System.Windows.Forms.CheckBox()
        Me.ckRegistrationNumber = New System.Windows.Forms.CheckBox()
        Me.ckAgent = New System.Windows.Forms.CheckBox()
        Me.ckManufacturer = New System.Windows.Forms.CheckBox()
        Me.ckCountry = New System.Windows.Forms.CheckBox()
        Me.lblTotalItemsMOPH = New System.Windows.Forms.Label()
        Me.lblTotalItems = New System.Windows.Forms.Label()
        Me.btnChangePrices = New System.Windows.Forms.Button()
        Me.btnImportMOPHList = New System.Windows.Forms.Button()
        Me.btnUpdateList = New System.Windows.Forms.Button()
        Me.btnViewListTemp = New System.Windows.Forms.Button()
        CType(Me.grdStockMOPH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'grdStockMOPH
        '
        Me.grdStockMOPH.AllowUserToAddRows = False
        Me.grdStockMOPH.AllowUserToDeleteRows = False
        Me.grdStockMOPH.AllowUserToResizeRows = False
        Me.grdStockMOPH.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdStockMOPH.Location = New System.Drawing.Point(2, 62)
        Me.grdStockMOPH.MultiSelect = False
        Me.grdStockMOPH.Name = "grdStockMOPH"
        Me.grdStockMOPH.ReadOnly = True
        Me.grdStockMOPH.RowHeadersVisible = False
        Me.grdStockMOPH.Size = New System.Drawing.Size(1090, 438)
        Me.grdStockMOPH.TabIndex = 0
        '
        'btnStartMatching
        '
        Me.btnStartMatching.ForeColor = System.Drawing.Color.Blue
        Me.btnStartMatching.Image = My.Resources.Resources._Auto
        Me.btnStartMatching.Location = New System.Drawing.Point(5, 569)
        Me.btnStartMatching.Name = "btnStartMatching"
        Me.btnStartMatching.Size = New System.Drawing.Size(85, 57)
        Me.btnStartMatching.TabIndex = 2
        Me.btnStartMatching.Text = "Start Auto Link"
        Me.btnStartMatching.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStartMatching.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.ForeColor = System.Drawing.Color.Red
        Me.btnStop.Image = My.Resources.Resources._Exit
        Me.btnStop.Location = New System.Drawing.Point(95, 569)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(57, 57)
        Me.btnStop.TabIndex = 3
        Me.btnStop.Text = "Stop"
        Me.btnStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnStop.UseVisualStyleBackColor = True
        Me.btnStop.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(2, 524)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1090, 23)
        Me.ProgressBar1.TabIndex = 4
        Me.ProgressBar1.Visible = False
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblProgress.Location = New System.Drawing.Point(529, 530)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(36, 13)
        Me.lblProgress.TabIndex = 5
        Me.lblProgress.Text = "0/100"
        Me.lblProgress.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Controls.Add(Me.lblTitle)
        Me.Panel7.Location = New System.Drawing.Point(1, 1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1091, 30)
        Me.Panel7.TabIndex = 503
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(459, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(169, 22)
        Me.lblTitle.TabIndex = 196
        Me.lblTitle.Text = "MOPH Drugs List"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(1031, 569)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 514
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(43, 37)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(176, 20)
        Me.txtSearch.TabIndex = 515
        '
        'lblSearch
        '
        Me.lblSearch.AutoSize = True
        Me.lblSearch.Location = New System.Drawing.Point(3, 40)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(41, 13)
        Me.lblSearch.TabIndex = 517
        Me.lblSearch.Text = "Search"
        '
        'ckCode
        '
        Me.ckCode.AutoSize = True
        Me.ckCode.Location = New System.Drawing.Point(247, 39)
        Me.ckCode.Name = "ckCode"
        Me.ckCode.Size = New System.Drawing.Size(51, 17)
        Me.ckCode.TabIndex = 518
        Me.ckCode.Text = "Code"
        Me.ckCode.UseVisualStyleBackColor = True
        '
        'ckPrice
        '
        Me.ckPrice.AutoSize = True
        Me.ckPrice.Checked = True
        Me.ckPrice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPrice.Location = New System.Drawing.Point(434, 40)
        Me.ckPrice.Name = "ckPrice"
        Me.ckPrice.Size = New System.Drawing.Size(50, 17)
        Me.ckPrice.TabIndex = 519
        Me.ckPrice.Text = "Price"
        Me.ckPrice.UseVisualStyleBackColor = True
        '
        'ckRegistrationNumber
        '
        Me.ckRegistrationNumber.AutoSize = True
        Me.ckRegistrationNumber.Location = New System.Drawing.Point(304, 39)
        Me.ckRegistrationNumber.Name = "ckRegistrationNumber"
        Me.ckRegistrationNumber.Size = New System.Drawing.Size(120, 17)
        Me.ckRegistrationNumber.TabIndex = 520
        Me.ckRegistrationNumber.Text = "Registration number"
        Me.ckRegistrationNumber.UseVisualStyleBackColor = True
        '
        'ckAgent
        '
        Me.ckAgent.AutoSize = True
        Me.ckAgent.Location = New System.Drawing.Point(493, 40)
        Me.ckAgent.Name = "ckAgent"
        Me.ckAgent.Size = New System.Drawing.Size(54, 17)
        Me.ckAgent.TabIndex = 521
        Me.ckAgent.Text = "Agent"
        Me.ckAgent.UseVisualStyleBackColor = True
        '
        'ckManufacturer
        '
        Me.ckManufacturer.AutoSize = True
        Me.ckManufacturer.Location = New System.Drawing.Point(553, 40)
        Me.ckManufacturer.Name = "ckManufacturer"
        Me.ckManufacturer.Size = New System.Drawing.Size(89, 17)
        Me.ckManufacturer.TabIndex = 522
        Me.ckManufacturer.Text = "Manufacturer"
        Me.ckManufacturer.UseVisualStyleBackColor = True
        '
        'ckCountry
        '
        Me.ckCountry.AutoSize = True
        Me.ckCountry.Location = New System.Drawing.Point(653, 40)
        Me.ckCountry.Name = "ckCountry"
        Me.ckCountry.Size = New System.Drawing.Size(62, 17)
        Me.ckCountry.TabIndex = 523
        Me.ckCountry.Text = "Country"
        Me.ckCountry.UseVisualStyleBackColor = True
        '
        'lblTotalItemsMOPH
        '
        Me.lblTotalItemsMOPH.AutoSize = True
        Me.lblTotalItemsMOPH.Location = New System.Drawing.Point(7, 504)
        Me.lblTotalItemsMOPH.Name = "lblTotalItemsMOPH"
        Me.lblTotalItemsMOPH.Size = New System.Drawing.Size(44, 13)
        Me.lblTotalItemsMOPH.TabIndex = 524
        Me.lblTotalItemsMOPH.Text = "Items: 0"
        '
        'lblTotalItems
        '
        Me.lblTotalItems.AutoSize = True
        Me.lblTotalItems.Location = New System.Drawing.Point(558, 504)
        Me.lblTotalItems.Name = "lblTotalItems"
        Me.lblTotalItems.Size = New System.Drawing.Size(44, 13)
        Me.lblTotalItems.TabIndex = 525
        Me.lblTotalItems.Text = "Items: 0"
        '
        'btnChangePrices
        '
        Me.btnChangePrices.ForeColor = System.Drawing.Color.Red
        Me.btnChangePrices.Image = My.Resources.Resources.Comm
        Me.btnChangePrices.Location = New System.Drawing.Point(503, 567)
        Me.btnChangePrices.Name = "btnChangePrices"
        Me.btnChangePrices.Size = New System.Drawing.Size(87, 57)
        Me.btnChangePrices.TabIndex = 526
        Me.btnChangePrices.Text = "Change Prices"
        Me.btnChangePrices.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnChangePrices.UseVisualStyleBackColor = True
        '
        'btnImportMOPHList
        '
        Me.btnImportMOPHList.ForeColor = System.Drawing.Color.Blue
        Me.btnImportMOPHList.Image = My.Resources.Resources.BKUpDisk
        Me.btnImportMOPHList.Location = New System.Drawing.Point(649, 560)
        Me.btnImportMOPHList.Name = "btnImportMOPHList"
        Me.btnImportMOPHList.Size = New System.Drawing.Size(104, 64)
        Me.btnImportMOPHList.TabIndex = 527
        Me.btnImportMOPHList.Text = "Import MOPH List"
        Me.btnImportMOPHList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnImportMOPHList.UseVisualStyleBackColor = True
        Me.btnImportMOPHList.Visible = False
        '
        'btnUpdateList
        '
        Me.btnUpdateList.ForeColor = System.Drawing.Color.Blue
        Me.btnUpdateList.Image = My.Resources.Resources.Confirm
        Me.btnUpdateList.Location = New System.Drawing.Point(863, 560)
        Me.btnUpdateList.Name = "btnUpdateList"
        Me.btnUpdateList.Size = New System.Drawing.Size(74, 64)
        Me.btnUpdateList.TabIndex = 529
        Me.btnUpdateList.Text = "Update List"
        Me.btnUpdateList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnUpdateList.UseVisualStyleBackColor = True
        Me.btnUpdateList.Visible = False
        '
        'btnViewListTemp
        '
        Me.btnViewListTemp.ForeColor = System.Drawing.Color.Blue
        Me.btnViewListTemp.Image = My.Resources.Resources.View
        Me.btnViewListTemp.Location = New System.Drawing.Point(759, 560)
        Me.btnViewListTemp.Name = "btnViewListTemp"
        Me.btnViewListTemp.Size = New System.Drawing.Size(98, 64)
        Me.btnViewListTemp.TabIndex = 530
        Me.btnViewListTemp.Text = "View List Temp"
        Me.btnViewListTemp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewListTemp.UseVisualStyleBackColor = True
        Me.btnViewListTemp.Visible = False
        '
        'MatchItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1094, 629)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnViewListTemp)
        Me.Controls.Add(Me.btnUpdateList)
        Me.Controls.Add(Me.btnImportMOPHList)
        Me.Controls.Add(Me.btnChangePrices)
        Me.Controls.Add(Me.lblTotalItems)
        Me.Controls.Add(Me.lblTotalItemsMOPH)
        Me.Controls.Add(Me.ckCountry)
        Me.Controls.Add(Me.ckManufacturer)
        Me.Controls.Add(Me.ckAgent)
        Me.Controls.Add(Me.ckRegistrationNumber)
        Me.Controls.Add(Me.ckPrice)
        Me.Controls.Add(Me.ckCode)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnStop)
        Me.Controls.Add(Me.btnStartMatching)
        Me.Controls.Add(Me.grdStockMOPH)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "MatchItems"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.grdStockMOPH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdStockMOPH As System.Windows.Forms.DataGridView
    Friend WithEvents btnStartMatching As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents ckCode As System.Windows.Forms.CheckBox
    Friend WithEvents ckPrice As System.Windows.Forms.CheckBox
    Friend WithEvents ckRegistrationNumber As System.Windows.Forms.CheckBox
    Friend WithEvents ckAgent As System.Windows.Forms.CheckBox
    Friend WithEvents ckManufacturer As System.Windows.Forms.CheckBox
    Friend WithEvents ckCountry As System.Windows.Forms.CheckBox
    Friend WithEvents lblTotalItemsMOPH As System.Windows.Forms.Label
    Friend WithEvents lblTotalItems As System.Windows.Forms.Label
    Friend WithEvents btnChangePrices As System.Windows.Forms.Button
    Friend WithEvents btnImportMOPHList As System.Windows.Forms.Button
    Friend WithEvents btnUpdateList As System.Windows.Forms.Button
    Friend WithEvents btnViewListTemp As System.Windows.Forms.Button
End Class

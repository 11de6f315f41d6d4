Partial Class EventSetup
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControlCreateEvents = New System.Windows.Forms.TabControl
        Me.TabPageCreateEvents = New System.Windows.Forms.TabPage
        Me.lblEventName = New System.Windows.Forms.Label
        Me.cboEvents = New System.Windows.Forms.ComboBox
        Me.txtEventName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtEventDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEventTime = New System.Windows.Forms.DateTimePicker
        Me.lblSaveImage = New System.Windows.Forms.Label
        Me.txtImagePath = New System.Windows.Forms.TextBox
        Me.cboEventLayout = New System.Windows.Forms.ComboBox
        Me.btnCreateLayout = New System.Windows.Forms.Button
        Me.txtId = New System.Windows.Forms.TextBox
        Me.GroupBoxReserved = New System.Windows.Forms.GroupBox
        Me.RbtnReserved = New System.Windows.Forms.RadioButton
        Me.RbtnGA = New System.Windows.Forms.RadioButton
        Me.RbtnBoth = New System.Windows.Forms.RadioButton
        Me.GroupBoxTicket = New System.Windows.Forms.GroupBox
        Me.ckBxUseNumbering = New System.Windows.Forms.CheckBox
        Me.lblStartNumber = New System.Windows.Forms.Label
        Me.txtStartNumber = New System.Windows.Forms.TextBox
        Me.lblEndNumber = New System.Windows.Forms.Label
        Me.txtEndNumber = New System.Windows.Forms.TextBox
        Me.lblCalculateNumbering = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtTotalTickets = New System.Windows.Forms.TextBox
        Me.lblCalculateTotalTickets = New System.Windows.Forms.Label
        Me.grdNewEventsInfo = New System.Windows.Forms.DataGridView
        Me.TabPageSeries = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.grdEvents = New System.Windows.Forms.DataGridView
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TabPageTickets = New System.Windows.Forms.TabPage
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtTicketName = New System.Windows.Forms.TextBox
        Me.txtEventNo = New System.Windows.Forms.TextBox
        Me.txtTicketNo = New System.Windows.Forms.TextBox
        Me.grdTickets = New System.Windows.Forms.DataGridView
        Me.grdTicketInfo = New System.Windows.Forms.DataGridView
        Me.TabPageCreateTickets = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.cboNewEvent = New System.Windows.Forms.ComboBox
        Me.grdSeats = New System.Windows.Forms.DataGridView
        Me.grdNewTickets = New System.Windows.Forms.DataGridView
        Me.TabPageReports = New System.Windows.Forms.TabPage
        Me.gBoxClientInfo = New System.Windows.Forms.GroupBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.ckBxType = New System.Windows.Forms.CheckBox
        Me.txtType = New System.Windows.Forms.TextBox
        Me.btnType = New System.Windows.Forms.Button
        Me.txtTypeNo = New System.Windows.Forms.TextBox
        Me.ckBxItem = New System.Windows.Forms.CheckBox
        Me.txtItemName = New System.Windows.Forms.TextBox
        Me.btnItem = New System.Windows.Forms.Button
        Me.txtItemNo = New System.Windows.Forms.TextBox
        Me.btnViewClientInfo = New System.Windows.Forms.Button
        Me.lblTicketsIssuingdate = New System.Windows.Forms.Label
        Me.txtTicketsIssuingdate = New System.Windows.Forms.DateTimePicker
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblTotEvents = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TabControlCreateEvents.SuspendLayout()
        Me.TabPageCreateEvents.SuspendLayout()
        Me.GroupBoxReserved.SuspendLayout()
        Me.GroupBoxTicket.SuspendLayout()
        Me.TabPageSeries.SuspendLayout()
        Me.TabPageTickets.SuspendLayout()
        Me.TabPageCreateTickets.SuspendLayout()
        Me.TabPageReports.SuspendLayout()
        Me.gBoxClientInfo.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.grdNewEventsInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTickets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTicketInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSeats, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdNewTickets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControlCreateEvents
        '
        Me.TabControlCreateEvents.Controls.Add(Me.TabPageCreateEvents)
        Me.TabControlCreateEvents.Controls.Add(Me.TabPageSeries)
        Me.TabControlCreateEvents.Controls.Add(Me.TabPageTickets)
        Me.TabControlCreateEvents.Controls.Add(Me.TabPageCreateTickets)
        Me.TabControlCreateEvents.Controls.Add(Me.TabPageReports)
        Me.TabControlCreateEvents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlCreateEvents.Location = New System.Drawing.Point(1, 42)
        Me.TabControlCreateEvents.Name = "TabControlCreateEvents"
        Me.TabControlCreateEvents.SelectedIndex = 0
        Me.TabControlCreateEvents.Size = New System.Drawing.Size(998, 530)
        Me.TabControlCreateEvents.TabIndex = 1
        '
        'TabPageCreateEvents
        '
        Me.TabPageCreateEvents.Controls.Add(Me.lblEventName)
        Me.TabPageCreateEvents.Controls.Add(Me.cboEvents)
        Me.TabPageCreateEvents.Controls.Add(Me.txtEventName)
        Me.TabPageCreateEvents.Controls.Add(Me.Label1)
        Me.TabPageCreateEvents.Controls.Add(Me.txtEventDate)
        Me.TabPageCreateEvents.Controls.Add(Me.Label2)
        Me.TabPageCreateEvents.Controls.Add(Me.txtEventTime)
        Me.TabPageCreateEvents.Controls.Add(Me.lblSaveImage)
        Me.TabPageCreateEvents.Controls.Add(Me.txtImagePath)
        Me.TabPageCreateEvents.Controls.Add(Me.txtId)
        Me.TabPageCreateEvents.Controls.Add(Me.cboEventLayout)
        Me.TabPageCreateEvents.Controls.Add(Me.btnCreateLayout)
        Me.TabPageCreateEvents.Controls.Add(Me.GroupBoxReserved)
        Me.TabPageCreateEvents.Controls.Add(Me.GroupBoxTicket)
        Me.TabPageCreateEvents.Controls.Add(Me.grdNewEventsInfo)
        Me.TabPageCreateEvents.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCreateEvents.Name = "TabPageCreateEvents"
        Me.TabPageCreateEvents.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCreateEvents.Size = New System.Drawing.Size(990, 504)
        Me.TabPageCreateEvents.TabIndex = 0
        Me.TabPageCreateEvents.Text = "Create Events"
        Me.TabPageCreateEvents.UseVisualStyleBackColor = True
        '
        'lblEventName
        '
        Me.lblEventName.AutoSize = True
        Me.lblEventName.Location = New System.Drawing.Point(8, 15)
        Me.lblEventName.Name = "lblEventName"
        Me.lblEventName.Name = "lblEventName"
        Me.lblEventName.Size = New System.Drawing.Size(62, 13)
        Me.lblEventName.TabIndex = 0
        Me.lblEventName.Text = "Event Name"
        '
        'cboEvents
        '
        Me.cboEvents.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEvents.FormattingEnabled = True
        Me.cboEvents.Location = New System.Drawing.Point(90, 12)
        Me.cboEvents.Name = "cboEvents"
        Me.cboEvents.Size = New System.Drawing.Size(200, 21)
        Me.cboEvents.TabIndex = 1
        '
        'txtEventName
        '
        Me.txtEventName.Location = New System.Drawing.Point(296, 12)
        Me.txtEventName.Name = "txtEventName"
        Me.txtEventName.Size = New System.Drawing.Size(270, 20)
        Me.txtEventName.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Date"
        '
        'txtEventDate
        '
        Me.txtEventDate.CustomFormat = "dd/MM/yyyy"
        Me.txtEventDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtEventDate.Location = New System.Drawing.Point(90, 40)
        Me.txtEventDate.Name = "txtEventDate"
        Me.txtEventDate.Size = New System.Drawing.Size(110, 20)
        Me.txtEventDate.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(212, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Time"
        '
        'txtEventTime
        '
        Me.txtEventTime.CustomFormat = "HH:mm"
        Me.txtEventTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtEventTime.Location = New System.Drawing.Point(250, 40)
        Me.txtEventTime.Name = "txtEventTime"
        Me.txtEventTime.ShowUpDown = True
        Me.txtEventTime.Size = New System.Drawing.Size(90, 20)
        Me.txtEventTime.TabIndex = 6
        '
        'lblSaveImage
        '
        Me.lblSaveImage.AutoSize = True
        Me.lblSaveImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblSaveImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaveImage.ForeColor = System.Drawing.Color.Blue
        Me.lblSaveImage.Location = New System.Drawing.Point(8, 71)
        Me.lblSaveImage.Name = "lblSaveImage"
        Me.lblSaveImage.Size = New System.Drawing.Size(52, 13)
        Me.lblSaveImage.TabIndex = 7
        Me.lblSaveImage.Text = "Image..."
        '
        'txtImagePath
        '
        Me.txtImagePath.Location = New System.Drawing.Point(90, 68)
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.ReadOnly = True
        Me.txtImagePath.Size = New System.Drawing.Size(476, 20)
        Me.txtImagePath.TabIndex = 8
        '
        'txtId
        '
        Me.txtId.Location = New System.Drawing.Point(8, 96)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(60, 20)
        Me.txtId.TabIndex = 9
        Me.txtId.Visible = False
        '
        'cboEventLayout
        '
        Me.cboEventLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEventLayout.FormattingEnabled = True
        Me.cboEventLayout.Location = New System.Drawing.Point(90, 97)
        Me.cboEventLayout.Name = "cboEventLayout"
        Me.cboEventLayout.Size = New System.Drawing.Size(370, 21)
        Me.cboEventLayout.TabIndex = 10
        '
        'btnCreateLayout
        '
        Me.btnCreateLayout.Location = New System.Drawing.Point(466, 96)
        Me.btnCreateLayout.Name = "btnCreateLayout"
        Me.btnCreateLayout.Size = New System.Drawing.Size(100, 23)
        Me.btnCreateLayout.TabIndex = 11
        Me.btnCreateLayout.Text = "Create Layout"
        Me.btnCreateLayout.UseVisualStyleBackColor = True
        '
        'GroupBoxReserved
        '
        Me.GroupBoxReserved.Controls.Add(Me.RbtnReserved)
        Me.GroupBoxReserved.Controls.Add(Me.RbtnGA)
        Me.GroupBoxReserved.Controls.Add(Me.RbtnBoth)
        Me.GroupBoxReserved.Location = New System.Drawing.Point(580, 4)
        Me.GroupBoxReserved.Name = "GroupBoxReserved"
        Me.GroupBoxReserved.Size = New System.Drawing.Size(180, 100)
        Me.GroupBoxReserved.TabIndex = 12
        Me.GroupBoxReserved.TabStop = False
        Me.GroupBoxReserved.Text = "Seats"
        '
        'RbtnReserved
        '
        Me.RbtnReserved.AutoSize = True
        Me.RbtnReserved.Checked = True
        Me.RbtnReserved.Location = New System.Drawing.Point(12, 22)
        Me.RbtnReserved.Name = "RbtnReserved"
        Me.RbtnReserved.Size = New System.Drawing.Size(76, 17)
        Me.RbtnReserved.TabIndex = 0
        Me.RbtnReserved.TabStop = True
        Me.RbtnReserved.Text = "Reserved"
        Me.RbtnReserved.UseVisualStyleBackColor = True
        '
        'RbtnGA
        '
        Me.RbtnGA.AutoSize = True
        Me.RbtnGA.Location = New System.Drawing.Point(12, 46)
        Me.RbtnGA.Name = "RbtnGA"
        Me.RbtnGA.Size = New System.Drawing.Size(139, 17)
        Me.RbtnGA.TabIndex = 1
        Me.RbtnGA.Text = "General Admission"
        Me.RbtnGA.UseVisualStyleBackColor = True
        '
        'RbtnBoth
        '
        Me.RbtnBoth.AutoSize = True
        Me.RbtnBoth.Location = New System.Drawing.Point(12, 70)
        Me.RbtnBoth.Name = "RbtnBoth"
        Me.RbtnBoth.Size = New System.Drawing.Size(48, 17)
        Me.RbtnBoth.TabIndex = 2
        Me.RbtnBoth.Text = "Both"
        Me.RbtnBoth.UseVisualStyleBackColor = True
        '
        'GroupBoxTicket
        '
        Me.GroupBoxTicket.Controls.Add(Me.ckBxUseNumbering)
        Me.GroupBoxTicket.Controls.Add(Me.lblStartNumber)
        Me.GroupBoxTicket.Controls.Add(Me.txtStartNumber)
        Me.GroupBoxTicket.Controls.Add(Me.lblEndNumber)
        Me.GroupBoxTicket.Controls.Add(Me.txtEndNumber)
        Me.GroupBoxTicket.Controls.Add(Me.lblCalculateNumbering)
        Me.GroupBoxTicket.Controls.Add(Me.Label3)
        Me.GroupBoxTicket.Controls.Add(Me.txtTotalTickets)
        Me.GroupBoxTicket.Controls.Add(Me.lblCalculateTotalTickets)
        Me.GroupBoxTicket.Location = New System.Drawing.Point(770, 4)
        Me.GroupBoxTicket.Name = "GroupBoxTicket"
        Me.GroupBoxTicket.Size = New System.Drawing.Size(212, 124)
        Me.GroupBoxTicket.TabIndex = 13
        Me.GroupBoxTicket.TabStop = False
        Me.GroupBoxTicket.Text = "Tickets"
        '
        'ckBxUseNumbering
        '
        Me.ckBxUseNumbering.AutoSize = True
        Me.ckBxUseNumbering.Location = New System.Drawing.Point(10, 18)
        Me.ckBxUseNumbering.Name = "ckBxUseNumbering"
        Me.ckBxUseNumbering.Size = New System.Drawing.Size(111, 17)
        Me.ckBxUseNumbering.TabIndex = 0
        Me.ckBxUseNumbering.Text = "Use Numbering"
        Me.ckBxUseNumbering.UseVisualStyleBackColor = True
        '
        'lblStartNumber
        '
        Me.lblStartNumber.AutoSize = True
        Me.lblStartNumber.Location = New System.Drawing.Point(10, 44)
        Me.lblStartNumber.Name = "lblStartNumber"
        Me.lblStartNumber.Name = "lblStartNumber"
        Me.lblStartNumber.Size = New System.Drawing.Size(45, 13)
        Me.lblStartNumber.TabIndex = 1
        Me.lblStartNumber.Text = "Start No"
        '
        'txtStartNumber
        '
        Me.txtStartNumber.Enabled = False
        Me.txtStartNumber.Location = New System.Drawing.Point(90, 41)
        Me.txtStartNumber.Name = "txtStartNumber"
        Me.txtStartNumber.Size = New System.Drawing.Size(70, 20)
        Me.txtStartNumber.TabIndex = 2
        Me.txtStartNumber.Text = "0"
        Me.txtStartNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEndNumber
        '
        Me.lblEndNumber.AutoSize = True
        Me.lblEndNumber.Location = New System.Drawing.Point(10, 70)
        Me.lblEndNumber.Name = "lblEndNumber"
        Me.lblEndNumber.Name = "lblEndNumber"
        Me.lblEndNumber.Size = New System.Drawing.Size(42, 13)
        Me.lblEndNumber.TabIndex = 3
        Me.lblEndNumber.Text = "End No"
        '
        'txtEndNumber
        '
        Me.txtEndNumber.Enabled = False
        Me.txtEndNumber.Location = New System.Drawing.Point(90, 67)
        Me.txtEndNumber.Name = "txtEndNumber"
        Me.txtEndNumber.Size = New System.Drawing.Size(70, 20)
        Me.txtEndNumber.TabIndex = 4
        Me.txtEndNumber.Text = "0"
        Me.txtEndNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCalculateNumbering
        '
        Me.lblCalculateNumbering.AutoSize = True
        Me.lblCalculateNumbering.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalculateNumbering.Enabled = False
        Me.lblCalculateNumbering.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculateNumbering.ForeColor = System.Drawing.Color.Blue
        Me.lblCalculateNumbering.Location = New System.Drawing.Point(166, 70)
        Me.lblCalculateNumbering.Name = "lblCalculateNumbering"
        Me.lblCalculateNumbering.Size = New System.Drawing.Size(34, 13)
        Me.lblCalculateNumbering.TabIndex = 5
        Me.lblCalculateNumbering.Text = "Calc."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Total Tickets"
        '
        'txtTotalTickets
        '
        Me.txtTotalTickets.Location = New System.Drawing.Point(90, 93)
        Me.txtTotalTickets.Name = "txtTotalTickets"
        Me.txtTotalTickets.Size = New System.Drawing.Size(70, 20)
        Me.txtTotalTickets.TabIndex = 7
        Me.txtTotalTickets.Text = "0"
        Me.txtTotalTickets.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCalculateTotalTickets
        '
        Me.lblCalculateTotalTickets.AutoSize = True
        Me.lblCalculateTotalTickets.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCalculateTotalTickets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculateTotalTickets.ForeColor = System.Drawing.Color.Blue
        Me.lblCalculateTotalTickets.Location = New System.Drawing.Point(166, 96)
        Me.lblCalculateTotalTickets.Name = "lblCalculateTotalTickets"
        Me.lblCalculateTotalTickets.Size = New System.Drawing.Size(34, 13)
        Me.lblCalculateTotalTickets.TabIndex = 8
        Me.lblCalculateTotalTickets.Text = "Calc."
        '
        'grdNewEventsInfo
        '
        Me.grdNewEventsInfo.AllowUserToAddRows = False
        Me.grdNewEventsInfo.AllowUserToDeleteRows = False
        Me.grdNewEventsInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNewEventsInfo.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdNewEventsInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdNewEventsInfo.Location = New System.Drawing.Point(4, 134)
        Me.grdNewEventsInfo.MultiSelect = False
        Me.grdNewEventsInfo.Name = "grdNewEventsInfo"
        Me.grdNewEventsInfo.ReadOnly = True
        Me.grdNewEventsInfo.RowHeadersVisible = False
        Me.grdNewEventsInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdNewEventsInfo.Size = New System.Drawing.Size(982, 366)
        Me.grdNewEventsInfo.TabIndex = 14
        '
        'TabPageSeries
        '
        Me.TabPageSeries.Controls.Add(Me.Label4)
        Me.TabPageSeries.Controls.Add(Me.grdEvents)
        Me.TabPageSeries.Controls.Add(Me.Label5)
        Me.TabPageSeries.Controls.Add(Me.TextBox2)
        Me.TabPageSeries.Controls.Add(Me.Label6)
        Me.TabPageSeries.Controls.Add(Me.TextBox3)
        Me.TabPageSeries.Controls.Add(Me.Label7)
        Me.TabPageSeries.Controls.Add(Me.CheckBox1)
        Me.TabPageSeries.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSeries.Name = "TabPageSeries"
        Me.TabPageSeries.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSeries.Size = New System.Drawing.Size(990, 504)
        Me.TabPageSeries.TabIndex = 1
        Me.TabPageSeries.Text = "Series"
        Me.TabPageSeries.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Events"
        '
        'grdEvents
        '
        Me.grdEvents.AllowUserToAddRows = False
        Me.grdEvents.AllowUserToDeleteRows = False
        Me.grdEvents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdEvents.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdEvents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdEvents.Location = New System.Drawing.Point(4, 32)
        Me.grdEvents.MultiSelect = False
        Me.grdEvents.Name = "grdEvents"
        Me.grdEvents.ReadOnly = True
        Me.grdEvents.RowHeadersVisible = False
        Me.grdEvents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdEvents.Size = New System.Drawing.Size(600, 468)
        Me.grdEvents.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(616, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Label5"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(700, 32)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(150, 20)
        Me.TextBox2.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(616, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Label6"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(700, 58)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(150, 20)
        Me.TextBox3.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(616, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Label7"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(700, 88)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TabPageTickets
        '
        Me.TabPageTickets.Controls.Add(Me.Label10)
        Me.TabPageTickets.Controls.Add(Me.txtTicketName)
        Me.TabPageTickets.Controls.Add(Me.txtEventNo)
        Me.TabPageTickets.Controls.Add(Me.txtTicketNo)
        Me.TabPageTickets.Controls.Add(Me.grdTickets)
        Me.TabPageTickets.Controls.Add(Me.grdTicketInfo)
        Me.TabPageTickets.Location = New System.Drawing.Point(4, 22)
        Me.TabPageTickets.Name = "TabPageTickets"
        Me.TabPageTickets.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTickets.Size = New System.Drawing.Size(990, 504)
        Me.TabPageTickets.TabIndex = 2
        Me.TabPageTickets.Text = "Tickets"
        Me.TabPageTickets.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(346, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Ticket"
        '
        'txtTicketName
        '
        Me.txtTicketName.Location = New System.Drawing.Point(390, 9)
        Me.txtTicketName.Name = "txtTicketName"
        Me.txtTicketName.ReadOnly = True
        Me.txtTicketName.Size = New System.Drawing.Size(300, 20)
        Me.txtTicketName.TabIndex = 1
        '
        'txtEventNo
        '
        Me.txtEventNo.Location = New System.Drawing.Point(700, 9)
        Me.txtEventNo.Name = "txtEventNo"
        Me.txtEventNo.Size = New System.Drawing.Size(50, 20)
        Me.txtEventNo.TabIndex = 2
        Me.txtEventNo.Visible = False
        '
        'txtTicketNo
        '
        Me.txtTicketNo.Location = New System.Drawing.Point(756, 9)
        Me.txtTicketNo.Name = "txtTicketNo"
        Me.txtTicketNo.Size = New System.Drawing.Size(50, 20)
        Me.txtTicketNo.TabIndex = 3
        Me.txtTicketNo.Visible = False
        '
        'grdTickets
        '
        Me.grdTickets.AllowUserToAddRows = False
        Me.grdTickets.AllowUserToDeleteRows = False
        Me.grdTickets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdTickets.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdTickets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTickets.Location = New System.Drawing.Point(4, 34)
        Me.grdTickets.MultiSelect = False
        Me.grdTickets.Name = "grdTickets"
        Me.grdTickets.ReadOnly = True
        Me.grdTickets.RowHeadersVisible = False
        Me.grdTickets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTickets.Size = New System.Drawing.Size(336, 466)
        Me.grdTickets.TabIndex = 4
        '
        'grdTicketInfo
        '
        Me.grdTicketInfo.AllowUserToAddRows = False
        Me.grdTicketInfo.AllowUserToDeleteRows = False
        Me.grdTicketInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdTicketInfo.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdTicketInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdTicketInfo.Location = New System.Drawing.Point(346, 34)
        Me.grdTicketInfo.MultiSelect = False
        Me.grdTicketInfo.Name = "grdTicketInfo"
        Me.grdTicketInfo.ReadOnly = True
        Me.grdTicketInfo.RowHeadersVisible = False
        Me.grdTicketInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTicketInfo.Size = New System.Drawing.Size(640, 466)
        Me.grdTicketInfo.TabIndex = 5
        '
        'TabPageCreateTickets
        '
        Me.TabPageCreateTickets.Controls.Add(Me.Label8)
        Me.TabPageCreateTickets.Controls.Add(Me.cboNewEvent)
        Me.TabPageCreateTickets.Controls.Add(Me.grdSeats)
        Me.TabPageCreateTickets.Controls.Add(Me.grdNewTickets)
        Me.TabPageCreateTickets.Location = New System.Drawing.Point(4, 22)
        Me.TabPageCreateTickets.Name = "TabPageCreateTickets"
        Me.TabPageCreateTickets.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageCreateTickets.Size = New System.Drawing.Size(990, 504)
        Me.TabPageCreateTickets.TabIndex = 3
        Me.TabPageCreateTickets.Text = "Create Tickets"
        Me.TabPageCreateTickets.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Event"
        '
        'cboNewEvent
        '
        Me.cboNewEvent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNewEvent.FormattingEnabled = True
        Me.cboNewEvent.Location = New System.Drawing.Point(60, 12)
        Me.cboNewEvent.Name = "cboNewEvent"
        Me.cboNewEvent.Size = New System.Drawing.Size(400, 21)
        Me.cboNewEvent.TabIndex = 1
        '
        'grdSeats
        '
        Me.grdSeats.AllowUserToAddRows = False
        Me.grdSeats.AllowUserToDeleteRows = False
        Me.grdSeats.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grdSeats.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdSeats.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSeats.Location = New System.Drawing.Point(4, 40)
        Me.grdSeats.MultiSelect = False
        Me.grdSeats.Name = "grdSeats"
        Me.grdSeats.ReadOnly = True
        Me.grdSeats.RowHeadersVisible = False
        Me.grdSeats.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSeats.Size = New System.Drawing.Size(560, 460)
        Me.grdSeats.TabIndex = 2
        '
        'grdNewTickets
        '
        Me.grdNewTickets.AllowUserToAddRows = False
        Me.grdNewTickets.AllowUserToDeleteRows = False
        Me.grdNewTickets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNewTickets.BackgroundColor = System.Drawing.SystemColors.Control
        Me.grdNewTickets.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdNewTickets.Location = New System.Drawing.Point(570, 40)
        Me.grdNewTickets.MultiSelect = False
        Me.grdNewTickets.Name = "grdNewTickets"
        Me.grdNewTickets.ReadOnly = True
        Me.grdNewTickets.RowHeadersVisible = False
        Me.grdNewTickets.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdNewTickets.Size = New System.Drawing.Size(416, 460)
        Me.grdNewTickets.TabIndex = 3
        '
        'TabPageReports
        '
        Me.TabPageReports.Controls.Add(Me.gBoxClientInfo)
        Me.TabPageReports.Controls.Add(Me.lblTicketsIssuingdate)
        Me.TabPageReports.Controls.Add(Me.txtTicketsIssuingdate)
        Me.TabPageReports.Location = New System.Drawing.Point(4, 22)
        Me.TabPageReports.Name = "TabPageReports"
        Me.TabPageReports.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageReports.Size = New System.Drawing.Size(990, 504)
        Me.TabPageReports.TabIndex = 4
        Me.TabPageReports.Text = "Reports"
        Me.TabPageReports.UseVisualStyleBackColor = True
        '
        'gBoxClientInfo
        '
        Me.gBoxClientInfo.Controls.Add(Me.lblDate)
        Me.gBoxClientInfo.Controls.Add(Me.DateTimePicker1)
        Me.gBoxClientInfo.Controls.Add(Me.Label9)
        Me.gBoxClientInfo.Controls.Add(Me.DateTimePicker2)
        Me.gBoxClientInfo.Controls.Add(Me.ckBxType)
        Me.gBoxClientInfo.Controls.Add(Me.txtType)
        Me.gBoxClientInfo.Controls.Add(Me.btnType)
        Me.gBoxClientInfo.Controls.Add(Me.txtTypeNo)
        Me.gBoxClientInfo.Controls.Add(Me.ckBxItem)
        Me.gBoxClientInfo.Controls.Add(Me.txtItemName)
        Me.gBoxClientInfo.Controls.Add(Me.btnItem)
        Me.gBoxClientInfo.Controls.Add(Me.txtItemNo)
        Me.gBoxClientInfo.Controls.Add(Me.btnViewClientInfo)
        Me.gBoxClientInfo.Location = New System.Drawing.Point(8, 8)
        Me.gBoxClientInfo.Name = "gBoxClientInfo"
        Me.gBoxClientInfo.Size = New System.Drawing.Size(560, 150)
        Me.gBoxClientInfo.TabIndex = 0
        Me.gBoxClientInfo.TabStop = False
        Me.gBoxClientInfo.Text = "Clients Info"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(12, 26)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(30, 13)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "From"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker1.Location = New System.Drawing.Point(60, 22)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker1.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(190, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(20, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "To"
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimePicker2.Location = New System.Drawing.Point(220, 22)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(110, 20)
        Me.DateTimePicker2.TabIndex = 3
        '
        'ckBxType
        '
        Me.ckBxType.AutoSize = True
        Me.ckBxType.Location = New System.Drawing.Point(12, 56)
        Me.ckBxType.Name = "ckBxType"
        Me.ckBxType.Size = New System.Drawing.Size(55, 17)
        Me.ckBxType.TabIndex = 4
        Me.ckBxType.Text = "Event"
        Me.ckBxType.UseVisualStyleBackColor = True
        '
        'txtType
        '
        Me.txtType.Location = New System.Drawing.Point(90, 54)
        Me.txtType.Name = "txtType"
        Me.txtType.ReadOnly = True
        Me.txtType.Size = New System.Drawing.Size(300, 20)
        Me.txtType.TabIndex = 5
        '
        'btnType
        '
        Me.btnType.Enabled = False
        Me.btnType.Location = New System.Drawing.Point(396, 52)
        Me.btnType.Name = "btnType"
        Me.btnType.Size = New System.Drawing.Size(30, 23)
        Me.btnType.TabIndex = 6
        Me.btnType.Text = "..."
        Me.btnType.UseVisualStyleBackColor = True
        '
        'txtTypeNo
        '
        Me.txtTypeNo.Location = New System.Drawing.Point(432, 54)
        Me.txtTypeNo.Name = "txtTypeNo"
        Me.txtTypeNo.Size = New System.Drawing.Size(40, 20)
        Me.txtTypeNo.TabIndex = 7
        Me.txtTypeNo.Visible = False
        '
        'ckBxItem
        '
        Me.ckBxItem.AutoSize = True
        Me.ckBxItem.Location = New System.Drawing.Point(12, 86)
        Me.ckBxItem.Name = "ckBxItem"
        Me.ckBxItem.Size = New System.Drawing.Size(62, 17)
        Me.ckBxItem.TabIndex = 8
        Me.ckBxItem.Text = "Ticket"
        Me.ckBxItem.UseVisualStyleBackColor = True
        '
        'txtItemName
        '
        Me.txtItemName.Location = New System.Drawing.Point(90, 84)
        Me.txtItemName.Name = "txtItemName"
        Me.txtItemName.ReadOnly = True
        Me.txtItemName.Size = New System.Drawing.Size(300, 20)
        Me.txtItemName.TabIndex = 9
        '
        'btnItem
        '
        Me.btnItem.Enabled = False
        Me.btnItem.Location = New System.Drawing.Point(396, 82)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(30, 23)
        Me.btnItem.TabIndex = 10
        Me.btnItem.Text = "..."
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'txtItemNo
        '
        Me.txtItemNo.Location = New System.Drawing.Point(432, 84)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(40, 20)
        Me.txtItemNo.TabIndex = 11
        Me.txtItemNo.Visible = False
        '
        'btnViewClientInfo
        '
        Me.btnViewClientInfo.Image = My.Resources.Resources.View
        Me.btnViewClientInfo.Location = New System.Drawing.Point(480, 84)
        Me.btnViewClientInfo.Name = "btnViewClientInfo"
        Me.btnViewClientInfo.Size = New System.Drawing.Size(66, 57)
        Me.btnViewClientInfo.TabIndex = 12
        Me.btnViewClientInfo.Text = "&View"
        Me.btnViewClientInfo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnViewClientInfo.UseVisualStyleBackColor = True
        '
        'lblTicketsIssuingdate
        '
        Me.lblTicketsIssuingdate.AutoSize = True
        Me.lblTicketsIssuingdate.Location = New System.Drawing.Point(12, 176)
        Me.lblTicketsIssuingdate.Name = "lblTicketsIssuingdate"
        Me.lblTicketsIssuingdate.Name = "lblTicketsIssuingdate"
        Me.lblTicketsIssuingdate.Size = New System.Drawing.Size(104, 13)
        Me.lblTicketsIssuingdate.TabIndex = 1
        Me.lblTicketsIssuingdate.Text = "Tickets Issuing Date"
        '
        'txtTicketsIssuingdate
        '
        Me.txtTicketsIssuingdate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtTicketsIssuingdate.Location = New System.Drawing.Point(130, 172)
        Me.txtTicketsIssuingdate.Name = "txtTicketsIssuingdate"
        Me.txtTicketsIssuingdate.Size = New System.Drawing.Size(110, 20)
        Me.txtTicketsIssuingdate.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.lblTitle)
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel7.Location = New System.Drawing.Point(1, 1)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(998, 37)
        Me.Panel7.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(160, 31)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Event Setup"
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(756, 576)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(816, 576)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 3
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Image = My.Resources.Resources.Delete
        Me.btnDelete.Location = New System.Drawing.Point(876, 576)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(936, 576)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblTotEvents
        '
        Me.lblTotEvents.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotEvents.AutoSize = True
        Me.lblTotEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotEvents.Location = New System.Drawing.Point(8, 598)
        Me.lblTotEvents.Name = "lblTotEvents"
        Me.lblTotEvents.Size = New System.Drawing.Size(62, 16)
        Me.lblTotEvents.TabIndex = 6
        Me.lblTotEvents.Text = "0 Events"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif|All Files|*.*"
        '
        'EventSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.lblTotEvents)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.TabControlCreateEvents)
        Me.MinimumSize = New System.Drawing.Size(1016, 678)
        Me.Name = "EventSetup"
        Me.Text = "Event Setup"
        Me.TabControlCreateEvents.ResumeLayout(False)
        Me.TabPageCreateEvents.ResumeLayout(False)
        Me.TabPageCreateEvents.PerformLayout()
        Me.GroupBoxReserved.ResumeLayout(False)
        Me.GroupBoxReserved.PerformLayout()
        Me.GroupBoxTicket.ResumeLayout(False)
        Me.GroupBoxTicket.PerformLayout()
        Me.TabPageSeries.ResumeLayout(False)
        Me.TabPageSeries.PerformLayout()
        Me.TabPageTickets.ResumeLayout(False)
        Me.TabPageTickets.PerformLayout()
        Me.TabPageCreateTickets.ResumeLayout(False)
        Me.TabPageCreateTickets.PerformLayout()
        Me.TabPageReports.ResumeLayout(False)
        Me.TabPageReports.PerformLayout()
        Me.gBoxClientInfo.ResumeLayout(False)
        Me.gBoxClientInfo.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.grdNewEventsInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEvents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTickets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTicketInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSeats, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdNewTickets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class

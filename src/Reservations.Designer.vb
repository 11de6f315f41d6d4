Partial Class Reservations
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reservations))
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnReserve = New System.Windows.Forms.Button
        Me.btnConfirm = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.PanelTit = New System.Windows.Forms.Panel
        Me.btnCreateSeats = New System.Windows.Forms.Button
        Me.H_Top_Left = New System.Windows.Forms.Label
        Me.btnSoldSeats = New System.Windows.Forms.Button
        Me.H_Top_Right = New System.Windows.Forms.Label
        Me.btnUnsoldSeats = New System.Windows.Forms.Button
        Me.H_Bottom_Right = New System.Windows.Forms.Label
        Me.ckBxCreateSeats = New System.Windows.Forms.CheckBox
        Me.H_Bottom_Left = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Mover = New System.Windows.Forms.Label
        Me.btnStop = New System.Windows.Forms.Button
        Me.cboZoomInOut = New System.Windows.Forms.ComboBox
        Me.btnView = New System.Windows.Forms.Button
        Me.lblReservedRegular = New System.Windows.Forms.Label
        Me.lblConfirmedRegular = New System.Windows.Forms.Label
        Me.lblTotSeatsRegular = New System.Windows.Forms.Label
        Me.btnModify = New System.Windows.Forms.Button
        Me.tabControlReservation = New System.Windows.Forms.TabControl
        Me.TabPageRegular = New System.Windows.Forms.TabPage
        Me.lblRestRegular = New System.Windows.Forms.Label
        Me.PanelRegular = New System.Windows.Forms.Panel
        Me.TabPageVIP = New System.Windows.Forms.TabPage
        Me.lblTotalSeatsVIP = New System.Windows.Forms.Label
        Me.lblRestVIP = New System.Windows.Forms.Label
        Me.lblReservedVIP = New System.Windows.Forms.Label
        Me.lblConfirmedVIP = New System.Windows.Forms.Label
        Me.PanelVIP = New System.Windows.Forms.Panel
        Me.TabPageVVIP = New System.Windows.Forms.TabPage
        Me.lblTotalSeatsVVIP = New System.Windows.Forms.Label
        Me.lblRestVVIP = New System.Windows.Forms.Label
        Me.lblReservedVVIP = New System.Windows.Forms.Label
        Me.lblConfirmedVVIP = New System.Windows.Forms.Label
        Me.PanelVVIP = New System.Windows.Forms.Panel
        Me.TabPageInvitations = New System.Windows.Forms.TabPage
        Me.lblTotalSeatsInvitations = New System.Windows.Forms.Label
        Me.lblRestInvitations = New System.Windows.Forms.Label
        Me.lblReservedInvitations = New System.Windows.Forms.Label
        Me.lblConfirmInvitations = New System.Windows.Forms.Label
        Me.PanelInvitations = New System.Windows.Forms.Panel
        Me.TabPageMap = New System.Windows.Forms.TabPage
        Me.PanelMap = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PanelTest = New System.Windows.Forms.Panel
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnDeselect = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.cboEvents = New System.Windows.Forms.ComboBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelAllMap = New System.Windows.Forms.Panel
        Me.PanelMapImage = New System.Windows.Forms.Panel
        Me.btnFullMap = New System.Windows.Forms.Button
        Me.lblTotalSeatsAll = New System.Windows.Forms.Label
        Me.lblAvailableAll = New System.Windows.Forms.Label
        Me.lblReserverdAll = New System.Windows.Forms.Label
        Me.lblConfirmedAll = New System.Windows.Forms.Label
        Me.cboSector = New System.Windows.Forms.ComboBox
        Me.PanelTitle = New System.Windows.Forms.Panel
        Me.PanelModify = New System.Windows.Forms.Panel
        Me.btnBringToFront = New System.Windows.Forms.Button
        Me.btnSendToBack = New System.Windows.Forms.Button
        Me.btnDeleteSeats = New System.Windows.Forms.Button
        Me.txtSeatNbr = New System.Windows.Forms.TextBox
        Me.AddImage = New System.Windows.Forms.Button
        Me.btnAddSeats = New System.Windows.Forms.Button
        Me.txtSeatCateg = New System.Windows.Forms.TextBox
        Me.btnMoveDown = New System.Windows.Forms.Button
        Me.btnMoveUp = New System.Windows.Forms.Button
        Me.btnMoveRight = New System.Windows.Forms.Button
        Me.btnMoveLeft = New System.Windows.Forms.Button
        Me.btnHide = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnPrevious = New System.Windows.Forms.Button
        Me.lblTest = New System.Windows.Forms.Label
        Me.PanelTit.SuspendLayout()
        Me.tabControlReservation.SuspendLayout()
        Me.TabPageRegular.SuspendLayout()
        Me.TabPageVIP.SuspendLayout()
        Me.TabPageVVIP.SuspendLayout()
        Me.TabPageInvitations.SuspendLayout()
        Me.TabPageMap.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelTitle.SuspendLayout()
        Me.PanelModify.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(885, 590)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 457
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnReserve
        '
        Me.btnReserve.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnReserve.Image = My.Resources.Resources.NewFile
        Me.btnReserve.Location = New System.Drawing.Point(3, 590)
        Me.btnReserve.Name = "btnReserve"
        Me.btnReserve.Size = New System.Drawing.Size(57, 57)
        Me.btnReserve.TabIndex = 453
        Me.btnReserve.Text = "&Reserve"
        Me.btnReserve.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnReserve.UseVisualStyleBackColor = True
        '
        'btnConfirm
        '
        Me.btnConfirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConfirm.Image = My.Resources.Resources.Confirm
        Me.btnConfirm.Location = New System.Drawing.Point(66, 590)
        Me.btnConfirm.Name = "btnConfirm"
        Me.btnConfirm.Size = New System.Drawing.Size(57, 57)
        Me.btnConfirm.TabIndex = 458
        Me.btnConfirm.Text = "Co&nfirm"
        Me.btnConfirm.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnConfirm.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Image = My.Resources.Resources.DL
        Me.btnCancel.Location = New System.Drawing.Point(129, 590)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(57, 57)
        Me.btnCancel.TabIndex = 459
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PanelTit
        '
        Me.PanelTit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelTit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelTit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTit.Controls.Add(Me.btnCreateSeats)
        Me.PanelTit.Controls.Add(Me.H_Top_Left)
        Me.PanelTit.Controls.Add(Me.btnSoldSeats)
        Me.PanelTit.Controls.Add(Me.H_Top_Right)
        Me.PanelTit.Controls.Add(Me.btnUnsoldSeats)
        Me.PanelTit.Controls.Add(Me.H_Bottom_Right)
        Me.PanelTit.Controls.Add(Me.ckBxCreateSeats)
        Me.PanelTit.Controls.Add(Me.H_Bottom_Left)
        Me.PanelTit.Controls.Add(Me.lblTitle)
        Me.PanelTit.Controls.Add(Me.Mover)
        Me.PanelTit.Location = New System.Drawing.Point(1, 1)
        Me.PanelTit.Name = "PanelTit"
        Me.PanelTit.Size = New System.Drawing.Size(942, 26)
        Me.PanelTit.TabIndex = 448
        '
        'btnCreateSeats
        '
        Me.btnCreateSeats.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnCreateSeats.ForeColor = System.Drawing.Color.Green
        Me.btnCreateSeats.Location = New System.Drawing.Point(852, 0)
        Me.btnCreateSeats.Name = "btnCreateSeats"
        Me.btnCreateSeats.Size = New System.Drawing.Size(86, 23)
        Me.btnCreateSeats.TabIndex = 483
        Me.btnCreateSeats.Text = "Create Seats"
        Me.btnCreateSeats.UseVisualStyleBackColor = True
        Me.btnCreateSeats.Visible = False
        '
        'H_Top_Left
        '
        Me.H_Top_Left.BackColor = System.Drawing.Color.Black
        Me.H_Top_Left.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.H_Top_Left.Location = New System.Drawing.Point(797, 2)
        Me.H_Top_Left.Name = "H_Top_Left"
        Me.H_Top_Left.Size = New System.Drawing.Size(4, 4)
        Me.H_Top_Left.TabIndex = 7
        Me.H_Top_Left.Visible = False
        '
        'btnSoldSeats
        '
        Me.btnSoldSeats.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSoldSeats.BackColor = System.Drawing.SystemColors.Control
        Me.btnSoldSeats.Location = New System.Drawing.Point(166, 1)
        Me.btnSoldSeats.Name = "btnSoldSeats"
        Me.btnSoldSeats.Size = New System.Drawing.Size(159, 21)
        Me.btnSoldSeats.TabIndex = 482
        Me.btnSoldSeats.Text = "Sold Seats and Not Confirmed"
        Me.btnSoldSeats.UseVisualStyleBackColor = False
        Me.btnSoldSeats.Visible = False
        '
        'H_Top_Right
        '
        Me.H_Top_Right.BackColor = System.Drawing.Color.Black
        Me.H_Top_Right.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.H_Top_Right.Location = New System.Drawing.Point(816, 15)
        Me.H_Top_Right.Name = "H_Top_Right"
        Me.H_Top_Right.Size = New System.Drawing.Size(4, 4)
        Me.H_Top_Right.TabIndex = 8
        Me.H_Top_Right.Visible = False
        '
        'btnUnsoldSeats
        '
        Me.btnUnsoldSeats.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUnsoldSeats.BackColor = System.Drawing.SystemColors.Control
        Me.btnUnsoldSeats.Location = New System.Drawing.Point(1, 1)
        Me.btnUnsoldSeats.Name = "btnUnsoldSeats"
        Me.btnUnsoldSeats.Size = New System.Drawing.Size(159, 21)
        Me.btnUnsoldSeats.TabIndex = 481
        Me.btnUnsoldSeats.Text = "Confirmed and Not Sold Seats"
        Me.btnUnsoldSeats.UseVisualStyleBackColor = False
        Me.btnUnsoldSeats.Visible = False
        '
        'H_Bottom_Right
        '
        Me.H_Bottom_Right.BackColor = System.Drawing.Color.Black
        Me.H_Bottom_Right.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.H_Bottom_Right.Location = New System.Drawing.Point(816, 3)
        Me.H_Bottom_Right.Name = "H_Bottom_Right"
        Me.H_Bottom_Right.Size = New System.Drawing.Size(4, 4)
        Me.H_Bottom_Right.TabIndex = 9
        Me.H_Bottom_Right.Visible = False
        '
        'ckBxCreateSeats
        '
        Me.ckBxCreateSeats.AutoSize = True
        Me.ckBxCreateSeats.Location = New System.Drawing.Point(692, 4)
        Me.ckBxCreateSeats.Name = "ckBxCreateSeats"
        Me.ckBxCreateSeats.Size = New System.Drawing.Size(87, 17)
        Me.ckBxCreateSeats.TabIndex = 389
        Me.ckBxCreateSeats.Text = "Create Seats"
        Me.ckBxCreateSeats.UseVisualStyleBackColor = True
        Me.ckBxCreateSeats.Visible = False
        '
        'H_Bottom_Left
        '
        Me.H_Bottom_Left.BackColor = System.Drawing.Color.Black
        Me.H_Bottom_Left.Cursor = System.Windows.Forms.Cursors.SizeNESW
        Me.H_Bottom_Left.Location = New System.Drawing.Point(798, 15)
        Me.H_Bottom_Left.Name = "H_Bottom_Left"
        Me.H_Bottom_Left.Size = New System.Drawing.Size(4, 4)
        Me.H_Bottom_Left.TabIndex = 10
        Me.H_Bottom_Left.Visible = False
        '
        'lblTitle
        '
        Me.lblTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 17.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(399, -2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(140, 25)
        Me.lblTitle.TabIndex = 388
        Me.lblTitle.Text = "Reservations"
        '
        'Mover
        '
        Me.Mover.BackColor = System.Drawing.Color.Black
        Me.Mover.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Mover.Location = New System.Drawing.Point(804, 6)
        Me.Mover.Name = "Mover"
        Me.Mover.Size = New System.Drawing.Size(10, 10)
        Me.Mover.TabIndex = 11
        Me.Mover.Visible = False
        '
        'btnStop
        '
        Me.btnStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.ForeColor = System.Drawing.Color.Red
        Me.btnStop.Location = New System.Drawing.Point(895, 2)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(42, 24)
        Me.btnStop.TabIndex = 391
        Me.btnStop.Text = "Stop"
        Me.btnStop.UseVisualStyleBackColor = True
        Me.btnStop.Visible = False
        '
        'cboZoomInOut
        '
        Me.cboZoomInOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoomInOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboZoomInOut.FormattingEnabled = True
        Me.cboZoomInOut.Location = New System.Drawing.Point(737, 2)
        Me.cboZoomInOut.Name = "cboZoomInOut"
        Me.cboZoomInOut.Size = New System.Drawing.Size(90, 24)
        Me.cboZoomInOut.TabIndex = 475
        '
        'btnView
        '
        Me.btnView.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnView.ForeColor = System.Drawing.Color.Blue
        Me.btnView.Location = New System.Drawing.Point(831, 2)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(63, 24)
        Me.btnView.TabIndex = 395
        Me.btnView.Text = "View"
        Me.btnView.UseVisualStyleBackColor = True
        '
        'lblReservedRegular
        '
        Me.lblReservedRegular.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReservedRegular.AutoSize = True
        Me.lblReservedRegular.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReservedRegular.ForeColor = System.Drawing.Color.Blue
        Me.lblReservedRegular.Location = New System.Drawing.Point(350, 76)
        Me.lblReservedRegular.Name = "lblReservedRegular"
        Me.lblReservedRegular.Size = New System.Drawing.Size(74, 17)
        Me.lblReservedRegular.TabIndex = 460
        Me.lblReservedRegular.Text = "Reserverd"
        '
        'lblConfirmedRegular
        '
        Me.lblConfirmedRegular.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConfirmedRegular.AutoSize = True
        Me.lblConfirmedRegular.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmedRegular.ForeColor = System.Drawing.Color.Red
        Me.lblConfirmedRegular.Location = New System.Drawing.Point(566, 76)
        Me.lblConfirmedRegular.Name = "lblConfirmedRegular"
        Me.lblConfirmedRegular.Size = New System.Drawing.Size(72, 17)
        Me.lblConfirmedRegular.TabIndex = 461
        Me.lblConfirmedRegular.Text = "Confirmed"
        '
        'lblTotSeatsRegular
        '
        Me.lblTotSeatsRegular.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotSeatsRegular.AutoSize = True
        Me.lblTotSeatsRegular.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotSeatsRegular.Location = New System.Drawing.Point(129, 76)
        Me.lblTotSeatsRegular.Name = "lblTotSeatsRegular"
        Me.lblTotSeatsRegular.Size = New System.Drawing.Size(80, 17)
        Me.lblTotSeatsRegular.TabIndex = 463
        Me.lblTotSeatsRegular.Text = "Total Seats"
        '
        'btnModify
        '
        Me.btnModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(824, 590)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 464
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        Me.btnModify.Visible = False
        '
        'tabControlReservation
        '
        Me.tabControlReservation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabControlReservation.Controls.Add(Me.TabPageRegular)
        Me.tabControlReservation.Controls.Add(Me.TabPageVIP)
        Me.tabControlReservation.Controls.Add(Me.TabPageVVIP)
        Me.tabControlReservation.Controls.Add(Me.TabPageInvitations)
        Me.tabControlReservation.Controls.Add(Me.TabPageMap)
        Me.tabControlReservation.Controls.Add(Me.TabPage1)
        Me.tabControlReservation.Location = New System.Drawing.Point(1, 395)
        Me.tabControlReservation.Name = "tabControlReservation"
        Me.tabControlReservation.SelectedIndex = 0
        Me.tabControlReservation.Size = New System.Drawing.Size(257, 121)
        Me.tabControlReservation.TabIndex = 465
        Me.tabControlReservation.Visible = False
        '
        'TabPageRegular
        '
        Me.TabPageRegular.Controls.Add(Me.lblRestRegular)
        Me.TabPageRegular.Controls.Add(Me.PanelRegular)
        Me.TabPageRegular.Controls.Add(Me.lblTotSeatsRegular)
        Me.TabPageRegular.Controls.Add(Me.lblReservedRegular)
        Me.TabPageRegular.Controls.Add(Me.lblConfirmedRegular)
        Me.TabPageRegular.Location = New System.Drawing.Point(4, 22)
        Me.TabPageRegular.Name = "TabPageRegular"
        Me.TabPageRegular.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageRegular.Size = New System.Drawing.Size(249, 95)
        Me.TabPageRegular.TabIndex = 0
        Me.TabPageRegular.Text = "Regular Admission"
        Me.TabPageRegular.UseVisualStyleBackColor = True
        '
        'lblRestRegular
        '
        Me.lblRestRegular.AutoSize = True
        Me.lblRestRegular.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRestRegular.ForeColor = System.Drawing.Color.Green
        Me.lblRestRegular.Location = New System.Drawing.Point(749, 76)
        Me.lblRestRegular.Name = "lblRestRegular"
        Me.lblRestRegular.Size = New System.Drawing.Size(65, 17)
        Me.lblRestRegular.TabIndex = 464
        Me.lblRestRegular.Text = "Available"
        '
        'PanelRegular
        '
        Me.PanelRegular.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRegular.AutoScroll = True
        Me.PanelRegular.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelRegular.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PanelRegular.Location = New System.Drawing.Point(1, 0)
        Me.PanelRegular.Name = "PanelRegular"
        Me.PanelRegular.Size = New System.Drawing.Size(247, 71)
        Me.PanelRegular.TabIndex = 1
        '
        'TabPageVIP
        '
        Me.TabPageVIP.Controls.Add(Me.lblTotalSeatsVIP)
        Me.TabPageVIP.Controls.Add(Me.lblRestVIP)
        Me.TabPageVIP.Controls.Add(Me.lblReservedVIP)
        Me.TabPageVIP.Controls.Add(Me.lblConfirmedVIP)
        Me.TabPageVIP.Controls.Add(Me.PanelVIP)
        Me.TabPageVIP.Location = New System.Drawing.Point(4, 22)
        Me.TabPageVIP.Name = "TabPageVIP"
        Me.TabPageVIP.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageVIP.Size = New System.Drawing.Size(249, 95)
        Me.TabPageVIP.TabIndex = 1
        Me.TabPageVIP.Text = "V I P Admission"
        Me.TabPageVIP.UseVisualStyleBackColor = True
        '
        'lblTotalSeatsVIP
        '
        Me.lblTotalSeatsVIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalSeatsVIP.AutoSize = True
        Me.lblTotalSeatsVIP.Location = New System.Drawing.Point(126, 495)
        Me.lblTotalSeatsVIP.Name = "lblTotalSeatsVIP"
        Me.lblTotalSeatsVIP.Size = New System.Drawing.Size(61, 13)
        Me.lblTotalSeatsVIP.TabIndex = 467
        Me.lblTotalSeatsVIP.Text = "Total Seats"
        '
        'lblRestVIP
        '
        Me.lblRestVIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRestVIP.AutoSize = True
        Me.lblRestVIP.Location = New System.Drawing.Point(777, 495)
        Me.lblRestVIP.Name = "lblRestVIP"
        Me.lblRestVIP.Size = New System.Drawing.Size(29, 13)
        Me.lblRestVIP.TabIndex = 466
        Me.lblRestVIP.Text = "Rest"
        '
        'lblReservedVIP
        '
        Me.lblReservedVIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReservedVIP.AutoSize = True
        Me.lblReservedVIP.ForeColor = System.Drawing.Color.Blue
        Me.lblReservedVIP.Location = New System.Drawing.Point(347, 495)
        Me.lblReservedVIP.Name = "lblReservedVIP"
        Me.lblReservedVIP.Size = New System.Drawing.Size(56, 13)
        Me.lblReservedVIP.TabIndex = 464
        Me.lblReservedVIP.Text = "Reserverd"
        '
        'lblConfirmedVIP
        '
        Me.lblConfirmedVIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConfirmedVIP.AutoSize = True
        Me.lblConfirmedVIP.ForeColor = System.Drawing.Color.Red
        Me.lblConfirmedVIP.Location = New System.Drawing.Point(563, 495)
        Me.lblConfirmedVIP.Name = "lblConfirmedVIP"
        Me.lblConfirmedVIP.Size = New System.Drawing.Size(54, 13)
        Me.lblConfirmedVIP.TabIndex = 465
        Me.lblConfirmedVIP.Text = "Confirmed"
        '
        'PanelVIP
        '
        Me.PanelVIP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelVIP.AutoScroll = True
        Me.PanelVIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelVIP.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PanelVIP.Location = New System.Drawing.Point(1, 0)
        Me.PanelVIP.Name = "PanelVIP"
        Me.PanelVIP.Size = New System.Drawing.Size(931, 490)
        Me.PanelVIP.TabIndex = 2
        '
        'TabPageVVIP
        '
        Me.TabPageVVIP.Controls.Add(Me.lblTotalSeatsVVIP)
        Me.TabPageVVIP.Controls.Add(Me.lblRestVVIP)
        Me.TabPageVVIP.Controls.Add(Me.lblReservedVVIP)
        Me.TabPageVVIP.Controls.Add(Me.lblConfirmedVVIP)
        Me.TabPageVVIP.Controls.Add(Me.PanelVVIP)
        Me.TabPageVVIP.Location = New System.Drawing.Point(4, 22)
        Me.TabPageVVIP.Name = "TabPageVVIP"
        Me.TabPageVVIP.Size = New System.Drawing.Size(249, 95)
        Me.TabPageVVIP.TabIndex = 2
        Me.TabPageVVIP.Text = "V V I P Admission"
        Me.TabPageVVIP.UseVisualStyleBackColor = True
        '
        'lblTotalSeatsVVIP
        '
        Me.lblTotalSeatsVVIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalSeatsVVIP.AutoSize = True
        Me.lblTotalSeatsVVIP.Location = New System.Drawing.Point(126, 495)
        Me.lblTotalSeatsVVIP.Name = "lblTotalSeatsVVIP"
        Me.lblTotalSeatsVVIP.Size = New System.Drawing.Size(61, 13)
        Me.lblTotalSeatsVVIP.TabIndex = 471
        Me.lblTotalSeatsVVIP.Text = "Total Seats"
        '
        'lblRestVVIP
        '
        Me.lblRestVVIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRestVVIP.AutoSize = True
        Me.lblRestVVIP.Location = New System.Drawing.Point(777, 495)
        Me.lblRestVVIP.Name = "lblRestVVIP"
        Me.lblRestVVIP.Size = New System.Drawing.Size(29, 13)
        Me.lblRestVVIP.TabIndex = 470
        Me.lblRestVVIP.Text = "Rest"
        '
        'lblReservedVVIP
        '
        Me.lblReservedVVIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReservedVVIP.AutoSize = True
        Me.lblReservedVVIP.ForeColor = System.Drawing.Color.Blue
        Me.lblReservedVVIP.Location = New System.Drawing.Point(347, 495)
        Me.lblReservedVVIP.Name = "lblReservedVVIP"
        Me.lblReservedVVIP.Size = New System.Drawing.Size(56, 13)
        Me.lblReservedVVIP.TabIndex = 468
        Me.lblReservedVVIP.Text = "Reserverd"
        '
        'lblConfirmedVVIP
        '
        Me.lblConfirmedVVIP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConfirmedVVIP.AutoSize = True
        Me.lblConfirmedVVIP.ForeColor = System.Drawing.Color.Red
        Me.lblConfirmedVVIP.Location = New System.Drawing.Point(563, 495)
        Me.lblConfirmedVVIP.Name = "lblConfirmedVVIP"
        Me.lblConfirmedVVIP.Size = New System.Drawing.Size(54, 13)
        Me.lblConfirmedVVIP.TabIndex = 469
        Me.lblConfirmedVVIP.Text = "Confirmed"
        '
        'PanelVVIP
        '
        Me.PanelVVIP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelVVIP.AutoScroll = True
        Me.PanelVVIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelVVIP.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PanelVVIP.Location = New System.Drawing.Point(1, 0)
        Me.PanelVVIP.Name = "PanelVVIP"
        Me.PanelVVIP.Size = New System.Drawing.Size(931, 490)
        Me.PanelVVIP.TabIndex = 2
        '
        'TabPageInvitations
        '
        Me.TabPageInvitations.Controls.Add(Me.lblTotalSeatsInvitations)
        Me.TabPageInvitations.Controls.Add(Me.lblRestInvitations)
        Me.TabPageInvitations.Controls.Add(Me.lblReservedInvitations)
        Me.TabPageInvitations.Controls.Add(Me.lblConfirmInvitations)
        Me.TabPageInvitations.Controls.Add(Me.PanelInvitations)
        Me.TabPageInvitations.Location = New System.Drawing.Point(4, 22)
        Me.TabPageInvitations.Name = "TabPageInvitations"
        Me.TabPageInvitations.Size = New System.Drawing.Size(249, 95)
        Me.TabPageInvitations.TabIndex = 3
        Me.TabPageInvitations.Text = "Invitations"
        Me.TabPageInvitations.UseVisualStyleBackColor = True
        '
        'lblTotalSeatsInvitations
        '
        Me.lblTotalSeatsInvitations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalSeatsInvitations.AutoSize = True
        Me.lblTotalSeatsInvitations.Location = New System.Drawing.Point(126, 495)
        Me.lblTotalSeatsInvitations.Name = "lblTotalSeatsInvitations"
        Me.lblTotalSeatsInvitations.Size = New System.Drawing.Size(61, 13)
        Me.lblTotalSeatsInvitations.TabIndex = 475
        Me.lblTotalSeatsInvitations.Text = "Total Seats"
        '
        'lblRestInvitations
        '
        Me.lblRestInvitations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRestInvitations.AutoSize = True
        Me.lblRestInvitations.Location = New System.Drawing.Point(777, 495)
        Me.lblRestInvitations.Name = "lblRestInvitations"
        Me.lblRestInvitations.Size = New System.Drawing.Size(29, 13)
        Me.lblRestInvitations.TabIndex = 474
        Me.lblRestInvitations.Text = "Rest"
        '
        'lblReservedInvitations
        '
        Me.lblReservedInvitations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReservedInvitations.AutoSize = True
        Me.lblReservedInvitations.ForeColor = System.Drawing.Color.Blue
        Me.lblReservedInvitations.Location = New System.Drawing.Point(347, 495)
        Me.lblReservedInvitations.Name = "lblReservedInvitations"
        Me.lblReservedInvitations.Size = New System.Drawing.Size(56, 13)
        Me.lblReservedInvitations.TabIndex = 472
        Me.lblReservedInvitations.Text = "Reserverd"
        '
        'lblConfirmInvitations
        '
        Me.lblConfirmInvitations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConfirmInvitations.AutoSize = True
        Me.lblConfirmInvitations.ForeColor = System.Drawing.Color.Red
        Me.lblConfirmInvitations.Location = New System.Drawing.Point(563, 495)
        Me.lblConfirmInvitations.Name = "lblConfirmInvitations"
        Me.lblConfirmInvitations.Size = New System.Drawing.Size(54, 13)
        Me.lblConfirmInvitations.TabIndex = 473
        Me.lblConfirmInvitations.Text = "Confirmed"
        '
        'PanelInvitations
        '
        Me.PanelInvitations.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelInvitations.AutoScroll = True
        Me.PanelInvitations.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelInvitations.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PanelInvitations.Location = New System.Drawing.Point(1, 0)
        Me.PanelInvitations.Name = "PanelInvitations"
        Me.PanelInvitations.Size = New System.Drawing.Size(931, 490)
        Me.PanelInvitations.TabIndex = 2
        '
        'TabPageMap
        '
        Me.TabPageMap.Controls.Add(Me.PanelMap)
        Me.TabPageMap.Controls.Add(Me.Splitter1)
        Me.TabPageMap.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMap.Name = "TabPageMap"
        Me.TabPageMap.Size = New System.Drawing.Size(249, 95)
        Me.TabPageMap.TabIndex = 4
        Me.TabPageMap.Text = "Map"
        Me.TabPageMap.UseVisualStyleBackColor = True
        '
        'PanelMap
        '
        Me.PanelMap.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelMap.BackColor = System.Drawing.Color.Transparent
        Me.PanelMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMap.Location = New System.Drawing.Point(3, 0)
        Me.PanelMap.Name = "PanelMap"
        Me.PanelMap.Size = New System.Drawing.Size(246, 95)
        Me.PanelMap.TabIndex = 3
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 95)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PanelTest)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(249, 95)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "TabPageTest"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PanelTest
        '
        Me.PanelTest.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelTest.BackColor = System.Drawing.Color.Transparent
        Me.PanelTest.BackgroundImage = CType(resources.GetObject("PanelTest.BackgroundImage"), System.Drawing.Image)
        Me.PanelTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PanelTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTest.Location = New System.Drawing.Point(0, 0)
        Me.PanelTest.Name = "PanelTest"
        Me.PanelTest.Size = New System.Drawing.Size(249, 95)
        Me.PanelTest.TabIndex = 4
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(1, 624)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(941, 23)
        Me.ProgressBar1.TabIndex = 466
        Me.ProgressBar1.Visible = False
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRefresh.Image = My.Resources.Resources.Ex
        Me.btnRefresh.Location = New System.Drawing.Point(192, 589)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(57, 57)
        Me.btnRefresh.TabIndex = 467
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'btnSelectAll
        '
        Me.btnSelectAll.ForeColor = System.Drawing.Color.Blue
        Me.btnSelectAll.Location = New System.Drawing.Point(370, 4)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(71, 23)
        Me.btnSelectAll.TabIndex = 396
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnDeselect
        '
        Me.btnDeselect.ForeColor = System.Drawing.Color.Red
        Me.btnDeselect.Location = New System.Drawing.Point(370, 28)
        Me.btnDeselect.Name = "btnDeselect"
        Me.btnDeselect.Size = New System.Drawing.Size(71, 23)
        Me.btnDeselect.TabIndex = 397
        Me.btnDeselect.Text = "Deselect All"
        Me.btnDeselect.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'cboEvents
        '
        Me.cboEvents.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEvents.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboEvents.FormattingEnabled = True
        Me.cboEvents.Location = New System.Drawing.Point(51, 2)
        Me.cboEvents.Name = "cboEvents"
        Me.cboEvents.Size = New System.Drawing.Size(373, 24)
        Me.cboEvents.TabIndex = 470
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(428, 2)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(150, 24)
        Me.cboCategory.TabIndex = 471
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(-3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 22)
        Me.Label1.TabIndex = 472
        Me.Label1.Text = "Event"
        '
        'PanelAllMap
        '
        Me.PanelAllMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelAllMap.BackColor = System.Drawing.Color.White
        Me.PanelAllMap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelAllMap.Location = New System.Drawing.Point(5, 62)
        Me.PanelAllMap.Name = "PanelAllMap"
        Me.PanelAllMap.Size = New System.Drawing.Size(937, 509)
        Me.PanelAllMap.TabIndex = 474
        '
        'PanelMapImage
        '
        Me.PanelMapImage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelMapImage.BackColor = System.Drawing.Color.White
        Me.PanelMapImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelMapImage.Location = New System.Drawing.Point(1, 1)
        Me.PanelMapImage.Name = "PanelMapImage"
        Me.PanelMapImage.Size = New System.Drawing.Size(942, 568)
        Me.PanelMapImage.TabIndex = 475
        Me.PanelMapImage.Visible = False
        '
        'btnFullMap
        '
        Me.btnFullMap.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnFullMap.Image = My.Resources.Resources.EventLayout2
        Me.btnFullMap.Location = New System.Drawing.Point(255, 589)
        Me.btnFullMap.Name = "btnFullMap"
        Me.btnFullMap.Size = New System.Drawing.Size(60, 57)
        Me.btnFullMap.TabIndex = 480
        Me.btnFullMap.Text = "Full Map"
        Me.btnFullMap.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFullMap.UseVisualStyleBackColor = True
        '
        'lblTotalSeatsAll
        '
        Me.lblTotalSeatsAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotalSeatsAll.AutoSize = True
        Me.lblTotalSeatsAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSeatsAll.Location = New System.Drawing.Point(165, 572)
        Me.lblTotalSeatsAll.Name = "lblTotalSeatsAll"
        Me.lblTotalSeatsAll.Size = New System.Drawing.Size(80, 17)
        Me.lblTotalSeatsAll.TabIndex = 479
        Me.lblTotalSeatsAll.Text = "Total Seats"
        '
        'lblAvailableAll
        '
        Me.lblAvailableAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAvailableAll.AutoSize = True
        Me.lblAvailableAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvailableAll.ForeColor = System.Drawing.Color.Green
        Me.lblAvailableAll.Location = New System.Drawing.Point(816, 572)
        Me.lblAvailableAll.Name = "lblAvailableAll"
        Me.lblAvailableAll.Size = New System.Drawing.Size(65, 17)
        Me.lblAvailableAll.TabIndex = 478
        Me.lblAvailableAll.Text = "Available"
        '
        'lblReserverdAll
        '
        Me.lblReserverdAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReserverdAll.AutoSize = True
        Me.lblReserverdAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReserverdAll.ForeColor = System.Drawing.Color.Blue
        Me.lblReserverdAll.Location = New System.Drawing.Point(386, 572)
        Me.lblReserverdAll.Name = "lblReserverdAll"
        Me.lblReserverdAll.Size = New System.Drawing.Size(74, 17)
        Me.lblReserverdAll.TabIndex = 476
        Me.lblReserverdAll.Text = "Reserverd"
        '
        'lblConfirmedAll
        '
        Me.lblConfirmedAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConfirmedAll.AutoSize = True
        Me.lblConfirmedAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmedAll.ForeColor = System.Drawing.Color.Red
        Me.lblConfirmedAll.Location = New System.Drawing.Point(602, 572)
        Me.lblConfirmedAll.Name = "lblConfirmedAll"
        Me.lblConfirmedAll.Size = New System.Drawing.Size(72, 17)
        Me.lblConfirmedAll.TabIndex = 477
        Me.lblConfirmedAll.Text = "Confirmed"
        '
        'cboSector
        '
        Me.cboSector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSector.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSector.FormattingEnabled = True
        Me.cboSector.Location = New System.Drawing.Point(583, 2)
        Me.cboSector.Name = "cboSector"
        Me.cboSector.Size = New System.Drawing.Size(150, 24)
        Me.cboSector.TabIndex = 480
        '
        'PanelTitle
        '
        Me.PanelTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelTitle.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelTitle.Controls.Add(Me.btnStop)
        Me.PanelTitle.Controls.Add(Me.cboEvents)
        Me.PanelTitle.Controls.Add(Me.cboSector)
        Me.PanelTitle.Controls.Add(Me.btnView)
        Me.PanelTitle.Controls.Add(Me.cboCategory)
        Me.PanelTitle.Controls.Add(Me.Label1)
        Me.PanelTitle.Controls.Add(Me.cboZoomInOut)
        Me.PanelTitle.Location = New System.Drawing.Point(1, 28)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(941, 32)
        Me.PanelTitle.TabIndex = 449
        '
        'PanelModify
        '
        Me.PanelModify.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelModify.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelModify.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelModify.Controls.Add(Me.btnBringToFront)
        Me.PanelModify.Controls.Add(Me.btnSendToBack)
        Me.PanelModify.Controls.Add(Me.btnDeleteSeats)
        Me.PanelModify.Controls.Add(Me.txtSeatNbr)
        Me.PanelModify.Controls.Add(Me.AddImage)
        Me.PanelModify.Controls.Add(Me.btnAddSeats)
        Me.PanelModify.Controls.Add(Me.txtSeatCateg)
        Me.PanelModify.Controls.Add(Me.btnMoveDown)
        Me.PanelModify.Controls.Add(Me.btnMoveUp)
        Me.PanelModify.Controls.Add(Me.btnSelectAll)
        Me.PanelModify.Controls.Add(Me.btnDeselect)
        Me.PanelModify.Controls.Add(Me.btnMoveRight)
        Me.PanelModify.Controls.Add(Me.btnMoveLeft)
        Me.PanelModify.Location = New System.Drawing.Point(376, 590)
        Me.PanelModify.Name = "PanelModify"
        Me.PanelModify.Size = New System.Drawing.Size(445, 57)
        Me.PanelModify.TabIndex = 449
        '
        'btnBringToFront
        '
        Me.btnBringToFront.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnBringToFront.Image = My.Resources.Resources.BringToFront
        Me.btnBringToFront.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBringToFront.Location = New System.Drawing.Point(4, 2)
        Me.btnBringToFront.Name = "btnBringToFront"
        Me.btnBringToFront.Size = New System.Drawing.Size(91, 24)
        Me.btnBringToFront.TabIndex = 487
        Me.btnBringToFront.Text = "Bring Front"
        Me.btnBringToFront.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBringToFront.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBringToFront.UseVisualStyleBackColor = True
        '
        'btnSendToBack
        '
        Me.btnSendToBack.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSendToBack.Image = My.Resources.Resources.SendToBack
        Me.btnSendToBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSendToBack.Location = New System.Drawing.Point(4, 27)
        Me.btnSendToBack.Name = "btnSendToBack"
        Me.btnSendToBack.Size = New System.Drawing.Size(91, 24)
        Me.btnSendToBack.TabIndex = 486
        Me.btnSendToBack.Text = "Send Back"
        Me.btnSendToBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSendToBack.UseVisualStyleBackColor = True
        '
        'btnDeleteSeats
        '
        Me.btnDeleteSeats.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDeleteSeats.ForeColor = System.Drawing.Color.Red
        Me.btnDeleteSeats.Location = New System.Drawing.Point(201, 28)
        Me.btnDeleteSeats.Name = "btnDeleteSeats"
        Me.btnDeleteSeats.Size = New System.Drawing.Size(77, 23)
        Me.btnDeleteSeats.TabIndex = 485
        Me.btnDeleteSeats.Text = "Delete Seats"
        Me.btnDeleteSeats.UseVisualStyleBackColor = True
        '
        'txtSeatNbr
        '
        Me.txtSeatNbr.Location = New System.Drawing.Point(153, 6)
        Me.txtSeatNbr.Name = "txtSeatNbr"
        Me.txtSeatNbr.Size = New System.Drawing.Size(44, 20)
        Me.txtSeatNbr.TabIndex = 484
        Me.txtSeatNbr.Text = "0"
        Me.txtSeatNbr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AddImage
        '
        Me.AddImage.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.AddImage.Location = New System.Drawing.Point(98, 28)
        Me.AddImage.Name = "AddImage"
        Me.AddImage.Size = New System.Drawing.Size(102, 23)
        Me.AddImage.TabIndex = 482
        Me.AddImage.Text = "Add Image"
        Me.AddImage.UseVisualStyleBackColor = True
        '
        'btnAddSeats
        '
        Me.btnAddSeats.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAddSeats.ForeColor = System.Drawing.Color.Blue
        Me.btnAddSeats.Location = New System.Drawing.Point(201, 4)
        Me.btnAddSeats.Name = "btnAddSeats"
        Me.btnAddSeats.Size = New System.Drawing.Size(77, 23)
        Me.btnAddSeats.TabIndex = 483
        Me.btnAddSeats.Text = "Add Seats"
        Me.btnAddSeats.UseVisualStyleBackColor = True
        '
        'txtSeatCateg
        '
        Me.txtSeatCateg.Location = New System.Drawing.Point(97, 6)
        Me.txtSeatCateg.Name = "txtSeatCateg"
        Me.txtSeatCateg.Size = New System.Drawing.Size(54, 20)
        Me.txtSeatCateg.TabIndex = 402
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Location = New System.Drawing.Point(304, 27)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(40, 24)
        Me.btnMoveDown.TabIndex = 401
        Me.btnMoveDown.Text = "v"
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Location = New System.Drawing.Point(304, 4)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(40, 24)
        Me.btnMoveUp.TabIndex = 400
        Me.btnMoveUp.Text = "^"
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'btnMoveRight
        '
        Me.btnMoveRight.Location = New System.Drawing.Point(344, 4)
        Me.btnMoveRight.Name = "btnMoveRight"
        Me.btnMoveRight.Size = New System.Drawing.Size(25, 47)
        Me.btnMoveRight.TabIndex = 399
        Me.btnMoveRight.Text = "->"
        Me.btnMoveRight.UseVisualStyleBackColor = True
        '
        'btnMoveLeft
        '
        Me.btnMoveLeft.Location = New System.Drawing.Point(279, 4)
        Me.btnMoveLeft.Name = "btnMoveLeft"
        Me.btnMoveLeft.Size = New System.Drawing.Size(25, 47)
        Me.btnMoveLeft.TabIndex = 398
        Me.btnMoveLeft.Text = "<-"
        Me.btnMoveLeft.UseVisualStyleBackColor = True
        '
        'btnHide
        '
        Me.btnHide.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnHide.Image = My.Resources.Resources.Hide
        Me.btnHide.Location = New System.Drawing.Point(320, 589)
        Me.btnHide.Name = "btnHide"
        Me.btnHide.Size = New System.Drawing.Size(57, 57)
        Me.btnHide.TabIndex = 481
        Me.btnHide.Text = "&Hide"
        Me.btnHide.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnHide.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnNext.Location = New System.Drawing.Point(436, 599)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(43, 40)
        Me.btnNext.TabIndex = 487
        Me.btnNext.Text = "->"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnPrevious.Location = New System.Drawing.Point(389, 599)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(43, 40)
        Me.btnPrevious.TabIndex = 486
        Me.btnPrevious.Text = "<-"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'lblTest
        '
        Me.lblTest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTest.AutoSize = True
        Me.lblTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTest.Location = New System.Drawing.Point(3, 572)
        Me.lblTest.Name = "lblTest"
        Me.lblTest.Size = New System.Drawing.Size(80, 17)
        Me.lblTest.TabIndex = 488
        Me.lblTest.Text = "Total Seats"
        '
        'Reservations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = False
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(944, 649)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblTest)
        Me.Controls.Add(Me.btnHide)
        Me.Controls.Add(Me.btnFullMap)
        Me.Controls.Add(Me.PanelModify)
        Me.Controls.Add(Me.lblTotalSeatsAll)
        Me.Controls.Add(Me.lblAvailableAll)
        Me.Controls.Add(Me.lblReserverdAll)
        Me.Controls.Add(Me.lblConfirmedAll)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.tabControlReservation)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.PanelTit)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnConfirm)
        Me.Controls.Add(Me.btnReserve)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.PanelTitle)
        Me.Controls.Add(Me.PanelAllMap)
        Me.Controls.Add(Me.PanelMapImage)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevious)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "Reservations"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.PanelTit.ResumeLayout(False)
        Me.PanelTit.PerformLayout()
        Me.tabControlReservation.ResumeLayout(False)
        Me.TabPageRegular.ResumeLayout(False)
        Me.TabPageRegular.PerformLayout()
        Me.TabPageVIP.ResumeLayout(False)
        Me.TabPageVIP.PerformLayout()
        Me.TabPageVVIP.ResumeLayout(False)
        Me.TabPageVVIP.PerformLayout()
        Me.TabPageInvitations.ResumeLayout(False)
        Me.TabPageInvitations.PerformLayout()
        Me.TabPageMap.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelTitle.PerformLayout()
        Me.PanelModify.ResumeLayout(False)
        Me.PanelModify.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

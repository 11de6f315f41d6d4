Partial Class BarcodeCustom
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CrRepPreview = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.nupFieldWidth = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblHeight = New System.Windows.Forms.Label
        Me.nupFieldHeight = New System.Windows.Forms.NumericUpDown
        Me.txtCompName = New System.Windows.Forms.TextBox
        Me.txtBarcode = New System.Windows.Forms.TextBox
        Me.txtProductName = New System.Windows.Forms.TextBox
        Me.txtSupName = New System.Windows.Forms.TextBox
        Me.txtComRef = New System.Windows.Forms.TextBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.txtExpDate = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboPrinterName = New System.Windows.Forms.ComboBox
        Me.grBxFieldSize = New System.Windows.Forms.GroupBox
        Me.lblLabelSizeHmm = New System.Windows.Forms.Label
        Me.lblLabelSizeWmm = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboFonts = New System.Windows.Forms.ComboBox
        Me.nupFontSize = New System.Windows.Forms.NumericUpDown
        Me.ckBold = New System.Windows.Forms.CheckBox
        Me.grBxFieldLocation = New System.Windows.Forms.GroupBox
        Me.nupFieldLocY = New System.Windows.Forms.NumericUpDown
        Me.nupFieldLocX = New System.Windows.Forms.NumericUpDown
        Me.lblX = New System.Windows.Forms.Label
        Me.lblY = New System.Windows.Forms.Label
        Me.btnPreview = New System.Windows.Forms.Button
        Me.cboFieldName = New System.Windows.Forms.ComboBox
        Me.txtBarName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBarNo = New System.Windows.Forms.TextBox
        Me.ckThermal = New System.Windows.Forms.CheckBox
        Me.ckHide = New System.Windows.Forms.CheckBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnModify = New System.Windows.Forms.Button
        Me.txtRecordPosition = New System.Windows.Forms.TextBox
        Me.btnMoveLast = New System.Windows.Forms.Button
        Me.btnMoveNext = New System.Windows.Forms.Button
        Me.btnMovePrevious = New System.Windows.Forms.Button
        Me.btnMoveFirst = New System.Windows.Forms.Button
        Me.grBxUnprint = New System.Windows.Forms.GroupBox
        Me.lblUnprintBottommm = New System.Windows.Forms.Label
        Me.lblUnprintTopmm = New System.Windows.Forms.Label
        Me.nupNoPrintBottom = New System.Windows.Forms.NumericUpDown
        Me.nupNoPrintTop = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblUnprintRightmm = New System.Windows.Forms.Label
        Me.lblUnprintLeftmm = New System.Windows.Forms.Label
        Me.nupNoPrintRight = New System.Windows.Forms.NumericUpDown
        Me.nupNoPrintLeft = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.grBxBarSize = New System.Windows.Forms.GroupBox
        Me.lblPrinterPaperSize = New System.Windows.Forms.Label
        Me.btnViewPaperSizes = New System.Windows.Forms.Button
        Me.lblBarcSizeHmm = New System.Windows.Forms.Label
        Me.cboPrintServer = New System.Windows.Forms.ComboBox
        Me.lblBarcSizeWmm = New System.Windows.Forms.Label
        Me.nupBarcHeight = New System.Windows.Forms.NumericUpDown
        Me.nupBarcWidth = New System.Windows.Forms.NumericUpDown
        Me.lblColumnWidth = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.grBxAll = New System.Windows.Forms.GroupBox
        Me.lblField = New System.Windows.Forms.Label
        Me.cboRotation = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cboZoom = New System.Windows.Forms.ComboBox
        Me.lblZoom = New System.Windows.Forms.Label
        Me.PanelMoves = New System.Windows.Forms.Panel
        Me.btnMoveDown = New System.Windows.Forms.Button
        Me.btnMoveRight = New System.Windows.Forms.Button
        Me.btnMoveLeft = New System.Windows.Forms.Button
        Me.btnMoveUp = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.OriginalLabelPanel = New System.Windows.Forms.Panel
        Me.PanelModify = New System.Windows.Forms.Panel
        Me.btnBringToFront = New System.Windows.Forms.Button
        Me.btnSendToBack = New System.Windows.Forms.Button
        Me.btnDeleteSeats = New System.Windows.Forms.Button
        Me.txtSeatNbr = New System.Windows.Forms.TextBox
        Me.AddImage = New System.Windows.Forms.Button
        Me.btnAddSeats = New System.Windows.Forms.Button
        Me.txtSeatCateg = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnDeselect = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.grBxLabel = New System.Windows.Forms.GroupBox
        Me.grd = New System.Windows.Forms.DataGridView
        CType(Me.nupFieldWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupFieldHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grBxFieldSize.SuspendLayout()
        CType(Me.nupFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grBxFieldLocation.SuspendLayout()
        CType(Me.nupFieldLocY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupFieldLocX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grBxUnprint.SuspendLayout()
        CType(Me.nupNoPrintBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupNoPrintTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupNoPrintRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupNoPrintLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grBxBarSize.SuspendLayout()
        CType(Me.nupBarcHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupBarcWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grBxAll.SuspendLayout()
        Me.PanelMoves.SuspendLayout()
        Me.PanelModify.SuspendLayout()
        Me.grBxLabel.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CrRepPreview
        '
        Me.CrRepPreview.ActiveViewIndex = -1
        Me.CrRepPreview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrRepPreview.DisplayGroupTree = False
        Me.CrRepPreview.DisplayStatusBar = False
        Me.CrRepPreview.Dock = System.Windows.Forms.DockStyle.Left
        Me.CrRepPreview.Location = New System.Drawing.Point(0, 0)
        Me.CrRepPreview.Name = "CrRepPreview"
        Me.CrRepPreview.SelectionFormula = ""
        Me.CrRepPreview.ShowCloseButton = False
        Me.CrRepPreview.ShowExportButton = False
        Me.CrRepPreview.ShowGroupTreeButton = False
        Me.CrRepPreview.ShowTextSearchButton = False
        Me.CrRepPreview.Size = New System.Drawing.Size(449, 544)
        Me.CrRepPreview.TabIndex = 0
        Me.CrRepPreview.ViewTimeSelectionFormula = ""
        '
        'nupFieldWidth
        '
        Me.nupFieldWidth.DecimalPlaces = 2
        Me.nupFieldWidth.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupFieldWidth.Location = New System.Drawing.Point(44, 17)
        Me.nupFieldWidth.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupFieldWidth.Name = "nupFieldWidth"
        Me.nupFieldWidth.Size = New System.Drawing.Size(73, 20)
        Me.nupFieldWidth.TabIndex = 1
        Me.nupFieldWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupFieldWidth.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Width"
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Location = New System.Drawing.Point(4, 46)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(38, 13)
        Me.lblHeight.TabIndex = 4
        Me.lblHeight.Text = "Height"
        '
        'nupFieldHeight
        '
        Me.nupFieldHeight.DecimalPlaces = 2
        Me.nupFieldHeight.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupFieldHeight.Location = New System.Drawing.Point(44, 43)
        Me.nupFieldHeight.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupFieldHeight.Name = "nupFieldHeight"
        Me.nupFieldHeight.Size = New System.Drawing.Size(73, 20)
        Me.nupFieldHeight.TabIndex = 3
        Me.nupFieldHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupFieldHeight.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'txtCompName
        '
        Me.txtCompName.BackColor = System.Drawing.Color.White
        Me.txtCompName.Location = New System.Drawing.Point(22, 10)
        Me.txtCompName.Name = "txtCompName"
        Me.txtCompName.ReadOnly = True
        Me.txtCompName.Size = New System.Drawing.Size(118, 20)
        Me.txtCompName.TabIndex = 5
        Me.txtCompName.Tag = "CompName1"
        Me.txtCompName.Text = "Company Name"
        Me.txtCompName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBarcode
        '
        Me.txtBarcode.BackColor = System.Drawing.Color.White
        Me.txtBarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBarcode.Location = New System.Drawing.Point(22, 33)
        Me.txtBarcode.Multiline = True
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.ReadOnly = True
        Me.txtBarcode.Size = New System.Drawing.Size(118, 42)
        Me.txtBarcode.TabIndex = 6
        Me.txtBarcode.Tag = "ProdNumber1"
        Me.txtBarcode.Text = "1234567890"
        Me.txtBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtProductName
        '
        Me.txtProductName.BackColor = System.Drawing.Color.White
        Me.txtProductName.Location = New System.Drawing.Point(4, 78)
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.ReadOnly = True
        Me.txtProductName.Size = New System.Drawing.Size(153, 20)
        Me.txtProductName.TabIndex = 7
        Me.txtProductName.Tag = "ProdName1"
        Me.txtProductName.Text = "Product Name"
        '
        'txtSupName
        '
        Me.txtSupName.BackColor = System.Drawing.Color.White
        Me.txtSupName.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupName.Location = New System.Drawing.Point(5, 9)
        Me.txtSupName.Multiline = True
        Me.txtSupName.Name = "txtSupName"
        Me.txtSupName.ReadOnly = True
        Me.txtSupName.Size = New System.Drawing.Size(15, 69)
        Me.txtSupName.TabIndex = 8
        Me.txtSupName.Tag = "SupName1"
        Me.txtSupName.Text = "S" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "U" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "P" & Global.Microsoft.VisualBasic.ChrW(13) & _
            Global.Microsoft.VisualBasic.ChrW(10) & "L" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R"
        '
        'txtComRef
        '
        Me.txtComRef.BackColor = System.Drawing.Color.White
        Me.txtComRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 5.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComRef.Location = New System.Drawing.Point(142, 9)
        Me.txtComRef.Multiline = True
        Me.txtComRef.Name = "txtComRef"
        Me.txtComRef.ReadOnly = True
        Me.txtComRef.Size = New System.Drawing.Size(15, 69)
        Me.txtComRef.TabIndex = 9
        Me.txtComRef.Tag = "ComRef1"
        Me.txtComRef.Text = "R" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "F" & Global.Microsoft.VisualBasic.ChrW(13) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "R" & Global.Microsoft.VisualBasic.ChrW(13) & _
            Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "N" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "C" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "E" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.Color.White
        Me.txtPrice.Location = New System.Drawing.Point(107, 100)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.ReadOnly = True
        Me.txtPrice.Size = New System.Drawing.Size(50, 20)
        Me.txtPrice.TabIndex = 10
        Me.txtPrice.Tag = "SaleTTC1"
        Me.txtPrice.Text = "10,000"
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtExpDate
        '
        Me.txtExpDate.BackColor = System.Drawing.Color.White
        Me.txtExpDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpDate.Location = New System.Drawing.Point(5, 102)
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.ReadOnly = True
        Me.txtExpDate.Size = New System.Drawing.Size(55, 17)
        Me.txtExpDate.TabIndex = 11
        Me.txtExpDate.Tag = "ExpDate1"
        Me.txtExpDate.Text = "Expiry Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(25, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 323
        Me.Label2.Text = "Printer"
        '
        'cboPrinterName
        '
        Me.cboPrinterName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinterName.FormattingEnabled = True
        Me.cboPrinterName.Location = New System.Drawing.Point(65, 39)
        Me.cboPrinterName.Name = "cboPrinterName"
        Me.cboPrinterName.Size = New System.Drawing.Size(234, 21)
        Me.cboPrinterName.TabIndex = 322
        '
        'grBxFieldSize
        '
        Me.grBxFieldSize.Controls.Add(Me.lblLabelSizeHmm)
        Me.grBxFieldSize.Controls.Add(Me.lblLabelSizeWmm)
        Me.grBxFieldSize.Controls.Add(Me.nupFieldHeight)
        Me.grBxFieldSize.Controls.Add(Me.nupFieldWidth)
        Me.grBxFieldSize.Controls.Add(Me.Label1)
        Me.grBxFieldSize.Controls.Add(Me.lblHeight)
        Me.grBxFieldSize.Enabled = False
        Me.grBxFieldSize.Location = New System.Drawing.Point(453, 321)
        Me.grBxFieldSize.Name = "grBxFieldSize"
        Me.grBxFieldSize.Size = New System.Drawing.Size(196, 73)
        Me.grBxFieldSize.TabIndex = 324
        Me.grBxFieldSize.TabStop = False
        Me.grBxFieldSize.Text = "Size"
        '
        'lblLabelSizeHmm
        '
        Me.lblLabelSizeHmm.AutoSize = True
        Me.lblLabelSizeHmm.Location = New System.Drawing.Point(119, 46)
        Me.lblLabelSizeHmm.Name = "lblLabelSizeHmm"
        Me.lblLabelSizeHmm.Size = New System.Drawing.Size(23, 13)
        Me.lblLabelSizeHmm.TabIndex = 6
        Me.lblLabelSizeHmm.Text = "mm"
        '
        'lblLabelSizeWmm
        '
        Me.lblLabelSizeWmm.AutoSize = True
        Me.lblLabelSizeWmm.Location = New System.Drawing.Point(119, 20)
        Me.lblLabelSizeWmm.Name = "lblLabelSizeWmm"
        Me.lblLabelSizeWmm.Size = New System.Drawing.Size(23, 13)
        Me.lblLabelSizeWmm.TabIndex = 5
        Me.lblLabelSizeWmm.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 326
        Me.Label3.Text = "Font"
        '
        'cboFonts
        '
        Me.cboFonts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFonts.FormattingEnabled = True
        Me.cboFonts.Location = New System.Drawing.Point(45, 39)
        Me.cboFonts.Name = "cboFonts"
        Me.cboFonts.Size = New System.Drawing.Size(193, 21)
        Me.cboFonts.TabIndex = 325
        '
        'nupFontSize
        '
        Me.nupFontSize.DecimalPlaces = 2
        Me.nupFontSize.Location = New System.Drawing.Point(267, 40)
        Me.nupFontSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nupFontSize.Name = "nupFontSize"
        Me.nupFontSize.Size = New System.Drawing.Size(57, 20)
        Me.nupFontSize.TabIndex = 5
        Me.nupFontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupFontSize.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'ckBold
        '
        Me.ckBold.AutoSize = True
        Me.ckBold.Location = New System.Drawing.Point(328, 43)
        Me.ckBold.Name = "ckBold"
        Me.ckBold.Size = New System.Drawing.Size(47, 17)
        Me.ckBold.TabIndex = 327
        Me.ckBold.Text = "Bold"
        Me.ckBold.UseVisualStyleBackColor = True
        '
        'grBxFieldLocation
        '
        Me.grBxFieldLocation.Controls.Add(Me.nupFieldLocY)
        Me.grBxFieldLocation.Controls.Add(Me.nupFieldLocX)
        Me.grBxFieldLocation.Controls.Add(Me.lblX)
        Me.grBxFieldLocation.Controls.Add(Me.lblY)
        Me.grBxFieldLocation.Enabled = False
        Me.grBxFieldLocation.Location = New System.Drawing.Point(652, 321)
        Me.grBxFieldLocation.Name = "grBxFieldLocation"
        Me.grBxFieldLocation.Size = New System.Drawing.Size(110, 73)
        Me.grBxFieldLocation.TabIndex = 325
        Me.grBxFieldLocation.TabStop = False
        Me.grBxFieldLocation.Text = "Location"
        '
        'nupFieldLocY
        '
        Me.nupFieldLocY.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupFieldLocY.Location = New System.Drawing.Point(31, 43)
        Me.nupFieldLocY.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupFieldLocY.Name = "nupFieldLocY"
        Me.nupFieldLocY.Size = New System.Drawing.Size(73, 20)
        Me.nupFieldLocY.TabIndex = 3
        Me.nupFieldLocY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupFieldLocY.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nupFieldLocX
        '
        Me.nupFieldLocX.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupFieldLocX.Location = New System.Drawing.Point(31, 17)
        Me.nupFieldLocX.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupFieldLocX.Name = "nupFieldLocX"
        Me.nupFieldLocX.Size = New System.Drawing.Size(73, 20)
        Me.nupFieldLocX.TabIndex = 1
        Me.nupFieldLocX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupFieldLocX.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(9, 20)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(20, 13)
        Me.lblX.TabIndex = 2
        Me.lblX.Text = "X I"
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(9, 46)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(23, 13)
        Me.lblY.TabIndex = 4
        Me.lblY.Text = "Y --"
        '
        'btnPreview
        '
        Me.btnPreview.BackgroundImage = My.Resources.Resources.View
        Me.btnPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPreview.Enabled = False
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPreview.Location = New System.Drawing.Point(787, 182)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(57, 57)
        Me.btnPreview.TabIndex = 328
        Me.btnPreview.Text = "Preview"
        Me.btnPreview.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnPreview.UseVisualStyleBackColor = True
        Me.btnPreview.Visible = False
        '
        'cboFieldName
        '
        Me.cboFieldName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFieldName.FormattingEnabled = True
        Me.cboFieldName.Location = New System.Drawing.Point(46, 12)
        Me.cboFieldName.Name = "cboFieldName"
        Me.cboFieldName.Size = New System.Drawing.Size(164, 21)
        Me.cboFieldName.TabIndex = 329
        '
        'txtBarName
        '
        Me.txtBarName.Location = New System.Drawing.Point(523, 5)
        Me.txtBarName.Name = "txtBarName"
        Me.txtBarName.ReadOnly = True
        Me.txtBarName.Size = New System.Drawing.Size(283, 20)
        Me.txtBarName.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(458, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 330
        Me.Label4.Text = "Label Name"
        '
        'txtBarNo
        '
        Me.txtBarNo.Enabled = False
        Me.txtBarNo.Location = New System.Drawing.Point(809, 5)
        Me.txtBarNo.Name = "txtBarNo"
        Me.txtBarNo.ReadOnly = True
        Me.txtBarNo.Size = New System.Drawing.Size(33, 20)
        Me.txtBarNo.TabIndex = 331
        Me.txtBarNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ckThermal
        '
        Me.ckThermal.AutoSize = True
        Me.ckThermal.Location = New System.Drawing.Point(305, 42)
        Me.ckThermal.Name = "ckThermal"
        Me.ckThermal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ckThermal.Size = New System.Drawing.Size(64, 17)
        Me.ckThermal.TabIndex = 332
        Me.ckThermal.Text = "Thermal"
        Me.ckThermal.UseVisualStyleBackColor = True
        '
        'ckHide
        '
        Me.ckHide.AutoSize = True
        Me.ckHide.Location = New System.Drawing.Point(328, 14)
        Me.ckHide.Name = "ckHide"
        Me.ckHide.Size = New System.Drawing.Size(48, 17)
        Me.ckHide.TabIndex = 333
        Me.ckHide.Text = "Hide"
        Me.ckHide.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.Location = New System.Drawing.Point(790, 483)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 342
        Me.btnClose.Text = "&Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = My.Resources.Resources.del
        Me.btnDelete.Location = New System.Drawing.Point(579, 483)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(57, 57)
        Me.btnDelete.TabIndex = 336
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Image = My.Resources.Resources.NewFile
        Me.btnNew.Location = New System.Drawing.Point(453, 483)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(57, 57)
        Me.btnNew.TabIndex = 334
        Me.btnNew.Text = "&New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnModify
        '
        Me.btnModify.Image = My.Resources.Resources.Modif
        Me.btnModify.Location = New System.Drawing.Point(516, 483)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(57, 57)
        Me.btnModify.TabIndex = 335
        Me.btnModify.Text = "&Modify"
        Me.btnModify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'txtRecordPosition
        '
        Me.txtRecordPosition.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtRecordPosition.Enabled = False
        Me.txtRecordPosition.Location = New System.Drawing.Point(668, 486)
        Me.txtRecordPosition.Name = "txtRecordPosition"
        Me.txtRecordPosition.ReadOnly = True
        Me.txtRecordPosition.Size = New System.Drawing.Size(90, 20)
        Me.txtRecordPosition.TabIndex = 343
        Me.txtRecordPosition.TabStop = False
        Me.txtRecordPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMoveLast
        '
        Me.btnMoveLast.Location = New System.Drawing.Point(753, 509)
        Me.btnMoveLast.Name = "btnMoveLast"
        Me.btnMoveLast.Size = New System.Drawing.Size(31, 31)
        Me.btnMoveLast.TabIndex = 341
        Me.btnMoveLast.Text = ">|"
        Me.btnMoveLast.UseVisualStyleBackColor = True
        '
        'btnMoveNext
        '
        Me.btnMoveNext.Location = New System.Drawing.Point(716, 509)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Size = New System.Drawing.Size(31, 31)
        Me.btnMoveNext.TabIndex = 340
        Me.btnMoveNext.Text = ">"
        Me.btnMoveNext.UseVisualStyleBackColor = True
        '
        'btnMovePrevious
        '
        Me.btnMovePrevious.Location = New System.Drawing.Point(679, 509)
        Me.btnMovePrevious.Name = "btnMovePrevious"
        Me.btnMovePrevious.Size = New System.Drawing.Size(31, 31)
        Me.btnMovePrevious.TabIndex = 339
        Me.btnMovePrevious.Text = "<"
        Me.btnMovePrevious.UseVisualStyleBackColor = True
        '
        'btnMoveFirst
        '
        Me.btnMoveFirst.Location = New System.Drawing.Point(642, 509)
        Me.btnMoveFirst.Name = "btnMoveFirst"
        Me.btnMoveFirst.Size = New System.Drawing.Size(31, 31)
        Me.btnMoveFirst.TabIndex = 338
        Me.btnMoveFirst.Text = "|<"
        Me.btnMoveFirst.UseVisualStyleBackColor = True
        '
        'grBxUnprint
        '
        Me.grBxUnprint.Controls.Add(Me.lblUnprintBottommm)
        Me.grBxUnprint.Controls.Add(Me.lblUnprintTopmm)
        Me.grBxUnprint.Controls.Add(Me.nupNoPrintBottom)
        Me.grBxUnprint.Controls.Add(Me.nupNoPrintTop)
        Me.grBxUnprint.Controls.Add(Me.Label13)
        Me.grBxUnprint.Controls.Add(Me.Label14)
        Me.grBxUnprint.Controls.Add(Me.lblUnprintRightmm)
        Me.grBxUnprint.Controls.Add(Me.lblUnprintLeftmm)
        Me.grBxUnprint.Controls.Add(Me.nupNoPrintRight)
        Me.grBxUnprint.Controls.Add(Me.nupNoPrintLeft)
        Me.grBxUnprint.Controls.Add(Me.Label9)
        Me.grBxUnprint.Controls.Add(Me.Label10)
        Me.grBxUnprint.Enabled = False
        Me.grBxUnprint.Location = New System.Drawing.Point(452, 400)
        Me.grBxUnprint.Name = "grBxUnprint"
        Me.grBxUnprint.Size = New System.Drawing.Size(394, 73)
        Me.grBxUnprint.TabIndex = 325
        Me.grBxUnprint.TabStop = False
        Me.grBxUnprint.Text = "Unprintable Area"
        '
        'lblUnprintBottommm
        '
        Me.lblUnprintBottommm.AutoSize = True
        Me.lblUnprintBottommm.Location = New System.Drawing.Point(319, 46)
        Me.lblUnprintBottommm.Name = "lblUnprintBottommm"
        Me.lblUnprintBottommm.Size = New System.Drawing.Size(23, 13)
        Me.lblUnprintBottommm.TabIndex = 12
        Me.lblUnprintBottommm.Text = "mm"
        '
        'lblUnprintTopmm
        '
        Me.lblUnprintTopmm.AutoSize = True
        Me.lblUnprintTopmm.Location = New System.Drawing.Point(319, 20)
        Me.lblUnprintTopmm.Name = "lblUnprintTopmm"
        Me.lblUnprintTopmm.Size = New System.Drawing.Size(23, 13)
        Me.lblUnprintTopmm.TabIndex = 11
        Me.lblUnprintTopmm.Text = "mm"
        '
        'nupNoPrintBottom
        '
        Me.nupNoPrintBottom.DecimalPlaces = 2
        Me.nupNoPrintBottom.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupNoPrintBottom.Location = New System.Drawing.Point(246, 43)
        Me.nupNoPrintBottom.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupNoPrintBottom.Name = "nupNoPrintBottom"
        Me.nupNoPrintBottom.Size = New System.Drawing.Size(73, 20)
        Me.nupNoPrintBottom.TabIndex = 9
        Me.nupNoPrintBottom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupNoPrintBottom.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nupNoPrintTop
        '
        Me.nupNoPrintTop.DecimalPlaces = 2
        Me.nupNoPrintTop.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupNoPrintTop.Location = New System.Drawing.Point(246, 17)
        Me.nupNoPrintTop.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupNoPrintTop.Name = "nupNoPrintTop"
        Me.nupNoPrintTop.Size = New System.Drawing.Size(73, 20)
        Me.nupNoPrintTop.TabIndex = 7
        Me.nupNoPrintTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupNoPrintTop.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(209, 20)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Top"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(206, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Bottom"
        '
        'lblUnprintRightmm
        '
        Me.lblUnprintRightmm.AutoSize = True
        Me.lblUnprintRightmm.Location = New System.Drawing.Point(117, 46)
        Me.lblUnprintRightmm.Name = "lblUnprintRightmm"
        Me.lblUnprintRightmm.Size = New System.Drawing.Size(23, 13)
        Me.lblUnprintRightmm.TabIndex = 6
        Me.lblUnprintRightmm.Text = "mm"
        '
        'lblUnprintLeftmm
        '
        Me.lblUnprintLeftmm.AutoSize = True
        Me.lblUnprintLeftmm.Location = New System.Drawing.Point(117, 20)
        Me.lblUnprintLeftmm.Name = "lblUnprintLeftmm"
        Me.lblUnprintLeftmm.Size = New System.Drawing.Size(23, 13)
        Me.lblUnprintLeftmm.TabIndex = 5
        Me.lblUnprintLeftmm.Text = "mm"
        '
        'nupNoPrintRight
        '
        Me.nupNoPrintRight.DecimalPlaces = 2
        Me.nupNoPrintRight.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupNoPrintRight.Location = New System.Drawing.Point(44, 43)
        Me.nupNoPrintRight.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupNoPrintRight.Name = "nupNoPrintRight"
        Me.nupNoPrintRight.Size = New System.Drawing.Size(73, 20)
        Me.nupNoPrintRight.TabIndex = 3
        Me.nupNoPrintRight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupNoPrintRight.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nupNoPrintLeft
        '
        Me.nupNoPrintLeft.DecimalPlaces = 2
        Me.nupNoPrintLeft.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupNoPrintLeft.Location = New System.Drawing.Point(44, 17)
        Me.nupNoPrintLeft.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupNoPrintLeft.Name = "nupNoPrintLeft"
        Me.nupNoPrintLeft.Size = New System.Drawing.Size(73, 20)
        Me.nupNoPrintLeft.TabIndex = 1
        Me.nupNoPrintLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupNoPrintLeft.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Left"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Right"
        '
        'grBxBarSize
        '
        Me.grBxBarSize.Controls.Add(Me.lblPrinterPaperSize)
        Me.grBxBarSize.Controls.Add(Me.btnViewPaperSizes)
        Me.grBxBarSize.Controls.Add(Me.lblBarcSizeHmm)
        Me.grBxBarSize.Controls.Add(Me.cboPrintServer)
        Me.grBxBarSize.Controls.Add(Me.lblBarcSizeWmm)
        Me.grBxBarSize.Controls.Add(Me.nupBarcHeight)
        Me.grBxBarSize.Controls.Add(Me.nupBarcWidth)
        Me.grBxBarSize.Controls.Add(Me.lblColumnWidth)
        Me.grBxBarSize.Controls.Add(Me.Label2)
        Me.grBxBarSize.Controls.Add(Me.Label18)
        Me.grBxBarSize.Controls.Add(Me.cboPrinterName)
        Me.grBxBarSize.Controls.Add(Me.ckThermal)
        Me.grBxBarSize.Enabled = False
        Me.grBxBarSize.Location = New System.Drawing.Point(458, 22)
        Me.grBxBarSize.Name = "grBxBarSize"
        Me.grBxBarSize.Size = New System.Drawing.Size(386, 91)
        Me.grBxBarSize.TabIndex = 325
        Me.grBxBarSize.TabStop = False
        Me.grBxBarSize.Text = "Size"
        '
        'lblPrinterPaperSize
        '
        Me.lblPrinterPaperSize.AutoSize = True
        Me.lblPrinterPaperSize.Location = New System.Drawing.Point(6, 70)
        Me.lblPrinterPaperSize.Name = "lblPrinterPaperSize"
        Me.lblPrinterPaperSize.Size = New System.Drawing.Size(58, 13)
        Me.lblPrinterPaperSize.TabIndex = 409
        Me.lblPrinterPaperSize.Text = "Paper Size"
        '
        'btnViewPaperSizes
        '
        Me.btnViewPaperSizes.Location = New System.Drawing.Point(302, 65)
        Me.btnViewPaperSizes.Name = "btnViewPaperSizes"
        Me.btnViewPaperSizes.Size = New System.Drawing.Size(69, 23)
        Me.btnViewPaperSizes.TabIndex = 408
        Me.btnViewPaperSizes.Text = "View"
        Me.btnViewPaperSizes.UseVisualStyleBackColor = True
        '
        'lblBarcSizeHmm
        '
        Me.lblBarcSizeHmm.AutoSize = True
        Me.lblBarcSizeHmm.Location = New System.Drawing.Point(303, 16)
        Me.lblBarcSizeHmm.Name = "lblBarcSizeHmm"
        Me.lblBarcSizeHmm.Size = New System.Drawing.Size(23, 13)
        Me.lblBarcSizeHmm.TabIndex = 6
        Me.lblBarcSizeHmm.Text = "mm"
        '
        'cboPrintServer
        '
        Me.cboPrintServer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrintServer.FormattingEnabled = True
        Me.cboPrintServer.Location = New System.Drawing.Point(65, 66)
        Me.cboPrintServer.Name = "cboPrintServer"
        Me.cboPrintServer.Size = New System.Drawing.Size(234, 21)
        Me.cboPrintServer.TabIndex = 349
        '
        'lblBarcSizeWmm
        '
        Me.lblBarcSizeWmm.AutoSize = True
        Me.lblBarcSizeWmm.Location = New System.Drawing.Point(120, 16)
        Me.lblBarcSizeWmm.Name = "lblBarcSizeWmm"
        Me.lblBarcSizeWmm.Size = New System.Drawing.Size(23, 13)
        Me.lblBarcSizeWmm.TabIndex = 5
        Me.lblBarcSizeWmm.Text = "mm"
        '
        'nupBarcHeight
        '
        Me.nupBarcHeight.DecimalPlaces = 2
        Me.nupBarcHeight.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupBarcHeight.Location = New System.Drawing.Point(226, 13)
        Me.nupBarcHeight.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupBarcHeight.Name = "nupBarcHeight"
        Me.nupBarcHeight.Size = New System.Drawing.Size(73, 20)
        Me.nupBarcHeight.TabIndex = 3
        Me.nupBarcHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupBarcHeight.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'nupBarcWidth
        '
        Me.nupBarcWidth.DecimalPlaces = 2
        Me.nupBarcWidth.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupBarcWidth.Location = New System.Drawing.Point(44, 13)
        Me.nupBarcWidth.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nupBarcWidth.Name = "nupBarcWidth"
        Me.nupBarcWidth.Size = New System.Drawing.Size(73, 20)
        Me.nupBarcWidth.TabIndex = 1
        Me.nupBarcWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.nupBarcWidth.Value = New Decimal(New Integer() {100, 0, 0, 131072})
        '
        'lblColumnWidth
        '
        Me.lblColumnWidth.AutoSize = True
        Me.lblColumnWidth.Location = New System.Drawing.Point(7, 16)
        Me.lblColumnWidth.Name = "lblColumnWidth"
        Me.lblColumnWidth.Size = New System.Drawing.Size(35, 13)
        Me.lblColumnWidth.TabIndex = 2
        Me.lblColumnWidth.Text = "Width"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(186, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Height"
        '
        'grBxAll
        '
        Me.grBxAll.Controls.Add(Me.lblField)
        Me.grBxAll.Controls.Add(Me.cboRotation)
        Me.grBxAll.Controls.Add(Me.cboFieldName)
        Me.grBxAll.Controls.Add(Me.cboFonts)
        Me.grBxAll.Controls.Add(Me.Label3)
        Me.grBxAll.Controls.Add(Me.nupFontSize)
        Me.grBxAll.Controls.Add(Me.ckBold)
        Me.grBxAll.Controls.Add(Me.ckHide)
        Me.grBxAll.Controls.Add(Me.Label15)
        Me.grBxAll.Controls.Add(Me.Label16)
        Me.grBxAll.Enabled = False
        Me.grBxAll.Location = New System.Drawing.Point(452, 237)
        Me.grBxAll.Name = "grBxAll"
        Me.grBxAll.Size = New System.Drawing.Size(394, 65)
        Me.grBxAll.TabIndex = 344
        Me.grBxAll.TabStop = False
        '
        'lblField
        '
        Me.lblField.AutoSize = True
        Me.lblField.Location = New System.Drawing.Point(10, 16)
        Me.lblField.Name = "lblField"
        Me.lblField.Size = New System.Drawing.Size(29, 13)
        Me.lblField.TabIndex = 346
        Me.lblField.Text = "Field"
        '
        'cboRotation
        '
        Me.cboRotation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRotation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboRotation.FormattingEnabled = True
        Me.cboRotation.Location = New System.Drawing.Point(260, 12)
        Me.cboRotation.Name = "cboRotation"
        Me.cboRotation.Size = New System.Drawing.Size(62, 21)
        Me.cboRotation.TabIndex = 345
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(213, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 347
        Me.Label15.Text = "Rotation"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(241, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(27, 13)
        Me.Label16.TabIndex = 348
        Me.Label16.Text = "Size"
        '
        'cboZoom
        '
        Me.cboZoom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZoom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboZoom.FormattingEnabled = True
        Me.cboZoom.Location = New System.Drawing.Point(719, 219)
        Me.cboZoom.Name = "cboZoom"
        Me.cboZoom.Size = New System.Drawing.Size(65, 21)
        Me.cboZoom.TabIndex = 334
        Me.cboZoom.Visible = False
        '
        'lblZoom
        '
        Me.lblZoom.AutoSize = True
        Me.lblZoom.Location = New System.Drawing.Point(676, 223)
        Me.lblZoom.Name = "lblZoom"
        Me.lblZoom.Size = New System.Drawing.Size(42, 13)
        Me.lblZoom.TabIndex = 7
        Me.lblZoom.Text = "Zoom%"
        Me.lblZoom.Visible = False
        '
        'PanelMoves
        '
        Me.PanelMoves.Controls.Add(Me.btnMoveDown)
        Me.PanelMoves.Controls.Add(Me.btnMoveRight)
        Me.PanelMoves.Controls.Add(Me.btnMoveLeft)
        Me.PanelMoves.Controls.Add(Me.btnMoveUp)
        Me.PanelMoves.Enabled = False
        Me.PanelMoves.Location = New System.Drawing.Point(660, 119)
        Me.PanelMoves.Name = "PanelMoves"
        Me.PanelMoves.Size = New System.Drawing.Size(111, 80)
        Me.PanelMoves.TabIndex = 407
        '
        'btnMoveDown
        '
        Me.btnMoveDown.Location = New System.Drawing.Point(33, 47)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(45, 30)
        Me.btnMoveDown.TabIndex = 405
        Me.btnMoveDown.Text = "v"
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'btnMoveRight
        '
        Me.btnMoveRight.Location = New System.Drawing.Point(78, 20)
        Me.btnMoveRight.Name = "btnMoveRight"
        Me.btnMoveRight.Size = New System.Drawing.Size(30, 45)
        Me.btnMoveRight.TabIndex = 403
        Me.btnMoveRight.Text = "->"
        Me.btnMoveRight.UseVisualStyleBackColor = True
        '
        'btnMoveLeft
        '
        Me.btnMoveLeft.Location = New System.Drawing.Point(3, 20)
        Me.btnMoveLeft.Name = "btnMoveLeft"
        Me.btnMoveLeft.Size = New System.Drawing.Size(30, 45)
        Me.btnMoveLeft.TabIndex = 402
        Me.btnMoveLeft.Text = "<-"
        Me.btnMoveLeft.UseVisualStyleBackColor = True
        '
        'btnMoveUp
        '
        Me.btnMoveUp.Location = New System.Drawing.Point(33, 3)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Size = New System.Drawing.Size(45, 30)
        Me.btnMoveUp.TabIndex = 404
        Me.btnMoveUp.Text = "^"
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(769, 371)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(75, 23)
        Me.btnImport.TabIndex = 408
        Me.btnImport.Text = "Import"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(769, 342)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(75, 23)
        Me.btnExport.TabIndex = 409
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'OriginalLabelPanel
        '
        Me.OriginalLabelPanel.BackColor = System.Drawing.SystemColors.Control
        Me.OriginalLabelPanel.Location = New System.Drawing.Point(12, 38)
        Me.OriginalLabelPanel.Name = "OriginalLabelPanel"
        Me.OriginalLabelPanel.Size = New System.Drawing.Size(434, 294)
        Me.OriginalLabelPanel.TabIndex = 410
        Me.OriginalLabelPanel.Visible = False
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
        Me.PanelModify.Controls.Add(Me.Button1)
        Me.PanelModify.Controls.Add(Me.Button2)
        Me.PanelModify.Controls.Add(Me.btnSelectAll)
        Me.PanelModify.Controls.Add(Me.btnDeselect)
        Me.PanelModify.Controls.Add(Me.Button3)
        Me.PanelModify.Controls.Add(Me.Button4)
        Me.PanelModify.Location = New System.Drawing.Point(5, 464)
        Me.PanelModify.Name = "PanelModify"
        Me.PanelModify.Size = New System.Drawing.Size(441, 57)
        Me.PanelModify.TabIndex = 450
        Me.PanelModify.Visible = False
        '
        'btnBringToFront
        '
        Me.btnBringToFront.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnBringToFront.Image = My.Resources.Resources.BringToFront
        Me.btnBringToFront.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBringToFront.Location = New System.Drawing.Point(2, 2)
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
        Me.btnSendToBack.Location = New System.Drawing.Point(2, 27)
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
        Me.btnDeleteSeats.Location = New System.Drawing.Point(199, 28)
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
        Me.AddImage.Location = New System.Drawing.Point(96, 28)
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
        Me.btnAddSeats.Location = New System.Drawing.Point(199, 4)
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
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(296, 27)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 20)
        Me.Button1.TabIndex = 401
        Me.Button1.Text = "v"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(296, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(40, 20)
        Me.Button2.TabIndex = 400
        Me.Button2.Text = "^"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnSelectAll
        '
        Me.btnSelectAll.ForeColor = System.Drawing.Color.Blue
        Me.btnSelectAll.Location = New System.Drawing.Point(362, 4)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(71, 23)
        Me.btnSelectAll.TabIndex = 396
        Me.btnSelectAll.Text = "Select All"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnDeselect
        '
        Me.btnDeselect.ForeColor = System.Drawing.Color.Red
        Me.btnDeselect.Location = New System.Drawing.Point(362, 28)
        Me.btnDeselect.Name = "btnDeselect"
        Me.btnDeselect.Size = New System.Drawing.Size(71, 23)
        Me.btnDeselect.TabIndex = 397
        Me.btnDeselect.Text = "Deselect All"
        Me.btnDeselect.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(336, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 40)
        Me.Button3.TabIndex = 399
        Me.Button3.Text = "->"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(271, 7)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(25, 40)
        Me.Button4.TabIndex = 398
        Me.Button4.Text = "<-"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'grBxLabel
        '
        Me.grBxLabel.Controls.Add(Me.txtBarcode)
        Me.grBxLabel.Controls.Add(Me.txtSupName)
        Me.grBxLabel.Controls.Add(Me.txtExpDate)
        Me.grBxLabel.Controls.Add(Me.txtComRef)
        Me.grBxLabel.Controls.Add(Me.txtProductName)
        Me.grBxLabel.Controls.Add(Me.txtPrice)
        Me.grBxLabel.Controls.Add(Me.txtCompName)
        Me.grBxLabel.Location = New System.Drawing.Point(458, 115)
        Me.grBxLabel.Name = "grBxLabel"
        Me.grBxLabel.Size = New System.Drawing.Size(162, 124)
        Me.grBxLabel.TabIndex = 12
        Me.grBxLabel.TabStop = False
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.AllowUserToResizeRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Location = New System.Drawing.Point(15, 249)
        Me.grd.MultiSelect = False
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.Size = New System.Drawing.Size(431, 209)
        Me.grd.TabIndex = 451
        Me.grd.Visible = False
        '
        'BarcodeCustom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(851, 544)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.grBxLabel)
        Me.Controls.Add(Me.PanelModify)
        Me.Controls.Add(Me.OriginalLabelPanel)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.PanelMoves)
        Me.Controls.Add(Me.cboZoom)
        Me.Controls.Add(Me.lblZoom)
        Me.Controls.Add(Me.grBxUnprint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.txtRecordPosition)
        Me.Controls.Add(Me.btnMoveLast)
        Me.Controls.Add(Me.btnMoveNext)
        Me.Controls.Add(Me.btnMovePrevious)
        Me.Controls.Add(Me.btnMoveFirst)
        Me.Controls.Add(Me.txtBarNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBarName)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.grBxFieldLocation)
        Me.Controls.Add(Me.grBxFieldSize)
        Me.Controls.Add(Me.CrRepPreview)
        Me.Controls.Add(Me.grBxBarSize)
        Me.Controls.Add(Me.grBxAll)
        Me.Name = "BarcodeCustom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Barcodes"
        CType(Me.nupFieldWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupFieldHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grBxFieldSize.ResumeLayout(False)
        Me.grBxFieldSize.PerformLayout()
        CType(Me.nupFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grBxFieldLocation.ResumeLayout(False)
        Me.grBxFieldLocation.PerformLayout()
        CType(Me.nupFieldLocY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupFieldLocX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grBxUnprint.ResumeLayout(False)
        Me.grBxUnprint.PerformLayout()
        CType(Me.nupNoPrintBottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupNoPrintTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupNoPrintRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupNoPrintLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grBxBarSize.ResumeLayout(False)
        Me.grBxBarSize.PerformLayout()
        CType(Me.nupBarcHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupBarcWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grBxAll.ResumeLayout(False)
        Me.grBxAll.PerformLayout()
        Me.PanelMoves.ResumeLayout(False)
        Me.PanelModify.ResumeLayout(False)
        Me.PanelModify.PerformLayout()
        Me.grBxLabel.ResumeLayout(False)
        Me.grBxLabel.PerformLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class

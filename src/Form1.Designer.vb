Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.grdTables = New System.Windows.Forms.DataGridView
        Me.grdColumns = New System.Windows.Forms.DataGridView
        Me.grdSchema = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnExecuteSQL = New System.Windows.Forms.Button
        Me.txtSQL = New System.Windows.Forms.TextBox
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnDiffQty = New System.Windows.Forms.Button
        Me.btnQtyLessthan0 = New System.Windows.Forms.Button
        Me.btnShowTableRowsCount = New System.Windows.Forms.Button
        Me.btnSelectMaxRowsItems = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabMain = New System.Windows.Forms.TabPage
        Me.btnImportSoftDataOld = New System.Windows.Forms.Button
        Me.btnImportAllSFTStock = New System.Windows.Forms.Button
        Me.btnChangeDatabaseName = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.btnAttachDatabase = New System.Windows.Forms.Button
        Me.btnDescribeTable = New System.Windows.Forms.Button
        Me.btnGetAllComputersOnNetwork = New System.Windows.Forms.Button
        Me.btnCopyConfigure = New System.Windows.Forms.Button
        Me.btnDiffCostSalePrice = New System.Windows.Forms.Button
        Me.btnTestIPHostNamePort = New System.Windows.Forms.Button
        Me.txtPortNo = New System.Windows.Forms.TextBox
        Me.btnGetHostName = New System.Windows.Forms.Button
        Me.txtIpHostName = New System.Windows.Forms.TextBox
        Me.btnGetIPAddress = New System.Windows.Forms.Button
        Me.ckBxColumnsName = New System.Windows.Forms.CheckBox
        Me.btnExtractFile = New System.Windows.Forms.Button
        Me.btnDeleteStat = New System.Windows.Forms.Button
        Me.btnGetExternalIpAddress = New System.Windows.Forms.Button
        Me.cboStations = New System.Windows.Forms.ComboBox
        Me.btnConfigStation = New System.Windows.Forms.Button
        Me.btnAddTimestamp = New System.Windows.Forms.Button
        Me.btnHelpFile = New System.Windows.Forms.Button
        Me.grdDatabaseInfo = New System.Windows.Forms.DataGridView
        Me.TabResult = New System.Windows.Forms.TabPage
        Me.grdResult = New System.Windows.Forms.DataGridView
        Me.lblRowsCount = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblCountingTables = New System.Windows.Forms.Label
        Me.ProgressBarSQLRows = New System.Windows.Forms.ProgressBar
        Me.lblTableSynch = New System.Windows.Forms.Label
        Me.ckStop = New System.Windows.Forms.CheckBox
        Me.lblDone = New System.Windows.Forms.Label
        Me.ProgressBarSQLTables = New System.Windows.Forms.ProgressBar
        Me.lblCountingRows = New System.Windows.Forms.Label
        Me.btnSynchData = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblStatus = New System.Windows.Forms.Label
        Me.btnSynch = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.btnConnect2 = New System.Windows.Forms.Button
        Me.btnConnect1 = New System.Windows.Forms.Button
        Me.btnShowToDatabase = New System.Windows.Forms.Button
        Me.cboToDatabase = New System.Windows.Forms.ComboBox
        Me.cboFromServer = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnShowTables = New System.Windows.Forms.Button
        Me.btnShowFromDatabase = New System.Windows.Forms.Button
        Me.btnShowFromServer = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.grdTables2 = New System.Windows.Forms.DataGridView
        Me.cboToServer = New System.Windows.Forms.ComboBox
        Me.cboFromDatabase = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblServer = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.btnReadYahooFile = New System.Windows.Forms.Button
        Me.txtTextFilePath = New System.Windows.Forms.TextBox
        Me.grdTextFile = New System.Windows.Forms.DataGridView
        Me.btnReadTextFile = New System.Windows.Forms.Button
        Me.btnPrintBarcode = New System.Windows.Forms.Button
        Me.NumericUpDownQuantity = New System.Windows.Forms.NumericUpDown
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.btnSelectAll = New System.Windows.Forms.Button
        Me.btnAddQuotes = New System.Windows.Forms.Button
        Me.txtQuery2 = New System.Windows.Forms.TextBox
        Me.txtQuery1 = New System.Windows.Forms.TextBox
        Me.btnBrowseDataPath = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ckBxODBCFoxProw = New System.Windows.Forms.CheckBox
        Me.ckBxODBCExcel = New System.Windows.Forms.CheckBox
        Me.txtFoxProwFilePath = New System.Windows.Forms.TextBox
        Me.ckBxAccess = New System.Windows.Forms.CheckBox
        Me.btnImportToSQLData = New System.Windows.Forms.Button
        Me.ckBxODBCcsv = New System.Windows.Forms.CheckBox
        Me.btnExportExcel = New System.Windows.Forms.Button
        Me.ckMySqlConnection = New System.Windows.Forms.CheckBox
        Me.ckBxExternalSQLQuery = New System.Windows.Forms.CheckBox
        Me.Button3 = New System.Windows.Forms.Button
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSchema, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabMain.SuspendLayout()
        CType(Me.grdDatabaseInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabResult.SuspendLayout()
        CType(Me.grdResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdTables2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.grdTextFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownQuantity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        'ErrorProvider1
        Me.ErrorProvider1.ContainerControl = Me
        'grdTables
        Me.grdTables.AllowUserToAddRows = False
        Me.grdTables.AllowUserToDeleteRows = False
        Me.grdTables.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTables.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTables.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdTables.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdTables.Location = New System.Drawing.Point(3, 24)
        Me.grdTables.MultiSelect = False
        Me.grdTables.Name = "grdTables"
        Me.grdTables.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTables.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdTables.RowHeadersVisible = False
        Me.grdTables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdTables.Size = New System.Drawing.Size(190, 331)
        Me.grdTables.TabIndex = 2
        'grdColumns
        Me.grdColumns.AllowUserToAddRows = False
        Me.grdColumns.AllowUserToDeleteRows = False
        Me.grdColumns.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdColumns.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdColumns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdColumns.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdColumns.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.grdColumns.Location = New System.Drawing.Point(196, 24)
        Me.grdColumns.MultiSelect = False
        Me.grdColumns.Name = "grdColumns"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdColumns.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdColumns.RowHeadersVisible = False
        Me.grdColumns.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdColumns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdColumns.Size = New System.Drawing.Size(150, 331)
        Me.grdColumns.TabIndex = 3
        'grdSchema
        Me.grdSchema.AllowUserToAddRows = False
        Me.grdSchema.AllowUserToDeleteRows = False
        Me.grdSchema.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSchema.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.grdSchema.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSchema.DefaultCellStyle = DataGridViewCellStyle8
        Me.grdSchema.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdSchema.Location = New System.Drawing.Point(349, 116)
        Me.grdSchema.MultiSelect = False
        Me.grdSchema.Name = "grdSchema"
        Me.grdSchema.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSchema.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.grdSchema.RowHeadersVisible = False
        Me.grdSchema.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSchema.Size = New System.Drawing.Size(565, 108)
        Me.grdSchema.TabIndex = 4
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Tables"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(212, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Columns"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(506, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Schema Tables"
        'btnExecuteSQL
        Me.btnExecuteSQL.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecuteSQL.ForeColor = System.Drawing.Color.Blue
        Me.btnExecuteSQL.Location = New System.Drawing.Point(50, 578)
        Me.btnExecuteSQL.Name = "btnExecuteSQL"
        Me.btnExecuteSQL.Size = New System.Drawing.Size(111, 37)
        Me.btnExecuteSQL.TabIndex = 11
        Me.btnExecuteSQL.Text = "E&xecute SQL"
        Me.btnExecuteSQL.UseVisualStyleBackColor = True
        'txtSQL
        Me.txtSQL.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQL.Location = New System.Drawing.Point(1, 358)
        Me.txtSQL.Multiline = True
        Me.txtSQL.Name = "txtSQL"
        Me.txtSQL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSQL.Size = New System.Drawing.Size(916, 180)
        Me.txtSQL.TabIndex = 12
        'btnClear
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.Red
        Me.btnClear.Location = New System.Drawing.Point(161, 578)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(60, 37)
        Me.btnClear.TabIndex = 13
        Me.btnClear.Text = "&Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        'btnClose
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(836, 578)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(93, 37)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        'Button1
        Me.Button1.Location = New System.Drawing.Point(746, 304)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Upload File"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        'btnDiffQty
        Me.btnDiffQty.Location = New System.Drawing.Point(410, 251)
        Me.btnDiffQty.Name = "btnDiffQty"
        Me.btnDiffQty.Size = New System.Drawing.Size(107, 23)
        Me.btnDiffQty.TabIndex = 17
        Me.btnDiffQty.Text = "Select Different Qty"
        Me.btnDiffQty.UseVisualStyleBackColor = True
        'btnQtyLessthan0
        Me.btnQtyLessthan0.Location = New System.Drawing.Point(743, 251)
        Me.btnQtyLessthan0.Name = "btnQtyLessthan0"
        Me.btnQtyLessthan0.Size = New System.Drawing.Size(83, 23)
        Me.btnQtyLessthan0.TabIndex = 18
        Me.btnQtyLessthan0.Text = "Select Qty < 0"
        Me.btnQtyLessthan0.UseVisualStyleBackColor = True
        'btnShowTableRowsCount
        Me.btnShowTableRowsCount.Location = New System.Drawing.Point(646, 331)
        Me.btnShowTableRowsCount.Name = "btnShowTableRowsCount"
        Me.btnShowTableRowsCount.Size = New System.Drawing.Size(176, 23)
        Me.btnShowTableRowsCount.TabIndex = 19
        Me.btnShowTableRowsCount.Text = "Show All Tables And Rows Count"
        Me.btnShowTableRowsCount.UseVisualStyleBackColor = True
        'btnSelectMaxRowsItems
        Me.btnSelectMaxRowsItems.Location = New System.Drawing.Point(408, 331)
        Me.btnSelectMaxRowsItems.Name = "btnSelectMaxRowsItems"
        Me.btnSelectMaxRowsItems.Size = New System.Drawing.Size(131, 23)
        Me.btnSelectMaxRowsItems.TabIndex = 20
        Me.btnSelectMaxRowsItems.Text = "Select Max Rows Items"
        Me.btnSelectMaxRowsItems.UseVisualStyleBackColor = True
        'btnBrowse
        Me.btnBrowse.Location = New System.Drawing.Point(541, 331)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(100, 23)
        Me.btnBrowse.TabIndex = 21
        Me.btnBrowse.Text = "Open T-SQL File"
        Me.btnBrowse.UseVisualStyleBackColor = True
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabMain)
        Me.TabControl1.Controls.Add(Me.TabResult)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(928, 568)
        Me.TabControl1.TabIndex = 22
        'TabMain
        Me.TabMain.BackColor = System.Drawing.SystemColors.Control
        Me.TabMain.Controls.Add(Me.Button3)
        Me.TabMain.Controls.Add(Me.btnImportSoftDataOld)
        Me.TabMain.Controls.Add(Me.btnImportAllSFTStock)
        Me.TabMain.Controls.Add(Me.btnChangeDatabaseName)
        Me.TabMain.Controls.Add(Me.Button4)
        Me.TabMain.Controls.Add(Me.btnAttachDatabase)
        Me.TabMain.Controls.Add(Me.btnDescribeTable)
        Me.TabMain.Controls.Add(Me.btnGetAllComputersOnNetwork)
        Me.TabMain.Controls.Add(Me.btnCopyConfigure)
        Me.TabMain.Controls.Add(Me.btnDiffCostSalePrice)
        Me.TabMain.Controls.Add(Me.btnTestIPHostNamePort)
        Me.TabMain.Controls.Add(Me.txtPortNo)
        Me.TabMain.Controls.Add(Me.btnGetHostName)
        Me.TabMain.Controls.Add(Me.txtIpHostName)
        Me.TabMain.Controls.Add(Me.btnGetIPAddress)
        Me.TabMain.Controls.Add(Me.ckBxColumnsName)
        Me.TabMain.Controls.Add(Me.btnExtractFile)
        Me.TabMain.Controls.Add(Me.btnDeleteStat)
        Me.TabMain.Controls.Add(Me.btnGetExternalIpAddress)
        Me.TabMain.Controls.Add(Me.cboStations)
        Me.TabMain.Controls.Add(Me.btnConfigStation)
        Me.TabMain.Controls.Add(Me.btnAddTimestamp)
        Me.TabMain.Controls.Add(Me.btnHelpFile)
        Me.TabMain.Controls.Add(Me.grdDatabaseInfo)
        Me.TabMain.Controls.Add(Me.grdColumns)
        Me.TabMain.Controls.Add(Me.btnBrowse)
        Me.TabMain.Controls.Add(Me.grdTables)
        Me.TabMain.Controls.Add(Me.btnSelectMaxRowsItems)
        Me.TabMain.Controls.Add(Me.grdSchema)
        Me.TabMain.Controls.Add(Me.btnShowTableRowsCount)
        Me.TabMain.Controls.Add(Me.Label1)
        Me.TabMain.Controls.Add(Me.Button1)
        Me.TabMain.Controls.Add(Me.btnQtyLessthan0)
        Me.TabMain.Controls.Add(Me.Label2)
        Me.TabMain.Controls.Add(Me.btnDiffQty)
        Me.TabMain.Controls.Add(Me.Label3)
        Me.TabMain.Controls.Add(Me.txtSQL)
        Me.TabMain.Location = New System.Drawing.Point(4, 22)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMain.Size = New System.Drawing.Size(920, 542)
        Me.TabMain.TabIndex = 0
        Me.TabMain.Text = "Main                                          "
        'btnImportSoftDataOld
        Me.btnImportSoftDataOld.Location = New System.Drawing.Point(830, 317)
        Me.btnImportSoftDataOld.Name = "btnImportSoftDataOld"
        Me.btnImportSoftDataOld.Size = New System.Drawing.Size(75, 37)
        Me.btnImportSoftDataOld.TabIndex = 53
        Me.btnImportSoftDataOld.Text = "Import Soft Data Old"
        Me.btnImportSoftDataOld.UseVisualStyleBackColor = True
        'btnImportAllSFTStock
        Me.btnImportAllSFTStock.Location = New System.Drawing.Point(830, 266)
        Me.btnImportAllSFTStock.Name = "btnImportAllSFTStock"
        Me.btnImportAllSFTStock.Size = New System.Drawing.Size(75, 46)
        Me.btnImportAllSFTStock.TabIndex = 52
        Me.btnImportAllSFTStock.Text = "Import Soft Data New"
        Me.btnImportAllSFTStock.UseVisualStyleBackColor = True
        'btnChangeDatabaseName
        Me.btnChangeDatabaseName.Location = New System.Drawing.Point(538, 226)
        Me.btnChangeDatabaseName.Name = "btnChangeDatabaseName"
        Me.btnChangeDatabaseName.Size = New System.Drawing.Size(133, 23)
        Me.btnChangeDatabaseName.TabIndex = 51
        Me.btnChangeDatabaseName.Text = "Change Database Name"
        Me.btnChangeDatabaseName.UseVisualStyleBackColor = True
        'Button4
        Me.Button4.Location = New System.Drawing.Point(828, 226)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(86, 35)
        Me.Button4.TabIndex = 50
        Me.Button4.Text = "Export Data AS SQL Query"
        Me.Button4.UseVisualStyleBackColor = True
        'btnAttachDatabase
        Me.btnAttachDatabase.Location = New System.Drawing.Point(433, 226)
        Me.btnAttachDatabase.Name = "btnAttachDatabase"
        Me.btnAttachDatabase.Size = New System.Drawing.Size(101, 23)
        Me.btnAttachDatabase.TabIndex = 49
        Me.btnAttachDatabase.Text = "Attach Database"
        Me.btnAttachDatabase.UseVisualStyleBackColor = True
        'btnDescribeTable
        Me.btnDescribeTable.Location = New System.Drawing.Point(349, 226)
        Me.btnDescribeTable.Name = "btnDescribeTable"
        Me.btnDescribeTable.Size = New System.Drawing.Size(64, 23)
        Me.btnDescribeTable.TabIndex = 48
        Me.btnDescribeTable.Text = "Describe"
        Me.btnDescribeTable.UseVisualStyleBackColor = True
        'btnGetAllComputersOnNetwork
        Me.btnGetAllComputersOnNetwork.Location = New System.Drawing.Point(666, 226)
        Me.btnGetAllComputersOnNetwork.Name = "btnGetAllComputersOnNetwork"
        Me.btnGetAllComputersOnNetwork.Size = New System.Drawing.Size(160, 23)
        Me.btnGetAllComputersOnNetwork.TabIndex = 47
        Me.btnGetAllComputersOnNetwork.Text = "Get All Computers On Network"
        Me.btnGetAllComputersOnNetwork.UseVisualStyleBackColor = True
        'btnCopyConfigure
        Me.btnCopyConfigure.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopyConfigure.ForeColor = System.Drawing.Color.Blue
        Me.btnCopyConfigure.Location = New System.Drawing.Point(685, 304)
        Me.btnCopyConfigure.Name = "btnCopyConfigure"
        Me.btnCopyConfigure.Size = New System.Drawing.Size(20, 23)
        Me.btnCopyConfigure.TabIndex = 46
        Me.btnCopyConfigure.Text = "+"
        Me.btnCopyConfigure.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCopyConfigure.UseVisualStyleBackColor = True
        'btnDiffCostSalePrice
        Me.btnDiffCostSalePrice.Location = New System.Drawing.Point(585, 251)
        Me.btnDiffCostSalePrice.Name = "btnDiffCostSalePrice"
        Me.btnDiffCostSalePrice.Size = New System.Drawing.Size(106, 23)
        Me.btnDiffCostSalePrice.TabIndex = 45
        Me.btnDiffCostSalePrice.Text = "Diff Cost Sale Price"
        Me.btnDiffCostSalePrice.UseVisualStyleBackColor = True
        'btnTestIPHostNamePort
        Me.btnTestIPHostNamePort.Location = New System.Drawing.Point(696, 278)
        Me.btnTestIPHostNamePort.Name = "btnTestIPHostNamePort"
        Me.btnTestIPHostNamePort.Size = New System.Drawing.Size(130, 23)
        Me.btnTestIPHostNamePort.TabIndex = 44
        Me.btnTestIPHostNamePort.Text = "Test IP/HostName+Port"
        Me.btnTestIPHostNamePort.UseVisualStyleBackColor = True
        'txtPortNo
        Me.txtPortNo.Location = New System.Drawing.Point(473, 280)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(45, 20)
        Me.txtPortNo.TabIndex = 43
        'btnGetHostName
        Me.btnGetHostName.Location = New System.Drawing.Point(609, 278)
        Me.btnGetHostName.Name = "btnGetHostName"
        Me.btnGetHostName.Size = New System.Drawing.Size(87, 23)
        Me.btnGetHostName.TabIndex = 42
        Me.btnGetHostName.Text = "Get HostName"
        Me.btnGetHostName.UseVisualStyleBackColor = True
        'txtIpHostName
        Me.txtIpHostName.Location = New System.Drawing.Point(349, 280)
        Me.txtIpHostName.Name = "txtIpHostName"
        Me.txtIpHostName.Size = New System.Drawing.Size(123, 20)
        Me.txtIpHostName.TabIndex = 41
        'btnGetIPAddress
        Me.btnGetIPAddress.Location = New System.Drawing.Point(518, 278)
        Me.btnGetIPAddress.Name = "btnGetIPAddress"
        Me.btnGetIPAddress.Size = New System.Drawing.Size(91, 23)
        Me.btnGetIPAddress.TabIndex = 39
        Me.btnGetIPAddress.Text = "Get IP Address"
        Me.btnGetIPAddress.UseVisualStyleBackColor = True
        'ckBxColumnsName
        Me.ckBxColumnsName.AutoSize = True
        Me.ckBxColumnsName.Location = New System.Drawing.Point(94, 4)
        Me.ckBxColumnsName.Name = "ckBxColumnsName"
        Me.ckBxColumnsName.Size = New System.Drawing.Size(97, 17)
        Me.ckBxColumnsName.TabIndex = 38
        Me.ckBxColumnsName.Text = "Columns Name"
        Me.ckBxColumnsName.UseVisualStyleBackColor = True
        'btnExtractFile
        Me.btnExtractFile.Location = New System.Drawing.Point(518, 251)
        Me.btnExtractFile.Name = "btnExtractFile"
        Me.btnExtractFile.Size = New System.Drawing.Size(67, 23)
        Me.btnExtractFile.TabIndex = 28
        Me.btnExtractFile.Text = "Extract File"
        Me.btnExtractFile.UseVisualStyleBackColor = True
        'btnDeleteStat
        Me.btnDeleteStat.ForeColor = System.Drawing.Color.Red
        Me.btnDeleteStat.Location = New System.Drawing.Point(348, 331)
        Me.btnDeleteStat.Name = "btnDeleteStat"
        Me.btnDeleteStat.Size = New System.Drawing.Size(57, 23)
        Me.btnDeleteStat.TabIndex = 37
        Me.btnDeleteStat.Text = "Delete"
        Me.btnDeleteStat.UseVisualStyleBackColor = True
        'btnGetExternalIpAddress
        Me.btnGetExternalIpAddress.Location = New System.Drawing.Point(709, 303)
        Me.btnGetExternalIpAddress.Name = "btnGetExternalIpAddress"
        Me.btnGetExternalIpAddress.Size = New System.Drawing.Size(115, 23)
        Me.btnGetExternalIpAddress.TabIndex = 36
        Me.btnGetExternalIpAddress.Text = "External Ip Address"
        Me.btnGetExternalIpAddress.UseVisualStyleBackColor = True
        'cboStations
        Me.cboStations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStations.FormattingEnabled = True
        Me.cboStations.Location = New System.Drawing.Point(439, 305)
        Me.cboStations.Name = "cboStations"
        Me.cboStations.Size = New System.Drawing.Size(143, 21)
        Me.cboStations.TabIndex = 35
        'btnConfigStation
        Me.btnConfigStation.Location = New System.Drawing.Point(583, 304)
        Me.btnConfigStation.Name = "btnConfigStation"
        Me.btnConfigStation.Size = New System.Drawing.Size(102, 23)
        Me.btnConfigStation.TabIndex = 34
        Me.btnConfigStation.Text = "Configure Station"
        Me.btnConfigStation.UseVisualStyleBackColor = True
        'btnAddTimestamp
        Me.btnAddTimestamp.Location = New System.Drawing.Point(349, 306)
        Me.btnAddTimestamp.Name = "btnAddTimestamp"
        Me.btnAddTimestamp.Size = New System.Drawing.Size(89, 21)
        Me.btnAddTimestamp.TabIndex = 32
        Me.btnAddTimestamp.Text = "Add Timestamp"
        Me.btnAddTimestamp.UseVisualStyleBackColor = True
        'btnHelpFile
        Me.btnHelpFile.Location = New System.Drawing.Point(347, 251)
        Me.btnHelpFile.Name = "btnHelpFile"
        Me.btnHelpFile.Size = New System.Drawing.Size(64, 23)
        Me.btnHelpFile.TabIndex = 23
        Me.btnHelpFile.Text = "Help File"
        Me.btnHelpFile.UseVisualStyleBackColor = True
        'grdDatabaseInfo
        Me.grdDatabaseInfo.AllowUserToAddRows = False
        Me.grdDatabaseInfo.AllowUserToDeleteRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDatabaseInfo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.grdDatabaseInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdDatabaseInfo.DefaultCellStyle = DataGridViewCellStyle11
        Me.grdDatabaseInfo.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdDatabaseInfo.Location = New System.Drawing.Point(349, 24)
        Me.grdDatabaseInfo.MultiSelect = False
        Me.grdDatabaseInfo.Name = "grdDatabaseInfo"
        Me.grdDatabaseInfo.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdDatabaseInfo.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.grdDatabaseInfo.RowHeadersVisible = False
        Me.grdDatabaseInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdDatabaseInfo.Size = New System.Drawing.Size(565, 90)
        Me.grdDatabaseInfo.TabIndex = 22
        'TabResult
        Me.TabResult.BackColor = System.Drawing.SystemColors.Control
        Me.TabResult.Controls.Add(Me.grdResult)
        Me.TabResult.Controls.Add(Me.lblRowsCount)
        Me.TabResult.Location = New System.Drawing.Point(4, 22)
        Me.TabResult.Name = "TabResult"
        Me.TabResult.Padding = New System.Windows.Forms.Padding(3)
        Me.TabResult.Size = New System.Drawing.Size(920, 542)
        Me.TabResult.TabIndex = 1
        Me.TabResult.Text = "Result                                     "
        'grdResult
        Me.grdResult.AllowUserToAddRows = False
        Me.grdResult.AllowUserToDeleteRows = False
        Me.grdResult.AllowUserToOrderColumns = True
        Me.grdResult.AllowUserToResizeRows = False
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResult.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.grdResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdResult.DefaultCellStyle = DataGridViewCellStyle14
        Me.grdResult.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdResult.Location = New System.Drawing.Point(1, 0)
        Me.grdResult.MultiSelect = False
        Me.grdResult.Name = "grdResult"
        Me.grdResult.ReadOnly = True
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResult.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.grdResult.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdResult.Size = New System.Drawing.Size(826, 518)
        Me.grdResult.TabIndex = 13
        'lblRowsCount
        Me.lblRowsCount.AutoSize = True
        Me.lblRowsCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRowsCount.Location = New System.Drawing.Point(18, 521)
        Me.lblRowsCount.Name = "lblRowsCount"
        Me.lblRowsCount.Size = New System.Drawing.Size(49, 20)
        Me.lblRowsCount.TabIndex = 14
        Me.lblRowsCount.Text = "Rows"
        'TabPage1
        Me.TabPage1.Controls.Add(Me.lblCountingTables)
        Me.TabPage1.Controls.Add(Me.ProgressBarSQLRows)
        Me.TabPage1.Controls.Add(Me.lblTableSynch)
        Me.TabPage1.Controls.Add(Me.ckStop)
        Me.TabPage1.Controls.Add(Me.lblDone)
        Me.TabPage1.Controls.Add(Me.ProgressBarSQLTables)
        Me.TabPage1.Controls.Add(Me.lblCountingRows)
        Me.TabPage1.Controls.Add(Me.btnSynchData)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(920, 542)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        'lblCountingTables
        Me.lblCountingTables.AutoSize = True
        Me.lblCountingTables.Location = New System.Drawing.Point(606, 40)
        Me.lblCountingTables.Name = "lblCountingTables"
        Me.lblCountingTables.Size = New System.Drawing.Size(36, 13)
        Me.lblCountingTables.TabIndex = 10
        Me.lblCountingTables.Text = "0/100"
        'ProgressBarSQLRows
        Me.ProgressBarSQLRows.Location = New System.Drawing.Point(10, 58)
        Me.ProgressBarSQLRows.Name = "ProgressBarSQLRows"
        Me.ProgressBarSQLRows.Size = New System.Drawing.Size(590, 12)
        Me.ProgressBarSQLRows.Step = 1
        Me.ProgressBarSQLRows.TabIndex = 9
        'lblTableSynch
        Me.lblTableSynch.AutoSize = True
        Me.lblTableSynch.Location = New System.Drawing.Point(318, 24)
        Me.lblTableSynch.Name = "lblTableSynch"
        Me.lblTableSynch.Size = New System.Drawing.Size(10, 13)
        Me.lblTableSynch.TabIndex = 8
        Me.lblTableSynch.Text = "."
        'ckStop
        Me.ckStop.AutoSize = True
        Me.ckStop.Location = New System.Drawing.Point(417, 85)
        Me.ckStop.Name = "ckStop"
        Me.ckStop.Size = New System.Drawing.Size(48, 17)
        Me.ckStop.TabIndex = 7
        Me.ckStop.Text = "Stop"
        Me.ckStop.UseVisualStyleBackColor = True
        'lblDone
        Me.lblDone.AutoSize = True
        Me.lblDone.Location = New System.Drawing.Point(318, 111)
        Me.lblDone.Name = "lblDone"
        Me.lblDone.Size = New System.Drawing.Size(10, 13)
        Me.lblDone.TabIndex = 6
        Me.lblDone.Text = "."
        'ProgressBarSQLTables
        Me.ProgressBarSQLTables.Location = New System.Drawing.Point(10, 40)
        Me.ProgressBarSQLTables.Name = "ProgressBarSQLTables"
        Me.ProgressBarSQLTables.Size = New System.Drawing.Size(590, 12)
        Me.ProgressBarSQLTables.Step = 1
        Me.ProgressBarSQLTables.TabIndex = 4
        'lblCountingRows
        Me.lblCountingRows.AutoSize = True
        Me.lblCountingRows.Location = New System.Drawing.Point(606, 58)
        Me.lblCountingRows.Name = "lblCountingRows"
        Me.lblCountingRows.Size = New System.Drawing.Size(36, 13)
        Me.lblCountingRows.TabIndex = 3
        Me.lblCountingRows.Text = "0/100"
        'btnSynchData
        Me.btnSynchData.Location = New System.Drawing.Point(311, 76)
        Me.btnSynchData.Name = "btnSynchData"
        Me.btnSynchData.Size = New System.Drawing.Size(97, 32)
        Me.btnSynchData.TabIndex = 5
        Me.btnSynchData.Text = "Synch Data"
        Me.btnSynchData.UseVisualStyleBackColor = True
        'TabPage2
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.lblStatus)
        Me.TabPage2.Controls.Add(Me.btnSynch)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.txtPassword)
        Me.TabPage2.Controls.Add(Me.txtUserName)
        Me.TabPage2.Controls.Add(Me.btnConnect2)
        Me.TabPage2.Controls.Add(Me.btnConnect1)
        Me.TabPage2.Controls.Add(Me.btnShowToDatabase)
        Me.TabPage2.Controls.Add(Me.cboToDatabase)
        Me.TabPage2.Controls.Add(Me.cboFromServer)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.btnShowTables)
        Me.TabPage2.Controls.Add(Me.btnShowFromDatabase)
        Me.TabPage2.Controls.Add(Me.btnShowFromServer)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.grdTables2)
        Me.TabPage2.Controls.Add(Me.cboToServer)
        Me.TabPage2.Controls.Add(Me.cboFromDatabase)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.lblServer)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(920, 542)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "Synchronize Data"
        'lblStatus
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(455, 203)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(56, 13)
        Me.lblStatus.TabIndex = 23
        Me.lblStatus.Text = "0 Records"
        'btnSynch
        Me.btnSynch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSynch.Location = New System.Drawing.Point(418, 167)
        Me.btnSynch.Name = "btnSynch"
        Me.btnSynch.Size = New System.Drawing.Size(125, 23)
        Me.btnSynch.TabIndex = 22
        Me.btnSynch.Text = "Synch"
        Me.btnSynch.UseVisualStyleBackColor = True
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(24, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Password:"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "User Name:"
        'txtPassword
        Me.txtPassword.Location = New System.Drawing.Point(83, 61)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(189, 20)
        Me.txtPassword.TabIndex = 19
        'txtUserName
        Me.txtUserName.Location = New System.Drawing.Point(83, 35)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(189, 20)
        Me.txtUserName.TabIndex = 18
        'btnConnect2
        Me.btnConnect2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect2.Location = New System.Drawing.Point(748, 6)
        Me.btnConnect2.Name = "btnConnect2"
        Me.btnConnect2.Size = New System.Drawing.Size(60, 23)
        Me.btnConnect2.TabIndex = 17
        Me.btnConnect2.Text = "Connect"
        Me.btnConnect2.UseVisualStyleBackColor = True
        'btnConnect1
        Me.btnConnect1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect1.Location = New System.Drawing.Point(278, 59)
        Me.btnConnect1.Name = "btnConnect1"
        Me.btnConnect1.Size = New System.Drawing.Size(60, 23)
        Me.btnConnect1.TabIndex = 16
        Me.btnConnect1.Text = "Connect"
        Me.btnConnect1.UseVisualStyleBackColor = True
        'btnShowToDatabase
        Me.btnShowToDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowToDatabase.Location = New System.Drawing.Point(748, 36)
        Me.btnShowToDatabase.Name = "btnShowToDatabase"
        Me.btnShowToDatabase.Size = New System.Drawing.Size(23, 23)
        Me.btnShowToDatabase.TabIndex = 15
        Me.btnShowToDatabase.Text = "+"
        Me.btnShowToDatabase.UseVisualStyleBackColor = True
        'cboToDatabase
        Me.cboToDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboToDatabase.FormattingEnabled = True
        Me.cboToDatabase.Location = New System.Drawing.Point(527, 36)
        Me.cboToDatabase.Name = "cboToDatabase"
        Me.cboToDatabase.Size = New System.Drawing.Size(215, 21)
        Me.cboToDatabase.TabIndex = 14
        'cboFromServer
        Me.cboFromServer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFromServer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboFromServer.FormattingEnabled = True
        Me.cboFromServer.Location = New System.Drawing.Point(83, 8)
        Me.cboFromServer.Name = "cboFromServer"
        Me.cboFromServer.Size = New System.Drawing.Size(255, 21)
        Me.cboFromServer.TabIndex = 13
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "From Server"
        'btnShowTables
        Me.btnShowTables.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowTables.Location = New System.Drawing.Point(344, 119)
        Me.btnShowTables.Name = "btnShowTables"
        Me.btnShowTables.Size = New System.Drawing.Size(23, 23)
        Me.btnShowTables.TabIndex = 11
        Me.btnShowTables.Text = "+"
        Me.btnShowTables.UseVisualStyleBackColor = True
        'btnShowFromDatabase
        Me.btnShowFromDatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowFromDatabase.Location = New System.Drawing.Point(344, 89)
        Me.btnShowFromDatabase.Name = "btnShowFromDatabase"
        Me.btnShowFromDatabase.Size = New System.Drawing.Size(23, 23)
        Me.btnShowFromDatabase.TabIndex = 10
        Me.btnShowFromDatabase.Text = "+"
        Me.btnShowFromDatabase.UseVisualStyleBackColor = True
        'btnShowFromServer
        Me.btnShowFromServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowFromServer.Location = New System.Drawing.Point(344, 6)
        Me.btnShowFromServer.Name = "btnShowFromServer"
        Me.btnShowFromServer.Size = New System.Drawing.Size(23, 23)
        Me.btnShowFromServer.TabIndex = 9
        Me.btnShowFromServer.Text = "+"
        Me.btnShowFromServer.UseVisualStyleBackColor = True
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(41, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Tables"
        'grdTables2
        Me.grdTables2.AllowUserToAddRows = False
        Me.grdTables2.AllowUserToDeleteRows = False
        Me.grdTables2.AllowUserToResizeRows = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTables2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.grdTables2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTables2.DefaultCellStyle = DataGridViewCellStyle17
        Me.grdTables2.Location = New System.Drawing.Point(83, 119)
        Me.grdTables2.MultiSelect = False
        Me.grdTables2.Name = "grdTables2"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTables2.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.grdTables2.RowHeadersVisible = False
        Me.grdTables2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdTables2.Size = New System.Drawing.Size(255, 417)
        Me.grdTables2.TabIndex = 7
        'cboToServer
        Me.cboToServer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboToServer.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboToServer.FormattingEnabled = True
        Me.cboToServer.Location = New System.Drawing.Point(527, 8)
        Me.cboToServer.Name = "cboToServer"
        Me.cboToServer.Size = New System.Drawing.Size(215, 21)
        Me.cboToServer.TabIndex = 6
        'cboFromDatabase
        Me.cboFromDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFromDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboFromDatabase.FormattingEnabled = True
        Me.cboFromDatabase.Location = New System.Drawing.Point(83, 91)
        Me.cboFromDatabase.Name = "cboFromDatabase"
        Me.cboFromDatabase.Size = New System.Drawing.Size(255, 21)
        Me.cboFromDatabase.TabIndex = 5
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1, 94)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "From Database"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(455, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "To Database"
        'lblServer
        Me.lblServer.AutoSize = True
        Me.lblServer.Location = New System.Drawing.Point(470, 11)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(54, 13)
        Me.lblServer.TabIndex = 1
        Me.lblServer.Text = "To Server"
        'TabPage3
        Me.TabPage3.Controls.Add(Me.btnReadYahooFile)
        Me.TabPage3.Controls.Add(Me.txtTextFilePath)
        Me.TabPage3.Controls.Add(Me.grdTextFile)
        Me.TabPage3.Controls.Add(Me.btnReadTextFile)
        Me.TabPage3.Controls.Add(Me.btnPrintBarcode)
        Me.TabPage3.Controls.Add(Me.NumericUpDownQuantity)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(920, 542)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        'btnReadYahooFile
        Me.btnReadYahooFile.Location = New System.Drawing.Point(42, 193)
        Me.btnReadYahooFile.Name = "btnReadYahooFile"
        Me.btnReadYahooFile.Size = New System.Drawing.Size(114, 23)
        Me.btnReadYahooFile.TabIndex = 5
        Me.btnReadYahooFile.Text = "Read yahoo File"
        Me.btnReadYahooFile.UseVisualStyleBackColor = True
        'txtTextFilePath
        Me.txtTextFilePath.Location = New System.Drawing.Point(162, 95)
        Me.txtTextFilePath.Name = "txtTextFilePath"
        Me.txtTextFilePath.Size = New System.Drawing.Size(249, 20)
        Me.txtTextFilePath.TabIndex = 4
        Me.txtTextFilePath.Text = "C:\test.txt"
        'grdTextFile
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTextFile.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.grdTextFile.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdTextFile.DefaultCellStyle = DataGridViewCellStyle20
        Me.grdTextFile.Location = New System.Drawing.Point(42, 122)
        Me.grdTextFile.Name = "grdTextFile"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdTextFile.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.grdTextFile.Size = New System.Drawing.Size(620, 33)
        Me.grdTextFile.TabIndex = 3
        'btnReadTextFile
        Me.btnReadTextFile.Location = New System.Drawing.Point(42, 93)
        Me.btnReadTextFile.Name = "btnReadTextFile"
        Me.btnReadTextFile.Size = New System.Drawing.Size(114, 23)
        Me.btnReadTextFile.TabIndex = 2
        Me.btnReadTextFile.Text = "Read Text File"
        Me.btnReadTextFile.UseVisualStyleBackColor = True
        'btnPrintBarcode
        Me.btnPrintBarcode.Location = New System.Drawing.Point(223, 53)
        Me.btnPrintBarcode.Name = "btnPrintBarcode"
        Me.btnPrintBarcode.Size = New System.Drawing.Size(110, 23)
        Me.btnPrintBarcode.TabIndex = 1
        Me.btnPrintBarcode.Text = "Print Barcode"
        Me.btnPrintBarcode.UseVisualStyleBackColor = True
        'NumericUpDownQuantity
        Me.NumericUpDownQuantity.Location = New System.Drawing.Point(96, 56)
        Me.NumericUpDownQuantity.Name = "NumericUpDownQuantity"
        Me.NumericUpDownQuantity.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDownQuantity.TabIndex = 0
        'TabPage4
        Me.TabPage4.Controls.Add(Me.btnSelectAll)
        Me.TabPage4.Controls.Add(Me.btnAddQuotes)
        Me.TabPage4.Controls.Add(Me.txtQuery2)
        Me.TabPage4.Controls.Add(Me.txtQuery1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(920, 542)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        'btnSelectAll
        Me.btnSelectAll.ForeColor = System.Drawing.Color.Blue
        Me.btnSelectAll.Location = New System.Drawing.Point(283, 32)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(122, 46)
        Me.btnSelectAll.TabIndex = 25
        Me.btnSelectAll.Text = "Select all and Copy"
        Me.btnSelectAll.UseVisualStyleBackColor = True
        'btnAddQuotes
        Me.btnAddQuotes.Location = New System.Drawing.Point(20, 32)
        Me.btnAddQuotes.Name = "btnAddQuotes"
        Me.btnAddQuotes.Size = New System.Drawing.Size(133, 46)
        Me.btnAddQuotes.TabIndex = 2
        Me.btnAddQuotes.Text = "Add Quotes"
        Me.btnAddQuotes.UseVisualStyleBackColor = True
        'txtQuery2
        Me.txtQuery2.Location = New System.Drawing.Point(7, 303)
        Me.txtQuery2.Multiline = True
        Me.txtQuery2.Name = "txtQuery2"
        Me.txtQuery2.Size = New System.Drawing.Size(813, 233)
        Me.txtQuery2.TabIndex = 1
        'txtQuery1
        Me.txtQuery1.Location = New System.Drawing.Point(7, 105)
        Me.txtQuery1.Multiline = True
        Me.txtQuery1.Name = "txtQuery1"
        Me.txtQuery1.Size = New System.Drawing.Size(813, 192)
        Me.txtQuery1.TabIndex = 0
        'btnBrowseDataPath
        Me.btnBrowseDataPath.Location = New System.Drawing.Point(673, 573)
        Me.btnBrowseDataPath.Name = "btnBrowseDataPath"
        Me.btnBrowseDataPath.Size = New System.Drawing.Size(62, 21)
        Me.btnBrowseDataPath.TabIndex = 47
        Me.btnBrowseDataPath.Text = "Browse..."
        Me.btnBrowseDataPath.UseVisualStyleBackColor = True
        'Button2
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Red
        Me.Button2.Image = My.Resources.Resources.Ex
        Me.Button2.Location = New System.Drawing.Point(3, 574)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(43, 45)
        Me.Button2.TabIndex = 23
        Me.Button2.UseVisualStyleBackColor = True
        'ckBxODBCFoxProw
        Me.ckBxODBCFoxProw.AutoSize = True
        Me.ckBxODBCFoxProw.Location = New System.Drawing.Point(433, 598)
        Me.ckBxODBCFoxProw.Name = "ckBxODBCFoxProw"
        Me.ckBxODBCFoxProw.Size = New System.Drawing.Size(100, 17)
        Me.ckBxODBCFoxProw.TabIndex = 24
        Me.ckBxODBCFoxProw.Text = "ODBC FoxProw"
        Me.ckBxODBCFoxProw.UseVisualStyleBackColor = True
        'ckBxODBCExcel
        Me.ckBxODBCExcel.AutoSize = True
        Me.ckBxODBCExcel.Location = New System.Drawing.Point(531, 598)
        Me.ckBxODBCExcel.Name = "ckBxODBCExcel"
        Me.ckBxODBCExcel.Size = New System.Drawing.Size(130, 17)
        Me.ckBxODBCExcel.TabIndex = 25
        Me.ckBxODBCExcel.Text = "ODBC Excel .xls 2003"
        Me.ckBxODBCExcel.UseVisualStyleBackColor = True
        'txtFoxProwFilePath
        Me.txtFoxProwFilePath.Location = New System.Drawing.Point(347, 574)
        Me.txtFoxProwFilePath.Name = "txtFoxProwFilePath"
        Me.txtFoxProwFilePath.Size = New System.Drawing.Size(268, 20)
        Me.txtFoxProwFilePath.TabIndex = 27
        Me.txtFoxProwFilePath.Text = "Pharma\DataSQL"
        'ckBxAccess
        Me.ckBxAccess.AutoSize = True
        Me.ckBxAccess.Location = New System.Drawing.Point(348, 598)
        Me.ckBxAccess.Name = "ckBxAccess"
        Me.ckBxAccess.Size = New System.Drawing.Size(87, 17)
        Me.ckBxAccess.TabIndex = 48
        Me.ckBxAccess.Text = "Access .mdb"
        Me.ckBxAccess.UseVisualStyleBackColor = True
        'btnImportToSQLData
        Me.btnImportToSQLData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportToSQLData.ForeColor = System.Drawing.Color.Maroon
        Me.btnImportToSQLData.Location = New System.Drawing.Point(291, 578)
        Me.btnImportToSQLData.Name = "btnImportToSQLData"
        Me.btnImportToSQLData.Size = New System.Drawing.Size(53, 37)
        Me.btnImportToSQLData.TabIndex = 49
        Me.btnImportToSQLData.Text = "Import To SQL Data"
        Me.btnImportToSQLData.UseVisualStyleBackColor = True
        Me.btnImportToSQLData.Visible = False
        'ckBxODBCcsv
        Me.ckBxODBCcsv.AutoSize = True
        Me.ckBxODBCcsv.Location = New System.Drawing.Point(661, 598)
        Me.ckBxODBCcsv.Name = "ckBxODBCcsv"
        Me.ckBxODBCcsv.Size = New System.Drawing.Size(80, 17)
        Me.ckBxODBCcsv.TabIndex = 50
        Me.ckBxODBCcsv.Text = "ODBC CSV"
        Me.ckBxODBCcsv.UseVisualStyleBackColor = True
        'btnExportExcel
        Me.btnExportExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExcel.ForeColor = System.Drawing.Color.Green
        Me.btnExportExcel.Location = New System.Drawing.Point(235, 578)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(54, 37)
        Me.btnExportExcel.TabIndex = 51
        Me.btnExportExcel.Text = "Export to Excel"
        Me.btnExportExcel.UseVisualStyleBackColor = True
        'ckMySqlConnection
        Me.ckMySqlConnection.AutoSize = True
        Me.ckMySqlConnection.Location = New System.Drawing.Point(740, 598)
        Me.ckMySqlConnection.Name = "ckMySqlConnection"
        Me.ckMySqlConnection.Size = New System.Drawing.Size(95, 17)
        Me.ckMySqlConnection.TabIndex = 52
        Me.ckMySqlConnection.Text = "MySQL Server"
        Me.ckMySqlConnection.UseVisualStyleBackColor = True
        'ckBxExternalSQLQuery
        Me.ckBxExternalSQLQuery.AutoSize = True
        Me.ckBxExternalSQLQuery.Location = New System.Drawing.Point(740, 578)
        Me.ckBxExternalSQLQuery.Name = "ckBxExternalSQLQuery"
        Me.ckBxExternalSQLQuery.Size = New System.Drawing.Size(98, 17)
        Me.ckBxExternalSQLQuery.TabIndex = 53
        Me.ckBxExternalSQLQuery.Text = "External T-SQL"
        Me.ckBxExternalSQLQuery.UseVisualStyleBackColor = True
        'Button3
        Me.Button3.Location = New System.Drawing.Point(828, 360)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 54
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        'Form1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 619)
        Me.Controls.Add(Me.ckMySqlConnection)
        Me.Controls.Add(Me.btnExportExcel)
        Me.Controls.Add(Me.ckBxODBCcsv)
        Me.Controls.Add(Me.ckBxODBCExcel)
        Me.Controls.Add(Me.ckBxODBCFoxProw)
        Me.Controls.Add(Me.btnImportToSQLData)
        Me.Controls.Add(Me.ckBxAccess)
        Me.Controls.Add(Me.btnBrowseDataPath)
        Me.Controls.Add(Me.txtFoxProwFilePath)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnExecuteSQL)
        Me.Controls.Add(Me.ckBxExternalSQLQuery)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Software Maintenance"
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSchema, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabMain.ResumeLayout(False)
        Me.TabMain.PerformLayout()
        CType(Me.grdDatabaseInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabResult.ResumeLayout(False)
        Me.TabResult.PerformLayout()
        CType(Me.grdResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.grdTables2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.grdTextFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownQuantity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

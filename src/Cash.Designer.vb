<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cash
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
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.txtStartDay = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
    Me.lblDate = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.txtCashTot = New System.Windows.Forms.TextBox()
    Me.grdCCD = New System.Windows.Forms.DataGridView()
    Me.lblCreditCard = New System.Windows.Forms.Label()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.txtGrTotal = New System.Windows.Forms.TextBox()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.txtBank = New System.Windows.Forms.TextBox()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.txtDeposit = New System.Windows.Forms.TextBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.txtWithdrawal = New System.Windows.Forms.TextBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.txtPayments = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txtReceipts = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtSales = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Panel6 = New System.Windows.Forms.Panel()
    Me.Panel7 = New System.Windows.Forms.Panel()
    Me.Panel3 = New System.Windows.Forms.Panel()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.txtTotChecks = New System.Windows.Forms.TextBox()
    Me.txtTotCCd = New System.Windows.Forms.TextBox()
    Me.grdCheks = New System.Windows.Forms.DataGridView()
    Me.lblChecks = New System.Windows.Forms.Label()
    Me.btnCloseShift = New System.Windows.Forms.Button()
    Me.btnCloseCash = New System.Windows.Forms.Button()
    Me.btnClose = New System.Windows.Forms.Button()
    Me.txtAmount = New System.Windows.Forms.TextBox()
    Me.txtDescription = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.cboWD = New System.Windows.Forms.ComboBox()
    Me.PanelAdd = New System.Windows.Forms.Panel()
    Me.cboCurrency = New System.Windows.Forms.ComboBox()
    Me.btnAdd = New System.Windows.Forms.Button()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.btnCalculate = New System.Windows.Forms.Button()
    Me.grdShift = New System.Windows.Forms.DataGridView()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.grdCash = New System.Windows.Forms.DataGridView()
    Me.Panel8 = New System.Windows.Forms.Panel()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.grdTotal = New System.Windows.Forms.DataGridView()
    Me.btnMoveNext = New System.Windows.Forms.Button()
    Me.btnMovePrevious = New System.Windows.Forms.Button()
    Me.lblWare = New System.Windows.Forms.Label()
    Me.cboWare = New System.Windows.Forms.ComboBox()
    Me.Panel1.SuspendLayout()
    CType(Me.grdCCD, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel2.SuspendLayout()
    Me.Panel3.SuspendLayout()
    CType(Me.grdCheks, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelAdd.SuspendLayout()
    CType(Me.grdShift, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grdCash, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel8.SuspendLayout()
    CType(Me.grdTotal, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel1.Controls.Add(Me.Label7)
    Me.Panel1.Location = New System.Drawing.Point(1, 1)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(943, 25)
    Me.Panel1.TabIndex = 319
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(379, 0)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(181, 25)
    Me.Label7.TabIndex = 320
    Me.Label7.Text = "Cash Movements"
    '
    'txtStartDay
    '
    Me.txtStartDay.BackColor = System.Drawing.SystemColors.Window
    Me.txtStartDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtStartDay.Location = New System.Drawing.Point(157, 20)
    Me.txtStartDay.Name = "txtStartDay"
    Me.txtStartDay.ReadOnly = True
    Me.txtStartDay.Size = New System.Drawing.Size(150, 22)
    Me.txtStartDay.TabIndex = 320
    Me.txtStartDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.Red
    Me.Label1.Location = New System.Drawing.Point(12, 23)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(145, 16)
    Me.Label1.TabIndex = 321
    Me.Label1.Text = "Cash at Start of Day"
    '
    'DateTimePicker1
    '
    Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
    Me.DateTimePicker1.Location = New System.Drawing.Point(60, 30)
    Me.DateTimePicker1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
    Me.DateTimePicker1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
    Me.DateTimePicker1.Name = "DateTimePicker1"
    Me.DateTimePicker1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
    Me.DateTimePicker1.Size = New System.Drawing.Size(185, 20)
    Me.DateTimePicker1.TabIndex = 322
    '
    'lblDate
    '
    Me.lblDate.AutoSize = True
    Me.lblDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblDate.Location = New System.Drawing.Point(9, 32)
    Me.lblDate.Name = "lblDate"
    Me.lblDate.Size = New System.Drawing.Size(45, 16)
    Me.lblDate.TabIndex = 323
    Me.lblDate.Text = "Date :"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.Color.Red
    Me.Label9.Location = New System.Drawing.Point(68, 119)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(83, 16)
    Me.Label9.TabIndex = 336
    Me.Label9.Text = "Cash Total"
    '
    'txtCashTot
    '
    Me.txtCashTot.BackColor = System.Drawing.SystemColors.Window
    Me.txtCashTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtCashTot.Location = New System.Drawing.Point(157, 116)
    Me.txtCashTot.Name = "txtCashTot"
    Me.txtCashTot.ReadOnly = True
    Me.txtCashTot.Size = New System.Drawing.Size(150, 22)
    Me.txtCashTot.TabIndex = 335
    Me.txtCashTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'grdCCD
    '
    Me.grdCCD.AllowUserToAddRows = False
    Me.grdCCD.AllowUserToDeleteRows = False
    Me.grdCCD.AllowUserToResizeRows = False
    Me.grdCCD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdCCD.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.grdCCD.Location = New System.Drawing.Point(443, 16)
    Me.grdCCD.Name = "grdCCD"
    Me.grdCCD.ReadOnly = True
    Me.grdCCD.RowHeadersVisible = False
    Me.grdCCD.Size = New System.Drawing.Size(189, 191)
    Me.grdCCD.TabIndex = 339
    '
    'lblCreditCard
    '
    Me.lblCreditCard.AutoSize = True
    Me.lblCreditCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCreditCard.ForeColor = System.Drawing.Color.Blue
    Me.lblCreditCard.Location = New System.Drawing.Point(496, -1)
    Me.lblCreditCard.Name = "lblCreditCard"
    Me.lblCreditCard.Size = New System.Drawing.Size(94, 16)
    Me.lblCreditCard.TabIndex = 341
    Me.lblCreditCard.Text = "Credit Cards"
    '
    'Panel2
    '
    Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel2.Controls.Add(Me.txtGrTotal)
    Me.Panel2.Controls.Add(Me.Label17)
    Me.Panel2.Controls.Add(Me.Label1)
    Me.Panel2.Controls.Add(Me.txtStartDay)
    Me.Panel2.Controls.Add(Me.txtBank)
    Me.Panel2.Controls.Add(Me.Label16)
    Me.Panel2.Controls.Add(Me.txtDeposit)
    Me.Panel2.Controls.Add(Me.Label10)
    Me.Panel2.Controls.Add(Me.txtWithdrawal)
    Me.Panel2.Controls.Add(Me.Label13)
    Me.Panel2.Controls.Add(Me.txtPayments)
    Me.Panel2.Controls.Add(Me.txtCashTot)
    Me.Panel2.Controls.Add(Me.Label4)
    Me.Panel2.Controls.Add(Me.txtReceipts)
    Me.Panel2.Controls.Add(Me.Label9)
    Me.Panel2.Controls.Add(Me.Label3)
    Me.Panel2.Controls.Add(Me.txtSales)
    Me.Panel2.Controls.Add(Me.Label2)
    Me.Panel2.Controls.Add(Me.Panel6)
    Me.Panel2.Controls.Add(Me.Panel7)
    Me.Panel2.Location = New System.Drawing.Point(507, 409)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(337, 144)
    Me.Panel2.TabIndex = 343
    Me.Panel2.Visible = False
    '
    'txtGrTotal
    '
    Me.txtGrTotal.BackColor = System.Drawing.SystemColors.Window
    Me.txtGrTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtGrTotal.Location = New System.Drawing.Point(157, 305)
    Me.txtGrTotal.Name = "txtGrTotal"
    Me.txtGrTotal.ReadOnly = True
    Me.txtGrTotal.Size = New System.Drawing.Size(150, 22)
    Me.txtGrTotal.TabIndex = 352
    Me.txtGrTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label17.ForeColor = System.Drawing.Color.Red
    Me.Label17.Location = New System.Drawing.Point(22, 308)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(129, 16)
    Me.Label17.TabIndex = 353
    Me.Label17.Text = "Cash Grand Total"
    '
    'txtBank
    '
    Me.txtBank.BackColor = System.Drawing.SystemColors.Window
    Me.txtBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtBank.Location = New System.Drawing.Point(157, 268)
    Me.txtBank.Name = "txtBank"
    Me.txtBank.ReadOnly = True
    Me.txtBank.Size = New System.Drawing.Size(150, 22)
    Me.txtBank.TabIndex = 347
    Me.txtBank.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.Color.Blue
    Me.Label16.Location = New System.Drawing.Point(56, 271)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(95, 16)
    Me.Label16.TabIndex = 348
    Me.Label16.Text = "Sent to Bank"
    '
    'txtDeposit
    '
    Me.txtDeposit.BackColor = System.Drawing.SystemColors.Window
    Me.txtDeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtDeposit.Location = New System.Drawing.Point(157, 162)
    Me.txtDeposit.Name = "txtDeposit"
    Me.txtDeposit.ReadOnly = True
    Me.txtDeposit.Size = New System.Drawing.Size(150, 22)
    Me.txtDeposit.TabIndex = 345
    Me.txtDeposit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.ForeColor = System.Drawing.Color.Blue
    Me.Label10.Location = New System.Drawing.Point(28, 197)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(123, 16)
    Me.Label10.TabIndex = 346
    Me.Label10.Text = "Withdrawal Cash"
    '
    'txtWithdrawal
    '
    Me.txtWithdrawal.BackColor = System.Drawing.SystemColors.Window
    Me.txtWithdrawal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtWithdrawal.Location = New System.Drawing.Point(157, 194)
    Me.txtWithdrawal.Name = "txtWithdrawal"
    Me.txtWithdrawal.ReadOnly = True
    Me.txtWithdrawal.Size = New System.Drawing.Size(150, 22)
    Me.txtWithdrawal.TabIndex = 343
    Me.txtWithdrawal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.ForeColor = System.Drawing.Color.Blue
    Me.Label13.Location = New System.Drawing.Point(50, 165)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(101, 16)
    Me.Label13.TabIndex = 344
    Me.Label13.Text = "Deposit Cash"
    '
    'txtPayments
    '
    Me.txtPayments.BackColor = System.Drawing.SystemColors.Window
    Me.txtPayments.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtPayments.Location = New System.Drawing.Point(157, 236)
    Me.txtPayments.Name = "txtPayments"
    Me.txtPayments.ReadOnly = True
    Me.txtPayments.Size = New System.Drawing.Size(150, 22)
    Me.txtPayments.TabIndex = 341
    Me.txtPayments.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.Color.Blue
    Me.Label4.Location = New System.Drawing.Point(36, 239)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(115, 16)
    Me.Label4.TabIndex = 342
    Me.Label4.Text = "Payments Cash"
    '
    'txtReceipts
    '
    Me.txtReceipts.BackColor = System.Drawing.SystemColors.Window
    Me.txtReceipts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtReceipts.Location = New System.Drawing.Point(157, 82)
    Me.txtReceipts.Name = "txtReceipts"
    Me.txtReceipts.ReadOnly = True
    Me.txtReceipts.Size = New System.Drawing.Size(150, 22)
    Me.txtReceipts.TabIndex = 339
    Me.txtReceipts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.Blue
    Me.Label3.Location = New System.Drawing.Point(27, 85)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(124, 16)
    Me.Label3.TabIndex = 340
    Me.Label3.Text = "Collections Cash"
    '
    'txtSales
    '
    Me.txtSales.BackColor = System.Drawing.SystemColors.Window
    Me.txtSales.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtSales.Location = New System.Drawing.Point(157, 48)
    Me.txtSales.Name = "txtSales"
    Me.txtSales.ReadOnly = True
    Me.txtSales.Size = New System.Drawing.Size(150, 22)
    Me.txtSales.TabIndex = 337
    Me.txtSales.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.Blue
    Me.Label2.Location = New System.Drawing.Point(64, 51)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(87, 16)
    Me.Label2.TabIndex = 338
    Me.Label2.Text = "Sales Cash"
    '
    'Panel6
    '
    Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel6.Location = New System.Drawing.Point(3, 155)
    Me.Panel6.Name = "Panel6"
    Me.Panel6.Size = New System.Drawing.Size(316, 68)
    Me.Panel6.TabIndex = 350
    '
    'Panel7
    '
    Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel7.Location = New System.Drawing.Point(3, 228)
    Me.Panel7.Name = "Panel7"
    Me.Panel7.Size = New System.Drawing.Size(316, 70)
    Me.Panel7.TabIndex = 351
    '
    'Panel3
    '
    Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel3.Controls.Add(Me.Label15)
    Me.Panel3.Controls.Add(Me.Label14)
    Me.Panel3.Controls.Add(Me.txtTotChecks)
    Me.Panel3.Controls.Add(Me.txtTotCCd)
    Me.Panel3.Controls.Add(Me.grdCheks)
    Me.Panel3.Controls.Add(Me.lblChecks)
    Me.Panel3.Controls.Add(Me.grdCCD)
    Me.Panel3.Controls.Add(Me.lblCreditCard)
    Me.Panel3.Location = New System.Drawing.Point(303, 54)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(638, 214)
    Me.Panel3.TabIndex = 344
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.ForeColor = System.Drawing.Color.Red
    Me.Label15.Location = New System.Drawing.Point(482, 228)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(44, 16)
    Me.Label15.TabIndex = 347
    Me.Label15.Text = "Total"
    Me.Label15.Visible = False
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.ForeColor = System.Drawing.Color.Red
    Me.Label14.Location = New System.Drawing.Point(277, 228)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(44, 16)
    Me.Label14.TabIndex = 346
    Me.Label14.Text = "Total"
    Me.Label14.Visible = False
    '
    'txtTotChecks
    '
    Me.txtTotChecks.BackColor = System.Drawing.SystemColors.Window
    Me.txtTotChecks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotChecks.Location = New System.Drawing.Point(327, 225)
    Me.txtTotChecks.Name = "txtTotChecks"
    Me.txtTotChecks.ReadOnly = True
    Me.txtTotChecks.Size = New System.Drawing.Size(100, 22)
    Me.txtTotChecks.TabIndex = 345
    Me.txtTotChecks.Visible = False
    '
    'txtTotCCd
    '
    Me.txtTotCCd.BackColor = System.Drawing.SystemColors.Window
    Me.txtTotCCd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTotCCd.Location = New System.Drawing.Point(532, 225)
    Me.txtTotCCd.Name = "txtTotCCd"
    Me.txtTotCCd.ReadOnly = True
    Me.txtTotCCd.Size = New System.Drawing.Size(100, 22)
    Me.txtTotCCd.TabIndex = 343
    Me.txtTotCCd.Visible = False
    '
    'grdCheks
    '
    Me.grdCheks.AllowUserToAddRows = False
    Me.grdCheks.AllowUserToDeleteRows = False
    Me.grdCheks.AllowUserToResizeRows = False
    Me.grdCheks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdCheks.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.grdCheks.Location = New System.Drawing.Point(3, 16)
    Me.grdCheks.Name = "grdCheks"
    Me.grdCheks.ReadOnly = True
    Me.grdCheks.RowHeadersVisible = False
    Me.grdCheks.Size = New System.Drawing.Size(436, 191)
    Me.grdCheks.TabIndex = 338
    '
    'lblChecks
    '
    Me.lblChecks.AutoSize = True
    Me.lblChecks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblChecks.ForeColor = System.Drawing.Color.Blue
    Me.lblChecks.Location = New System.Drawing.Point(177, -1)
    Me.lblChecks.Name = "lblChecks"
    Me.lblChecks.Size = New System.Drawing.Size(59, 16)
    Me.lblChecks.TabIndex = 342
    Me.lblChecks.Text = "Checks"
    '
    'btnCloseShift
    '
    Me.btnCloseShift.Image = My.Resources.Resources.CloseShift
    Me.btnCloseShift.Location = New System.Drawing.Point(112, 570)
    Me.btnCloseShift.Name = "btnCloseShift"
    Me.btnCloseShift.Size = New System.Drawing.Size(100, 57)
    Me.btnCloseShift.TabIndex = 346
    Me.btnCloseShift.Text = "Close Shift"
    Me.btnCloseShift.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnCloseShift.UseVisualStyleBackColor = True
    '
    'btnCloseCash
    '
    Me.btnCloseCash.Image = My.Resources.Resources.CloseCash
    Me.btnCloseCash.Location = New System.Drawing.Point(6, 570)
    Me.btnCloseCash.Name = "btnCloseCash"
    Me.btnCloseCash.Size = New System.Drawing.Size(100, 57)
    Me.btnCloseCash.TabIndex = 347
    Me.btnCloseCash.Text = "Close Cash"
    Me.btnCloseCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnCloseCash.UseVisualStyleBackColor = True
    '
    'btnClose
    '
    Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnClose.Image = My.Resources.Resources.Quit
    Me.btnClose.Location = New System.Drawing.Point(885, 570)
    Me.btnClose.Name = "btnClose"
    Me.btnClose.Size = New System.Drawing.Size(57, 57)
    Me.btnClose.TabIndex = 349
    Me.btnClose.Text = "&Close"
    Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnClose.UseVisualStyleBackColor = True
    '
    'txtAmount
    '
    Me.txtAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtAmount.Location = New System.Drawing.Point(98, 10)
    Me.txtAmount.Name = "txtAmount"
    Me.txtAmount.Size = New System.Drawing.Size(110, 22)
    Me.txtAmount.TabIndex = 413
    Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'txtDescription
    '
    Me.txtDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtDescription.Location = New System.Drawing.Point(98, 36)
    Me.txtDescription.Multiline = True
    Me.txtDescription.Name = "txtDescription"
    Me.txtDescription.Size = New System.Drawing.Size(534, 40)
    Me.txtDescription.TabIndex = 415
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.Color.Blue
    Me.Label6.Location = New System.Drawing.Point(5, 36)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(87, 16)
    Me.Label6.TabIndex = 416
    Me.Label6.Text = "Description"
    '
    'cboWD
    '
    Me.cboWD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboWD.FormattingEnabled = True
    Me.cboWD.Items.AddRange(New Object() {"Cash Withdrawal", "Cash Deposit"})
    Me.cboWD.Location = New System.Drawing.Point(284, 11)
    Me.cboWD.Name = "cboWD"
    Me.cboWD.Size = New System.Drawing.Size(112, 21)
    Me.cboWD.TabIndex = 351
    '
    'PanelAdd
    '
    Me.PanelAdd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.PanelAdd.Controls.Add(Me.cboCurrency)
    Me.PanelAdd.Controls.Add(Me.btnAdd)
    Me.PanelAdd.Controls.Add(Me.Label5)
    Me.PanelAdd.Controls.Add(Me.txtDescription)
    Me.PanelAdd.Controls.Add(Me.cboWD)
    Me.PanelAdd.Controls.Add(Me.txtAmount)
    Me.PanelAdd.Controls.Add(Me.Label6)
    Me.PanelAdd.Location = New System.Drawing.Point(303, 281)
    Me.PanelAdd.Name = "PanelAdd"
    Me.PanelAdd.Size = New System.Drawing.Size(640, 90)
    Me.PanelAdd.TabIndex = 417
    '
    'cboCurrency
    '
    Me.cboCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboCurrency.FormattingEnabled = True
    Me.cboCurrency.Location = New System.Drawing.Point(214, 11)
    Me.cboCurrency.Name = "cboCurrency"
    Me.cboCurrency.Size = New System.Drawing.Size(65, 21)
    Me.cboCurrency.TabIndex = 419
    '
    'btnAdd
    '
    Me.btnAdd.Location = New System.Drawing.Point(402, 10)
    Me.btnAdd.Name = "btnAdd"
    Me.btnAdd.Size = New System.Drawing.Size(75, 23)
    Me.btnAdd.TabIndex = 418
    Me.btnAdd.Text = "Add"
    Me.btnAdd.UseVisualStyleBackColor = True
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.Color.Blue
    Me.Label5.Location = New System.Drawing.Point(33, 13)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(59, 16)
    Me.Label5.TabIndex = 417
    Me.Label5.Text = "Amount"
    '
    'btnCalculate
    '
    Me.btnCalculate.Image = My.Resources.Resources.Calculator2
    Me.btnCalculate.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnCalculate.Location = New System.Drawing.Point(218, 570)
    Me.btnCalculate.Name = "btnCalculate"
    Me.btnCalculate.Size = New System.Drawing.Size(70, 57)
    Me.btnCalculate.TabIndex = 418
    Me.btnCalculate.Text = "Calculate"
    Me.btnCalculate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
    Me.btnCalculate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
    Me.btnCalculate.UseVisualStyleBackColor = True
    Me.btnCalculate.Visible = False
    '
    'grdShift
    '
    Me.grdShift.AllowUserToAddRows = False
    Me.grdShift.AllowUserToDeleteRows = False
    Me.grdShift.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdShift.Location = New System.Drawing.Point(6, 394)
    Me.grdShift.Name = "grdShift"
    Me.grdShift.ReadOnly = True
    Me.grdShift.RowHeadersVisible = False
    Me.grdShift.Size = New System.Drawing.Size(929, 171)
    Me.grdShift.TabIndex = 420
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label18.ForeColor = System.Drawing.Color.Blue
    Me.Label18.Location = New System.Drawing.Point(367, 375)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(196, 16)
    Me.Label18.TabIndex = 420
    Me.Label18.Text = "Details of Cash Movements"
    '
    'grdCash
    '
    Me.grdCash.AllowUserToAddRows = False
    Me.grdCash.AllowUserToDeleteRows = False
    Me.grdCash.AllowUserToResizeRows = False
    Me.grdCash.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdCash.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.grdCash.Location = New System.Drawing.Point(3, 16)
    Me.grdCash.Name = "grdCash"
    Me.grdCash.ReadOnly = True
    Me.grdCash.RowHeadersVisible = False
    Me.grdCash.Size = New System.Drawing.Size(292, 191)
    Me.grdCash.TabIndex = 348
    '
    'Panel8
    '
    Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Panel8.Controls.Add(Me.Label19)
    Me.Panel8.Controls.Add(Me.Label8)
    Me.Panel8.Controls.Add(Me.grdTotal)
    Me.Panel8.Controls.Add(Me.grdCash)
    Me.Panel8.Location = New System.Drawing.Point(1, 54)
    Me.Panel8.Name = "Panel8"
    Me.Panel8.Size = New System.Drawing.Size(301, 322)
    Me.Panel8.TabIndex = 421
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label19.ForeColor = System.Drawing.Color.Blue
    Me.Label19.Location = New System.Drawing.Point(117, 208)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(44, 16)
    Me.Label19.TabIndex = 350
    Me.Label19.Text = "Total"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.Color.Blue
    Me.Label8.Location = New System.Drawing.Point(117, 0)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(43, 16)
    Me.Label8.TabIndex = 348
    Me.Label8.Text = "Cash"
    '
    'grdTotal
    '
    Me.grdTotal.AllowUserToAddRows = False
    Me.grdTotal.AllowUserToDeleteRows = False
    Me.grdTotal.AllowUserToResizeRows = False
    Me.grdTotal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.grdTotal.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.grdTotal.Location = New System.Drawing.Point(2, 225)
    Me.grdTotal.Name = "grdTotal"
    Me.grdTotal.ReadOnly = True
    Me.grdTotal.RowHeadersVisible = False
    Me.grdTotal.Size = New System.Drawing.Size(292, 90)
    Me.grdTotal.TabIndex = 349
    '
    'btnMoveNext
    '
    Me.btnMoveNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnMoveNext.Location = New System.Drawing.Point(499, 570)
    Me.btnMoveNext.Name = "btnMoveNext"
    Me.btnMoveNext.Size = New System.Drawing.Size(57, 57)
    Me.btnMoveNext.TabIndex = 423
    Me.btnMoveNext.Text = ">"
    Me.btnMoveNext.UseVisualStyleBackColor = True
    '
    'btnMovePrevious
    '
    Me.btnMovePrevious.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnMovePrevious.Location = New System.Drawing.Point(389, 570)
    Me.btnMovePrevious.Name = "btnMovePrevious"
    Me.btnMovePrevious.Size = New System.Drawing.Size(57, 57)
    Me.btnMovePrevious.TabIndex = 422
    Me.btnMovePrevious.Text = "<"
    Me.btnMovePrevious.UseVisualStyleBackColor = True
    '
    'lblWare
    '
    Me.lblWare.AutoSize = True
    Me.lblWare.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblWare.Location = New System.Drawing.Point(679, 31)
    Me.lblWare.Name = "lblWare"
    Me.lblWare.Size = New System.Drawing.Size(88, 16)
    Me.lblWare.TabIndex = 425
    Me.lblWare.Text = "Warehouse :"
    Me.lblWare.Visible = False
    '
    'cboWare
    '
    Me.cboWare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboWare.FormattingEnabled = True
    Me.cboWare.Location = New System.Drawing.Point(771, 29)
    Me.cboWare.Name = "cboWare"
    Me.cboWare.Size = New System.Drawing.Size(170, 21)
    Me.cboWare.TabIndex = 424
    Me.cboWare.Visible = False
    '
    'Cash
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(944, 629)
    Me.ControlBox = False
    Me.Controls.Add(Me.lblWare)
    Me.Controls.Add(Me.cboWare)
    Me.Controls.Add(Me.btnMoveNext)
    Me.Controls.Add(Me.btnMovePrevious)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.Label18)
    Me.Controls.Add(Me.grdShift)
    Me.Controls.Add(Me.btnCalculate)
    Me.Controls.Add(Me.PanelAdd)
    Me.Controls.Add(Me.btnClose)
    Me.Controls.Add(Me.btnCloseCash)
    Me.Controls.Add(Me.btnCloseShift)
    Me.Controls.Add(Me.Panel3)
    Me.Controls.Add(Me.DateTimePicker1)
    Me.Controls.Add(Me.lblDate)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.Panel8)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Name = "Cash"
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    CType(Me.grdCCD, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    Me.Panel3.ResumeLayout(False)
    Me.Panel3.PerformLayout()
    CType(Me.grdCheks, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelAdd.ResumeLayout(False)
    Me.PanelAdd.PerformLayout()
    CType(Me.grdShift, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grdCash, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel8.ResumeLayout(False)
    Me.Panel8.PerformLayout()
    CType(Me.grdTotal, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents txtStartDay As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
  Friend WithEvents lblDate As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents txtCashTot As System.Windows.Forms.TextBox
  Friend WithEvents grdCCD As System.Windows.Forms.DataGridView
  Friend WithEvents lblCreditCard As System.Windows.Forms.Label
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents txtTotChecks As System.Windows.Forms.TextBox
  Friend WithEvents txtTotCCd As System.Windows.Forms.TextBox
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents btnCloseShift As System.Windows.Forms.Button
  Friend WithEvents btnCloseCash As System.Windows.Forms.Button
  Friend WithEvents btnClose As System.Windows.Forms.Button
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents grdCheks As System.Windows.Forms.DataGridView
  Friend WithEvents lblChecks As System.Windows.Forms.Label
  Friend WithEvents txtPayments As System.Windows.Forms.TextBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtReceipts As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents txtSales As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtAmount As System.Windows.Forms.TextBox
  Friend WithEvents txtDescription As System.Windows.Forms.TextBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents cboWD As System.Windows.Forms.ComboBox
  Friend WithEvents PanelAdd As System.Windows.Forms.Panel
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents btnAdd As System.Windows.Forms.Button
  Friend WithEvents txtDeposit As System.Windows.Forms.TextBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents txtWithdrawal As System.Windows.Forms.TextBox
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents txtBank As System.Windows.Forms.TextBox
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents Panel6 As System.Windows.Forms.Panel
  Friend WithEvents Panel7 As System.Windows.Forms.Panel
  Friend WithEvents txtGrTotal As System.Windows.Forms.TextBox
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents btnCalculate As System.Windows.Forms.Button
  Friend WithEvents grdShift As System.Windows.Forms.DataGridView
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents grdCash As System.Windows.Forms.DataGridView
  Friend WithEvents Panel8 As System.Windows.Forms.Panel
  Friend WithEvents cboCurrency As System.Windows.Forms.ComboBox
  Friend WithEvents grdTotal As System.Windows.Forms.DataGridView
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents btnMoveNext As System.Windows.Forms.Button
  Friend WithEvents btnMovePrevious As System.Windows.Forms.Button
  Friend WithEvents lblWare As System.Windows.Forms.Label
  Friend WithEvents cboWare As System.Windows.Forms.ComboBox
End Class

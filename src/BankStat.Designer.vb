<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankStat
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblBank = New System.Windows.Forms.Label()
        Me.cboBank = New System.Windows.Forms.ComboBox()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.cboAccount = New System.Windows.Forms.ComboBox()
        Me.lblDate1 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.lblDate2 = New System.Windows.Forms.Label()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.btnView = New System.Windows.Forms.Button()
        Me.grdStatement = New System.Windows.Forms.DataGridView()
        Me.lblTotDebit = New System.Windows.Forms.Label()
        Me.txtTotDebit = New System.Windows.Forms.TextBox()
        Me.lblTotCredit = New System.Windows.Forms.Label()
        Me.txtTotCredit = New System.Windows.Forms.TextBox()
        Me.lblTotBalance = New System.Windows.Forms.Label()
        Me.txtTotBalance = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.grdStatement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(698, 36)
        Me.Panel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = False
        Me.lblTitle.Font = New System.Drawing.Font("Times New Roman", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Text = "Bank Statement"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.Location = New System.Drawing.Point(10, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(670, 31)
        Me.lblTitle.TabIndex = 1
        '
        'lblBank
        '
        Me.lblBank.AutoSize = False
        Me.lblBank.Text = "Bank:"
        Me.lblBank.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBank.Location = New System.Drawing.Point(5, 47)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(60, 16)
        Me.lblBank.TabIndex = 2
        '
        'cboBank
        '
        Me.cboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBank.FormattingEnabled = True
        Me.cboBank.Location = New System.Drawing.Point(70, 45)
        Me.cboBank.Name = "cboBank"
        Me.cboBank.Size = New System.Drawing.Size(220, 21)
        Me.cboBank.TabIndex = 3
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = False
        Me.lblAccount.Text = "Account:"
        Me.lblAccount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblAccount.Location = New System.Drawing.Point(300, 47)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(60, 16)
        Me.lblAccount.TabIndex = 4
        '
        'cboAccount
        '
        Me.cboAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAccount.FormattingEnabled = True
        Me.cboAccount.Location = New System.Drawing.Point(365, 45)
        Me.cboAccount.Name = "cboAccount"
        Me.cboAccount.Size = New System.Drawing.Size(220, 21)
        Me.cboAccount.TabIndex = 5
        '
        'lblDate1
        '
        Me.lblDate1.AutoSize = False
        Me.lblDate1.Text = "From:"
        Me.lblDate1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDate1.Location = New System.Drawing.Point(5, 74)
        Me.lblDate1.Name = "lblDate1"
        Me.lblDate1.Size = New System.Drawing.Size(60, 16)
        Me.lblDate1.TabIndex = 6
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(70, 72)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker1.TabIndex = 7
        '
        'lblDate2
        '
        Me.lblDate2.AutoSize = False
        Me.lblDate2.Text = "To:"
        Me.lblDate2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDate2.Location = New System.Drawing.Point(175, 74)
        Me.lblDate2.Name = "lblDate2"
        Me.lblDate2.Size = New System.Drawing.Size(30, 16)
        Me.lblDate2.TabIndex = 8
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CustomFormat = "dd/MM/yyyy"
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker2.Location = New System.Drawing.Point(210, 72)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(100, 20)
        Me.DateTimePicker2.TabIndex = 9
        '
        'btnView
        '
        Me.btnView.Text = "&View"
        Me.btnView.UseVisualStyleBackColor = True
        Me.btnView.Image = My.Resources.Resources.View
        Me.btnView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnView.Location = New System.Drawing.Point(600, 42)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(57, 52)
        Me.btnView.TabIndex = 10
        '
        'grdStatement
        '
        Me.grdStatement.AllowUserToAddRows = False
        Me.grdStatement.AllowUserToDeleteRows = False
        Me.grdStatement.AllowUserToResizeRows = False
        Me.grdStatement.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.grdStatement.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdStatement.MultiSelect = False
        Me.grdStatement.ReadOnly = True
        Me.grdStatement.RowHeadersVisible = False
        Me.grdStatement.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdStatement.Location = New System.Drawing.Point(2, 102)
        Me.grdStatement.Name = "grdStatement"
        Me.grdStatement.Size = New System.Drawing.Size(696, 350)
        Me.grdStatement.TabIndex = 11
        '
        'lblTotDebit
        '
        Me.lblTotDebit.AutoSize = False
        Me.lblTotDebit.Text = "Debit:"
        Me.lblTotDebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotDebit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotDebit.Location = New System.Drawing.Point(200, 464)
        Me.lblTotDebit.Name = "lblTotDebit"
        Me.lblTotDebit.Size = New System.Drawing.Size(55, 16)
        Me.lblTotDebit.TabIndex = 12
        '
        'txtTotDebit
        '
        Me.txtTotDebit.ReadOnly = True
        Me.txtTotDebit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotDebit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotDebit.Location = New System.Drawing.Point(260, 462)
        Me.txtTotDebit.Name = "txtTotDebit"
        Me.txtTotDebit.Size = New System.Drawing.Size(120, 20)
        Me.txtTotDebit.TabIndex = 13
        '
        'lblTotCredit
        '
        Me.lblTotCredit.AutoSize = False
        Me.lblTotCredit.Text = "Credit:"
        Me.lblTotCredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotCredit.Location = New System.Drawing.Point(380, 464)
        Me.lblTotCredit.Name = "lblTotCredit"
        Me.lblTotCredit.Size = New System.Drawing.Size(55, 16)
        Me.lblTotCredit.TabIndex = 14
        '
        'txtTotCredit
        '
        Me.txtTotCredit.ReadOnly = True
        Me.txtTotCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotCredit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotCredit.Location = New System.Drawing.Point(440, 462)
        Me.txtTotCredit.Name = "txtTotCredit"
        Me.txtTotCredit.Size = New System.Drawing.Size(120, 20)
        Me.txtTotCredit.TabIndex = 15
        '
        'lblTotBalance
        '
        Me.lblTotBalance.AutoSize = False
        Me.lblTotBalance.Text = "Balance:"
        Me.lblTotBalance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotBalance.Location = New System.Drawing.Point(380, 491)
        Me.lblTotBalance.Name = "lblTotBalance"
        Me.lblTotBalance.Size = New System.Drawing.Size(55, 16)
        Me.lblTotBalance.TabIndex = 16
        '
        'txtTotBalance
        '
        Me.txtTotBalance.ReadOnly = True
        Me.txtTotBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotBalance.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotBalance.Location = New System.Drawing.Point(440, 489)
        Me.txtTotBalance.Name = "txtTotBalance"
        Me.txtTotBalance.Size = New System.Drawing.Size(120, 20)
        Me.txtTotBalance.TabIndex = 17
        '
        'btnClose
        '
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.Image = My.Resources.Resources.Quit
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(639, 498)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(57, 57)
        Me.btnClose.TabIndex = 18
        '
        'BankStat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 560)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblBank)
        Me.Controls.Add(Me.cboBank)
        Me.Controls.Add(Me.lblAccount)
        Me.Controls.Add(Me.cboAccount)
        Me.Controls.Add(Me.lblDate1)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.lblDate2)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.grdStatement)
        Me.Controls.Add(Me.lblTotDebit)
        Me.Controls.Add(Me.txtTotDebit)
        Me.Controls.Add(Me.lblTotCredit)
        Me.Controls.Add(Me.txtTotCredit)
        Me.Controls.Add(Me.lblTotBalance)
        Me.Controls.Add(Me.txtTotBalance)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "BankStat"
        Me.Text = "Bank Report"
        CType(Me.grdStatement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents cboBank As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents cboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents lblDate1 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDate2 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents grdStatement As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotDebit As System.Windows.Forms.Label
    Friend WithEvents txtTotDebit As System.Windows.Forms.TextBox
    Friend WithEvents lblTotCredit As System.Windows.Forms.Label
    Friend WithEvents txtTotCredit As System.Windows.Forms.TextBox
    Friend WithEvents lblTotBalance As System.Windows.Forms.Label
    Friend WithEvents txtTotBalance As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class

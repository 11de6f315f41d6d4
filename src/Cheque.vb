' Lets the user enter or edit one cheque, or a plain bank-account settlement, for whichever form
' is named in the shared pFormName (Sale, Receipt, BankInOut, Payment, Expenses, ExpAccount or
' PayAccount). The caller fills the public p* fields first. The Load handler then shows the
' controls that fit that caller and preselects bank, account, currency, rate and amount. Save
' checks the input and adds a row to the caller's settlement grid through that form's own add-row
' method. Print fills a Crystal Reports cheque layout and sends it to the configured printer. The
' FormFinishLoading flag keeps the change handlers quiet until loading is done.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared




Public Class Cheque

#Region " Properties "
    ''' <summary>
    ''' Id of an existing cheque, 0 by default. GetBankTrsNoYear uses it to find the linked bank
    ''' transaction, and Payment and Expenses rows receive it so an edited cheque keeps its id.
    ''' </summary>
    Public pCheckId As Integer = 0
    ''' <summary>
    ''' Bank to preselect on load; 0 means the first bank in the list.
    ''' </summary>
    Public pBankNo As Integer = 0
    ''' <summary>
    ''' Account to preselect on load; 0 means the first account of the selected bank.
    ''' </summary>
    Public pAccNo As Integer = 0
    Public pCheckAmount As Double = 0
    ''' <summary>
    ''' Only the Sale, Receipt and BankInOut branches apply this currency directly. In the other
    ''' branches SetAccountCurrNo sets the currency from the chosen account.
    ''' </summary>
    Public pCheckCurrNo As Integer = 0
    Public pCheckRate As Double = 0
#End Region


#Region " class variables "
    ''' <summary>
    ''' Becomes True only at the end of Cheque_Load. Binding data sources and setting SelectedValue
    ''' during load raise the change events, so the handlers check this flag and exit early;
    ''' otherwise they would reload accounts, rates and words half-way through setup.
    ''' </summary>
    Private FormFinishLoading As Boolean = False

#End Region


#Region "Buttons "

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

#End Region

#Region " Functions "

    Private Sub Cheque_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnPrint.Visible = False
        ' Sale and Receipt take the bank as free text in txtBank, so the bank and account combos
        ' stay hidden.
        If pFormName = "Sale" Or pFormName = "Receipt" Then
            FillCboCurrency(cboAmountCurr, False)

            lblAccount.Visible = False
            cboAccount.Visible = False
            cboBank.Visible = False
            lblOrder.Text = "Client Name"

            PanelChk2.Focus()
            txtBank.Focus()
            ' This runs only when the Receipts form is not in the middle of a new or modify action
            ' (its buttons still show the default captions). The currency is then locked and the
            ' deposit transaction for this cheque is looked up, which may reveal btnViewDeposit.
            If pFormName = "Receipt" And Receipts.btnNew.Text = "&New" And Receipts.btnModify.Text = "&Modify" Then

                cboAmountCurr.Enabled = False
                If pFormName = "Sale" Then
                    GetBankTrsNoYear("BillSettl")
                ElseIf pFormName = "Receipt" Then
                    GetBankTrsNoYear("RecSettl")
                End If
            End If

            ' Applied after FillCboCurrency so that the value already exists in the combo's data
            ' source.
            cboAmountCurr.SelectedValue = pCheckCurrNo

        ElseIf pFormName = "BankInOut" Then

            FillCboCurrency(cboAmountCurr, False)

            lblAccount.Visible = False
            cboAccount.Visible = False
            cboBank.Visible = False
            cboAmountCurr.Enabled = True
            lblOrder.Text = "Client Name"

            PanelChk2.Focus()
            txtBank.Focus()

            cboAmountCurr.SelectedValue = pCheckCurrNo

        ElseIf pFormName = "Payment" Then

            FillCboCurrency(cboAmountCurr, False)

            ' Order matters: FillAccountNbr filters accounts by the bank selected by
            ' FillBankAndAccounts, and it ends by setting the currency to the account's own
            ' currency.
            FillBankAndAccounts()
            FillAccountNbr()
            txtBank.Visible = False
            txtClientName.Text = Payments.txtCompName.Text

            btnPrint.Visible = True

        ElseIf pFormName = "Expenses" Then

            FillCboCurrency(cboAmountCurr, False)

            FillBankAndAccounts()
            FillAccountNbr()
            txtBank.Visible = False
            txtClientName.Text = Expenses.txtCompName.Text

            btnPrint.Visible = True

        ElseIf pFormName = "ExpAccount" Or pFormName = "PayAccount" Then

            FillCboCurrency(cboAmountCurr, False)

            FillBankAndAccounts()
            FillAccountNbr()

            txtBank.Visible = False
            lblCheckNo.Visible = False
            txtCheckNo.Visible = False
            lblCheckDate.Visible = False
            txtCheckDate.Visible = False

            lblDays.Visible = False
            lblOrder.Visible = False
            txtClientName.Visible = False
            txtSumOf.Visible = False

            PanelChk1.Height = 35
            lblTitle.Text = "Bank \ Accounts"
            Me.Size = New Point(Me.Size.Width, Me.Size.Height - 100)
            btnSave.Location = New Point(btnSave.Location.X, PanelChk1.Location.Y + PanelChk1.Height + 10)
            btnDelete.Location = New Point(btnDelete.Location.X, PanelChk1.Location.Y + PanelChk1.Height + 10)
            btnClose.Location = New Point(btnClose.Location.X, PanelChk1.Location.Y + PanelChk1.Height + 10)


        End If

        ' The handlers are still gated at this point, so changing the bank here does not reload
        ' accounts on its own.
        If pBankNo = 0 Then
            If cboBank.Items.Count <> 0 Then cboBank.SelectedIndex = 0
        Else
            cboBank.SelectedValue = pBankNo

        End If

        If pAccNo = 0 Then
            If cboAccount.Items.Count <> 0 Then cboAccount.SelectedIndex = 0
        Else
            ' The account list is rebuilt for the bank just selected before pAccNo is applied, so
            ' the account id can be found among that bank's accounts.
            FillAccountNbr()
            cboAccount.SelectedValue = pAccNo

        End If

        Try
            ' The last known rate for the currency, shown with 2 to 6 decimals; for example 1507.5
            ' becomes "1,507.50". Any failure falls back to a rate of 1.00.
            txtCheckAmRate.Text = SelectLastRate(cboAmountCurr.SelectedValue).ToString("#,##0.00####")
        Catch ex As Exception
            txtCheckAmRate.Text = "1.00"
        End Try

        Try
            txtCheckAmount.Text = CDec(pCheckAmount).ToString("n2")
        Catch ex As Exception
            txtCheckAmount.Text = "0.00"
        End Try

        Try
            ' NToEnglish writes the amount out in words for the selected currency; if that fails,
            ' the field is left blank.
            txtSumOf.Text = NToEnglish(Convert.ToDecimal(txtCheckAmount.Text), cboAmountCurr.SelectedValue)
        Catch ex As Exception
            txtSumOf.Text = ""
        End Try


        FormFinishLoading = True

        ' CountCheckDays does not check the flag, so the day count is shown once loading is
        ' complete.
        CountCheckDays()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Account modes hide the cheque number and client name, so only the cheque modes run these
        ' checks.
        If pFormName = "ExpAccount" Or pFormName = "PayAccount" Then
        Else

            If txtCheckNo.TextLength = 0 Then
                MsgBox("Check number can not be empty")
                txtCheckNo.Focus()
                Exit Sub
            End If
            If txtClientName.TextLength = 0 Then
                MsgBox("Client name can not be empty")
                txtClientName.Focus()
                Exit Sub
            End If
            If txtCheckAmount.TextLength = 0 Then
                MsgBox("Amount can not be empty")
                txtCheckAmount.Focus()
                txtCheckAmount.SelectAll()
                Exit Sub
            End If
            ' VB converts the text for a numeric comparison here, so "0.00" counts as zero.
            If txtCheckAmount.Text = 0 Then
                MsgBox("Amount can not be zero")
                txtCheckAmount.Focus()
                txtCheckAmount.SelectAll()
                Exit Sub
            End If

        End If

        If pFormName = "Sale" Then

            ' fill the dttable with the new cheque values

            If txtBank.TextLength = 0 Then
                MsgBox("Bank name can not be empty")
                txtBank.Focus()
                Exit Sub
            End If

            ' A visible Delete button means an existing settlement row is being edited. The grid's
            ' current row is removed first, so saving replaces that row instead of adding a second
            ' copy.
            If btnDelete.Visible = True Then
                RemoveRowInGrd(Sale.grdSettlment.CurrentRow)
                Sale.DTSaleSettl.AcceptChanges()
            End If

            ' Type code 5 marks a cheque settlement, the same code GetBankTrsNoYear filters on
            ' with a.Type = 5.
            Sale.SettlAddRow("Cheque", 5, CDec(txtCheckAmount.Text), cboAmountCurr.Text, cboAmountCurr.SelectedValue, CDec(txtCheckAmRate.Text), "0", "0", txtCheckNo.Text, txtCheckDate.Value.Date, txtClientName.Text, txtBank.Text)

        ElseIf pFormName = "Receipt" Then
            If txtBank.TextLength = 0 Then
                MsgBox("Bank name can not be empty")
                txtBank.Focus()
                Exit Sub
            End If
            If btnDelete.Visible = True Then
                RemoveRowInGrd(Receipts.grdSettlment.CurrentRow)
                Receipts.DTRecSettl.AcceptChanges()
            End If
            Receipts.SettlAddRow("Cheque", 5, CDec(txtCheckAmount.Text), cboAmountCurr.Text, cboAmountCurr.SelectedValue, CDec(txtCheckAmRate.Text), "0", "0", txtCheckNo.Text, txtCheckDate.Value.Date, txtClientName.Text, txtBank.Text)

        ElseIf pFormName = "BankInOut" Then

            If txtBank.TextLength = 0 Then
                MsgBox("Bank name can not be empty")
                txtBank.Focus()
                Exit Sub
            End If

            Dim intTypeNo As Integer = 0
            Dim intTrsNo As Integer = 1
            Dim strTrsName As String = "Owner"

            ' When the configuration flag at offset 88 is "1", the user must choose a partner.
            ' Otherwise the row defaults to transaction 1 named "Owner".
            If pCurrentConfig.Substring(88, 1) = 1 Then
                ' pFormName is changed before SuppliersList opens and set back after it closes.
                pFormName = "tbPartners"
                SuppliersList.ShowDialog(Me)
                SuppliersList.Dispose()
                pFormName = "BankInOut"
                ' An empty code means the list closed without a choice; the save stops and this
                ' dialog stays open.
                If pStrCode = "" Then
                    Exit Sub
                Else
                    intTrsNo = pStrCode
                    strTrsName = pStrName
                End If
            End If

            ' The deposit amount is converted into the account currency as cheque amount × cheque
            ' rate ÷ account rate, rounded through an "n2" string. For example, 100 at rate 1500
            ' into an account with rate 1 gives 150,000.00. The original amount, currency and rate
            ' are passed as well.
            BankInOut.AddNewRowToGrdDetails _
                      ("Deposit", "Check", CDec((CDec(txtCheckAmount.Text) * (CDec(txtCheckAmRate.Text) / CDec(BankInOut.lblAccRate.Text))).ToString("n2")), BankInOut.lblAccCurrSymb.Text, CDec(BankInOut.lblAccRate.Text), CInt(BankInOut.lblAccCurrNo.Text), _
                      CDec(txtCheckAmount.Text), cboAmountCurr.Text, CDec(txtCheckAmRate.Text), cboAmountCurr.SelectedValue, intTypeNo, intTrsNo, strTrsName, txtClientName.Text, -1, "In", _
                      0, txtCheckNo.Text, 0, txtBank.Text, txtCheckDate.Value.Date, BankInOut.txtDateValue.Value.Date)

        ElseIf pFormName = "Payment" Then

            ' Payments need a real bank and account, so an empty list stops the save.
            If cboBank.Items.Count = 0 Then
                MsgBox("Missing Bank name!")
                Exit Sub
            End If
            If cboAccount.Items.Count = 0 Then
                MsgBox("Missing Account number!")
                Exit Sub
            End If

            If btnDelete.Visible = True Then
                RemoveRowInGrd(Payments.grdPayment.CurrentRow)
            End If

            Payments.PaySettlAddRow("Cheque", 5, CDec(txtCheckAmount.Text), cboAmountCurr.Text, cboAmountCurr.SelectedValue, CDec(txtCheckAmRate.Text), pCheckId, "0", "0", txtCheckNo.Text, txtCheckDate.Value.Date, txtClientName.Text, cboBank.SelectedValue, cboAccount.SelectedValue, 0)

        ElseIf pFormName = "Expenses" Then

            If cboBank.Items.Count = 0 Then
                MsgBox("Missing Bank name!")
                Exit Sub
            End If
            If cboAccount.Items.Count = 0 Then
                MsgBox("Missing Account number!")
                Exit Sub
            End If

            If btnDelete.Visible = True Then
                RemoveRowInGrd(Expenses.grdPayment.CurrentRow)
            End If

            Expenses.ExpSettlAddRow("Cheque", 5, CDec(txtCheckAmount.Text), cboAmountCurr.Text, cboAmountCurr.SelectedValue, CDec(txtCheckAmRate.Text), pCheckId, "0", "0", txtCheckNo.Text, txtCheckDate.Value.Date, txtClientName.Text, cboBank.SelectedValue, cboAccount.SelectedValue, 0)

        ElseIf pFormName = "ExpAccount" Then

            If btnDelete.Visible = True Then
                RemoveRowInGrd(Expenses.grdPayment.CurrentRow)
            End If

            ' Account rows use the same type code 5 but are labelled "Account". The hidden cheque
            ' number, date and client name are passed with whatever those controls hold.
            Expenses.ExpSettlAddRow("Account", 5, CDec(txtCheckAmount.Text), cboAmountCurr.Text, cboAmountCurr.SelectedValue, CDec(txtCheckAmRate.Text), pCheckId, "0", "0", txtCheckNo.Text, txtCheckDate.Value.Date, txtClientName.Text, cboBank.SelectedValue, cboAccount.SelectedValue, 0)

        ElseIf pFormName = "PayAccount" Then

            If btnDelete.Visible = True Then
                RemoveRowInGrd(Payments.grdPayment.CurrentRow)
            End If

            Payments.PaySettlAddRow("Account", 5, CDec(txtCheckAmount.Text), cboAmountCurr.Text, cboAmountCurr.SelectedValue, CDec(txtCheckAmRate.Text), pCheckId, "0", "0", txtCheckNo.Text, txtCheckDate.Value.Date, txtClientName.Text, cboBank.SelectedValue, cboAccount.SelectedValue, 0)

        End If

        ' Reached only after a row was added; every failed check uses Exit Sub and leaves the
        ' dialog open.
        Close()

    End Sub

    ''' <summary>
    ''' Removes the caller's current grid row. Only Sale and Receipt commit the change on their
    ''' settlement tables afterwards.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'remove the row from the datatable
        ' refresh the gridsettl

        If pFormName = "Sale" Then
            RemoveRowInGrd(Sale.grdSettlment.CurrentRow)
            Sale.DTSaleSettl.AcceptChanges()

        ElseIf pFormName = "Receipt" Then
            RemoveRowInGrd(Receipts.grdSettlment.CurrentRow)
            Receipts.DTRecSettl.AcceptChanges()

        ElseIf pFormName = "Payment" Or pFormName = "PayAccount" Then
            RemoveRowInGrd(Payments.grdPayment.CurrentRow)

        ElseIf pFormName = "Expenses" Or pFormName = "ExpAccount" Then
            RemoveRowInGrd(Expenses.grdPayment.CurrentRow)


        End If


        Close()

    End Sub

    ''' <summary>
    ''' Binds cboBank to all banks, shown as name plus branch. If the query fails, the message is
    ''' shown and the combo is bound to an empty table.
    ''' </summary>
    Private Sub FillBankAndAccounts()
        Dim dataAdBanks As New SqlDataAdapter
        Dim dTBanks As New DataTable
        With dataAdBanks
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT BankNo, BankName + ' ' + Branch AS Bank FROM Banks ORDER BY Bank "
            End With
            Try
                ' SqlDataAdapter.Fill opens and closes a closed connection by itself, so objConn
                ' is not opened here.
                .Fill(dTBanks)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End With

        With cboBank
            .DataSource = dTBanks
            .ValueMember = "BankNo"
            .DisplayMember = "Bank"
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds the account list for the selected bank, each account labelled with its number and
    ''' currency symbol. With no banks, the account combo is simply unbound.
    ''' </summary>
    Private Sub FillAccountNbr()

        If cboBank.Items.Count = 0 Then
            cboAccount.DataSource = Nothing
            Exit Sub
        End If

        Dim dataAdAccNbr As New SqlDataAdapter
        Dim dtAccNbr As New DataTable
        With dataAdAccNbr
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.AccNo, a.AccNumber+' '+b.CurrSymb AS AccNumber " & _
                               "FROM   BankAcc a INNER JOIN Currencys b ON a.AccCurrency = b.CurrNo " & _
                               "WHERE  a.BankNo = @BankNo "
                .Parameters.AddWithValue("@BankNo", cboBank.SelectedValue)
            End With
            Try
                .Fill(dtAccNbr)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        With cboAccount
            .DataSource = dtAccNbr
            .ValueMember = "AccNo"
            .DisplayMember = "AccNumber"
        End With

        ' Keeps the amount currency in step with the newly listed account.
        SetAccountCurrNo()

    End Sub

    ''' <summary>
    ''' Reads the currency of the selected bank account and selects it in cboAmountCurr, using
    ''' currency 1 if the query fails. After loading, that selection also triggers a rate and words
    ''' refresh through cboAmountCurr_SelectedValueChanged.
    ''' </summary>
    Private Sub SetAccountCurrNo()

        If cboBank.Items.Count = 0 Then Exit Sub
        If cboAccount.Items.Count = 0 Then Exit Sub


        Dim comReadAccCurr As New SqlCommand
        Dim intAccCurr As Integer = 1
        With comReadAccCurr
            .Connection = objConn
            .CommandText = "SELECT AccCurrency FROM BankAcc WHERE BankNo = @BankNo AND AccNo = @AccNo "
            .Parameters.AddWithValue("@BankNo", cboBank.SelectedValue)
            .Parameters.AddWithValue("@AccNo", cboAccount.SelectedValue)

            ' ExecuteScalar, unlike Fill, needs an open connection, so the shared objConn is
            ' opened and closed explicitly around it.
            objConn.Open()
            Try
                intAccCurr = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        cboAmountCurr.SelectedValue = intAccCurr

    End Sub

    Private Sub cboBank_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBank.SelectedValueChanged

        If FormFinishLoading = False Then Exit Sub
        ' A bank change cascades: new account list, then the account's currency, then rate and
        ' words.
        FillAccountNbr()

    End Sub

    ''' <summary>
    ''' Normalises the cheque number to a whole number, for example "007" becomes "7". Non-numeric
    ''' text is cleared and focus returns to the field.
    ''' </summary>
    Private Sub txtCheckNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If FormFinishLoading = False Then Exit Sub
        ' ckeck to see if it s entirely Numbers
        If txtCheckNo.TextLength = 0 Then Exit Sub
        Try
            txtCheckNo.Text = CInt(txtCheckNo.Text).ToString
            ErrorProvider1.SetError(txtCheckNo, "")
        Catch ex As Exception
            MsgBox("Only Numbers", MsgBoxStyle.Information, "Checks")
            txtCheckNo.Text = ""
            txtCheckNo.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' A currency change refreshes both the rate and the amount in words. On any error the rate
    ''' resets to 1.00 and the words are cleared.
    ''' </summary>
    Private Sub cboAmountCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAmountCurr.SelectedValueChanged
        If FormFinishLoading = False Then Exit Sub
        Try
            txtCheckAmRate.Text = SelectLastRate(cboAmountCurr.SelectedValue).ToString("#,##0.00####")
            txtSumOf.Text = NToEnglish(Convert.ToDecimal(txtCheckAmount.Text), cboAmountCurr.SelectedValue)
        Catch ex As Exception
            txtCheckAmRate.Text = "1.00"
            txtSumOf.Text = ""
        End Try

    End Sub

    Private Sub txtCheckAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCheckAmount.Leave
        If FormFinishLoading = False Then Exit Sub

        Try
            ' Reformats the amount, for example "1234.5" becomes "1,234.50"; text that cannot be
            ' read becomes 0.00.
            txtCheckAmount.Text = CDec(txtCheckAmount.Text).ToString("n2")
        Catch ex As Exception
            txtCheckAmount.Text = "0.00"
        End Try

        Try
            txtSumOf.Text = NToEnglish(Convert.ToDecimal(txtCheckAmount.Text), cboAmountCurr.SelectedValue)
        Catch ex As Exception
            txtSumOf.Text = ""
        End Try

    End Sub

    Private Sub txtCheckAmRate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCheckAmRate.Leave

        If FormFinishLoading = False Then Exit Sub

        Try
            txtCheckAmRate.Text = CDec(txtCheckAmRate.Text).ToString("#,##0.00####")
            ' A zero rate is not kept: "0" formats to "0.00", which compares equal to 0 and is
            ' replaced by "1.00".
            If txtCheckAmRate.Text = 0 Then txtCheckAmRate.Text = "1.00"
        Catch ex As Exception
            txtCheckAmRate.Text = "1.00"
        End Try

    End Sub

    Private Sub txtCheckDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCheckDate.ValueChanged
        If FormFinishLoading = False Then Exit Sub
        CountCheckDays()
    End Sub

    ''' <summary>
    ''' Shows the days from the calling document's date to the cheque date, for example 30 when the
    ''' cheque is dated 30 days later. The count is negative for an earlier cheque date. BankInOut
    ''' and the account modes leave the label unchanged.
    ''' </summary>
    Private Sub CountCheckDays()

        If pFormName = "Sale" Then
            lblDays.Text = DateDiff(DateInterval.Day, Sale.txtDate.Value.Date, txtCheckDate.Value.Date) & " Day(s)"
        ElseIf pFormName = "Receipt" Then
            lblDays.Text = DateDiff(DateInterval.Day, Receipts.txtRecDate.Value.Date, txtCheckDate.Value.Date) & " Day(s)"
        ElseIf pFormName = "Payment" Then
            lblDays.Text = DateDiff(DateInterval.Day, Payments.txtPayDate.Value.Date, txtCheckDate.Value.Date) & " Day(s)"
        ElseIf pFormName = "Expenses" Then
            lblDays.Text = DateDiff(DateInterval.Day, Expenses.txtDate.Value.Date, txtCheckDate.Value.Date) & " Day(s)"
        End If

    End Sub

    Private Sub txtBank_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBank.KeyDown, txtClientName.KeyDown, txtCheckNo.KeyDown, txtCheckDate.KeyDown, cboAmountCurr.KeyDown, txtCheckAmount.KeyDown, txtCheckAmRate.KeyDown, cboAccount.KeyDown, cboBank.KeyDown
        ' Enter moves to the next control as Tab would.
        If e.KeyCode = Keys.Enter Then SendKeys.Send("{TAB}")
    End Sub

    Private Sub cboAccount_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAccount.SelectedValueChanged
        If FormFinishLoading = False Then Exit Sub
        SetAccountCurrNo()
    End Sub

    ''' <summary>
    ''' Builds a modal dialog at runtime: the picture on the left, the message in red on the right,
    ''' and OK and Cancel buttons. Closing it any way other than OK, including the title-bar close,
    ''' returns Cancel.
    ''' </summary>
    Private Function ChequeMsgboxWithPicture(ByVal img As System.Drawing.Image, ByVal msg As String) As DialogResult
        Dim frmMsgBox As New Form
        Dim pctMsgBox As New PictureBox
        Dim lblMsgBoxLabel As New Label
        Dim btnMsgBoxButon1 As New Button
        Dim btnMsgBoxButon2 As New Button

        With frmMsgBox
            .MinimizeBox = False
            .MaximizeBox = False
            .Width = 500
            .Height = 230
            .AutoSize = False
            .SizeGripStyle = SizeGripStyle.Hide
            .StartPosition = FormStartPosition.CenterScreen
            .Text = "Print Cheque"
        End With
        With pctMsgBox
            .Parent = frmMsgBox
            .Left = 10
            .Top = 1
            .Width = 250
            .Height = 200
            .Image = img
            .SizeMode = PictureBoxSizeMode.Zoom
        End With

        With lblMsgBoxLabel
            .Parent = frmMsgBox
            .Left = 265
            .Top = 40
            .Width = 200
            .Height = 200
            .Text = msg
            .TextAlign = ContentAlignment.TopLeft
            .ForeColor = Color.Red
            .SendToBack()
        End With

        With btnMsgBoxButon1
            .Parent = frmMsgBox
            .Left = 270
            .Top = 165
            .Width = 75
            .Height = 20
            .Text = "Ok"
            .DialogResult = DialogResult.OK
            .BringToFront()
        End With

        With btnMsgBoxButon2
            .Parent = frmMsgBox
            .Left = 400
            .Top = 165
            .Width = 75
            .Height = 20
            .Text = "Cancel"
            .DialogResult = DialogResult.Cancel
            .BringToFront()
        End With
        If frmMsgBox.ShowDialog(Me) = DialogResult.OK Then
            Return DialogResult.OK
        Else
            Return DialogResult.Cancel
        End If

    End Function

    ''' <summary>
    ''' Returns the report file name stored in CheckName for the bank account. Convert.ToString
    ''' turns a missing row or a NULL into an empty string, and a SQL error also gives an empty
    ''' string.
    ''' </summary>
    Public Function GetBankChequeType(ByVal intBankNo As Integer, ByVal intAccNo As Integer) As String
        Dim comReadChkType As New SqlCommand
        Dim strRep As String = ""

        With comReadChkType
            .Connection = objConn
            .CommandText = "SELECT CheckName FROM  BankAcc WHERE BankNo = @BankNo AND AccNo = @AccNo "
            With .Parameters
                .AddWithValue("@BankNo", intBankNo)
                .AddWithValue("@AccNo", intAccNo)
            End With
            Try
                objConn.Open()
                strRep = Convert.ToString(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
                strRep = ""
            End Try
            objConn.Close()
        End With
        Return strRep

    End Function

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strRepType As String = ""
        strRepType = GetBankChequeType(cboBank.SelectedValue, cboAccount.SelectedValue)

        Dim Rep As ReportDocument
        ' Accounts set to "CrCheque2.rpt" use the second layout; every other value uses the
        ' default layout. A .rpt file in the Rep folder beside the executable takes precedence
        ' over the report class built into the program.
        If strRepType = "CrCheque2.rpt" Then
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrCheque2.rpt") Then
                Rep = New ReportDocument

                Rep.Load(My.Application.Info.DirectoryPath & "\Rep\CrCheque2.rpt")
            Else
                Rep = New CrCheque2
            End If

        Else
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrCheque.rpt") Then


                Rep = New ReportDocument
                Rep.Load(My.Application.Info.DirectoryPath & "\Rep\CrCheque.rpt")

            Else
                Rep = New CrCheque

            End If

        End If

        ' The layout must contain text objects with exactly these names, or the lookup fails.
        Dim txtCurr As TextObject = CType(Rep.ReportDefinition.ReportObjects("txtCurrency"), TextObject)
        txtCurr.Text = cboAmountCurr.Text
        Dim txtAmount As TextObject = CType(Rep.ReportDefinition.ReportObjects("txtAmount"), TextObject)
        txtAmount.Text = "***" & txtCheckAmount.Text & "***"

        Dim txtName As TextObject = CType(Rep.ReportDefinition.ReportObjects("txtName"), TextObject)
        txtName.Text = txtClientName.Text & "  ***"
        Dim txtFirstB As TextObject = CType(Rep.ReportDefinition.ReportObjects("txtFirstB"), TextObject)
        If ckFirstB.Checked = True Then
            txtFirstB.Text = "First Beneficiary"
        Else
            txtFirstB.Text = ""
        End If
        Dim txtSumOf1 As TextObject = CType(Rep.ReportDefinition.ReportObjects("txtSumOf1"), TextObject)
        Dim txtSumOf2 As TextObject = CType(Rep.ReportDefinition.ReportObjects("txtSumOf2"), TextObject)

        ' The amount in words goes over two lines, split at the last space within the first 80
        ' characters. For example, a 95-character text whose last space before 80 is at index 72
        ' puts characters 0 to 71 on the first line and the rest, starting with that space, on the
        ' second.
        If txtSumOf.TextLength > 80 Then
            Dim intSpace As Integer
            intSpace = txtSumOf.Text.Substring(0, 80).LastIndexOf(" ")
            txtSumOf1.Text = txtSumOf.Text.Substring(0, intSpace)
            txtSumOf2.Text = txtSumOf.Text.Substring(intSpace, txtSumOf.TextLength - intSpace)
        Else
            txtSumOf1.Text = txtSumOf.Text
            txtSumOf2.Text = ""
        End If

        Dim txtDate As TextObject = CType(Rep.ReportDefinition.ReportObjects("txtDate"), TextObject)
        ' Printed as day-month-year with no zero padding.
        txtDate.Text = txtCheckDate.Value.Day & "-" & txtCheckDate.Value.Month & "-" & txtCheckDate.Value.Year
        Dim txtPlace As TextObject = CType(Rep.ReportDefinition.ReportObjects("txtPlace"), TextObject)
        txtPlace.Text = ""

        Dim pageMargins As PageMargins = Rep.PrintOptions.PageMargins
        pageMargins.topMargin = 5
        pageMargins.leftMargin = 5
        pageMargins.rightMargin = 5
        pageMargins.bottomMargin = 5
        Rep.PrintOptions.ApplyPageMargins(pageMargins)

        Try
            ' The printer comes from the LaserPrinter column of the first configuration row; if
            ' that cannot be read, printing is abandoned.
            Rep.PrintOptions.PrinterName = pDTConfig.Rows(0).Item("LaserPrinter")
        Catch ex As Exception
            MsgBox("Invalid Printer Name ")
            Exit Sub
        End Try

        Try

            If ChequeMsgboxWithPicture(My.Resources.CheckPrint, "Please insert the Cheque into the printer starting from the right side of the cheque and click ok to print") = DialogResult.OK Then
                ' One copy, collated, page 1 only, and only after the user confirms the cheque is
                ' in the printer.
                Rep.PrintToPrinter(1, True, 1, 1)
            End If

        Catch ex As Exception
            MsgBox("Printing Error ! Check the Printer if Existing in the Printers Folder")
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the bank transaction number and year recorded for this cheque (type 5) in the given
    ''' settlement table. If one is found, the View Deposit button appears; otherwise both fields
    ''' show "0". The table name is concatenated into the SQL, and the only calls pass fixed names.
    ''' </summary>
    Private Sub GetBankTrsNoYear(ByVal strTableName As String)

        Dim dataAdTrsNo As New SqlDataAdapter
        Dim dTTrsNo As New DataTable
        With dataAdTrsNo
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT b.TrsNo, b.TrsYear " & _
                               "FROM " & strTableName & " a INNER JOIN Checks b " & _
                               "ON a.CheckId = b.CheckId " & _
                               "WHERE a.CheckId = @CheckId AND b.TrsNo IS NOT NULL AND b.TrsYear IS NOT NULL AND a.Type = 5"
                .Parameters.AddWithValue("@CheckId", pCheckId)
            End With
            Try
                .Fill(dTTrsNo)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End With

        If dTTrsNo.Rows.Count > 0 Then
            btnViewDeposit.Visible = True
            txtTrsNo.Text = dTTrsNo.Rows(0)("TrsNo")
            txtTrsYear.Text = dTTrsNo.Rows(0)("TrsYear")
        Else
            txtTrsNo.Text = "0"
            txtTrsYear.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Closes this dialog and brings up BankInOut. The window is attached to MainMenu and jumps to
    ''' the deposit only when BankInOut has no new or modify action in progress; otherwise it is
    ''' just brought forward so that the pending edit is left alone.
    ''' </summary>
    Private Sub btnViewDeposit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDeposit.Click
        Close()
        With BankInOut
            If .btnNew.Text = "&New" And .btnModify.Text = "&Modify" Then
                .MdiParent = MainMenu
                .Show()
                .Select()
                .FindBankTransaction(txtTrsNo.Text, txtTrsYear.Text)
            Else
                .Show()
                .Select()
            End If
        End With

    End Sub

    Private Sub txtClientName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName.Leave
        ' The client name is cut to 50 characters when the field is left, whereas the bank name is
        ' cut on every change.
        If txtClientName.TextLength > 50 Then
            txtClientName.Text = txtClientName.Text.Substring(0, 50)
        End If
    End Sub

    Private Sub txtBank_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBank.TextChanged
        If txtBank.TextLength > 50 Then
            txtBank.Text = txtBank.Text.Substring(0, 50)
        End If
    End Sub

#End Region

End Class

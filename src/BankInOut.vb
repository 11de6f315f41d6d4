' Browses and edits bank transactions, each stored as a group of Checks rows that share TrsNo and
' TrsYear. FillTrsTitle loads one header row per distinct combination into DTTitle, and
' objCurrencyManager tracks the current header. ShowPosition copies that header into the controls
' and reloads the detail grid from Checks. The captions of btnNew and btnModify ("&New"/"&Modify"
' versus "&Save") act as the form's mode flag, and most handlers test them. In edit mode, cash,
' interest and check lines are added to DTDetails in memory; saving deletes and re-inserts the
' transaction's Checks rows and then, depending on configuration, rebuilds its JnvTitle and
' JnvDetails rows.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Public Class BankInOut

    ''' <summary>
    ''' FillBank and FillAcc reuse these adapters, replacing the SelectCommand on each call instead
    ''' of building new adapters.
    ''' </summary>
    Dim DA1, DA2 As New SqlDataAdapter
    ''' <summary>
    ''' DT1 holds the bank list bound to cboBank and DT2 holds the accounts of the selected bank
    ''' bound to cboAccount. FillAccountRate and the cboBank handler return early when either table
    ''' is empty.
    ''' </summary>
    Dim DT1, DT2 As New DataTable
    ''' <summary>
    ''' Partner number and name for the next line added to the grid. The button handlers overwrite
    ''' them just before calling AddNewRowToGrdDetails, so a value can carry over from an earlier
    ''' click when a handler does not reset it.
    ''' </summary>
    Dim PartNo As Integer = 1
    Dim PartName As String = ""
    ''' <summary>
    ''' Stays False during BankInOut_Load so that the cboAmountCurr and cboAccount change handlers
    ''' do nothing while the combos are being bound; it is set True as the last step of Load.
    ''' </summary>
    Dim FormFinishLoading As Boolean = False

    ''' <summary>
    ''' View over DTTitle that drives navigation. FindBankTransaction sets its Sort, and
    ''' FillTrsTitle discards that sort by building a new view on every call.
    ''' </summary>
    Dim DVTitle As DataView
    Dim DTTitle, DTDetails As New DataTable
    ''' <summary>
    ''' Obtained from the form's BindingContext for DVTitle; its Position is the index of the header
    ''' shown in the controls.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager

    ''' <summary>
    ''' Reloads every transaction header. DISTINCT over all seven columns yields one row per
    ''' transaction only while all of its Checks rows agree on TrsRef, both dates, BankNo and AccNo;
    ''' SaveTransactions writes those values identically on every row.
    ''' </summary>
    Private Sub FillTrsTitle()
        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Rows whose TrsNo or TrsYear is NULL or 0 are left out, so such Checks rows never
                ' appear as transactions here.
                .CommandText = "SELECT DISTINCT TrsNo, TrsYear, TrsRef, CheckDateSent, CheckDateValue, BankNo, AccNo " & _
                               "FROM Checks " & _
                               "WHERE COALESCE(TrsNo,0) <> 0 AND COALESCE(TrsYear,0) <> 0 " & _
                               "ORDER BY TrsYear, TrsNo "
            End With

            Try
                ' Clearing first keeps a refill from appending to the existing rows. Fill opens
                ' and closes the closed shared connection by itself, so no explicit Open is needed
                ' here.
                DTTitle.Clear()
                .Fill(DTTitle)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' A new view and a new CurrencyManager are created on each call. Callers that want to stay
        ' on the same record must therefore save Position before the call and restore it
        ' afterwards, as btnClose_Click and btnModify_Click do.
        DVTitle = New DataView(DTTitle)
        objCurrencyManager = BindingContext.Item(DVTitle)
        ' Moves to the last header, which is the highest TrsYear and then TrsNo because of the
        ' ORDER BY. With no rows the value assigned is -1.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ' With no headers, the record and navigation buttons are switched off. Only
        ' EnableControls(False) switches them on again.
        If DTTitle.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnList.Enabled = False
            btnPrint.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the lines of the current transaction into DTDetails. The SELECT column order
    ''' (Operation at index 0 through CheckDateValue at index 22) must stay in step with the
    ''' positional indexes in AddNewRowToGrdDetails, and the column names are used by ResizeColumns
    ''' and SaveTransactions.
    ''' </summary>
    Private Sub FillGrdDetails()
        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Derived labels: Operation is Deposit for InOut 'In', otherwise Return when
                ' CheckReturn = 1, otherwise Withdrawal. Type is Cash or Interest when CheckId = 0
                ' and Check otherwise. From is 'Bank Interest' for interest rows; for PartNo 0 it
                ' is Petty Cash, Returned Checks or Undeposited Checks; otherwise it is the
                ' partner name. PartNo is read from the joined tbPartners row, so it is NULL when
                ' no partner matches.
                .CommandText = "SELECT (CASE WHEN a.InOut = 'In' THEN 'Deposit' ELSE CASE WHEN a.CheckReturn = 1 THEN 'Return' ELSE 'Withdrawal' END END) AS Operation, " & _
                               "       (CASE WHEN a.CheckId = 0 THEN (CASE WHEN COALESCE(a.IsInterest,0) = 1 THEN 'Interest' ELSE 'Cash' END) ELSE 'Check' END) AS 'Type', " & _
                               "       a.TrsAmount AS 'Amount', e.CurrSymb AS 'Curr', a.TrsRate AS 'Rate', a.TrsCurrency, " & _
                               "       a.Amount AS 'Orig. Amount', c.CurrSymb AS 'Curr.', a.AmountRate AS 'Rate.', a.Currency AS CurrNo, " & _
                               "       a.FromCash, d.PartNo, " & _
                               "       (CASE WHEN COALESCE(a.IsInterest,0) = 1 THEN 'Bank Interest' ELSE (CASE WHEN a.PartNo = 0 THEN (CASE WHEN a.CheckId = 0 THEN 'Petty Cash' ELSE (CASE WHEN CheckReturn = 1 THEN 'Returned Checks' ELSE 'Undeposited Checks' END) END) ELSE d.PartName END) END) AS 'From', " & _
                               "       a.ToOrder AS Description, a.CheckId, a.InOut, a.CheckReturn, a.Id, a.CheckNo, COALESCE(a.IsInterest,0) AS IsInterest, a.BankName, a.CheckDate, a.CheckDateValue " & _
                               "FROM Checks a LEFT OUTER JOIN BankAcc b ON a.BankNo = b.BankNo AND a.AccNo = b.AccNo " & _
                               "              LEFT OUTER JOIN Currencys c ON a.Currency = c.CurrNo " & _
                               "              LEFT OUTER JOIN Currencys e ON a.TrsCurrency = e.CurrNo " & _
                               "              LEFT OUTER JOIN tbPartners d ON a.PartNo = d.PartNo " & _
                               "WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL AND a.TrsNo = @TrsNo AND a.TrsYear = @TrsYear "
                ' Both values come from the textboxes as strings. AddWithValue sends them as text
                ' and SQL Server converts them when comparing with TrsNo and TrsYear.
                .Parameters.AddWithValue("@TrsNo", txtInvNo.Text)
                .Parameters.AddWithValue("@TrsYear", txtInvYear.Text)
            End With

            Try
                ' DTDetails is one table object that is cleared and refilled, so the grid's
                ' columns and the button column added by ResizeColumns survive each reload.
                DTDetails.Clear()
                .Fill(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' The grid binds directly to DTDetails, so rows added by AddNewRowToGrdDetails appear
        ' immediately and nothing reaches the database until a save.
        grdDetails.DataSource = DTDetails

    End Sub

    ''' <summary>
    ''' Fills cboBank. The inner join lists only banks with at least one BankAcc row, and each entry
    ''' shows BankName and Branch joined by a space.
    ''' </summary>
    Private Sub FillBank()

        DT1.Clear()
        With DA1
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT DISTINCT Banks.BankNo, Banks.BankName + ' ' + Banks.Branch AS Bank " & _
                               "FROM Banks INNER JOIN BankAcc ON Banks.BankNo = BankAcc.BankNo " & _
                               "ORDER BY Bank "
            End With
            Try
                .Fill(DT1)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End With

        ' With no banks, cboBank gets no data source and cboAccount is hidden. FillAccountRate and
        ' the cboBank handler then exit at once on the empty DT1.
        If DT1.Rows.Count <> 0 Then
            With cboBank
                .DataSource = DT1
                .ValueMember = "BankNo"
                .DisplayMember = "Bank"
            End With
        Else
            cboAccount.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Lists the accounts of the bank selected in cboBank, each shown as its AccNumber followed by
    ''' the currency symbol, for example "12345 USD".
    ''' </summary>
    Private Sub FillAcc()
        DT2.Clear()

        With DA2
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.AccNo, a.AccNumber+' '+b.CurrSymb AS AccNumber " & _
                               "FROM   BankAcc a INNER JOIN Currencys b ON a.AccCurrency = b.CurrNo " & _
                               "WHERE  a.BankNo = @BankNo "
                ' SelectedItem is a DataRowView of DT1, so it is indexed by column name. This
                ' needs a bank to be selected.
                .Parameters.AddWithValue("@BankNo", cboBank.SelectedItem("BankNo"))
            End With
            Try
                .Fill(DT2)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        With cboAccount
            .DataSource = DT2
            .ValueMember = "AccNo"
            .DisplayMember = "AccNumber"
        End With

        ' Chained so that the currency labels and the amount rate follow the newly listed account.
        FillAccountRate()

    End Sub

    ''' <summary>
    ''' Copies the selected account's currency number, symbol and rate into hidden labels.
    ''' lblAccRate keeps the rate's decimals (up to six), since conversions divide by CDec of that
    ''' text. Both tables must have rows, or SelectedItem would be read from an empty combo. A NULL
    ''' rate counts as 1.
    ''' </summary>
    Private Sub FillAccountRate()
        If DT1.Rows.Count = 0 Then Exit Sub
        If DT2.Rows.Count = 0 Then Exit Sub

        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT b.CurrNo, b.CurrSymb, COALESCE(b.CurrRate,1) AS CurrRate " & _
                               "FROM BankAcc a INNER JOIN Currencys b ON a.AccCurrency = b.CurrNo " & _
                               "WHERE a.BankNo = @BankNo AND a.AccNo = @AccNo "
                .Parameters.AddWithValue("@BankNo", cboBank.SelectedItem("BankNo"))
                .Parameters.AddWithValue("@AccNo", cboAccount.SelectedItem("AccNo"))
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' The amount currency combo is switched to the account's currency, and the rate is
        ' refreshed from SelectLastRate formatted with two to six decimals, so new lines default
        ' to the account's own currency.
        If DT.Rows.Count <> 0 Then
            lblAccCurrNo.Text = DT.Rows(0).Item("CurrNo")
            lblAccCurrSymb.Text = DT.Rows(0).Item("CurrSymb")
            lblAccRate.Text = CDec(DT.Rows(0).Item("CurrRate")).ToString("#,##0.00####")
            cboAmountCurr.SelectedValue = DT.Rows(0).Item("CurrNo")
            If cboAmountCurr.Items.Count <> 0 Then
                txtAmountRate.Text = SelectLastRate(cboAmountCurr.SelectedValue).ToString("#,##0.00####")
            End If
        Else
            ' Without a matching account the labels fall back to currency 1 and rate 1. Dividing
            ' by lblAccRate then leaves an amount unchanged: 100 at rate 1.5 becomes 150.00.
            lblAccCurrNo.Text = 1
            lblAccCurrSymb.Text = ""
            lblAccRate.Text = 1
        End If

    End Sub

    Private Sub cboBank_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBank.SelectedValueChanged
        If DT1.Rows.Count = 0 Then Exit Sub
        FillAcc()
    End Sub

    ''' <summary>
    ''' Styles the detail grid once, after the first FillGrdDetails has created the bound columns.
    ''' It is run again on every reload because the column set stays the same.
    ''' </summary>
    Private Sub ResizeColumns()
        'Add Delete Button to grid
        Dim ClmDelete As New DataGridViewButtonColumn
        ' Appended after all bound columns. grdDetails_CellClick recognises a click on it by the
        ' name grdBtnDelete.
        With ClmDelete
            .Name = "grdBtnDelete"
            .DataPropertyName = "grdBtnDelete"
            .HeaderText = ""
            .Text = "x"
            .UseColumnTextForButtonValue = True
            .Width = 20
            grdDetails.Columns.Insert(grdDetails.Columns.Count, ClmDelete)
        End With

        With grdDetails
            ' Temp starts at the grid width minus 40, and each fixed width is subtracted from it.
            ' The fixed widths add up to 685, so a 1000-pixel grid leaves 960 − 685 = 275 pixels
            ' for Description.
            Dim Temp As Integer = grdDetails.Width - 40
            With .Columns("Operation")
                .Width = 65
                Temp = Temp - 65
                .ReadOnly = True
            End With

            With .Columns("Type")
                .Width = 40
                Temp = Temp - 40
                .ReadOnly = True
            End With

            With .Columns("Amount")
                .Width = 100
                Temp = Temp - 100
                .ReadOnly = True
                ' Null amounts and rates show as 0, and the n2 format shows two decimals even
                ' though rates are stored with up to six.
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Rate.")
                .Width = 50
                Temp = Temp - 50
                .ReadOnly = True
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Rate")
                .Width = 50
                Temp = Temp - 50
                .ReadOnly = True
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Orig. Amount")
                .Width = 100
                Temp = Temp - 100
                .ReadOnly = True
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Curr")
                .Width = 40
                Temp = Temp - 40
                .ReadOnly = True
            End With

            With .Columns("Curr.")
                .Width = 40
                Temp = Temp - 40
                .ReadOnly = True
            End With

            With .Columns("From")
                .Width = 115
                Temp = Temp - 115
                .ReadOnly = True
            End With

            With .Columns("CheckDateValue")
                .Width = 85
                Temp = Temp - 85
                .HeaderText = "Value Date"
                .ReadOnly = True
                ' Value dates are shown day first, whatever the machine's culture.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' Description takes whatever width is left, so its width depends on the grid's width
            ' when Load runs.
            With .Columns("Description")
                .Width = Temp
                .ReadOnly = True
            End With

            ' Hidden columns are still bound, and SaveTransactions reads them by name when
            ' inserting each row.
            .Columns("PartNo").Visible = False
            .Columns("FromCash").Visible = False
            .Columns("CheckId").Visible = False
            .Columns("CheckNo").Visible = False
            .Columns("InOut").Visible = False
            .Columns("CheckReturn").Visible = False
            .Columns("TrsCurrency").Visible = False
            .Columns("CurrNo").Visible = False
            .Columns("Id").Visible = False
            .Columns("IsInterest").Visible = False
            .Columns("BankName").Visible = False
            .Columns("CheckDate").Visible = False

        End With

    End Sub

    ''' <summary>
    ''' Shows the header at objCurrencyManager.Position, reloads its lines, and sets the edit
    ''' buttons according to the lock date.
    ''' </summary>
    Private Sub ShowPosition()
        ' With no headers, the number, year and reference get placeholder values; txtDateValue and
        ' the combos keep their previous values.
        If DVTitle.Count = 0 Then
            txtInvNo.Text = 0
            txtInvYear.Text = 2000
            txtRef.Text = ""
            txtDateSent.Value = Now.Date
        Else
            ' Each field is read from the DVTitle row at the current position. Rows reach this
            ' view only through FillTrsTitle, which excludes NULL numbers.
            txtInvNo.Text = DVTitle.Item(BindingContext.Item(DVTitle).Position).Row("TrsNo")
            txtInvYear.Text = DVTitle.Item(BindingContext.Item(DVTitle).Position).Row("TrsYear")
            txtRef.Text = DVTitle.Item(BindingContext.Item(DVTitle).Position).Row("TrsRef")
            txtDateSent.Value = DVTitle.Item(BindingContext.Item(DVTitle).Position).Row("CheckDateSent")
            txtDateValue.Value = DVTitle.Item(BindingContext.Item(DVTitle).Position).Row("CheckDateValue")
            ' Setting the bank raises cboBank_SelectedValueChanged, which reloads DT2 through
            ' FillAcc. The account therefore has to be set after the bank, or its value would not
            ' be in the list.
            cboBank.SelectedValue = DVTitle.Item(BindingContext.Item(DVTitle).Position).Row("BankNo")
            cboAccount.SelectedValue = DVTitle.Item(BindingContext.Item(DVTitle).Position).Row("AccNo")
        End If
        ' Shows a 1-based position, for example "3 of 10".
        txtRecordPosition.Text = objCurrencyManager.Position + 1 & " of " & objCurrencyManager.Count
        ' The grid is reloaded after txtInvNo and txtInvYear are set, because FillGrdDetails takes
        ' its parameters from them.
        FillGrdDetails()

        ' A transaction whose sent date is on or before pLockDate cannot be created, modified or
        ' deleted from this form. The save handlers test txtDateValue against the same date.
        If txtDateSent.Value.Date <= pLockDate Then
            btnNew.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            btnNew.Enabled = True
            btnModify.Enabled = True
            btnDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Jumps to a given transaction, but only in browse mode; a number or year of 0 is ignored.
    ''' </summary>
    Public Sub FindBankTransaction(ByVal pPayNo As Integer, ByVal pPayYear As Integer)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pPayNo = 0 Or pPayYear = 0 Then Exit Sub
            ' The key array passed to Find must follow the sort's column order, year first and
            ' then number. Because this order equals the SQL ORDER BY, the sort does not reorder
            ' the rows. Find returns -1 when nothing matches.
            DVTitle.Sort = "TrsYear, TrsNo"
            objCurrencyManager.Position = DVTitle.Find(New Object() {pPayYear, pPayNo})
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Switches between edit mode (True) and browse mode (False). Before calling with True, the
    ''' caller must already have set btnNew or btnModify to "&amp;Save", since that caption decides
    ''' which branch runs.
    ''' </summary>
    Private Sub EnableControls(ByVal pEnable As Boolean)
        If pEnable = True Then

            txtRef.Enabled = True
            txtDateSent.Enabled = True
            grBxDeposit.Enabled = True
            PanelChkCash.Enabled = True
            PanelReturn.Enabled = True

            ' Only a new transaction unlocks the bank and account combos. A modified one keeps the
            ' account its lines were saved with.
            If btnNew.Text = "&Save" Then
                btnNew.Image = My.Resources.Save
                btnModify.Enabled = False
                cboBank.Enabled = True
                cboAccount.Enabled = True
            ElseIf btnModify.Text = "&Save" Then
                btnModify.Image = My.Resources.Save
                btnNew.Enabled = False
            End If

            btnClose.Text = "&Cancel"
            btnDelete.Enabled = False
            btnPrint.Enabled = False
            btnList.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            lblOperation.Visible = True
            grBxDeposit.Visible = True
            PanelChkCash.Visible = True
            ' Each entry into edit mode starts on Deposit, which also re-enables the check buttons
            ' through RBtnWithdrawal_CheckedChanged.
            RBtnDeposit.Checked = True
            btnRemarks.Visible = False

            ' In edit mode only Amount and Description can be typed in the grid; all other columns
            ' stay read-only.
            With grdDetails
                .Columns("Amount").ReadOnly = False
                .Columns("Description").ReadOnly = False
            End With
        Else
            cboBank.Enabled = False
            cboAccount.Enabled = False
            txtRef.Enabled = False
            txtDateSent.Enabled = False
            grBxDeposit.Enabled = False
            PanelChkCash.Enabled = False
            PanelReturn.Enabled = False
            ' Resetting the captions ends edit mode for every handler that tests them.
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnModify.Enabled = True
            btnClose.Text = "&Close"
            btnDelete.Enabled = True
            btnPrint.Enabled = True
            btnList.Enabled = True
            btnMoveFirst.Enabled = True
            btnMoveLast.Enabled = True
            btnMoveNext.Enabled = True
            btnMovePrevious.Enabled = True
            lblOperation.Visible = False
            grBxDeposit.Visible = False
            RBtnDeposit.Checked = True
            PanelChkCash.Visible = False
            btnRemarks.Visible = True

            With grdDetails
                .Columns("Amount").ReadOnly = True
                .Columns("Description").ReadOnly = True
            End With
        End If

    End Sub

    ''' <summary>
    ''' Appends one unsaved line to DTDetails, writing by column index in the same order as
    ''' FillGrdDetails' SELECT. Callers pass TrsAmount already rounded to two decimals.
    ''' </summary>
    Public Sub AddNewRowToGrdDetails(ByVal pStrOperation As String, ByVal pStrType As String, ByVal pTrsAmount As Decimal, _
                                     ByVal pTrsCurrSymb As String, ByVal pTrsRate As Decimal, ByVal pTrsCurrNo As Integer, _
                                     ByVal pAmount As Decimal, ByVal pAmountCurrSymb As String, ByVal pAmountRate As Decimal, _
                                     ByVal pAmountCurrNo As Integer, ByVal pFromCash As Integer, ByVal pIntPartNo As Integer, _
                                     ByVal pStrPartName As String, ByVal pStrDesc As String, ByVal pIntCheckId As Integer, _
                                     ByVal pStrInOut As String, ByVal pIntCheckReturn As Integer, ByVal pStrCheckNo As String, _
                                     ByVal pIsInterest As Integer, ByVal pBankName As String, ByVal pCheckDate As Date, ByVal pCheckDateValue As Date)
        Dim DR As DataRow
        DR = DTDetails.NewRow
        DR(0) = pStrOperation
        DR(1) = pStrType
        DR(2) = pTrsAmount
        DR(3) = pTrsCurrSymb
        DR(4) = pTrsRate
        DR(5) = pTrsCurrNo
        DR(6) = pAmount
        DR(7) = pAmountCurrSymb
        DR(8) = pAmountRate
        DR(9) = pAmountCurrNo
        DR(10) = pFromCash
        DR(11) = pIntPartNo
        DR(12) = pStrPartName
        DR(13) = pStrDesc
        DR(14) = pIntCheckId
        DR(15) = pStrInOut
        DR(16) = pIntCheckReturn
        ' Id is set to 0 for new lines. SaveTransactions does not insert Id.
        DR(17) = 0
        ' An empty check number is stored as DBNull, so cash and interest lines are saved with a
        ' NULL CheckNo.
        DR(18) = IIf(pStrCheckNo = "", DBNull.Value, pStrCheckNo)
        DR(19) = pIsInterest
        DR(20) = pBankName
        DR(21) = pCheckDate
        DR(22) = pCheckDateValue
        DTDetails.Rows.Add(DR)
    End Sub

    ''' <summary>
    ''' The order of steps matters. FillTrsTitle creates DVTitle and objCurrencyManager, which
    ''' ShowPosition uses. ShowPosition binds DTDetails, whose columns ResizeColumns needs.
    ''' FillAccountRate runs once the header's bank and account are selected.
    ''' </summary>
    Private Sub BankInOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MBankInOut})
        MainMenu.MBankInOut.ForeColor = Color.Blue

        FillBank()
        FillCboCurrency(cboAmountCurr, False)
        If cboAmountCurr.Items.Count <> 0 Then
            txtAmountRate.Text = SelectLastRate(cboAmountCurr.SelectedValue).ToString("#,##0.00####")
        End If

        FillTrsTitle()
        ShowPosition()
        ResizeColumns()
        FillAccountRate()

        ' When the character at offset 79 of pCurrentConfig is 0, the returned-check controls are
        ' hidden.
        If pCurrentConfig.Substring(79, 1) = 0 Then
            RBtnRetCheck.Visible = False
            btnUndepChecks.Visible = False
            btnChecksRet.Visible = False
        End If

        If pUserAdmin = True Then
            btnRenumbering.Visible = True
        End If

        ' From here on, currency and account changes refresh the rates.
        FormFinishLoading = True
    End Sub

    ''' <summary>
    ''' In edit mode the button reads Cancel: after confirmation it returns to browse mode and
    ''' reloads the header, which discards unsaved grid lines. In browse mode it closes the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                EnableControls(False)
                ' FillTrsTitle moves to the last header, so the position is kept and restored to
                ' stay on the same record.
                Dim pRecPosition As Integer = objCurrencyManager.Position
                FillTrsTitle()
                objCurrencyManager.Position = pRecPosition
                ShowPosition()
            End If
        Else
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MBankInOut)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Adds a cash line in the account currency. TrsAmount = amount × amount rate ÷ account rate,
    ''' rounded to two decimals: 100 at rate 1.5 into an account with rate 1.2 gives 125.00.
    ''' </summary>
    Private Sub btnCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCash.Click
        ' VB compares the text numerically, so "0.00" counts as zero; txtRate_Leave keeps the text
        ' numeric.
        If txtAmountRate.Text = 0 Then
            MessageBox.Show("Attention Rate Can Not Be Zero", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' The default partner is 1, named "Owner", and the branches below may override it.
            PartNo = 1 : PartName = "Owner"
        End If

        If txtAmount.Text = 0 Then
            MessageBox.Show("You should add amount first")
            txtAmount.Focus()
            txtAmount.SelectAll()
        ElseIf RBtnDeposit.Checked = True Then
            Dim pFromCash As Integer = 0
            ' When the character at offset 88 of pCurrentConfig is 1, the partner is picked in
            ' SuppliersList, which returns its choice through pStrCode and pStrName. An empty code
            ' cancels the line.
            If pCurrentConfig.Substring(88, 1) = 1 Then
                pFormName = "tbPartners"
                SuppliersList.ShowDialog(Me)
                SuppliersList.Dispose()
                If pStrCode = "" Then Exit Sub
                PartNo = pStrCode
                PartName = pStrName
            Else
                ' Otherwise a deposit may be marked as coming from petty cash: FromCash 1 and
                ' PartNo 0. This sends its journal counter entry to the non-partner account in
                ' SaveInvAsJournal.
                If MsgBox("Would you like to pay directly from petty cash?", MsgBoxStyle.YesNo, "Attention") = MsgBoxResult.Yes Then
                    pFromCash = 1 : PartNo = 0 : PartName = "Petty Cash"
                End If
            End If
            AddNewRowToGrdDetails("Deposit", "Cash", (CDec(txtAmount.Text) * CDec(txtAmountRate.Text) / CDec(lblAccRate.Text)).ToString("n2"), _
                                  lblAccCurrSymb.Text, lblAccRate.Text, lblAccCurrNo.Text, _
                                  txtAmount.Text, cboAmountCurr.Text, txtAmountRate.Text, cboAmountCurr.SelectedValue, _
                                  pFromCash, PartNo, PartName, txtDescription.Text, 0, "In", 0, "", 0, "", txtDateSent.Value.Date, txtDateValue.Value.Date)
        ElseIf RBtnWithdrawal.Checked = True Then
            If pCurrentConfig.Substring(88, 1) = 1 Then
                pFormName = "tbPartners"
                SuppliersList.ShowDialog(Me)
                SuppliersList.Dispose()
                If pStrCode = "" Then Exit Sub
                PartNo = pStrCode
                PartName = pStrName
            Else
                ' Here only PartNo is reset to 1; PartName keeps "Owner" from the assignment
                ' above.
                PartNo = 1
            End If
            AddNewRowToGrdDetails("Withdrawal", "Cash", (CDec(txtAmount.Text) * CDec(txtAmountRate.Text) / CDec(lblAccRate.Text)).ToString("n2"), _
                                  lblAccCurrSymb.Text, lblAccRate.Text, lblAccCurrNo.Text, _
                                  txtAmount.Text, cboAmountCurr.Text, txtAmountRate.Text, cboAmountCurr.SelectedValue, _
                                  0, PartNo, PartName, txtDescription.Text, 0, "Out", 0, "", 0, "", txtDateSent.Value.Date, txtDateValue.Value.Date)
        End If

        ' Once the grid has lines, the bank and account are locked. SaveTransactions writes the
        ' combo's current bank and account on every line.
        If DTDetails.Rows.Count <> 0 Then
            cboBank.Enabled = False : cboAccount.Enabled = False
        End If
        ' The inputs are reset for the next line even when no line was added.
        txtDescription.Text = ""
        txtAmount.Text = "0.00"
        txtAmount.Focus()
    End Sub

    ''' <summary>
    ''' Deleting a line works only in edit mode, and only when the clicked cell is in the
    ''' grdBtnDelete column.
    ''' </summary>
    Private Sub grdDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellClick
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If grdDetails.RowCount <> 0 AndAlso e.RowIndex >= 0 Then
                Dim strClmName As String = grdDetails.Columns(grdDetails.SelectedCells(0).ColumnIndex).Name
                If strClmName = "grdBtnDelete" Then
                    RemoveRowInGrd(grdDetails.CurrentRow)
                End If
            End If
        End If

        ' When the last line is gone, the bank and account can be chosen again.
        If DTDetails.Rows.Count = 0 Then
            cboBank.Enabled = True : cboAccount.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus to btnCash, which makes txtAmount_Leave format the amount first.
    ''' </summary>
    Private Sub txtAmount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAmount.KeyDown
        If e.KeyCode = Keys.Enter Then btnCash.Focus()
    End Sub

    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        Try
            ' Any text CDec cannot parse becomes "0.00", which btnCash and btnInterest then
            ' reject. Leaving the box always moves focus to btnCash.
            txtAmount.Text = CDec(txtAmount.Text).ToString("n2")
        Catch ex As Exception
            txtAmount.Text = "0.00"
        End Try
        btnCash.Focus()
    End Sub

    Private Sub txtRate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmountRate.Leave
        Try
            ' Keeps between two and six decimals, so 1.5 shows as "1.50" and 3.6725 stays
            ' "3.6725". Text that cannot be parsed becomes "1.00".
            txtAmountRate.Text = CDec(txtAmountRate.Text).ToString("#,##0.00####")
        Catch ex As Exception
            txtAmountRate.Text = "1.00"
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the whole transaction. It deletes every Checks row with this TrsNo and TrsYear,
    ''' then inserts one row per grid line. Header values come from the controls, so all rows share
    ''' the bank, account, sent date and reference.
    ''' </summary>
    Private Sub SaveTransactions()
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "DELETE FROM Checks WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
            .Parameters.AddWithValue("@TrsNo", txtInvNo.Text)
            .Parameters.AddWithValue("@TrsYear", txtInvYear.Text)
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        objConn.Open()
        ' The connection stays open for the whole loop. A failing insert shows its message and the
        ' loop carries on with the next line.
        For i As Integer = 0 To grdDetails.RowCount - 1
            Dim cmd1 As New SqlCommand
            With cmd1
                .Connection = objConn
                .CommandText = "INSERT INTO Checks " & _
                               "       (CheckId, InOut, AccNo, BankNo, ToOrder, BankName, CheckNo, CheckDate, CheckDateValue, CheckDateSent, " & _
                               "Amount, AmountRate, Currency, CheckReturn, FromCash, WareNo, TrsNo, TrsYear, " & _
                               "TrsAmount, TrsRate, TrsCurrency, EmpNo, PartNo, IsInterest, TrsRef) " & _
                               "VALUES (@CheckId, @InOut, @AccNo, @BankNo, @ToOrder, @BankName, @CheckNo, @CheckDate, @CheckDateValue, @CheckDateSent, " & _
                               "@Amount, @AmountRate, @CurrNo, @CheckReturn, @FromCash, @WareNo, @TrsNo, @TrsYear, " & _
                               "@TrsAmount, @TrsRate, @TrsCurrency, @EmpNo, @PartNo, @IsInterest, @TrsRef) "
                With .Parameters
                    .Clear()
                    ' A CheckId of -1 marks a line that needs a new number from FillCheckAutoNbr.
                    ' The shared connection is closed while that call runs and reopened before the
                    ' insert.
                    If grdDetails.Rows(i).Cells("CheckId").Value = -1 Then
                        objConn.Close()
                        .AddWithValue("@CheckId", FillCheckAutoNbr())
                        objConn.Open()
                    Else
                        .AddWithValue("@CheckId", grdDetails.Rows(i).Cells("CheckId").Value)
                    End If
                    .AddWithValue("@InOut", grdDetails.Rows(i).Cells("InOut").Value)
                    ' The bank and account come from the combos, not from the line, which is why
                    ' the combos lock once lines exist.
                    .AddWithValue("@AccNo", cboAccount.SelectedValue)
                    .AddWithValue("@BankNo", cboBank.SelectedValue)
                    .AddWithValue("@ToOrder", grdDetails.Rows(i).Cells("Description").Value)
                    .AddWithValue("@CheckNo", grdDetails.Rows(i).Cells("CheckNo").Value)
                    .AddWithValue("@BankName", grdDetails.Rows(i).Cells("BankName").Value)
                    .AddWithValue("@CheckDate", grdDetails.Rows(i).Cells("CheckDate").Value)
                    .AddWithValue("@CheckDateValue", grdDetails.Rows(i).Cells("CheckDateValue").Value)
                    .AddWithValue("@CheckDateSent", txtDateSent.Value.Date)
                    .AddWithValue("@Amount", grdDetails.Rows(i).Cells("Orig. Amount").Value)
                    .AddWithValue("@AmountRate", grdDetails.Rows(i).Cells("Rate.").Value)
                    ' The @CurrNo parameter fills the Currency column.
                    .AddWithValue("@CurrNo", grdDetails.Rows(i).Cells("CurrNo").Value)
                    .AddWithValue("@CheckReturn", grdDetails.Rows(i).Cells("CheckReturn").Value)
                    .AddWithValue("@FromCash", grdDetails.Rows(i).Cells("FromCash").Value)
                    ' WareNo is taken from the first row of pDTConfig for every line.
                    .AddWithValue("@WareNo", pDTConfig.Rows(0).Item("WareNo"))
                    .AddWithValue("@TrsNo", txtInvNo.Text)
                    .AddWithValue("@TrsYear", txtInvYear.Text)
                    .AddWithValue("@TrsRef", txtRef.Text)
                    .AddWithValue("@TrsAmount", grdDetails.Rows(i).Cells("Amount").Value)
                    .AddWithValue("@TrsRate", grdDetails.Rows(i).Cells("Rate").Value)
                    .AddWithValue("@TrsCurrency", grdDetails.Rows(i).Cells("TrsCurrency").Value)
                    .AddWithValue("@EmpNo", pCurrentUser)
                    .AddWithValue("@PartNo", grdDetails.Rows(i).Cells("PartNo").Value)
                    .AddWithValue("@IsInterest", grdDetails.Rows(i).Cells("IsInterest").Value)
                End With
                Try
                    .ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End With
        Next
        objConn.Close()
    End Sub

    ''' <summary>
    ''' Withdrawals can only be cash or interest, so all check buttons are disabled while Withdrawal
    ''' is selected.
    ''' </summary>
    Private Sub RBtnWithdrawal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtnWithdrawal.CheckedChanged
        If RBtnWithdrawal.Checked = True Then
            btnChecks.Enabled = False : btnUndepChecks.Enabled = False : btnChecksRet.Enabled = False
        Else
            btnChecks.Enabled = True : btnUndepChecks.Enabled = True : btnChecksRet.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens AllChecks in "AllChecks" mode with PartNo reset to 0. Afterwards the bank and account
    ''' are locked if the grid now has lines.
    ''' </summary>
    Private Sub btnUndepChecks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndepChecks.Click

        PartNo = 0
        pFormName = "AllChecks"
        AllChecks.ShowDialog(Me)
        AllChecks.Dispose()

        If DTDetails.Rows.Count <> 0 Then
            cboBank.Enabled = False : cboAccount.Enabled = False
        End If
        grdDetails.Focus()

    End Sub

    ''' <summary>
    ''' Returned-check mode swaps the cash/check panel for the return panel.
    ''' </summary>
    Private Sub RBtnRetCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtnRetCheck.CheckedChanged
        If RBtnRetCheck.Checked = True Then
            PanelChkCash.Visible = False : PanelReturn.Visible = True
        Else
            PanelChkCash.Visible = True : PanelReturn.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The two date pickers are usable only when "all dates" is not selected.
    ''' </summary>
    Private Sub RbtnAllDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnAllDate.CheckedChanged
        If RbtnAllDate.Checked = False Then
            DateTimePicker1.Enabled = True : DateTimePicker2.Enabled = True
        Else
            DateTimePicker1.Enabled = False : DateTimePicker2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnUndepChecks_Click, with AllChecks opened in "RetChecks" mode.
    ''' </summary>
    Private Sub btnRetCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetCheck.Click

        PartNo = 0
        pFormName = "RetChecks"
        AllChecks.ShowDialog(Me)
        AllChecks.Dispose()

        If DTDetails.Rows.Count <> 0 Then
            cboBank.Enabled = False : cboAccount.Enabled = False
        End If
        grdDetails.Focus()

    End Sub

    ''' <summary>
    ''' Same flow again, with AllChecks opened in "ChecksReturned" mode.
    ''' </summary>
    Private Sub btnChecksRet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChecksRet.Click
        PartNo = 0
        pFormName = "ChecksReturned"
        AllChecks.ShowDialog(Me)
        AllChecks.Dispose()

        If DTDetails.Rows.Count <> 0 Then
            cboBank.Enabled = False : cboAccount.Enabled = False
        End If
        grdDetails.Focus()

    End Sub

    ''' <summary>
    ''' After loading, a currency change fetches that currency's latest rate into txtAmountRate.
    ''' </summary>
    Private Sub cboAmountCurr_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAmountCurr.SelectedValueChanged
        If FormFinishLoading = True Then
            If cboAmountCurr.Items.Count <> 0 Then
                txtAmountRate.Text = SelectLastRate(cboAmountCurr.SelectedValue).ToString("#,##0.00####")
            End If
        End If
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager clamps Position to the list, so pressing Previous on the first record
        ' stays on it.
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' On New: sets the date, year and number and enters edit mode with an empty grid. On Save:
    ''' validates, writes Checks, rebuilds the journal, logs the transaction and returns to browse
    ''' mode.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim pTrsAmount As Double
        Dim pCurrSymb As String
        Dim X As Integer
        If btnNew.Text = "&New" Then
            ' The caption is still "&New" here, so txtDate_ValueChanged does nothing and the year
            ' and number are set explicitly on the next lines.
            txtDateSent.Value = Now
            txtInvYear.Text = Now.Year
            txtInvNo.Text = FillInvAutoNbr("Checks", "TrsNo", "TrsYear", txtDateSent.Value.Year, objConn, "")
            txtRef.Text = ""
            txtAmount.Text = "0.00"
            txtDescription.Text = ""
            ' The caption must change before EnableControls, which chooses the New branch from it.
            btnNew.Text = "&Save"
            FillAccountRate()
            EnableControls(True)
            DTDetails.Clear()
        Else

            ' The lock test uses the value date, while ShowPosition uses the sent date.
            If txtDateValue.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If

            If grdDetails.RowCount = 0 Then
                MsgBox("You should add amount or check before save", MsgBoxStyle.Information, "Attention")
                Exit Sub
            End If
            ' The journal batch reads the Checks rows just written, so SaveTransactions must run
            ' first.
            SaveTransactions()
            SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)
            pTrsAmount = 0 : pCurrSymb = ""
            ' The logged total adds the Amount column and takes the currency symbol of the last
            ' line: lines of 125.00 and 50.00 log "175.00".
            For X = 0 To grdDetails.RowCount - 1
                pTrsAmount += grdDetails.Rows(X).Cells("Amount").Value
                pCurrSymb = grdDetails.Rows(X).Cells("Curr").Value
            Next
            InsertLog(Name, "New Bank Transaction: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDateSent.Value.Date & _
                      " Bank: " & cboBank.Text.Replace("'", "") & " Account: " & cboAccount.Text.Replace("'", "") & " Total: " & CDec(pTrsAmount).ToString("n2") & "  " & pCurrSymb, False)
            EnableControls(False)

            ' Reloading moves to the last header, which is the new transaction when it has the
            ' highest year and number.
            FillTrsTitle()
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' First click enters edit mode; the second click saves exactly as btnNew_Click does and then
    ''' returns to the same position.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Dim pTrsAmount As Double
        Dim pRecPosition As Integer
        Dim pCurrSymb As String
        Dim X As Integer
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save"
            EnableControls(True)
            ' Runs after EnableControls so the rate labels match the saved account before new
            ' lines are added.
            FillAccountRate()
        Else
            If txtDateValue.Value.Date <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If

            If grdDetails.RowCount = 0 Then
                MsgBox("You should add amount or check before save", MsgBoxStyle.Information, "Attention")
                Exit Sub
            End If
            ' FillTrsTitle resets the position to the last header, so the current one is saved
            ' here and restored after the reload.
            pRecPosition = objCurrencyManager.Position
            SaveTransactions()
            SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)
            pTrsAmount = 0 : pCurrSymb = ""
            For X = 0 To grdDetails.RowCount - 1
                pTrsAmount += grdDetails.Rows(X).Cells("Amount").Value
                pCurrSymb = grdDetails.Rows(X).Cells("Curr").Value
            Next
            InsertLog(Name, "Edit Bank Transaction: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDateSent.Value.Date & _
                      " Bank: " & cboBank.Text.Replace("'", "") & " Account: " & cboAccount.Text.Replace("'", "") & " Total: " & CDec(pTrsAmount).ToString("n2") & "  " & pCurrSymb, False)
            EnableControls(False)
            FillTrsTitle()
            objCurrencyManager.Position = pRecPosition
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Removes the current transaction, its journal and its header row, then shows the previous
    ''' header, or closes the form when none is left.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The journal is removed first: with True the batch only deletes. Its @JnvRef is
            ' computed from the Checks rows, so those rows must still exist.
            SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, True)
            ' Targets the previous record, clamped at 0: deleting the first record shows the new
            ' first one.
            Dim pPosition As Integer = BindingContext.Item(DVTitle).Position - 1
            Dim pTrsAmount As Double
            Dim pCurrSymb As String
            Dim X As Integer
            If pPosition < 0 Then pPosition = 0

            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "DELETE FROM Checks WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear; "

                .Parameters.AddWithValue("@TrsNo", txtInvNo.Text)
                .Parameters.AddWithValue("@TrsYear", txtInvYear.Text)

                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()
            End With
            ' The total is read from the grid, which still shows the deleted lines.
            pTrsAmount = 0 : pCurrSymb = ""
            For X = 0 To grdDetails.RowCount - 1
                pTrsAmount += grdDetails.Rows(X).Cells("Amount").Value
                pCurrSymb = grdDetails.Rows(X).Cells("Curr").Value
            Next
            InsertLog(Name, "Delete Bank Transaction: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDateSent.Value.Date & _
                      " Bank: " & cboBank.Text.Replace("'", "") & " Account: " & cboAccount.Text.Replace("'", "") & " Total: " & CDec(pTrsAmount).ToString("n2") & "  " & pCurrSymb, False)

            If DVTitle.Count <> 0 Then
                ' The view position is used as a DTTitle row index. This works because the view's
                ' order equals the table's SQL order.
                DTTitle.Rows(BindingContext.Item(DVTitle).Position).Delete()
                DTTitle.AcceptChanges()
            End If

            ' With no headers left, the status item is removed and the form closes.
            If DVTitle.Count = 0 Then
                MainMenu.StatusStrip1.Items.Remove(MainMenu.MBankInOut)
                Me.Close()
                Exit Sub
            End If

            objCurrencyManager.Position = pPosition
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' While creating, the year and number follow the picked date: choosing a date in the previous
    ''' year switches TrsYear and fetches a number for that year.
    ''' </summary>
    Private Sub txtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateSent.ValueChanged
        If btnNew.Text = "&Save" Then
            txtInvYear.Text = txtDateSent.Value.Year
            txtInvNo.Text = FillInvAutoNbr("Checks", "TrsNo", "TrsYear", txtDateSent.Value.Year, objConn, "")
        End If
    End Sub

    ''' <summary>
    ''' Over 50 characters only shows an error icon; nothing in the save path reads ErrorProvider1.
    ''' </summary>
    Private Sub txtDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If txtDescription.TextLength > 50 Then
                ErrorProvider1.SetError(txtDescription, "Maximum 50 Character")
            Else
                ErrorProvider1.SetError(txtDescription, "")
            End If
        End If
    End Sub

    Private Sub txtRef_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRef.TextChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If txtRef.TextLength > 50 Then
                ErrorProvider1.SetError(txtRef, "Maximum 50 Character")
            Else
                ErrorProvider1.SetError(txtRef, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handling this event with an empty body stops the grid from showing its default data-error
    ''' dialog.
    ''' </summary>
    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError

    End Sub

    ''' <summary>
    ''' After loading, choosing another account refreshes its currency labels and rate.
    ''' </summary>
    Private Sub cboAccount_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAccount.SelectedValueChanged
        If FormFinishLoading = True Then FillAccountRate()
    End Sub

    ''' <summary>
    ''' SaleList is opened with pFormName "BankInOut" and the current "number/year". Afterwards the
    ''' form moves to the transaction in pInvNo and pInvYear, and FindBankTransaction ignores a 0 in
    ''' either.
    ''' </summary>
    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        pFormName = "BankInOut"
        pProdNumber = txtInvNo.Text & "/" & txtInvYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        FindBankTransaction(pInvNo, pInvYear)
    End Sub

    ''' <summary>
    ''' Opens Cheque for a new check (pCheckId 0), prefilled with the current amount, currency and
    ''' rate.
    ''' </summary>
    Private Sub btnChecks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChecks.Click
        pFormName = "BankInOut"
        With Cheque
            .pCheckId = 0
            .pCheckAmount = txtAmount.Text
            .pCheckCurrNo = cboAmountCurr.SelectedValue
            .pCheckRate = txtAmountRate.Text
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    Private Sub lblTitle_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDoubleClick
        With Journal
            .MdiParent = MainMenu
            .Show()
            ' The journal reference is "210", then the last two digits of the year, then the
            ' number: year 2024, number 15 gives "2102415", the same JnvRef that SaveInvAsJournal
            ' builds.
            .FindJournal(txtInvNo.Text, txtInvYear.Text, "210" & txtInvYear.Text.Substring(2, 2) & txtInvNo.Text)
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds or deletes the journal of one transaction, but only when the character at offset 91
    ''' of pCurrentConfig is 1. It deletes any JnvTitle and JnvDetails rows with this JnvRef, then
    ''' inserts them again from Checks unless pDeleteJnv is True.
    ''' </summary>
    Public Sub SaveInvAsJournal(ByVal strInvNo As Integer, ByVal strInvYear As Integer, Optional ByVal pDeleteJnv As Boolean = False)
        If pCurrentConfig.Substring(91, 1) = 1 Then
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                ' JnvRef = '2' + JnvType 10 + two-digit year + number. vDetails gives every Checks
                ' row a bank line plus a counter line in the opposite TypeNo, each as an absolute
                ' amount. vDiffAmount adds a balancing exchange line: deposit 100 at 1 into an
                ' account with rate 3 saves 33.33 × 3 = 99.99 against 100.00, so the difference is
                ' -0.01 and a TypeNo 1 line of 0.01 goes to @ExchCreditAccId.
                .CommandText = "DECLARE @JnvRef bigint " & _
                               "DECLARE @JnvType int " & _
                               "DECLARE @DebitAccId int " & _
                               "DECLARE @CreditAccId int " & _
                               "DECLARE @AccDetails bit " & _
                               "DECLARE @PartAccDetails bit  " & _
                               "DECLARE @ExchDebitAccId int " & _
                               "DECLARE @ExchCreditAccId int  " & _
                               "DECLARE @PartDebitAccId int " & _
                               "DECLARE @PartCreditAccId int  " & _
                               "DECLARE @InterestDebitAccId int  " & _
                               "SET @JnvType = 10   " & _
                               "SELECT DISTINCT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) FROM Checks WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear " & _
                               "SELECT @ExchDebitAccId = DebitAccId, @ExchCreditAccId = CreditAccId FROM AccConfig WHERE TrsNo = 20 " & _
                               "SELECT @PartDebitAccId = DebitAccId, @PartCreditAccId = CreditAccId, @PartAccDetails = AccDetails FROM AccConfig WHERE TrsNo = 21 " & _
                               "SELECT @DebitAccId = DebitAccId, @CreditAccId = CreditAccId, @AccDetails = AccDetails FROM AccConfig WHERE TrsNo = 18 " & _
                               "SELECT @InterestDebitAccId = DebitAccId FROM AccConfig WHERE TrsNo = 22 " & _
                               "IF @AccDetails = 'TRUE' " & _
                               "SELECT @DebitAccId = AccId FROM ChartAcc WHERE AccRef = (SELECT DISTINCT CONVERT(bigint,LTRIM(STR(5))+LTRIM(STR(BankNo))+LTRIM(STR(AccNo))) AS AccRef " & _
                               "                                                         FROM Checks WHERE TrsNo IS NOT NULL AND TrsYear IS NOT NULL AND TrsNo = @TrsNo AND TrsYear = @TrsYear)  " & _
                               " " & _
                               "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) BEGIN DELETE FROM JnvTitle WHERE JnvRef = @JnvRef END; " & _
                               " " & _
                               IIf(pDeleteJnv = False, "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) ", " ") & _
                               "SELECT DISTINCT TOP 1 a.TrsNo AS JnvNo, a.TrsYear AS JnvYear, MONTH(a.CheckDateSent) AS JnvMonth, a.CheckDateSent AS JnvDate, @JnvType AS JnvType, a.BankName AS JnvReference, " & _
                               "       NULL AS JnvRemark, b.AccCurrency AS JnvCurrNo, a.TrsRate AS JnvRate, 1 AS Posted, " & _
                               "       CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(a.TrsYear)),3,2)+LTRIM(STR(a.TrsNo))) AS JnvRef " & _
                               "FROM Checks a INNER JOIN BankAcc b ON a.BankNo = b.BankNo AND a.AccNo = b.AccNo " & _
                               "WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL AND a.TrsNo = @TrsNo AND a.TrsYear = @TrsYear " & _
                               " " & _
                               "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef) " & _
                               "BEGIN " & _
                               "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef " & _
                               "END; " & _
                               " " & _
                               "WITH vDetails AS ( " & _
                               "   SELECT a.TrsNo AS JnvNo, a.TrsYear AS JnvYear, @DebitAccId AS AccId, (CASE WHEN a.InOut = 'In' THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "          a.ToOrder+' '+b.PartName AS AccDesc, (CASE WHEN a.TrsAmount < 0 THEN (a.TrsAmount-(a.TrsAmount*2)) ELSE a.TrsAmount END) AS Amount, " & _
                               "          a.TrsCurrency AS AmountCurr, a.TrsRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(a.TrsYear)),3,2)+LTRIM(STR(a.TrsNo))) AS JnvRef, " & _
                               "          0 AS IsInterest " & _
                               "   FROM Checks a LEFT OUTER JOIN tbPartners b ON a.PartNo = b.PartNo " & _
                               "   WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL AND a.TrsNo = @TrsNo AND a.TrsYear = @TrsYear " & _
                               " UNION ALL " & _
                               "   SELECT a.TrsNo AS JnvNo, a.TrsYear AS JnvYear, " & _
                               "          (CASE WHEN @AccDetails = 'TRUE' " & _
                               "                THEN (CASE WHEN a.PartNo = 0 " & _
                               "                           THEN (CASE WHEN a.CheckId = 0 " & _
                               "                                      THEN COALESCE((SELECT AccIdPay FROM SettlType WHERE TypeNo = 1),@CreditAccId) " & _
                               "                                      ELSE COALESCE((SELECT AccIdPay FROM SettlType WHERE TypeNo = 5),@CreditAccId) " & _
                               "                                 END) " & _
                               "                           ELSE (CASE WHEN @PartAccDetails = 'TRUE' " & _
                               "                                      THEN COALESCE(COALESCE(b.AccId,@PartCreditAccId),0) " & _
                               "                                      ELSE @PartCreditAccId " & _
                               "                                 END) " & _
                               "                      END) " & _
                               "                ELSE (CASE WHEN a.PartNo = 0 " & _
                               "                           THEN @CreditAccId " & _
                               "                           ELSE (CASE WHEN @PartAccDetails = 'TRUE' " & _
                               "                                      THEN COALESCE(COALESCE(b.AccId,@PartCreditAccId),0) " & _
                               "                                      ELSE @PartCreditAccId " & _
                               "                                 END) " & _
                               "                      END) " & _
                               "           END) AS AccId, " & _
                               "          (CASE WHEN a.InOut = 'In' THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "          a.ToOrder+' '+c.PartName AS AccDesc, (CASE WHEN a.Amount < 0 THEN (a.Amount-(a.Amount*2)) ELSE a.Amount END) AS Amount, " & _
                               "          a.Currency AS AmountCurr, a.AmountRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(a.TrsYear)),3,2)+LTRIM(STR(a.TrsNo))) AS JnvRef, " & _
                               "          COALESCE(a.IsInterest,0) AS IsInterest " & _
                               "   FROM Checks a LEFT OUTER JOIN ChartAcc b ON AccRef = LTRIM(STR(6))+LTRIM(STR(a.PartNo)) " & _
                               "                 LEFT OUTER JOIN tbPartners c ON a.PartNo = c.PartNo " & _
                               "   WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL AND a.TrsNo = @TrsNo AND a.TrsYear = @TrsYear), " & _
                               " " & _
                               "  vDiffAmount AS ( " & _
                               "      SELECT JnvNo, JnvYear, CONVERT(decimal(18,2),SUM(Diff)) AS Amount " & _
                               "      FROM " & _
                               "        (SELECT JnvNo, JnvYear, TypeNo, " & _
                               "                (CASE WHEN TypeNo = 1 THEN CONVERT(decimal(18,2),SUM((Amount*AmountRate))) ELSE 0.00 END) " & _
                               "               -(CASE WHEN TypeNo = 2 THEN CONVERT(decimal(18,2),SUM((Amount*AmountRate))) ELSE 0.00 END) AS Diff " & _
                               "         FROM vDetails " & _
                               "         GROUP BY JnvNo, JnvYear, TypeNo) AS vSumDiff " & _
                               "      GROUP BY JnvNo, JnvYear) " & _
                               " " & _
                               IIf(pDeleteJnv = False, "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) ", " ") & _
                               " " & _
                               "SELECT JnvNo, JnvYear, (CASE WHEN COALESCE(IsInterest,0) = 1 THEN COALESCE(@InterestDebitAccId,0) ELSE AccId END) AS AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange " & _
                               "FROM vDetails WHERE Amount <> 0 AND AccId IS NOT NULL " & _
                               " UNION ALL " & _
                               "SELECT JnvNo, JnvYear, (CASE WHEN Amount < 0 THEN @ExchCreditAccId ELSE @ExchDebitAccId END) AS AccId, " & _
                               "       (CASE WHEN Amount < 0 THEN 1 ELSE 2 END) AS TypeNo, '' AS AccDesc, " & _
                               "       (CASE WHEN Amount < 0 THEN (Amount-(Amount*2)) ELSE Amount END) AS Amount, 1 AS AmountCurr, 1.00 As AmountRate, 0 AS Id, " & _
                               "       CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(JnvYear)),3,2)+LTRIM(STR(JnvNo))) AS JnvRef, (CASE WHEN Amount < 0 THEN (Amount-(Amount*2)) ELSE Amount END) AS Exchange " & _
                               "FROM vDiffAmount " & _
                               "WHERE Amount <> 0 "
                ' The Integer arguments are compared with TrsNo and TrsYear; callers pass the
                ' textbox text, which VB converts.
                With .Parameters
                    .AddWithValue("@TrsNo", strInvNo)
                    .AddWithValue("@TrsYear", strInvYear)
                End With
                ' The shared connection is opened here because the transaction needs an open
                ' connection.
                objConn.Open()
                ' The batch runs in one transaction: without the commit, closing the connection
                ' rolls it back.
                .Transaction = objConn.BeginTransaction()
                Try
                    .ExecuteNonQuery()
                    .Transaction.Commit()
                Catch ex As SqlException
                    MsgBox("Error in Bank " & strInvNo & "/" & strInvYear & ": " & vbNewLine & ex.Message)
                End Try
                objConn.Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Adds a bank-interest line with PartNo 0 and IsInterest 1, using the same amount conversion
    ''' as btnCash_Click. In the journal its counter line goes to the interest account.
    ''' </summary>
    Private Sub btnInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInterest.Click
        If txtAmountRate.Text = 0 Then
            MessageBox.Show("Attention Rate Can Not Be Zero", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' A zero amount adds nothing, but the inputs below are still reset.
        If txtAmount.Text = 0 Then
            MessageBox.Show("You should add amount first")
            txtAmount.Focus()
            txtAmount.SelectAll()
        Else
            PartNo = 0 : PartName = "Bank Interest"

            If RBtnDeposit.Checked = True Then
                AddNewRowToGrdDetails("Deposit", "Interest", (CDec(txtAmount.Text) * CDec(txtAmountRate.Text) / CDec(lblAccRate.Text)).ToString("n2"), _
                                      lblAccCurrSymb.Text, lblAccRate.Text, lblAccCurrNo.Text, _
                                      txtAmount.Text, cboAmountCurr.Text, txtAmountRate.Text, cboAmountCurr.SelectedValue, _
                                      0, PartNo, PartName, txtDescription.Text, 0, "In", 0, "", 1, "", txtDateSent.Value.Date, txtDateValue.Value.Date)
            ElseIf RBtnWithdrawal.Checked = True Then
                AddNewRowToGrdDetails("Withdrawal", "Interest", (CDec(txtAmount.Text) * CDec(txtAmountRate.Text) / CDec(lblAccRate.Text)).ToString("n2"), _
                                      lblAccCurrSymb.Text, lblAccRate.Text, lblAccCurrNo.Text, _
                                      txtAmount.Text, cboAmountCurr.Text, txtAmountRate.Text, cboAmountCurr.SelectedValue, _
                                      0, PartNo, PartName, txtDescription.Text, 0, "Out", 0, "", 1, "", txtDateSent.Value.Date, txtDateValue.Value.Date)
            End If
        End If

        ' As with cash lines, the bank and account lock once the grid has lines.
        If DTDetails.Rows.Count <> 0 Then
            cboBank.Enabled = False : cboAccount.Enabled = False
        End If
        txtDescription.Text = ""
        txtAmount.Text = "0.00"
        txtAmount.Focus()
    End Sub

    ''' <summary>
    ''' Renumbers every bank transaction within each calendar year of its earliest CheckDate, in the
    ''' order of that date, then of the old TrsYear and TrsNo, so three transactions in one year
    ''' become 1, 2 and 3. TrsYear follows YEAR(CheckDate), which
    ''' can differ from the old TrsYear. JnvTitle and JnvDetails are updated first because they are
    ''' matched on the old TrsNo/TrsYear still held in Checks. Only journal refs starting with '210'
    ''' are touched.
    ''' </summary>
    Private Sub RenumberingTrsNoYear()
        ' All three UPDATEs build the same numbering from Checks. Only the Checks update changes
        ' TrsNo and TrsYear, and it runs last so the journal updates can still match the old
        ' values. Example: old 2024/7 with earliest CheckDate 5 January and old 2024/3 with 20
        ' January become 2024/1 and 2024/2.
        If MessageBox.Show("Are you sure you want to Renumbering Bank Transactions?", "Renumbering", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "UPDATE JnvTitle " & _
                               "SET JnvNo = b.NewNo, " & _
                               "JnvYear = b.NewYear, " & _
                               "JnvRef = CONVERT(bigint, '210'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " & _
                               "FROM JnvTitle a INNER JOIN " & _
                               "         (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(CheckDate) ORDER BY CheckDate, TrsYear, TrsNo) AS NewNo, YEAR(CheckDate) AS NewYear, TrsNo, TrsYear " & _
                               "          FROM (SELECT * ,ROW_NUMBER() OVER(PARTITION BY YEAR(CheckDate) ORDER BY CheckDate) AS NewNo, YEAR(CheckDate) AS NewYear " & _
                               "                FROM (SELECT TrsNo, TrsYear, MIN(CheckDate) AS CheckDate " & _
                               "                      FROM Checks " & _
                               "                      WHERE COALESCE(TrsNo,0) <> 0 AND COALESCE(TrsYear,0) <> 0 GROUP BY TrsNo, TrsYear) a) a) b " & _
                               "     ON a.JnvNo = b.TrsNo AND a.JnvYear = b.TrsYear " & _
                               "WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '210'; " & _
                               " " & _
                               "UPDATE JnvDetails " & _
                               "SET JnvNo = b.NewNo, " & _
                               "JnvYear = b.NewYear, " & _
                               "JnvRef = CONVERT(bigint, '210'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " & _
                               "FROM JnvDetails a INNER JOIN " & _
                               "         (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(CheckDate) ORDER BY CheckDate, TrsYear, TrsNo) AS NewNo, YEAR(CheckDate) AS NewYear, TrsNo, TrsYear " & _
                               "          FROM (SELECT * ,ROW_NUMBER() OVER(PARTITION BY YEAR(CheckDate) ORDER BY CheckDate) AS NewNo, YEAR(CheckDate) AS NewYear " & _
                               "                FROM (SELECT TrsNo, TrsYear, MIN(CheckDate) AS CheckDate " & _
                               "                      FROM Checks " & _
                               "                      WHERE COALESCE(TrsNo,0) <> 0 AND COALESCE(TrsYear,0) <> 0 GROUP BY TrsNo, TrsYear) a) a) b " & _
                               "     ON a.JnvNo = b.TrsNo AND a.JnvYear = b.TrsYear " & _
                               "WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '210'; " & _
                               " " & _
                               " UPDATE Checks " & _
                               "SET TrsNo = b.NewNo, " & _
                               "TrsYear = b.NewYear " & _
                               "FROM Checks a INNER JOIN " & _
                               "         (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(CheckDate) ORDER BY CheckDate, TrsYear, TrsNo) AS NewNo, YEAR(CheckDate) AS NewYear, TrsNo, TrsYear " & _
                               "          FROM (SELECT * ,ROW_NUMBER() OVER(PARTITION BY YEAR(CheckDate) ORDER BY CheckDate) AS NewNo, YEAR(CheckDate) AS NewYear " & _
                               "                FROM (SELECT TrsNo, TrsYear, MIN(CheckDate) AS CheckDate " & _
                               "                      FROM Checks " & _
                               "                      WHERE COALESCE(TrsNo,0) <> 0 AND COALESCE(TrsYear,0) <> 0 GROUP BY TrsNo, TrsYear) a) a) b " & _
                               "     ON a.TrsNo = b.TrsNo AND a.TrsYear = b.TrsYear;"
                ' The batch runs as one command. The form closes afterwards whether it succeeded
                ' or failed, so the stale header list is not shown.
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                    MsgBox("Renumbering Complete", MsgBoxStyle.Information, "Renumbering")
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
                Me.Close()
            End With

        End If
    End Sub

    Private Sub btnRenumbering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenumbering.Click
        RenumberingTrsNoYear()
    End Sub

    ''' <summary>
    ''' Opens the document that the given check belongs to, but only in browse mode and never for
    ''' CheckId 0, the value used for cash and interest lines.
    ''' </summary>
    Public Sub GetChequeSource(ByVal pCheckId As Integer, ByVal pInvNo As Integer, ByVal pInvYear As Integer)
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then Exit Sub
        If pCheckId = 0 Then Exit Sub
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' v1 collects every document that references a CheckId: bills, receipts, bank
                ' transactions, payments and expenses. When pInvYear is nonzero, the joined Checks
                ' rows are restricted to this transaction. There is no ORDER BY, so when several
                ' sources match, the first row returned decides which form opens.
                .CommandText = "WITH v1 AS (SELECT 'Bill' AS Type, a.BillNo AS InvNo, a.BillYear AS InvYear, b.BillDate AS Date, a.CheckId " & _
                               " FROM BillSettl a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE a.CheckId <> 0 " & _
                               "   UNION ALL " & _
                               " SELECT 'Rec' AS Type, a.RecNo AS InvNo, a.RecYear AS InvYear, b.RecDate AS Date, a.CheckId " & _
                               " FROM RecSettl a INNER JOIN RecTitle b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear WHERE a.CheckId <> 0 " & _
                               "   UNION ALL " & _
                               " SELECT 'Bank' AS Type, TrsNo AS InvNo, TrsYear AS InvYear, CheckDateSent AS Date, CheckId " & _
                               " FROM Checks WHERE TrsNo IS NOT NULL AND TrsYear IS NOT NULL AND CheckNo IS NOT NULL AND CheckId <> 0 " & _
                               "   UNION ALL " & _
                               " SELECT 'Pay' AS Type, a.PayNo AS InvNo, a.PayYear AS InvYear, b.PayDate AS Date, a.CheckId " & _
                               " FROM PaySettl a INNER JOIN PayTitle b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear WHERE a.CheckId <> 0 " & _
                               "   UNION ALL " & _
                               " SELECT 'Exp' AS Type, a.ExpNo AS InvNo, a.ExpYear AS InvYear, b.ExpDate AS Date, a.CheckId " & _
                               " FROM ExpSettl a INNER JOIN ExpTitle b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear WHERE a.CheckId <> 0) " & _
                               " SELECT a.Type, a.InvNo, a.InvYear, a.Date, b.* FROM v1 a INNER JOIN Checks b ON a.CheckId = b.CheckId " & _
                               "WHERE a.CheckId = @CheckId " & _
                               IIf(pInvYear = 0, "", "AND b.TrsNo IS NOT NULL AND b.TrsYear IS NOT NULL AND b.TrsNo = @InvNo AND b.TrsYear = @InvYear ")
                .Parameters.AddWithValue("@InvNo", pInvNo)
                .Parameters.AddWithValue("@InvYear", pInvYear)
                .Parameters.AddWithValue("@CheckId", pCheckId)
            End With

            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' The Type of the first row chooses the form, and each form is asked to find the matching
        ' document.
        If DT.Rows.Count > 0 Then
            If DT.Rows(0).Item("Type") = "Bill" Then
                With Sale
                    .MdiParent = MainMenu
                    .Show()
                    .FindSale(DT.Rows(0).Item("Date"), DT.Rows(0).Item("InvNo"), DT.Rows(0).Item("InvYear"))
                    .Select()
                End With
            ElseIf DT.Rows(0).Item("Type") = "Rec" Then
                With Receipts
                    .MdiParent = MainMenu
                    .Show()
                    .FindReceipt(DT.Rows(0).Item("InvNo"), DT.Rows(0).Item("InvYear"))
                    .Select()
                End With
            ElseIf DT.Rows(0).Item("Type") = "Pay" Then
                With Payments
                    .MdiParent = MainMenu
                    .Show()
                    .FindPayment(DT.Rows(0).Item("InvNo"), DT.Rows(0).Item("InvYear"))
                    .Select()
                End With
            ElseIf DT.Rows(0).Item("Type") = "Exp" Then
                With Expenses
                    .MdiParent = MainMenu
                    .Show()
                    .FindExpenses(DT.Rows(0).Item("InvNo"), DT.Rows(0).Item("InvYear"))
                    .Select()
                End With
            ElseIf DT.Rows(0).Item("Type") = "Bank" Then
                ' A check found through a bank transaction opens in Cheque. In browse mode the
                ' dialog is made read-only by hiding save and delete and disabling every input.
                With Cheque
                    pFormName = "Receipt"
                    If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
                        .btnSave.Visible = False
                        .btnDelete.Visible = False
                        .cboBank.Enabled = False
                        .cboAccount.Enabled = False
                        .cboAmountCurr.Enabled = False
                        .txtBank.Enabled = False
                        .txtCheckDate.Enabled = False
                        .txtCheckNo.Enabled = False
                        .txtClientName.Enabled = False
                        .txtCheckAmount.Enabled = False
                        .txtCheckAmRate.Enabled = False
                    ElseIf btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
                        .btnDelete.Visible = True
                    End If
                    ' A NULL in any of these columns fails its assignment and shows the message,
                    ' and the dialog is still shown with whatever was filled.
                    Try
                        .txtBank.Text = DT.Rows(0).Item("BankName")
                        .txtCheckNo.Text = DT.Rows(0).Item("CheckNo")
                        .pCheckId = DT.Rows(0).Item("CheckId")
                        .pCheckAmount = DT.Rows(0).Item("Amount")
                        .pCheckCurrNo = DT.Rows(0).Item("Currency")
                        .pCheckRate = DT.Rows(0).Item("AmountRate")
                        .txtCheckDate.Value = DT.Rows(0).Item("CheckDate")
                        .txtClientName.Text = DT.Rows(0).Item("ToOrder")
                    Catch ex As Exception
                        MsgBox("Cheque info. not found!", vbCritical, "Attention")
                    End Try
                    .ShowDialog(Me)
                    .Dispose()
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a line opens the source of its check. The CheckId and the textbox number and
    ''' year are converted to Integer for GetChequeSource.
    ''' </summary>
    Private Sub grdDetails_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        If grdDetails.RowCount <> 0 Then
            GetChequeSource(grdDetails.CurrentRow.Cells("CheckId").Value, txtInvNo.Text, txtInvYear.Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens Remarks for this transaction, identified by the pConstBankInOut type plus the number
    ''' and year.
    ''' </summary>
    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            .intSelectTypeNo = 0
            .intSelectNo = 0
            .intInvTypeNo = pConstBankInOut
            .intInvNo = txtInvNo.Text
            .intInvYear = txtInvYear.Text
        End With

        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub
End Class

Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

#Region " Settlement & Save "

    ''' <summary>
    ''' Sums the settlement lines by kind. "Cash" (cash, cheques, cards, points, gift cards) and
    ''' "Disc" are in the station's currency; "InvCredit", the part left on the client's account
    ''' (type 9), is in the bill's currency.
    ''' </summary>
    Private Function FCashAmount(ByVal strType As String) As Decimal
        ' Each live line is valued as Amount times its own Rate; cash-like kinds and discounts are
        ' then divided by SaleCurrentRate, while credit is summed unconverted and divided by
        ' txtRate only on return. Types 2, 3 and any type not listed add to no sum. Example: a
        ' cash line of 10 at Rate 1500 with SaleCurrentRate 1500 adds 10 to decCash.
        Dim decCash As Decimal = 0, decDisc As Decimal = 0, decCredit As Decimal = 0
        Dim decAmount As Decimal
        For i As Integer = 0 To DTSaleSettl.Rows.Count - 1
            ' Reading Item on a row in the Deleted state throws, so such rows must be skipped
            ' before any column is touched.
            If DTSaleSettl.Rows(i).RowState = DataRowState.Deleted Then Continue For
            decAmount = CDec(DTSaleSettl.Rows(i).Item("Amount")) * CDec(DTSaleSettl.Rows(i).Item("Rate"))
            Select Case CInt(DTSaleSettl.Rows(i).Item("Type"))
                Case 1, 5, 6, 7, 8
                    decCash += decAmount / SaleCurrentRate
                Case 4
                    decDisc += decAmount / SaleCurrentRate
                Case 9
                    decCredit += decAmount
            End Select
        Next

        If strType = "Cash" Then
            Return decCash
        ElseIf strType = "Disc" Then
            Return decDisc
        Else
            ' Any strType other than "Cash" or "Disc" returns the credit, so callers rely on the
            ' exact spelling of those two; txtRate must hold a non-zero number here.
            Return decCredit / CDec(txtRate.Text)
        End If
    End Function

    ''' <summary>
    ''' Completes the settlement before the bill is written. With no lines, the cash client pays
    ''' the rounded total in cash and the rounding is a discount. What any other client does not
    ''' pay stays on his account as a Credit line. A cash client's bill that the lines do not
    ''' settle is not saved.
    ''' </summary>
    Private Sub SaveSaleNewModify()
        Dim Difference As Decimal
        Dim blnAutoCash As Boolean = False
        ' SaveSale starts False so every early Exit Sub below leaves it False; it turns True only
        ' after the settlement balances or the rest is booked as discount or credit.
        SaveSale = False

        ' The credit line is always worked out again.
        For i As Integer = DTSaleSettl.Rows.Count - 1 To 0 Step -1
            ' The loop runs backwards because Delete on a row that was only added removes it from
            ' Rows at once, which would shift the indices of the rows still to be visited.
            If CInt(DTSaleSettl.Rows(i).Item("Type")) = 9 Then DTSaleSettl.Rows(i).Delete()
        Next
        ' AcceptChanges drops the deleted credit rows for good, so the Rows.Count test below
        ' counts only real payment lines and InsertDataToSettl, which reads every row, never meets
        ' a Deleted one.
        DTSaleSettl.AcceptChanges()

        ' Client 1 is the cash client; only a cash bill with no payment lines at all gets the
        ' automatic cash payment.
        If DTSaleSettl.Rows.Count = 0 AndAlso CDbl(txtClientNo.Text) = 1 Then
            ' The bill total is brought into the station's currency the same way FCashAmount
            ' values its lines, then rounded by RoundAmountUpDown.
            Difference = RoundAmountUpDown(CDec(txtTotalTTC.Text) * CDec(txtRate.Text) / SaleCurrentRate, False)
            ' The Paid line (type 2) is not counted by FCashAmount nor by GetClientBalance; only
            ' the Cash line (type 1) below counts toward settlement.
            SettlAddRow("Paid", 2, Difference, pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), SaleCurrentRate, 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
            SettlAddRow("Cash", 1, Difference, pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), SaleCurrentRate, 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
            blnAutoCash = True
        End If

        ' The rest still to settle, in the station's currency. After the automatic cash payment it
        ' is just the rounding: a total of 100.37 that RoundAmountUpDown turns into 100.00 leaves
        ' 0.37.
        Difference = CDec(txtTotalTTC.Text) * CDec(txtRate.Text) / SaleCurrentRate - FCashAmount("Cash") - FCashAmount("Disc")
        ' The test is made at two decimals, so a rest below 0.005 counts as settled; it can also
        ' be negative when the lines pay more than the total, and the sign is kept in the line
        ' added below.
        If CDec(Difference.ToString("n2")) <> 0 Then
            If CDbl(txtClientNo.Text) = 1 Then
                ' A cash client who entered his own payment lines must settle them exactly; only
                ' the rounding of the automatic payment may go to discount.
                If blnAutoCash = False Then
                    MsgBox("The sale is not settled, the rest is " & Difference.ToString("n2") & " " & pDTConfig.Rows(0)("CurrSymb") & vbCrLf & _
                           "Please settle it or choose a client.", MsgBoxStyle.Information, "Attention")
                    Exit Sub
                End If
                ' The rounding left by the automatic cash payment is booked as a discount line
                ' (type 4), so the cash and discount sums together match the total.
                SettlAddRow("Discount", 4, Difference, pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), SaleCurrentRate, 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
            Else
                ' The rest is stored in the station's currency with SaleCurrentRate as its rate;
                ' FCashAmount later turns it into the bill's currency through txtRate.
                SettlAddRow("Credit", 9, Difference, pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), SaleCurrentRate, 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
            End If
        End If

        SaveSale = True
    End Sub

    ''' <summary>
    ''' Writes DTSaleSettl for the bill in txtInvNo/txtInvYear. Cheque lines get their Checks row
    ''' first, under a new CheckId.
    ''' </summary>
    Private Sub InsertDataToSettl()
        ' One command object is reused for both inserts of every line, opening and closing the
        ' connection around each statement.
        Dim sqlCmd As New SqlCommand
        Dim intCheckId As Integer

        With sqlCmd
            .Connection = objConn
            ' Every row is written, so no row may be in the Deleted state at this point.
            For i As Integer = 0 To DTSaleSettl.Rows.Count - 1
                ' Lines that are not cheques are written with CheckId 0; btnUnsettlement_Click
                ' deletes from Checks only where CheckId is not 0.
                intCheckId = 0
                If CInt(DTSaleSettl.Rows(i).Item("Type")) = 5 Then
                    ' The cheque gets its number before its Checks row is written, and the same
                    ' number goes on its BillSettl line below, which links the two rows.
                    intCheckId = FillCheckAutoNbr()
                    .CommandText = "INSERT INTO Checks " & _
                                   "(CheckId, InOut, AccNo, BankNo, ToOrder, BankName, CheckNo, CheckDate, CheckDateValue, CheckDateSent, Amount, Currency, CheckReturn, WareNo) " & _
                                   "VALUES (@CheckId, @InOut, NULL, NULL, @ToOrder, @BankName, @CheckNo, @CheckDate, NULL, NULL, @Amount, @Currency, 0, @WareNo); "
                    With .Parameters
                        ' Clear is needed because the same command carried the other statement's
                        ' parameters from the previous step or line.
                        .Clear()
                        .AddWithValue("@CheckId", intCheckId)
                        .AddWithValue("@InOut", "In")
                        .AddWithValue("@ToOrder", DTSaleSettl.Rows(i).Item("ToOrder"))
                        .AddWithValue("@BankName", DTSaleSettl.Rows(i).Item("BankName"))
                        .AddWithValue("@CheckNo", DTSaleSettl.Rows(i).Item("CheckNo"))
                        .AddWithValue("@CheckDate", DTSaleSettl.Rows(i).Item("CheckDate"))
                        .AddWithValue("@Amount", DTSaleSettl.Rows(i).Item("Amount"))
                        .AddWithValue("@Currency", DTSaleSettl.Rows(i).Item("CurrNo"))
                        .AddWithValue("@WareNo", pDTConfig.Rows(0).Item("WareNo"))
                    End With
                    ' If the Checks insert fails, the message is shown and the BillSettl line
                    ' below is still written with the new CheckId.
                    Try
                        objConn.Open()
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show(ex.Message & "Error 3,1")
                    End Try
                    objConn.Close()
                End If

                ' The amount is stored in the line's own currency with its own Rate; TInvNo and
                ' TInvYear take the same values as BillNo and BillYear through the reused
                ' parameters.
                .CommandText = "INSERT INTO BillSettl " & _
                               "(BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, IsReturn, TWareNo, TInvNo, TInvYear) " & _
                               "VALUES (@BillNo, @BillYear, @Type, @Amount, @CurrNo, @Rate, @CheckId, @CardNo, @IsReturn, @TWareNo, @BillNo, @BillYear); "
                With .Parameters
                    .Clear()
                    .AddWithValue("@BillNo", txtInvNo.Text)
                    .AddWithValue("@BillYear", txtInvYear.Text)
                    .AddWithValue("@Type", DTSaleSettl.Rows(i).Item("Type"))
                    .AddWithValue("@Amount", DTSaleSettl.Rows(i).Item("Amount"))
                    .AddWithValue("@CurrNo", DTSaleSettl.Rows(i).Item("CurrNo"))
                    .AddWithValue("@Rate", DTSaleSettl.Rows(i).Item("Rate"))
                    .AddWithValue("@CheckId", intCheckId)
                    .AddWithValue("@CardNo", DTSaleSettl.Rows(i).Item("CardNo"))
                    ' The same BillNo and BillYear can exist as a sale and as a credit note;
                    ' IsReturn tells the two apart.
                    .AddWithValue("@IsReturn", blnIsCreditNote)
                    .AddWithValue("@TWareNo", pDTConfig.Rows(0).Item("WareNo"))
                End With
                Try
                    objConn.Open()
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message & "Error 3")
                End Try
                objConn.Close()
            Next
        End With
    End Sub

    ''' <summary>
    ''' The Receipts form spends points and gift cards the same way, over its own controls.
    ''' </summary>
    Private Sub AddPoint()
        ' Passes this form's client box, total and settlement grid to the shared routine.
        AddPoint(txtClientNo, txtTotalTTC, grdSettlment)
    End Sub

    Private Sub GiftCard()
        GiftCard(grdSettlment)
    End Sub

    Private Sub btnSettlement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettlement.Click
        ' The settlement panel lies on the touch panel; without the touch panel it is shown over
        ' the form.
        If PanelSett.Visible = False Then
            ' The panel is moved onto the form only once; Controls.Add takes it off its former
            ' parent, and it is placed just above Panel1 by its own height.
            If PanelTouch.Visible = False AndAlso PanelSett.Parent IsNot Me Then
                Me.Controls.Add(PanelSett)
                PanelSett.Location = New Point(Panel1.Left, Panel1.Top - PanelSett.Height)
            End If
            PanelSett.Visible = True
            PanelSett.BringToFront()
            ' Selecting the text lets the first keystroke replace the value already in the box.
            txtSettLL.Focus()
            txtSettLL.SelectAll()
        Else
            PanelSett.Visible = False
            ' Hiding the panel sends focus back to the lines grid so entry can go on.
            grdDetails.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Takes back the settlement of the bill shown: points and gift cards are given back,
    ''' undeposited cheques removed, and the whole bill stays on the client's account.
    ''' </summary>
    Private Sub btnUnsettlement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnsettlement.Click
        ' The guards run in order: connection, a bill on screen, not a cash client, a date after
        ' the lock date, the cheque check, then the user's confirmation.
        If CheckConnection() = False Then Exit Sub
        If objCurrencyManager.Count = 0 Then Exit Sub
        If CDbl(txtClientNo.Text) = 1 Then
            MsgBox("A cash sale can not be left unsettled, choose a client first.", MsgBoxStyle.Information, "Attention")
            Exit Sub
        End If
        ' Bills dated on or before pLockDate are left as they are, without a message.
        If txtDate.Value.Date <= pLockDate Then Exit Sub
        ' A result of 0 from CheckIfChequeDeposited stops the whole unsettlement.
        If CheckIfChequeDeposited("BillSettl", "BillNo", "BillYear", txtInvNo.Text, txtInvYear.Text) = 0 Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Unsettle This Sale?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' The batch reads BillSettl before deleting from it, so the steps must stay in this
            ' order. Points: type-7 amounts divided by the card's PointValue (1 when null) go back
            ' to the client; 50 spent at PointValue 0.5 returns 100 points. Gift cards get their
            ' type-8 amounts back per card. Cheques not yet in a transaction (TrsNo and TrsYear
            ' null) are deleted. Then all settlement lines go and one type-9 line for the full
            ' total takes their place.
            .CommandText = "WITH ViewPCard AS " & _
                           "   (SELECT BillNo, BillYear, Type, SUM(Amount) AS Amount, CardNo " & _
                           "    FROM BillSettl " & _
                           "    GROUP BY BillNo, BillYear, Type, CardNo " & _
                           "    HAVING (Type = 7) AND (BillNo = @BillNo) AND (BillYear = @BillYear)) " & _
                           "UPDATE Clients " & _
                           "SET Points = COALESCE(Points,0) + COALESCE(((SELECT SUM(Amount) From ViewPCard) / (SELECT COALESCE(PointValue,1) AS PointValue FROM LCard)),0) " & _
                           "WHERE ClientNo = @ClientNo; " & _
                           "WITH ViewGCard AS " & _
                           "   (SELECT BillNo, BillYear, Type, SUM(Amount) AS Amount, CardNo " & _
                           "    FROM BillSettl " & _
                           "    GROUP BY BillNo, BillYear, Type, CardNo " & _
                           "    HAVING (Type = 8) AND (BillNo = @BillNo) AND (BillYear = @BillYear)) " & _
                           "UPDATE GCard " & _
                           "SET GCard.PayAmount = GCard.PayAmount + ViewGCard.Amount " & _
                           "FROM GCard INNER JOIN ViewGCard ON GCard.CardNo = ViewGCard.CardNo; " & _
                           "DELETE FROM Checks " & _
                           "FROM BillSettl a INNER JOIN Checks b ON a.CheckId = b.CheckId " & _
                           "WHERE a.CheckId <> 0 AND b.TrsNo IS NULL AND b.TrsYear IS NULL " & _
                           "  AND a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.Type = 5 AND a.IsReturn = @IsReturn; " & _
                           "DELETE FROM BillSettl WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn; " & _
                           "INSERT INTO BillSettl (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, IsReturn, TWareNo, TInvNo, TInvYear) " & _
                           "SELECT BillNo, BillYear, 9, BillTotalTtc, BillCurrency, BillLowRate, 0, 0, IsReturn, TWareNo, BillNo, BillYear " & _
                           "FROM BillTitle WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn; " & _
                           "UPDATE BillTitle SET Credit = BillTotalTtc WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn; "
            .Parameters.AddWithValue("@BillNo", txtInvNo.Text)
            .Parameters.AddWithValue("@BillYear", txtInvYear.Text)
            .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)
            .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)
            ' The connection is opened outside the Try, and the statements of the batch run in a
            ' single call.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try
            objConn.Close()
        End With

        ' The journal is posted again so it follows the new settlement.
        SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)
        ' Apostrophes are stripped from the client name before it goes into the log text.
        InsertLog(Me.Name, "Unsettle Sales Invoice: " & txtInvNo.Text & "/" & txtInvYear.Text & " Client: " & txtClientName.Text.Replace("'", "") & _
                  " Total: " & txtTotalTTC.Text & "  " & cboCurrency.Text, False)

        ' Reloading the titles resets the position, so it is saved and put back to keep the same
        ' bill on screen.
        Dim CurrentPosition As Integer = objCurrencyManager.Position
        FillSaleTitles(blnIsCreditNote)
        objCurrencyManager.Position = CurrentPosition
        ShowPosition()
    End Sub

    ''' <summary>
    ''' Posts every sale and credit note of the period to the journal.
    ''' </summary>
    Public Sub SaveAllSalesAsJournal(ByVal dtFrom As Date, ByVal dtTo As Date)
        Dim DABills As New SqlDataAdapter
        Dim DTBills As New DataTable
        With DABills
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Style 112 turns BillDate into a yyyymmdd string, dropping the time, so the
                ' bounds compare whole days; a bill late on the last day still passes when dtTo is
                ' that day at midnight.
                .CommandText = "SELECT BillNo, BillYear, IsReturn FROM BillTitle " & _
                               "WHERE (CAST(CONVERT(char(8), BillDate, 112) AS DateTime) >= @Date1 " & _
                               "   AND CAST(CONVERT(char(8), BillDate, 112) AS DateTime) <= @Date2) " & _
                               "ORDER BY BillYear, BillNo "
                .Parameters.AddWithValue("@Date1", dtFrom)
                .Parameters.AddWithValue("@Date2", dtTo)
            End With
            ' On a failed query the table stays empty and the loop below posts nothing.
            Try
                .Fill(DTBills)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' SaveInvAsJournal reads the kind of bill from blnIsCreditNote.
        Dim blnFormIsCreditNote As Boolean = blnIsCreditNote
        ' The form's flag is saved first and put back after the loop, because each bill sets it to
        ' its own kind.
        For I As Integer = 0 To DTBills.Rows.Count - 1
            blnIsCreditNote = CBool(DTBills.Rows(I).Item("IsReturn"))
            SaveInvAsJournal(DTBills.Rows(I).Item("BillNo"), DTBills.Rows(I).Item("BillYear"), False)
            ' DoEvents keeps the window responsive while a long period is posted.
            Application.DoEvents()
        Next
        blnIsCreditNote = blnFormIsCreditNote
    End Sub

#End Region

#Region " Client, Employee & Salesman "

    ''' <summary>
    ''' "Client" loads the client in txtClientNo with his organisation into DTClientInfo; "Emp"
    ''' puts the user on the bill.
    ''' </summary>
    Private Sub FillDTClientEmp(ByVal strWhich As String)
        ' The "Emp" branch touches no database table of its own and needs pCurrentUser to hold a
        ' number.
        If strWhich = "Emp" Then
            txtEmpNo.Text = pCurrentUser
            txtEmpName.Text = GetEmpName(CInt(pCurrentUser))
            Exit Sub
        End If

        Dim DAClient As New SqlDataAdapter
        ' A new table each call drops the previous client; if the query fails it stays empty.
        DTClientInfo = New DataTable
        With DAClient
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' ClientName adds the organisation name in parentheses only when OrgNo is not 0.
                ' Age takes the year difference and subtracts 1 when this year's birthday is still
                ' ahead, e.g. born in December and asked in June; a null DOB gives a null Age,
                ' shown as an empty text.
                .CommandText = "SELECT a.ClientNo, COALESCE(a.ClientName,'')+' '+COALESCE(a.ClientLName,'') AS CliName, " & _
                               "       COALESCE(a.ClientName,'')+' '+COALESCE(a.ClientLName,'')+(CASE WHEN COALESCE(a.OrgNo,0) <> 0 THEN ' ('+COALESCE(b.OrgName,'')+')' ELSE '' END) AS ClientName, " & _
                               "       COALESCE(b.OrgName,'') AS OrgName, COALESCE(a.OrgNo,0) AS OrgNo, COALESCE(a.Discount,0) AS CliDisc, COALESCE(b.Discount,0) AS OrgDisc, " & _
                               "       COALESCE(b.Coverage,0) AS Coverage, COALESCE(a.Points,0) AS Points, COALESCE(a.Address,'') AS Address, COALESCE(a.Ph1,'') AS Ph1, " & _
                               "       DATEDIFF(YEAR,a.DOB,GETDATE()) - (CASE WHEN DATEADD(YEAR,DATEDIFF(YEAR,a.DOB,GETDATE()),a.DOB) > GETDATE() THEN 1 ELSE 0 END) AS Age, COALESCE(a.FinancialNo,'') AS FinancialNo " & _
                               "FROM Clients a LEFT OUTER JOIN Organizations b ON a.OrgNo = b.OrgNo " & _
                               "WHERE a.ClientNo = @ClientNo "
                .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)
            End With
            Try
                .Fill(DTClientInfo)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' When no client row comes back, the text boxes and ClientWithOrg keep their earlier
        ' values.
        If DTClientInfo.Rows.Count <> 0 Then
            ' The organisation branch of GetClientOrgInfo is for clients that belong to one.
            ClientWithOrg = (CInt(DTClientInfo.Rows(0)("OrgNo")) <> 0)
            txtAddress.Text = DTClientInfo.Rows(0)("Address")
            txtPhoneNo.Text = DTClientInfo.Rows(0)("Ph1")
            txtAge.Text = DTClientInfo.Rows(0)("Age").ToString
            txtFinancialNo.Text = DTClientInfo.Rows(0)("FinancialNo")
        End If
    End Sub

    ''' <summary>
    ''' What the client (or his organisation) still owes, in the bill's currency: his bills less
    ''' what was settled on them, less his receipts, plus his opening balance. With blnShow it is
    ''' also shown under the totals.
    ''' </summary>
    Private Function GetClientBalance(ByVal intClientNo As Integer, ByVal intOrgNo As Integer, ByVal blnShow As Boolean) As Decimal
        Dim decBalance As Decimal = 0
        Dim strWhere As String = " ClientNo = @ClientNo "
        Dim intSelectType As Integer = 1
        ' With an organisation the balance covers all its clients' bills and receipts, and
        ' PBalance is read with SelectType 2 instead of 1.
        If intOrgNo <> 0 Then
            strWhere = " OrgNo = @OrgNo "
            intSelectType = 2
        End If

        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' vSettl sums the paid lines of each bill, leaving out types 2, 3 and 9. Example: bill
            ' 100 at rate 1 with 60 paid, receipts 10, opening balance 5 gives 100 - 60 - 10 + 5 =
            ' 35, before the division by txtRate. strWhere is one of two fixed texts; the values
            ' still go in as parameters.
            .CommandText = "WITH vSettl AS (SELECT BillNo, BillYear, IsReturn, SUM(Amount*Rate) AS Amount " & _
                           "                FROM BillSettl WHERE Type NOT IN (2,3,9) GROUP BY BillNo, BillYear, IsReturn), " & _
                           " vSale AS (SELECT SUM(a.BillTotalTtc*a.BillLowRate-COALESCE(b.Amount,0)) AS Amount " & _
                           "           FROM BillTitle a LEFT OUTER JOIN vSettl b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn " & _
                           "           WHERE a." & strWhere & "), " & _
                           " vRec AS (SELECT SUM(RecTotal*RecLowRate) AS Amount FROM RecTitle WHERE " & strWhere & "), " & _
                           " vBal AS (SELECT SUM(a.Amount*COALESCE(a.LowRate,c.CurrRate,1)) AS Amount FROM PBalance a LEFT OUTER JOIN Currencys c ON a.CurrNo = c.CurrNo " & _
                           "          WHERE a.SelectType = @SelectType AND a.SelectNo = @SelectNo) " & _
                           "SELECT COALESCE((SELECT Amount FROM vSale),0)-COALESCE((SELECT Amount FROM vRec),0)+COALESCE((SELECT Amount FROM vBal),0) AS Balance "
            .Parameters.AddWithValue("@ClientNo", intClientNo)
            .Parameters.AddWithValue("@OrgNo", intOrgNo)
            .Parameters.AddWithValue("@SelectType", intSelectType)
            .Parameters.AddWithValue("@SelectNo", IIf(intOrgNo <> 0, intOrgNo, intClientNo))
            objConn.Open()
            Try
                ' The COALESCE calls make the result never null; on a SqlException the balance
                ' stays 0.
                decBalance = CDec(.ExecuteScalar) / CDec(txtRate.Text)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        If blnShow Then
            lblTotalRest.Text = "Balance: " & decBalance.ToString("n2") & " " & cboCurrency.Text
        End If
        Return decBalance
    End Function

    Private Sub btnEmpList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmpList.Click
        ' SuppliersList is set up through shared variables: pFormName picks the list, pProdNumber
        ' passes the current employee, and the choice comes back in pStrCode and pStrName.
        pFormName = "EmployeesActive"
        pProdNumber = txtEmpNo.Text
        SuppliersList.ShowDialog(Me)
        ' Disposing the form instance makes the next use of SuppliersList start from a new
        ' instance.
        SuppliersList.Dispose()
        ' An empty pStrCode means nothing was chosen, so the boxes keep their values.
        If pStrCode <> "" Then
            txtEmpNo.Text = pStrCode
            txtEmpName.Text = pStrName
        End If
    End Sub

    Private Sub btnSalesman_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesman.Click
        pFormName = "SalesMenActive"
        pProdNumber = txtSalesmanNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSalesmanNo.Text = pStrCode
            txtSalesmanName.Text = pStrName
        End If
        grdDetails.Focus()
        ' Selecting the last row's Description cell puts the user back on the entry line.
        If grdDetails.RowCount <> 0 Then grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description").Selected = True
    End Sub

    Private Sub btnRecommendList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecommendList.Click
        pFormName = "SaleRecomm"
        RecommendList.ShowDialog(Me)
        RecommendList.Dispose()
    End Sub

    ''' <summary>
    ''' Finds the sale whose line holds the serial number (kept in the Treatment column).
    ''' </summary>
    Private Sub btnSearchSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchSN.Click
        Dim strSerial As String = InputBox("Serial Number:", "Search")
        ' InputBox returns an empty string on Cancel, which ends the search here.
        If strSerial.Trim.Length = 0 Then Exit Sub

        Dim DASerial As New SqlDataAdapter
        Dim DTSerial As New DataTable
        With DASerial
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.BillNo, a.BillYear, a.BillDate FROM BillTitle a INNER JOIN BillDetails b " & _
                               "       ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn " & _
                               "WHERE b.Treatment LIKE @Serial AND a.IsReturn = @IsReturn " & _
                               "ORDER BY a.BillDate DESC "
                ' The % on both sides matches the serial anywhere in the Treatment text; % or _
                ' typed by the user also act as wildcards.
                .Parameters.AddWithValue("@Serial", "%" & strSerial.Trim & "%")
                ' Only bills of the kind now shown (sale or credit note) are searched.
                .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)
            End With
            Try
                .Fill(DTSerial)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        If DTSerial.Rows.Count = 0 Then
            MsgBox("Serial number " & strSerial & " not found!", MsgBoxStyle.Information, "Search")
        Else
            ' With several matches, the most recent bill by BillDate is opened.
            FindSale(DTSerial.Rows(0)("BillDate"), DTSerial.Rows(0)("BillNo"), DTSerial.Rows(0)("BillYear"))
        End If
    End Sub

#End Region

#Region " Print, Import & Touch Panel "

    ''' <summary>
    ''' One label per line of the bill with the patient, the drug and its treatment.
    ''' </summary>
    Private Sub PrintLabelTreatmet()
        Dim DALabel As New SqlDataAdapter
        Dim DTLabel As New DataTable
        With DALabel
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The name written on the bill comes before the client record's name; with several
                ' generics for a product, MIN keeps the first in alphabetical order.
                .CommandText = "SELECT COALESCE(a.ClientName, COALESCE(c.ClientName,'')+' '+COALESCE(c.ClientLName,'')) AS ClientName, c.DOB, c.FinancialNo, " & _
                               "       '' AS GenderName, d.ProdName, COALESCE((SELECT MIN(g.PhgName) FROM ProdGen f INNER JOIN Generic g ON f.GenerNo = g.PhgNo WHERE f.ProdNumber = b.ProdNumber),'') AS GenericName, " & _
                               "       b.Quantity AS Qty, b.Treatment, b.BillType AS InvType, LTRIM(STR(a.BillNo))+'/'+LTRIM(STR(a.BillYear)) AS BillNoYear, a.BillDate AS Date " & _
                               "FROM BillTitle a INNER JOIN BillDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn " & _
                               "                 LEFT OUTER JOIN Clients c ON a.ClientNo = c.ClientNo " & _
                               "                 LEFT OUTER JOIN Stock d ON b.ProdNumber = d.ProdNumber " & _
                               "WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn "
                .Parameters.AddWithValue("@BillNo", txtInvNo.Text)
                .Parameters.AddWithValue("@BillYear", txtInvYear.Text)
                .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)
            End With
            Try
                .Fill(DTLabel)
            Catch ex As SqlException
                MsgBox(ex.Message)
                ' No label is printed when the query fails.
                Exit Sub
            End Try
        End With

        ' The report is looked for in the Rep folder next to the application and sent to the
        ' receipt printer named in the configuration.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrLabelTreatmentBelbeNor.rpt") Then
            pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrLabelTreatmentBelbeNor.rpt")
            FillReportData(pReport, DTLabel, pDTConfig.Rows.Item(0).Item("ReceiptPrinter"), 0, cboCurrency.SelectedValue, False, False, False, "")
        Else
            MsgBox("The treatment label report (Rep\CrLabelTreatmentBelbeNor.rpt) is not installed.", MsgBoxStyle.Information, "Print")
        End If
    End Sub

    ''' <summary>
    ''' The returns another branch exported into its Access file, to import into this sale.
    ''' </summary>
    Private Sub FillCboImportReturn()
        Dim Adp As New OleDbDataAdapter
        Dim Dt As New DataTable
        With Adp
            .SelectCommand = New OleDbCommand
            .SelectCommand.Connection = AccessConnExport
            ' Each return is listed once as "No/Year", the form used both as shown text and as
            ' value.
            .SelectCommand.CommandText = "SELECT DISTINCT LTRIM(STR(RetNo))+'/'+LTRIM(STR(RetYear)) AS NoYear " & _
                                         "FROM ExportReturn"
            Try
                .Fill(Dt)
                ' With no exported returns the import controls are hidden and the combo is left
                ' unbound.
                If Dt.Rows.Count = 0 Then
                    cboImportReturn.Visible = False
                    btnImport.Visible = False
                    btnDelReturn.Visible = False
                    Exit Sub
                Else
                    cboImportReturn.Visible = True
                    btnImport.Visible = True
                    btnDelReturn.Visible = True
                End If
                With cboImportReturn
                    .DataSource = Dt
                    .DisplayMember = "NoYear"
                    .ValueMember = "NoYear"
                    .SelectedIndex = 0
                End With
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Shows the touch panel beside the grid: one button per product type in PanelCateg.
    ''' </summary>
    Private Sub ShowPanelTouch()
        ' Visible is set before FillPanelItems is called below, so its check on PanelTouch.Visible
        ' does not call back into this routine.
        PanelTouch.Visible = True
        PanelTouch.BringToFront()
        ' The grid shrinks to end 2 pixels left of the touch panel.
        grdDetails.Width = PanelTouch.Left - grdDetails.Left - 2

        Dim DAType As New SqlDataAdapter
        Dim DTType As New DataTable
        With DAType
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT TypeNo AS No, TypeName AS Name FROM Type ORDER BY TypeName "
            Try
                .Fill(DTType)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' Old category buttons are cleared first so each call does not add a second set.
        PanelCateg.Controls.Clear()
        AddTouchButtons(PanelCateg, DTType, "Categ")
        ' Parent 0 also fills PanelItems with the product types; the panel's Tag carries the kind
        ' of order.
        FillPanelItems(CStr(PanelItems.Tag), 0)
    End Sub

    ''' <summary>
    ''' Fills PanelItems with the products of type intParent, or with the product types when it
    ''' is 0. strKind (Tables, Delivery) is the kind of order the panel serves.
    ''' </summary>
    Private Sub FillPanelItems(ByVal strKind As String, ByVal intParent As Integer)
        Dim DAItems As New SqlDataAdapter
        Dim DTItems As New DataTable
        With DAItems
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' Parent 0 lists product types whose buttons open their products; any other value
            ' lists the products of that type.
            If intParent = 0 Then
                .SelectCommand.CommandText = "SELECT TypeNo AS No, TypeName AS Name FROM Type ORDER BY TypeName "
            Else
                .SelectCommand.CommandText = "SELECT ProdNumber AS No, ProdName AS Name FROM Stock WHERE ProdType = @ProdType ORDER BY ProdName "
                .SelectCommand.Parameters.AddWithValue("@ProdType", intParent)
            End If
            Try
                .Fill(DTItems)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' The settlement panel lives on PanelItems too and stays.
        For i As Integer = PanelItems.Controls.Count - 1 To 0 Step -1
            ' The loop runs backwards because RemoveAt shifts the later controls; only buttons are
            ' removed.
            If TypeOf PanelItems.Controls(i) Is Button Then PanelItems.Controls.RemoveAt(i)
        Next
        If intParent = 0 Then
            AddTouchButtons(PanelItems, DTItems, "Categ")
        Else
            AddTouchButtons(PanelItems, DTItems, "Item")
        End If
        If PanelTouch.Visible = False Then ShowPanelTouch()
    End Sub

    Private Sub AddTouchButtons(ByVal pnl As Panel, ByVal dtButtons As DataTable, ByVal strKind As String)
        ' Buttons of 80 by 60 are laid out left to right with a 1-pixel gap and wrap when the next
        ' would pass the panel's width. On a 250-wide panel they go at x 0, 81 and 162; the fourth
        ' would end at 323, so it starts a new row at y 61.
        Dim intNextX As Integer = 0, intNextY As Integer = 0
        Dim intBtnWidth As Integer = 80, intBtnHeight As Integer = 60
        Dim btn As Button
        For intX As Integer = 0 To dtButtons.Rows.Count - 1
            If intNextX + intBtnWidth > pnl.Width Then
                intNextX = 0
                intNextY += intBtnHeight + 1
            End If
            btn = New Button
            With btn
                .Text = dtButtons.Rows(intX).Item("Name").ToString
                ' The Tag keeps the type or product number that the click handlers read back.
                .Name = "btn" & strKind & dtButtons.Rows(intX).Item("No")
                .Tag = dtButtons.Rows(intX).Item("No")
                .Location = New Point(intNextX, intNextY)
                .Size = New Size(intBtnWidth, intBtnHeight)
                .TextAlign = ContentAlignment.TopLeft
            End With
            If strKind = "Categ" Then
                AddHandler btn.Click, AddressOf btnTouchCateg_Click
            Else
                AddHandler btn.Click, AddressOf btnTouchItem_Click
            End If
            pnl.Controls.Add(btn)
            intNextX += intBtnWidth + 1
        Next
    End Sub

    Private Sub btnTouchCateg_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The category's number becomes the ProdType filter for the products shown.
        FillPanelItems(CStr(PanelItems.Tag), CInt(CType(sender, Button).Tag))
    End Sub

    ''' <summary>
    ''' A product button types its number into the entry line, as the Description cell does.
    ''' </summary>
    Private Sub btnTouchItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Buttons only act while a bill is being entered or changed, when New or Modify shows
        ' "&Save".
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            With grdDetails
                ' An empty grid first gets an entry row, so the last row always exists below.
                If .RowCount = 0 Then AddGrdDataRowNew()
                .CurrentCell = .Rows(.RowCount - 1).Cells("Description")
                .Rows(.RowCount - 1).Cells("Description").Value = CStr(CType(sender, Button).Tag)
            End With
        End If
    End Sub

#End Region

End Class

Imports System.Data.SqlClient

''' <summary>
''' Cheque picker of BankInOut, by pFormName: "AllChecks" lists received cheques not yet in a
''' bank, to deposit; "RetChecks" lists cheques deposited in BankInOut's bank account (within
''' its dates unless All is chosen), to record as returned; "ChecksReturned" lists returned
''' cheques, to deposit again. The ticked cheques become rows of BankInOut's details.
''' </summary>
Public Class AllChecks

    ''' <summary>
    ''' Built in Load and used only there, where its select command reads BankInOut's open
    ''' transaction, bank, account and dates.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    ''' <summary>
    ''' The cheques on offer. It is filled once in Load, bound to grd, and read by the select-all
    ''' box and by OK, with the bit column "Select" holding each tick.
    ''' </summary>
    Dim DT As New DataTable

    Private Sub AllChecks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strWhere As String = ""
        Select Case pFormName
            Case "AllChecks"
                lblTitle.Text = "Undeposited Checks"
                ' The left join leaves b empty when no other bank transaction holds the cheque, so
                ' it is neither deposited nor returned anywhere else.
                strWhere = " AND b.CheckId IS NULL "
            Case "RetChecks"
                lblTitle.Text = "Deposited Checks"
                ' Deposits must outnumber returns: NbIn 2 and NbRet 1 is offered, NbIn 1 and NbRet
                ' 1 is not. The EXISTS also needs a deposit into BankInOut's bank and account, and
                ' unless All is chosen its CheckDateSent must fall between the two pickers.
                strWhere = " AND COALESCE(b.NbIn,0) > COALESCE(b.NbRet,0) " & _
                           " AND EXISTS (SELECT d.CheckId FROM Checks d WHERE d.CheckId = a.CheckId AND d.TrsNo IS NOT NULL AND d.InOut = 'In' " & _
                           "             AND d.BankNo = @BankNo AND d.AccNo = @AccNo " & _
                           IIf(BankInOut.RbtnAllDate.Checked, "", " AND d.CheckDateSent >= @Date1 AND d.CheckDateSent <= @Date2 ") & ") "
            Case "ChecksReturned"
                lblTitle.Text = "Returned Checks"
                ' Returns must equal deposits and be at least one, so NbIn 1 and NbRet 1
                ' qualifies. A cheque absent from vBank fails the COALESCE test.
                strWhere = " AND COALESCE(b.NbRet,0) > 0 AND b.NbIn = b.NbRet "
        End Select

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' A received cheque is the row written without a bank transaction. vBank counts,
                ' per cheque, its deposits and its returns in the other bank transactions; this
                ' transaction's own rows are in BankInOut's grid.
                .CommandText = "WITH vBank AS (SELECT CheckId, SUM(CASE WHEN InOut = 'In' THEN 1 ELSE 0 END) AS NbIn, " & _
                               "                      SUM(CASE WHEN InOut <> 'In' AND CheckReturn = 1 THEN 1 ELSE 0 END) AS NbRet " & _
                               "               FROM Checks " & _
                               "               WHERE CheckId <> 0 AND TrsNo IS NOT NULL AND TrsYear IS NOT NULL " & _
                               "                 AND NOT (TrsNo = @TrsNo AND TrsYear = @TrsYear) " & _
                               "               GROUP BY CheckId) " & _
                               "SELECT CONVERT(bit,0) AS 'Select', a.CheckId, a.CheckNo AS 'Check Nbr', a.CheckDate AS 'Check Date', a.ToOrder AS Name, " & _
                               "       a.BankName AS Bank, a.Amount, c.CurrSymb AS Curr, a.Currency AS CurrNo " & _
                               "FROM   Checks a LEFT OUTER JOIN vBank b ON a.CheckId = b.CheckId " & _
                               "       LEFT OUTER JOIN Currencys c ON a.Currency = c.CurrNo " & _
                               "WHERE  a.CheckId <> 0 AND a.CheckNo IS NOT NULL AND a.TrsNo IS NULL AND a.InOut = 'In' " & strWhere & _
                               "ORDER BY a.CheckDate "
                ' All six parameters are added for every mode, though bank, account and dates are
                ' used only in RetChecks. @TrsNo and @TrsYear carry the text of BankInOut's boxes,
                ' and the BankNo and AccNo columns are read from the selected combo rows.
                With .Parameters
                    .AddWithValue("@TrsNo", BankInOut.txtInvNo.Text)
                    .AddWithValue("@TrsYear", BankInOut.txtInvYear.Text)
                    .AddWithValue("@BankNo", BankInOut.cboBank.SelectedItem("BankNo"))
                    .AddWithValue("@AccNo", BankInOut.cboAccount.SelectedItem("AccNo"))
                    .AddWithValue("@Date1", BankInOut.DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", BankInOut.DateTimePicker2.Value.Date)
                End With
            End With
            Try
                ' A database error is shown in a message box rather than raised.
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' Cheques already among BankInOut's rows are not offered twice.
        For Each row As DataGridViewRow In BankInOut.grdDetails.Rows
            ' DT.Select returns an array, so removing its rows does not disturb the loop. For
            ' example, a grid row with CheckId 15 drops the cheque whose CheckId is 15.
            For Each dr As DataRow In DT.Select("CheckId = " & CInt(row.Cells("CheckId").Value))
                DT.Rows.Remove(dr)
            Next
        Next

        With grd
            .DataSource = DT
            For Each col As DataGridViewColumn In .Columns
                ' Everything is locked except the tick column. CheckId and CurrNo stay hidden, but
                ' OK still needs them.
                col.ReadOnly = True
            Next
            .Columns("Select").ReadOnly = False
            .Columns("Select").HeaderText = ""
            .Columns("Select").FillWeight = 20
            .Columns("CheckId").Visible = False
            .Columns("CurrNo").Visible = False
            .Columns("Check Date").DefaultCellStyle.Format = "dd/MM/yyyy"
            With .Columns("Amount")
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Curr").FillWeight = 40
        End With
        ' The count is taken after cheques already in BankInOut were removed.
        lblTotItems.Text = "Total Items: " & DT.Rows.Count.ToString("n0")
    End Sub

    Private Sub grd_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.CurrentCellDirtyStateChanged
        ' Commits a checkbox click at once, so the row's Select value changes without leaving the
        ' cell.
        If grd.IsCurrentCellDirty Then grd.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub ckSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSelectAll.CheckedChanged
        ' Sets every row, so unticking the box clears all ticks.
        For Each dr As DataRow In DT.Rows
            dr("Select") = ckSelectAll.Checked
        Next
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The ticks typed last are committed to the table before it is read.
        grd.EndEdit()
        Me.BindingContext(DT).EndCurrentEdit()
        ' Defaults are for AllChecks. RetChecks writes Out rows with CheckReturn 1, which vBank
        ' counts in NbRet. ChecksReturned writes In rows, counted in NbIn, flagged CheckReturn 1.
        Dim strOperation As String = "Deposit", strInOut As String = "In", intCheckReturn As Integer = 0
        Dim strFrom As String = "Undeposited Checks"
        If pFormName = "RetChecks" Then
            strOperation = "Return" : strInOut = "Out" : intCheckReturn = 1 : strFrom = "Returned Checks"
        ElseIf pFormName = "ChecksReturned" Then
            intCheckReturn = 1 : strFrom = "Returned Checks"
        End If

        ' The rate shown for BankInOut's account, which divides every cheque's rate below.
        Dim decAccRate As Decimal = CDec(BankInOut.lblAccRate.Text)
        ' Rows come in DT's CheckDate order, and the brackets quote the column name.
        For Each dr As DataRow In DT.Select("[Select] = True")
            ' Example: Amount 1000, decRate 1500 and decAccRate 1 give 1,500,000.00. Rounding to
            ' "n2" and parsing back keeps two decimals, so 100 * (1/1500) gives 0.07.
            Dim decRate As Decimal = SelectLastRate(dr("CurrNo"))
            ' The cheque is converted into the account currency as amount * (cheque rate /
            ' account rate), as Cheque does for a new cheque.
            BankInOut.AddNewRowToGrdDetails(strOperation, "Check", CDec((CDec(dr("Amount")) * (decRate / decAccRate)).ToString("n2")), _
                                            BankInOut.lblAccCurrSymb.Text, decAccRate, CInt(BankInOut.lblAccCurrNo.Text), _
                                            CDec(dr("Amount")), IIf(IsDBNull(dr("Curr")), "", dr("Curr")), decRate, dr("CurrNo"), 0, 0, strFrom, _
                                            IIf(IsDBNull(dr("Name")), "", dr("Name")), dr("CheckId"), strInOut, intCheckReturn, dr("Check Nbr").ToString, 0, _
                                            IIf(IsDBNull(dr("Bank")), "", dr("Bank")), dr("Check Date"), BankInOut.txtDateValue.Value.Date)
        Next
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

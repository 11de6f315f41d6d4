Imports MultiLibrary.AlvetraClass

Partial Public Class Expenses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts the expense to the journal, only when character 91 of the current config is "1", as
    ''' Configure's "Save all as Journal" posts every expense: JnvType 9, JnvRef "209" &amp; the
    ''' last two digits of ExpYear &amp; ExpNo. The expense lines (ExpDetails) are debited, or, for
    ''' a client, employee or partner expense that has no lines, the person's account (AccRef
    ''' "2", "3" or "6" &amp; SelectNo) takes the total; the VAT goes to the AccConfig TrsNo 10
    ''' account, and the settlements are credited. Posting again replaces the entry; with
    ''' pDeleteJnv the entry is only removed.
    ''' </summary>
    Public Sub SaveInvAsJournal(ByVal strInvNo As Integer, ByVal strInvYear As Integer, ByVal intCategNo As Integer, _
                                Optional ByVal pDeleteJnv As Boolean = False)
        ' The config string must reach index 91. With Option Strict off, the one-character string
        ' is compared to the number 1 numerically: "1" posts, any other digit skips the whole
        ' method, and a non-numeric character throws.
        If pCurrentConfig.Substring(91, 1) = 1 Then
            Dim SqlCmd As New SqlClient.SqlCommand
            With SqlCmd
                .Connection = objConn
                ' Both DELETEs run first, so posting again replaces the entry. For example,
                ' ExpYear 2023 and ExpNo 45 give '2'+'0'+'9'+'23'+'45', which is JnvRef 2092345.
                ' Each line keeps a positive amount and changes side by sign: a detail of -30
                ' becomes TypeNo 2 with 30. Settlements take the opposite side, summed per type,
                ' account, currency and rate, and types 2 and 3 are not posted. Lines with amount
                ' 0 or a NULL AccId are dropped, so an unmatched person, or no TrsNo 10 row,
                ' leaves that line out. Id numbers TypeNo 1 lines before TypeNo 2 lines.
                .CommandText = "DECLARE @JnvRef bigint " & _
                               "DECLARE @JnvType int " & _
                               "DECLARE @TaxAccIdCom int " & _
                               "DECLARE @PartCreditAccId int " & _
                               "SET @JnvType = 9 " & _
                               "SET @JnvRef = CONVERT(bigint, '2'+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(@ExpYear)),3,2)+LTRIM(STR(@ExpNo))) " & _
                               "SELECT @TaxAccIdCom = COALESCE(DebitAccId,0) FROM AccConfig WHERE TrsNo = 10 " & _
                               "SELECT @PartCreditAccId = CreditAccId FROM AccConfig WHERE TrsNo = 21 " & _
                               "DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
                               "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef " & _
                               "IF @Delete = 0 " & _
                               "BEGIN " & _
                               "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) " & _
                               "SELECT ExpNo, ExpYear, MONTH(ExpDate), ExpDate, @JnvType, ExpRef, NULL, ExpCurrency, ExpLowRate, 1, @JnvRef " & _
                               "FROM ExpTitle WHERE ExpNo = @ExpNo AND ExpYear = @ExpYear; " & _
                               "WITH vDetails AS ( " & _
                               "   SELECT ExpNo AS JnvNo, ExpYear AS JnvYear, AccId, (CASE WHEN Amount < 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, " & _
                               "          (CASE WHEN Amount < 0 THEN (Amount-(Amount*2)) ELSE Amount END) AS Amount, CurrNo AS AmountCurr, LowRate AS AmountRate " & _
                               "   FROM ExpDetails " & _
                               "   WHERE InvTypeNo = 1 AND ExpNo = @ExpNo AND ExpYear = @ExpYear AND @CategNo IN (1,3) " & _
                               " UNION ALL " & _
                               "   SELECT a.ExpNo, a.ExpYear, b.AccId, (CASE WHEN a.ExpTotal < 0 THEN 2 ELSE 1 END), a.SelectName, " & _
                               "          (CASE WHEN a.ExpTotal < 0 THEN (a.ExpTotal-(a.ExpTotal*2)) ELSE a.ExpTotal END), a.ExpCurrency, a.ExpLowRate " & _
                               "   FROM ExpTitle a LEFT OUTER JOIN ChartAcc b ON b.AccRef = CONVERT(bigint, LTRIM(STR(@AccRefType))+LTRIM(STR(a.SelectNo))) " & _
                               "   WHERE a.ExpNo = @ExpNo AND a.ExpYear = @ExpYear AND @CategNo NOT IN (1,3) " & _
                               " UNION ALL " & _
                               "   SELECT ExpNo, ExpYear, @TaxAccIdCom, (CASE WHEN ExpTotalVat < 0 THEN 2 ELSE 1 END), SelectName, " & _
                               "          (CASE WHEN ExpTotalVat < 0 THEN (ExpTotalVat-(ExpTotalVat*2)) ELSE ExpTotalVat END), ExpCurrency, ExpLowRate " & _
                               "   FROM ExpTitle WHERE ExpNo = @ExpNo AND ExpYear = @ExpYear " & _
                               " UNION ALL " & _
                               "   SELECT a.ExpNo, a.ExpYear, " & _
                               "          (CASE WHEN a.Type = 1 " & _
                               "                THEN (CASE WHEN a.PartNo = 0 THEN COALESCE(c.AccIdPay,0) ELSE COALESCE(d.AccId,@PartCreditAccId) END) " & _
                               "                WHEN a.Type = 5 THEN COALESCE(f.AccId,0) " & _
                               "                ELSE COALESCE(c.AccIdPay,0) " & _
                               "           END), " & _
                               "          (CASE WHEN CONVERT(decimal(18,2),SUM(a.Amount)) < 0 THEN 1 ELSE 2 END), " & _
                               "          (CASE WHEN a.Type = 5 AND e.CheckId <> 0 AND e.CheckNo IS NULL THEN 'Account' ELSE c.TypeName END), " & _
                               "          CONVERT(decimal(18,2), (CASE WHEN SUM(a.Amount) < 0 THEN (SUM(a.Amount)-(SUM(a.Amount)*2)) ELSE SUM(a.Amount) END)), " & _
                               "          a.CurrNo, a.Rate " & _
                               "   FROM   ExpSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                               "                     LEFT OUTER JOIN ChartAcc d ON LTRIM(STR(6))+LTRIM(STR(a.PartNo)) = d.AccRef " & _
                               "                     LEFT OUTER JOIN Checks e ON a.CheckId = e.CheckId AND e.CheckId <> 0 AND e.TrsNo IS NULL AND e.TrsYear IS NULL " & _
                               "                     LEFT OUTER JOIN ChartAcc f ON LTRIM(STR(5))+LTRIM(STR(e.BankNo))+LTRIM(STR(e.AccNo)) = f.AccRef " & _
                               "   WHERE a.Type NOT IN (2,3) AND a.ExpNo = @ExpNo AND a.ExpYear = @ExpYear " & _
                               "   GROUP BY a.ExpNo, a.ExpYear, a.Type, c.AccIdPay, a.CurrNo, a.Rate, c.TypeName, d.AccId, f.AccId, a.PartNo, e.CheckId, e.CheckNo) " & _
                               "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) " & _
                               "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, @JnvRef, (Amount*AmountRate) AS Exchange " & _
                               "FROM vDetails " & _
                               "WHERE Amount <> 0 AND AccId IS NOT NULL " & _
                               "END "
                With .Parameters
                    .AddWithValue("@ExpNo", strInvNo)
                    .AddWithValue("@ExpYear", strInvYear)
                    ' @CategNo 1 or 3 posts the ExpDetails rows with InvTypeNo 1. Any other value
                    ' posts ExpTotal to the ChartAcc whose AccRef is @AccRefType followed by
                    ' SelectNo: category 5 with SelectNo 12 gives AccRef 312.
                    .AddWithValue("@CategNo", intCategNo)
                    ' The account reference of the person paid: 2 clients, 3 employees, 6 partners.
                    .AddWithValue("@AccRefType", IIf(intCategNo = 4, 2, IIf(intCategNo = 5, 3, 6)))
                    .AddWithValue("@Delete", pDeleteJnv)
                End With
                ' Open throws if the shared objConn is already open, so every path that uses it
                ' must close it again.
                objConn.Open()
                ' The batch runs in one transaction: without the commit, closing the connection
                ' rolls it back.
                .Transaction = objConn.BeginTransaction()
                Try
                    .ExecuteNonQuery()
                    .Transaction.Commit()
                Catch Excpt As SqlClient.SqlException
                    ' Only SqlException is caught here, and the message shows the expense as
                    ' number/year. Any other exception leaves the method before the Close below.
                    MsgBox("Error in Expenses " & strInvNo & "/" & strInvYear & ": " & vbCrLf & Excpt.Message)
                End Try
                objConn.Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills the remarks dialog for this expense: select type and number 0, document type
    ''' pConstExpense, and the number and year taken from the text boxes.
    ''' </summary>
    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            .intSelectTypeNo = 0
            .intSelectNo = 0
            .intInvTypeNo = pConstExpense
            .intInvNo = txtExpNo.Text
            .intInvYear = txtExpYear.Text
        End With
        ' ShowDialog blocks until the dialog closes. Dispose then releases it, and its fields are
        ' set again on each click.
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

End Class

Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Web
Imports MultiLibrary

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the journal entry for one bill, chosen by number, year and blnIsCreditNote. With
    ''' pDeleteJnv True, the existing entry is removed and nothing new is written.
    ''' </summary>
    Public Sub SaveInvAsJournal(ByVal strInvNo As Integer, ByVal strInvYear As Integer, Optional ByVal pDeleteJnv As Boolean = False)
        ' The entry is posted only when character index 91 of pCurrentConfig is 1; otherwise the
        ' method does nothing. pCurrentConfig must have at least 92 characters, or Substring
        ' throws.
        If AlvetraClass.pCurrentConfig.Substring(91, 1) = 1.0 Then
            ' A new connection is built from AlvetraClass.objConnConnString on each call. It is
            ' opened only after the command and its parameters are ready, and the Finally block
            ' below closes it whether the batch commits or fails.
            Dim cn As New SqlConnection(AlvetraClass.objConnConnString)
            ' vDetails builds the candidate lines. The amount without VAT
            ' (BillTotal-BillTotalWithVat) and BillTotalWithVat each go on a sale account.
            ' BillTotalVat goes on the client's tax account: AccConfig TrsNo 11 for ClientNo 1,
            ' otherwise the ChartAcc row whose AccRef is 8 followed by ClientNo. BillSettl gives
            ' one line per settlement group, leaving out types 2 and 3. Each vBillCost total
            ' appears twice, with opposite TypeNo, on its two cost accounts. Amounts are stored as
            ' positive values; a negative value flips the line's TypeNo instead.
            Dim cmd As New SqlCommand
            ' @JnvRef is built as text, then converted to bigint: the digit 2, a 0, the journal
            ' type, the last two digits of BillYear, then BillNo. The type is 2 when ClientNo is
            ' 1, otherwise 4 when BillTotal+BillTotalVat is negative and 3 when it is not. For
            ' BillNo 57, a BillYear ending in 24, ClientNo 5 and a positive total, the text is 2,
            ' 0, 3, 24, 57, giving 2032457. The same expression is repeated in the title insert
            ' and in every detail branch, so all copies must change together.
            With cmd
                ' vDetailSum nets each currency and rate group as the type 1 total minus the type
                ' 2 total, both in Amount*AmountRate. When that nonzero difference lies between
                ' -0.02 and 0.02, vDetails2 adds a 'Discount' line on @DiscountDiffAccId with its
                ' absolute value, on the side that offsets it. For example, type 1 totalling
                ' 100.00 against type 2 totalling 100.01 gives -0.01, so a type 1 line of 0.01 is
                ' added. A larger difference gets no such line. Lines with a zero Amount or a NULL
                ' AccId, as when an AccConfig or ChartAcc row is missing, are left out without
                ' error. Id numbers the inserted lines in TypeNo order, type 1 first.
                .Connection = cn
                ' One batch runs in a fixed order: look up the account ids, work out @JnvRef,
                ' delete the old title, insert the new title, delete the old details, then insert
                ' the new details. Deleting before inserting means posting the same bill again
                ' replaces its entry instead of adding a second one.
                .CommandText = "DECLARE @CreditNonTaxAccId int " & _
            "DECLARE @CreditTaxAccId int " & _
            "DECLARE @CreditNonTaxAccIdClient int " & _
            "DECLARE @CreditTaxAccIdClient int " & _
            "DECLARE @DebitCostAccIdNonTaxable int " & _
            "DECLARE @CreditCostAccIdNonTaxable int " & _
            "DECLARE @DebitCostAccIdTaxable int " & _
            "DECLARE @CreditCostAccIdTaxable int " & _
            "DECLARE @DiscountDiffAccId int " & _
            "DECLARE @JnvRef bigint " & _
            "  " & _
            "SELECT @CreditNonTaxAccId = CreditAccId FROM AccConfig WHERE TrsNo = 9 " & _
            "SELECT @CreditTaxAccId = CreditAccId FROM AccConfig WHERE TrsNo = 10 " & _
            "SELECT @CreditNonTaxAccIdClient = CreditAccId FROM AccConfig WHERE TrsNo = 12 " & _
            "SELECT @CreditTaxAccIdClient = CreditAccId FROM AccConfig WHERE TrsNo = 13 " & _
            "SELECT @DebitCostAccIdNonTaxable = DebitAccId, @CreditCostAccIdNonTaxable = CreditAccId FROM AccConfig WHERE TrsNo = 6 " & _
            "SELECT @DebitCostAccIdTaxable = DebitAccId, @CreditCostAccIdTaxable = CreditAccId FROM AccConfig WHERE TrsNo = 7 " & _
            "SELECT @DiscountDiffAccId = AccId FROM SettlType WHERE TypeNo = 4 " & _
            "SELECT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN ClientNo = 1 THEN 2 ELSE (CASE WHEN (BillTotal+BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) " & _
            "FROM BillTitle WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn " & _
            " " & _
            "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) " & _
            "BEGIN " & _
            "DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
            "END; " & _
            " " & IIf(pDeleteJnv = False, "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) ", " ") & _
            "SELECT BillNo AS JnvNo, BillYear AS JnvYear, MONTH(BillDate) AS JnvMonth, BillDate AS JnvDate, " & _
            "       (CASE WHEN ClientNo = 1 THEN 2 ELSE (CASE WHEN (BillTotal+BillTotalVat) < 0 THEN 4 ELSE 3 END) END) AS JnvType, BillRef AS JnvReference, " & _
            "       NULL AS JnvRemark, BillCurrency AS JnvCurrNo, BillLowRate AS JnvRate, 1 AS Posted, " & _
            "       CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN ClientNo = 1 THEN 2 ELSE (CASE WHEN (BillTotal+BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef " & _
            "FROM BillTitle " & _
            "WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn " & _
            " " & _
            "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef) " & _
            "BEGIN " & _
            "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef  " & _
            "END;  " & _
            "                   " & _
            ";WITH vClientsAccId AS (  " & _
            "SELECT 1 AS ClientNo, CreditAccId AS TaxAccId FROM AccConfig WHERE TrsNo = 11  " & _
            "UNION ALL  " & _
            "SELECT ClientNo, AccId AS TaxAccId FROM ChartAcc a INNER JOIN Clients b ON a.AccRef = CONVERT(bigint,LTRIM(STR(8))+LTRIM(STR(b.ClientNo)))),  " & _
            "  " & _
            "vBillCost AS (   " & _
            "SELECT BillNo, BillYear, IsReturn,   " & _
            "       SUM(CASE WHEN VAT = 0 THEN (Quantity*Cost) ELSE 0.00 END) AS TotalCostNonTaxable,    " & _
            "       SUM(CASE WHEN VAT = 0 THEN 0.00 ELSE (Quantity*Cost) END) AS TotalCostTaxable   " & _
            "FROM BillDetails  " & _
            "WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn  " & _
            "GROUP BY BillNo, BillYear, IsReturn),   " & _
            "   " & _
            " vDetails AS (   " & _
            "   SELECT BillNo AS JnvNo, BillYear AS JnvYear, BillDate AS JnvDate, IsReturn, ClientNo,   " & _
            "          (CASE WHEN ClientNo = 1 THEN @CreditNonTaxAccId ELSE @CreditNonTaxAccIdClient END) AS AccId,   " & _
            "          (CASE WHEN (BillTotal-BillTotalWithVat) < 0 THEN 1 ELSE 2 END) AS TypeNo,   " & _
            "          '' AS AccDesc, (CASE WHEN (BillTotal-BillTotalWithVat) < 0   " & _
            "                               THEN (BillTotal-BillTotalWithVat)*-1  " & _
            "                               ELSE (BillTotal-BillTotalWithVat)   " & _
            "                          END) AS Amount,   " & _
            "          BillCurrency AS AmountCurr, BillLowRate AS AmountRate,   " & _
            "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN ClientNo = 1 THEN 2 ELSE (CASE WHEN (BillTotal+BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef   " & _
            "   FROM BillTitle   " & _
            "   WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn  " & _
            "    " & _
            " UNION ALL   " & _
            "   SELECT BillNo AS JnvNo, BillYear AS JnvYear, BillDate AS JnvDate, IsReturn, ClientNo,   " & _
            "          (CASE WHEN ClientNo = 1 THEN @CreditTaxAccId ELSE @CreditTaxAccIdClient END) AS AccId, (CASE WHEN BillTotalWithVat < 0 THEN 1 ELSE 2 END) AS TypeNo,   " & _
            "          '' AS AccDesc, (CASE WHEN BillTotalWithVat < 0   " & _
            "                               THEN (BillTotalWithVat*-1)   " & _
            "                               ELSE BillTotalWithVat   " & _
            "                          END) AS Amount,   " & _
            "          BillCurrency AS AmountCurr, BillLowRate AS AmountRate,   " & _
            "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN ClientNo = 1 THEN 2 ELSE (CASE WHEN (BillTotal+BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef   " & _
            "   FROM BillTitle   " & _
            "   WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn  " & _
            "    " & _
            " UNION ALL   " & _
            "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, BillDate AS JnvDate, a.IsReturn, a.ClientNo, b.TaxAccId AS AccId, (CASE WHEN a.BillTotalVat < 0 THEN 1 ELSE 2 END) AS TypeNo,   " & _
            "          '' AS AccDesc, (CASE WHEN a.BillTotalVat < 0 THEN (a.BillTotalVat*-1) ELSE a.BillTotalVat END) AS Amount,   " & _
            "          a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate,   " & _
            "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN a.ClientNo = 1 THEN 2 ELSE (CASE WHEN (a.BillTotal+a.BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef   " & _
            "   FROM BillTitle a LEFT OUTER JOIN vClientsAccId b ON a.ClientNo = b.ClientNo  " & _
            "   WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn  " & _
            "  " & _
            " UNION ALL   " & _
            "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, b.BillDate AS JnvDate, a.IsReturn, b.ClientNo,  " & _
            "         (CASE WHEN b.ClientNo = 1   " & _
            "               THEN c.AccId   " & _
            "               ELSE (CASE WHEN a.Type = 9   " & _
            "                          THEN d.AccId    " & _
            "                          ELSE c.AccId   " & _
            "                     END)   " & _
            "          END) AS AccId,   " & _
            "          (CASE WHEN CONVERT(decimal(18,2),SUM(a.Amount)) < 0 THEN 2 ELSE 1 END) AS TypeNo, c.TypeName AS AccDesc,   " & _
            "          CONVERT(decimal(18,2), (CASE WHEN SUM(a.Amount) < 0 THEN (SUM(a.Amount)*-1) ELSE SUM(a.Amount) END)) AS Amount,   " & _
            "          a.CurrNo AS AmountCurr, a.Rate AS AmountRate, CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN b.ClientNo = 1 THEN 2 ELSE (CASE WHEN SUM(b.BillTotal+b.BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef   " & _
            "   FROM   BillSettl a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn  " & _
            "                                   INNER JOIN SettlType c ON a.Type = c.TypeNo   " & _
            "                                   LEFT OUTER JOIN ChartAcc d ON AccRef = LTRIM(STR(2))+LTRIM(STR(b.ClientNo))   " & _
            "   WHERE a.Type NOT IN (2,3)  " & _
            "     AND b.BillNo = @BillNo AND b.BillYear = @BillYear AND b.IsReturn = @IsReturn   " & _
            "   GROUP BY a.BillNo, a.BillYear, b.BillDate, a.IsReturn, a.Type, c.AccId, a.CurrNo, a.Rate, c.TypeName, b.ClientNo, b.BillCurrency, d.AccId   " & _
            "   " & _
            " UNION ALL   " & _
            "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, a.BillDate AS JnvDate, a.IsReturn, a.ClientNo, @CreditCostAccIdNonTaxable AS AccId, (CASE WHEN (COALESCE(b.TotalCostNonTaxable,0.00)) < 0 THEN 1 ELSE 2 END) AS TypeNo,   " & _
            "          '' AS AccDesc, (CASE WHEN COALESCE(b.TotalCostNonTaxable,0.00) < 0 THEN COALESCE(b.TotalCostNonTaxable,0.00)*-1 ELSE (COALESCE(b.TotalCostNonTaxable,0.00)) END) AS Amount,   " & _
            "          a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate,   " & _
            "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN a.ClientNo = 1 THEN 2 ELSE (CASE WHEN (a.BillTotal+a.BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef   " & _
            "   FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn  " & _
            "   WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn  " & _
            " UNION ALL   " & _
            "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, a.BillDate AS JnvDate, a.IsReturn, a.ClientNo, @DebitCostAccIdNonTaxable AS AccId, (CASE WHEN COALESCE(b.TotalCostNonTaxable,0.00) < 0 THEN 2 ELSE 1 END) AS TypeNo,   " & _
            "          '' AS AccDesc, (CASE WHEN COALESCE(b.TotalCostNonTaxable,0.00) < 0 THEN COALESCE(b.TotalCostNonTaxable,0.00)*-1 ELSE COALESCE(b.TotalCostNonTaxable,0.00) END) AS Amount,   " & _
            "          a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate,   " & _
            "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN a.ClientNo = 1 THEN 2 ELSE (CASE WHEN (a.BillTotal+a.BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef   " & _
            "   FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn  " & _
            "   WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn  " & _
            "    " & _
            " UNION ALL   " & _
            "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, a.BillDate AS JnvDate, a.IsReturn, a.ClientNo, @CreditCostAccIdTaxable AS AccId, (CASE WHEN COALESCE(b.TotalCostTaxable,0.00) < 0 THEN 1 ELSE 2 END) AS TypeNo,   " & _
            "          '' AS AccDesc, (CASE WHEN COALESCE(b.TotalCostTaxable,0.00) < 0 THEN COALESCE(b.TotalCostTaxable,0.00)*-1 ELSE COALESCE(b.TotalCostTaxable,0.00) END) AS Amount,   " & _
            "          a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate,   " & _
            "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN a.ClientNo = 1 THEN 2 ELSE (CASE WHEN (a.BillTotal+a.BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef   " & _
            "   FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn  " & _
            "   WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn  " & _
            "      " & _
            " UNION ALL   " & _
            "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, a.BillDate AS JnvDate, a.IsReturn, a.ClientNo, @DebitCostAccIdTaxable AS AccId, (CASE WHEN COALESCE(b.TotalCostTaxable,0.00) < 0 THEN 2 ELSE 1 END) AS TypeNo,   " & _
            "          '' AS AccDesc, (CASE WHEN COALESCE(b.TotalCostTaxable,0.00) < 0 THEN COALESCE(b.TotalCostTaxable,0.00)*-1 ELSE COALESCE(b.TotalCostTaxable,0.00) END) AS Amount,   " & _
            "          a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate,   " & _
            "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN a.ClientNo = 1 THEN 2 ELSE (CASE WHEN (a.BillTotal+a.BillTotalVat) < 0 THEN 4 ELSE 3 END) END)))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef   " & _
            "   FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn   " & _
            "   WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn) " & _
            "      " & _
            ",vDetailSum AS (  " & _
            "SELECT JnvNo, JnvYear, JnvDate, IsReturn,  " & _
            "       SUM(CASE when TypeNo = 1 THEN (Amount*AmountRate) ELSE 0.00 END)   " & _
            "     - SUM(CASE when TypeNo = 2 THEN (Amount*AmountRate) ELSE 0.00 END) AS Amount,   " & _
            "       AmountCurr, AmountRate, JnvRef  " & _
            "FROM vDetails   " & _
            "WHERE Amount <> 0 AND AccId IS NOT NULL  " & _
            "GROUP BY JnvNo, JnvYear, JnvDate, IsReturn, AmountCurr, AmountRate, JnvRef  " & _
            "HAVING SUM(CASE when TypeNo = 1 THEN (Amount*AmountRate) ELSE 0.00 END) - SUM(CASE when TypeNo = 2 THEN (Amount*AmountRate) ELSE 0.00 END) <> 0)  " & _
            "   " & _
            ", vDetails2 AS (   " & _
            "SELECT a.JnvNo, a.JnvYear, a.JnvDate, a.IsReturn, a.ClientNo, a.AccId, a.TypeNo, a.AccDesc, a.Amount, a.AmountCurr, a.AmountRate, a.JnvRef   " & _
            "FROM vDetails a LEFT OUTER JOIN (SELECT DISTINCT JnvNo, JnvYear, IsReturn FROM vDetailSum) b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.IsReturn = b.IsReturn  " & _
            "WHERE a.Amount <> 0 AND a.AccId IS NOT NULL  " & _
            "  " & _
            "UNION ALL  " & _
            "SELECT JnvNo, JnvYear, JnvDate, IsReturn, 0 AS ClientNo, @DiscountDiffAccId AS AccId,   " & _
            "       (CASE WHEN Amount < 0 THEN 1 ELSE 2 END) AS TypeNo, 'Discount' AS AccDesc,   " & _
            "       ABS(Amount) AS Amount, AmountCurr, AmountRate, JnvRef  " & _
            "FROM vDetailSum  " & _
            "WHERE Amount >= -0.02 AND Amount <= 0.02)  " & _
            "   " & IIf(pDeleteJnv = False, "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) ", " ") & _
            "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id,   " & _
            "       JnvRef, (Amount*AmountRate) AS Exchange  " & _
            "FROM vDetails2  " & _
            "WHERE Amount <> 0  "

                ' The statements filter BillNo on this value in every branch. It is sent as a
                ' parameter, not joined into the SQL text.
                .Parameters.AddWithValue("@BillNo", strInvNo)
                ' @BillYear is compared in full in every filter; only @JnvRef cuts it to its last
                ' two digits. If no BillTitle row matches, @JnvRef stays NULL, so both deletes
                ' match nothing and every SELECT returns no rows. blnIsCreditNote, used in the
                ' next parameter, is read at this point rather than passed in, so it must already
                ' hold the right value before the call.
                .Parameters.AddWithValue("@BillYear", strInvYear)
                ' Must match BillTitle.IsReturn. Together with @BillNo and @BillYear it picks out
                ' exactly one bill in every part of the batch.
                .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)
                ' cn.Open and BeginTransaction sit outside the Try, so a failure in either reaches
                ' the caller directly, without the message box below.
                cn.Open()
                ' Every statement of the batch runs inside this one transaction, so the deletes
                ' and inserts for the title and the details take effect together or not at all.
                .Transaction = cn.BeginTransaction()
                ' Only SqlException is caught here; any other exception leaves the method once the
                ' Finally block has closed the connection.
                Try
                    ' When pDeleteJnv is True, both INSERT clauses become a space. The SELECTs
                    ' then only return rows, which ExecuteNonQuery discards, so only the deletes
                    ' take effect.
                    .ExecuteNonQuery()
                    ' Commit is reached only after ExecuteNonQuery returns without error, so a
                    ' failed insert also undoes the deletes that ran before it in the same batch.
                    .Transaction.Commit()
                Catch SQLexc As SqlException
                    ' On the journal worker's thread the error goes on to RunWorkerCompleted.
                    If Me.InvokeRequired Then Throw
                    ' On the UI thread the error is shown and then dropped. The method returns
                    ' normally, and the caller gets no sign that the entry was not written.
                    MsgBox("Error in Sale " & strInvNo & "/" & strInvYear & ": " & vbCrLf & SQLexc.Message)
                Finally
                    ' Closing without a commit rolls back the pending transaction.
                    cn.Close()
                End Try
            End With
        End If
    End Sub
End Class

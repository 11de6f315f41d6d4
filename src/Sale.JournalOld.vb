Imports System.Drawing.Printing
Imports MultiLibrary
Imports System.Data.SqlClient

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the posted journal for one invoice or return, identified by its number and year
    ''' and blnIsCreditNote.
    ''' Setting pDeleteJnv removes the journal without rebuilding it.
    ''' </summary>
    Public Sub SaveInvAsJournal_Old(ByVal strInvNo As Integer, ByVal strInvYear As Integer, Optional ByVal pDeleteJnv As Boolean = False)

        ' The journal is written only when the character at index 91 of pCurrentConfig is 1.
        ' Otherwise the method returns without touching any table.
        If pCurrentConfig.Substring(91, 1) <> 1 Then Exit Sub

        ' dt holds the one header row read here. It is used only to take IsReturn and to choose
        ' JnvType and the two AccConfig rows in VB. The batch below reads BillTitle again on its
        ' own.
        Dim da As New SqlDataAdapter
        Dim dt As New DataTable
        Dim cmd As SqlCommand
        ' These three values are set only by the fixed cases below. They are concatenated into the
        ' SQL text as plain digits rather than passed as parameters.
        Dim JnvType, CreditNonTaxAccId, CreditTaxAccId As Integer
        ' IsReturn comes from the found header row and becomes the batch's @IsReturn.
        Dim IsReturn As Boolean

        With da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' strInvNo and strInvYear are Integers. @IsReturn is bound to the form's
                ' blnIsCreditNote, so the form's mode decides whether the sale or the credit note
                ' with that number is read.
                .CommandText = "SELECT * FROM BillTitle " & _
                               "WHERE BillYear = @BillYear AND BillNo = @BillNo AND IsReturn = @IsReturn "
                .Parameters.AddWithValue("@BillNo", strInvNo)
                .Parameters.AddWithValue("@BillYear", strInvYear)
                .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)
            End With
            Try
                ' Fill opens objConn when it is closed and closes it again afterwards, so no
                ' explicit Open is needed before it.
                .Fill(dt)
            Catch ex As SqlException
                ' Only SqlException is caught. The message is shown and execution continues with
                ' whatever dt holds.
                MsgBox(ex.Message)
            End Try
        End With

        ' This is also reached when Fill failed, since the message is shown and dt stays empty.
        If dt.Rows.Count = 0 Then Exit Sub

        ' The header is looked up by number, year and blnIsCreditNote, as SaveInvAsJournal does: a
        ' sale and a return may share a number and year. IsReturn then narrows every query in the
        ' batch.
        IsReturn = dt.Rows(0)("IsReturn")
        ' Client 1 always gets journal type 2 and AccConfig rows 9 and 10. Any other client uses
        ' rows 12 and 13, with type 4 when BillTotal + BillTotalVat is negative and type 3
        ' otherwise.
        If dt.Rows(0)("ClientNo") = 1 Then
            JnvType = 2
            ' 9 and 10 are AccConfig TrsNo values. The batch reads their CreditAccId columns into
            ' @CreditNonTaxAccId and @CreditTaxAccId.
            CreditNonTaxAccId = 9
            CreditTaxAccId = 10
        Else
            CreditNonTaxAccId = 12
            CreditTaxAccId = 13
            ' The two columns come back as objects and are added through late binding. For
            ' example, BillTotal -50 and BillTotalVat -5 give -55, so type 4. Totals of 0 and 0
            ' give 0, which is not below zero, so type 3.
            If dt.Rows(0)("BillTotal") + dt.Rows(0)("BillTotalVat") < 0 Then
                JnvType = 4
            Else
                JnvType = 3
            End If
        End If

        ' The batch runs its statements in order. It declares the variables, takes @JnvRef and
        ' @JnvType2 from the header, looks up the accounts, deletes any JnvTitle row with that
        ' JnvRef and inserts the new header. It then deletes any JnvDetails rows with that JnvRef,
        ' builds the lines through vBillCost, vBillSettlWithGlobDisc, vDetails and vDetails2, and
        ' inserts them. @JnvType2 is 2 for a sale and 4 for a return and feeds only JnvRef; the
        ' header's JnvType is the VB value. The semicolon after the second END closes that
        ' statement, which T-SQL requires before WITH.
        cmd = New SqlCommand
        ' For any client other than 1, @TaxAccId is the ChartAcc account whose AccRef is "8"
        ' followed by the client number, so client 35 gives AccRef 835. For client 1 it is the
        ' CreditAccId of AccConfig row 11. Type 9 settlements of other clients use the same
        ' pattern with "2", so client 35 maps to AccRef 235. If no account matches, the variable
        ' or join stays NULL and that line is dropped by the AccId IS NOT NULL filter.
        With cmd
            ' When pDeleteJnv is True, both IIf calls yield a blank instead of the INSERT clause.
            ' Both deletes still run, while the header SELECT and the final line SELECT only
            ' return result sets that ExecuteNonQuery discards. The journal is removed and nothing
            ' is written in its place.
            .Connection = objConn
            ' JnvRef is built as text: "2", then "0", then 2 for a sale or 4 for a return, then
            ' the last two digits of BillYear, then BillNo. For example, return 57 in a year
            ' ending in 24 gives 2042457. The header and every detail line repeat this formula, so
            ' changing it in one place separates the lines from their header.
            .CommandText = "DECLARE @JnvRef bigint " & _
                           "DECLARE @JnvType int " & _
                           "DECLARE @JnvType2 int " & _
                           "DECLARE @CreditNonTaxAccId int " & _
                           "DECLARE @CreditTaxAccId int " & _
                           "DECLARE @DebitCostAccIdNonTaxable int " & _
                           "DECLARE @CreditCostAccIdNonTaxable int " & _
                           "DECLARE @DebitCostAccIdTaxable int " & _
                           "DECLARE @CreditCostAccIdTaxable int " & _
                           "DECLARE @TaxAccId int " & _
                           " " & _
                           "SET @JnvType = " & JnvType & " " & _
                           "SELECT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR((CASE WHEN IsReturn = 0 THEN 2 ELSE 4 END)))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))), " & _
                           "@JnvType2 = (CASE WHEN IsReturn = 0 THEN 2 ELSE 4 END) FROM BillTitle " & _
                           "WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn " & _
                           "SELECT @CreditNonTaxAccId = CreditAccId FROM AccConfig WHERE TrsNo = " & CreditNonTaxAccId & " " & _
                           "SELECT @CreditTaxAccId = CreditAccId FROM AccConfig WHERE TrsNo = " & CreditTaxAccId & " " & _
                           "SELECT @DebitCostAccIdNonTaxable = DebitAccId, @CreditCostAccIdNonTaxable = CreditAccId FROM AccConfig WHERE TrsNo = 6 " & _
                           "SELECT @DebitCostAccIdTaxable = DebitAccId, @CreditCostAccIdTaxable = CreditAccId FROM AccConfig WHERE TrsNo = 7 " & _
                           "IF (SELECT ClientNo FROM BillTitle WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn) <> 1 " & _
                           "   BEGIN " & _
                           "	    SELECT @TaxAccId = AccId " & _
                           "	    FROM ChartAcc " & _
                           "	    WHERE AccRef = (SELECT CONVERT(bigint,LTRIM(STR(8))+LTRIM(STR(ClientNo))) AS AccRef " & _
                           "	    				FROM BillTitle " & _
                           "		    			WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn) " & _
                           "   END " & _
                           "ELSE " & _
                           "	BEGIN " & _
                           "	    SELECT @TaxAccId = CreditAccId FROM AccConfig WHERE TrsNo = 11 " & _
                           "   END " & _
                           " " & _
                           "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) " & _
                           "BEGIN " & _
                           "DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
                           "END; " & _
                           " " & _
                           "" & IIf(pDeleteJnv = False, "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) ", " ") & _
                           "SELECT BillNo AS JnvNo, BillYear AS JnvYear, MONTH(BillDate) AS JnvMonth, BillDate AS JnvDate, @JnvType AS JnvType, BillRef AS JnvReference, " & _
                           "       NULL AS JnvRemark, BillCurrency AS JnvCurrNo, BillLowRate AS JnvRate, 1 AS Posted, " & _
                           "       CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType2))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef " & _
                           "FROM BillTitle " & _
                           "WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn " & _
                           " " & _
                           "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef) " & _
                           "BEGIN " & _
                           "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef " & _
                           "END; " & _
                           " " & _
                           "WITH vBillCost AS ( " & _
                           "SELECT BillNo, BillYear, SUM(CASE WHEN VAT = 0 THEN (Quantity*Cost) ELSE 0.00 END) AS TotalCostNonTaxable, " & _
                           " SUM(CASE WHEN VAT = 0 THEN 0.00 ELSE (Quantity*Cost) END) AS TotalCostTaxable " & _
                           "FROM BillDetails " & _
                           "WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn " & _
                           "GROUP BY BillNo, BillYear), " & _
                           " " & _
                           " vBillSettlWithGlobDisc AS ( " & _
                           "   SELECT BillNo, BillYear, Type, Amount, CurrNo, Rate FROM BillSettl WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn " & _
                           "     UNION ALL " & _
                           "   SELECT BillNo, BillYear, 4 AS Type, (BillRealTotal-(BillTotal+BillTotalVat)) AS Amount, Billcurrency AS CurrNo, BillLowRate AS Rate " & _
                           "   FROM BillTitle " & _
                           "   WHERE (BillRealTotal-(BillTotal+BillTotalVat)) <> 0 AND BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn), " & _
                           " " & _
                           " vDetails AS ( " & _
                           "   SELECT BillNo AS JnvNo, BillYear AS JnvYear, @CreditNonTaxAccId AS AccId, (CASE WHEN (BillTotal+((BillRealTotal-BillTotalWithVat)-(BillTotal+BillTotalVat))) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                           "          '' AS AccDesc, (CASE WHEN (BillTotal+((BillRealTotal-BillTotalWithVat)-(BillTotal+BillTotalVat))) < 0 " & _
                           "                               THEN ((BillTotal+((BillRealTotal-BillTotalWithVat)-(BillTotal+BillTotalVat)))-((BillTotal+((BillRealTotal-BillTotalWithVat)-(BillTotal+BillTotalVat)))*2)) " & _
                           "                               ELSE (BillTotal+((BillRealTotal-BillTotalWithVat)-(BillTotal+BillTotalVat))) " & _
                           "                          END) AS Amount, " & _
                           "          BillCurrency AS AmountCurr, BillLowRate AS AmountRate, " & _
                           "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType2))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef " & _
                           "   FROM BillTitle " & _
                           "   WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn " & _
                           " UNION ALL " & _
                           "   SELECT BillNo AS JnvNo, BillYear AS JnvYear, @CreditTaxAccId AS AccId, (CASE WHEN BillTotalWithVat < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                           "          '' AS AccDesc, (CASE WHEN BillTotalWithVat < 0 " & _
                           "                               THEN (BillTotalWithVat-(BillTotalWithVat*2)) " & _
                           "                               ELSE BillTotalWithVat " & _
                           "                          END) AS Amount, " & _
                           "          BillCurrency AS AmountCurr, BillLowRate AS AmountRate, " & _
                           "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType2))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef " & _
                           "   FROM BillTitle " & _
                           "   WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn " & _
                           " UNION ALL " & _
                           "   SELECT BillNo AS JnvNo, BillYear AS JnvYear, @TaxAccId AS AccId, (CASE WHEN BillTotalVat < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                           "          '' AS AccDesc, (CASE WHEN BillTotalVat < 0 THEN (BillTotalVat-(BillTotalVat*2)) ELSE BillTotalVat END) AS Amount, " & _
                           "          BillCurrency AS AmountCurr, BillLowRate AS AmountRate, " & _
                           "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType2))+SUBSTRING(LTRIM(STR(BillYear)),3,2)+LTRIM(STR(BillNo))) AS JnvRef " & _
                           "   FROM BillTitle " & _
                           "   WHERE BillNo = @BillNo AND BillYear = @BillYear AND IsReturn = @IsReturn " & _
                           " UNION ALL " & _
                           "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, " & _
                           "         (CASE WHEN b.ClientNo = 1 " & _
                           "               THEN c.AccId " & _
                           "               ELSE (CASE WHEN a.Type = 9 " & _
                           "                          THEN d.AccId  " & _
                           "                          ELSE c.AccId " & _
                           "                     END) " & _
                           "          END) AS AccId, " & _
                           "          (CASE WHEN CONVERT(decimal(18,2),SUM(a.Amount)) < 0 THEN 2 ELSE 1 END) AS TypeNo, c.TypeName AS AccDesc, " & _
                           "          CONVERT(decimal(18,2), (CASE WHEN SUM(a.Amount) < 0 THEN (SUM(a.Amount)-(SUM(a.Amount)*2)) ELSE SUM(a.Amount) END)) AS Amount, " & _
                           "          a.CurrNo AS AmountCurr, a.Rate AS AmountRate, CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType2))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef " & _
                           "   FROM   vBillSettlWithGlobDisc a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                           "                                   INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                           "                                   LEFT OUTER JOIN ChartAcc d ON AccRef = LTRIM(STR(2))+LTRIM(STR(b.ClientNo)) " & _
                           "   WHERE a.Type NOT IN (2,3) AND a.BillNo = @BillNo AND a.BillYear = @BillYear AND b.IsReturn = @IsReturn " & _
                           "   GROUP BY a.BillNo, a.BillYear, a.Type, c.AccId, a.CurrNo, a.Rate, c.TypeName, b.ClientNo, b.BillCurrency, d.AccId " & _
                           " " & _
                           " UNION ALL " & _
                           "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, @CreditCostAccIdNonTaxable AS AccId, (CASE WHEN (COALESCE(b.TotalCostNonTaxable,0.00)) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                           "          '' AS AccDesc, (CASE WHEN (COALESCE(b.TotalCostNonTaxable,0.00)) < 0 THEN ((COALESCE(b.TotalCostNonTaxable,0.00))-((COALESCE(b.TotalCostNonTaxable,0.00))*2)) ELSE (COALESCE(b.TotalCostNonTaxable,0.00)) END) AS Amount, " & _
                           "          a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate, " & _
                           "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType2))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef " & _
                           "   FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                           "   WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn " & _
                           " UNION ALL " & _
                           "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, @DebitCostAccIdNonTaxable AS AccId, (CASE WHEN (COALESCE(b.TotalCostNonTaxable,0.00)) < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                           "          '' AS AccDesc, (CASE WHEN (COALESCE(b.TotalCostNonTaxable,0.00)) < 0 THEN ((COALESCE(b.TotalCostNonTaxable,0.00))-((COALESCE(b.TotalCostNonTaxable,0.00))*2)) ELSE (COALESCE(b.TotalCostNonTaxable,0.00)) END) AS Amount, " & _
                           "          a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate, " & _
                           "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType2))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef " & _
                           "   FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                           "   WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn " & _
                           " " & _
                           " UNION ALL " & _
                           "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, @CreditCostAccIdTaxable AS AccId, (CASE WHEN (COALESCE(b.TotalCostTaxable,0.00)) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                           "          '' AS AccDesc, (CASE WHEN (COALESCE(b.TotalCostTaxable,0.00)) < 0 THEN ((COALESCE(b.TotalCostTaxable,0.00))-((COALESCE(b.TotalCostTaxable,0.00))*2)) ELSE (COALESCE(b.TotalCostTaxable,0.00)) END) AS Amount, " & _
                           "          a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate, " & _
                           "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType2))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef " & _
                           "   FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                           "   WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn " & _
                           " UNION ALL " & _
                           "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, @DebitCostAccIdTaxable AS AccId, (CASE WHEN (COALESCE(b.TotalCostTaxable,0.00)) < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                           "          '' AS AccDesc, (CASE WHEN (COALESCE(b.TotalCostTaxable,0.00)) < 0 THEN ((COALESCE(b.TotalCostTaxable,0.00))-((COALESCE(b.TotalCostTaxable,0.00))*2)) ELSE (COALESCE(b.TotalCostTaxable,0.00)) END) AS Amount, " & _
                           "          a.BillCurrency AS AmountCurr, a.BillLowRate AS AmountRate, " & _
                           "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType2))+SUBSTRING(LTRIM(STR(a.BillYear)),3,2)+LTRIM(STR(a.BillNo))) AS JnvRef " & _
                           "   FROM BillTitle a LEFT OUTER JOIN vBillCost b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                           "   WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn) " & _
                           " " & _
                           ", vDetails2 AS ( " & _
                           "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount + " & _
                           "       (CASE WHEN (SELECT sum(CASE when TypeNo = 1 THEN (Amount*AmountRate) END) - sum(CASE when TypeNo = 2 THEN (Amount*AmountRate) END) FROM vDetails WHERE Amount <> 0 AND AccId IS NOT NULL) <> 0.00 AND AccId = @TaxAccId " & _
                           "             THEN (SELECT sum(CASE when TypeNo = 1 THEN (Amount*AmountRate) END) - sum(CASE when TypeNo = 2 THEN (Amount*AmountRate) END) FROM vDetails WHERE Amount <> 0 AND AccId IS NOT NULL) ELSE 0.00 END) AS Amount, " & _
                           "                   AmountCurr, AmountRate, JnvRef " & _
                           "FROM vDetails " & _
                           "WHERE Amount <> 0 AND AccId IS NOT NULL)" & _
                           " " & _
                           "" & IIf(pDeleteJnv = False, "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) ", " ") & _
                           "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange " & _
                           "FROM vDetails2 " & _
                           "WHERE Amount <> 0 AND AccId IS NOT NULL "
            ' The three parameters are bound once, and every subquery of the batch filters on
            ' them, so all header and line queries select the same bill. vBillCost splits
            ' Quantity*Cost by VAT: lines of 2 x 10 at VAT 0 and 1 x 30 at VAT 11 give
            ' TotalCostNonTaxable 20 and TotalCostTaxable 30. A bill with no lines leaves the LEFT
            ' JOIN empty, COALESCE turns both totals into 0, and the four cost lines are then
            ' dropped as zero amounts.
            .Parameters.AddWithValue("@BillNo", strInvNo)
            ' vBillSettlWithGlobDisc adds to the BillSettl rows a type 4 row holding BillRealTotal
            ' - (BillTotal + BillTotalVat) when that is not zero; a real total of 100 against 90 +
            ' 9 gives a row of 1. Settlement types 2 and 3 never reach the journal. Type 9 for a
            ' client other than 1 goes to the client's ChartAcc account, and every other type goes
            ' to SettlType.AccId. The amounts are summed per type, currency and rate and rounded
            ' to two decimals.
            .Parameters.AddWithValue("@BillYear", strInvYear)
            ' @IsReturn is bound from the header row rather than from blnIsCreditNote. Since that
            ' row was found with blnIsCreditNote, the two hold the same value.
            .Parameters.AddWithValue("@IsReturn", IsReturn)

            ' Open throws if objConn is already open, so the connection must be closed on entry.
            ' Fill above opens and closes it by itself.
            objConn.Open()
            ' Each line keeps a positive Amount and carries its side in TypeNo: a negative value v
            ' becomes v - 2v, that is -v, so -30 becomes 30. Revenue, tax and cost-credit lines
            ' are TypeNo 2 when not negative and 1 when negative; settlement and cost-debit lines
            ' take the reverse, so each cost total yields one line on each side. The first revenue
            ' line is BillTotal + ((BillRealTotal - BillTotalWithVat) - (BillTotal +
            ' BillTotalVat)): values 100, 110, 50 and 5 give 100 + (60 - 105) = 55.
            Try
                ' vDetails2 takes the TypeNo 1 total of Amount*AmountRate minus the TypeNo 2 total
                ' over the kept lines. When that is not zero, it adds the difference to the Amount
                ' of the line posted to @TaxAccId; at rate 1, debits of 110.00 against credits of
                ' 109.99 turn a VAT line of 9.99 into 10.00. If one side has no lines, its SUM is
                ' NULL, the test fails and nothing is added. Id numbers lines by TypeNo, so TypeNo
                ' 1 comes first; Exchange is Amount*AmountRate.
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' A failure is shown to the user and not raised, so the caller cannot tell that
                ' the journal was not written.
                MsgBox("Error in Sale " & strInvNo & "/" & strInvYear & ": " & vbCrLf & ex.Message)
            End Try
            ' Close follows the Try block, so the connection is closed again after a SqlException
            ' has been shown.
            objConn.Close()
        End With

    End Sub

    ''' <summary>
    ''' KeyData includes modifier keys, so Shift+Enter or Ctrl+Enter does not equal Keys.Return and
    ''' leaves focus where it is.
    ''' </summary>
    Private Sub txtGlobalDisc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGlobalDisc.KeyDown
        ' Enter in the discount field moves focus straight to the total.
        If e.KeyData = Keys.Return Then
            txtTotalTTC.Focus()
        End If
    End Sub

End Class

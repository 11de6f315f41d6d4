Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.ControlChars
Imports System.Data.SqlClient
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass

Partial Public Class Returns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts the journal entry for return strInvNo of year strInvYear. When pDeleteJnv is True it
    ''' only removes any existing entry for that return.
    ''' </summary>
    Sub SaveInvAsJournal(ByVal strInvNo As Integer, ByVal strInvYear As Integer, Optional ByVal pDeleteJnv As Boolean = False)

        ' Posting is switched on only when the character at index 91 of pCurrentConfig is 1.
        ' Otherwise nothing runs, not even the removal asked for by pDeleteJnv. pCurrentConfig
        ' must be at least 92 characters long, or Substring throws.
        If pCurrentConfig.Substring(91, 1) = 1 Then
            ' The whole posting is sent as one batch in a single command, so clearing and writing
            ' the journal take one round trip and share the transaction begun below.
            Dim objCmd As New SqlClient.SqlCommand
            ' The batch first resolves the accounts. Next it deletes any JnvTitle and JnvDetails
            ' rows carrying this return's JnvRef. Only then does it insert a new title and its
            ' detail lines. Reposting a return therefore replaces its entry rather than
            ' duplicating it. If no RetTitle row matches, @JnvRef stays NULL, the deletes match
            ' nothing and the inserts add no rows.
            With objCmd
                ' Account ids come from AccConfig rows TrsNo 1, 2, 4 and 5, with the column names
                ' taken as they stand. When AccDetails is set, @DebitAccId is replaced by the
                ' ChartAcc account whose AccRef is 1 followed by SupNo, so SupNo 12 gives 112.
                ' @TaxAccId is always looked up by 7 followed by SupNo, giving 712. A lookup that
                ' finds no row leaves its variable NULL, and the closing AccId IS NOT NULL filter
                ' then drops that line. Lines whose Amount is 0 are dropped too.
                .Connection = objConn
                ' JnvRef joins "2", "0", JnvType 7, the last two digits of RetYear and then RetNo,
                ' so RetNo 45 of 2023 gives 2072345. The title and every detail line rebuild it
                ' the same way, so all copies must stay in step.
                .CommandText = "DECLARE @JnvRef bigint " & _
                " DECLARE @JnvType int " & _
                " DECLARE @DebitAccId int " & _
                " DECLARE @CreditNoTaxAccId int " & _
                " DECLARE @CreditTaxAccId int " & _
                " DECLARE @TaxAccId int " & _
                " DECLARE @DebitStockAccIdNoTax int " & _
                " DECLARE @DebitStockAccIdTax int " & _
                " DECLARE @CreditStockAccIdNoTax int " & _
                " DECLARE @CreditStockAccIdTax int " & _
                " DECLARE @AccDetails bit " & _
                "  " & _
                " SET @JnvType = 7 " & _
                " SELECT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) FROM RetTitle WHERE RetNo = @RetNo AND RetYear = @RetYear " & _
                " SELECT @DebitAccId = CreditAccId, @CreditNoTaxAccId = DebitAccId, @AccDetails = AccDetails FROM AccConfig WHERE TrsNo = 1 " & _
                " SELECT @CreditTaxAccId = DebitAccId FROM AccConfig WHERE TrsNo = 2 " & _
                " /*SELECT @TaxAccId = CreditAccId FROM AccConfig WHERE TrsNo = 3*/ " & _
                " SELECT @TaxAccId = AccId FROM ChartAcc WHERE AccRef = (SELECT CONVERT(bigint,LTRIM(STR(7))+LTRIM(STR(SupNo))) AS AccRef FROM RetTitle WHERE RetNo = @RetNo AND RetYear = @RetYear) " & _
                " SELECT @DebitStockAccIdNoTax = DebitAccId, @CreditStockAccIdNoTax = CreditAccId FROM AccConfig WHERE TrsNo = 4 " & _
                " SELECT @DebitStockAccIdTax = DebitAccId, @CreditStockAccIdTax = CreditAccId FROM AccConfig WHERE TrsNo = 5 " & _
                " IF @AccDetails = 'TRUE' " & _
                " SELECT @DebitAccId = AccId FROM ChartAcc WHERE AccRef = (SELECT CONVERT(bigint,LTRIM(STR(1))+LTRIM(STR(SupNo))) AS AccRef FROM RetTitle WHERE RetNo = @RetNo AND RetYear = @RetYear)   " & _
                " IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) " & _
                " BEGIN " & _
                " DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
                " END; " & _
                "   " & _
                IIf(pDeleteJnv = False, _
                "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef)", _
                "") & _
                "SELECT RetNo AS JnvNo, RetYear AS JnvYear, MONTH(RetDate) AS JnvMonth, RetDate AS JnvDate, @JnvType AS JnvType, RetRef AS JnvReference,  " & _
                "       NULL AS JnvRemark, RetCurrency AS JnvCurrNo, RetLowRate AS JnvRate, 1 AS Posted,  " & _
                "       CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef  " & _
                "FROM RetTitle  " & _
                "WHERE RetNo = @RetNo AND RetYear = @RetYear  " & _
                "  " & _
                "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef)  " & _
                "BEGIN  " & _
                "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef  " & _
                "END;  " & _
                "  " & _
                ";WITH vDetails AS (  " & _
                "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @CreditNoTaxAccId AS AccId,  " & _
                "          (CASE WHEN (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "                             OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "                           THEN (RetTotal-RetTotalWithVat)  " & _
                "                           ELSE (RetTotal+RetTotalWithVat) END) < 0  " & _
                "                THEN 2 ELSE 1 END) AS TypeNo,  " & _
                "          '' AS AccDesc,                      " & _
                "          (CASE WHEN (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "				  	         OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "					       THEN (RetTotal-RetTotalWithVat)  " & _
                "					       ELSE (RetTotal+RetTotalWithVat) END) < 0  " & _
                "			    THEN (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "						     OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "						   THEN (RetTotal-RetTotalWithVat)  " & _
                "						   ELSE (RetTotal+RetTotalWithVat) END)*-1  " & _
                "				ELSE (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "				  	         OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "					       THEN (RetTotal-RetTotalWithVat)  " & _
                "					       ELSE (RetTotal+RetTotalWithVat) END) " & _
                "			    END) AS Amount,            " & _
                "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate,  " & _
                "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef  " & _
                "   FROM RetTitle  " & _
                "   WHERE RetNo = @RetNo AND RetYear = @RetYear  " & _
                " UNION ALL  " & _
                "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @CreditTaxAccId AS AccId, (CASE WHEN RetTotal < 0 THEN 2 ELSE 1 END) AS TypeNo,  " & _
                "          '' AS AccDesc, (CASE WHEN RetTotalWithVat < 0 THEN (RetTotalWithVat*-1) ELSE RetTotalWithVat END) AS Amount,  " & _
                "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate,  " & _
                "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef  " & _
                "   FROM RetTitle  " & _
                "   WHERE RetNo = @RetNo AND RetYear = @RetYear  " & _
                " UNION ALL  " & _
                "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @TaxAccId AS AccId, (CASE WHEN RetTotalVat < 0 THEN 2 ELSE 1 END) AS TypeNo,  " & _
                "          '' AS AccDesc, (CASE WHEN RetTotalVat < 0 THEN (RetTotalVat*-1) ELSE RetTotalVat END) AS Amount,  " & _
                "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate,  " & _
                "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef  " & _
                "   FROM RetTitle  " & _
                "   WHERE RetNo = @RetNo AND RetYear = @RetYear  " & _
                " UNION ALL  " & _
                "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @DebitAccId AS AccId,  " & _
                "          (CASE WHEN (RetTotal+RetTotalVat) < 0 THEN 1 ELSE 2 END) AS TypeNo,  " & _
                "          '' AS AccDesc, (CASE WHEN (RetTotal+RetTotalVat) < 0 THEN ((RetTotal+RetTotalVat)*-1) ELSE (RetTotal+RetTotalVat) END) AS Amount,  " & _
                "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate,  " & _
                "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef  " & _
                "   FROM RetTitle  " & _
                "   WHERE RetNo = @RetNo AND RetYear = @RetYear  " & _
                " UNION ALL  " & _
                "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @CreditStockAccIdNoTax AS AccId,  " & _
                "          (CASE WHEN (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "                             OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "                           THEN (RetTotal-RetTotalWithVat)  " & _
                "                           ELSE (RetTotal+RetTotalWithVat) END) < 0  " & _
                "                THEN 1 ELSE 2 END) AS TypeNo,  " & _
                "          '' AS AccDesc,            " & _
                "          (CASE WHEN (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "				  	         OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "					       THEN (RetTotal-RetTotalWithVat)  " & _
                "					       ELSE (RetTotal+RetTotalWithVat) END) < 0  " & _
                "			    THEN (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "						     OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "						   THEN (RetTotal-RetTotalWithVat)  " & _
                "						   ELSE (RetTotal+RetTotalWithVat) END)*-1  " & _
                "				ELSE (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "				  	         OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "					       THEN (RetTotal-RetTotalWithVat)  " & _
                "					       ELSE (RetTotal+RetTotalWithVat) END) " & _
                "			    END) AS Amount, " & _
                "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate,  " & _
                "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef  " & _
                "   FROM RetTitle  " & _
                "   WHERE RetNo = @RetNo AND RetYear = @RetYear  " & _
                " UNION ALL  " & _
                "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @CreditStockAccIdTax AS AccId, (CASE WHEN RetTotalWithVat < 0 THEN 1 ELSE 2 END) AS TypeNo,  " & _
                "          '' AS AccDesc, (CASE WHEN RetTotalWithVat < 0 THEN (RetTotalWithVat*-1) ELSE RetTotalWithVat END) AS Amount,  " & _
                "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate,  " & _
                "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef  " & _
                "   FROM RetTitle  " & _
                "   WHERE RetNo = @RetNo AND RetYear = @RetYear  " & _
                " UNION ALL  " & _
                "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @DebitStockAccIdNoTax AS AccId,  " & _
                "          (CASE WHEN (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "                             OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "                           THEN (RetTotal-RetTotalWithVat)  " & _
                "                           ELSE (RetTotal+RetTotalWithVat) END) < 0  " & _
                "                THEN 2 ELSE 1 END) AS TypeNo,  " & _
                "          '' AS AccDesc,            " & _
                "          (CASE WHEN (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "				  	         OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "					       THEN (RetTotal-RetTotalWithVat)  " & _
                "					       ELSE (RetTotal+RetTotalWithVat) END) < 0  " & _
                "			    THEN (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "						     OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "						   THEN (RetTotal-RetTotalWithVat)  " & _
                "						   ELSE (RetTotal+RetTotalWithVat) END)*-1  " & _
                "				ELSE (CASE WHEN (RetTotal >= 0 AND RetTotalWithVat >= 0)  " & _
                "				  	         OR (RetTotal < 0 AND RetTotalWithVat < 0)  " & _
                "					       THEN (RetTotal-RetTotalWithVat)  " & _
                "					       ELSE (RetTotal+RetTotalWithVat) END) " & _
                "			    END) AS Amount, " & _
                "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate,  " & _
                "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef  " & _
                "   FROM RetTitle  " & _
                "   WHERE RetNo = @RetNo AND RetYear = @RetYear  " & _
                " UNION ALL  " & _
                "   SELECT RetNo AS JnvNo, RetYear AS JnvYear, @DebitStockAccIdTax AS AccId, (CASE WHEN RetTotalWithVat < 0 THEN 2 ELSE 1 END) AS TypeNo,  " & _
                "          '' AS AccDesc, (CASE WHEN RetTotalWithVat < 0 THEN (RetTotalWithVat-(RetTotalWithVat*2)) ELSE RetTotalWithVat END) AS Amount,  " & _
                "          RetCurrency AS AmountCurr, RetLowRate AS AmountRate,  " & _
                "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RetYear)),3,2)+LTRIM(STR(RetNo))) AS JnvRef  " & _
                "   FROM RetTitle  " & _
                "   WHERE RetNo = @RetNo AND RetYear = @RetYear)  " & _
                "  " & _
                IIf(pDeleteJnv = False, _
                "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) ", _
                " ") & _
                "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange  " & _
                "FROM vDetails  " & _
                "WHERE Amount <> 0 AND AccId IS NOT NULL "
                ' Return number and year are the only values sent from the client. @JnvType and
                ' all account ids are set inside the batch.
                With .Parameters
                    ' strInvNo is an Integer despite its prefix, and AddWithValue sends it as int.
                    ' Every statement in the batch filters RetTitle by this value and @RetYear
                    ' together.
                    .AddWithValue("@RetNo", strInvNo)
                    ' JnvRef takes characters 3 and 4 of the stored RetYear, so four-digit years
                    ' are expected: 2023 gives 23.
                    .AddWithValue("@RetYear", strInvYear)
                End With
                ' Open sits outside the Try, so a connection failure reaches the caller and not
                ' the message box. objConn must be closed on entry, because SqlConnection.Open
                ' throws on a connection that is already open.
                objConn.Open()
                ' With every statement in one transaction, the removal of an old entry and the
                ' writing of the new one succeed or fail together. A failing batch therefore never
                ' leaves a return with its old journal deleted and no new one written.
                Dim objTrans As SqlTransaction = objConn.BeginTransaction()
                ' SqlClient refuses to run a command on a connection with a pending local
                ' transaction unless the command is enlisted in it, so this assignment must come
                ' before ExecuteNonQuery.
                .Transaction = objTrans
                ' Only SqlException is caught here. Any other exception leaves the method before
                ' the Close at the end.
                Try
                    ' In delete mode, the rows returned by the trailing SELECTs are discarded.
                    .ExecuteNonQuery()
                    ' Commit runs only after every statement of the batch has completed. Each
                    ' amount is the absolute value of its source, and TypeNo 1 or 2 is chosen by
                    ' sign. Take RetTotal 100, RetTotalWithVat 40 and RetTotalVat 4.4. The no-tax
                    ' credit line gets 100-40 = 60 with TypeNo 1, the tax credit line gets 40 with
                    ' TypeNo 1, and the tax line gets 4.4 with TypeNo 1. The debit line gets
                    ' 100+4.4 = 104.4 with TypeNo 2, so both sides total 104.4. The four stock
                    ' lines pair 60 and 40 on each side. Id is numbered by ROW_NUMBER over TypeNo,
                    ' and Exchange is Amount times AmountRate.
                    objTrans.Commit()
                Catch ex As SqlException
                    ' The rollback has its own Try, so a failure there cannot replace the SQL
                    ' error that is about to be shown.
                    Try
                        ' Rolling back also restores any JnvTitle or JnvDetails rows the batch had
                        ' already deleted.
                        objTrans.Rollback()
                    Catch
                        ' The server may already have ended the transaction.
                    End Try
                    ' A SqlException is shown to the user, for example "Error in Return 45/2023:"
                    ' with the server message on the next line. It is not rethrown, so the method
                    ' returns normally.
                    MsgBox("Error in Return " & strInvNo & "/" & strInvYear & ": " & vbCrLf & ex.Message)
                End Try
                ' Close runs after a commit and after a handled SqlException. This leaves objConn
                ' closed, as FillReturnTitles and FillgrdDetails need before they call Open on the
                ' same connection.
                objConn.Close()
            End With
        End If
    End Sub

End Class

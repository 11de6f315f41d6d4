Imports System.Data.SqlClient
Imports System.Web.Mail
Imports MultiLibrary.AlvetraClass
Imports System.Math

Partial Public Class Movements
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the grouped movement summary. For each checked category (sales, purchases, returns,
    ''' destructions, proformas), it runs one query that totals the amounts by day, month or year,
    ''' converted to the currency chosen in cboCurr. Each result goes into the shared DT and into
    ''' that category's own table. DT is then shown in grdListMove through DV, sorted and styled.
    ''' The per-category totals are summed back from the grid rows and written to the total text
    ''' boxes. Print and export are enabled only when at least one row came back.
    ''' </summary>
    Private Sub FillListGroupByTitle()

        ' Create DataTable
        DT = New DataTable()
        ' Fresh tables on each call keep rows from an earlier run from piling up in the grid and
        ' totals.
        DTBill = New DataTable()
        DTCom = New DataTable()
        DTRet = New DataTable()
        DTDes = New DataTable()
        DTPro = New DataTable()

        ' RAZ
        DTBill.Clear()
        DTCom.Clear()
        DTRet.Clear()
        DTDes.Clear()

        Dim SearchLike As String = ""

        If rbtnRequestDate.Checked = True Then
            SearchLike = SearchLike & " AND (CAST(CONVERT(char, BillTitle.BillDate, 112) AS DateTime) >= @Date1) " & _
                         " AND (CAST(CONVERT(char, BillTitle.BillDate, 112) AS DateTime) <= @Date2) "
        End If

        ' View1 pre-aggregates per calendar day and currency. CONVERT style 112 gives yyyymmdd,
        ' and casting back to DateTime drops the time, so 2015-03-07 14:32 becomes 2015-03-07
        ' 00:00. Both the grouping and the range test use this truncated date, so every time on
        ' @Date2 is included.
        Dim sSQLBill As String = "WITH View1 AS " & _
                  "     (SELECT SUM(BillTotal) AS SumTotal, SUM(BillTotalVat) AS SumTotalVat, SUM(BillTotalTtc) AS SumTotalTtc, " & _
                      "             BillCurrency AS CurrNo, CAST(CONVERT(char(8), BillDate, 112) AS DateTime) AS Date " & _
                      "             FROM BillTitle " & _
                       IIf(rbtnRequestDate.Checked = True, "WHERE CAST(CONVERT(char(8), BillDate, 112) AS DateTime) >= @Date1 AND  " & _
                      " CAST(CONVERT(char(8), BillDate, 112) AS DateTime) <= @Date2 ", " ") & _
                      "             GROUP BY CAST(CONVERT(char(8), BillDate, 112) AS DateTime), BillCurrency) "

        ' Same shape as the sales CTE but over ComTitle. The CTE is named View1 in every string,
        ' because each command carries exactly one of these prefixes followed by its own outer
        ' SELECT. When rbtnRequestDate is unchecked, IIf puts a single space where the WHERE
        ' clause would be, so every ComTitle row is aggregated.
        Dim sSQLCom As String = "WITH View1 AS " & _
                  "     (SELECT SUM(ComTotal) AS SumTotal, SUM(ComTotalVat) AS SumTotalVat, SUM(ComTotalTtc) AS SumTotalTtc, " & _
                      "             ComCurrency AS CurrNo, CAST(CONVERT(char(8), ComDate, 112) AS DateTime) AS Date " & _
                      "             FROM ComTitle " & _
                       IIf(rbtnRequestDate.Checked = True, "WHERE CAST(CONVERT(char(8), ComDate, 112) AS DateTime) >= @Date1 " & _
                      "             AND " & _
                      "     CAST(CONVERT(char(8), ComDate, 112) AS DateTime) <= @Date2 ", " ") & _
                      "             GROUP BY CAST(CONVERT(char(8), ComDate, 112) AS DateTime), ComCurrency) "

        ' Return documents from RetTitle get the same per-day, per-currency aggregation. Their
        ' three sums line up by name with the other categories, so the shared outer SELECT text
        ' fits unchanged.
        Dim sSQLRet As String = "WITH View1 AS " & _
                  "     (SELECT SUM(RetTotal) AS SumTotal, SUM(RetTotalVat) AS SumTotalVat, SUM(RetTotalTtc) AS SumTotalTtc, " & _
                      "             RetCurrency AS CurrNo, CAST(CONVERT(char(8), RetDate, 112) AS DateTime) AS Date " & _
                      "             FROM RetTitle " & _
                       IIf(rbtnRequestDate.Checked = True, "WHERE CAST(CONVERT(char(8), RetDate, 112) AS DateTime) >= @Date1 " & _
                      "             AND " & _
                      "     CAST(CONVERT(char(8), RetDate, 112) AS DateTime) <= @Date2 ", " ") & _
                      "             GROUP BY CAST(CONVERT(char(8), RetDate, 112) AS DateTime), RetCurrency) "

        ' Only DesTotal is summed here. It takes the SumTotalTtc name because the shared outer
        ' SELECT reads only that column.
        Dim sSQLDes As String = "WITH View1 AS " & _
                      "     (SELECT SUM(DesTotal) AS SumTotalTTC, DesCurrency AS CurrNo, CAST(CONVERT(char(8), DesDate, 112) AS DateTime) AS Date " & _
                      "             FROM DesTitle " & _
                       IIf(rbtnRequestDate.Checked = True, "WHERE CAST(CONVERT(char(8), DesDate, 112) AS DateTime) >= @Date1 " & _
                      "             AND " & _
                      "     CAST(CONVERT(char(8), DesDate, 112) AS DateTime) <= @Date2 ", " ") & _
                      "             GROUP BY CAST(CONVERT(char(8), DesDate, 112) AS DateTime), DesCurrency) "

        ' SumTotal is derived as the inclusive total minus the VAT. For example, Ttc 120 and Vat
        ' 20 give 100.
        Dim sSQLPro As String = "WITH View1 AS " & _
                      "     (SELECT SUM(ProformaTotalTtc-ProformaTotalVat) AS SumTotal, SUM(ProformaTotalVat) AS SumTotalVat, SUM(ProformaTotalTtc) AS SumTotalTtc, " & _
                      "             ProformaCurrency AS CurrNo, CAST(CONVERT(char(8), ProformaDate, 112) AS DateTime) AS Date " & _
                      "             FROM ProformaTitle " & _
                       IIf(rbtnRequestDate.Checked = True, "WHERE CAST(CONVERT(char(8), ProformaDate, 112) AS DateTime) >= @Date1 " & _
                      "             AND " & _
                      "     CAST(CONVERT(char(8), ProformaDate, 112) AS DateTime) <= @Date2 ", " ") & _
                      "             GROUP BY CAST(CONVERT(char(8), ProformaDate, 112) AS DateTime), ProformaCurrency) "

        ' SALE
        ' -------------------------------------------------------------
        If ckBxSales.Checked = True Then
            ' DA and objConn are shared with the rest of the form. DA.Fill opens objConn when it
            ' is closed and closes it again afterwards. When objConn is already open, Fill leaves
            ' it open.
            With DA
                ' A new command per category keeps one query's text and parameters from leaking
                ' into the next through the shared DA.
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    ' Each category block repeats this setup, with the same connection and
                    ' timeout. Only the CTE prefix and the literal label in the outer SELECT
                    ' differ between blocks.
                    .Connection = objConn
                    ' 600 seconds allows long scans over unfiltered date ranges.
                    .CommandTimeout = 600

                    ' In every mode, Total converts each day-and-currency row of View1 to the
                    ' currency in @CurrNo. When @CurrNo is 1 the sum is multiplied by CurrRate2;
                    ' otherwise it is divided by it, with a rate of 0 treated as 1. The LEFT JOIN
                    ' keeps rows that have no rate, and COALESCE then uses 1. For example,
                    ' SumTotalTtc 200 with rate 2 gives 400 when @CurrNo is 1 and 100 otherwise. A
                    ' missing or zero rate leaves 200.
                    If RbtnDay.Checked = True Then

                        ' The label switches with pBelbeNor, and the totals loop accepts both
                        ' 'Sale' and 'Transaction'.
                        .CommandText = sSQLBill & _
                                    "SELECT " & IIf(pBelbeNor = False, "'Sale'", "'Transaction'") & " AS 'Transaction', STR(DAY(a.Date), 2) AS Day, STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, a.Date AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY a.Date " & _
                                    "ORDER BY Year, Month, Day"

                    ElseIf RbtnMonth.Checked = True Then

                        ' Month mode merges every day of a month into one row. STR pads to a fixed
                        ' width, so 2015-03-07 and 2015-03-21 both become Month ' 3' and Year
                        ' '2015', with the Date text ' 3/2015'. This padding lets the text
                        ' ordering by Year, Month match calendar order, because ' 9' sorts before
                        ' '10'.
                        .CommandText = sSQLBill & _
                                    "SELECT " & IIf(pBelbeNor = False, "'Sale'", "'Transaction'") & " AS 'Transaction', STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, STR(MONTH(Date), 2)+'/'+STR(YEAR(Date), 4) AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(MONTH(Date), 2), STR(YEAR(Date), 4) " & _
                                    "ORDER BY Year, Month"

                    ElseIf RbtnYear.Checked = True Then

                        ' Year mode returns only the Transaction, Date and Total columns, and Date
                        ' is four-character text such as '2015'. Text ordering of four-digit years
                        ' matches numeric order. No Day, Month or Year helper columns exist in
                        ' this mode.
                        .CommandText = sSQLBill & _
                                    "SELECT " & IIf(pBelbeNor = False, "'Sale'", "'Transaction'") & " AS 'Transaction', STR(YEAR(a.Date), 4) AS Date, " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(YEAR(a.Date), 4) " & _
                                    "ORDER BY Date"

                    End If

                    ' Parameters are re-added for every category because each block builds a new
                    ' command.
                    .Parameters.Clear()
                    ' .Date strips the picker's time so the bounds compare equal to the truncated
                    ' dates in View1. The parameters are sent even when no range is selected; the
                    ' query then never references them.
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    ' The selected currency key decides the direction of the conversion: the value
                    ' 1 takes the multiply branch of the CASE, and any other value takes the
                    ' divide branch.
                    .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                End With

                ' Both Fill calls share one Try. If the first Fill fails, the second is not
                ' attempted. If only the second fails, DT already holds this category's rows, and
                ' they still reach the grid and the totals.
                Try
                    ' DT collects every checked category for the grid. Rows from later queries
                    ' append by column name, so all categories must keep the same column names and
                    ' order. The second Fill runs the query again to fill the per-category table.
                    .Fill(DT)
                    .Fill(DTBill)

                Catch eS As SqlException
                    ' Only SqlException is caught. A failed category is reported and skipped, and
                    ' the remaining categories still load, so the grid can show a partial result.
                    MsgBox(eS.Message)

                End Try
            End With
        End If
        ' -------------------------------------------------------------

        ' PURCHASE
        ' -------------------------------------------------------------
        If ckBxPurchases.Checked = True Then
            ' Purchases follow the sales pattern over ComTitle. Rows carry the fixed label
            ' 'Purchase', which the totals loop adds to TotPurchases.
            With DA
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandTimeout = 600

                    If RbtnDay.Checked = True Then

                        ' The day-mode column list and order match the sales query, so these rows
                        ' append to DT under the same columns.
                        .CommandText = sSQLCom & _
                                    "SELECT 'Purchase' AS 'Transaction', STR(DAY(a.Date), 2) AS Day, STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, a.Date AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY a.Date " & _
                                    "ORDER BY Year, Month, Day"

                    ElseIf RbtnMonth.Checked = True Then

                        ' As with sales, the days of one month collapse into a single row whose
                        ' Date is text such as ' 3/2015'.
                        .CommandText = sSQLCom & _
                                    "SELECT 'Purchase' AS 'Transaction', STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, STR(MONTH(Date), 2)+'/'+STR(YEAR(Date), 4) AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(MONTH(Date), 2), STR(YEAR(Date), 4) " & _
                                    "ORDER BY Year, Month"

                    ElseIf RbtnYear.Checked = True Then

                        .CommandText = sSQLCom & _
                                    "SELECT 'Purchase' AS 'Transaction', STR(YEAR(a.Date), 4) AS Date, " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(YEAR(a.Date), 4) " & _
                                    "ORDER BY Date"

                    End If
                    ' The parameter set is rebuilt on the new command. All three values are read
                    ' from the controls again, so they match what the sales block sent.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                End With

                Try
                    ' The purchase rows append after any sales rows already in DT. They are
                    ' interleaved by date only by the sort applied once every category has loaded.
                    .Fill(DT)
                    .Fill(DTCom)

                Catch eS As SqlException
                    MsgBox(eS.Message)

                End Try
            End With
        End If
        ' -------------------------------------------------------------

        ' RETURN
        ' -------------------------------------------------------------
        If ckBxReturns.Checked = True Then
            ' Returns use the same setup over sSQLRet. Their 'Return' label is matched on its own
            ' by the totals loop and feeds TotReturns.
            With DA
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandTimeout = 600

                    If RbtnDay.Checked = True Then

                        ' The outer SELECT is identical to the sales and purchase versions apart
                        ' from the 'Return' literal.
                        .CommandText = sSQLRet & _
                                    "SELECT 'Return' AS 'Transaction', STR(DAY(a.Date), 2) AS Day, STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, a.Date AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY a.Date " & _
                                    "ORDER BY Year, Month, Day"

                    ElseIf RbtnMonth.Checked = True Then

                        .CommandText = sSQLRet & _
                                    "SELECT 'Return' AS 'Transaction', STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, STR(MONTH(Date), 2)+'/'+STR(YEAR(Date), 4) AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(MONTH(Date), 2), STR(YEAR(Date), 4) " & _
                                    "ORDER BY Year, Month"

                    ElseIf RbtnYear.Checked = True Then

                        .CommandText = sSQLRet & _
                                    "SELECT 'Return' AS 'Transaction', STR(YEAR(a.Date), 4) AS Date, " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(YEAR(a.Date), 4) " & _
                                    "ORDER BY Date"

                    End If
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                End With

                Try
                    ' DTRet receives only return rows, while DT keeps accumulating rows from every
                    ' checked category.
                    .Fill(DT)
                    .Fill(DTRet)

                Catch eS As SqlException
                    MsgBox(eS.Message)

                End Try
            End With
        End If
        ' -------------------------------------------------------------

        ' DESTRUCTION
        ' -------------------------------------------------------------
        If ckBxDestructions.Checked = True Then
            ' Destructions read sSQLDes, whose CTE supplies only SumTotalTtc, built from DesTotal.
            ' The shared outer SELECT reads only that column, so the converted Total here is
            ' DesTotal.
            With DA
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandTimeout = 600

                    If RbtnDay.Checked = True Then

                        ' Day mode keeps the same five leading columns as the other categories, so
                        ' DT stays column-compatible whichever categories are checked.
                        .CommandText = sSQLDes & _
                                    "SELECT 'Destruction' AS 'Transaction', STR(DAY(a.Date), 2) AS Day, STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, a.Date AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY a.Date " & _
                                    "ORDER BY Year, Month, Day"

                    ElseIf RbtnMonth.Checked = True Then

                        .CommandText = sSQLDes & _
                                    "SELECT 'Destruction' AS 'Transaction', STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, STR(MONTH(Date), 2)+'/'+STR(YEAR(Date), 4) AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(MONTH(Date), 2), STR(YEAR(Date), 4) " & _
                                    "ORDER BY Year, Month"

                    ElseIf RbtnYear.Checked = True Then

                        ' In year mode, destructions from several currencies in one year are each
                        ' converted and then summed into a single row.
                        .CommandText = sSQLDes & _
                                    "SELECT 'Destruction' AS 'Transaction', STR(YEAR(a.Date), 4) AS Date, " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(YEAR(a.Date), 4) " & _
                                    "ORDER BY Date"

                    End If
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                End With

                Try
                    ' As in the other blocks, a SqlException on either Fill is shown and this
                    ' category is skipped. The totals for the categories already loaded stay
                    ' intact.
                    .Fill(DT)
                    .Fill(DTDes)

                Catch eS As SqlException
                    MsgBox(eS.Message)

                End Try
            End With
        End If
        ' -------------------------------------------------------------

        ' PROFORMA
        ' -------------------------------------------------------------
        Dim Proforma As String
        ' When this box is unchecked, Proforma is never assigned and no proforma query runs. The
        ' totals loop accepts both possible labels either way.
        If ckBxProforma.Checked = True Then

            ' Requires pCurrentConfig to hold at least 66 characters, because Substring throws
            ' otherwise. The label chosen here is also what the totals loop matches further down.
            If pCurrentConfig.Substring(65, 1) = 1 Then
                Proforma = "Prescription"
            Else
                Proforma = "Proforma"
            End If

            ' Proformas use sSQLPro, whose net amount is derived from Ttc minus Vat. The outer
            ' SELECT still converts only SumTotalTtc.
            With DA
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandTimeout = 600

                    If RbtnDay.Checked = True Then

                        ' The label is concatenated into the SQL text, but it can only be one of
                        ' the two fixed strings set above.
                        .CommandText = sSQLPro & _
                                    "SELECT '" & Proforma & "' AS 'Transaction', STR(DAY(a.Date), 2) AS Day, STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, a.Date AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY a.Date " & _
                                    "ORDER BY Year, Month, Day"

                    ElseIf RbtnMonth.Checked = True Then

                        .CommandText = sSQLPro & _
                                    "SELECT '" & Proforma & "' AS 'Transaction', STR(MONTH(a.Date), 2) AS Month, STR(YEAR(a.Date), 4) AS Year, STR(MONTH(Date), 2)+'/'+STR(YEAR(Date), 4) AS 'Date', " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(MONTH(Date), 2), STR(YEAR(Date), 4) " & _
                                    "ORDER BY Year, Month"

                    ElseIf RbtnYear.Checked = True Then

                        ' In year mode, proforma rows from all currencies in a year merge into one
                        ' converted row labelled with the word chosen above.
                        .CommandText = sSQLPro & _
                                    "SELECT '" & Proforma & "' AS 'Transaction', STR(YEAR(a.Date), 4) AS Date, " & _
                                    "       SUM(CASE WHEN @CurrNo = 1 THEN a.SumTotalTtc*COALESCE(b.CurrRate2,1) ELSE (a.SumTotalTtc/(CASE WHEN COALESCE(b.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(b.CurrRate2,1) END)) END) AS Total " & _
                                    "FROM View1 a LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) b ON a.CurrNo = b.CurrNo2 " & _
                                    "GROUP BY STR(YEAR(a.Date), 4) " & _
                                    "ORDER BY Date"

                    End If
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                End With

                Try
                    ' DT now holds up to five groups of rows, one per checked category, each
                    ' already ordered within its own query.
                    .Fill(DT)
                    .Fill(DTPro)

                Catch eS As SqlException
                    MsgBox(eS.Message)

                End Try
            End With
        End If
        ' -------------------------------------------------------------

        ' Add Data to the DataGrid
        DV = New DataView(DT)
        ' The grid binds to a view over DT, so sorting the grid does not reorder DT itself.
        grdListMove.DataSource = DV

        ' Rows arrive grouped by category in query order. This sort interleaves them by Date, and
        ' it is skipped when there are no rows.
        If grdListMove.RowCount <> 0 Then
            ' Month mode sorts on the padded Year and Month text, so ' 3/2015' rows from every
            ' category come before '10/2015' rows.
            If RbtnMonth.Checked = True Then
                DV.Sort = "Year ASC, Month ASC"
                ' A view sort raises no Sorted event, so the rows are coloured here.
                grdListMove_Sorted(grdListMove, EventArgs.Empty)
            Else
                ' Day mode sorts on the DateTime Date values. Year mode sorts on the
                ' four-character year text. Either way, the rows of all categories merge into one
                ' date order.
                grdListMove.Sort(grdListMove.Columns.Item("Date"), System.ComponentModel.ListSortDirection.Ascending)
            End If
        End If

        ' Define Cols Styles
        If DT.Columns.Count <> 0 Then
        ' With no category checked, or with every query failed, DT has no columns, and these
        ' lookups by column name would have nothing to find.
        With grdListMove
            .Columns.Item("Transaction").Width = 200

            With .Columns.Item("Date")
                .Width = 200
                ' This format applies only when Date holds a DateTime, which is day mode. Month
                ' and year values are text and display as they are.
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns.Item("Total")
                .Width = 255
                ' Two decimals with the culture's group separator, for example 1234.5 shows as
                ' 1,234.50 under an English culture.
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            ' In day mode the Day/Month/Year columns exist only to order the query. The visible
            ' Date column already shows them.
            If RbtnDay.Checked = True Then
                .Columns.Item("Day").Visible() = False
                .Columns.Item("Month").Visible() = False
                .Columns.Item("Year").Visible() = False
            End If

            ' In month mode, the visible Date text already combines month and year, as in '
            ' 3/2015'. Year mode has no helper columns, so nothing is hidden there.
            If RbtnMonth.Checked = True Then
                .Columns.Item("Month").Visible() = False
                .Columns.Item("Year").Visible() = False
            End If

            ' Set Alternate Row Style  
            Dim objStyle As New DataGridViewCellStyle
            With objStyle
                .BackColor = Color.LightCyan
            End With
            ' The grid uses this style for every other row, which helps tell apart the interleaved
            ' category rows for the same period.
            .AlternatingRowsDefaultCellStyle = objStyle
        End With
        End If

        ' Total
        ' -------------------------------------------------------------
        Dim TotSales As Double = 0
        Dim TotPurchases As Double = 0
        Dim TotReturns As Double = 0
        Dim TotDest As Double = 0
        Dim TotPros As Double = 0
        Dim rowList As Integer

        ' The loop walks the grid rows in their sorted order. Each row's converted Total is added
        ' to one running sum, chosen by its Transaction label. For example, two Sale rows of 100
        ' and 50.25 leave TotSales at 150.25.
        For rowList = 0 To grdListMove.RowCount - 1
            ' Totals are read back from the grid by label text. Every label a query emits must
            ' appear in one of these branches, or its rows are left out of every total.
            If grdListMove("Transaction", rowList).Value = "Sale" Or grdListMove("Transaction", rowList).Value = "Transaction" Then
                TotSales = TotSales + grdListMove("Total", rowList).Value
            ElseIf grdListMove("Transaction", rowList).Value = "Purchase" Or grdListMove("Transaction", rowList).Value = "Inventory" Then
                ' Rows labelled 'Purchase' or 'Inventory' both count toward the purchase total.
                TotPurchases = TotPurchases + grdListMove("Total", rowList).Value
            ElseIf grdListMove("Transaction", rowList).Value = "Return" Then
                TotReturns = TotReturns + grdListMove("Total", rowList).Value
            ElseIf grdListMove("Transaction", rowList).Value = "Destruction" Then
                TotDest = TotDest + grdListMove("Total", rowList).Value
            ElseIf grdListMove("Transaction", rowList).Value = "Proforma" Or grdListMove("Transaction", rowList).Value = "Prescription" Then
                ' Both proforma wordings land in TotPros, whichever one the configuration chose
                ' for the query.
                TotPros = TotPros + grdListMove("Total", rowList).Value
            End If
        Next

        ' The combo box's display text becomes the suffix after each total. For example, TotSales
        ' 1234.5 with the text 'USD' shows as 'Total Sale: 1,234.50 USD' under an English culture.
        Dim pSymCurr As String = cboCurr.Text
        ' When the first config character is 0, the currency name is left off. The total strings
        ' then end in a trailing space.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            pSymCurr = ""
        End If

        ' The count is grid rows, that is, periods times categories, not documents. For example,
        ' sales and purchases on 3 days give up to 6 rows.
        txtTotItems.Text = "Items: " & grdListMove.RowCount.ToString("n0")

        ' The wording follows the same pBelbeNor switch that picks the 'Transaction' or 'Sale'
        ' label in the sales query.
        If pBelbeNor = True Then
            txtTotSalesCost.Text = "Total Tran.: " & TotSales.ToString("n2") & " " & pSymCurr
        Else
            txtTotSalesCost.Text = "Total Sale: " & TotSales.ToString("n2") & " " & pSymCurr
        End If

        ' Only the Cost boxes receive figures in this grouped view. The matching Sale boxes are
        ' emptied for every category.
        txtTotSalesSale.Text = ""

        txtTotPurchasesCost.Text = "Total Purchase: " & TotPurchases.ToString("n2") & " " & pSymCurr
        txtTotPurchasesSale.Text = ""

        txtTotReturnsCost.Text = "Total Return: " & TotReturns.ToString("n2") & " " & pSymCurr
        txtTotReturnsSale.Text = ""

        txtTotDestructionsCost.Text = "Total Destruction: " & TotDest.ToString("n2") & " " & pSymCurr
        txtTotDestructionsSale.Text = ""

        ' Uses the checkbox caption so the label follows the wording shown for proformas.
        txtTotProformasCost.Text = "Total " & ckBxProforma.Text & ": " & TotPros.ToString("n2") & " " & pSymCurr
        txtTotProformasSale.Text = ""

        ' The total texts are set for every category first, and here unchecked ones are blanked.
        ' Only queried categories then show a figure.
        If ckBxSales.Checked = False Then
            ' The Qty boxes are written only here, to blank them when their category is unchecked.
            txtTotSalesQty.Text = ""
            txtTotSalesCost.Text = ""
            txtTotSalesSale.Text = ""
        End If

        If ckBxPurchases.Checked = False Then
            txtTotPurchasesQty.Text = ""
            txtTotPurchasesCost.Text = ""
            txtTotPurchasesSale.Text = ""
        End If

        If ckBxReturns.Checked = False Then
            txtTotReturnsQty.Text = ""
            txtTotReturnsCost.Text = ""
            txtTotReturnsSale.Text = ""
        End If

        If ckBxDestructions.Checked = False Then
            txtTotDestructionsQty.Text = ""
            txtTotDestructionsCost.Text = ""
            txtTotDestructionsSale.Text = ""
        End If

        If ckBxProforma.Checked = False Then
            txtTotProformasQty.Text = ""
            txtTotProformasCost.Text = ""
            txtTotProformasSale.Text = ""
        End If
        ' -------------------------------------------------------------

        If DT.Rows.Count <> 0 Then
            ' DT.Rows.Count is the same set of rows the grid shows. Print and export therefore
            ' become available only when at least one category returned a period.
            btnPrint.Enabled = True
            btnExport.Enabled = True
        Else
            btnPrint.Enabled = False
            btnExport.Enabled = False
        End If
    End Sub

End Class

Imports System.Data.SqlClient

Partial Public Class FinancialStatement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The rows of the statement, by category (the check box tags): 1 revenues (sales), 2 gains
    ''' (discounts obtained on expenses and payments), 3 expenses, 4 losses (credit notes, discounts
    ''' on receipts, destructions), 5 purchases less returns, 6 assets (the VAT of purchases, to be
    ''' recovered), 7 cash in (sales and receipts), 8 cash out (expenses and payments from the cash),
    ''' 9 from partners (expenses and payments paid by the owner or a partner), 10 to partners
    ''' (expenses paid to a partner), 11 debtors (credit sales less receipts), 12 creditors
    ''' (purchases less returns and payments), 13 cash balance (7 less 8), 14 profit and loss (1 and
    ''' 2 less 3 and 4). Totals are in the currency of cboCurr at the rate of txtRate.
    ''' With blnTransaction one row per document (Type, TrsNo, InvNo, InvYear, Date), otherwise the
    ''' sums per category, and per day, month or year with blnByDate, blnByMonth or blnByYear
    ''' (with the growth against the period before). blnProfile and blnName add the kind of person
    ''' and the name. blnOneDay, blnOneMonth and blnOneYear limit the period to the day, month or
    ''' year of dtSelected; otherwise the period is the one of the form.
    ''' </summary>
    Private Function FillDtTransactionDetails(ByVal blnOneDay As Boolean, ByVal blnOneMonth As Boolean, ByVal blnOneYear As Boolean, ByVal dtSelected As Date, ByVal strCategoryIds As String, ByVal blnProfile As Boolean, ByVal blnName As Boolean, ByVal blnTransaction As Boolean, ByVal blnByDate As Boolean, ByVal blnByMonth As Boolean, ByVal blnByYear As Boolean) As DataTable
        ' The form's range is the default, with the time of day dropped. The three flags are
        ' tested in order and the first true one wins; btnViewDetails passes the single-date radio
        ' as blnOneDay and False for the other two.
        Dim dt1 As Date = DateTimePicker1.Value.Date, dt2 As Date = DateTimePicker2.Value.Date
        If blnOneDay Then
            ' Both ends are the same day. The query truncates TrsDate to midnight and compares
            ' with >= and <=, so the whole day is included.
            dt1 = dtSelected.Date : dt2 = dtSelected.Date
        ElseIf blnOneMonth Then
            ' Adding one month to the first day and stepping back a day gives the month's last
            ' day. A dtSelected of 15 February 2024 gives 1 to 29 February.
            dt1 = New Date(dtSelected.Year, dtSelected.Month, 1) : dt2 = dt1.AddMonths(1).AddDays(-1)
        ElseIf blnOneYear Then
            dt1 = New Date(dtSelected.Year, 1, 1) : dt2 = New Date(dtSelected.Year, 12, 31)
        End If

        ' strColumns is spliced between "SELECT CategoryId, " and the Total expression, so each
        ' fragment must end in ", " or stay empty. strGroup always starts with CategoryId, so
        ' every result shape carries that column. It is also reused as ORDER BY, so rows sort by
        ' category first and then by the columns in the order they are added.
        Dim strColumns As String = "", strGroup As String = "CategoryId"
        If blnTransaction Then
            ' TrsNo joins number and year, so InvNo 12 of 2024 reads "12/2024". Style 112 writes
            ' the date as yyyymmdd, and casting it back gives midnight, so Date groups by calendar
            ' day.
            strColumns = "Type, " & IIf(blnProfile, "TypeName, ", "") & "LTRIM(STR(InvNo))+'/'+LTRIM(STR(InvYear)) AS TrsNo, InvNo, InvYear, " _
                       & "CAST(CONVERT(char(8), TrsDate, 112) AS DateTime) AS Date, " & IIf(blnName, "Name, ", "")
            ' It repeats every non-aggregated select expression in the same order, as GROUP BY
            ' requires. Sorting then runs by type, document and day.
            strGroup &= ", Type, " & IIf(blnProfile, "TypeName, ", "") & "InvNo, InvYear, CAST(CONVERT(char(8), TrsDate, 112) AS DateTime)" & IIf(blnName, ", Name", "")
        Else
            ' Any id other than 1 to 13 falls to the ELSE label. vAll produces only 14 beyond 13.
            strColumns = "(CASE CategoryId WHEN 1 THEN 'Revenues' WHEN 2 THEN 'Gains' WHEN 3 THEN 'Expenses' WHEN 4 THEN 'Losses' " _
                       & "WHEN 5 THEN 'Purchases' WHEN 6 THEN 'Assets' WHEN 7 THEN 'Cash In' WHEN 8 THEN 'Cash Out' WHEN 9 THEN 'From Partners' " _
                       & "WHEN 10 THEN 'To Partners' WHEN 11 THEN 'Debtors' WHEN 12 THEN 'Creditors' WHEN 13 THEN 'Cash Balance' ELSE 'Profit & Loss' END) AS Type, " _
                       & IIf(blnProfile, "TypeName, ", "") & IIf(blnName, "Name, ", "")
            If blnProfile Then strGroup &= ", TypeName"
            If blnName Then strGroup &= ", Name"
            ' Only one period grouping applies, in this order of precedence. Because the period
            ' columns come last in strGroup, rows of one category, profile and name come out in
            ' time order, which the growth loop below relies on.
            If blnByDate Then
                strColumns &= "CAST(CONVERT(char(8), TrsDate, 112) AS DateTime) AS Date, "
                strGroup &= ", CAST(CONVERT(char(8), TrsDate, 112) AS DateTime)"
            ElseIf blnByMonth Then
                ' Month mode returns two columns, so the ORDER BY sorts by year and then month,
                ' with December 2023 before January 2024.
                strColumns &= "YEAR(TrsDate) AS Year, MONTH(TrsDate) AS Month, "
                strGroup &= ", YEAR(TrsDate), MONTH(TrsDate)"
            ElseIf blnByYear Then
                strColumns &= "YEAR(TrsDate) AS Year, "
                strGroup &= ", YEAR(TrsDate)"
            End If
        End If

        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandTimeout = 500
                ' vTrs brings every document source into one row shape with a category. Each
                ' amount is multiplied by its stored rate. A negative bill goes to 4 as a positive
                ' amount. Settlement types split into cash (7) or debtors (11), and receipts and
                ' payments are negated into 11 and 12. Each purchase is crossed into three rows:
                ' net in 5, VAT in 6, and net plus VAT in 12. vAll then copies 7 and 8 into 13,
                ' and 1 to 4 into 14, negating 8, 3 and 4. Total divides the sum by @Rate, and a
                ' rate of 0 is treated as 1.
                .CommandText = "WITH vTrs AS ( " & _
                    " SELECT (CASE WHEN a.BillTotal < 0 THEN 4 ELSE 1 END) AS CategoryId, 'Sale' AS Type, 'Client' AS TypeName, a.BillNo AS InvNo, a.BillYear AS InvYear, a.BillDate AS TrsDate, " & _
                    "        COALESCE(a.ClientName, b.ClientName, '') AS Name, ABS(a.BillTotal)*a.BillLowRate AS Amount, a.EmpNo, a.ClientNo, NULL AS SupNo, a.TWareNo AS WareNo, a.OrgNo, NULL AS CatNo " & _
                    " FROM BillTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                    " UNION ALL " & _
                    " SELECT (CASE WHEN s.Type = 1 THEN 7 WHEN s.Type = 4 THEN 4 END), 'Rec', 'Client', a.RecNo, a.RecYear, a.RecDate, COALESCE(a.ClientName, b.ClientName, ''), s.Amount*s.Rate, a.EmpNo, a.ClientNo, NULL, a.TWareNo, a.OrgNo, NULL " & _
                    " FROM RecSettl s INNER JOIN RecTitle a ON s.RecNo = a.RecNo AND s.RecYear = a.RecYear LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo WHERE s.Type IN (1,4) " & _
                    " UNION ALL " & _
                    " SELECT (CASE WHEN s.Type = 1 THEN 7 ELSE 11 END), 'Sale', 'Client', a.BillNo, a.BillYear, a.BillDate, COALESCE(a.ClientName, b.ClientName, ''), s.Amount*s.Rate, a.EmpNo, a.ClientNo, NULL, a.TWareNo, a.OrgNo, NULL " & _
                    " FROM BillSettl s INNER JOIN BillTitle a ON s.BillNo = a.BillNo AND s.BillYear = a.BillYear LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo WHERE s.Type IN (1,9) " & _
                    " UNION ALL " & _
                    " SELECT 11, 'Rec', 'Client', a.RecNo, a.RecYear, a.RecDate, COALESCE(a.ClientName, b.ClientName, ''), -a.RecTotal*a.RecLowRate, a.EmpNo, a.ClientNo, NULL, a.TWareNo, a.OrgNo, NULL " & _
                    " FROM RecTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                    " UNION ALL " & _
                    " SELECT 4, 'Dest', 'Other', DesNo, DesYear, DesDate, '', DesTotal*DesLowRate, NULL, NULL, NULL, NULL, NULL, NULL FROM DesTitle " & _
                    " UNION ALL " & _
                    " SELECT (CASE WHEN CategNo = 6 THEN 10 ELSE 3 END), 'Exp', (CASE CategNo WHEN 3 THEN 'Supplier' WHEN 4 THEN 'Client' WHEN 5 THEN 'Employee' WHEN 6 THEN 'Partner' ELSE 'Other' END), " & _
                    "        ExpNo, ExpYear, ExpDate, COALESCE(SelectName,''), ExpTotal*ExpLowRate, EmpNo, (CASE WHEN CategNo = 4 THEN SelectNo END), (CASE WHEN CategNo = 3 THEN SelectNo END), TWareNo, NULL, ExpTypeNo " & _
                    " FROM ExpTitle " & _
                    " UNION ALL " & _
                    " SELECT (CASE WHEN s.Type = 4 THEN 2 WHEN s.PartNo = 0 THEN 8 ELSE 9 END), 'Exp', 'Other', a.ExpNo, a.ExpYear, a.ExpDate, COALESCE(a.SelectName,''), s.Amount*s.Rate, a.EmpNo, NULL, NULL, a.TWareNo, NULL, a.ExpTypeNo " & _
                    " FROM ExpSettl s INNER JOIN ExpTitle a ON s.ExpNo = a.ExpNo AND s.ExpYear = a.ExpYear WHERE s.Type IN (1,4) " & _
                    " UNION ALL " & _
                    " SELECT (CASE WHEN s.Type = 4 THEN 2 WHEN s.PartNo = 0 THEN 8 ELSE 9 END), 'Pay', 'Supplier', a.PayNo, a.PayYear, a.PayDate, COALESCE(b.SupName,''), s.Amount*s.Rate, a.EmpNo, NULL, a.SelectNo, a.TWareNo, NULL, a.CatPayNo " & _
                    " FROM PaySettl s INNER JOIN PayTitle a ON s.PayNo = a.PayNo AND s.PayYear = a.PayYear LEFT OUTER JOIN Suppliers b ON a.SelectNo = b.SupNo WHERE s.Type IN (1,4) " & _
                    " UNION ALL " & _
                    " SELECT 12, 'Pay', 'Supplier', a.PayNo, a.PayYear, a.PayDate, COALESCE(b.SupName,''), -a.PayTotal*a.PayLowRate, a.EmpNo, NULL, a.SelectNo, a.TWareNo, NULL, a.CatPayNo " & _
                    " FROM PayTitle a LEFT OUTER JOIN Suppliers b ON a.SelectNo = b.SupNo " & _
                    " UNION ALL " & _
                    " SELECT v.CategoryId, 'Purchase', 'Supplier', a.ComNo, a.ComYear, a.ComDate, COALESCE(b.SupName,''), " & _
                    "        (CASE v.CategoryId WHEN 5 THEN a.ComTotal WHEN 6 THEN a.ComTotalVat ELSE a.ComTotal+a.ComTotalVat END)*a.ComLowRate, a.EmpNo, NULL, a.SupNo, NULL, NULL, NULL " & _
                    " FROM ComTitle a LEFT OUTER JOIN Suppliers b ON a.SupNo = b.SupNo CROSS JOIN (SELECT 5 AS CategoryId UNION ALL SELECT 6 UNION ALL SELECT 12) v " & _
                    " UNION ALL " & _
                    " SELECT v.CategoryId, 'Return', 'Supplier', a.RetNo, a.RetYear, a.RetDate, COALESCE(b.SupName,''), " & _
                    "        -(CASE v.CategoryId WHEN 5 THEN a.RetTotal ELSE a.RetTotal+a.RetTotalVat END)*a.RetLowRate, a.EmpNo, NULL, a.SupNo, NULL, NULL, NULL " & _
                    " FROM RetTitle a LEFT OUTER JOIN Suppliers b ON a.SupNo = b.SupNo CROSS JOIN (SELECT 5 AS CategoryId UNION ALL SELECT 12) v) " & _
                    ", vAll AS ( " & _
                    " SELECT CategoryId, Type, TypeName, InvNo, InvYear, TrsDate, Name, Amount, EmpNo, ClientNo, SupNo, WareNo, OrgNo, CatNo FROM vTrs " & _
                    " UNION ALL " & _
                    " SELECT 13, Type, TypeName, InvNo, InvYear, TrsDate, Name, (CASE WHEN CategoryId = 8 THEN -Amount ELSE Amount END), EmpNo, ClientNo, SupNo, WareNo, OrgNo, CatNo FROM vTrs WHERE CategoryId IN (7,8) " & _
                    " UNION ALL " & _
                    " SELECT 14, Type, TypeName, InvNo, InvYear, TrsDate, Name, (CASE WHEN CategoryId IN (3,4) THEN -Amount ELSE Amount END), EmpNo, ClientNo, SupNo, WareNo, OrgNo, CatNo FROM vTrs WHERE CategoryId IN (1,2,3,4)) " & _
                    "SELECT CategoryId, " & strColumns & "CONVERT(decimal(18,2), SUM(Amount)/(CASE WHEN @Rate = 0 THEN 1 ELSE @Rate END)) AS Total, @CurrSymb AS Currency " & _
                    "FROM vAll " & _
                    "WHERE CHARINDEX(','+LTRIM(STR(CategoryId))+',', ','+@Categories+',') > 0 " & _
                    "  AND CAST(CONVERT(char(8), TrsDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char(8), TrsDate, 112) AS DateTime) <= @Date2 " & _
                    "  AND (@EmpNo = 0 OR EmpNo = @EmpNo) AND (@ClientNo = 0 OR ClientNo = @ClientNo) AND (@SupNo = 0 OR SupNo = @SupNo) " & _
                    "  AND (@WareNo = 0 OR WareNo = @WareNo) AND (@OrgNo = 0 OR OrgNo = @OrgNo) " & _
                    "  AND (@CatNos = '' OR CHARINDEX(','+LTRIM(STR(CatNo))+',', ','+@CatNos+',') > 0) " & _
                    "GROUP BY " & strGroup & " " & _
                    "ORDER BY " & strGroup
                With .Parameters
                    ' The list is matched with commas around both sides, so "1,5" becomes ",1,5,"
                    ' and category 11 does not match ",1,". The "0" sent when nothing is checked
                    ' matches no category, so the table comes back empty.
                    .AddWithValue("@Categories", strCategoryIds)
                    .AddWithValue("@Date1", dt1)
                    .AddWithValue("@Date2", dt2)
                    ' CDec raises an error on text that is not a number, before the query runs.
                    .AddWithValue("@Rate", CDec(txtRate.Text))
                    .AddWithValue("@CurrSymb", cboCurr.Text)
                    ' Zero turns a filter off. Val reads leading digits, so "12a" filters on 12.
                    ' When a filter is set, rows whose column is NULL, such as destructions with
                    ' no employee, fail the equality test and drop out.
                    .AddWithValue("@EmpNo", IIf(ckBxEmp.Checked And txtEmpNo.Text <> "", Val(txtEmpNo.Text), 0))
                    .AddWithValue("@ClientNo", IIf(ckBxCli.Checked And txtCliNo.Text <> "", Val(txtCliNo.Text), 0))
                    .AddWithValue("@SupNo", IIf(ckBxSup.Checked And txtSupNo.Text <> "", Val(txtSupNo.Text), 0))
                    .AddWithValue("@WareNo", IIf(ckBxWarehouse.Checked And txtWarehouseNo.Text <> "", Val(txtWarehouseNo.Text), 0))
                    .AddWithValue("@OrgNo", IIf(ckBxOrg.Checked And txtOrgNo.Text <> "", Val(txtOrgNo.Text), 0))
                    ' An empty string turns this off. Otherwise a row with a NULL CatNo yields a
                    ' NULL CHARINDEX and is excluded.
                    .AddWithValue("@CatNos", IIf(ckCategory.Checked, txtCategoryNo.Text, ""))
                End With
            End With
            ' Only SQL errors are caught. The message is shown, and the table is still returned as
            ' Fill left it.
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' The growth of each period against the period before it, within the same line.
        If Not blnTransaction And (blnByDate Or blnByMonth Or blnByYear) Then
            ' The column exists only in period modes, and btnViewDetails styles it only when
            ' present.
            DT.Columns.Add("Percentage", GetType(Decimal))
            Dim strKey As String = "", strPrevKey As String = "", decPrev As Decimal = 0
            For Each DR As DataRow In DT.Rows
                ' The key identifies one line, which is a category plus profile and name when
                ' those are selected. The previous row in the same line is the previous period
                ' present, so a month with no rows is skipped rather than counted as zero.
                strKey = DR("CategoryId") & "|" & IIf(blnProfile, DR("TypeName"), "") & "|" & IIf(blnName, DR("Name"), "")
                If strKey = strPrevKey AndAlso decPrev <> 0 Then
                    ' A previous value of 200 and a current one of 150 give (150 - 200) / 200 *
                    ' 100 = -25. Dividing by the magnitude keeps a rise positive from a negative
                    ' base: -200 to -100 gives 50.
                    DR("Percentage") = (DR("Total") - decPrev) / Math.Abs(decPrev) * 100
                Else
                    ' Each line's first row, and any row after a zero total, gets 0 instead of a
                    ' division.
                    DR("Percentage") = 0
                End If
                strPrevKey = strKey
                ' The previous total is taken from every row, so it restarts correctly when the
                ' key changes.
                decPrev = DR("Total")
            Next
        End If
        ' btnPrint sends this table to the report, and the search box checks it for rows before
        ' acting.
        DTDetails = DT
        Return DT
    End Function

End Class

' Loads a profit-and-loss view into the grid grd. Journal amounts for chart accounts of types 11
' to 15 are converted into the currency chosen in cboCurr, rolled up from sub-accounts into their
' parents, and shown with their sign flipped. When ckDivisionByMonth is checked, a first query
' lists the months between the two date pickers, and its rows become column lists that a second
' query pivots balances into, adding a trailing Total row. Otherwise the second query returns one
' Total per account. After filling, the grid is formatted and coloured, and the profit or loss
' labels and the export button are set from the totals of rows that are not sub-accounts.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Partial Public Class AccStatement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the filter controls, runs one or two queries against objConn and binds the result to
    ''' grd. It returns early, without touching the grid, when no account is chosen, when
    ''' txtStockAmount is not a number, or when the main query fails. Every early exit after the
    ''' busy cursor is set puts the cursor back first.
    ''' </summary>
    Private Sub FillProfitAndLossEuro()
        ' The box is shown because the single-total query reads its value as @StockAmount.
        txtStockAmount.Visible = True
        ' With no account id, SelectAccountList is called with the three boxes; the next check
        ' abandons the load if the id is still empty, before the cursor changes.
        If txtAccId.Text = "" Then SelectAccountList(txtAccId.Text, lblAccountName.Text, txtAccMap.Text)
        If txtAccId.Text = "" Then Exit Sub

        setMyCursor(Me, True)

        ' These hold column fragments for the monthly pivot. strList feeds the PIVOT IN list,
        ' strViewList the null-free month columns, strListSum the labelled output columns,
        ' strTotal the 0.00 placeholders of the Total row, and strTotal2 the expression adding all
        ' months into Total. They stay empty when the month split is off.
        Dim strListSum As String = ""
        Dim strList As String = ""
        Dim strViewList As String = ""
        Dim strTotal As String = ""
        Dim strTotal2 As String = ""

        If ckDivisionByMonth.Checked = True Then
            Dim daDate As New SqlDataAdapter
            Dim dtDate As New DataTable
            With daDate
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' Produces one row per calendar month touched by Date1..Date2. The recursive
                    ' CTE counts x from 1 to the day count plus one; DATEADD(DAY,x,@Date1-1) turns
                    ' x=1 into Date1, so both ends are included. Grouping by month leaves MinDate
                    ' and MaxDate of the whole range on every row, plus the month number, a
                    ' two-digit year and the month name. maxrecursion 32000 caps the range at
                    ' 32000 days.
                    .CommandText = "DECLARE @DiffDate INT " & _
                                   "DECLARE @MinDate DATETIME " & _
                                   "DECLARE @MaxDate DATETIME " & _
                                   "SELECT @DiffDate = DATEDIFF(D,@Date1, @Date2)+1; " & _
                                   "             WITH MyId(x)         " & _
                                   "AS (SELECT x = 1 " & _
                                   "UNION ALL " & _
                                   "SELECT x + 1 " & _
                                   "FROM MyId " & _
                                   "WHERE x < @DiffDate),                  MissingDates    " & _
                                   "AS (SELECT x, DATEADD(DAY,x,@Date1-1) AS 'Date' " & _
                                   "FROM MyId),                      ViewSkipedDates " & _
                                   "AS (SELECT @DiffDate AS Diff, Date " & _
                                   "FROM MissingDates),            vAllDates " & _
                                   "AS (SELECT (SELECT Min(Date) FROM ViewSkipedDates) AS MinDate, " & _
                                   "(SELECT Max(Date) FROM ViewSkipedDates) AS MaxDate, " & _
                                   "Date, MONTH(Date) AS 'IntMonth', YEAR(Date) AS 'IntYear', DATENAME(month, Date) AS 'MonthName' " & _
                                   "                        FROM ViewSkipedDates) " & _
                                   " SELECT MinDate, MaxDate, IntMonth, SUBSTRING(STR(IntYear,4),3,2) AS IntYear, MonthName FROM vAllDates GROUP BY MinDate, MaxDate, MonthName, IntMonth, IntYear " & _
                                   "ORDER BY IntYear, IntMonth " & _
                                   "OPTION (maxrecursion 32000) "
                    ' The pickers are reset to run from the earliest journal date to today. This
                    ' must happen before Date1 and Date2 are added below, because the parameters
                    ' take the picker values at that moment, and the main query reads the same
                    ' pickers.
                    If rBtnAllDates.Checked = True Then
                        Dim mySqlCmd As New SqlCommand(Journal.ViewJnvBill() & " SELECT MIN(JnvDate) AS MinDate FROM vJnvDetails ",
                        objConn)
                        objConn.Open()
                        Try
                            Dim objMinDate As Object = mySqlCmd.ExecuteScalar
                            ' A null or DBNull minimum means there are no journal rows, and the
                            ' start picker keeps its value.
                            If objMinDate IsNot Nothing AndAlso Not IsDBNull(objMinDate) Then DateTimePicker1.Value = CDate(objMinDate)
                        Catch myerror As SqlException
                            MsgBox(myerror.Message)
                        End Try
                        ' The connection is closed again so the adapter's Fill opens and closes it
                        ' itself.
                        objConn.Close()
                        DateTimePicker2.Value = Now
                    End If

                    .Parameters.AddWithValue("Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("Date2", DateTimePicker2.Value.Date)

                End With
                ' On failure only a message is shown; dtDate stays empty, and so do the column
                ' lists.
                Try
                    .Fill(dtDate)
                Catch myerror As SqlException
                    MsgBox(myerror.Message)
                End Try

            End With   'With daDate
            ' Each month row appends one entry to every list, preceded by a comma (a plus for
            ' strTotal2); the first separator is stripped after the loop. The pivot key is the
            ' two-digit year followed by the month number: year digits 11 and month 1 give [111],
            ' and 01 with month 11 gives [0111]. The SQL side builds JnvMonth the same way.
            For I As Integer = 0 To dtDate.Rows.Count - 1
                strListSum += ","
                strList += ","
                strViewList += ","
                strTotal += ","
                ' The first month's label carries the start day of the range and the last month's
                ' label the end day; middle months show only name and year. With a single month
                ' only this first branch runs, so its label shows the start day alone.
                If I = 0 Then
                    Dim MinDate As Date = CDate(dtDate.Rows(I)("MinDate"))
                    strListSum += "COALESCE([" & dtDate.Rows(I)("IntYear") & dtDate.Rows(I)("IntMonth") & "],0) AS '" & MinDate.Day & "-" & dtDate.Rows(I)("MonthName") & " " & dtDate.Rows(I)("IntYear") & "'"
                    strTotal += "0.00 AS '" & MinDate.Day & "-" & dtDate.Rows(I)("MonthName") & " " & dtDate.Rows(I)("IntYear") & "'"
                ElseIf (I = dtDate.Rows.Count - 1) Then
                    Dim MaxDate As Date = CDate(dtDate.Rows(I)("MaxDate"))
                    strListSum += "COALESCE([" & dtDate.Rows(I)("IntYear") & dtDate.Rows(I)("IntMonth") & "],0) AS '" & MaxDate.Day & "-" & dtDate.Rows(I)("MonthName") & " " & dtDate.Rows(I)("IntYear") & "'"
                    strTotal += "0.00 AS '" & MaxDate.Day & "-" & dtDate.Rows(I)("MonthName") & " " & dtDate.Rows(I)("IntYear") & "'"
                Else
                    strListSum += "COALESCE([" & dtDate.Rows(I)("IntYear") & dtDate.Rows(I)("IntMonth") & "],0) AS '" & dtDate.Rows(I)("MonthName") & " " & dtDate.Rows(I)("IntYear") & "'"
                    strTotal += "0.00 AS '" & dtDate.Rows(I)("MonthName") & " " & dtDate.Rows(I)("IntYear") & "'"
                End If
                strList += "[" & dtDate.Rows(I)("IntYear") & dtDate.Rows(I)("IntMonth") & "]"
                strViewList += "COALESCE([" & dtDate.Rows(I)("IntYear") & dtDate.Rows(I)("IntMonth") & "],0) AS [" & dtDate.Rows(I)("IntYear") & dtDate.Rows(I)("IntMonth") & "]"
                strTotal2 += "+[" & dtDate.Rows(I)("IntYear") & dtDate.Rows(I)("IntMonth") & "]"
            Next
            ' Drops the leading separator from every list, so strTotal2 becomes, for example,
            ' "[111]+[112] AS Total". Checking strListSum alone is enough, since all five lists
            ' grow together.
            If strListSum.Length <> 0 Then
                strListSum = strListSum.Substring(1, strListSum.Length - 1)
                strList = strList.Substring(1, strList.Length - 1)
                strViewList = strViewList.Substring(1, strViewList.Length - 1)
                strTotal = strTotal.Substring(1, strTotal.Length - 1)
                strTotal2 = strTotal2.Substring(1, strTotal2.Length - 1) & " AS Total"
            End If
        End If

        Dim myString As String = ""

        If rBtnFromDates.Checked = True Then
            ' Dates are compared after CONVERT style 112 strips the time of day, so both bounds
            ' take in whole days.
            myString = "AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked Then
            myString = "AND YEAR(b.JnvDate) = @Year "
        End If

        ' Debit keeps only TypeNo 2 lines and Credit only TypeNo 1; otherwise both are netted. The
        ' fragment lands in the WHERE of vDCB, so it limits journal lines before they are summed.
        If rBtnDebit.Checked = True Then
            myString += "AND a.TypeNo = 2 "
        ElseIf rBtnCredit.Checked = True Then
            myString += "AND a.TypeNo = 1 "
        End If

        Dim dataAdapter As New SqlDataAdapter
        Dim dtBalance As New DataTable
        Dim dvBalance As DataView
        With dataAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .CommandTimeout = 500
                .Connection = objConn
                ' In both query forms, vDCB nets each account per month and year: TypeNo 1 lines
                ' add and TypeNo 2 lines subtract. Each amount is converted by multiplying by
                ' CurrRate2 when @CurrNo is 1 and dividing otherwise; a missing rate counts as 1
                ' and a zero divisor is replaced by 1. vAccBalance then rolls balances up: a chart
                ' account gathers every vDCB row whose SubAccMap begins with its own map, so map
                ' "1:2" also gathers "1:2:5".
                If ckDivisionByMonth.Checked Then
                    ' vAccBalance keeps month and year here and builds the same pivot key.
                    ' Accounts without lines get year 0 and key "00", which matches no pivot
                    ' column, so they show zeros and no year suffix. The pivot groups by every
                    ' other column, year included, so an account active in two years yields two
                    ' rows, told apart by the year added to Name. The appended Total row has
                    ' TypeNo 1000, so it sorts after types 11 to 15.
                    .CommandText = "WITH vDCB AS " & _
                                "( SELECT MONTH(b.JnvDate) AS JnvMonth, YEAR(b.JnvDate) AS JnvYear, a.AccId, c.SubAccMap, " & _
                                "       SUM(CONVERT(decimal(18,2), (CASE WHEN a.TypeNo = 1 " & _
                                "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " & _
                                "                                        ELSE 0.00 END)- " & _
                                "                                  (CASE WHEN a.TypeNo = 2 " & _
                                "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " & _
                                "                                        ELSE 0.00 END))) AS AccBalance " & _
                                "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                "                  LEFT OUTER JOIN (SELECT * FROM ChartAcc WHERE AccTypeNo IN (11,12,13,14,15)) AS c ON a.AccId = c.AccId " & _
                                "                  LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
                                "WHERE COALESCE(c.AccTypeNo,0) <> 0 " & myString & " GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap)  " & _
                                ",vAccBalance AS " & _
                                "( SELECT LTRIM(SUBSTRING(STR(COALESCE(JnvYear,0),4),3,2))+LTRIM(STR(COALESCE(JnvMonth,0))) AS JnvMonth, COALESCE(JnvYear,0) AS JnvYear, a.AccTypeNo, a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance " & _
                                "FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'') GROUP BY COALESCE(JnvMonth,0), COALESCE(JnvYear,0), a.AccTypeNo, a.AccId)  " & _
                                ",vDaMoYe AS (SELECT AccTypeNo AS 'TypeNo', InvTypeName AS 'Type', Name, " & strViewList & ", Currency, IsSubAcc, SubAccMap, AccNo " & _
                                " FROM  (SELECT a.JnvMonth, a.JnvYear, c.InvTypeName, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) + ' '+ (CASE WHEN a.JnvYear = 0 THEN '' ELSE LTRIM(STR(a.JnvYear)) END) AS Name, " & _
                                "         (a.AccBalance-(a.AccBalance*2)) AS 'Balance', @CurrSymb AS 'Currency', b.IsSubAcc, a.AccTypeNo, b.SubAccMap, b.AccNo  " & _
                                " FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc WHERE AccTypeNo IN (11,12,13,14,15)) AS b ON a.AccId = b.AccId " & _
                                "                     LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo " & _
                                "  WHERE COALESCE(b.AccTypeNo,0) <> 0) AS SourceTable " & _
                                " Pivot (SUM(Balance) FOR JnvMonth IN (" & strList & ")) AS vPivotTable) " & _
                                " SELECT TypeNo, Type, Name, IsSubAcc, " & strTotal2 & ", Currency, " & strListSum & ", SubAccMap, AccNo FROM vDaMoYe " & _
                                " UNION ALL SELECT 1000 AS TypeNo, 'Total' AS Type, 'Profit or Loss' AS Name, 'FALSE' AS IsSubAcc, 0.00 AS Total, " & _
                                " @CurrSymb AS 'Currency'," & strTotal & ", '0' AS SubAccMap, '0' AS AccNo "
                Else
                    ' vAccBalance sums per account only. Total is the negated balance, except for
                    ' the account in txtAccId, whose value is replaced by @StockAmount. Name is
                    ' indented by five spaces per colon in SubAccMap beyond the first, so "1:2:5"
                    ' gets 5 spaces before "*AccNo: AccName". No Total row is added in this form.
                    .CommandText = "WITH vDCB AS " & _
                                    "( SELECT MONTH(b.JnvDate) AS JnvMonth, YEAR(b.JnvDate) AS JnvYear, a.AccId, c.SubAccMap, " & _
                                    "       SUM(CONVERT(decimal(18,2), (CASE WHEN a.TypeNo = 1 " & _
                                    "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " & _
                                    "                                        ELSE 0.00 END)- " & _
                                    "                                  (CASE WHEN a.TypeNo = 2 " & _
                                    "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " & _
                                    "                                        ELSE 0.00 END))) AS AccBalance " & _
                                    "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                    "                  LEFT OUTER JOIN (SELECT * FROM ChartAcc WHERE AccTypeNo IN (11,12,13,14,15)) AS c ON a.AccId = c.AccId " & _
                                    "                  LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
                                    "WHERE COALESCE(c.AccTypeNo,0) <> 0 " & myString & " GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap)  " & _
                                    ",vAccBalance AS " & _
                                    "( SELECT a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance " & _
                                    "FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'') GROUP BY a.AccId) " & _
                                    " SELECT c.InvTypeName AS Type, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) AS Name, " & _
                                    "       (CASE WHEN b.AccId = @AccId THEN @StockAmount ELSE (a.AccBalance-(a.AccBalance*2)) END) AS 'Total', @CurrSymb AS 'Currency', b.IsSubAcc, b.AccTypeNo AS TypeNo, b.SubAccMap, b.AccNo " & _
                                    "FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc WHERE AccTypeNo IN (11,12,13,14,15)) AS b ON a.AccId = b.AccId " & _
                                    "                   LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo WHERE COALESCE(b.AccTypeNo,0) <> 0 "
                End If

                ' Both query forms get every parameter; @AccId and @StockAmount are read only by
                ' the single-total form, and @Year only under the year filter.
                .Parameters.AddWithValue("@AccId", txtAccId.Text)
                ' CDec throws if txtStockAmount does not hold a number, including when it is
                ' empty; the load then stops with a message.
                Dim decStockAmount As Decimal
                Try
                    decStockAmount = CDec(txtStockAmount.Text)
                Catch myerror As Exception
                    MsgBox(myerror.Message)
                    setMyCursor(Me, False)
                    Exit Sub
                End Try
                .Parameters.AddWithValue("@StockAmount", decStockAmount)
                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                ' @CurrNo takes the combo's selected value, and @CurrSymb its displayed text,
                ' which fills the Currency column.
                .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                .Parameters.AddWithValue("@CurrSymb", cboCurr.Text)
                .Parameters.AddWithValue("@Year", nupYear.Value)
            End With
            Try
                ' dvBalance is assigned only after a successful Fill, and the catch returns before
                ' it is used.
                .Fill(dtBalance)
                dvBalance = New DataView(dtBalance)
            Catch myerror As SqlException
                MsgBox(myerror.Message)
                setMyCursor(Me, False)
                Exit Sub
            End Try
        End With
        ' Sorting by TypeNo keeps the monthly Total row (TypeNo 1000) last, and the column sums
        ' below write into the final row.
        dvBalance.Sort = "TypeNo, SubAccMap, AccNo"
        With grd
            ' Clearing DataSource first lets the grid rebuild its columns, since the two query
            ' forms return different column sets.
            .DataSource = Nothing
            .DataSource = dvBalance
            ' TotalWidth is what remains for Name after a 20-pixel margin and the fixed Type,
            ' Total and Currency widths: an 800-pixel grid leaves 800-20-100-130-60 = 490.
            Dim TotalWidth As Integer = .Width - 20
            With .Columns("Type")
                .Width = 100
                TotalWidth -= 100
                .DefaultCellStyle.ForeColor = Color.Black
            End With
            With .Columns("Total")
                .Width = 130
                TotalWidth -= 130
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Currency").Width = 60
            TotalWidth -= 60
            With .Columns("Name")
                ' In monthly mode Name gets a fixed 250; freezing it keeps names in view while the
                ' month columns scroll sideways.
                If ckDivisionByMonth.Checked Then
                    .Width = 250
                Else
                    .Width = TotalWidth
                End If
                .Frozen = True
            End With
            .Columns("IsSubAcc").Visible = False
            .Columns("TypeNo").Visible = False
            .Columns("SubAccMap").Visible = False
            .Columns("AccNo").Visible = False
            If ckDivisionByMonth.Checked Then
                Dim ColumnName As String
                Dim SumColumn As Double
                ' Every column outside the skip list, that is Total and each month column, is
                ' formatted, coloured cell by cell and summed. The sum of rows not flagged as
                ' sub-accounts goes into the last row, which is the Total row, and shows red when
                ' negative.
                For I As Integer = 0 To .ColumnCount - 1
                    ColumnName = .Columns.Item(I).Name
                    If ColumnName = "Type" Or ColumnName = "Name" Or ColumnName = "Currency" Or ColumnName = "IsSubAcc" Or ColumnName = "TypeNo" Or ColumnName = "SubAccMap" Or ColumnName = "AccNo" Then Continue For
                    With .Columns.Item(I)
                        .Width = 100
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    SumColumn = 0
                    For J As Integer = 0 To .RowCount - 1
                        ' Cells below zero turn red and all others blue, zero included.
                        If .Rows.Item(J).Cells.Item(ColumnName).Value < 0 Then
                            .Rows.Item(J).Cells.Item(ColumnName).Style.ForeColor = Color.Red
                        Else
                            .Rows.Item(J).Cells.Item(ColumnName).Style.ForeColor = Color.Blue
                        End If
                        ' Rows flagged as sub-accounts are left out, as in TotalAmount. The Total
                        ' row still holds its 0.00 placeholder here, so it adds nothing.
                        If Not (.Rows.Item(J).Cells.Item("IsSubAcc").Value = "True") Then SumColumn += .Rows.Item(J).Cells.Item(ColumnName).Value
                    Next
                    If .RowCount <> 0 Then
                        .Rows.Item(.RowCount - 1).Cells.Item(ColumnName).Value = SumColumn
                        If SumColumn < 0 Then .Rows.Item(.RowCount - 1).Cells.Item(ColumnName).Style.ForeColor = Color.Red
                    End If
                Next
            End If
        End With
        ' TotalAmount adds the Total cells of rows that are neither the Total row nor
        ' sub-accounts. Sub-account names turn green, and Total cells are red below zero and blue
        ' otherwise.
        Dim TotalAmount As Decimal = 0
        For I As Integer = 0 To grd.RowCount - 1
            ' Only the monthly form returns a row whose Type is "Total"; it is coloured blue and
            ' left out of TotalAmount.
            If grd.Rows(I).Cells("Type").Value = "Total" Then
                grd.Rows(I).Cells("Type").Style.ForeColor = Color.Blue
                grd.Rows(I).Cells("Name").Style.ForeColor = Color.Blue
            Else
                If grd.Rows(I).Cells("IsSubAcc").Value = "True" Then
                    grd.Rows(I).Cells("Name").Style.ForeColor = Color.Green
                Else
                    TotalAmount += grd.Rows(I).Cells("Total").Value
                End If
                If grd.Rows(I).Cells("Total").Value < 0 Then
                    grd.Rows(I).Cells("Total").Style.ForeColor = Color.Red
                Else
                    grd.Rows(I).Cells("Total").Style.ForeColor = Color.Blue
                End If
            End If
        Next
        ' A negative result is shown as a loss of its size, since TotalAmount - TotalAmount*2
        ' equals -TotalAmount: -150.5 gives "Total Loss: 150.50" with profit 0.00. Zero is
        ' reported as profit 0.00.
        If TotalAmount < 0 Then
            lblTotalCredit.Text = "Total Loss: " & (TotalAmount - (TotalAmount * 2)).ToString("n2")
            lblTotalDebit.Text = "Total Profit: " & "0.00"
        Else
            lblTotalDebit.Text = "Total Profit: " & TotalAmount.ToString("n2")
            lblTotalCredit.Text = "Total Loss: " & "0.00"
        End If
        ' This view sets only the profit and loss labels, so the balance label is cleared.
        lblTotalBalance.Text = ""

        ' Export is enabled only when the grid holds at least one row.
        If grd.RowCount = 0 Then
            btnExport.Enabled = False
        Else
            btnExport.Enabled = True
        End If

        setMyCursor(Me, False)
    End Sub
End Class

' Builds a profit-and-loss report in the grid from journal lines posted to accounts of types 11 to
' 15, with amounts converted into the currency picked in cboCurr. It gives either one total per
' account or, when month division is on, one column per month through a SQL PIVOT whose column
' lists are generated here. The flow is: make sure an account is chosen, optionally query a
' calendar to get the month list, build the filter and run the main query on objConn, then bind a
' sorted view and format the grid. Column totals and the overall profit or loss labels are
' computed last. The column names written into the SQL (Type, Name, Total, Currency, IsSubAcc,
' TypeNo, SubAccMap, AccNo) are the same ones the grid code later looks up by name, so both sides
' must change together.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class ProfitLoss
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the radio buttons, checkbox, pickers and text boxes and leaves the grid, the three
    ''' total labels and btnExport updated. It stops early when no account is chosen, when the stock
    ''' amount is not a number, or when the main query fails.
    ''' </summary>
    Private Sub FillProfitAndLossEuro()

        ' The stock amount is shown because the single-total query puts @StockAmount in place of
        ' the computed balance of the account in txtAccId.
        txtStockAmount.Visible = True

        'Select a set of account
        If txtAccId.Text = "" Then SelectAccountList(txtAccId.Text, lblAccountName.Text, txtAccMap.Text)

        ' If the account picker leaves txtAccId empty, the method returns before the busy cursor
        ' is set.
        If txtAccId.Text = "" Then Exit Sub

        setMyCursor(Me, True)

        ' These strings stay empty unless month division is on. Then each gets one entry per
        ' month, built from the same key: SqlStrColumns holds the labelled output columns,
        ' SqlStrColumns2 the PIVOT IN list, SqlStrColumns3 the null-safe pivot columns,
        ' SqlStrColumns4 zero placeholders for the Total row, and SqlStrColumnTotal a "+" chain
        ' summed into the Total column.
        Dim SqlStrColumns As String = ""
        Dim SqlStrColumns2 As String = ""
        Dim SqlStrColumns3 As String = ""
        Dim SqlStrColumns4 As String = ""
        Dim SqlStrColumnTotal As String = ""

        If ckDivisionByMonth.Checked Then
            Dim sqlDataAdp1 As New SqlDataAdapter
            Dim sqlDTable1 As New DataTable

            With sqlDataAdp1
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' A recursive CTE yields day numbers 1 to DiffDate, turns them into every date
                    ' from @Date1 to @Date2, then groups them to one row per month in year and
                    ' month order. MinDate and MaxDate are the first and last day of the whole
                    ' range. IntYear is the last two digits of the year, so it is always two
                    ' characters. The maxrecursion option lets the range run to 32000 days. If
                    ' @Date2 is before @Date1, the anchor row still yields the single month of
                    ' @Date1.
                    .CommandText = "DECLARE @DiffDate INT " & _
                                   "DECLARE @MinDate DATETIME " & _
                                   "DECLARE @MaxDate DATETIME " & _
                                   "SELECT @DiffDate = DATEDIFF(D,@Date1, @Date2)+1; " & _
                                   "             WITH MyId(x)         AS (SELECT x = 1 UNION ALL SELECT x + 1 FROM MyId WHERE x < @DiffDate), " & _
                                   "                 MissingDates    AS (SELECT x, DATEADD(DAY,x,@Date1-1) AS 'Date' FROM MyId), " & _
                                   "                     ViewSkipedDates AS (SELECT @DiffDate AS Diff, Date FROM MissingDates), " & _
                                   "           vAllDates AS (SELECT (SELECT Min(Date) FROM ViewSkipedDates) AS MinDate, (SELECT Max(Date) FROM ViewSkipedDates) AS MaxDate, Date, MONTH(Date) AS 'IntMonth', YEAR(Date) AS 'IntYear', DATENAME(month, Date) AS 'MonthName' " & _
                                   "                        FROM ViewSkipedDates) " & _
                                   " SELECT MinDate, MaxDate, IntMonth, SUBSTRING(STR(IntYear,4),3,2) AS IntYear, MonthName FROM vAllDates GROUP BY MinDate, MaxDate, MonthName, IntMonth, IntYear ORDER BY IntYear, IntMonth OPTION (maxrecursion 32000) "

                    ' In all-dates mode the pickers are moved to the earliest journal date and to
                    ' today, so the month columns cover the whole history. These picker values are
                    ' then used for the calendar parameters and for @Date1/@Date2 below. SqlWhere
                    ' adds no date filter in this mode.
                    If rBtnAllDates.Checked = True Then
                        Dim sqlCmd1 As New SqlCommand(Journal.ViewJnvBill & " SELECT MIN(JnvDate) AS MinDate FROM vJnvDetails ", objConn)
                        objConn.Open()
                        Try
                            Dim objMinDate As Object = sqlCmd1.ExecuteScalar
                            ' With no journal rows, MIN returns DBNull and DateTimePicker1 keeps
                            ' its current value.
                            If Not IsDBNull(objMinDate) Then DateTimePicker1.Value = CDate(objMinDate)
                        Catch ex As SqlException : MsgBox(ex.Message)
                        End Try
                        ' Any SqlException is caught above, so the connection is closed even when
                        ' the scalar query fails.
                        objConn.Close()

                        DateTimePicker2.Value = Now
                    End If

                    .Parameters.AddWithValue("Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("Date2", DateTimePicker2.Value.Date)

                End With
                ' SqlDataAdapter.Fill opens and closes objConn itself when it is closed. On
                ' failure the table stays empty and every column string stays empty.
                Try : .Fill(sqlDTable1)
                Catch ex As SqlException : MsgBox(ex.Message)
                End Try
            End With

            Dim intYear As Integer
            Dim dateMin, dateMax As DateTime

            ' One pass per calendar month row. Despite its name, intYear is the row index.
            For intYear = 0 To sqlDTable1.Rows.Count - 1
                SqlStrColumns &= ","
                SqlStrColumns2 &= ","
                SqlStrColumns3 &= ","
                SqlStrColumns4 &= ","

                ' Only the first and last months are partial ranges, so their labels carry the
                ' start or end day. For example, a range that starts on day 15 gives a first label
                ' of the form "15-MonthName 24". When the range fits in one month there is one
                ' row, and only the first branch runs.
                If intYear = 0 Then
                    dateMin = sqlDTable1.Rows(intYear)("MinDate")

                    SqlStrColumns &= "COALESCE([" & sqlDTable1.Rows(intYear)("IntYear") & sqlDTable1.Rows(intYear)("IntMonth") & "],0) AS '" & dateMin.Day & "-" & sqlDTable1.Rows(intYear)("MonthName") & " " & sqlDTable1.Rows(intYear)("IntYear") & "'"
                    SqlStrColumns4 &= "0.00 AS '" & dateMin.Day & "-" & sqlDTable1.Rows(intYear)("MonthName") & " " & sqlDTable1.Rows(intYear)("IntYear") & "'"
                ElseIf intYear = sqlDTable1.Rows.Count - 1 Then
                    dateMax = sqlDTable1.Rows(intYear)("MaxDate")

                    SqlStrColumns &= "COALESCE([" & sqlDTable1.Rows(intYear)("IntYear") & sqlDTable1.Rows(intYear)("IntMonth") & "],0) AS '" & dateMax.Day & "-" & sqlDTable1.Rows(intYear)("MonthName") & " " & sqlDTable1.Rows(intYear)("IntYear") & "'"
                    SqlStrColumns4 &= "0.00 AS '" & dateMax.Day & "-" & sqlDTable1.Rows(intYear)("MonthName") & " " & sqlDTable1.Rows(intYear)("IntYear") & "'"
                Else
                    SqlStrColumns &= "COALESCE([" & sqlDTable1.Rows(intYear)("IntYear") & sqlDTable1.Rows(intYear)("IntMonth") & "],0) AS '" & sqlDTable1.Rows(intYear)("MonthName") & " " & sqlDTable1.Rows(intYear)("IntYear") & "'"
                    SqlStrColumns4 &= "0.00 AS '" & sqlDTable1.Rows(intYear)("MonthName") & " " & sqlDTable1.Rows(intYear)("IntYear") & "'"
                End If

                ' The pivot key is the two-digit year followed by the month with no padding. For
                ' example, year digits "24" and month 3 give [243], and month 11 gives [2411].
                ' vAccBalance builds JnvMonth the same way, so pivoted values land in these
                ' columns.
                SqlStrColumns2 &= "[" & sqlDTable1.Rows(intYear)("IntYear") & sqlDTable1.Rows(intYear)("IntMonth") & "]"
                SqlStrColumns3 &= "COALESCE([" & sqlDTable1.Rows(intYear)("IntYear") & sqlDTable1.Rows(intYear)("IntMonth") & "],0) AS [" & sqlDTable1.Rows(intYear)("IntYear") & sqlDTable1.Rows(intYear)("IntMonth") & "]"
                SqlStrColumnTotal &= "+[" & sqlDTable1.Rows(intYear)("IntYear") & sqlDTable1.Rows(intYear)("IntMonth") & "]"
            Next

            ' Each string was built with a leading separator, which is dropped here. For example,
            ' ",a,b" becomes "a,b" and "+[243]+[244]" becomes "[243]+[244] AS Total".
            If SqlStrColumns.Length Then
                SqlStrColumns = SqlStrColumns.Substring(1, SqlStrColumns.Length - 1)
                SqlStrColumns2 = SqlStrColumns2.Substring(1, SqlStrColumns2.Length - 1)
                SqlStrColumns3 = SqlStrColumns3.Substring(1, SqlStrColumns3.Length - 1)
                SqlStrColumns4 = SqlStrColumns4.Substring(1, SqlStrColumns4.Length - 1)

                SqlStrColumnTotal = SqlStrColumnTotal.Substring(1, SqlStrColumnTotal.Length - 1) & " AS Total"
            End If

        End If

        Dim SqlWhere As String = ""

        'Select dates
        If rBtnFromDates.Checked Then
            ' Converting with style 112 (yyyymmdd) and back drops the time part, so both picker
            ' dates are inclusive whole days.
            SqlWhere = "AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked Then
            SqlWhere = "AND YEAR(b.JnvDate) = @Year "
        End If
        'TypeNo('1- Credit, 2-Debit')
        If rBtnDebit.Checked Then
            ' TypeNo 2 is debit and 1 is credit, as the vDCB sum below also assumes (credits minus
            ' debits).
            SqlWhere &= "AND a.TypeNo = 2 " 'Type(Credit or Debit)
        ElseIf rBtnCredit.Checked Then
            SqlWhere &= "AND a.TypeNo = 1 "
        End If

        Dim sqlDtAdapter As New SqlDataAdapter
        Dim sqlDTable As New DataTable
        Dim sqlDtvTable As DataView

        With sqlDtAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                ' Value is in seconds, and it is raised because the query pivots and rolls up over
                ' all journal details.
                .CommandTimeout = 500

                .Connection = objConn

                ' In monthly mode the balances stay split by JnvYear and JnvMonth. PIVOT groups by
                ' every non-pivoted column, and Name carries the year, so an account with postings
                ' in two years gives two rows. The UNION ALL adds a 'Total' row with TypeNo 1000
                ' and zero months. Because 1000 sorts after types 11 to 15, it ends up as the last
                ' grid row, where the column sums are written later.
                If ckDivisionByMonth.Checked Then
                    ' vDCB sums, per month and account, credit minus debit amounts in the chosen
                    ' currency. When @CurrNo is 1 the amount is multiplied by CurrRate2, otherwise
                    ' it is divided by it; a missing rate counts as 1 and a zero divisor is
                    ' replaced by 1. vAccBalance then adds to each account every vDCB row whose
                    ' SubAccMap starts with that account's map. For example, an account with map
                    ' "1:2" also collects rows mapped "1:2:5".
                    .CommandText = "WITH vDCB AS " & _
                                        "( SELECT MONTH(b.JnvDate) AS JnvMonth, " & _
                                        "YEAR(b.JnvDate) AS JnvYear, " & _
                                        "a.AccId, " & _
                                        "c.SubAccMap, " & _
                                        "SUM(CONVERT(decimal(18,2), " & _
                                        "(CASE WHEN a.TypeNo = 1 " & _
                                        "        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " & _
                                        "        ELSE 0.00 END)- " & _
                                        "  (CASE WHEN a.TypeNo = 2 " & _
                                        "        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " & _
                                        "        ELSE 0.00 END))) AS AccBalance " & _
                                        "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                                  "LEFT OUTER JOIN (SELECT * FROM ChartAcc WHERE AccTypeNo IN (11,12,13,14,15)) AS c ON a.AccId = c.AccId " & _
                                                  "LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
                                        "WHERE COALESCE(c.AccTypeNo,0) <> 0 " & _
                                        SqlWhere & " " & _
                                        "GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap) " & _
                                  " ,vAccBalance AS " & _
                                        "( SELECT LTRIM(SUBSTRING(STR(COALESCE(JnvYear,0),4),3,2))+LTRIM(STR(COALESCE(JnvMonth,0))) AS JnvMonth, COALESCE(JnvYear,0) AS JnvYear, a.AccTypeNo, a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance " & _
                                        "FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'') " & _
                                        "GROUP BY COALESCE(JnvMonth,0), COALESCE(JnvYear,0), a.AccTypeNo, a.AccId) " & _
                                 " ,vDaMoYe AS (SELECT AccTypeNo AS 'TypeNo', InvTypeName AS 'Type', Name, " & SqlStrColumns3 & ", Currency, IsSubAcc, SubAccMap, AccNo " & _
                                        " FROM " & _
                                              " (SELECT a.JnvMonth, a.JnvYear, c.InvTypeName, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) + ' '+ (CASE WHEN a.JnvYear = 0 THEN '' ELSE LTRIM(STR(a.JnvYear)) END) AS Name, " & _
                                         "         (a.AccBalance-(a.AccBalance*2)) AS 'Balance', @CurrSymb AS 'Currency', b.IsSubAcc, a.AccTypeNo, b.SubAccMap, b.AccNo " & _
                                              "  FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc WHERE AccTypeNo IN (11,12,13,14,15)) AS b ON a.AccId = b.AccId " & _
                                                                    "     LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo " & _
                                             "  WHERE COALESCE(b.AccTypeNo,0) <> 0) AS SourceTable " & _
                                             " Pivot (SUM(Balance) FOR JnvMonth IN (" & SqlStrColumns2 & ")) AS vPivotTable) " & _
                                             " SELECT TypeNo, Type, Name, IsSubAcc, " & SqlStrColumnTotal & ", Currency, " & SqlStrColumns & ", SubAccMap, AccNo FROM vDaMoYe " & _
                                            " UNION ALL SELECT 1000 AS TypeNo, 'Total' AS Type, 'Profit or Loss' AS Name, 'FALSE' AS IsSubAcc, 0.00 AS Total,  @CurrSymb AS 'Currency'," & SqlStrColumns4 & ", '0' AS SubAccMap, '0' AS AccNo "
                Else
                    ' The single-total version collapses vAccBalance to one balance per account.
                    ' AccBalance minus twice itself flips the sign, so 250 shows as -250. The row
                    ' of the account in txtAccId shows @StockAmount instead. No Total row is added
                    ' here, so the month-sum code below does not apply to this shape. Name is
                    ' indented by five spaces for each colon past the first in SubAccMap; a map
                    ' with three colons gets ten spaces.
                    .CommandText = "WITH vDCB AS " & _
                                        "( SELECT MONTH(b.JnvDate) AS JnvMonth, " & _
                                        "YEAR(b.JnvDate) AS JnvYear, " & _
                                        "a.AccId, " & _
                                        "c.SubAccMap, " & _
                                        "SUM(CONVERT(decimal(18,2), " & _
                                        "(CASE WHEN a.TypeNo = 1 " & _
                                        "        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " & _
                                        "        ELSE 0.00 END)- " & _
                                        "  (CASE WHEN a.TypeNo = 2 " & _
                                        "        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " & _
                                        "        ELSE 0.00 END))) AS AccBalance " & _
                                        "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                                  "LEFT OUTER JOIN (SELECT * FROM ChartAcc WHERE AccTypeNo IN (11,12,13,14,15)) AS c ON a.AccId = c.AccId " & _
                                                  "LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
                                        "WHERE COALESCE(c.AccTypeNo,0) <> 0 " & _
                                        SqlWhere & " " & _
                                        "GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap) " & _
                                  " ,vAccBalance AS " & _
                                        "( SELECT a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance " & _
                                        "FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'') " & _
                                        "GROUP BY a.AccId) " & _
                                 " SELECT c.InvTypeName AS Type, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) AS Name, " & _
                                        "       (CASE WHEN b.AccId = @AccId THEN @StockAmount ELSE (a.AccBalance-(a.AccBalance*2)) END) AS 'Total', @CurrSymb AS 'Currency', b.IsSubAcc, b.AccTypeNo AS TypeNo, b.SubAccMap, b.AccNo " & _
                                      "FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc WHERE AccTypeNo IN (11,12,13,14,15)) AS b ON a.AccId = b.AccId " & _
                                                         "   LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo " & _
                                      "WHERE COALESCE(b.AccTypeNo,0) <> 0 "
                End If

                ' @AccId is read only by the single-total query; it is passed in both modes.
                .Parameters.AddWithValue("@AccId", txtAccId.Text)
                ' Empty text counts as 0; other non-numeric text stops the report before the query runs.
                Dim decStockAmount As Decimal = 0
                If Not ckDivisionByMonth.Checked AndAlso txtStockAmount.Text.Trim <> "" AndAlso Not Decimal.TryParse(txtStockAmount.Text, decStockAmount) Then
                    MsgBox("The stock amount is not a valid number.") : setMyCursor(Me, False) : Exit Sub
                End If
                ' In monthly mode the parsing is skipped, so 0 is always sent and the stock amount
                ' has no effect.
                .Parameters.AddWithValue("@StockAmount", decStockAmount)

                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)

                ' cboCurr's value picks the conversion direction in vDCB (1 multiplies, anything
                ' else divides), and its text is shown as the Currency column.
                .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                .Parameters.AddWithValue("@CurrSymb", cboCurr.Text) 'Document UI Currency

                ' Used only when the year radio button adds the YEAR(b.JnvDate) = @Year filter.
                .Parameters.AddWithValue("@Year", nupYear.Value)

            End With

            Try
                ' sqlDtvTable is assigned only when Fill succeeds, and the Catch leaves the
                ' method, so the code after this block always has a view.
                .Fill(sqlDTable)
                sqlDtvTable = New DataView(sqlDTable)
            Catch ex As SqlException
                MsgBox(ex.Message) : Exit Sub
            End Try
        End With

        ' Within each account type the rows are ordered by SubAccMap text, so a child map like
        ' "1:2:5" sorts directly after its parent "1:2". AccNo breaks ties.
        sqlDtvTable.Sort = "TypeNo, SubAccMap, AccNo"

        Dim intRCount, intCCount As Integer
        Dim CTotal As Double
        Dim colName As String
        Dim tWidth As Integer

        With grd
            ' Clearing the source first makes the grid rebuild its columns for the new query
            ' shape, which differs between the two modes.
            .DataSource = Nothing
            .DataSource = sqlDtvTable

            'Size
            tWidth = .Width - 20

            'grid column
            With .Columns("Type")
                ' The fixed widths add up to 290 plus a 20-pixel margin. In the single-total mode
                ' Name takes what is left, for example 900 - 20 - 290 = 590.
                .Width = 100 : tWidth = tWidth - 100
                .DefaultCellStyle.ForeColor = Drawing.Color.Black
            End With

            With .Columns("Total")
                .Width = 130 : tWidth = tWidth - 130
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Currency").Width = 60 : tWidth = tWidth - 60

            With .Columns("Name")
                If ckDivisionByMonth.Checked Then
                    ' With month columns the Name column is fixed at 250 and frozen, so account
                    ' names stay in view while the month columns scroll.
                    .Width = 250
                Else
                    .Width = tWidth
                End If
                .Frozen = True
            End With

            ' The hidden columns are still read below by name for coloring and totals.
            .Columns("IsSubAcc").Visible = False
            .Columns("TypeNo").Visible = False
            .Columns("SubAccMap").Visible = False
            .Columns("AccNo").Visible = False

            'Total of every column and Formatting cell
            'If MonthDivision is checked
            If ckDivisionByMonth.Checked Then

                ' Visits Total and every generated month column; the named fixed columns are
                ' skipped.
                For intCCount = 0 To .ColumnCount - 1
                    colName = .Columns(intCCount).Name
                    If colName = "Type" Or colName = "Name" Or colName = "Currency" Or colName = "IsSubAcc" Or colName = "TypeNo" Or colName = "SubAccMap" Or colName = "AccNo" Then
                        Continue For
                    End If

                    With .Columns(intCCount)
                        ' This also resets Total from 130 to 100 in monthly mode.
                        .Width = 100

                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    CTotal = 0.0
                    ' Values are compared late-bound. COALESCE in the query keeps month cells from
                    ' being null.
                    For intRCount = 0 To .RowCount - 1  'See month by month and return negative values entirely in red
                        If .Rows(intRCount).Cells(colName).Value < 0 Then
                            .Rows(intRCount).Cells(colName).Style.ForeColor = Color.Red
                        Else
                            .Rows(intRCount).Cells(colName).Style.ForeColor = Color.Blue
                        End If
                        ' Rows flagged IsSubAcc "True" are left out of the column sum, as they are
                        ' in OperatingCost below. The Total row still holds 0.00 at this point, so
                        ' including it adds nothing.
                        If .Rows(intRCount).Cells("IsSubAcc").Value <> "True" Then CTotal += .Rows(intRCount).Cells(colName).Value
                    Next

                    'Check the rowcount on the grid control there is a row, if so total the column in grid row
                    If .RowCount Then
                        'the column total of row
                        .Rows(.RowCount - 1).Cells(colName).Value = CTotal

                        'If total is negative
                        If CTotal < 0 Then
                            ' Non-negative totals are already blue from the loop above, so only
                            ' the red case is set here.
                            .Rows(.RowCount - 1).Cells(colName).Style.ForeColor = Color.Red
                        End If
                    End If
                Next
            End If
        End With
        'Total of every column and Formatting cell
        Dim OperatingCost As Decimal = 0.0
        ' Runs in both modes. The 'Total' row is only recolored, and it is kept out of
        ' OperatingCost, so the sums written into it are not counted again.
        For intRCount = 0 To grd.RowCount - 1
            If grd.Rows(intRCount).Cells("Type").Value = "Total" Then
                grd.Rows(intRCount).Cells("Type").Style.ForeColor = Color.Blue
                grd.Rows(intRCount).Cells("Name").Style.ForeColor = Color.Blue
            Else
                ' IsSubAcc is compared as the string "True". The monthly Total row carries
                ' 'FALSE', and that row is already handled by the branch above.
                If grd.Rows(intRCount).Cells("IsSubAcc").Value = "True" Then
                    grd.Rows(intRCount).Cells("Name").Style.ForeColor = Color.Green
                Else

                    ' In monthly mode Total is the "+" chain over all months, so this equals the
                    ' sum of every month of the parent rows.
                    OperatingCost += grd.Rows(intRCount).Cells("Total").Value 'Only for Parent Accounts
                End If

                If grd.Rows(intRCount).Cells("Total").Value < 0 Then

                    grd.Rows(intRCount).Cells("Total").Style.ForeColor = Color.Red
                Else
                    grd.Rows(intRCount).Cells("Total").Style.ForeColor = Color.Blue
                End If
            End If

        Next

        If OperatingCost < 0 Then
            ' Subtracting twice the value gives its magnitude. For example, -1250.5 shows as
            ' "Total Loss: 1,250.50" and profit shows 0.00.
            lblTotalCredit.Text = "Total Loss: " & (OperatingCost - (OperatingCost * 2)).ToString("n2")
            lblTotalDebit.Text = "Total Profit: 0.00"
        Else
            lblTotalDebit.Text = "Total Profit: " & OperatingCost.ToString("n2")
            lblTotalCredit.Text = "Total Loss: 0.00"
        End If
        lblTotalBalance.Text = ""

        ' Export is enabled only when the grid has rows.
        If grd.RowCount = 0 Then btnExport.Enabled = False Else btnExport.Enabled = True

        ' Restores the cursor set at the start; the earlier Exit Sub paths after that point return
        ' without reaching here.
        setMyCursor(Me, False)

    End Sub

End Class

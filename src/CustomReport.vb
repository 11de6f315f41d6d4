' Builds a profit-and-loss style report on a form. The user lists accounts in grdAccounts, picks a
' period (all dates, a date range or a year), a currency and an optional debit or credit filter,
' and btnView runs FillProfitAndLoss. That method queries the journal and binds the balances to
' grd. It then colours them and totals them into the profit and loss labels. With month division
' on, it also pivots one column per month and fills DTProfitLoss for the graph report.
' FillgrdAccounts runs during Load to give dtGrdAccounts its columns before any account is added.
' The New, Edit and View buttons switch between the results grid and the account editor, keeping
' their state in the button captions.
Option Explicit On
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Public Class CustomReport
    ''' <summary>
    ''' Becomes True only at the end of CustomReport_Load. Until then cboCurr_SelectedValueChanged
    ''' skips SelectLastRate, so filling and preselecting the currency list during loading does not
    ''' refresh txtRate ahead of the single explicit call made in Load.
    ''' </summary>
    Private FormFinishLoad As Boolean = False
    ''' <summary>
    ''' DTAcc and DVAcc are handed to FillReportData by btnPrint_Click as the print data and its
    ''' sort order.
    ''' </summary>
    Private DTAcc As New DataTable
    Private DVAcc As DataView
    ''' <summary>
    ''' Per-month totals for the graph report, recreated on every FillProfitAndLoss run. It gets
    ''' rows only when month division is on: one row per month column, with its header text and the
    ''' column sum taken from the grid's last row.
    ''' </summary>
    Private DTProfitLoss As DataTable

    ''' <summary>
    ''' Set by the code that opens the form, before Load runs. True makes Load reset the pickers to
    ''' the current month, the year box to the current year and the currency to the configured
    ''' default; False keeps whatever values the caller placed there.
    ''' </summary>
    Public pChangeDate As Boolean = True

    ''' <summary>
    ''' Runs the report for the accounts in grdAccounts and the chosen period, currency and
    ''' debit/credit filter. With month division on, a first query lists the calendar months of the
    ''' period and turns them into SQL fragments for a PIVOT. The second query then returns one
    ''' balance per account (and per month), which is bound to grd, coloured and totalled into the
    ''' profit/loss labels. For months it is also copied into DTProfitLoss.
    ''' </summary>
    Private Sub FillProfitAndLoss()
        setMyCursor(Me, True)
        
        ' Comma- or plus-joined SQL fragments built from the month list, each keyed by a two-digit
        ' year followed by the unpadded month number. For example, January 2024 becomes 241 and
        ' December 2024 becomes 2412. They stay empty when month division is off.
        Dim pListDate As String = ""
        Dim pListDateFormated As String = ""
        Dim pListCalc As String = ""
        Dim pListSum As String = ""
        Dim pListTotalFormat As String = ""
        If ckDivisionByMonth.Checked Then
            Dim DA As New SqlDataAdapter
            Dim DT As New DataTable
            With DA
                .SelectCommand = New SqlClient.SqlCommand

                With .SelectCommand
                    .Connection = objConn
                    ' Lists every calendar month touched by Date1..Date2. MyId counts 1 up to the
                    ' inclusive day span, MissingDates turns each count into Date1+x-1, and the
                    ' GROUP BY collapses the days to one row per month. MinDate and MaxDate are
                    ' the period bounds, repeated on every row and used below to label the first
                    ' and last columns. MAXRECURSION 32000 caps the span; a longer period raises
                    ' an SQL error that the Fill below reports.
                    .CommandText = "DECLARE @DiffDate INT " _
                                 & "DECLARE @MinDate DATETIME " _
                                 & "DECLARE @MaxDate DATETIME " _
                                 & "SELECT @DiffDate = DATEDIFF(D,@Date1, @Date2)+1;" _
                                 & "WITH MyId(x) " _
                                 & "        AS (SELECT x = 1 UNION ALL SELECT x + 1 FROM MyId WHERE x < @DiffDate), " _
                                 & "            MissingDates    AS (SELECT x, DATEADD(DAY,x,@Date1-1) AS 'Date' FROM MyId), " _
                                 & "            ViewSkipedDates AS (SELECT @DiffDate AS Diff, Date FROM MissingDates), " _
                                 & "      vAllDates AS (SELECT (SELECT Min(Date) FROM ViewSkipedDates) AS MinDate, (SELECT Max(Date) FROM ViewSkipedDates) AS MaxDate, Date, MONTH(Date) AS 'IntMonth', YEAR(Date) AS 'IntYear', DATENAME(month, Date) AS 'MonthName' " _
                                 & "                    FROM ViewSkipedDates) " _
                                 & " SELECT MinDate, MaxDate, IntMonth, SUBSTRING(STR(IntYear,4),3,2) AS IntYear, MonthName " _
                                 & "FROM vAllDates " _
                                 & "GROUP BY MinDate, MaxDate, MonthName, IntMonth, IntYear " _
                                 & "ORDER BY IntYear, IntMonth " _
                                 & "OPTION " _
                                 & "(maxrecursion 32000) " _
                                 & ""

                    ' For All Dates the pickers are overwritten with the first journal date and
                    ' today, so the month columns run from the earliest entry to now. This happens
                    ' only with month division on. The balance query ignores these dates, because
                    ' pDateCondition stays empty in this mode.
                    If rBtnAllDates.Checked Then
                        Dim Cmd As New SqlClient.SqlCommand(Journal.ViewJnvBill & " SELECT MIN(JnvDate) AS MinDate FROM vJnvDetails ", objConn)
                        ' objConn is opened just for ExecuteScalar and closed again before
                        ' DA.Fill, which opens and closes a closed connection on its own.
                        objConn.Open()
                        Try
                            Dim objMinDate As Object = Cmd.ExecuteScalar
                            ' An empty journal gives NULL, which leaves DateTimePicker1 unchanged.
                            If objMinDate IsNot Nothing AndAlso Not IsDBNull(objMinDate) Then DateTimePicker1.Value = objMinDate
                        Catch ex As SqlClient.SqlException
                            MsgBox(ex.Message)
                        End Try
                        objConn.Close()
                        DateTimePicker2.Value = Now
                    End If

                    ' Year mode spans 1 Jan to 31 Dec of nupYear. The other modes take the picker
                    ' dates with the time part dropped, so 15 Mar 2024 10:30 becomes 15 Mar 2024.
                    .Parameters.AddWithValue("Date1", If(rbtnYear.Checked, New Date(CInt(nupYear.Value), 1, 1), DateTimePicker1.Value.Date))
                    .Parameters.AddWithValue("Date2", If(rbtnYear.Checked, New Date(CInt(nupYear.Value), 12, 31), DateTimePicker2.Value.Date))
                End With
            End With
            Try
                ' If this query fails the message is shown and DT stays empty, so every fragment
                ' below remains empty.
                DA.Fill(DT)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
            
            Dim i As Integer
            Dim DTMin As Date
            Dim DTMax As Date
            ' Each pass prepends a separator, which is stripped after the loop. Headers show the
            ' start day on the first month and the end day on the last: 15 Mar to 10 May 2024
            ' gives '15-March 24', 'April 24', '10-May 24'. A one-month period takes only the
            ' first branch, so it shows just the start day.
            For i = 0 To DT.Rows.Count - 1
                pListDate &= ","
                pListDateFormated &= ","
                pListCalc &= ","
                pListSum &= ","
                If i = 0 Then '// Min Date
                    DTMin = DT.Rows(i)("MinDate")

                    pListDate &= "COALESCE([" & DT.Rows(i)("IntYear") & DT.Rows(i)("IntMonth") & "],0) AS '" & DTMin.Day & "-" & DT.Rows(i)("MonthName") & " " & DT.Rows(i)("IntYear") & "'"

                    pListSum &= "0.00 AS '" & DTMin.Day & "-" & DT.Rows(i)("MonthName") & " " & DT.Rows(i)("IntYear") & "'"

                ElseIf i = DT.Rows.Count - 1 Then '// Max Date
                    DTMax = DT.Rows(i)("MaxDate")

                    pListDate &= "COALESCE([" & DT.Rows(i)("IntYear") & DT.Rows(i)("IntMonth") & "],0) AS '" & DTMax.Day & "-" & DT.Rows(i)("MonthName") & " " & DT.Rows(i)("IntYear") & "'"

                    pListSum &= "0.00 AS '" & DTMax.Day & "-" & DT.Rows(i)("MonthName") & " " & DT.Rows(i)("IntYear") & "'"

                Else
                    pListDate &= "COALESCE([" & DT.Rows(i)("IntYear") & DT.Rows(i)("IntMonth") & "],0) AS '" & DT.Rows(i)("MonthName") & " " & DT.Rows(i)("IntYear") & "'"

                    pListSum &= "0.00 AS '" & DT.Rows(i)("MonthName") & " " & DT.Rows(i)("IntYear") & "'"

                End If
                ' PIVOT IN list such as [243],[244],[245]. These keys must match the JnvMonth
                ' strings built in vAccBalance, or the month columns come out empty.
                pListDateFormated &= "[" & DT.Rows(i)("IntYear") & DT.Rows(i)("IntMonth") & "]"

                ' Inside vDaMoYe each month column is re-emitted with NULL turned into 0, so the
                ' Total expression and the grid's sign checks and sums never meet NULL.
                pListCalc &= "COALESCE([" & DT.Rows(i)("IntYear") & DT.Rows(i)("IntMonth") & "],0) AS [" & DT.Rows(i)("IntYear") & DT.Rows(i)("IntMonth") & "]"

                ' Adds the already zero-filled month columns into Total, giving [243]+[244]+[245]
                ' AS Total once the leading + is removed.
                pListTotalFormat &= "+[" & DT.Rows(i)("IntYear") & DT.Rows(i)("IntMonth") & "]"
            Next

            ' Strips the leading separator from each fragment; skipped when no month came back.
            If Not pListDate.Length = 0 Then
                '// Remove first ,
                pListDate = pListDate.Substring(1, pListDate.Length - 1)
                pListDateFormated = pListDateFormated.Substring(1, pListDateFormated.Length - 1)
                pListCalc = pListCalc.Substring(1, pListCalc.Length - 1)
                pListSum = pListSum.Substring(1, pListSum.Length - 1)
                pListTotalFormat = pListTotalFormat.Substring(1, pListTotalFormat.Length - 1) & " AS Total"
            End If
        End If

        ' From Dates compares the entry date with its time removed (style 112 yields yyyymmdd), so
        ' entries at any hour of @Date2 are included. Year mode filters on @Year only, and All
        ' Dates adds no date filter.
        Dim pDateCondition As String = ""
        If rBtnFromDates.Checked Then
            pDateCondition = "AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked Then
            pDateCondition = "AND YEAR(b.JnvDate) = @Year "
        End If
        ' Debit keeps only TypeNo 2 lines and Credit only TypeNo 1. The balance formula adds
        ' TypeNo 1 amounts and subtracts TypeNo 2 amounts.
        If rBtnDebit.Checked Then
            pDateCondition &= "AND a.TypeNo = 2 "
        ElseIf rBtnCredit.Checked Then
            pDateCondition &= "AND a.TypeNo = 1 "
        End If

        '// Fill grd
        Dim da1 As New SqlClient.SqlDataAdapter
        Dim dt1 As New DataTable
        Dim DV As DataView
        With da1
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .CommandTimeout = 500
                .Connection = objConn

                ' ChartOfAccType ends up empty, so the ChartAcc join in vDCB has no type filter.
                ' ChartOfAccId limits the rows shown to the ids in the IN list produced by
                ' fnGetAccountsId(grdAccounts).
                Dim ChartOfAccType As String = "WHERE AccTypeNo IN (11,12,13,14,15)"
                Dim ChartOfAccId As String = ChartOfAccType
                ChartOfAccType = ""
                ChartOfAccId = "WHERE AccId IN (" & fnGetAccountsId(grdAccounts) & ") "
                grdAccounts.Visible = False
                

                ' The month query also groups by year, and the year is appended to Name, so a
                ' period crossing a year end yields one row per account per year. An account with
                ' no entries gets JnvYear 0 and key '00', which matches no pivot column. It
                ' therefore appears once, without a year suffix, with every month showing 0.
                If ckDivisionByMonth.Checked Then
                    ' vDCB sums each account's lines per month, with TypeNo 1 adding and TypeNo 2
                    ' subtracting. Amounts are converted by multiplying by CurrRate2 when @CurrNo
                    ' is 1 and dividing otherwise, with a missing or zero rate treated as 1 (100
                    ' at rate 4 gives 400 or 25). vAccBalance rolls these up the tree by matching
                    ' each ChartAcc row to the vDCB rows whose SubAccMap starts with its own, so a
                    ' parent's figure includes its children's. A TypeNo 1000 'Total' row of zeros
                    ' is appended for the grid to fill.
                    .CommandText = "WITH vDCB AS ( " _
                                 & "SELECT MONTH(b.JnvDate) AS JnvMonth, YEAR(b.JnvDate) AS JnvYear, a.AccId, c.SubAccMap, " _
                                 & "       SUM(CONVERT(decimal(18,2), (CASE WHEN a.TypeNo = 1 " _
                                 & "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " _
                                 & "                                        ELSE 0.00 END)- " _
                                 & "                                  (CASE WHEN a.TypeNo = 2 " _
                                 & "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " _
                                 & "                                        ELSE 0.00 END))) AS AccBalance " _
                                 & "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " _
                                 & "                  LEFT OUTER JOIN (SELECT * FROM ChartAcc " & ChartOfAccType & ") AS c ON a.AccId = c.AccId " _
                                 & "                  LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " _
                                 & "WHERE COALESCE(c.AccTypeNo,0) <> 0 " & pDateCondition _
                                 & " GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap) " _
                                 & " ,vAccBalance AS ( " _
                                 & "SELECT LTRIM(SUBSTRING(STR(COALESCE(JnvYear,0),4),3,2))+LTRIM(STR(COALESCE(JnvMonth,0))) AS JnvMonth, COALESCE(JnvYear,0) AS JnvYear, a.AccTypeNo, a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance " _
                                 & "FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'') " _
                                 & "GROUP BY COALESCE(JnvMonth,0), COALESCE(JnvYear,0), a.AccTypeNo, a.AccId) " _
                                 & " ,vDaMoYe AS (SELECT AccTypeNo AS 'TypeNo', InvTypeName AS 'Type', Name, " & pListCalc _
                                                 & ", Currency, IsSubAcc, SubAccMap, AccNo " _
                                                 & " FROM  (SELECT a.JnvMonth, a.JnvYear, c.InvTypeName, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) + ' '+ (CASE WHEN a.JnvYear = 0 THEN '' ELSE LTRIM(STR(a.JnvYear)) END) AS Name, " _
                                                 & "         (a.AccBalance-(a.AccBalance*2)) AS 'Balance', @CurrSymb AS 'Currency', b.IsSubAcc, a.AccTypeNo, b.SubAccMap, b.AccNo " _
                                                 & "  FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc " & ChartOfAccId & ") AS b ON a.AccId = b.AccId " _
                                                 & "                     LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo" _
                                                 & "  WHERE COALESCE(b.AccTypeNo,0) <> 0) AS SourceTable " _
                                                 & " Pivot (SUM(Balance) FOR JnvMonth IN (" & pListDateFormated & ")) AS vPivotTable) " _
                                 & " SELECT TypeNo, Type, Name, IsSubAcc, " & pListTotalFormat & ", Currency, " & pListDate & ", SubAccMap, AccNo" _
                                 & " FROM vDaMoYe " _
                                 & " UNION ALL SELECT 1000 AS TypeNo, 'Total' AS Type, 'Profit or Loss' AS Name, 'FALSE' AS IsSubAcc, 0.00 AS Total, " _
                                 & " @CurrSymb AS 'Currency'," & pListSum & ", '0' AS SubAccMap, '0' AS AccNo "
                Else
                    ' Same vDCB, but vAccBalance totals each account across the whole period,
                    ' giving one row per listed account. Balance - Balance*2 negates the figure,
                    ' so 300 of TypeNo 2 and 100 of TypeNo 1 show as Total 200. The indent is five
                    ' spaces per level below the first: a SubAccMap of '1:2:5' has two colons and
                    ' gets five spaces before '*AccNo: AccName'.
                    .CommandText = "WITH vDCB AS ( " _
                                 & "SELECT MONTH(b.JnvDate) AS JnvMonth, YEAR(b.JnvDate) AS JnvYear, a.AccId, c.SubAccMap, " _
                                 & "       SUM(CONVERT(decimal(18,2), (CASE WHEN a.TypeNo = 1 " _
                                 & "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " _
                                 & "                                        ELSE 0.00 END)- " _
                                 & "                                  (CASE WHEN a.TypeNo = 2 " _
                                 & "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END) " _
                                 & "                                        ELSE 0.00 END))) AS AccBalance " _
                                 & "FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " _
                                 & "                  LEFT OUTER JOIN (SELECT * FROM ChartAcc " & ChartOfAccType & ") AS c ON a.AccId = c.AccId " _
                                 & "                  LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " _
                                 & "WHERE COALESCE(c.AccTypeNo,0) <> 0 " & pDateCondition _
                                 & " GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap) " _
                                 & " ,vAccBalance AS ( " _
                                 & "SELECT a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance " _
                                 & "FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'') " _
                                 & "GROUP BY a.AccId) " _
                                 & " SELECT c.InvTypeName AS Type, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) AS Name, " _
                                 & "       (a.AccBalance-(a.AccBalance*2)) AS 'Total', @CurrSymb AS 'Currency', b.IsSubAcc, b.AccTypeNo AS TypeNo, b.SubAccMap, b.AccNo " _
                                 & "FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc " & ChartOfAccId & ") AS b ON a.AccId = b.AccId " _
                                 & "                   LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo" _
                                 & " WHERE COALESCE(b.AccTypeNo,0) <> 0 "
                End If

                ' Every parameter is supplied whatever the mode, and SQL Server ignores the ones
                ' the text does not reference. In Year mode @Date1 and @Date2 go unused and only
                ' @Year filters.
                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                .Parameters.AddWithValue("@CurrSymb", cboCurr.Text)
                .Parameters.AddWithValue("@Year", nupYear.Value)
            End With
        End With
        ' On an SQL error the grid keeps its previous contents and the rest of the method does not
        ' run.
        Try
            da1.Fill(dt1)
            DV = New DataView(dt1)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try
        da1 = Nothing

        ' Sorting on TypeNo first keeps the 'Total' row (TypeNo 1000) last, as long as account
        ' type numbers stay below 1000. Both the column totals written in the grid loop and
        ' DTProfitLoss read that last row.
        DV.Sort = "TypeNo, SubAccMap, AccNo"
        With grd
            .DataSource = Nothing
            .DataSource = DV

            ' Width budget: start from the grid width less 20 and subtract the fixed Type, Total
            ' and Currency widths (100+130+60). Without months Name gets the rest, so a 900-pixel
            ' grid leaves 590. With months Name is fixed at 250 and frozen, so it stays in view
            ' while the month columns scroll.
            Dim pGrdWidth As Integer = .Width - 20

            With .Columns("Type") '// Acc Code
                .Width = 100
                pGrdWidth = pGrdWidth - 100
                .DefaultCellStyle.ForeColor = Color.Black
            End With

            With .Columns("Total")
                .Width = 130
                pGrdWidth = pGrdWidth - 130
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Currency").Width = 60
            pGrdWidth = pGrdWidth - 60

            With .Columns("Name") '// Acc Name
                If ckDivisionByMonth.Checked Then
                    .Width = 250
                Else
                    .Width = pGrdWidth
                End If
                .Frozen = True
            End With

            ' Helper columns kept for sorting and for the IsSubAcc tests below, but hidden.
            .Columns("IsSubAcc").Visible = False
            .Columns("TypeNo").Visible = False
            .Columns("SubAccMap").Visible = False
            .Columns("AccNo").Visible = False

            ' Every column outside the skip list, Total as well as the months, is formatted,
            ' coloured by sign and summed over rows whose IsSubAcc is False. The sum is written
            ' into the last row. Parent accounts already include their children's movements, so
            ' adding only non-parent rows avoids counting them twice. The appended Total row still
            ' holds 0 in these cells at this point, so it does not change the sum.
            If ckDivisionByMonth.Checked Then
                Dim pTotal As Double
                Dim i As Integer
                Dim a As Integer
                Dim GridColumnName As String
                For i = 0 To .ColumnCount - 1

                    GridColumnName = .Columns(i).Name
                    If (GridColumnName = "Type" Or GridColumnName = "Name" Or GridColumnName = "Currency" Or _
                        GridColumnName = "IsSubAcc" Or GridColumnName = "TypeNo" Or GridColumnName = "SubAccMap" Or GridColumnName = "AccNo") Then

                    Else
                        With .Columns(i)
                            .Width = 100
                            .DefaultCellStyle.Format = "n2"
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End With
                        pTotal = 0
                        For a = 0 To .RowCount - 1
                            If .Rows(a).Cells(GridColumnName).Value < 0 Then
                                .Rows(a).Cells(GridColumnName).Style.ForeColor = Color.Red
                            Else
                                .Rows(a).Cells(GridColumnName).Style.ForeColor = Color.Blue
                            End If
                            If .Rows(a).Cells("IsSubAcc").Value = "False" Then
                                pTotal = pTotal + .Rows(a).Cells(GridColumnName).Value
                            End If
                        Next
                        If Not .RowCount = 0 Then
                            .Rows(.RowCount - 1).Cells(GridColumnName).Value = pTotal
                            If pTotal < 0 Then
                                .Rows(.RowCount - 1).Cells(GridColumnName).Style.ForeColor = Color.Red
                            End If
                        End If
                    End If
                Next
            End If
        End With

        ' Sums Total over non-parent rows, leaving out the 'Total' row. A negative sum is a loss
        ' shown as a positive figure (x - 2x): -150 gives 'Total Loss: 150.00' and 'Total Profit:
        ' 0.00'.
        Dim pTotalDebit As Decimal = 0
        Dim a1 As Integer
        For a1 = 0 To grd.RowCount - 1
            If grd.Rows(a1).Cells("Type").Value = "Total" Then
                grd.Rows(a1).Cells("Type").Style.ForeColor = Color.Blue
                grd.Rows(a1).Cells("Name").Style.ForeColor = Color.Blue
            Else
                If grd.Rows(a1).Cells("IsSubAcc").Value = "True" Then
                    grd.Rows(a1).Cells("Name").Style.ForeColor = Color.Green
                Else
                    pTotalDebit = pTotalDebit + grd.Rows(a1).Cells("Total").Value
                End If
                If grd.Rows(a1).Cells("Total").Value < 0 Then
                    grd.Rows(a1).Cells("Total").Style.ForeColor = Color.Red
                Else
                    grd.Rows(a1).Cells("Total").Style.ForeColor = Color.Blue
                End If
            End If
        Next
        If pTotalDebit < 0 Then
            lblTotalCredit.Text = "Total Loss: " & (pTotalDebit - (pTotalDebit * 2)).ToString("n2")
            lblTotalDebit.Text = "Total Profit: 0.00"
        Else
            lblTotalDebit.Text = "Total Profit: " & pTotalDebit.ToString("n2")
            lblTotalCredit.Text = "Total Loss: 0.00"
        End If
        lblTotalBalance.Text = ""

        ' Export and graph are available only after a run that returned rows.
        If grd.RowCount = 0 Then
            btnExport.Enabled = False
            btnGraph.Enabled = False
        Else
            btnExport.Enabled = True
            btnGraph.Enabled = True
        End If

        '// Used to export 
        DTProfitLoss = New DataTable
        With DTProfitLoss
            If ckDivisionByMonth.Checked Then
                If .Columns.Count = 0 Then
                    .Columns.Add("No", Type.GetType("System.Int32"))
                    .Columns.Add("Date", Type.GetType("System.String"))
                    .Columns.Add("Amount", Type.GetType("System.Double"))

                    Dim GridColumnName1 As String

                    Dim i1 As Integer
                    For i1 = 0 To grd.ColumnCount - 1
                        GridColumnName1 = grd.Columns(i1).Name
                        If (GridColumnName1 = "Type" Or GridColumnName1 = "Name" Or GridColumnName1 = "Currency" Or _
                            GridColumnName1 = "Total" Or GridColumnName1 = "IsSubAcc" Or GridColumnName1 = "TypeNo" _
                            Or GridColumnName1 = "SubAccMap" Or GridColumnName1 = "AccNo") Then

                        Else
                            Dim DR As DataRow = .NewRow()

                            DR(0) = i1
                            DR(1) = grd.Columns(i1).HeaderText
                            DR(2) = grd.Rows(grd.RowCount - 1).Cells(i1).Value
                            .Rows.Add(DR)
                        End If
                    Next
                End If
            End If
        End With
        setMyCursor(Me, False)
    End Sub
    Private Sub CustomReport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub CustomReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Adds the MStatementofAccount item to the main menu status strip; btnClose_Click removes
        ' it again.
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MStatementofAccount})
        MainMenu.MStatementofAccount.ForeColor = System.Drawing.Color.Blue
        '
        setMyCursor(Me, True)
        FillCboCurrency(cboCurr, False)
        '
        If pChangeDate Then
            ' First and last day of the current month; DaysInMonth handles leap years, so February
            ' 2024 gives 1 Feb to 29 Feb.
            DateTimePicker1.Value = Convert.ToDateTime("" & Now.Year & "," & Now.Month & "," & 1)
            DateTimePicker2.Value = Convert.ToDateTime("" & Now.Year & "," & Now.Month & "," & Date.DaysInMonth(Now.Year, Now.Month))
            nupYear.Value = Now.Year
            ' Default currency from the first row of pDTConfig.
            cboCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
        End If
        ' Rate for the selected currency, computed here once; later currency changes go through
        ' cboCurr_SelectedValueChanged.
        txtRate.Text = SelectLastRate(cboCurr.SelectedValue).ToString("n2")
        ckDivisionByMonth.Visible = False
        FillCboCurrency(cboCurrency, False)
        ckDivisionByMonth.Visible = True

        lblAccountName.Text = ""
        btnGraph.Visible = True
        btnPrint.Visible = False
        '
        FillgrdAccounts()
        lblAccountsCount.Text = "Count: " & grd.RowCount.ToString("n0")
        pFormName = ""
        '
        setMyCursor(Me, False)
        FormFinishLoad = True


        FillColors()
    End Sub



    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MStatementofAccount)
        Me.Close()
    End Sub

    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
    End Sub

    Private Sub grd_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles grd.DataBindingComplete
        FillColors()
    End Sub


    Private Sub FillColors()
    End Sub
    Private Sub grd_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Sorted
        FillColors()
    End Sub


    ''' <summary>
    ''' The cursor is set here and again inside FillProfitAndLoss. With month division on, the count
    ''' includes the appended Total row.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        setMyCursor(Me, True)
        FillProfitAndLoss()
        lblAccountsCount.Text = "Count: " & grd.RowCount.ToString("n0")
        setMyCursor(Me, False)
    End Sub

    ''' <summary>
    ''' Shared by the three period radio buttons, so the branches read the current Checked states
    ''' rather than the sender. Only the inputs a mode uses are enabled: pickers and month stepping
    ''' for From Dates, nupYear for Year, neither for All Dates. ckBxWithOldBalance depends on
    ''' lblTitle's text.
    ''' </summary>
    Private Sub rBtnAllDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnFromDates.CheckedChanged, rBtnAllDates.CheckedChanged, rbtnYear.CheckedChanged
        If rBtnAllDates.Checked Then
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            btnNextMonth.Enabled = False
            btnPreviousMonth.Enabled = False
            ' Under the 'Trial Balance' title the check box is left as it is; under any other
            ' title it is hidden and also unchecked.
            If Not lblTitle.Text = "Trial Balance" Then
                ckBxWithOldBalance.Visible = False
                ckBxWithOldBalance.Checked = False
            End If
            nupYear.Enabled = False
        ElseIf rBtnFromDates.Checked Then
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
            btnNextMonth.Enabled = True
            btnPreviousMonth.Enabled = True
            If lblTitle.Text = "Statement of Account" Then
                ckBxWithOldBalance.Visible = True
            End If
            nupYear.Enabled = False

        ElseIf rbtnYear.Checked Then
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
            btnNextMonth.Enabled = False
            btnPreviousMonth.Enabled = False
            If Not lblTitle.Text = "Trial Balance" Then
                ckBxWithOldBalance.Visible = False
                ckBxWithOldBalance.Checked = False
            End If
            nupYear.Enabled = True
        End If
    End Sub

    Private Sub rBtnCurrency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnCurrency.CheckedChanged
        If rBtnCurrency.Checked Then
            cboCurrency.Enabled = True
        Else
            cboCurrency.Enabled = False
        End If
    End Sub

    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        If FormFinishLoad Then
            txtRate.Text = SelectLastRate(cboCurr.SelectedValue).ToString("n2")
        End If
    End Sub

    Private Sub btnPreviousMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousMonth.Click
        ' Steps back one month from DateTimePicker1 and snaps both pickers to that whole month.
        ' DateAdd clamps the day, so 31 Mar 2024 becomes 29 Feb and the range becomes 1 to 29 Feb.
        Dim DT1 As Date = DateAdd(DateInterval.Month, -1, DateTimePicker1.Value)

        DateTimePicker1.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & 1)
        DateTimePicker2.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & Date.DaysInMonth(DT1.Year, DT1.Month))
    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        ' Same as the previous-month step, but forward: 31 Jan 2024 moves to 29 Feb, giving 1 to
        ' 29 Feb.
        Dim DT1 As Date = DateAdd(DateInterval.Month, 1, DateTimePicker1.Value)

        DateTimePicker1.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & 1)
        DateTimePicker2.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & Date.DaysInMonth(DT1.Year, DT1.Month))
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The caption is the mode. 'New' enters account editing: grd is hidden, grdAccounts and
        ' its add/delete buttons are shown, Edit and Delete are disabled, and btnViewReports turns
        ' into Cancel. 'Save' returns to the results layout. btnViewReports_Click's Cancel branch
        ' is the other way out and resets the New and Edit captions.
        If btnNew.Text = "New" Then
            btnNew.Text = "Save"
            btnEdit.Enabled = False
            btnDelete.Enabled = False
            btnViewReports.Text = "Cancel"
            btnViewReports.Tag = 1
            grd.Visible = False
            grdAccounts.Visible = True
            lblReportName.Visible = True
            txtReportName.Visible = True
            btnAddAccount.Visible = True
            btnDeleteAccount.Visible = True
        Else
            btnNew.Text = "New"
            btnEdit.Enabled = True
            btnDelete.Enabled = True
            btnViewReports.Text = "View"
            btnViewReports.Tag = 1
            grd.Visible = True
            grdAccounts.Visible = False
            lblReportName.Visible = False
            txtReportName.Visible = False
            btnAddAccount.Visible = False
            btnDeleteAccount.Visible = False
        End If

    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        ' Same state switch as btnNew_Click, keyed on the 'Edit'/'Save' caption and disabling New
        ' instead of Edit.
        If btnEdit.Text = "Edit" Then
            btnEdit.Text = "Save"
            btnNew.Enabled = False
            btnDelete.Enabled = False
            btnViewReports.Text = "Cancel"
            btnViewReports.Tag = 1
            grd.Visible = False
            grdAccounts.Visible = True
            lblReportName.Visible = True
            txtReportName.Visible = True
            btnAddAccount.Visible = True
            btnDeleteAccount.Visible = True
        Else
            btnEdit.Text = "Edit"
            btnNew.Enabled = True
            btnDelete.Enabled = True
            btnViewReports.Text = "View"
            btnViewReports.Tag = 1
            grd.Visible = True
            grdAccounts.Visible = False
            lblReportName.Visible = False
            txtReportName.Visible = False
            btnAddAccount.Visible = False
            btnDeleteAccount.Visible = False
        End If
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportDatagridToExcel(grd)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' An .rpt file in the Rep folder beside the executable takes precedence over the built-in
        ' CrAccStat report. Each text object below is looked up by name, so it must exist in
        ' whichever layout loads. Dates are written day/month/year without padding, as in
        ' 'Statement From 1/2/2024 To 29/2/2024'.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\Rep\CrAccStat.rpt") Then
            pReport = New ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath + "\Rep\CrAccStat.rpt")
        Else
            pReport = New CrAccStat
        End If

        Dim pDateFromTo As TextObject = pReport.ReportDefinition.ReportObjects("DateFromTo")
        If rBtnAllDates.Checked Then
            pDateFromTo.Text = "All Dates"
        Else
            pDateFromTo.Text = "Statement From " & DateTimePicker1.Value.Day & "/" & DateTimePicker1.Value.Month & "/" & DateTimePicker1.Value.Year _
                            & " To " & DateTimePicker2.Value.Day & "/" & DateTimePicker2.Value.Month & "/" & DateTimePicker2.Value.Year
        End If
        Dim pAccName As TextObject = pReport.ReportDefinition.ReportObjects("AccName")
        pAccName.Text = lblAccountName.Text
        Dim pTotDebit As TextObject = pReport.ReportDefinition.ReportObjects("TotDebit")
        pTotDebit.Text = lblTotalDebit.Text
        Dim pTotCredit As TextObject = pReport.ReportDefinition.ReportObjects("TotCredit")
        pTotCredit.Text = lblTotalCredit.Text
        Dim pTotBalance As TextObject = pReport.ReportDefinition.ReportObjects("TotBalance")
        pTotBalance.Text = lblTotalBalance.Text

        FillReportData(pReport, DTAcc, pDTConfig.Rows(0)("LaserPrinter"), 0, "0", True, True, False, DVAcc.Sort)
        If grd.Columns.Contains("Logo") Then grd.Columns("Logo").Visible = False
    End Sub


    Private Sub btnGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraph.Click
        ' Same external-file lookup for the graph report, fed with DTProfitLoss, which has rows
        ' only after a run with month division on.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\Rep\CrProfitLossGraph.rpt") Then
            pReport = New ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath + "\Rep\CrProfitLossGraph.rpt")
        Else
            pReport = New CrProfitLossGraph
        End If
        FillReportData(pReport, DTProfitLoss, pDTConfig.Rows(0)("LaserPrinter"), 0, "0", True, True, False, "")
    End Sub

    ''' <summary>
    ''' Account list edited in grdAccounts and read by FillProfitAndLoss through
    ''' fnGetAccountsId(grdAccounts). FillgrdAccounts gives it AccId and AccName columns in that
    ''' order, and btnAddAccount_Click fills them by position.
    ''' </summary>
    Dim dtGrdAccounts As New DataTable
    Private Sub FillgrdAccounts()
        Dim da As New SqlDataAdapter
        With da
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' TOP 0 returns no rows, only the two-column schema.
                .CommandText = "SELECT TOP 0 0 AS AccId, N'' AS AccName "
            End With
        End With
        Try
            da.Fill(dtGrdAccounts)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        da = Nothing

        With grdAccounts
            .DataSource = dtGrdAccounts
            .Columns("AccName").HeaderText = "Account"
            .Columns("AccName").Width = 200
        End With
    End Sub

    Private Sub btnAddAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAccount.Click
        Dim pAccId As Integer = 0
        Dim pAccName As String = ""
        SelectAccountList(pAccId, pAccName, "")
        ' A row is added only when SelectAccountList leaves pAccId non-zero. There is no duplicate
        ' check, so the same account can be listed twice; the IN list then just repeats the id.
        If Not pAccId = 0 Then
            Dim dr As DataRow = dtGrdAccounts.NewRow
            dr(0) = pAccId
            dr(1) = pAccName
            dtGrdAccounts.Rows.Add(dr)
        End If
    End Sub

    Private Sub grdAccouts_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAccounts.CellDoubleClick
        Try
            ' Removes the current row from the account list and commits the change in
            ' dtGrdAccounts. Any exception is swallowed without a message.
            RemoveRowInGrd(grdAccounts.CurrentRow)
            dtGrdAccounts.AcceptChanges()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Puts the form back in the results layout like the Cancel branch of btnViewReports_Click.
        ' It differs in setting btnViewReports.Tag to 0 and in leaving the New and Edit captions
        ' unchanged.
        btnNew.Enabled = True
        btnEdit.Enabled = True
        btnDelete.Enabled = True
        btnViewReports.Text = "View"
        btnViewReports.Tag = 0
        grd.Visible = True
        grdAccounts.Visible = False
        lblReportName.Visible = False
        txtReportName.Visible = False
        btnAddAccount.Visible = False
        btnDeleteAccount.Visible = False
    End Sub

    Private Sub btnDeleteAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAccount.Click
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

    End Sub

    Private Sub btnViewReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewReports.Click
        ' Three states read from the caption. View shows the account list without the add/delete
        ' buttons and becomes Back; Back returns to the results. Cancel, set by New or Edit,
        ' leaves editing and restores both their captions and enabled states.
        If btnViewReports.Text = "View" Then
            btnViewReports.Text = "Back"
            grd.Visible = False
            grdAccounts.Visible = True
            lblReportName.Visible = True
            txtReportName.Visible = True
        ElseIf btnViewReports.Text = "Back" Then
            btnViewReports.Text = "View"
            grd.Visible = True
            grdAccounts.Visible = False
            lblReportName.Visible = False
            txtReportName.Visible = False
        ElseIf btnViewReports.Text = "Cancel" Then
            btnViewReports.Text = "View"
            grd.Visible = True
            grdAccounts.Visible = False
            lblReportName.Visible = False
            txtReportName.Visible = False
            btnEdit.Enabled = True
            btnDelete.Enabled = True
            btnAddAccount.Visible = False
            btnDeleteAccount.Visible = False
            btnNew.Enabled = True
            btnEdit.Enabled = True
            btnNew.Text = "New"
            btnEdit.Text = "Edit"
        End If
    End Sub

End Class

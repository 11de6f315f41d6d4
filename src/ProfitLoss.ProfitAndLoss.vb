' Builds a profit-and-loss grid from journal entries for a chosen date range or year, in one
' currency. When month division is on, a first query lists the months in the range and the loop
' turns them into SQL column fragments. The main query then either pivots signed account balances
' into one column per month, or returns one total per account. The rows are sorted into grd,
' coloured and summed into the profit and loss labels. In month mode the totals row is also copied
' into DTProfitLoss for export and graphing.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Partial Public Class ProfitLoss
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole report in one pass: month list, pivot strings, main query, grid layout,
    ''' colouring, profit/loss labels and the export table. The cursor call here is paired with the
    ''' False call at the end and with the one on the SQL error exit.
    ''' </summary>
    Private Sub FillProfitAndLoss()
        Call setMyCursor(Me, True)

        Dim SqlDu As SqlDataAdapter
        Dim DtDu As DataTable
        Dim i As Integer

        Dim DtProfitloss1 As DataTable
        Dim SqlDu1 As SqlDataAdapter

        Dim Datemin1 As Date
        Dim DateMax1 As Date

        ' The five strings are SQL fragments with one entry per month: display-named columns, the
        ' PIVOT IN list, raw-key columns, zero placeholders for the totals row, and a summed Total
        ' expression.
        Dim sColumnPivot As String = ""
        Dim sColumnPivot2 As String = ""
        Dim sColumnPivot3 As String = ""
        Dim sColumnPivot4 As String = ""
        Dim sColumnPivot5 As String = ""

        Dim DtView As DataView

        If ckDivisionByMonth.Checked = True Then

            SqlDu = New SqlDataAdapter
            DtDu = New DataTable

            With SqlDu
                .SelectCommand = New SqlCommand

                With .SelectCommand
                    .Connection = objConn

                    ' The recursive CTE yields one row per day from Date1 to Date2, which the
                    ' GROUP BY reduces to one row per month. MinDate and MaxDate are the range
                    ' ends, and IntYear becomes two-digit text. For 2023-11-15 to 2024-01-10 the
                    ' rows are Nov "23", Dec "23" and Jan "24". maxrecursion 32000 caps the range
                    ' at about 32000 days.
                    .CommandText = "DECLARE @DiffDate INT DECLARE @MinDate DATETIME DECLARE @MaxDate DATETIME SELECT @DiffDate = DATEDIFF(D,@Date1, @Date2)+1;" & _
                                   "              WITH MyId(x)         AS (SELECT x = 1 UNION ALL SELECT x + 1 FROM MyId WHERE x < @DiffDate)," & _
                                   "                  MissingDates    AS (SELECT x, DATEADD(DAY,x,@Date1-1) AS 'Date' FROM MyId)," & _
                                   "                      ViewSkipedDates AS (SELECT @DiffDate AS Diff, Date FROM MissingDates)," & _
                                   "            vAllDates AS (SELECT (SELECT Min(Date) FROM ViewSkipedDates) AS MinDate, (SELECT Max(Date) FROM ViewSkipedDates) AS MaxDate, Date, MONTH(Date) AS 'IntMonth', YEAR(Date) AS 'IntYear', DATENAME(month, Date) AS 'MonthName'" & _
                                   "                         FROM ViewSkipedDates)" & _
                                   "  SELECT MinDate, MaxDate, IntMonth, SUBSTRING(STR(IntYear,4),3,2) AS IntYear, MonthName FROM vAllDates GROUP BY MinDate, MaxDate, MonthName, IntMonth, IntYear ORDER BY IntYear, IntMonth OPTION (maxrecursion 32000) "

                End With
            End With

            ' For all dates, the start picker moves to the earliest journal date and the end
            ' picker moves to today, so the month list covers every entry.
            If rBtnAllDates.Checked = True Then
                Dim oCmd As New SqlCommand(My.Forms.Journal.ViewJnvBill() & " SELECT MIN(JnvDate) AS MinDate FROM vJnvDetails ", objConn)
                objConn.Open()
                Try
                    Dim objMinDate As Object = oCmd.ExecuteScalar
                    ' A NULL result, as with an empty journal, leaves the start picker unchanged.
                    If objMinDate IsNot Nothing AndAlso Not IsDBNull(objMinDate) Then DateTimePicker1.Value = CDate(objMinDate)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
                objConn.Close()

                DateTimePicker2.Value = Now
            End If

            With SqlDu.SelectCommand.Parameters
                ' Year mode replaces the pickers with 1 January to 31 December of nupYear.
                .AddWithValue("Date1", If(rbtnYear.Checked, New Date(CInt(nupYear.Value), 1, 1), DateTimePicker1.Value.Date))
                .AddWithValue("Date2", If(rbtnYear.Checked, New Date(CInt(nupYear.Value), 12, 31), DateTimePicker2.Value.Date))
            End With

            With SqlDu

                Try
                    ' If the fill fails, DtDu stays empty and the loop below adds no month
                    ' columns.
                    .Fill(DtDu)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try


                ' Each month's column key is IntYear followed by IntMonth, such as "2311" or
                ' "241". It must match the JnvMonth text built in vAccBalance, which uses the same
                ' two-digit year and unpadded month.
                For i = 0 To DtDu.Rows.Count - 1
                    sColumnPivot += ","
                    sColumnPivot2 += ","
                    sColumnPivot3 += ","
                    sColumnPivot4 += ","

                    ' The first month's header carries the start day, such as "15-November 23".
                    ' When the range holds a single month, only this branch runs, so the end day
                    ' is not shown.
                    If (i = 0) Then 'Julnal Awal
                        Datemin1 = CDate(DtDu.Rows(i).Item("MinDate"))
                        sColumnPivot += "COALESCE([" & DtDu.Rows(i).Item("IntYear") & DtDu.Rows(i).Item("IntMonth") & "],0)" & " AS '" & Datemin1.Day & "-" & DtDu.Rows(i).Item("MonthName") & " " & DtDu.Rows(i).Item("IntYear") & "'"
                        sColumnPivot4 += "0.00 AS '" & CStr(Datemin1.Day) & "-" & DtDu.Rows(i).Item("MonthName") & " " & DtDu.Rows(i).Item("IntYear") & "'"

                    ElseIf (i = DtDu.Rows.Count - 1) Then 'Jurnal Akhir
                        ' The last month's header carries the end day, such as "10-January 24".
                        ' Middle months show only the month and year.
                        DateMax1 = CDate(DtDu.Rows(i).Item("MaxDate"))
                        sColumnPivot += "COALESCE([" & DtDu.Rows(i).Item("IntYear") & DtDu.Rows(i).Item("IntMonth") & "],0)" & " AS '" & DateMax1.Day & "-" & DtDu.Rows(i).Item("MonthName") & " " & DtDu.Rows(i).Item("IntYear") & "'"
                        sColumnPivot4 += "0.00 AS '" & DateMax1.Day & "-" & DtDu.Rows(i).Item("MonthName") & " " & DtDu.Rows(i).Item("IntYear") & "'"

                    Else
                        sColumnPivot += "COALESCE([" & DtDu.Rows(i).Item("IntYear") & DtDu.Rows(i).Item("IntMonth") & "],0)" & " AS '" & DtDu.Rows(i).Item("MonthName") & " " & DtDu.Rows(i).Item("IntYear") & "'"
                        sColumnPivot4 += "0.00 AS '" & DtDu.Rows(i).Item("MonthName") & " " & DtDu.Rows(i).Item("IntYear") & "'"

                    End If

                    sColumnPivot2 += "[" & DtDu.Rows(i).Item("IntYear") & DtDu.Rows(i).Item("IntMonth") & "]"
                    sColumnPivot3 += "COALESCE([" & DtDu.Rows(i).Item("IntYear") & DtDu.Rows(i).Item("IntMonth") & "],0) AS [" & DtDu.Rows(i).Item("IntYear") & DtDu.Rows(i).Item("IntMonth") & "]"
                    ' This fragment has no comma, only a leading plus, so "+[2311]+[2312]" becomes
                    ' "[2311]+[2312] AS Total" after the first character is cut.
                    sColumnPivot5 += "+[" & DtDu.Rows(i).Item("IntYear") & DtDu.Rows(i).Item("IntMonth") & "]"
                Next

                ' Each string starts with one separator character, which this strips. With no
                ' month rows, all five strings stay empty.
                If sColumnPivot.Length <> 0 Then
                    sColumnPivot = sColumnPivot.Substring(1, sColumnPivot.Length - 1)
                    sColumnPivot2 = sColumnPivot2.Substring(1, sColumnPivot2.Length - 1)
                    sColumnPivot3 = sColumnPivot3.Substring(1, sColumnPivot3.Length - 1)
                    sColumnPivot4 = sColumnPivot4.Substring(1, sColumnPivot4.Length - 1)
                    sColumnPivot5 = sColumnPivot5.Substring(1, sColumnPivot5.Length - 1) & " AS Total"
                End If

            End With
        End If

        ' Adds extra filters to both main queries. A date range compares dates only, because
        ' CONVERT style 112 drops the time. Year mode matches @Year, and all-dates mode adds no
        ' date filter.
        Dim sWhereDate As String = ""

        If rBtnFromDates.Checked = True Then
            sWhereDate = "AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked = True Then
            sWhereDate = "AND YEAR(b.JnvDate) = @Year "
        End If

        ' Debit limits the entries to TypeNo 2 and credit limits them to TypeNo 1.
        If rBtnDebit.Checked = True Then
            sWhereDate += "AND a.TypeNo = 2 "
        ElseIf rBtnCredit.Checked = True Then
            sWhereDate += "AND a.TypeNo = 1 "
        End If

        SqlDu1 = New SqlDataAdapter
        DtProfitloss1 = New DataTable

        With SqlDu1
            .SelectCommand = New SqlCommand

            With .SelectCommand
                .CommandTimeout = 500
                .Connection = objConn

                ' Accounts of types 11 to 15 are the only ones reported.
                Dim TglCr As String = "WHERE AccTypeNo IN (11,12,13,14,15)"
                Dim TglCr2 As String = TglCr

                If ckDivisionByMonth.Checked = True Then

                    ' vDCB sums TypeNo 1 amounts minus TypeNo 2 amounts per month, year and
                    ' account, converted to @CurrNo. For currency 1 the amount is multiplied by
                    ' the rate, and otherwise divided, with a missing or zero rate treated as 1.
                    ' vAccBalance credits each ChartAcc row with every entry whose SubAccMap
                    ' starts with its own, so "1:4" also collects "1:4:2". Accounts with no
                    ' entries come out with month key "00", which no pivot column selects, so
                    ' COALESCE shows 0. Balance is the negation of AccBalance. Name is indented
                    ' five spaces per colon beyond the first, and the year is appended, so each
                    ' account gets one pivot row per year. The UNION ALL adds a TypeNo 1000 totals
                    ' row of zeros, which is filled in on the grid.
                    .CommandText = "WITH vDCB AS ( SELECT MONTH(b.JnvDate) AS JnvMonth, YEAR(b.JnvDate) AS JnvYear, a.AccId, c.SubAccMap," & _
                        "        SUM(CONVERT(decimal(18,2), (CASE WHEN a.TypeNo = 1" & _
                        "                                         THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)" & _
                        "                                         ELSE 0.00 END)-" & _
                        "                                   (CASE WHEN a.TypeNo = 2" & _
                        "                                         THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)" & _
                        "                                         ELSE 0.00 END))) AS AccBalance FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef" & _
                        "                   LEFT OUTER JOIN (SELECT * FROM ChartAcc " & TglCr & ") AS c ON a.AccId = c.AccId" & _
                        "                   LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2" & _
                        " WHERE COALESCE(c.AccTypeNo,0) <> 0 " & sWhereDate & _
                        " GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap)  " & _
                        ",vAccBalance AS ( " & _
                        "SELECT LTRIM(SUBSTRING(STR(COALESCE(JnvYear,0),4),3,2))+LTRIM(STR(COALESCE(JnvMonth,0))) AS JnvMonth, COALESCE(JnvYear,0) AS JnvYear, a.AccTypeNo, a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance " & _
                        "FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'') " & _
                        "GROUP BY COALESCE(JnvMonth,0), COALESCE(JnvYear,0), a.AccTypeNo, a.AccId)  " & _
                        ",vDaMoYe AS (SELECT AccTypeNo AS 'TypeNo', InvTypeName AS 'Type', Name, " & sColumnPivot3 & ", Currency, IsSubAcc, SubAccMap, AccNo  " & _
                        "FROM  " & _
                        "(SELECT a.JnvMonth, a.JnvYear, c.InvTypeName, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) + ' '+ (CASE WHEN a.JnvYear = 0 THEN '' ELSE LTRIM(STR(a.JnvYear)) END) AS Name," & _
                        "          (a.AccBalance-(a.AccBalance*2)) AS 'Balance', @CurrSymb AS 'Currency', b.IsSubAcc, a.AccTypeNo, b.SubAccMap, b.AccNo   " & _
                        "FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc " & TglCr2 & ") AS b ON a.AccId = b.AccId" & _
                        "                      LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo  " & _
                        " WHERE COALESCE(b.AccTypeNo,0) <> 0) AS SourceTable  " & _
                        "Pivot (SUM(Balance) FOR JnvMonth IN (" & sColumnPivot2 & ")) AS vPivotTable)  " & _
                        "SELECT TypeNo, Type, Name, IsSubAcc, " & sColumnPivot5 & ", Currency, " & sColumnPivot & ", SubAccMap, AccNo FROM vDaMoYe  " & _
                        "UNION ALL SELECT 1000 AS TypeNo, 'Total' AS Type, 'Profit or Loss' AS Name, 'FALSE' AS IsSubAcc, 0.00 AS Total, " & _
                        " @CurrSymb AS 'Currency'," & sColumnPivot4 & ", '0' AS SubAccMap, '0' AS AccNo "

                Else
                    ' Same vDCB, but vAccBalance collapses each account to a single total, so
                    ' there are no month columns and no totals row.
                    .CommandText = "WITH vDCB AS ( SELECT MONTH(b.JnvDate) AS JnvMonth, YEAR(b.JnvDate) AS JnvYear, a.AccId, c.SubAccMap," & _
                        "        SUM(CONVERT(decimal(18,2), (CASE WHEN a.TypeNo = 1" & _
                        "                                         THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)" & _
                        "                                         ELSE 0.00 END)-" & _
                        "                                   (CASE WHEN a.TypeNo = 2" & _
                        "                                         THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)" & _
                        "                                         ELSE 0.00 END))) AS AccBalance FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef" & _
                        "                   LEFT OUTER JOIN (SELECT * FROM ChartAcc " & TglCr & ") AS c ON a.AccId = c.AccId" & _
                        "                   LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2" & _
                        " WHERE COALESCE(c.AccTypeNo,0) <> 0 " & sWhereDate & _
                        " GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap)  " & _
                        ",vAccBalance AS ( " & _
                        "SELECT a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance " & _
                        "FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'') " & _
                        "GROUP BY a.AccId)  " & _
                        "SELECT c.InvTypeName AS Type, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) AS Name," & _
                        "        (a.AccBalance-(a.AccBalance*2)) AS 'Total', @CurrSymb AS 'Currency', b.IsSubAcc, b.AccTypeNo AS TypeNo, b.SubAccMap, b.AccNo " & _
                        "FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc " & TglCr2 & ") AS b ON a.AccId = b.AccId" & _
                        "                    LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo" & _
                        " WHERE COALESCE(b.AccTypeNo,0) <> 0 " & _
                        ""
                End If
                ' All five parameters are added in every mode, and each query text uses only the
                ' ones it refers to.
                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                .Parameters.AddWithValue("@CurrSymb", cboCurr.Text)
                .Parameters.AddWithValue("@Year", nupYear.Value)

            End With

            Try
                ' On a SQL error the cursor is restored and the method leaves before the grid or
                ' labels change.
                .Fill(DtProfitloss1)

                DtView = New DataView(DtProfitloss1)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Call setMyCursor(Me, False)
                Exit Sub
            End Try
        End With

        ' Sorting on TypeNo puts the 1000 totals row last, below account types 11 to 15. Later
        ' code relies on this when it treats the last grid row as the totals row.
        DtView.Sort = "TypeNo, SubAccMap, AccNo"

        With grd
            ' Clearing the source first lets the grid rebuild its columns, because the column set
            ' changes between modes.
            .DataSource = Nothing
            .DataSource = DtView

            ' In non-monthly mode Name takes the width left after 20 pixels and the fixed columns.
            ' For an 800-pixel grid that is 800-20-100-130-60 = 490.
            Dim iWidth As Integer = .Width - 20
            Dim s As String

            With .Columns("Type")
                .Width = 100
                iWidth -= 100
                .DefaultCellStyle.ForeColor = Color.Black
            End With

            With .Columns("Total")
                .Width = 130
                iWidth -= 130

                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Currency").Width = 60
            iWidth -= 60

            With .Columns("Name")
                If ckDivisionByMonth.Checked = True Then
                    .Width = 250
                Else
                    .Width = iWidth
                End If
                .Frozen = True
            End With

            .Columns("IsSubAcc").Visible = False
            .Columns("TypeNo").Visible = False
            .Columns("SubAccMap").Visible = False
            .Columns("AccNo").Visible = False

            If ckDivisionByMonth.Checked = True Then
                ' Every month column and Total, which is not in the skip list, is formatted and
                ' coloured red or blue, and its non-sub-account values are summed.
                For j As Integer = 0 To .ColumnCount - 1
                    s = .Columns(j).Name

                    If s = "Type" Or s = "Name" Or s = "Currency" Or s = "IsSubAcc" Or s = "TypeNo" Or s = "SubAccMap" Or s = "AccNo" Then Continue For
                    With .Columns(j)

                        .Width = 100
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With

                    Dim Total As Double = 0

                    For i = 0 To .RowCount - 1
                        If .Rows(i).Cells(s).Value < 0 Then
                            .Rows(i).Cells(s).Style.ForeColor = System.Drawing.Color.Red
                        Else
                            .Rows(i).Cells(s).Style.ForeColor = System.Drawing.Color.Blue
                        End If

                        ' Rows whose IsSubAcc reads "True" are left out of the column sum.
                        If .Rows(i).Cells("IsSubAcc").Value = "False" Then
                            Total += .Rows(i).Cells(s).Value
                        End If
                    Next

                    If .RowCount <> 0 Then
                        ' Writes each column's sum into the last row, which is the totals row.
                        .Rows(.RowCount - 1).Cells(s).Value = Total
                        If Total < 0 Then .Rows(.RowCount - 1).Cells(s).Style.ForeColor = Color.Red
                    End If
                Next
            End If
        End With

        ' TotalRecord adds the Total cell of every row that is neither the totals row nor a
        ' sub-account row.
        Dim TotalRecord As Decimal = 0

        For i = 0 To grd.RowCount - 1
            If grd.Rows(i).Cells("Type").Value = "Total" Then
                grd.Rows(i).Cells("Type").Style.ForeColor = System.Drawing.Color.Blue
                grd.Rows(i).Cells("Name").Style.ForeColor = System.Drawing.Color.Blue
            Else
                If grd.Rows(i).Cells("IsSubAcc").Value = "True" Then
                    grd.Rows(i).Cells("Name").Style.ForeColor = System.Drawing.Color.Green

                Else
                    TotalRecord += grd.Rows(i).Cells("Total").Value
                End If

                If grd.Rows(i).Cells("Total").Value < 0 Then
                    grd.Rows(i).Cells("Total").Style.ForeColor = System.Drawing.Color.Red
                Else
                    grd.Rows(i).Cells("Total").Style.ForeColor = System.Drawing.Color.Blue
                End If
            End If
        Next

        If TotalRecord < 0 Then
            ' TotalRecord minus twice itself is its absolute value, so -250 shows as "Total Loss:
            ' 250.00".
            lblTotalCredit.Text = "Total Loss: " & (TotalRecord - (TotalRecord * 2)).ToString("n2")
            lblTotalDebit.Text = "Total Profit: 0.00"
        Else
            lblTotalDebit.Text = "Total Profit: " & TotalRecord.ToString("n2")
            lblTotalCredit.Text = "Total Loss: 0.00"
        End If

        lblTotalBalance.Text = ""


        '========================FOR EXPORT EXCEL=============================================================
        If grd.RowCount = 0 Then
            ' The export and graph buttons are enabled only when the grid has rows.
            btnExport.Enabled = False
            btnGraph.Enabled = False
        Else
            btnExport.Enabled = True
            btnGraph.Enabled = True
        End If

        ' DTProfitLoss is rebuilt on every call, so Columns.Count is always zero here. Outside
        ' month mode the table stays empty.
        DTProfitLoss = New DataTable

        With DTProfitLoss
            If ckDivisionByMonth.Checked = True Then
                If .Columns.Count = 0 Then
                    .Columns.Add("No", Type.GetType("System.Int32"))
                    .Columns.Add("Date", Type.GetType("System.String"))
                    .Columns.Add("Amount", Type.GetType("System.Double"))

                    Dim iRow As DataRow

                    Dim s As String
                    ' Each month column becomes one row holding its header text and the value from
                    ' the last grid row, which is the totals row. Total and the descriptive
                    ' columns are skipped.
                    For i = 0 To grd.ColumnCount - 1
                        s = grd.Columns(i).Name

                        If s = "Type" Or s = "Name" Or s = "Currency" Or s = "Total" Or s = "IsSubAcc" Or s = "TypeNo" Or s = "SubAccMap" Or s = "AccNo" Then Continue For

                        iRow = .NewRow
                        ' No holds the grid column index rather than a running count, so the first
                        ' month's number follows the columns placed before it.
                        iRow(0) = i
                        iRow(1) = grd.Columns(i).HeaderText
                        iRow(2) = grd.Rows(grd.RowCount - 1).Cells(i).Value

                        .Rows.Add(iRow)
                    Next
                End If

            End If
        End With

        ' Restores the cursor set at the start.
        Call setMyCursor(Me, False)
    End Sub

End Class

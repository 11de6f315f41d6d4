' Builds a profit and loss statement from the journal tables in SQL Server and shows it in grd,
' either as one total per account or split into one column per calendar month. In monthly mode
' FillProfitAndLoss first asks the database for the months between the two date pickers. It turns
' that list into SQL column fragments and splices them, an account filter and a date/type filter
' into one query whose parameters come from the pickers, the currency combo and the year box. The
' result is sorted through a DataView, bound to grd, coloured and totalled. The totals then feed
' the profit/loss labels and, in monthly mode, DTProfitLoss. The shared connection
' AlvetraClass.objConn is opened and closed by hand only for the earliest-date lookup; each
' adapter Fill opens and closes it by itself.
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class AccStatement
    Inherits System.Windows.Forms.Form
#Region " LOAD DATA ACCORDING TO USER RESTRICTION "
    ''' <summary>
    ''' Rebuilds the grid data, the total labels and DTProfitLoss from scratch on each call. The
    ''' wait cursor set first is switched back on the normal exit and on the SQL-error exit of the
    ''' main query.
    ''' </summary>
    Private Sub FillProfitAndLoss()
        Call AlvetraClass.setMyCursor(Me, True)

        ' SQL fragments with one entry per month, filled only in monthly mode: 1 is the labelled
        ' output columns, 2 the pivot key list, 3 the pivot columns with nulls turned to zero, 4
        ' zero placeholders for the total row, and 5 the sum expression for Total. Outside monthly
        ' mode they stay empty.
        Dim strSelectCaseField1 As String = ""
        Dim strSelectCaseField2 As String = ""
        Dim strSelectCaseField3 As String = ""
        Dim strSelectCaseField4 As String = ""
        Dim strSelectCaseField5 As String = ""

        Dim wString As String

        If ckDivisionByMonth.Checked = True Then
            Dim DaConMon As New SqlDataAdapter
            Dim DTConMon As New DataTable
            With DaConMon
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = AlvetraClass.objConn
                    ' The recursive CTE yields one row per day from @Date1 to @Date2 inclusive,
                    ' then groups the days into one row per month. Each row carries the overall
                    ' first and last day, the month number, the two-digit year and the month name.
                    ' Example: 15 Jan 2024 to 10 Mar 2024 gives three rows, for 1/24, 2/24 and
                    ' 3/24. maxrecursion 32000 caps the range at about 32000 days.
                    .CommandText = "DECLARE @DiffDate INT DECLARE @MinDate DATETIME DECLARE @MaxDate DATETIME" & _
                                   " SELECT @DiffDate = DATEDIFF(D,@Date1, @Date2)+1;" & _
                                   "              WITH MyId(x)" & _
                                   "         AS (SELECT x = 1 UNION ALL SELECT x + 1 FROM MyId WHERE x < @DiffDate)," & _
                                   "                  MissingDates    AS (SELECT x, DATEADD(DAY,x,@Date1-1) AS 'Date' FROM MyId)," & _
                                   "                      ViewSkipedDates AS (SELECT @DiffDate AS Diff, Date FROM MissingDates)," & _
                                   "            vAllDates AS (SELECT (SELECT Min(Date) FROM ViewSkipedDates) AS MinDate, (SELECT Max(Date) FROM ViewSkipedDates) AS MaxDate, Date, MONTH(Date) AS 'IntMonth', YEAR(Date) AS 'IntYear', DATENAME(month, Date) AS 'MonthName'" & _
                                   "                         FROM ViewSkipedDates)" & _
                                   "  SELECT MinDate, MaxDate, IntMonth, SUBSTRING(STR(IntYear,4),3,2) AS IntYear, MonthName FROM vAllDates GROUP BY MinDate, MaxDate, MonthName, IntMonth, IntYear ORDER BY IntYear, IntMonth OPTION (maxrecursion 32000) "

                    ' When all dates are chosen, the From picker is moved to the earliest journal
                    ' date and To is set to now. Both this month list and the later @Date1/@Date2
                    ' parameters then span all entries, and the new values show on the form.
                    If rBtnAllDates.Checked = True Then
                        Dim CmdMinDate As New SqlCommand(Journal.ViewJnvBill() & " SELECT MIN(JnvDate) AS MinDate FROM vJnvDetails ", AlvetraClass.objConn)
                        AlvetraClass.objConn.Open()
                        Try
                            Dim MinDate As Object = CmdMinDate.ExecuteScalar
                            ' Only a non-null result moves the picker, so with no journal entries
                            ' the From date keeps its old value.
                            If Not IsDBNull(MinDate) AndAlso MinDate IsNot Nothing Then DateTimePicker1.Value = MinDate
                        Catch SQLexc As SqlException
                            MsgBox(SQLexc.Message)
                        End Try
                        AlvetraClass.objConn.Close()
                        DateTimePicker2.Value = Now
                    End If
                    ' Only the date parts are passed, so the day sequence runs over whole days.
                    .Parameters.AddWithValue("Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("Date2", DateTimePicker2.Value.Date)
                End With
                Try
                    .Fill(DTConMon)
                Catch SQLexc As SqlException
                    MsgBox(SQLexc.Message)
                End Try
            End With
            ' Keep the first and last day of the whole range, so that the first and last month
            ' labels can show a partial month's start or end day.
            Dim VarDate1 As Date
            Dim VarDate2 As Date
            ' Each month's pivot key is the two-digit year followed by the unpadded month number:
            ' March 2024 gives [243] and November 2024 gives [2411]. The main query builds
            ' JnvMonth in the same way, and the two must stay in step or the pivot columns stay
            ' empty.
            For I As Integer = 0 To DTConMon.Rows.Count - 1
                strSelectCaseField1 &= ","
                strSelectCaseField2 &= ","
                strSelectCaseField3 &= ","
                strSelectCaseField4 &= ","
                ' Labels: the first month reads 'Day-MonthName YY' from MinDate, e.g. '15-January
                ' 24'; the last month uses MaxDate's day, e.g. '10-March 24'; months between show
                ' only 'MonthName YY'. With a single month only this first branch runs, so no end
                ' day is shown.
                If I = 0 Then
                    VarDate1 = DTConMon.Rows(I)("MinDate")
                    strSelectCaseField1 &= "COALESCE([" & DTConMon.Rows(I)("IntYear") & DTConMon.Rows(I)("IntMonth") & "],0)" & Space(1) & "AS '" & VarDate1.Day & "-" & DTConMon.Rows(I)("MonthName") & Space(1) & DTConMon.Rows(I)("IntYear") & "'"
                    strSelectCaseField4 &= "0.00 AS '" & VarDate1.Day & "-" _
                                            & DTConMon.Rows(I)("MonthName") & Space(1) & DTConMon.Rows(I)("IntYear") & "'"
                ElseIf I = DTConMon.Rows.Count - 1 Then
                    VarDate2 = DTConMon.Rows(I)("MaxDate")
                    strSelectCaseField1 &= "COALESCE([" & DTConMon.Rows(I)("IntYear") & DTConMon.Rows(I)("IntMonth") & "],0)" & Space(1) & "AS '" & VarDate2.Day & "-" & DTConMon.Rows(I)("MonthName") & Space(1) & DTConMon.Rows(I)("IntYear") & "'"
                    strSelectCaseField4 &= "0.00 AS '" & VarDate2.Day & "-" _
                                            & DTConMon.Rows(I)("MonthName") & Space(1) & DTConMon.Rows(I)("IntYear") & "'"
                Else
                    strSelectCaseField1 &= "COALESCE([" & DTConMon.Rows(I)("IntYear") & DTConMon.Rows(I)("IntMonth") & "],0)" & Space(1) & "AS '" & DTConMon.Rows(I)("MonthName") & Space(1) & DTConMon.Rows(I)("IntYear") & "'"
                    strSelectCaseField4 &= "0.00 AS '" & DTConMon.Rows(I)("MonthName") & Space(1) & DTConMon.Rows(I)("IntYear") & "'"
                End If
                strSelectCaseField2 &= "[" & DTConMon.Rows(I)("IntYear") & DTConMon.Rows(I)("IntMonth") & "]"
                strSelectCaseField3 &= "COALESCE([" & DTConMon.Rows(I)("IntYear") & DTConMon.Rows(I)("IntMonth") & "],0)" & Space(1) & "AS [" & DTConMon.Rows(I)("IntYear") & DTConMon.Rows(I)("IntMonth") & "]"
                strSelectCaseField5 &= "+[" & DTConMon.Rows(I)("IntYear") & DTConMon.Rows(I)("IntMonth") & "]"
            Next
            ' Each fragment starts with its separator (a comma, or '+' for fragment 5), so the
            ' first character is cut off. Fragment 5 becomes, for example, '[241]+[242]+[243] AS
            ' Total'.
            If strSelectCaseField1.Length <> 0 Then
                strSelectCaseField1 = strSelectCaseField1.Substring(1, strSelectCaseField1.Length - 1)
                strSelectCaseField2 = strSelectCaseField2.Substring(1, strSelectCaseField2.Length - 1)
                strSelectCaseField3 = strSelectCaseField3.Substring(1, strSelectCaseField3.Length - 1)
                strSelectCaseField4 = strSelectCaseField4.Substring(1, strSelectCaseField4.Length - 1)
                strSelectCaseField5 = strSelectCaseField5.Substring(1, strSelectCaseField5.Length - 1) & " AS Total"
            End If
        End If

        wString = ""

        ' JnvDate is turned into yyyymmdd text and back, which drops the time of day, so entries
        ' made late on the end date still match @Date2.
        If rBtnFromDates.Checked = True Then
            wString = "AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char, b.JnvDate, 112) AS DateTime) <= @Date2 "
        ElseIf rbtnYear.Checked = True Then
            wString = "AND YEAR(b.JnvDate) = @Year "
        End If
        ' Debit keeps only TypeNo 2 lines and credit only TypeNo 1 lines. In the query, TypeNo 1
        ' adds to an account's balance and TypeNo 2 subtracts.
        If rBtnDebit.Checked = True Then
            wString &= "AND a.TypeNo = 2 "
        ElseIf rBtnCredit.Checked = True Then
            wString &= "AND a.TypeNo = 1 "
        End If

        Dim Da As New SqlDataAdapter
        Dim DT As New DataTable
        Dim DV As DataView

        With Da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .CommandTimeout = 500
                .Connection = AlvetraClass.objConn
                ' By default only accounts of types 11 to 15 are used, both when collecting
                ' entries (MyStrin1) and when listing result rows (MyStrin2).
                Dim MyStrin1 As String = "WHERE AccTypeNo IN (11,12,13,14,15)"
                Dim MyStrin2 As String = MyStrin1
                ' While the account picker grid is shown, entries of every account type are
                ' collected but only the picked AccIds are listed. Hiding the grid afterwards
                ' makes the next call fall back to the type filter.
                If grdAccouts.Visible = True Then
                    MyStrin1 = ""
                    MyStrin2 = "WHERE AccId IN (" & AlvetraClass.fnGetAccountsId(grdAccouts) & ") "
                    grdAccouts.Visible = False
                End If
                If ckDivisionByMonth.Checked = True Then
                    ' vDCB sums each account's lines per month as TypeNo 1 minus TypeNo 2. It
                    ' multiplies by CurrRate2 when @CurrNo is 1 and divides otherwise; a missing
                    ' or zero rate counts as 1. vAccBalance gives each account every vDCB row
                    ' whose SubAccMap begins with its own, so '1:2' also collects '1:2:5'. vDaMoYe
                    ' negates the balance and pivots the keys into month columns, one row per
                    ' account per year, with the year added to Name. UNION ALL appends a zero
                    ' 'Profit or Loss' row with TypeNo 1000.
                    .CommandText = "WITH vDCB AS ( SELECT MONTH(b.JnvDate) AS JnvMonth, YEAR(b.JnvDate) AS JnvYear, a.AccId, c.SubAccMap," & _
                                   "        SUM(CONVERT(decimal(18,2), (CASE WHEN a.TypeNo = 1 " & _
                                   "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)  " & _
                                   "                                        ELSE 0.00 END)- " & _
                                   "                                  (CASE WHEN a.TypeNo = 2 " & _
                                   "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)  " & _
                                   "                                        ELSE 0.00 END))) AS AccBalance " & _
                                   "        FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                   "                  LEFT OUTER JOIN (SELECT * FROM ChartAcc " & MyStrin1 & ") AS c ON a.AccId = c.AccId " & _
                                   "                  LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
                                   "        WHERE COALESCE(c.AccTypeNo,0) <> 0 " & wString & _
                                   "        GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap)" & _
                                   "  ,vAccBalance AS ( SELECT LTRIM(SUBSTRING(STR(COALESCE(JnvYear,0),4),3,2))+LTRIM(STR(COALESCE(JnvMonth,0))) AS JnvMonth, COALESCE(JnvYear,0) AS JnvYear," & _
                                   "        a.AccTypeNo, a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance" & _
                                   "        FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'')" & _
                                   "        GROUP BY COALESCE(JnvMonth,0), COALESCE(JnvYear,0), a.AccTypeNo, a.AccId)" & _
                                   "  ,vDaMoYe AS (SELECT AccTypeNo AS 'TypeNo', InvTypeName AS 'Type', Name, " & strSelectCaseField3 & _
                                   ", Currency, IsSubAcc, SubAccMap, AccNo " & _
                                   " FROM  (SELECT a.JnvMonth, a.JnvYear, c.InvTypeName, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) + ' '+ (CASE WHEN a.JnvYear = 0 THEN '' ELSE LTRIM(STR(a.JnvYear)) END) AS Name, " & _
                                   "         (a.AccBalance-(a.AccBalance*2)) AS 'Balance', @CurrSymb AS 'Currency', b.IsSubAcc, a.AccTypeNo, b.SubAccMap, b.AccNo  " & _
                                   " FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc " & MyStrin2 & ") AS b ON a.AccId = b.AccId " & _
                                   "                     LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo    WHERE COALESCE(b.AccTypeNo,0) <> 0) AS SourceTable " & _
                                   " Pivot (SUM(Balance) FOR JnvMonth IN (" & strSelectCaseField2 & ")) AS vPivotTable) " & _
                                   " SELECT TypeNo, Type, Name, IsSubAcc, " & strSelectCaseField5 & ", Currency, " & strSelectCaseField1 & ", SubAccMap, AccNo" & _
                                   " FROM vDaMoYe " & _
                                   " UNION ALL SELECT 1000 AS TypeNo, 'Total' AS Type, 'Profit or Loss' AS Name, 'FALSE' AS IsSubAcc, 0.00 AS Total, " & _
                                   " @CurrSymb AS 'Currency'," & strSelectCaseField4 & ", '0' AS SubAccMap, '0' AS AccNo "
                Else
                    ' Uses the same vDCB and prefix roll-up, but groups only by account, giving
                    ' one Total per account. Name is indented five spaces per colon beyond the
                    ' first in SubAccMap, so '1:2:5' gets five spaces before '*AccNo: AccName'.
                    ' Total is the negated balance, that is TypeNo 2 amounts minus TypeNo 1
                    ' amounts.
                    .CommandText = "WITH vDCB AS ( SELECT MONTH(b.JnvDate) AS JnvMonth, YEAR(b.JnvDate) AS JnvYear, a.AccId, c.SubAccMap," & _
                                   "        SUM(CONVERT(decimal(18,2), (CASE WHEN a.TypeNo = 1 " & _
                                   "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)  " & _
                                   "                                        ELSE 0.00 END)- " & _
                                   "                                  (CASE WHEN a.TypeNo = 2 " & _
                                   "                                        THEN (CASE WHEN @CurrNo = 1 THEN a.Amount*COALESCE(g.CurrRate2,1) ELSE (a.Amount/(CASE WHEN COALESCE(g.CurrRate2,1) = 0 THEN 1 ELSE COALESCE(g.CurrRate2,1) END)) END)  " & _
                                   "                                        ELSE 0.00 END))) AS AccBalance " & _
                                   "        FROM JnvDetails a LEFT OUTER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef " & _
                                   "                  LEFT OUTER JOIN (SELECT * FROM ChartAcc " & MyStrin1 & ") AS c ON a.AccId = c.AccId " & _
                                   "                  LEFT OUTER JOIN (SELECT * FROM ViewCurrToCurrRate WHERE CurrNo = @CurrNo) g ON a.AmountCurr = g.CurrNo2 " & _
                                   "        WHERE COALESCE(c.AccTypeNo,0) <> 0 " & wString & _
                                   "        GROUP BY MONTH(b.JnvDate), YEAR(b.JnvDate), a.AccId, c.SubAccMap)" & _
                                   "  ,vAccBalance AS ( SELECT a.AccId, SUM(COALESCE(b.AccBalance,0)) AS AccBalance" & _
                                   "        FROM ChartAcc a LEFT OUTER JOIN vDCB b ON COALESCE(a.SubAccMap,'') = COALESCE(LTRIM(SUBSTRING(b.SubAccMap,1,LEN(a.SubAccMap))),'')" & _
                                   "        GROUP BY a.AccId)" & _
                                   "  SELECT c.InvTypeName AS Type, SPACE((LEN(b.SubAccMap)-LEN(REPLACE(b.SubAccMap, ':',''))-1)*5)+'*'+LTRIM(b.AccNo)+': '+LTRIM(b.AccName) AS Name, " & _
                                   "       (a.AccBalance-(a.AccBalance*2)) AS 'Total', @CurrSymb AS 'Currency', b.IsSubAcc, b.AccTypeNo AS TypeNo, b.SubAccMap, b.AccNo" & _
                                   " FROM vAccBalance a LEFT OUTER JOIN (SELECT * FROM ChartAcc " & MyStrin2 & ") AS b ON a.AccId = b.AccId " & _
                                   "                   LEFT OUTER JOIN QuickAccConfig c ON b.AccTypeNo = c.InvTypeNo WHERE COALESCE(b.AccTypeNo,0) <> 0 "
                End If
                ' All five parameters are always added, though each query text uses only those its
                ' date mode needs.
                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                .Parameters.AddWithValue("@CurrSymb", cboCurr.Text)
                .Parameters.AddWithValue("@Year", nupYear.Value)
            End With

            Try
                ' On a SQL error the message is shown, the cursor is restored and the grid keeps
                ' its previous data.
                .Fill(DT)
                DV = New DataView(DT)
            Catch SQLexc As SqlException
                MsgBox(SQLexc.Message)
                Call AlvetraClass.setMyCursor(Me, False)
                Exit Sub
            End Try
        End With

        ' Sorting by TypeNo puts the TypeNo 1000 total row after account rows whose type is below
        ' 1000. The column totals below rely on this, because they are written into the last row.
        ' Within a type, sorting by SubAccMap places a map such as '1:2' before '1:2:5'.
        DV.Sort = "TypeNo, SubAccMap, AccNo"
        With grd
            .DataSource = Nothing
            .DataSource = DV
            ' This is the width left for Name when months are not split: the grid width less 20,
            ' then less Type (100), Total (130) and Currency (60). For example, 800 leaves 490.
            Dim SpaceAmntColumns As Integer = .Width - 20
            With .Columns("Type")
                .Width = 100
                SpaceAmntColumns -= 100
                .DefaultCellStyle.ForeColor = Color.Black
            End With
            With .Columns("Total")
                .Width = 130
                SpaceAmntColumns -= 130
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            .Columns("Currency").Width = 60
            SpaceAmntColumns -= 60
            With .Columns("Name")
                ' In monthly mode Name has a fixed width and is frozen, so it stays in view while
                ' the month columns scroll.
                If ckDivisionByMonth.Checked = True Then
                    .Width = 250
                Else
                    .Width = SpaceAmntColumns
                End If
                .Frozen = True
            End With
            .Columns("IsSubAcc").Visible = False
            .Columns("TypeNo").Visible = False
            .Columns("SubAccMap").Visible = False
            .Columns("AccNo").Visible = False
            ' Every other column, Total included, is treated as an amount: it is formatted, each
            ' cell is coloured by sign, and the column is summed into the last row.
            If ckDivisionByMonth.Checked = True Then
                For colno As Integer = 0 To .ColumnCount - 1
                    Dim WColumnName As String = .Columns(colno).Name
                    If WColumnName = "Type" Or WColumnName = "Name" Or WColumnName = "Currency" _
                    Or WColumnName = "IsSubAcc" Or WColumnName = "TypeNo" Or WColumnName = "SubAccMap" Or WColumnName = "AccNo" Then Continue For
                    With .Columns(colno)
                        .Width = 100
                        .DefaultCellStyle.Format = "n2"
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                    Dim VarTotal As Double = 0.00
                    For J As Integer = 0 To .RowCount - 1
                        If .Rows(J).Cells(WColumnName).Value < 0 Then
                            .Rows(J).Cells(WColumnName).Style.ForeColor = Color.Red
                        Else
                            .Rows(J).Cells(WColumnName).Style.ForeColor = Color.Blue
                        End If
                        ' Only rows whose IsSubAcc reads False add to the column total. The
                        ' profit-or-loss row still holds zeros at this point, so counting it
                        ' changes nothing.
                        If .Rows(J).Cells("IsSubAcc").Value = "False" Then VarTotal += .Rows(J).Cells(WColumnName).Value
                    Next
                    ' The sum goes into the last row, which after sorting is the 'Profit or Loss'
                    ' row.
                    If .RowCount <> 0 Then
                        .Rows(.RowCount - 1).Cells(WColumnName).Value = VarTotal
                        If VarTotal < 0.00 Then .Rows(.RowCount - 1).Cells(WColumnName).Style.ForeColor = Color.Red
                    End If
                Next
            End If
        End With

        ' CurrTotal sums the Total column over rows that are neither the 'Total' row nor IsSubAcc
        ' rows. Skipping the total row filled above keeps its value from being counted twice.
        Dim CurrTotal As Decimal = 0.00
        Dim WColumnNameTotal As String = "Total"
        For rowno As Integer = 0 To grd.RowCount - 1
            ' The total row is found by its Type text; it is only recoloured.
            If grd.Rows(rowno).Cells("Type").Value = "Total" Then
                grd.Rows(rowno).Cells("Type").Style.ForeColor = Color.Blue
                grd.Rows(rowno).Cells("Name").Style.ForeColor = Color.Blue
            Else
                If grd.Rows(rowno).Cells("IsSubAcc").Value = "True" Then
                    grd.Rows(rowno).Cells("Name").Style.ForeColor = Color.Green
                Else
                    CurrTotal += grd.Rows(rowno).Cells("Total").Value
                End If
                If grd.Rows(rowno).Cells(WColumnNameTotal).Value < 0 Then
                    grd.Rows(rowno).Cells(WColumnNameTotal).Style.ForeColor = Color.Red
                Else
                    grd.Rows(rowno).Cells(WColumnNameTotal).Style.ForeColor = Color.Blue
                End If
            End If
        Next

        If CurrTotal < 0 Then
            ' A negative total is shown as a loss with its sign removed (CurrTotal - CurrTotal*2),
            ' and profit is set to zero. For example, -1500 gives 'Total Loss: 1,500.00' under n2
            ' formatting. Otherwise the reverse is shown.
            lblTotalCredit.Text = "Total Loss: " & (CurrTotal - (CurrTotal * 2)).ToString("n2")
            lblTotalDebit.Text = "Total Profit: 0.00"
        Else
            lblTotalDebit.Text = "Total Profit: " & CurrTotal.ToString("n2")
            lblTotalCredit.Text = "Total Loss: 0.00"
        End If
        lblTotalBalance.Text = ""

        ' Export and graph are enabled only when the grid has rows.
        If grd.RowCount = 0 Then
            btnExport.Enabled = False : btnGraph.Enabled = False
        Else
            btnExport.Enabled = True : btnGraph.Enabled = True
        End If

        ' DTProfitLoss is recreated on each call, so the column check below always finds none.
        ' Outside monthly mode it stays an empty table without columns.
        DTProfitLoss = New DataTable
        If ckDivisionByMonth.Checked = True Then
            With DTProfitLoss
                If .Columns.Count = 0 Then
                    .Columns.Add("No", System.Type.GetType("System.Int32"))
                    .Columns.Add("Date", System.Type.GetType("System.String"))
                    .Columns.Add("Amount", System.Type.GetType("System.Double"))
                    For colno As Integer = 0 To grd.ColumnCount - 1
                        Dim WColumnName As String = grd.Columns(colno).Name
                        If WColumnName = "Type" Or WColumnName = "Name" Or WColumnName = "Currency" Or WColumnName = "Total" _
                        Or WColumnName = "IsSubAcc" Or WColumnName = "TypeNo" Or WColumnName = "SubAccMap" Or WColumnName = "AccNo" Then Continue For
                        ' One row per month column: No is the grid column index, Date is the month
                        ' label from the header, and Amount is that month's value from the last
                        ' grid row, the profit or loss row.
                        Dim dr As DataRow = .NewRow
                        dr(0) = colno
                        dr(1) = grd.Columns(colno).HeaderText
                        dr(2) = grd.Rows(grd.RowCount - 1).Cells(colno).Value
                        .Rows.Add(dr)
                    Next
                End If
            End With
        End If

        ' Restore the normal cursor after a successful load.
        Call AlvetraClass.setMyCursor(Me, False)
    End Sub
#End Region
End Class

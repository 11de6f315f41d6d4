' Loads the sales list shown in grdListSale on the ListofSale form. FillListTitle turns the filter
' check boxes and text boxes into SQL fragments and places them into one of two queries. It binds
' the parameters, fills a new DataTable through the shared adapter DA, and then styles the grid
' columns. Without ckBxDivisionBy the query returns one row per bill with its discount and profit
' figures; with it, bills are summed per client, day, month or year. The shared DT and DV are
' replaced only when the fill succeeds, and CalculateTotals is called only after the grid is
' rebound.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class ListofSale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each filter is an SQL fragment that stays empty unless its check box is ticked, so an
    ''' unticked filter adds nothing to the WHERE clause. The same fragments are appended to
    ''' whichever of the two queries is built.
    ''' </summary>
    Private Sub FillListTitle()

        ' The cursor is set back with False on both exits: in the SqlException handler and at the
        ' end of the method.
        setMyCursor(Me, True)
        Dim strClient As String = ""
        Dim strEmp As String = ""
        Dim strSalesman As String = ""
        Dim strWarehouse As String = ""

        ' VB's And does not short-circuit, so all three conditions are evaluated. The fragment is
        ' added only when the box is ticked and the name text box is not empty.
        If ckBxCli.Checked = True And txtCli.Text <> "" And txtCliNo IsNot Nothing Then
            strClient = " AND a.ClientNo = @ClientNo "
        End If

        If ckBxEmp.Checked = True And txtEmp.Text <> "" And txtEmpNo IsNot Nothing Then
            strEmp = " AND EmpNo = @EmpNo "
        End If

        If ckBxSalesman.Checked = True And txtSalesman.Text <> "" And txtSalesmanNo IsNot Nothing Then
            strSalesman = " AND ManNo = @ManNo "
        End If

        Dim strStation As String = ""
        ' The station filter and the @Station parameter depend on the same DT7 row count, so the
        ' fragment never refers to a parameter that was not added.
        If DT7.Rows.Count <> 0 Then
            If ckBxStation.Checked = True And cboStation.Enabled = True Then
                ' EXISTS keeps a bill if any of its detail lines has the chosen station, so a bill
                ' with lines from several stations still matches.
                strStation = " AND EXISTS (SELECT 1 FROM BillDetails d WHERE d.BillNo = a.BillNo AND d.BillYear = a.BillYear AND d.StationId = @Station) "
            End If
        End If

        If ckBxWarehouse.Checked = True And txtWarehouse.Text <> "" And txtWarehouseNo IsNot Nothing Then
            strWarehouse = " AND a.TWareNo = @TWareNo "
        End If

        Dim strdate As String = ""
        Dim strDateTime As String = ""
        Dim strCreditors As String = ""

        ' CONVERT style 112 gives the date as yyyymmdd, and casting it back to DateTime drops the
        ' time. The comparison is therefore by whole days, and a bill at any hour on @Date2 is
        ' still included. Without the range box only the single day @Date0 is listed.
        If ckBxReqDate.Checked = True Then
            strdate = " AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) >= @Date1) " & _
                " AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) <= @Date2) "
        Else
            strdate = " AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) >= @Date0) " & _
                " AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) <= @Date0) "
        End If
        ' When both boxes are ticked, the date and the time text are joined into full timestamps,
        ' so the range runs from the first day's start time to the last day's end time.
        If ckBxReqDateTime.Checked = True And ckBxReqTime.Checked = True Then
            strDateTime = " AND (BillDate >= @Date1 + ' ' + @Time1) " & _
                " AND (BillDate <= @Date2 + ' ' + @Time2) "
        ElseIf ckBxReqTime.Checked = True Then
            ' Style 108 keeps only hh:mi:ss, so the cast value carries a fixed date. Only the time
            ' of day is compared, on every day allowed by the date filter.
            strDateTime = " AND (CAST(CONVERT(char, BillDate, 108) AS DateTime) >= @Time1) " & _
               " AND (CAST(CONVERT(char, BillDate, 108) AS DateTime) <= @Time2) "

        End If

        If ckBxCreditors.Checked = True Then
            strCreditors = " AND Credit = 1 "
        End If

        Dim strCostSales As String = ""
        Dim strDisc As String = ""
        ' strCostSales limits vDetails to lines whose Cost is at least their Sale. strDisc then
        ' keeps only bills that have such a line, because in vTitle b.BillNo is NULL for every
        ' other bill after the LEFT JOIN.
        If ckInvoicesCostsSales.Checked = True And ckBxDivisionBy.Checked = False Then
            strCostSales = "WHERE Cost >= Sale"
            strDisc = "WHERE b.BillNo IS NOT NULL"
        End If

        Dim DTNew As New DataTable
        With DA

            ' A new command on each call means parameters from an earlier fill are not carried
            ' over into this one.
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The timeout is in seconds (600, or ten minutes), which leaves room for the large
                ' grouped queries.
                .CommandTimeout = 600

                If Not ckBxDivisionBy.Checked Then
                    ' vDetails gives per bill the sums of Quantity*Cost and Quantity*Sale and its
                    ' lowest station. vDisc sums the Type 4 settlements. vTitle derives Discount =
                    ' BillRealTotal - BillTotalTtc and Profit = BillTotal - DiscSettl - Cost.
                    ' Example: real total 200, total 180 and settlement 10 give Discount+DiscSettl
                    ' = 30, so DiscPer = 30*100/200 = 15. Cost 80 with Profit 20 gives ProfitPer
                    ' 25. The CASE guards return 0 or 100 when the divisor is zero.
                    .CommandText = _
                        "WITH  vDetails AS " & _
                            "( " & _
                        "	SELECT BillNo, BillYear, SUM(Quantity*Cost) AS Cost, SUM(Quantity*Sale) AS Sale, MIN(StationId) AS StationId " & _
                        "	FROM BillDetails  " & strCostSales & _
                        " 	GROUP BY BillNo, BillYear)" & _
                        " ,vDisc AS " & _
                            "( " & _
                        "	SELECT BillNo, BillYear, SUM(Amount) AS Amount, CurrNo " & _
                        "	FROM BillSettl " & _
                        "	WHERE Type = 4 " & _
                        "	GROUP BY BillNo, BillYear, CurrNo)" & _
                        " ,vTitle AS " & _
                            "( " & _
                        "	SELECT a.*, (a.BillRealTotal-a.BillTotalTtc) AS Discount, COALESCE(c.Amount,0.00) AS DiscSettl, c.CurrNo, b.StationId AS Station, " & _
                        "          d.CurrSymb, COALESCE(b.Cost,0.00) AS Cost, COALESCE(b.Sale,0.00) AS Sale, " & _
                        "          (a.BillTotal -COALESCE(c.Amount,0.00))-COALESCE(b.Cost,0.00) AS Profit " & _
                        "	FROM BillTitle a LEFT OUTER JOIN vDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                        "					 LEFT OUTER JOIN vDisc c ON a.BillNo = c.BillNo AND a.BillYear = c.BillYear " & _
                        "					 LEFT OUTER JOIN Currencys d ON a.BillCurrency = d.CurrNo  " & strDisc & _
                        ")    " & _
                        " SELECT LTRIM(STR(a.BillNo)) + '/' + LTRIM(STR(a.BillYear)) AS 'Sale Number', " & _
                        "Clients.ClientName +' '+COALESCE(Clients.ClientLName,'') AS Client, " & _
                        "        a.BillDate AS 'Date and Time', a.BillTotalTtc AS Total, a.BillTotal AS TotalTht, a.BillLowRate AS LowRate, " & _
                        "        a.CurrSymb AS Currency, a.BillRealTotal, (a.Discount+DiscSettl) AS Discount, " & _
                        "       (CASE WHEN a.BillRealTotal = 0 AND a.BillTotalTtc = 0 THEN 0.00 " & _
                        "             WHEN a.BillRealTotal = 0 AND a.BillTotalTtc <> 0 THEN 100.00 " & _
                        "        ELSE (((a.Discount+a.DiscSettl)*100)/a.BillRealTotal) END) AS DiscPer, " & _
                        "        a.Profit, " & _
                        "       (CASE WHEN a.Cost = 0 AND a.Profit = 0 THEN 0.00 " & _
                        "             WHEN a.Cost = 0 AND a.Profit <> 0 THEN 100.00 " & _
                        "             ELSE ((a.Profit*100)/a.Cost) END) AS ProfitPer, " & _
                        "       a.BillNo, a.BillYear, a.Station " & _
                        " FROM   vTitle a LEFT OUTER JOIN Clients ON a.ClientNo = Clients.ClientNo" & _
                        " WHERE  BillYear > 0 " & _
                        strClient & _
                        strEmp & _
                        strSalesman & _
                        strStation & _
                    strWarehouse & _
                        strdate & _
                        strDateTime & _
                        strCreditors & _
                        " ORDER BY BillDate "
                Else
                    ' strDate_ supplies the Client, Y and M columns and the grouping label that
                    ' becomes BillDate. RbtnAll groups by client with a NULL label; the other
                    ' options merge all clients per day, per month name and year, or per year.
                    Dim strDate_ As String = ""
                    Dim strDate2_ As String = ""

                    If RbtnAll.Checked = True Then
                        strDate_ = " Clients.ClientName AS Client, 0 AS Y, 0 AS M, NULL "
                    ElseIf RbtnDate.Checked = True Then
                        strDate_ = " 'Summary of all Clients' AS Client, 0 AS Y, 0 AS M, CAST(CONVERT(char, BillDate, 112) AS DateTime) "
                    ElseIf RbtnMonth.Checked = True Then
                        strDate_ = " 'Summary of all Clients' AS Client, YEAR(BillDate) AS Y, MONTH(BillDate) AS M, LTRIM(DATENAME(MONTH,(BillDate))) + ' ' + LTRIM(STR(YEAR(BillDate))) "
                    ElseIf RbtnYear.Checked = True Then
                        strDate_ = " 'Summary of all Clients' AS Client, YEAR(BillDate) AS Y, 0 AS M, LTRIM(STR(YEAR(BillDate))) "
                    End If

                    ' BillTitle is joined to one row per bill of BillDetails, with its lowest
                    ' station, so a bill of lines from two stations is counted once.
                    .CommandText = "WITH VSaleT AS " & _
                                 "(SELECT DISTINCT a.*, b.StationId AS Station " & _
                                 "                 FROM   BillTitle a LEFT OUTER JOIN (SELECT BillNo, BillYear, MIN(StationId) AS StationId FROM BillDetails GROUP BY BillNo, BillYear) b " & _
                                 "                 ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear), " & _
                                "VAll AS  (SELECT LTRIM(STR(BillNo)) + '/' + LTRIM(STR(BillYear)) AS 'Sale Number', " & _
                                 "                 " & strDate_ & " AS BillDate, BillTotalTtc, BillTotal AS TotalTht, BillLowRate AS LowRate, Currencys.CurrSymb AS Currency, BillNo, BillYear, Station " & _
                                       "           FROM   VSaleT a LEFT OUTER JOIN Clients ON a.ClientNo = Clients.ClientNo " & _
                                "                 LEFT OUTER JOIN Currencys ON a.BillCurrency = Currencys.CurrNo " & _
                                       "           WHERE  BillYear <> 0 " & _
                        strClient & _
                        strEmp & _
                        strSalesman & _
                                       strStation & _
                    strWarehouse & _
                                       strdate & _
                                       strDateTime & _
                                       strCreditors & _
                        ") " & _
                        "SELECT '' AS 'Sale Number', Client, BillDate AS 'Date and Time', " & _
                            "SUM(BillTotalTtc*LowRate) AS Total, SUM(TotalTht*LowRate) AS TotalTht, '' AS Currency, M AS BillNo, 0 AS BillYear, '' AS Station " & _
                            "FROM VAll GROUP BY Y, M, BillDate, Client ORDER BY Y, M, BillDate, Client "

                End If

                ' The parameters are added whether or not their fragment is in the query. Names
                ' that are not in the command text do not change the result.
                With .Parameters
                    .AddWithValue("@ClientNo", txtCliNo.Text)
                    .AddWithValue("@EmpNo", txtEmpNo.Text)
                    .AddWithValue("@ManNo", txtSalesmanNo.Text)
                    If DT7.Rows.Count <> 0 Then
                        .AddWithValue("@Station", cboStation.SelectedValue)
                    End If
                    .AddWithValue("@TWareNo", txtWarehouseNo.Text)
                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    ' The start time ends in :00 and the end time in :59, so the whole last minute
                    ' is included. For example, 14:30 to 15:45 covers 14:30:00 through 15:45:59.
                    .AddWithValue("@Time1", Time1.Value.Hour & ":" & Time1.Value.Minute & ":00")
                    .AddWithValue("@Time2", Time2.Value.Hour & ":" & Time2.Value.Minute & ":59")
                    .AddWithValue("@CostDiff", nupCostSalePercent.Value)

                    .AddWithValue("@txtRate", CDec(txtRate.Text))

                End With
            End With
            Try
                ' On a SqlException the message is shown and the method returns, so the grid and DT
                ' keep their previous data.
                .Fill(DTNew)                                              'filling Data Table
                ' DT and DV are assigned only here, after a successful fill, so other methods that
                ' read them still see a complete earlier result if the fill fails.
                DT = DTNew
                DV = New Data.DataView(DT)

            Catch myerror As SqlException
                MsgBox(myerror.Message)
                setMyCursor(Me, False)
                Exit Sub
            End Try
        End With

        With grdListSale
            ' Clearing DataSource first makes the grid rebuild its columns, which matters because
            ' the two queries return different column sets.
            .DataSource = Nothing                     'finally send it to the DataGrid
            .DataSource = DV


            ' Columns that only the per-bill query returns (LowRate, Discount, DiscPer, Profit,
            ' ProfitPer, BillRealTotal) are styled only inside Columns.Contains checks, so the
            ' summary view does not fail on them.
            .Columns("Sale Number").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            If pBelbeNor Then
                .Columns("Sale Number").HeaderText = "Transaction Nbr."
            End If

            .Columns("Client").Width = 270
            If pBelbeNor Then
                .Columns("Client").HeaderText = "Patient"
            End If

            .Columns("Date and Time").Width = 120
            ' The hh and tt patterns show a 12-hour clock with an AM or PM marker.
            .Columns("Date and Time").DefaultCellStyle.Format = "dd/MM/yyyy hh:mm tt"
            .Columns("Date and Time").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            .Columns("Total").Width = 100
            .Columns("Total").DefaultCellStyle.Format = "n2"
            .Columns("Total").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' The single character of pCurrentConfig is compared with 0 as a number, through VB's
            ' implicit conversion.
            If pCurrentConfig.Substring(0, 1) = 0 Then .Columns("Currency").Visible = False

            .Columns("Currency").Width = 60
            .Columns("Currency").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            ' In the summary query BillNo holds the month number M, and BillYear and Station are
            ' constants. These hidden columns keep the same names in both views.
            .Columns("BillNo").Visible = False
            .Columns("BillYear").Visible = False
            .Columns("Station").Visible = False

            ' TotalTht and LowRate are hidden but stay in DT and DV for code that reads the data.
            .Columns("TotalTht").Visible = False
            If .Columns.Contains("LowRate") Then
                .Columns("LowRate").Visible = False
            End If

            If .Columns.Contains("Discount") Then
                With .Columns("Discount")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If
            If .Columns.Contains("DiscPer") Then
                With .Columns("DiscPer")
                    .HeaderText = "Disc%"
                    .Width = 65
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If
            If .Columns.Contains("Profit") Then
                With .Columns("Profit")
                    .Width = 65
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If
            If .Columns.Contains("ProfitPer") Then
                With .Columns("ProfitPer")
                    .HeaderText = "Profit%"
                    .Width = 65
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If
            If .Columns.Contains("BillRealTotal") Then
                With .Columns("BillRealTotal")
                    .HeaderText = "Original Total"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If

            ' Position 105 of pCurrentConfig set to 1 hides the amount columns. Discount, DiscPer
            ' and BillRealTotal are handled together because they exist only in the per-bill view.
            If pCurrentConfig.Substring(105, 1) = 1 Then
                .Columns("Total").Visible = False
                .Columns("Currency").Visible = False
                If .Columns.Contains("Discount") Then
                    .Columns("Discount").Visible = False
                    .Columns("DiscPer").Visible = False
                    .Columns("BillRealTotal").Visible = False
                End If
            End If

            ' Position 101 of pCurrentConfig set to 0 hides all the discount and profit columns.
            ' Discount is the only column tested, since the per-bill query always returns these
            ' five together.
            If pCurrentConfig.Substring(101, 1) = 0 Then
                If .Columns.Contains("Discount") Then
                    .Columns("Discount").Visible = False
                    .Columns("DiscPer").Visible = False
                    .Columns("BillRealTotal").Visible = False
                    .Columns("ProfitPer").Visible = False
                    .Columns("Profit").Visible = False
                End If
            End If

            'Alternating Color

            Dim AStyle As New DataGridViewCellStyle
            AStyle.BackColor = Color.LightCyan

            grdListSale.AlternatingRowsDefaultCellStyle = AStyle

        End With

        ' CalculateTotals runs only after DV is bound and the columns are set up, so it works on
        ' the new result.
        CalculateTotals(True, True, True, True)                                   'calculating Totals

        setMyCursor(Me, False)

    End Sub

End Class

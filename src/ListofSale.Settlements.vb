' Builds the settlement summary shown in grdSettl on the sales list form. It totals settlement
' amounts by settlement type and currency for sales bills and collection receipts, and in
' FillListSettl also for cash paid out through payments and expenses. Each method collects WHERE
' fragments from the form's filter checkboxes and splices them into one CTE query. It binds the
' parameters, fills DTSett through DASett, sums the collection rows into dTotalCollections and
' lblTotCollections, and then formats the grid. Both methods write to the same DTSett, DASett,
' grdSettl and dTotalCollections, so whichever ran last decides what is shown.
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class ListofSale
    Inherits System.Windows.Forms.Form

#Region " Dim's "

#End Region

    ''' <summary>
    ''' Full summary: sales, collections and cash paid out, with each row also converted through
    ''' txtRate into the currency named in cboCurr. It ends by deciding whether the grid, its label
    ''' and its print checkbox are visible.
    ''' </summary>
    Private Sub FillListSettl()

        Call AlvetraClass.setMyCursor(Me, True)

        ' Reset before anything can fail, so an early exit on a SQL error leaves the total at zero
        ' instead of a value from an earlier run.
        dTotalCollections = 0

        ' Every fragment begins with AND because it is appended after a fixed condition in its own
        ' union branch. An empty string leaves that branch unfiltered.
        Dim SSQL As String = ""       ' Bill
        Dim SSQL2 As String = ""      ' Receipt
        Dim SSQL3 As String = ""      ' Payments
        Dim SSQL4 As String = ""      ' Expenses

        ' Client and salesman filters reach only bills and receipts. The payment and expense views
        ' have no ClientNo or ManNo column.
        If ckBxCli.Checked = True And txtCli.Text <> "" And Not txtCliNo Is Nothing Then
            SSQL += " AND ClientNo = @ClientNo "
            SSQL2 += " AND ClientNo = @ClientNo "
        End If

        ' The employee filter also reaches payments through SSQL3, but SSQL4 gets no employee
        ' condition, so expenses are not narrowed by employee.
        If ckBxEmp.Checked = True And txtEmp.Text <> "" And Not txtEmpNo Is Nothing Then
            SSQL += " AND EmpNo = @EmpNo "
            SSQL2 += " AND EmpNo = @EmpNo "
            SSQL3 += " AND EmpNo = @EmpNo "
        End If

        If ckBxSalesman.Checked = True And txtSalesman.Text <> "" And Not txtSalesmanNo Is Nothing Then
            SSQL += " AND ManNo = @ManNo "
            SSQL2 += " AND ManNo = @ManNo "
        End If

        ' The station filter needs DT7 to have rows, and @Station is added below under the same
        ' test. The two tests must stay in step or the query names an undeclared parameter. EXISTS
        ' matches a bill when any of its detail lines has the station, while the Station column of
        ' vBillT holds only the lowest one.
        If DT7.Rows.Count <> 0 Then
            If ckBxStation.Checked = True And cboStation.Enabled = True Then
                SSQL += " AND EXISTS (SELECT 1 FROM BillDetails d WHERE d.BillNo = b.BillNo AND d.BillYear = b.BillYear AND d.StationId = @Station) "
            End If
        End If

        ' Warehouse, station and creditor filters apply to the bill branch only. b is the vBillT
        ' alias there.
        If ckBxWarehouse.Checked = True And txtWarehouse.Text <> "" And Not txtWarehouseNo Is Nothing Then
            SSQL += " AND b.TWareNo = @TWareNo "
        End If

        ' Style 112 renders the date as yyyymmdd, and casting that back drops the time, so rows
        ' are compared by calendar day with both bounds inclusive. A date filter is always
        ' applied: the DateTimePicker1 to DateTimePicker2 range when checked, otherwise the single
        ' day of DateTimePicker0, because both bounds use @Date0.
        If ckBxReqDate.Checked = True Then
            SSQL += " AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) >= @Date1)  AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) <= @Date2) "
            SSQL2 += " AND (CAST(CONVERT(char, RecDate, 112) AS DateTime) >= @Date1)  AND (CAST(CONVERT(char, RecDate, 112) AS DateTime) <= @Date2) "
            SSQL3 += " AND (CAST(CONVERT(char, PayDate, 112) AS DateTime) >= @Date1)  AND (CAST(CONVERT(char, PayDate, 112) AS DateTime) <= @Date2) "
            SSQL4 += " AND (CAST(CONVERT(char, ExpDate, 112) AS DateTime) >= @Date1)  AND (CAST(CONVERT(char, ExpDate, 112) AS DateTime) <= @Date2) "

        Else
            SSQL += " AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) >= @Date0)  AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) <= @Date0) "
            SSQL2 += " AND (CAST(CONVERT(char, RecDate, 112) AS DateTime) >= @Date0)  AND (CAST(CONVERT(char, RecDate, 112) AS DateTime) <= @Date0) "
            SSQL3 += " AND (CAST(CONVERT(char, PayDate, 112) AS DateTime) >= @Date0)  AND (CAST(CONVERT(char, PayDate, 112) AS DateTime) <= @Date0) "
            SSQL4 += " AND (CAST(CONVERT(char, ExpDate, 112) AS DateTime) >= @Date0)  AND (CAST(CONVERT(char, ExpDate, 112) AS DateTime) <= @Date0) "
        End If
        ' Time conditions are added on top of the date condition above. With both boxes checked,
        ' the full timestamp is compared against start date plus Time1 and end date plus Time2.
        ' With only ckBxReqTime, style 108 keeps hh:mm:ss, so rows match by time of day on every
        ' day in the date range.
        If ckBxReqDateTime.Checked = True And ckBxReqTime.Checked = True Then                 ' Ora
            SSQL += " AND (BillDate >= @Date1 + ' ' + @Time1)  AND (BillDate <= @Date2 + ' ' + @Time2) "
            SSQL2 += " AND (RecDate >= @Date1 + ' ' + @Time1)  AND (RecDate <= @Date2 + ' ' + @Time2) "
            SSQL3 += " AND (PayDate >= @Date1 + ' ' + @Time1)  AND (PayDate <= @Date2 + ' ' + @Time2) "
            SSQL4 += " AND (ExpDate >= @Date1 + ' ' + @Time1)  AND (ExpDate <= @Date2 + ' ' + @Time2) "
        ElseIf ckBxReqTime.Checked = True Then
            SSQL += " AND (CAST(CONVERT(char, BillDate, 108) AS DateTime) >= @Time1)  AND (CAST(CONVERT(char, BillDate, 108) AS DateTime) <= @Time2) "
            SSQL2 += " AND (CAST(CONVERT(char, RecDate, 108) AS DateTime) >= @Time1)  AND (CAST(CONVERT(char, RecDate, 108) AS DateTime) <= @Time2) "
            SSQL3 += " AND (CAST(CONVERT(char, PayDate, 108) AS DateTime) >= @Time1)  AND (CAST(CONVERT(char, PayDate, 108) AS DateTime) <= @Time2) "
            SSQL4 += " AND (CAST(CONVERT(char, ExpDate, 108) AS DateTime) >= @Time1)  AND (CAST(CONVERT(char, ExpDate, 108) AS DateTime) <= @Time2) "
        End If

        ' With ckBxCreditors checked, only bills with Credit = 1 count. Receipts, payments and
        ' expenses already carry a fixed Credit of 1 in their views.
        If ckBxCreditors.Checked = True Then
            SSQL += " AND Credit = 1 "
        End If

        ' Removes the rows of the previous run before refilling.
        DTSett.Clear()

        With DASett
            ' A fresh command is built on each run, so parameters from an earlier call do not pile
            ' up on it.
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' Allows up to 600 seconds for the aggregation before the command times out.
                .CommandTimeout = 600

                ' Each SettlType row becomes TypeNo 1 for sales, 2 for collections and 3 for cash
                ' paid out. Payments and expenses both map to TypeNo 3, and only rows with Type 1
                ' and FromCash 1 are counted. vBillD returns one row per bill, with its lowest station. The
                ' LEFT JOIN keeps bills that have no details, and their Station is NULL. Receipts,
                ' payments and expenses get fixed Credit, ExprtAcc and Station columns so their
                ' views line up with the bill view. TypeOrder 9 sends cash-paid rows after the
                ' other types. Any Type 9 row is labelled Creditors, whatever its TypeNo.
                .CommandText = "WITH vBillD AS (SELECT BillNo, BillYear, MIN(StationId) AS StationId FROM BillDetails GROUP BY BillNo, BillYear), " & _
                                        "vBillT AS (SELECT a.BillNo, a.BillYear, a.ClientNo, a.EmpNo, a.ManNo, a.BillDate, a.Credit, a.TWareNo, a.ExprtAcc, b.StationId AS Station " & _
                                           "FROM   BillTitle a LEFT OUTER JOIN vBillD b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear), " & _
                                      " vRecT  AS (SELECT a.RecNo, a.RecYear, a.ClientNo, a.EmpNo, a.ManNo, a.RecDate, 1 AS Credit, a.TWareNo, 0 AS ExprtAcc, '' AS Station " & _
                                           "FROM   RecTitle a), " & _
                                     " vPayT  AS (SELECT a.PayNo, a.PayYear, a.SelectNo, a.EmpNo, a.PayDate, 1 AS Credit, a.TWareNo, 0 AS ExprtAcc, '' AS Station " & _
                                           "FROM   PayTitle a), " & _
                                     " vExpT  AS (SELECT a.ExpNo, a.ExpYear, a.SelectNo, a.EmpNo, a.ExpDate, 1 AS Credit, a.TWareNo, 0 AS ExprtAcc, '' AS Station " & _
                                           "FROM   ExpTitle a), " & _
                                     " vSettl AS (SELECT 1 AS TypeNo, a.Type, SUM(a.Amount) AS Amount, a.CurrNo " & _
                                           "FROM   BillSettl a INNER JOIN vBillT b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                           "WHERE  a.BillYear <> 0 AND a.Type NOT IN (2,3) " & SSQL & _
                                           "GROUP  BY Type, CurrNo  " & _
                                            "UNION ALL  	 " & _
                                           " SELECT 2 AS TypeNo, a.Type, SUM(a.Amount) AS Amount, a.CurrNo " & _
                                           "FROM   RecSettl a INNER JOIN vRecT b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear " & _
                                           "WHERE  a.RecYear <> 0 AND a.Type NOT IN (2,3) " & SSQL2 & _
                                           "GROUP  BY Type, CurrNo  " & _
                                            "UNION ALL" & _
                                           " SELECT 3 AS TypeNo, a.Type, SUM(a.Amount) AS Amount, a.CurrNo 		    FROM PaySettl a INNER JOIN vPayT b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear 		    WHERE a.Type = 1 AND a.FromCash = 1 " & SSQL3 & " 		    GROUP BY a.Type, a.CurrNo  " & _
                                            "UNION ALL" & _
                                           " SELECT 3 AS TypeNo, a.Type, SUM(a.Amount) AS Amount, a.CurrNo 		    FROM ExpSettl a INNER JOIN vExpT b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear 		    WHERE a.Type = 1 AND a.FromCash = 1 " & SSQL4 & " 		    GROUP BY a.Type, a.CurrNo) " & _
                                  " SELECT a.TypeNo, (CASE WHEN (a.Type = 1 AND a.TypeNo = 3) THEN 9 ELSE a.Type END) AS TypeOrder, " & _
                                        " (SELECT CASE WHEN a.Type = 9 THEN 'Creditors ' ELSE (CASE WHEN a.TypeNo = 1 THEN 'Sale ' WHEN a.TypeNo = 2 THEN 'Collect ' ELSE 'Paid ' END)+c.TypeName END) AS 'Type', " & _
                                        " a.Amount AS 'Total', b.CurrSymb AS 'Currency', b.CurrRate AS Rate, (a.Amount*b.CurrRate/@Rate) As TotalAmount, @TotCurr AS TotCurr " & _
                                    " FROM   vSettl a INNER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                                        " INNER JOIN SettlType c ON a.Type = c.TypeNo ORDER BY TypeOrder "

                ' Parameters are added whether or not their filter text was appended, so the
                ' command text may reference any of them. Only @Station is conditional.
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

                    ' The times are built from hour and minute with the seconds fixed, :00 at the
                    ' start and :59 at the end, so the whole end minute is included. For example,
                    ' 8:30 and 17:45 give "8:30:00" and "17:45:59".
                    .AddWithValue("@Time1", (Time1.Value.Hour & ":" & Time1.Value.Minute & ":00"))
                    .AddWithValue("@Time2", (Time2.Value.Hour & ":" & Time2.Value.Minute & ":59"))

                    ' @Rate divides Amount*CurrRate in the query to give TotalAmount. For example,
                    ' Amount 100 at CurrRate 1.5 with txtRate 3 gives 50. CDec throws if txtRate
                    ' does not hold a number.
                    .AddWithValue("@Rate", CDec(txtRate.Text))
                    .AddWithValue("@TotCurr", cboCurr.Text)
                End With
            End With

            ' On a SQL error the message is shown, the cursor is restored and the method leaves.
            ' DTSett stays empty, and the label and grid are not touched.
            Try
                .Fill(DTSett)

            Catch ex As SqlException
                MsgBox(ex.Message)
                Call AlvetraClass.setMyCursor(Me, False)
                Exit Sub
            End Try

            ' Only collection rows (TypeNo 2) are summed, each weighted by its currency rate, and
            ' the sum is divided once by txtRate. For example, 100 at rate 1.5 and 40 at rate 1
            ' with txtRate 3 give (150 + 40) / 3 = 63.33. The label is cleared when the weighted
            ' sum is zero, which includes having no collection rows. txtRate must be nonzero,
            ' because Decimal division by zero throws.
            Dim dTotalTotalAmount As Decimal = 0
            For i As Integer = 0 To DTSett.Rows.Count - 1
                If DTSett.Rows(i).Item("TypeNo") = 2 Then
                    dTotalTotalAmount += (DTSett.Rows(i).Item("Total") * DTSett.Rows(i).Item("Rate"))
                End If
            Next
            dTotalCollections = dTotalTotalAmount / CDec(txtRate.Text)

            If dTotalTotalAmount <> 0 Then
                lblTotCollections.Text = "Total Collections: " & dTotalCollections.ToString("n2")
            Else
                lblTotCollections.Text = ""
            End If
        End With

        ' The column names indexed here must match the aliases in the SELECT, or indexing throws.
        ' The helper columns stay in DTSett but are hidden; TypeNo is read by the collection total
        ' above.
        With grdSettl
            .DataSource = DTSett

            .Columns("Type").Width = 130

            With .Columns("Total")
                .Width = 130
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Currency")
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            .Columns("TypeNo").Visible = False
            .Columns("Rate").Visible = False
            .Columns("TotalAmount").Visible = False
            .Columns("TotCurr").Visible = False
            .Columns("TypeOrder").Visible = False

            ' For Alternating Rows Style
            Dim newAlternatingCellStyle As New DataGridViewCellStyle()
            newAlternatingCellStyle.BackColor = Color.LightCyan
            grdSettl.AlternatingRowsDefaultCellStyle = newAlternatingCellStyle

        End With

        ' Colours are applied row by row after binding: red for negative totals and blue for
        ' everything else, including zero.
        For i As Integer = 0 To grdSettl.RowCount - 1
            If grdSettl.Rows(i).Cells("Total").Value < 0 Then
                grdSettl.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            Else
                grdSettl.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            End If
        Next

        ' pHideDiscount hides the grid, its label and the print checkbox. Otherwise they are shown
        ' only when the character at index 105 of pCurrentConfig is 0, and any other digit leaves
        ' their visibility as it was. CDbl throws if that character is not numeric.
        If AlvetraClass.pHideDiscount = True Then
            grdSettl.Visible = False
            lblSettlement.Visible = False
            ckBxPrintSettl.Visible = False
        Else
            If CDbl(AlvetraClass.pCurrentConfig.Substring(105, 1)) = 0 Then
                grdSettl.Visible = True
                lblSettlement.Visible = True
                ckBxPrintSettl.Visible = True
            End If
        End If

        ' Restores the cursor on the normal exit path. The error path restores it separately.
        Call AlvetraClass.setMyCursor(Me, False)

    End Sub

    ''' <summary>
    ''' A narrower summary covering bills and receipts only, with no converted-total columns. It
    ''' leaves the visibility of grid, label and print checkbox unchanged.
    ''' </summary>
    Private Sub FillListSettl2()

        Call AlvetraClass.setMyCursor(Me, True)

        ' Reset for the same reason as in FillListSettl, so a failed query leaves zero.
        dTotalCollections = 0

        Dim SSQL As String = ""       ' Bill
        Dim SSQL2 As String = ""      ' Receipt

        If ckBxCli.Checked = True And txtCli.Text <> "" And Not txtCliNo Is Nothing Then
            SSQL += " AND ClientNo = @ClientNo "
            SSQL2 += " AND ClientNo = @ClientNo "
        End If

        ' Without a payment branch, the employee filter reaches bills and receipts only.
        If ckBxEmp.Checked = True And txtEmp.Text <> "" And Not txtEmpNo Is Nothing Then
            SSQL += " AND EmpNo = @EmpNo "
            SSQL2 += " AND EmpNo = @EmpNo "
        End If

        If ckBxSalesman.Checked = True And txtSalesman.Text <> "" And Not txtSalesmanNo Is Nothing Then
            SSQL += " AND ManNo = @ManNo "
            SSQL2 += " AND ManNo = @ManNo "
        End If

        ' The same rule as in FillListSettl: the filter and the @Station parameter share the DT7
        ' test, and the filter matches any detail line with that station.
        If DT7.Rows.Count <> 0 Then
            If ckBxStation.Checked = True And cboStation.Enabled = True Then
                SSQL += " AND EXISTS (SELECT 1 FROM BillDetails d WHERE d.BillNo = b.BillNo AND d.BillYear = b.BillYear AND d.StationId = @Station) "
            End If
        End If

        If ckBxWarehouse.Checked = True And txtWarehouse.Text <> "" And Not txtWarehouseNo Is Nothing Then
            SSQL += " AND b.TWareNo = @TWareNo "
        End If

        ' The same day-based range, or single day from DateTimePicker0, as in FillListSettl. Some
        ' date condition is always present.
        If ckBxReqDate.Checked = True Then
            SSQL += " AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) >= @Date1)  AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) <= @Date2) "
            SSQL2 += " AND (CAST(CONVERT(char, RecDate, 112) AS DateTime) >= @Date1)  AND (CAST(CONVERT(char, RecDate, 112) AS DateTime) <= @Date2) "
        Else
            SSQL += " AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) >= @Date0)  AND (CAST(CONVERT(char, BillDate, 112) AS DateTime) <= @Date0) "
            SSQL2 += " AND (CAST(CONVERT(char, RecDate, 112) AS DateTime) >= @Date0)  AND (CAST(CONVERT(char, RecDate, 112) AS DateTime) <= @Date0) "
        End If
        ' The same time-of-day or timestamp bounds as in FillListSettl, limited to bills and
        ' receipts.
        If ckBxReqDateTime.Checked = True And ckBxReqTime.Checked = True Then                 ' Ora
            SSQL += " AND (BillDate >= @Date1 + ' ' + @Time1)  AND (BillDate <= @Date2 + ' ' + @Time2) "
            SSQL2 += " AND (RecDate >= @Date1 + ' ' + @Time1)  AND (RecDate <= @Date2 + ' ' + @Time2) "
        ElseIf ckBxReqTime.Checked = True Then
            SSQL += " AND (CAST(CONVERT(char, BillDate, 108) AS DateTime) >= @Time1)  AND (CAST(CONVERT(char, BillDate, 108) AS DateTime) <= @Time2) "
            SSQL2 += " AND (CAST(CONVERT(char, RecDate, 108) AS DateTime) >= @Time1)  AND (CAST(CONVERT(char, RecDate, 108) AS DateTime) <= @Time2) "
        End If

        If ckBxCreditors.Checked = True Then
            SSQL += " AND Credit = 1 "
        End If

        ' Clears the rows left by whichever method filled DTSett last.
        DTSett.Clear()

        With DASett
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandTimeout = 600

                ' These are the bill and receipt branches of FillListSettl without payments and
                ' expenses. Labels read only Sale or Collect, except Type 9, which still reads
                ' Creditors. Rows sort by the raw Type instead of TypeOrder, and the result has no
                ' TypeOrder, TotalAmount or TotCurr column.
                .CommandText = "WITH vBillD AS (SELECT BillNo, BillYear, MIN(StationId) AS StationId FROM BillDetails GROUP BY BillNo, BillYear), " & _
                                        "vBillT AS (SELECT a.BillNo, a.BillYear, a.ClientNo, a.EmpNo, a.ManNo, a.BillDate, a.Credit, a.TWareNo, a.ExprtAcc, b.StationId AS Station " & _
                                           "FROM   BillTitle a LEFT OUTER JOIN vBillD b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear), " & _
                                      " vRecT  AS (SELECT a.RecNo, a.RecYear, a.ClientNo, a.EmpNo, a.ManNo, a.RecDate, 1 AS Credit, a.TWareNo, 0 AS ExprtAcc, '' AS Station " & _
                                           "FROM   RecTitle a), " & _
                                     " vSettl AS (SELECT 1 AS TypeNo, a.Type, SUM(a.Amount) AS Amount, a.CurrNo " & _
                                           "FROM   BillSettl a INNER JOIN vBillT b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                           "WHERE  a.BillYear <> 0 AND a.Type NOT IN (2,3) " & SSQL & _
                                           "GROUP  BY Type, CurrNo  " & _
                                            "UNION ALL  	 " & _
                                           " SELECT 2 AS TypeNo, a.Type, SUM(a.Amount) AS Amount, a.CurrNo " & _
                                           "FROM   RecSettl a INNER JOIN vRecT b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear " & _
                                           "WHERE  a.RecYear <> 0 AND a.Type NOT IN (2,3) " & SSQL2 & _
                                           "GROUP  BY Type, CurrNo)  " & _
                                  " SELECT a.TypeNo, (SELECT CASE WHEN a.Type = 9 THEN 'Creditors ' ELSE (CASE WHEN a.TypeNo = 1 THEN 'Sale ' ELSE 'Collect ' END)+c.TypeName END) AS 'Type', " & _
                                        " a.Amount AS 'Total', b.CurrSymb AS 'Currency', b.CurrRate AS Rate " & _
                                    " FROM   vSettl a INNER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                                        " INNER JOIN SettlType c ON a.Type = c.TypeNo ORDER BY a.Type "

                ' @Rate and @TotCurr are left out because this command text never references them.
                With .Parameters
                    .AddWithValue("@ClientNo", txtCliNo.Text)
                    .AddWithValue("@EmpNo", txtEmpNo.Text)
                    .AddWithValue("@ManNo", txtSalesmanNo.Text)

                    ' Must stay in step with the station test used to build SSQL.
                    If DT7.Rows.Count <> 0 Then
                        .AddWithValue("@Station", cboStation.SelectedValue)
                    End If
                    .AddWithValue("@TWareNo", txtWarehouseNo.Text)

                    .AddWithValue("@Date0", DateTimePicker0.Value.Date)
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)

                    .AddWithValue("@Time1", (Time1.Value.Hour & ":" & Time1.Value.Minute & ":00"))
                    .AddWithValue("@Time2", (Time2.Value.Hour & ":" & Time2.Value.Minute & ":59"))
                End With
            End With

            ' On failure the message is shown, the cursor is restored and the method leaves before
            ' any grid formatting.
            Try
                .Fill(DTSett)

            Catch ex As SqlException
                MsgBox(ex.Message)
                Call AlvetraClass.setMyCursor(Me, False)
                Exit Sub
            End Try

            ' The collection total still divides by txtRate, so this method also needs a nonzero
            ' numeric rate even though its query takes none. For example, 200 at rate 1 with
            ' txtRate 2 gives 100.
            Dim dTotalTotalAmount As Decimal = 0
            For i As Integer = 0 To DTSett.Rows.Count - 1
                If DTSett.Rows(i).Item("TypeNo") = 2 Then
                    dTotalTotalAmount += (DTSett.Rows(i).Item("Total") * DTSett.Rows(i).Item("Rate"))
                End If
            Next
            dTotalCollections = dTotalTotalAmount / CDec(txtRate.Text)

            If dTotalTotalAmount <> 0 Then
                lblTotCollections.Text = "Total Collections: " & dTotalCollections.ToString("n2")
            Else
                lblTotCollections.Text = ""
            End If
        End With

        ' Binds the grid to the shared DTSett. The Type, Total and Currency aliases must exist in
        ' this query's SELECT for the column lookups to succeed.
        With grdSettl
            .DataSource = DTSett

            .Columns("Type").Width = 130

            With .Columns("Total")
                .Width = 130
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Currency")
                .Width = 70
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With

            ' Only TypeNo and Rate are hidden here, since this query produces no TypeOrder,
            ' TotalAmount or TotCurr column.
            .Columns("TypeNo").Visible = False
            .Columns("Rate").Visible = False

            ' For Alternating Rows Style
            Dim newAlternatingCellStyle As New DataGridViewCellStyle()
            newAlternatingCellStyle.BackColor = Color.LightCyan
            grdSettl.AlternatingRowsDefaultCellStyle = newAlternatingCellStyle

        End With

        ' Recolours every row after each fill: red for negative totals, blue otherwise.
        For i As Integer = 0 To grdSettl.RowCount - 1
            If grdSettl.Rows(i).Cells("Total").Value < 0 Then
                grdSettl.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            Else
                grdSettl.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            End If
        Next

        ' Restores the cursor on the normal path. Grid visibility is deliberately left as
        ' FillListSettl or the form last set it.
        Call AlvetraClass.setMyCursor(Me, False)

    End Sub

End Class

' Builds and prints a Crystal Reports report of the sale listing, and computes the totals shown
' under the grid. btnPrint_Click picks a report class from the PrintGraph and settlement flags or
' from the grid's current columns. It then writes the selection criteria and the date range into
' text objects, hides the options that are unchecked, copies the grid sort and passes the report
' to FillReportData. CalculateTotals walks the grid rows to fill the total labels and the derived
' percentage and per-month cells. It also sets dTotalSale, which several printed reports show, so
' the printed totals reflect the last CalculateTotals run. Two checkbox handlers keep the date and
' time controls consistent with each other.
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class ListofSale
    Inherits System.Windows.Forms.Form

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim pTextObject As TextObject
        Dim pStr As String
        Dim pStr1 As String
        Dim pStrTime As String
        Dim pStrDateTo As String

        ' PrintGraph takes priority over every other choice. The graph class depends on the first
        ' period column found, checked in the order Date, Month, Year, with the all-periods graph
        ' as the fallback.
        If PrintGraph Then
            If grdListSale.Columns.Contains("Date") Then
                pReport = New CrListSaleGraphDate
            ElseIf grdListSale.Columns.Contains("Month") Then
                pReport = New CrListSaleGraphMonth
            ElseIf grdListSale.Columns.Contains("Year") Then
                pReport = New CrListSaleGraphYear
            Else
                pReport = New CrListSaleGraphAll
            End If
        ElseIf ckBxPrintSettl.Checked Then
            ' The settlement report shows sale and collection totals with the "n2" format. The
            ' third box is their sum, so 1200.5 and 300 print 1,200.50, 300.00 and 1,500.50.
            pReport = New CrListSaleSettl
            Dim pText As TextObject

            pText = pReport.ReportDefinition.ReportObjects.Item("txtTotalSale")
            pText.Text = dTotalSale.ToString("n2")

            pText = pReport.ReportDefinition.ReportObjects.Item("txtTotalCollect")
            pText.Text = dTotalCollections.ToString("n2")

            pText = pReport.ReportDefinition.ReportObjects.Item("txtTotSaleCollect")
            pText.Text = (dTotalSale + dTotalCollections).ToString("n2")

        ElseIf grdListSale.Columns.Contains("Code") And grdListSale.Columns.Contains("Description") Then
            ' A CrListSaleDetails.rpt file in the Rep folder under the application directory takes
            ' precedence over the compiled details classes. In that case txtTotalCurr is left as
            ' designed in the file rather than set from cboCurr.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrListSaleDetails.rpt") Then
                pReport = New ReportDocument
                pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrListSaleDetails.rpt")
            Else
                If pBelbeNor Then
                    pReport = New CrListSaleDetailsBelbeNor
                Else
                    pReport = New CrListSaleDetails
                End If

                Dim pText As TextObject
                pText = pReport.ReportDefinition.ReportObjects.Item("txtTotalCurr")
                pText.Text = cboCurr.Text
            End If

        ElseIf grdListSale.Columns.Contains("Sale Number") Then
            ' The invoice-list shape, recognised by its Sale Number column, prints the
            ' rate-divided sale total computed by CalculateTotals and the chosen currency.
            pReport = New CrListSaleTitle

            Dim pText As TextObject
            pText = pReport.ReportDefinition.ReportObjects.Item("txtTotalSale")
            pText.Text = dTotalSale.ToString("n2")

            pText = pReport.ReportDefinition.ReportObjects.Item("txtTotalCurr")
            pText.Text = cboCurr.Text

        ElseIf grdListSale.Columns.Contains("Name") Then
            pReport = New CrListSaleGroup
        End If

        ' Both text objects are looked up by name on whichever report was chosen above. Each
        ' report class therefore needs a DateFromTo and a txtAllNames object.
        pTextObject = pReport.ReportDefinition.ReportObjects.Item("DateFromTo")
        Dim txtAllNames As TextObject
        txtAllNames = pReport.ReportDefinition.ReportObjects.Item("txtAllNames")
        ' Criteria of selection
        pStr = ""
        If RbtnSummary.Checked Then
            pStr &= "Summary Report: "
        ElseIf Not ckItemsNotSold.Checked Then
            pStr &= "Details Report: "
        Else
            pStr &= "Details Report of Items Not Sold: "
        End If
        ' The grouping text joins the chosen grouping with the chosen period, so Type with Month
        ' gives "Group By Type and Month, ".
        If ckBxDivisionBy.Checked Then
            pStr &= "Group By "
            If RBtnType.Checked Then
                pStr &= "Type "
            End If
            If RBtnSup.Checked Then
                pStr &= "Suppliers "
            End If
            If RBtnStock.Checked Then
                pStr &= "Stock "
            End If
            If RbtnAll.Checked Then
                pStr &= "and All, "
            End If
            If RbtnDate.Checked Then
                pStr &= "and Date, "
            End If
            If RbtnMonth.Checked Then
                pStr &= "and Month, "
            End If
            If RbtnYear.Checked Then
                pStr &= "and Year, "
            End If
        End If
        If txtTyp.TextLength <> 0 Then
            pStr &= "Type: " & txtTyp.Text & ", "
        End If
        If txtEmp.TextLength <> 0 Then
            pStr &= "Employee: " & txtEmp.Text & ", "
        End If
        If txtSalesman.TextLength <> 0 Then
            pStr &= "Salesman: " & txtSalesman.Text & ", "
        End If
        If txtCli.TextLength <> 0 Then
            pStr &= "Client: " & txtCli.Text & ", "
        End If
        If txtSup.TextLength <> 0 Then
            pStr &= "Supplier: " & txtSup.Text & ", "
        End If
        If txtBrand.TextLength <> 0 Then
            pStr &= "Brand: " & txtBrand.Text & ", "
        End If
        If txtCount.TextLength <> 0 Then
            pStr &= "Country: " & txtCount.Text & ", "
        End If
        If txtWarehouse.TextLength <> 0 Then
            pStr &= "Warehouse " & txtWarehouse.Text & ", "
        End If
        If ckBxStation.Checked Then
            ' The station is written using the combo's SelectedValue, not its displayed text.
            pStr &= "Station: " & cboStation.SelectedValue & ", "
        End If
        If ckBxCreditors.Checked Then
            pStr &= "Creditors only, "
        End If

        txtAllNames.Text = pStr

        pStr1 = ""
        pStrDateTo = ""
        ' In range mode the two range pickers give the dates as day/month/year. With both time
        ' options checked, each time is placed right after its own date. With only the time option
        ' checked, one "and Time Between" clause follows the second date.
        If ckBxReqDate.Checked Then
            ' Checking ckBxReqDateTime also checks ckBxReqTime through its handler. If the user
            ' later unchecks ckBxReqTime, neither branch runs and no times are printed.
            If ckBxReqDateTime.Checked And ckBxReqTime.Checked Then
                pStr1 = " " & Time1.Value.Hour & ":" & Time1.Value.Minute & " "
                pStrDateTo = "  " & Time2.Value.Hour & ":" & Time2.Value.Minute & " "
            ElseIf ckBxReqTime.Checked Then ' by Time Only
                pStr1 = ""
                pStrDateTo = " and Time Between " & Time1.Value.Hour & ":" & Time1.Value.Minute & " and " & Time2.Value.Hour & ":" & Time2.Value.Minute & " "
            End If
            pStrTime = "Statement Between " & DateTimePicker1.Value.Day & "/" & DateTimePicker1.Value.Month & "/" & DateTimePicker1.Value.Year & pStr1 & " and " & DateTimePicker2.Value.Day _
                & "/" & DateTimePicker2.Value.Month & "/" & DateTimePicker2.Value.Year & pStrDateTo
        Else
            ' Single-day mode uses DateTimePicker0 and can still add a time window for that day.
            If ckBxReqTime.Checked Then ' Statement in a day with Time
                pStrDateTo = " and Time Between " & Time1.Value.Hour & ":" & Time1.Value.Minute & " and " & Time2.Value.Hour & ":" & Time2.Value.Minute & " "
            End If
            pStrTime = "Statement In " & DateTimePicker0.Value.Day & "/" & DateTimePicker0.Value.Month & "/" & DateTimePicker0.Value.Year & pStrDateTo
        End If

        pTextObject.Text = pStrTime

        ' The graph and settlement reports are filled from DT and DTSett as they are, without
        ' column suppression or sorting. The printer name comes from the LaserPrinter value in the
        ' first row of pDTConfig.
        If PrintGraph Then
            FillReportData(pReport, DT, CStr(pDTConfig.Rows(0)("LaserPrinter")), 0D, CStr(0), True, True, False, "")
        ElseIf ckBxPrintSettl.Checked Then
            FillReportData(pReport, DTSett, CStr(pDTConfig.Rows(0)("LaserPrinter")), 0D, CStr(0), True, True, False, "")
        Else
            ' In the details report each optional column has a value field, whose name ends in 1,
            ' and a header label. Every unchecked option suppresses both, so a column and its
            ' header disappear together.
            If grdListSale.Columns.Contains("Code") And grdListSale.Columns.Contains("Description") Then
                Dim pField, pField2, pField3, pField4, pField5, pField6, pField7 As FieldObject
                Dim pText, pText2, pText3, pText4, pText5, pText6, pText7 As TextObject
                pField3 = pReport.ReportDefinition.ReportObjects.Item("Stock1")
                pField = pReport.ReportDefinition.ReportObjects.Item("AvgCost1")
                pField2 = pReport.ReportDefinition.ReportObjects.Item("TotalCost1")
                pField4 = pReport.ReportDefinition.ReportObjects.Item("Sales1")
                pField5 = pReport.ReportDefinition.ReportObjects.Item("Profit1")
                pField6 = pReport.ReportDefinition.ReportObjects.Item("AvgMonth1")
                pField7 = pReport.ReportDefinition.ReportObjects.Item("Cumulative1")


                pText4 = pReport.ReportDefinition.ReportObjects.Item("lblStock")
                pText = pReport.ReportDefinition.ReportObjects.Item("lblAvgCost")
                pText2 = pReport.ReportDefinition.ReportObjects.Item("lblTotalCost")
                pText3 = pReport.ReportDefinition.ReportObjects.Item("lblSalesPer")

                pText5 = pReport.ReportDefinition.ReportObjects.Item("lblProfitPer")

                pText6 = pReport.ReportDefinition.ReportObjects.Item("lblAvgMonth")
                pText7 = pReport.ReportDefinition.ReportObjects.Item("lblCumulativePer")

                With grdListSale
                    If Not cKQtyStock.Checked Then
                        pField3.ObjectFormat.EnableSuppress = True
                        pText4.ObjectFormat.EnableSuppress = True
                    End If
                    If Not ckCost.Checked Then
                        pField.ObjectFormat.EnableSuppress = True
                        pField2.ObjectFormat.EnableSuppress = True
                        pText.ObjectFormat.EnableSuppress = True
                        pText2.ObjectFormat.EnableSuppress = True
                    End If

                    If Not ckSalesPer.Checked Then
                        pField4.ObjectFormat.EnableSuppress = True
                        pText3.ObjectFormat.EnableSuppress = True
                    End If
                    If Not ckProfit.Checked Then
                        pField5.ObjectFormat.EnableSuppress = True
                        pText5.ObjectFormat.EnableSuppress = True
                    End If
                    If Not ckAvgMonth.Checked Then
                        pField6.ObjectFormat.EnableSuppress = True
                        pText6.ObjectFormat.EnableSuppress = True
                    End If
                    If Not ckCumulativePer.Checked Then
                        pField7.ObjectFormat.EnableSuppress = True
                        pText7.ObjectFormat.EnableSuppress = True
                    End If


                End With
            ElseIf grdListSale.Columns.Contains("Name") Then
                Dim pField, pField2 As FieldObject
                pField2 = pReport.ReportDefinition.ReportObjects.Item("Name1")
                pField = pReport.ReportDefinition.ReportObjects.Item("Item1")

                Dim pText As TextObject
                Dim pText2 As TextObject
                pText2 = pReport.ReportDefinition.ReportObjects.Item("lblName")
                pText = pReport.ReportDefinition.ReportObjects.Item("lblItem")
                ' Positions and widths are in twips. With a period column and an Item column, Name
                ' spans 1537 to 2770 and Item spans 3550 to 4783. Without Item, Name is widened to
                ' 3248 and ends at 4785, taking Item's space.
                If grdListSale.Columns.Contains("Date") Or grdListSale.Columns.Contains("Month") Or grdListSale.Columns.Contains("Year") Then
                    If grdListSale.Columns.Contains("Item") Then
                        pText2.Left = 1537
                        pField2.Left = 1537
                        pField2.Width = 1233
                        pField.Left = 3550
                        pField.Width = 1233
                        pText.Left = 3550
                    Else
                        pText2.Left = 1537
                        pField2.Left = 1537
                        pField2.Width = 3248
                    End If
                End If

            End If


            ' A non-empty result is a column name, optionally followed by " DESC". An empty string
            ' means the grid is not sorted, and the report keeps its own order.
            Dim pColumnName As String
            pColumnName = GetDtSortedColumnName()

            If pColumnName.Length <> 0 Then 'If sorted column on the grid
                ' The grid sort is copied into the report's first sort field, matching the field
                ' by name in the report's first table. Any exception is caught and ignored, so
                ' printing goes on without that sort.
                Try
                    If pColumnName.Contains("DESC") Then
                        pColumnName = pColumnName.Replace(" DESC", "")
                        pReport.DataDefinition.SortFields(0).Field = pReport.Database.Tables(0).Fields(pColumnName)
                        pReport.DataDefinition.SortFields(0).SortDirection = SortDirection.DescendingOrder
                    Else
                        pReport.DataDefinition.SortFields(0).Field = pReport.Database.Tables(0).Fields(pColumnName)
                        pReport.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
                    End If
                Catch ex As Exception
                End Try
            End If


            FillReportData(pReport, DT, CStr(pDTConfig.Rows(0)("LaserPrinter")), 0D, CStr(0), True, True, False, "")
        End If
        ' PrintGraph is cleared after each print, so the next click prints a normal report unless
        ' the flag is set again.
        PrintGraph = False
        If grdListSale.Columns.Contains("Logo") Then
            grdListSale.Columns("Logo").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Range mode uses the date panel and allows a combined date-and-time choice. Single-day mode
    ''' uses only DateTimePicker0.
    ''' </summary>
    Private Sub ckBxReqDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxReqDate.CheckedChanged
        If ckBxReqDate.Checked Then
            DateTimePicker0.Enabled = False
            PanelDate.Enabled = True
            ckBxReqDateTime.Enabled = True
        Else
            PanelDate.Enabled = False
            DateTimePicker0.Enabled = True
            ckBxReqDateTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' ckBxReqTime follows every change of ckBxReqDateTime, so the time window switches on and off
    ''' with it.
    ''' </summary>
    Private Sub ckBxReqDateTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxReqDateTime.CheckedChanged
        If ckBxReqDateTime.Checked Then
            ckBxReqTime.Checked = True
        Else
            ckBxReqTime.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Handles two grid shapes. An invoice list has a Total column, and an item summary has a Total
    ''' Sale column. The four flags decide which derived item-summary cells are rewritten: only
    ''' Sales%, Cumulative% and Avg/Month are controlled by the last three, and pChangeTotals is not
    ''' read here.
    ''' </summary>
    Private Sub CalculateTotals(ByVal pChangeTotals As Boolean, ByVal pChangeAvgPerMonth As Boolean, ByVal pChangeSalesPer As Boolean, ByVal pChangeCumulativePer As Boolean)
        Dim dTotQty As Double = 0
        Dim dTotPurch As Double = 0
        Dim dTotSale As Double = 0
        Dim dTotSaleTHT As Double = 0
        Dim dTotProfit As Double = 0

        ' dTotalSale is reset before summing, so a grid of neither shape leaves it at zero for
        ' printing.
        dTotalSale = 0
        Dim i As Integer
        With grdListSale
            For i = 0 To .RowCount - 1
                If .Columns.Contains("Total") Then
                    ' With a LowRate column, each row's Total and TotalTht are multiplied by its
                    ' rate before summing. The sums are later divided by txtRate. For example, a
                    ' Total of 100 with LowRate 1500 and txtRate 1500 contributes 100.
                    If .Columns.Contains("LowRate") Then
                        dTotSale += .Rows(i).Cells("Total").Value * .Rows(i).Cells("LowRate").Value
                        dTotSaleTHT += .Rows(i).Cells("TotalTht").Value * .Rows(i).Cells("LowRate").Value
                    Else
                        dTotSale += .Rows(i).Cells("Total").Value
                        dTotSaleTHT += .Rows(i).Cells("TotalTht").Value
                    End If
                    If .Columns.Contains("Profit") Then
                        dTotProfit += .Rows(i).Cells("Profit").Value
                    End If
                ' In the item-summary shape, Total Sale is summed into dTotSaleTHT alongside the
                ' Sold Qty and Total Cost sums.
                ElseIf .Columns.Contains("Total Sale") Then
                    dTotQty += .Rows(i).Cells("Sold Qty").Value
                    dTotSaleTHT += .Rows(i).Cells("Total Sale").Value
                    dTotPurch += .Rows(i).Cells("Total Cost").Value
                End If
            Next
        End With

        If grdListSale.Columns.Contains("Total") Then
            txtTotQty.Visible = False
            lblTotQty.Visible = False
            ' The character at index 4 of pCurrentConfig decides whether VAT is shown, and it must
            ' be numeric for CDbl. VAT is TTC minus the pre-tax total. With sums of 1180 and 1000
            ' and a rate of 1, the labels read 1,000.00, 180.00 and 1,180.00.
            If CDbl(pCurrentConfig.Substring(4, 1)) = 1 Then ' With VAT
                lblTotSalesTHT.Text = "Total Sales: " & CDec(dTotSaleTHT / CDec(txtRate.Text)).ToString("n2")
                lblTotVAT.Text = "Total VAT: " & CDec((dTotSale - dTotSaleTHT) / CDec(txtRate.Text)).ToString("n2")
                lblTotSalesTTC.Text = "Total Sales TTC: " & CDec(dTotSale / CDec(txtRate.Text)).ToString("n2")
            Else
                lblTotSalesTHT.Text = "Total Sales: " & CDec(dTotSaleTHT / CDec(txtRate.Text)).ToString("n2")
                lblTotVAT.Text = ""
                lblTotSalesTTC.Text = ""
            End If
            If grdListSale.Columns.Contains("Profit") Then
                lblTotProfit.Text = "Total Profit: " & CDec(dTotProfit).ToString("n2")
            Else
                lblTotProfit.Text = ""
            End If
            ' dTotalSale holds the rate-divided TTC total, which the invoice-list report prints as
            ' txtTotalSale.
            dTotalSale = CDec(dTotSale / CDec(txtRate.Text))
            lblTotCost.Text = ""
            lblTotItems.Text = "Invoices"
            txtTotItems.Text = CDec(grdListSale.RowCount).ToString("n0")
            For i = 0 To grdListSale.RowCount - 1
                ' Rows with a negative Total are shown in red, and all others in blue.
                If grdListSale.Rows(i).Cells("Total").Value < 0 Then
                    grdListSale.Rows(i).DefaultCellStyle.ForeColor = Color.Red
                Else
                    grdListSale.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                End If
            Next

            ' In pBelbeNor mode the labels read Transaction and Total Cost, and the count label is
            ' moved to a fixed position.
            If pBelbeNor Then
                lblTotItems.Text = "Transaction"
                lblTotItems.Location = New Point(380, 428)
                lblTotSalesTHT.Text = "Total Cost: " & CDec(dTotSaleTHT / CDec(txtRate.Text)).ToString("n2")
            End If

        ElseIf (grdListSale.Columns.Contains("Total Sale")) Then 'Totals for SaleHdr
            Dim iInterval As Double
            ' Months are taken as days divided by 30, so a 60-day range gives 2 and a Sold Qty of
            ' 50 gives an Avg/Month of 25. When both pickers are on the same day the interval is
            ' 0, and Avg/Month is set to 0 instead of dividing.
            iInterval = DateDiff(DateInterval.Day, DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
            iInterval = iInterval / 30
            For i = 0 To grdListSale.RowCount - 1
                With grdListSale
                    ' Percentages are only written when total sales are non-zero, which avoids
                    ' dividing by zero. Cumulative% is a running sum of Sales% in the current row
                    ' order. Totals of 500, 300 and 200 give Sales% of 50, 30 and 20, and
                    ' Cumulative% of 50, 80 and 100. If pChangeSalesPer is false, the running sum
                    ' uses the Sales% values already in the cells.
                    If dTotSaleTHT <> 0 Then 'Percentage
                        If pChangeSalesPer Then
                            If .Columns.Contains("Sales%") Then
                                .Rows(i).Cells("Sales%").Value = (.Rows(i).Cells("Total Sale").Value * 100) / dTotSaleTHT
                            End If
                        End If
                        If pChangeCumulativePer Then
                            If .Columns.Contains("Cumulative%") Then
                                If i = 0 Then
                                    .Rows(i).Cells("Cumulative%").Value = .Rows(i).Cells("Sales%").Value
                                Else
                                    .Rows(i).Cells("Cumulative%").Value = .Rows(i - 1).Cells("Cumulative%").Value + .Rows(i).Cells("Sales%").Value
                                End If
                            End If
                        End If
                    End If
                    'Avg/month
                    If pChangeAvgPerMonth Then
                        If .Columns.Contains("Avg/Month") Then
                            If iInterval = 0 Then
                                .Rows(i).Cells("Avg/Month").Value = 0
                            Else
                                .Rows(i).Cells("Avg/Month").Value = .Rows(i).Cells("Sold Qty").Value / iInterval
                            End If
                        End If
                    End If
                End With
            Next
            ' AcceptChanges marks every row of DT as unchanged after the derived cells have been
            ' written.
            DT.AcceptChanges()
            With grdListSale
                For i = 0 To .RowCount - 1
                    If .Columns.Contains("Total") Then
                        If .Rows(i).Cells("Total").Value < 0 Then
                            .Rows(i).DefaultCellStyle.ForeColor = Color.Red
                        Else
                            .Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                        End If
                    ' In the item summary, rows whose Type is Return are shown in red, and all
                    ' other rows in blue.
                    ElseIf .Columns.Contains("Total Sale") AndAlso .Columns.Contains("Type") Then
                        If .Rows(i).Cells("Type").Value = "Return" Then
                            .Rows(i).DefaultCellStyle.ForeColor = Color.Red
                        Else
                            .Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                        End If
                    End If
                Next
            End With

            txtTotQty.Visible = True
            lblTotQty.Visible = True
            txtTotQty.Text = CDec(dTotQty).ToString("n0")
            ' For the item summary, dTotalSale is the raw Total Sale sum, not divided by txtRate.
            dTotalSale = CDec(dTotSaleTHT)
            lblTotSalesTHT.Text = "Total Sales: " & CDec(dTotSaleTHT).ToString("n2")
            lblTotVAT.Text = ""
            lblTotSalesTTC.Text = ""
            lblTotCost.Text = "Total Cost: " & CDec(dTotPurch).ToString("n2")
            ' Profit is sales minus cost, so sales of 1500 and a cost of 1100 show a Total Profit
            ' of 400.00.
            lblTotProfit.Text = "Total Profit: " & CDec(dTotSaleTHT - dTotPurch).ToString("n2")
            lblTotItems.Text = "Items"
            txtTotItems.Text = CDec(grdListSale.RowCount).ToString("n0")

            If pBelbeNor Then
                lblTotSalesTHT.Text = "Total Cost: " & CDec(dTotSaleTHT).ToString("n2")
            End If

        End If
        ' In pBelbeNor mode, only the main total and the count stay visible, whichever grid shape
        ' is shown.
        If pBelbeNor Then
            lblTotVAT.Visible = False
            lblTotSalesTTC.Visible = False
            lblTotCost.Visible = False
            lblTotProfit.Visible = False
        End If
    End Sub


End Class

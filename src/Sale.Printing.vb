' Prints the sale currently shown on the form and handles a few of the form's other controls. The
' print handler loads the bill's rows by number, year and return flag, plus its payment-terms
' lines. It then chooses a mini receipt, a voucher or a full invoice layout. It sets text objects
' on that report and passes everything to FillReportData. Most choices come from single-digit
' flags read by position from pCurrentConfig. The settlement-grid handler opens cheque rows in the
' Cheque dialog and deletes other rows while the form is in edit mode.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Choices come from pCurrentConfig digits at fixed positions: 2 and 13 set the expiry column,
    ''' 101 sets discount, 104 picks itemized or brand-grouped rows, 98 sets the balance scope, 0
    ''' adds a second-currency total and 50 toggles the treatment column.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Dim DataAdapter As New SqlDataAdapter
        Dim DataTableReport As New DataTable

        ' The treatment label replaces the whole invoice print; no query below runs in that case.
        If ckBxTreatment.Checked = True Then
            PrintLabelTreatmet()
        Else

            ' If neither flag is set this stays empty, and the itemized query then returns no
            ' Expiry column.
            Dim strProdExpiry As String = ""

            ' Position 2 is checked first, so it wins over 13. Flag 13 builds form name, the first
            ' volume-name characters and a two-digit intro year instead of month/year.
            If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                strProdExpiry = " STR(MONTH(b.ExpDate), 2) + '/' + STR(YEAR(b.ExpDate), 4) AS Expiry, "
            ElseIf CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                strProdExpiry = " COALESCE (f.FormName + '-' + SUBSTRING(i.VolName, 0, 2), 'N\A') + '' + LTRIM(SUBSTRING(STR(YEAR(e.IntroDate), 4), 3, 2)) AS Expiry, "
            End If

            ' By default the reference is bill number and year joined with "/" and trimmed of STR
            ' padding; location types 1 to 3 print the stored BillRef instead.
            Dim strBillRef As String = " LTRIM(STR(a.BillNo)) + '/' + LTRIM(STR(a.BillYear)) "

            If pLocType = 1 Or pLocType = 2 Or pLocType = 3 Then
                strBillRef = " a.BillRef "
            End If

            Dim strDisc As String = "b.Discount"
            ' With flag 101 at 0 the discount is a literal 0.00, so NetTotal ignores line
            ' discounts. Example with Sale 10, Quantity 3, Discount 20, Vat 11: (30/100)*80 = 24,
            ' plus 24*11/100 = 2.64, giving 26.64; with the flag at 0 it is 30 + 3.3 = 33.3.
            If CDbl(pCurrentConfig.Substring(101, 1)) = 0 Then strDisc = "0.00"

            With DataAdapter
                .SelectCommand = New SqlCommand

                With .SelectCommand
                    .Connection = objConn
                    ' Flag 104 at 0 gives one row per bill line; any other value gives the
                    ' brand-grouped form below.
                    If CDbl(pCurrentConfig.Substring(104, 1)) = 0 Then
                        ' The WHERE clause tests b.IsReturn, so header rows without a matching
                        ' detail line drop out despite the outer join. The ORDER BY is inside a
                        ' SQL comment, so row order is left to the server.
                        .CommandText = "SELECT " & strBillRef & " AS InvNo, COALESCE(a.ClientName, c.ClientName+' '+COALESCE(c.ClientLName,'')) AS ClientName, " & _
                       "       CONVERT(VARCHAR(max),c.Address) AS Address, LTRIM(c.Ph1 + ' ' + c.Ph2) AS Phone, " & _
                       "       a.BillDate AS Date, d.CurrSymb, a.BillRealTotal AS Total, a.BillTotal, a.BillTotalVat, " & _
                       "       a.BillTotalTtc, e.ProdName, b.Quantity AS Quantity, " & strProdExpiry & _
                       "        " & strDisc & " AS Discount, b.Sale, b.Vat, (b.Sale * b.Quantity / 100) * (100 - " & strDisc & ")+ ((((b.Sale * b.Quantity / 100) * (100 - " & strDisc & "))*b.Vat)/100) AS NetTotal, " & _
                       "       b.ProdNumber, b.Treatment, a.BillGlobalDisc, a.BillProd, (a.BillRealTotal-a.BillTotalTtc) AS TotalDisc, " & _
                       "       ((b.Sale*b.Quantity)-(b.Sale*b.Quantity)*(100-b.Vat)/100) AS TotalVatNoDisc, c.FinancialNo FROM BillTitle a " & _
                       "LEFT OUTER JOIN BillDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                       "                 LEFT OUTER JOIN Clients c ON a.ClientNo = c.ClientNo " & _
                       "                 LEFT OUTER JOIN Currencys d ON a.BillCurrency = d.CurrNo " & _
                       "                 LEFT OUTER JOIN Stock e ON b.ProdNumber = e.ProdNumber " & _
                       "                 LEFT OUTER JOIN Form f ON e.DosageNo = f.FormNo " & _
                       "                 LEFT OUTER JOIN WeightVol i ON e.WtVolNo = i.VolNo " & _
                       "WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn AND b.IsReturn = @IsReturn " & _
                       "--ORDER BY b.ProdNumber "
                    Else
                        ' v1 lists production products of brands found on the bill. v2 holds the
                        ' bill's production lines with brand and price type; the price type comes
                        ' from TestTitle, matched on year followed by number as text. v3 keeps the
                        ' brand numbers that still have a product missing from the bill, plus 0
                        ' when some product is present. v4 sums lines: a brand whose whole
                        ' production range is on the bill collapses to one row under the brand
                        ' name, and other lines keep their product name.
                        .CommandText = ";WITH v1 AS" & _
                                       " (  SELECT a.ProdNumber, a.ProdName, b.BrandNo, b.BrandName FROM Stock a LEFT OUTER JOIN Brands b ON a.BrandNo = b.BrandNo " & _
                                       "WHERE COALESCE(a.BrandNo,0) <> 0 AND a.Production = 1 " & _
                                       "   AND a.BrandNo IN (SELECT DISTINCT b.BrandNo FROM BillDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                                       "WHERE COALESCE(b.BrandNo,0) <> 0 AND a.BillNo = @BillNo AND a.BillYear = @BillYear)) " & _
                                       " ,v2 AS" & _
                                       " ( SELECT a.BillNo, a.BillYear, a.ProdNumber, b.ProdName, a.Quantity, a.Discount, " & _
                                       "        a.Cost, a.Sale, a.Vat, a.Id, a.Treatment, b.ProdBarcode, " & _
                                       " b.BrandNo, c.BrandName, d.PriceType FROM BillDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                                       "                    LEFT OUTER JOIN Brands c ON b.BrandNo = c.BrandNo " & _
                                       "                   LEFT OUTER JOIN TestTitle d ON LTRIM(STR(a.BillYear))+LTRIM(STR(a.BillNo)) = d.InvRef" & _
                                       " WHERE b.Production = 1 AND a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn) " & _
                                       " ,v3 AS" & _
                                       " ( SELECT DISTINCT (CASE WHEN b.BrandNo IS NULL THEN a.BrandNo ELSE 0 END) AS BrandNo FROM v1 a LEFT OUTER JOIN v2 b ON a.ProdNumber = b.ProdNumber) " & _
                                       " ,v4 AS" & _
                                       " ( SELECT a.BillNo, a.BillYear, (CASE WHEN b.BrandNo IS NULL THEN a.BrandName ELSE a.ProdName END) AS ProdName, SUM(a.Quantity) AS Quantity, " & _
                                       "       SUM((a.Sale*(100-a.Discount)/100)*a.Quantity) AS Sale, (CASE WHEN PriceType = 1 THEN 'Regular' ELSE 'NSSF' END) AS PriceType, @IsReturn AS IsReturn FROM v2 a" & _
                                       " LEFT OUTER JOIN v3 b ON a.BrandNo = b.BrandNo GROUP BY a.BillNo, a.BillYear, b.BrandNo, a.PriceType, (CASE WHEN b.BrandNo IS NULL THEN a.BrandName ELSE a.ProdName END))" & _
                                       " " & _
                                       " SELECT " & strBillRef & " AS InvNo, COALESCE(a.ClientName, c.ClientName) AS ClientName, " & _
                                       " 		CONVERT(VARCHAR(max),c.Address) AS Address, LTRIM(c.Ph1 + ' ' + c.Ph2) AS Phone, a.BillDate AS Date, " & _
                                       " 		d.CurrSymb, a.BillRealTotal AS Total, a.BillTotal, a.BillTotalVat, a.BillTotalTtc, " & _
                                       " 		b.ProdName, b.Quantity AS Quantity, NULL AS Expiry, 0.00 AS Discount, b.Sale, " & _
                                       " 		0.00 AS Vat, b.Sale AS NetTotal, 0 AS ProdNumber, PriceType AS Treatment, a.BillGlobalDisc, " & _
                                       "       e.ManName AS BillProd, (a.BillRealTotal-a.BillTotalTtc) AS TotalDisc, 0.00 AS TotalVatNoDisc FROM BillTitle a" & _
                                       " LEFT OUTER JOIN v4 b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                       "                  LEFT OUTER JOIN Clients c ON a.ClientNo = c.ClientNo " & _
                                       "                 LEFT OUTER JOIN Currencys d ON a.BillCurrency = d.CurrNo" & _
                                       "                  LEFT OUTER JOIN Salesmen e ON a.ManNo = e.ManNo" & _
                                       " WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND a.IsReturn = @IsReturn AND b.IsReturn = @IsReturn "
                    End If

                    ' Bill number and year are bound straight from the text boxes. @IsReturn
                    ' filters both header and detail rows, so a credit note prints only return
                    ' lines.
                    .Parameters.AddWithValue("@BillNo", txtInvNo.Text)
                    .Parameters.AddWithValue("@BillYear", txtInvYear.Text)
                    .Parameters.AddWithValue("@IsReturn", blnIsCreditNote)

                End With

                Try

                    ' A query failure shows the server message and stops printing; no report is
                    ' built.
                    .Fill(DataTableReport)

                Catch se As SqlException
                    MsgBox(se.Message)
                    Exit Sub
                End Try

            End With

            'Payment Terms
            Dim daPayTerms As New SqlDataAdapter
            ' Each pay-term row becomes one text line: description, percent, amount with currency
            ' symbol, date as d/m/y, and days counted from the form's date picker rather than the
            ' stored bill date.
            Dim dtPayTerms As New DataTable

            With daPayTerms
                .SelectCommand = New SqlCommand

                With .SelectCommand
                    .Connection = objConn

                    .CommandText = "SELECT a.PayDesc+' '+LTRIM(STR(a.PayPer))+'%  Payment: '+LTRIM(STR(a.PayAmount))+' '+b.CurrSymb " & _
                    "       +'  Date: '+LTRIM(STR(DAY(a.PayDate)))+'/'+LTRIM(STR(MONTH(a.PayDate)))+'/'+LTRIM(STR(YEAR(a.PayDate))) " & _
                    "       +'  Days: '+LTRIM(STR(datediff(day, @InvDate, a.PayDate))) AS 'Description' FROM   PayTerms a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                    "WHERE  a.InvNo = @InvNo AND a.InvYear = @InvYear AND a.InvTypeNo = @InvTypeNo "

                    .Parameters.AddWithValue("@InvNo", txtInvNo.Text)
                    .Parameters.AddWithValue("@InvYear", txtInvYear.Text)
                    ' Only terms stored with type number 2 are read.
                    .Parameters.AddWithValue("@InvTypeNo", 2)
                    .Parameters.AddWithValue("@InvDate", txtDate.Value.Date)

                End With

                Try

                    ' Unlike the bill query, a failure here only shows the message; printing goes
                    ' on with an empty terms table.
                    .Fill(dtPayTerms)

                Catch se As SqlException
                    MsgBox(se.Message)
                End Try

            End With

            ' A voucher is a kind of mini receipt, so ticking the voucher box forces the
            ' mini-receipt branch.
            If ckBxVoucher.Checked Then ckBxminiReceipt.Checked = True

            If ckBxminiReceipt.Checked = True Then

                If ckBxVoucher.Checked = True Then

                    ' A .rpt file in the Rep folder under the application directory replaces the
                    ' built-in report class, so a layout can be swapped on disk without
                    ' rebuilding.
                    If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrSaleVoucher.rpt") Then
                        pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                        pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrSaleVoucher.rpt")
                    Else
                        pReport = New CrSaleVoucher
                    End If

                Else

                    If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrSaleMini.rpt") Then
                        pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                        pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrSaleMini.rpt")
                    Else
                        ' pBelbeNor picks the alternate built-in mini layout only when no Rep file
                        ' exists.
                        If pBelbeNor = True Then
                            pReport = New CrSaleMiniBelbeNor
                        Else
                            pReport = New CrSaleMini
                        End If
                    End If

                End If

                ' Client number 1 and vouchers get no balance line. The Text-to-1 comparison
                ' relies on implicit conversion of the text box value.
                If txtClientNo.Text <> 1 And ckBxVoucher.Checked = False Then

                    ' The loaded layout must contain a text object named Balance1, or this cast
                    ' fails.
                    Dim txtBalance As CrystalDecisions.CrystalReports.Engine.TextObject = CType(pReport.ReportDefinition.ReportObjects("Balance1"), CrystalDecisions.CrystalReports.Engine.TextObject)

                    ' Flag 98 at 0 passes 0 as the second balance argument; otherwise the
                    ' organisation number from txtOrgNo is passed.
                    If CDbl(pCurrentConfig.Substring(98, 1)) = 0 Then
                        txtBalance.Text = "Balance Due: " & GetClientBalance(txtClientNo.Text, 0, False).ToString("n2") & " " & cboCurrency.Text
                    Else
                        txtBalance.Text = "Balance Due: " & GetClientBalance(txtClientNo.Text, txtOrgNo.Text, False).ToString("n2") & " " & cboCurrency.Text
                    End If

                End If

                ' Flag 0 adds the bill total in the other currency; vouchers skip it.
                If CDbl(pCurrentConfig.Substring(0, 1)) = 1 And ckBxVoucher.Checked = False Then

                    Dim LBPtexReturns As CrystalDecisions.CrystalReports.Engine.TextObject = CType(pReport.ReportDefinition.ReportObjects("TotalTTCUS"), CrystalDecisions.CrystalReports.Engine.TextObject)
                    Dim LBPtexUS As CrystalDecisions.CrystalReports.Engine.TextObject = CType(pReport.ReportDefinition.ReportObjects("CurrSymbUS"), CrystalDecisions.CrystalReports.Engine.TextObject)

                    Try

                        ' When currency 1 is selected the total is divided by the last rate of
                        ' currency 2; for example 150000 / 1500 prints 100.00. Otherwise the total
                        ' is multiplied by the rate typed on the form. The symbol shown comes from
                        ' the combo item of the other currency.
                        If cboCurrency.SelectedValue = 1 Then

                            ' As with the query's discount, flag 101 at 0 uses txtRealTot, and
                            ' otherwise the total after discount in txtTotalTTC.
                            If CDbl(pCurrentConfig.Substring(101, 1)) = 0 Then
                                LBPtexReturns.Text = CDec(txtRealTot.Text / SelectLastRate(2)).ToString("n2")
                            Else
                                LBPtexReturns.Text = CDec(txtTotalTTC.Text / SelectLastRate(2)).ToString("n2")
                            End If

                            LBPtexUS.Text = cboCurrency.Items.Item(1).Item("CurrSymb")

                        Else

                            If CDbl(pCurrentConfig.Substring(101, 1)) = 0 Then
                                LBPtexReturns.Text = CDec(txtRealTot.Text * CDec(txtRate.Text)).ToString("n2")
                            Else
                                LBPtexReturns.Text = CDec(txtTotalTTC.Text * CDec(txtRate.Text)).ToString("n2")
                            End If

                            LBPtexUS.Text = cboCurrency.Items.Item(0).Item("CurrSymb")

                        End If

                    Catch ex As Exception

                        ' Any conversion or rate lookup error blanks both fields rather than
                        ' stopping the print.
                        LBPtexReturns.Text = ""
                        LBPtexUS.Text = ""

                    End Try

                End If

                ' The receipt printer name comes from the first config row, and the total from the
                ' first result row, so the bill query must have returned at least one row.
                FillReportData(pReport, DataTableReport, pDTConfig.Rows.Item(0).Item("ReceiptPrinter"), DataTableReport.Rows.Item(0).Item("BillTotalTtc"), cboCurrency.SelectedValue, IIf(pBelbeNor = True, True, False), False, False, "")

            Else

                ' Full invoice path, with the same Rep-folder override as the mini layouts.
                If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrSale.rpt") Then
                    pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                    pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrSale.rpt")
                Else
                    pReport = New CrSale
                End If

                ' These layout changes apply only to the itemized form. The brand-grouped form
                ' gets no treatment tweak, credit-note title, balance or pay-terms subreport data.
                If CDbl(pCurrentConfig.Substring(104, 1)) = 0 Then

                    ' Flag 50 at 0 hides the Treatment field; otherwise the product name field is
                    ' widened to 2884 report units.
                    If CDbl(pCurrentConfig.Substring(50, 1)) = 0 Then

                        Dim Fieldtreat As CrystalDecisions.CrystalReports.Engine.FieldObject = CType(pReport.ReportDefinition.ReportObjects("Treatment1"), CrystalDecisions.CrystalReports.Engine.FieldObject)
                        Fieldtreat.ObjectFormat.EnableSuppress = True
                    Else
                        Dim Fieldprodname As CrystalDecisions.CrystalReports.Engine.FieldObject = CType(pReport.ReportDefinition.ReportObjects("ProdName1"), CrystalDecisions.CrystalReports.Engine.FieldObject)
                        Fieldprodname.Width = 2884
                    End If

                    If blnIsCreditNote = True Then

                        ' Credit notes reuse the invoice layout with only the title text changed.
                        Dim lblT As CrystalDecisions.CrystalReports.Engine.TextObject = CType(pReport.ReportDefinition.ReportObjects("lblTitle"), CrystalDecisions.CrystalReports.Engine.TextObject)
                        lblT.Text = "Credit Note"

                    End If

                    If txtClientNo.Text <> 1 Then
                        ' Errors here, such as a layout without Balance1, are swallowed so the
                        ' invoice still prints without a balance.
                        Try
                            Dim txtBalance As CrystalDecisions.CrystalReports.Engine.TextObject = CType(pReport.ReportDefinition.ReportObjects("Balance1"), CrystalDecisions.CrystalReports.Engine.TextObject)
                            If CDbl(pCurrentConfig.Substring(98, 1)) = 0 Then
                                txtBalance.Text = "Balance Due: " & GetClientBalance(txtClientNo.Text, 0, False).ToString("n2") & " " & cboCurrency.Text
                            Else
                                txtBalance.Text = "Balance Due: " & GetClientBalance(txtClientNo.Text, txtOrgNo.Text, False).ToString("n2") & " " & cboCurrency.Text
                            End If
                        Catch ex As Exception

                        End Try
                    End If

                    ' The layout must hold a subreport named CrPayTerms.rpt; it gets the terms
                    ' table loaded above.
                    pReport.Subreports.Item("CrPayTerms.rpt").SetDataSource(dtPayTerms)
                End If

                ' The laser printer name comes from the first config row.
                FillReportData(pReport, DataTableReport, pDTConfig.Rows.Item(0).Item("LaserPrinter"), DataTableReport.Rows.Item(0).Item("BillTotalTtc"), cboCurrency.SelectedValue, True, True, False, "")
            End If

        End If

    End Sub

    Private Sub grdSettlment_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSettlment.CellDoubleClick

        ' isSave is False while either New or Modify reads "&Save", meaning the form is being
        ' edited; any other button text combination leaves it True.
        Dim isSave As Boolean = True

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            isSave = False
        ElseIf btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            isSave = True
        End If

        With grdSettlment
            ' RowCount compared with Nothing means zero rows, so an empty grid does nothing.
            If .RowCount = Nothing Then Exit Sub
            Try

                ' Rows of type 5 are cheques and open the Cheque dialog. In view mode every
                ' editing control is disabled; in edit mode only Delete is shown.
                If .CurrentRow.Cells("Type").Value = 5 Then
                    With Cheque
                        pFormName = "Sale"
                        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
                            .btnSave.Visible = False
                            .btnDelete.Visible = False
                            .cboBank.Enabled = False
                            .cboAccount.Enabled = False
                            .cboAmountCurr.Enabled = False
                            .txtBank.Enabled = False
                            .txtCheckDate.Enabled = False
                            .txtCheckNo.Enabled = False
                            .txtClientName.Enabled = False
                            .txtCheckAmount.Enabled = False
                            .txtCheckAmRate.Enabled = False
                        ElseIf btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
                            .btnDelete.Visible = True
                        End If

                        ' If a cheque column is missing or cannot be converted, a message is shown
                        ' but the dialog still opens with whatever fields were filled.
                        Try
                            .txtBank.Text = grdSettlment.CurrentRow.Cells("BankName").Value
                            .txtCheckNo.Text = grdSettlment.CurrentRow.Cells("CheckNo").Value
                            .pCheckId = grdSettlment.CurrentRow.Cells("CheckId").Value
                            .pCheckAmount = grdSettlment.CurrentRow.Cells("Amount").Value
                            .pCheckCurrNo = grdSettlment.CurrentRow.Cells("CurrNo").Value
                            .pCheckRate = grdSettlment.CurrentRow.Cells("Rate").Value
                            .txtCheckDate.Value = grdSettlment.CurrentRow.Cells("CheckDate").Value
                            .txtClientName.Text = grdSettlment.CurrentRow.Cells("ToOrder").Value
                        Catch ex As Exception
                            MsgBox("Cheque info. not found!", MsgBoxStyle.Critical, "Attention")
                        End Try
                        .ShowDialog(Me)
                        ' Cheque is used through its default instance; disposing it after the
                        ' modal dialog means the next double-click starts from a fresh form.
                        .Dispose()
                    End With
                Else
                    ' Non-cheque rows are removed on double-click only in edit mode. Changes are
                    ' accepted and totals recalculated so the settlement balance matches the grid.
                    If isSave = False Then
                        RemoveRowInGrd(grdSettlment.CurrentRow)
                        DTSaleSettl.AcceptChanges()
                        CalculateReturnCashDiscProfit(False)
                    End If
                End If

            Catch ex As Exception
                ' Any failure, including a bad Type value, also removes the row in edit mode, so a
                ' broken settlement line is dropped rather than kept.
                MsgBox("Invalid Check", MsgBoxStyle.Critical, "Attention")
                If isSave = False Then
                    RemoveRowInGrd(grdSettlment.CurrentRow)
                    DTSaleSettl.AcceptChanges()
                    CalculateReturnCashDiscProfit(False)
                End If
            End Try

        End With

    End Sub

    Private Sub btnAddClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddClient.Click

        ' The client form is closed first so ShowDialog can open it modally even if it was already
        ' shown elsewhere.
        Clients.Close()

        With Clients
            .OpenNewClient = True
            .ShowDialog(Me)
            .Dispose()
            .OpenNewClient = False
        End With

        ' A non-empty pStrCode after the dialog is taken as the new client's number. The name box
        ' is then locked and organisation info reloaded for that client.
        If pStrCode <> "" Then
            txtClientNo.Text = pStrCode
            txtClientName.ReadOnly = True
            lblTotalRest.Text = Nothing
            GetClientOrgInfo()
        End If

        ' Focus returns to the first description cell of the details grid, even when the
        ' settlement panel was showing.
        grdDetails.Focus()  ' incase settlment is visible
        grdDetails.Rows.Item(0).Cells("Description").Selected = True

    End Sub

    Private Sub txtClientName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtClientName.KeyDown

        ' Enter is swallowed and turned into Tab, so it moves to the next control instead of
        ' acting on the form.
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub

    Private Sub txtClientName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName.Leave

        ' Name casing is changed only while editing, so viewing a saved sale never rewrites the
        ' name.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtClientName.Text = ChangeTextToUpperLowerCase(txtClientName.Text)
        End If

    End Sub

End Class

' Loads client or organisation data into the sale form, fills the line grid and the settlement
' grid, and shows or hides the cost column. GetClientOrgInfo sets SpecialDisc and rewrites the
' discount on pending lines, then calls FillgrdDetails, which calls FillgrdSettlment at its end.
' When pHideDiscount is set, FillgrdSettlment reads txtTotalTTC, which FillgrdDetails sets just
' before that call. The methods share objConn, and each command opens and closes it around a
' single call. They also share the station key PcName & "Sale", and feature flags read as single
' digits at fixed positions of pCurrentConfig.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Data.SqlServerCe
Imports MultiLibrary.AlvetraClass
Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the client row and sets SpecialDisc and TotPoints. It then puts SpecialDisc in place
    ''' of the previous one on every pending line of this invoice at this station, and refills the
    ''' lines, totals and settlement.
    ''' </summary>
    Private Sub GetClientOrgInfo()
        ' DTClientInfo is read right after this call, and only its first row is used.
        FillDTClientEmp("Client")

        ' The old value is kept before SpecialDisc is reset, because the UPDATE below subtracts it
        ' from each line.
        Dim OldSpecialDisc As Double = SpecialDisc
        SpecialDisc = 0.0
        TotPoints = 0
        lblMessage.Text = ""
        ' With no client row, the method leaves here with SpecialDisc and TotPoints at 0, but the
        ' pending lines keep the old discount and the grids are not refilled.
        If DTClientInfo.Rows.Count = 0 Then Exit Sub
        ' ShowOnlyClient forces the plain client branch even when an organisation row was loaded.
        If ShowOnlyClient Then ClientWithOrg = False
        If ClientWithOrg = False Then
            ' In the client branch the organisation number is 0, and the discount and points come
            ' from the client's own columns.
            txtOrgNo.Text = 0
            txtClientName.Text = DTClientInfo.Rows(0).Item("CliName")

            SpecialDisc = DTClientInfo.Rows(0).Item("CliDisc")
            TotPoints = DTClientInfo.Rows(0).Item("Points")
            If TotPoints > 0 Then
                lblMessage.Text = txtClientName.Text & " Has " & TotPoints & " Points"
            End If

            ' Coverage is cleared and the global discount is zeroed here, while the organisation
            ' branch takes the global discount from the Coverage column.
            txtCoverage.Text = ""
            nupGlobalDisc.Value = 0.0
        Else
            txtOrgNo.Text = DTClientInfo.Rows(0).Item("OrgNo")
            txtClientName.Text = DTClientInfo.Rows(0).Item("ClientName")
            ' With pBelbeNor set, the organisation gets no special discount and a global discount
            ' of zero.
            If pBelbeNor = True Then
                SpecialDisc = 0.0
                nupGlobalDisc.Value = 0D
            Else
                SpecialDisc = DTClientInfo.Rows(0).Item("OrgDisc")
                nupGlobalDisc.Value = DTClientInfo.Rows(0).Item("Coverage")
            End If
        End If

        Dim Comm1 As New SqlCommand
        With Comm1
            .Connection = objConn
            ' The previous client's discount is taken off each line (never below 0) and the new
            ' one added, so a repeated run does not add SpecialDisc again and the line's own
            ' discount stays. Lines are matched on bill number, year and the station key PcName &
            ' "Sale", the same key the grid query uses.
            .CommandText = "UPDATE BillDetailsTemp SET Discount = (CASE WHEN Discount > @OldDiscount THEN Discount - @OldDiscount ELSE 0 END) + @Discount " & _
                           "WHERE BillNo = @BillNo AND BillYear = @BillYear AND StationId = @StationId "
            ' Example: a line discount of 15 with an old SpecialDisc of 5 and a new one of 10
            ' becomes 15-5+10 = 20. A line at 3 becomes 0+10 = 10, because 3 is not above 5.
            With .Parameters
                .AddWithValue("@Discount", SpecialDisc)
                .AddWithValue("@OldDiscount", OldSpecialDisc)
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@StationId", PcName & "Sale")
            End With
            ' A SqlException is only shown, and the lines are refilled anyway, so the grid shows
            ' whatever the table then holds.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        ' The refill order is lines, then the extra grid row, then totals. FillgrdDetails also
        ' refreshes the settlement grid on its own.
        FillgrdDetails("BillDetailsTemp", blnIsCreditNote)
        AddGrdDataRowNew()
        CalculateTotals(False)
        ' The balance is fetched only when config digit 51 is 1 and the client number is not 1. In
        ' the client branch the organisation number passed is the 0 set above.
        If CDbl(pCurrentConfig.Substring(51, 1)) = 1 AndAlso CDbl(txtClientNo.Text) <> 1 Then
            GetClientBalance(CInt(txtClientNo.Text), CInt(txtOrgNo.Text), True)
        End If
    End Sub

    ''' <summary>
    ''' Binds grdDetails to the lines of table strTbName, which is concatenated into the SQL and so
    ''' must be a table name. IsReturn selects return lines (1) or sale lines (0). It also sets the
    ''' item and quantity counts, and when pHideDiscount is set it sets the totals too.
    ''' </summary>
    Public Sub FillgrdDetails(ByVal strTbName As String, ByVal IsReturn As Boolean)
        Dim NetTot As String
        Dim StrWhere As String = ""


        ' For the temp table, when the button reads "&Save", every pending line of this station is
        ' shown whatever its bill. Otherwise the temp table is also filtered by bill and year. Any
        ' other table is filtered by bill and year only.
        If strTbName.ToLower = "billdetailstemp" Then
            If btnNew.Text = "&Save" Then
                StrWhere = " AND StationId = @StationId "
            Else
                StrWhere = " AND b.BillNo = @BillNo AND b.BillYear = @BillYear AND StationId = @StationId "
            End If
        Else
            StrWhere = " AND b.BillNo = @BillNo AND b.BillYear = @BillYear "
        End If
        ' NetTot is the unit price with VAT, for example Sale 10 and VAT 11 give 10*1.11 = 11.1.
        NetTot = "(b.Sale*((b.VAT)/100+1))"
        ' With units, the pack price counts only when Quantity is not 0, and the unit price is
        ' added when Units is not 0. For example Quantity 0, Units 3, UnitPrice 2 and VAT 0 give
        ' 0+2 = 2.
        If SaleWithUnits = True Then
            NetTot = "((CASE WHEN Quantity=0 THEN 0.00 ELSE b.Sale*((b.VAT)/100+1) END)" & _
                    "+(CASE WHEN COALESCE(b.Units,0)=0 THEN 0.00 ELSE COALESCE(b.UnitPrice,0)*((b.VAT)/100+1) END))"
        End If

        DT1.Clear()
        With DA1
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Config digit 65 adds an " (NSSF)" suffix, and digit 68 chooses a decimal
                ' quantity over an int. Net Total is NetTot*Quantity*(100-Disc)/100, with Disc
                ' taken as 0 when pHideDiscount is set: 11.1*2*90/100 = 19.98. The test
                ' a.ProdNumber IS NOT NULL drops lines whose product is not in Stock.
                .CommandText = "Select b.ProdNumber As Code, a.ProdBarcode As Barcode, a.ProdName " & _
                                IIf(CDbl(pCurrentConfig.Substring(65, 1)) = 0, "", _
                                        "+ (CASE WHEN COALESCE(a.NSSF,0) = 0 THEN '' ELSE ' (NSSF)' END)") & _
                               " As Description, " & _
                               "       Treatment, " & _
                               IIf(CDbl(pCurrentConfig.Substring(68, 1)) = 1, "Quantity As Qty", "CONVERT(int,Quantity) As Qty") & _
                           ", b.Cost, " & _
                               "      " & NetTot & " AS Sale , " & _
                               "       b.Discount As 'Disc%', b.VAT, " & _
                               "       ExpDate As Expiry, Sizes.SzName +' - '+ Colors.ColName AS 'Size & Color', BillType As Type, " & _
                               "       ((" & NetTot & "*Quantity)/100*(100-" & IIf(pHideDiscount, "0.00", "b.Discount") & ")) As 'Net Total', b.Siz, b.Col, b.PriceId, b.WareNo, b.Id " & _
                               "FROM   " & strTbName & " b LEFT OUTER JOIN Stock a ON b.ProdNumber = a.ProdNumber " & _
                               "       LEFT OUTER JOIN Sizes  ON b.Siz = Sizes.SzNo " & _
                               "       LEFT OUTER JOIN Colors ON b.Col = Colors.ColNo " & _
                               "WHERE  a.ProdNumber IS NOT NULL " & StrWhere & " " & _
                               "       AND COALESCE(b.IsReturn,0) = " & IIf(IsReturn = False, "0", "1") & " "
                ' All three parameters are added even when StrWhere uses fewer of them.
                With .Parameters
                    .AddWithValue("@BillNo", txtInvNo.Text)
                    .AddWithValue("@BillYear", txtInvYear.Text)
                    .AddWithValue("@StationId", PcName & "Sale")
                End With
            End With
            ' DT1 was cleared first, so a failed fill leaves the grid bound to an empty table.
            Try
                .Fill(DT1)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With


        grdDetails.DataSource = DT1

        Dim comm1 As New SqlCommand
        With comm1
            .Connection = objConn
            ' Rows are counted per product, station and bill, and the counts are summed, which
            ' gives the number of matching rows. COALESCE returns 0 when there are none. Unlike
            ' the grid query, this one does not join Stock.
            .CommandText = "WITH VCountRows AS " & _
                           "   (SELECT COUNT (*) AS Nbr " & _
                           "    FROM " & strTbName & " b " & _
                           "    WHERE 1=1 " & StrWhere & " " & _
                           "          AND COALESCE(IsReturn,0) = " & IIf(IsReturn = False, "0", "1") & " " & _
                           "    GROUP BY ProdNumber, StationId, BillNo, BillYear) " & _
                           "SELECT COALESCE(SUM(Nbr),0) AS Nbr FROM VCountRows "
            .Parameters.AddWithValue("@BillNo", txtInvNo.Text)
            .Parameters.AddWithValue("@BillYear", txtInvYear.Text)
            .Parameters.AddWithValue("@StationId", PcName & "Sale")

            objConn.Open()
            txtTotItems.Text = .ExecuteScalar
            objConn.Close()
        End With

        ' Because the text box holds a number, += adds numerically. Negative quantities, such as
        ' returns, are painted red.
        txtTotQty.Text = 0
        For i = 0 To grdDetails.Rows.Count - 1
            txtTotQty.Text += grdDetails.Rows(i).Cells("Qty").Value
            If grdDetails.Rows(i).Cells("Qty").Value < 0 Then
                grdDetails.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            End If
        Next

        ' The totals are rebuilt from the grid, where Sale already includes VAT. For example Qty
        ' 2, Sale 11.1 and VAT 11 give TTC 22.20 and VAT 22.2/1.11*0.11 = 2.20. Each figure is
        ' rounded to 2 places before subtracting, so the total before VAT is 20.00 and Total plus
        ' VAT matches TTC.
        If pHideDiscount = True Then
            Dim TotTTC As Double = 0, TotVAT As Double = 0
            With grdDetails
                For i = 0 To .Rows.Count - 1
                    TotTTC += .Rows(i).Cells("Qty").Value * .Rows(i).Cells("Sale").Value
                    TotVAT += ((.Rows(i).Cells("Qty").Value * .Rows(i).Cells("Sale").Value) / ((.Rows(i).Cells("Vat").Value / 100) + 1)) * .Rows(i).Cells("Vat").Value / 100
                Next
            End With
            txtTotal.Text = (CDec(New Decimal(TotTTC).ToString("n2")) - CDec(New Decimal(TotVAT).ToString("n2"))).ToString("n2")
            txtTotalVAT.Text = New Decimal(TotVAT).ToString("n2")
            txtTotalTTC.Text = New Decimal(TotTTC).ToString("n2")

            txtDisc.Text = "0.00"
            nupGlobalDisc.Value = 0.0
            ' Columns("Disc%") returns Nothing when the column is absent, so Contains is false and
            ' nothing is hidden.
            If grdDetails.Columns.Contains(grdDetails.Columns("Disc%")) Then grdDetails.Columns("Disc%").Visible = False
        Else
            ' Disc% is shown only when config char 105 is 0 and pBelbeNor is off. Otherwise its
            ' visibility is left as it is.
            If grdDetails.Columns.Contains(grdDetails.Columns("Disc%")) AndAlso CDbl(pCurrentConfig.Substring(105, 1)) = 0 AndAlso pBelbeNor = False Then grdDetails.Columns("Disc%").Visible = True
        End If
        ' The settlement grid uses blnIsCreditNote, not this method's IsReturn argument.
        FillgrdSettlment(blnIsCreditNote)
    End Sub

    ''' <summary>
    ''' Fills grdSettlment from the stored settlements of the bill, or, when pHideDiscount is set,
    ''' from two rows built from txtTotalTTC. It then sets column widths, formats and visibility.
    ''' </summary>
    Private Sub FillgrdSettlment(ByVal IsReturn As Boolean)
        Dim Amount1, Amount2 As Double
        Dim DA As SqlDataAdapter
        Amount1 = 0.0 : Amount2 = 0.0
        DA = New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If pHideDiscount = False Then
                    ' Settlements of type 4 are summed into one row per type, currency, rate,
                    ' check and card, and every other type gives one row each. A check is joined
                    ' only when its id is not 0, it has no transaction number or year, and its
                    ' warehouse is the bill's TWareNo. Both the bill title and the settlement must
                    ' carry the requested return flag.
                    .CommandText = "WITH vChecks AS (SELECT * FROM Checks WHERE CheckId <> 0 AND TrsNo IS NULL AND TrsYear IS NULL) " & _
                                   " SELECT d.TypeName, b.Type, COALESCE(b.Amount,0) AS Amount, c.CurrSymb, " & _
                                   "       b.CurrNo, COALESCE(b.Rate,1) AS Rate, b.CheckId, b.CardNo, " & _
                                   "       e.CheckNo, e.CheckDate, e.ToOrder, e.BankName " & _
                                   "FROM   BillTitle a INNER JOIN BillSettl b ON a.BillNo  = b.BillNo AND a.BillYear = b.BillYear " & _
                                   "       LEFT OUTER JOIN Currencys c ON b.CurrNo  = c.CurrNo " & _
                                   "       LEFT OUTER JOIN SettlType d ON b.Type = d.TypeNo " & _
                                   "       LEFT OUTER JOIN vChecks e ON a.TWareNo = e.WareNo AND b.CheckId = e.CheckId" & _
                                   " WHERE  b.Type <> 4 AND b.BillNo = @BillNo AND b.BillYear = @BillYear " & _
                                   "       AND COALESCE(a.IsReturn,0) = " & IIf(IsReturn = False, "0", "1") & " " & _
                                   "       AND COALESCE(b.IsReturn,0) = " & IIf(IsReturn = False, "0", "1") & " " & _
                                   " UNION ALL " & _
                                   "SELECT d.TypeName, b.Type, SUM(COALESCE(b.Amount,0)) AS Amount, c.CurrSymb, " & _
                                   "       b.CurrNo, COALESCE(b.Rate,1) AS Rate, b.CheckId, b.CardNo, " & _
                                   "       e.CheckNo, e.CheckDate, e.ToOrder, e.BankName " & _
                                   "FROM   BillTitle a INNER JOIN BillSettl b ON a.BillNo  = b.BillNo AND a.BillYear = b.BillYear " & _
                                   "       LEFT OUTER JOIN Currencys c ON b.CurrNo  = c.CurrNo " & _
                                   "       LEFT OUTER JOIN SettlType d ON b.Type = d.TypeNo " & _
                                   "       LEFT OUTER JOIN vChecks e ON a.TWareNo = e.WareNo AND b.CheckId = e.CheckId " & _
                                   "WHERE  b.Type = 4 AND b.BillNo = @BillNo AND b.BillYear = @BillYear " & _
                                   "       AND COALESCE(a.IsReturn,0) = " & IIf(IsReturn = False, "0", "1") & " " & _
                                   "       AND COALESCE(b.IsReturn,0) = " & IIf(IsReturn = False, "0", "1") & " " & _
                                   "GROUP BY d.TypeName, b.Type, c.CurrSymb, b.CurrNo, COALESCE(b.Rate,1), b.CheckId, b.CardNo, " & _
                                   "         e.CheckNo, e.CheckDate, e.ToOrder, e.BankName "
                Else
                    ' The Cash row gets the rounded TTC and the Disc row gets the remainder, so
                    ' the two always add up to TTC. For example, if 20.30 rounded to 20.00, Disc
                    ' would be 0.30. CDec needs txtTotalTTC to hold a number.
                    Amount1 = RoundAmountUpDown(CDec(txtTotalTTC.Text), False)
                    Amount2 = CDec(txtTotalTTC.Text) - Amount1

                    .CommandText = "SELECT 'Cash' AS TypeName, 0 AS Type, @Amount1 AS Amount, @CurrSymb AS CurrSymb, " & _
                                   "       1 AS CurrNo, 1 AS Rate, 0 AS CheckId, 0 AS CardNo, " & _
                                   "       0 AS CheckNo, GETDATE() AS CheckDate, '' AS ToOrder, '' AS BankName " & _
                                   " UNION ALL " & _
                                   "SELECT 'Disc' AS TypeName, 0 AS Type, @Amount2 AS Amount, @CurrSymb AS CurrSymb, " & _
                                   "       1 AS CurrNo, 1 AS Rate, 0 AS CheckId, 0 AS CardNo, " & _
                                   "       0 AS CheckNo, GETDATE() AS CheckDate, '' AS ToOrder, '' AS BankName "

                End If
                ' Empty invoice boxes are set to "0" on the form itself, not only in the
                ' parameters.
                If txtInvNo.TextLength = 0 Then txtInvNo.Text = "0"
                If txtInvYear.TextLength = 0 Then txtInvYear.Text = "0"
                With .Parameters
                    .AddWithValue("@BillNo", txtInvNo.Text)
                    .AddWithValue("@BillYear", txtInvYear.Text)
                    .AddWithValue("@Amount1", Amount1)
                    .AddWithValue("@Amount2", Amount2)
                    .AddWithValue("@CurrSymb", cboCurrency.Text)
                End With
            End With
            ' If the query fails, the method leaves before rebinding, so the grid stays bound to
            ' the cleared table.
            Try
                DTSaleSettl.Clear()
                .Fill(DTSaleSettl)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        With grdSettlment
            ' Setting the source to Nothing first makes the grid rebuild its columns from the new
            ' table.
            .DataSource = Nothing
            .DataSource = DTSaleSettl
            ' A missing column throws, and the empty Catch then skips the rest of the formatting
            ' silently. Config digit 0 equal to 0 hides the currency symbol and gives its width to
            ' TypeName.
            Try
                .Columns("TypeName").Width = 80
                .Columns("Type").Visible = False
                With .Columns("Amount")
                    .Width = 100
                    .DefaultCellStyle.Format = "n"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                .Columns("CurrSymb").Width = 50
                .Columns("CurrNo").Visible = False
                .Columns("Rate").Visible = False
                .Columns("CheckId").Visible = False
                .Columns("CardNo").Visible = False
                .Columns("CheckNo").Visible = False
                .Columns("CheckDate").Visible = False
                .Columns("CheckDate").DefaultCellStyle.Format = "dd/MM/yyyy"
                .Columns("ToOrder").Visible = False
                .Columns("BankName").Visible = False
                If CDbl(pCurrentConfig.Substring(0, 1)) = 0 Then
                    .Columns("CurrSymb").Visible = False
                    .Columns("TypeName").Width += 50
                End If
            Catch ex As Exception
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Acts only when config digit 9 and security digit 7 are both 1. HideAll hides Cost and both
    ''' panels. Otherwise each call toggles Cost and the panels together. Description gains or loses
    ''' 75 so the grid width stays the same.
    ''' </summary>
    Private Sub ShowHideCostColumn(ByVal HideAll As Boolean)
        If Not CDbl(pCurrentConfig.Substring(9, 1)) = 1 Then Exit Sub
        If Not CDbl(pCurrentSecurity.Substring(7, 1)) = 1 Then Exit Sub
        With grdDetails
            If HideAll Then
                If .Columns("Cost").Visible Then
                    ' Edits are cancelled and the current cell is moved to Description before Cost
                    ' is hidden. A RowCount other than 0 counts as True.
                    .CancelEdit()
                    If .RowCount Then .CurrentCell = .Rows(0).Cells("Description")
                    With .Columns("Description")
                        .Width += 75
                    End With
                    .Columns("Cost").Visible = False
                End If

                PanelSaleProfit.Visible = False
                PanelSaleDisc.Visible = False

            Else
                If .Columns("Cost").Visible Then
                    .CancelEdit()
                    If .RowCount Then .CurrentCell = .Rows(0).Cells("Description")
                    With .Columns("Description")
                        .Width += 75
                    End With
                    .Columns("Cost").Visible = False

                    PanelSaleProfit.Visible = False
                    PanelSaleDisc.Visible = False

                Else
                    With .Columns("Description")
                        .Width -= 75
                    End With
                    .Columns("Cost").Visible = True

                    PanelSaleProfit.Visible = True
                    PanelSaleDisc.Visible = True

                    ' The profit and discount panels are recalculated only when they become
                    ' visible.
                    CalculateReturnCashDiscProfit(False)

                End If
            End If
        End With
    End Sub
End Class

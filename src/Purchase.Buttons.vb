' Button handlers and two product lookups for a purchase-invoice form that keeps its records in
' DVP and walks them with objCurrencyManagerP. Deleting a purchase runs a chain of guard checks,
' then recalculates stock averages, adjusts item quantities, deletes the stored rows, logs the
' deletion and moves to a neighbouring record. The handlers share the single objConn, opening it
' only around each command batch and closing it again. Values pass to and from the lookup dialogs
' through shared variables such as pFormName, pProdNumber, pStrCode and pInvNo.
' SelectExpDateFromComDetails and SelectValueFromStock fill DT21 and DT20, converting costs into
' the rate typed in txtRate.
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Each guard can end the deletion before anything is confirmed or changed; they run in
        ' order and the first one that fails stops the rest, so the confirmation question is only
        ' asked once all have passed.
        If CheckConnection() = False Then Exit Sub
        If CheckIfExported("Com", CInt(txtComNo.Text), CInt(txtComYear.Text)) = True Then Exit Sub
        If CheckInvoiceNetwork("Purchase", "ComDetailsTemp", "ComNo", CInt(txtComNo.Text), "ComYear", CInt(txtComYear.Text), "") > 0 Then Exit Sub               'Check for Sales Under Makeup
        ' Unlike the other guards, this one stops when the result is 0 rather than when it is True
        ' or positive.
        If CheckInvoiceIfPaid("Delete", "Pay", "Inv", txtComNo.Text, txtComYear.Text, "PR", "") = 0 Then Exit Sub
        If CheckInvoiceForDifferentQtyInStock("purchase", txtComNo.Text, txtComYear.Text, "Delete") = False Then Exit Sub

        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' The record to show afterwards is the one before the deleted one, clamped to 0. Deleting
        ' position 3 returns to position 2; deleting position 0 lands on the record that moves
        ' into slot 0.
        Dim CountPos As Integer = BindingContext.Item(DVP).Position - 1
        If CountPos < 0 Then CountPos = 0

        Dim cmd As New SqlCommand
        Dim OthCurr As String


        ' The bar is reset and shown only for the duration of the delete and hidden again on both
        ' the error path and the normal path.
        With PrgsBar
            .Minimum = 0
            .Maximum = 4                                         '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
            .Value = 0
            .Step = 1
        End With
        Me.PrgsBar.Visible = True
        ' The journal call is made with True before any stock change; the failure path below calls
        ' it again without that flag.
        SaveInvAsJournal(CInt(txtComNo.Text), CInt(txtComYear.Text), True)
        With cmd
            .Connection = objConn                                   'Set Here Connection Because Wizards do not after change of Server

            .Parameters.AddWithValue("@ComNo", txtComNo.Text)
            .Parameters.AddWithValue("@ComYear", txtComYear.Text)

            OthCurr = ""
            ' The sale price is recalculated only when config character 97 is 0 and character 46
            ' is 1. Otherwise OthCurr stays empty and only the average cost is rewritten.
            If CDbl(pCurrentConfig.Substring(97, 1)) = 0 Then               'Auto Update Sale

                If CDbl(pCurrentConfig.Substring(46, 1)) = 1 Then                    'Check If Use Local Currency In Price
                    ' Same arithmetic as the average cost, but it uses the sale currency's rate
                    ' (alias e) and b.SumTotSale, and sets SaleCurr to 1 so the new price is
                    ' stored in currency 1.
                    OthCurr = ", SaleCurr = 1, Sale = ((((((a.Sale * e.CurrRate) / COALESCE(f.VolValue,1)) * COALESCE(d.QtyTot, 0)) - b.SumTotSale) / (COALESCE(d.QtyTot, 0)- b.SumQty)) * COALESCE(f.VolValue,1)) "
                End If
            End If

            ' Removes this purchase's share from the average cost. The stored cost is converted
            ' with its currency rate and divided by the unit volume (1 when no WeightVol row
            ' matches), multiplied by total quantity, reduced by b.SumTotCost, spread over the
            ' remaining quantity, then scaled back by the volume. Example: AvgCost 12, rate 1,
            ' VolValue 12, QtyTot 100, SumTotCost 52, SumQty 40 gives ((1×100)−52)/60×12 = 9.6.
            ' Rows whose remaining quantity is not above 0 are skipped, which also avoids dividing
            ' by zero.
            .CommandText = "UPDATE Stock SET AvgCostCurr = 1,     AvgCost = ((((((a.AvgCost * c.CurrRate) / COALESCE(f.VolValue,1)) * COALESCE(d.QtyTot, 0)) - b.SumTotCost) / (COALESCE(d.QtyTot, 0)- b.SumQty)) * COALESCE(f.VolValue,1))  " & OthCurr & " " & _
                           "FROM Stock a INNER JOIN " & _
                           "ViewAvgCost b ON a.ProdNumber = b.ProdNumber " & _
                           "     LEFT OUTER JOIN WeightVol f ON COALESCE(a.WtVolNo,0) = COALESCE(f.VolNo,0) " & _
                           "     INNER JOIN Currencys c ON a.AvgCostCurr = c.CurrNo " & _
                           "     INNER JOIN Currencys e ON a.SaleCurr = e.CurrNo " & _
                           "     LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                           "WHERE b.ComNo = @ComNo AND b.ComYear = @ComYear " & _
                           "AND (COALESCE(d.QtyTot, 0) - b.SumQty) > 0; "          '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
            ' One open connection serves both batches. A failed recalculation shows its
            ' message and stops the deletion below; the journal removed above is posted again.
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
                PrgsBar.PerformStep()
            Catch ex As SqlException
                MessageBox.Show("Error C3/1 " & ex.Message)
                objConn.Close()
                Me.PrgsBar.Visible = False
                SaveInvAsJournal(CInt(txtComNo.Text), CInt(txtComYear.Text))
                Exit Sub
            End Try


            ' Runs only after the recalculation succeeded and before the rows are deleted.
            ' ViewAvgCost is filtered by this purchase's number and year, so the cost update above
            ' has to come before the deletes.
            UpdateQtyExistInItems(CInt(txtComNo.Text), CInt(txtComYear.Text), "-")

            ' One batch removes the header, the detail lines, price history of type 1, expense
            ' details of invoice type 2 and payment terms of invoice type 1. If the batch fails,
            ' only a message is shown; the log entry and the list removal below still run.
            .CommandText = "DELETE FROM ComTitle " & _
                           "    WHERE ComNo = @ComNo AND ComYear = @ComYear; " & _
                           "DELETE FROM ComDetails " & _
                           "  WHERE ComNo = @ComNo AND ComYear = @ComYear; " & _
                           "DELETE FROM PriceHistory WHERE Type = 1 AND InvNo = @ComNo AND InvYear = @ComYear; " & _
                           "DELETE FROM ExpDetails WHERE ExpNo = @ComNo AND ExpYear = @ComYear AND InvTypeNo = 2 " & _
                           "DELETE FROM ExpDetails WHERE ExpNo = @ComNo AND ExpYear = @ComYear AND InvTypeNo = 2 " & _
                           "DELETE FROM PayTerms WHERE InvNo = @ComNo AND InvYear = @ComYear AND InvTypeNo = " & 1 & " ; "  '<<<<<<<
            Try
                cmd.ExecuteNonQuery()
                PrgsBar.PerformStep()
            Catch ex As SqlException
                MessageBox.Show("Error C3/3 " & ex.Message)
            End Try
            objConn.Close()

            Me.PrgsBar.Visible = False
        End With

        ' Apostrophes are stripped from the supplier name before it goes into the log text.
        InsertLog(Me.Name, "Delete Purchase: " & txtComNo.Text & "/" & txtComYear.Text & " Date: " & txtComDate.Value.Date & " Supplier: " & txtSupName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & "  " & cboComCurrency.Text, False)

        ' A nonzero Count converts to True. The row at the current position is removed, and
        ' AcceptChanges drops it for good instead of leaving it as a pending deletion, so
        ' DVP.Count falls by one.
        If DVP.Count Then
            DTNoYear.Rows(Me.BindingContext.Item(DVP).Position).Delete()
            DTNoYear.AcceptChanges()
        End If

        ' When the last purchase has been deleted, the form removes its status-strip entry and
        ' closes, since there is no record left to show.
        If DVP.Count = 0 Then                                           'Check If There is No Previous Record To Show
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MPurch)
            Me.Close()
        Else
            objCurrencyManagerP.Position = CountPos
            ShowPosition()
        End If

    End Sub

    ''' <summary>
    ''' Builds a fixed report from the embedded CrCom class and fills it through report parameters
    ''' and a direct server connection rather than through a DataTable.
    ''' </summary>
    Private Sub btnPrintOld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim DaCom As New SqlDataAdapter
        Dim DtCom As New DataTable
        DtCom.Clear()

        Dim CRx As CrCom

        With DaCom
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT LTRIM(STR(a.ComNo)) + '/' + LTRIM(STR(a.ComYear)) AS ComNoYear, a.ComRef, d.SupName, a.ComDate, " & _
                               "       a.ComTotal, a.ComTotalVat, a.ComTotalTtc, a.ComGlobalDisc, b.ProdNumber, e.ProdName, b.Quantity, " & _
                               "       b.ExpDate, b.Discount, b.Cost, b.Sale, b.Vat, (b.Cost * b.Quantity) " & _
                               "       * (100 - b.Discount) / 100 AS Total " & _
                               "FROM   ComTitle a INNER JOIN " & _
                               "       ComDetails b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear INNER JOIN " & _
                               "       Currencys c ON a.ComCurrency = c.CurrNo INNER JOIN " & _
                               "       Suppliers d ON a.SupNo = d.SupNo INNER JOIN " & _
                               "       Stock e ON b.ProdNumber = e.ProdNumber " & _
                               "WHERE  a.ComNo = @ComNo AND a.ComYear = @ComYear "
                .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                .Parameters.AddWithValue("@ComYear", txtComYear.Text)
            End With
            .Fill(DtCom)
        End With

        Try
            CRx = New CrCom
            ' The report connects to pServerName and pDatabaseName itself, with the third argument
            ' requesting integrated security.
            CRx.DataSourceConnections.Item(0).SetConnection(pServerName, pDatabaseName, True)
            CRx.ParameterFields.Item("ComNo").CurrentValues.AddValue(txtComNo.Text)
            CRx.ParameterFields.Item("ComYear").CurrentValues.AddValue(txtComYear.Text)
            CRx.PrintOptions.PrinterName = pDTConfig.Rows(0).Item("LaserPrinter")

            ' Config character 17: 1 previews, 0 prints directly, and any other value
            ' does nothing.
            If CDbl(pCurrentConfig.Substring(17, 1)) = 1 Then
                Rep1.CrystalReportViewer1.ReportSource = CRx                                                                '<<<<<<<<<<<<<<<<<<<<<<<<<<<<
                Rep1.Show()
            Else
                If CDbl(pCurrentConfig.Substring(17, 1)) = 0 Then
                    Try
                        ' Prints one collated copy covering pages 1 to 99 to the configured laser
                        ' printer.
                        CRx.PrintToPrinter(1, True, 1, 99)                                                          '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
                    Catch ex As Exception
                        MsgBox("Printing Error ! Check the Printer if Existing in the Printers Folder")
                    End Try
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Two report modes share one adapter. The put-away list fills DtPutAway, and the normal
    ''' purchase printout fills DtCom.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim DaCom As New SqlDataAdapter
        Dim DtCom As New DataTable
        Dim DtPutAway As New DataTable
        DtCom.Clear()

        With DaCom
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                .Parameters.AddWithValue("@ComYear", txtComYear.Text)
                If ckBxPutAway.Checked Then
                    ' Zones and bins are joined to Stock inside the nested join before Stock is
                    ' outer-joined to the details. Every detail line is kept, a missing zone or
                    ' bin shows as 'N/A', and lines are sorted by zone, bin and description for
                    ' walking the store.
                    .CommandText = "SELECT LTRIM(STR(a.ComNo)) + '/' + LTRIM(STR(a.ComYear)) AS InvoiceNo, a.ComDate AS Date, c.SupName AS Supplier, " & _
                               "       b.ProdNumber AS Code, d.ProdName AS Description, b.Quantity AS Qty, COALESCE (e.ZoneName, 'N/A') AS Zone, " & _
                               "       COALESCE (f.BinName, 'N/A') AS Bin " & _
                               "FROM   ComTitle a INNER JOIN " & _
                               "       ComDetails b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear INNER JOIN " & _
                               "       Suppliers c ON a.SupNo = c.SupNo LEFT OUTER JOIN " & _
                               "       Stock d LEFT OUTER JOIN " & _
                               "       Zones e ON d.ZoneNo = e.ZoneNo LEFT OUTER JOIN " & _
                               "       Bins f ON d.BinNo = f.BinNo ON b.ProdNumber = d.ProdNumber " & _
                               "WHERE  a.ComNo = @ComNo AND a.ComYear = @ComYear " & _
                               "ORDER BY Zone, Bin, Description "
                    DaCom.Fill(DtPutAway)
                Else
                    ' Outer joins throughout let the header print even when it has no detail lines
                    ' or its currency, supplier or employee is missing. The line total is cost
                    ' times quantity less the percentage discount, e.g. 10 × 5 at 20% gives 40.
                    .CommandText = "SELECT LTRIM(STR(a.ComNo)) + '/' + LTRIM(STR(a.ComYear)) AS ComNoYear, a.ComRef, d.SupName, a.ComDate, " & _
                               "       a.ComTotal, a.ComTotalVat, a.ComTotalTtc, a.ComTotalSale, a.ComGlobalDisc, c.CurrSymb AS Currency, b.ProdNumber, e.ProdName, b.Quantity, " & _
                               "       b.ExpDate, b.Discount, b.Cost, b.Sale, b.Vat, (b.Cost * b.Quantity) * (100 - b.Discount) / 100 AS Total, f.EmpName " & _
                               "FROM   ComTitle a LEFT OUTER JOIN ComDetails b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " & _
                               "                  LEFT OUTER JOIN Currencys c ON a.ComCurrency = c.CurrNo " & _
                               "                  LEFT OUTER JOIN Suppliers d ON a.SupNo = d.SupNo " & _
                               "                  LEFT OUTER JOIN Stock e ON b.ProdNumber = e.ProdNumber " & _
                               "                  LEFT OUTER JOIN Employees f ON a.EmpNo = f.EmpNo " & _
                               "WHERE  a.ComNo = @ComNo AND a.ComYear = @ComYear "
                    DaCom.Fill(DtCom)
                End If
            End With
        End With

        If ckBxPutAway.Checked Then
            ' A report file in the application's Rep folder takes precedence over the report
            ' compiled into the program, so the layout can be replaced without rebuilding.
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrPutAway.rpt") Then
                pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrPutAway.rpt")
            Else
                pReport = New CrPutAway
            End If
            FillReportData(pReport, DtPutAway, pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, "")
        Else
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrCom.rpt") Then
                pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
                pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrCom.rpt")
            Else
                pReport = New CrCom
            End If
            FillReportData(pReport, DtCom, pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, "")
        End If
    End Sub

    ''' <summary>
    ''' Both this button and the basket button open the same Barcode dialog and differ only in the
    ''' pFormName value set beforehand.
    ''' </summary>
    Private Sub btnBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBarcode.Click
        pFormName = "CBarcode"
        Barcode.ShowDialog(Me)
        ' Disposing the default form instance means the next use of Barcode creates a fresh form.
        Barcode.Dispose()
    End Sub

    Private Sub btnBasket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBasket.Click
        pFormName = "Basket"
        Barcode.ShowDialog(Me)
        Barcode.Dispose()
    End Sub

    ''' <summary>
    ''' The CurrencyManager clamps Position to the valid range, so moving past the first or last
    ''' record stays where it is. ShowPosition then redraws the fields.
    ''' </summary>
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        objCurrencyManagerP.Position -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManagerP.Position += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManagerP.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManagerP.Position = objCurrencyManagerP.Count - 1
        ShowPosition()
    End Sub

    Private Sub btnSupplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSuppliersList.Click
        pFormName = "SuppliersActive"
        ' The current supplier number is passed in through pProdNumber. The choice comes back
        ' through pStrCode and pStrName, which overwrite both supplier fields, and then the order
        ' list is refilled for that supplier.
        pProdNumber = txtSupNoHiden.Text
        SuppliersList.ShowDialog(Me)

        SuppliersList.Dispose()
        txtSupNoHiden.Text = pStrCode
        txtSupName.Text = pStrName
        txtReference.Focus()
        FillCboOrders()

    End Sub

    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        pFormName = "Purchase"
        ' The current purchase is passed as "number/year". After the dialog closes, the purchase
        ' named by pInvNo and pInvYear is loaded.
        pProdNumber = txtComNo.Text & "/" & txtComYear.Text
        SaleList.ShowDialog(Me)

        SaleList.Dispose()
        FindPurchase(pInvNo, pInvYear)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' The button captions encode the form's mode. Cancel with New showing Save means a new
        ' invoice is being entered, Cancel with Modify showing Save means an existing one is being
        ' edited, and any other state simply closes the form.
        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim cmd As New SqlCommand
                With cmd
                    .Connection = objConn
                    ' Temporary detail lines are keyed by this workstation's name, so cancelling
                    ' discards only this station's unsaved lines.
                    .CommandText = "Delete FROM ComDetailsTemp WHERE StationId = @StationId; "
                    .Parameters.AddWithValue("@StationId", PcName)
                    Try
                        objConn.Open()
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show(ex.Message)
                    End Try
                    objConn.Close()

                End With
                MainMenu.StatusStrip1.Text = "New Invoice Canceled"
                btnClose.Text = "&Close"                        'Return the exit button from cancel Mode to Exit Mode
                btnNew.Image = My.Resources.NewFile
                btnNew.Text = "&New"
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()

                ' After cancelling a new invoice, the form shows the last stored purchase, or
                ' closes when none exists.
                If DVP.Count = 0 Then                            'Check If There is No Previous Record To Show
                    MainMenu.StatusStrip1.Items.Remove(MainMenu.MPurch)
                    Me.Close()
                Else
                    objCurrencyManagerP.Position = objCurrencyManagerP.Count - 1
                    ShowPosition()
                    lblAttention.Visible = False
                    lblExpdate.Visible = False
                    CountToModify = 0
                    dblComTotalTTC = 0
                End If
            End If
        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim cmd As New SqlCommand
                With cmd
                    .Connection = objConn
                    .CommandText = "Delete FROM ComDetailsTemp WHERE StationId = @StationId; "
                    .Parameters.AddWithValue("@StationId", PcName)
                    objConn.Open()
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show(ex.Message)
                    End Try
                    objConn.Close()

                End With
                MainMenu.StatusStrip1.Text = "Old Invoice Canceled"
                btnClose.Text = "&Close"                        'Return the exit button from cancel Mode to Exit Mode
                btnNew.Text = "&New"
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()
                ' Cancelling an edit re-enables the controls and reloads the current record from
                ' the list, which discards the typed changes on screen.
                ValidateControls(True)
                ShowPosition()
                lblAttention.Visible = False
                lblExpdate.Visible = False

                ' Both counters are reset so that the next edit starts from zero.
                CountToModify = 0
                dblComTotalTTC = 0

            End If
        Else
            ' Closing from normal mode removes the form's entry from the main menu's status strip
            ' before the form closes.
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MPurch)
            Me.Close()
            objConn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads every purchase line for pProdNumber into DT21, newest first by year, number and line
    ''' Id.
    ''' </summary>
    Private Sub SelectExpDateFromComDetails()
        DT21.Clear()
        With DA21
            .SelectCommand = New SqlCommand
            With .SelectCommand                                                                                                                                                     '<<<<<<<
                .Connection = objConn
                ' Cost is converted from its own currency into the rate in txtRate, with a rate of
                ' 1 when the currency is not found. Example: cost 10 at rate 1500 with txtRate
                ' 1500 gives 10, and with txtRate 1 gives 15000.
                .CommandText = "SELECT ComNo, ComYear, ProdNumber, ((Cost * COALESCE(b.CurrRate,1)) / @Rate) AS Cost, Sale, ExpDate, Siz, Col, Id FROM ComDetails a LEFT OUTER JOIN Currencys b ON a.CostCurr = b.CurrNo WHERE ProdNumber = @ProdNumber ORDER BY ComYear DESC, ComNo DESC, Id DESC"      '<<<<<<<<<<<<<<
                .Parameters.AddWithValue("@ProdNumber", pProdNumber)
                .Parameters.AddWithValue("@Rate", CDec(txtRate.Text))
            End With
            Try
                ' Only SqlException is caught here, and its message is shown while DT21 stays
                ' cleared.
                .Fill(DT21)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Loads the stock row for pProdNumber into DT20, with its total item quantity, last cost
    ''' converted to txtRate and defaults of 0 for a missing volume, category or profit type.
    ''' </summary>
    Private Sub SelectValueFromStock()
        Dim CmdActiveOnly As String = ""
        Dim CmdActiveOnly2 As String = ""                       '58 Active Products Only

        ' When config character 62 is 1, the ProdInactive join and the IS NULL filter together
        ' exclude inactive products, so an inactive product returns no row.
        If CDbl(pCurrentConfig.Substring(62, 1)) = 1 Then
            CmdActiveOnly = " LEFT OUTER JOIN ProdInactive z ON a.ProdNumber = z.ProdNumber "
            CmdActiveOnly2 = CmdActiveOnly2 & " AND z.ProdNumber IS NULL "                        '58 Active Products Only
        End If

        DT20.Clear()
        With DA20
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The CTE totals Items.IteQty per product. Products with no items get a NULL
                ' total, which the outer query turns into 0.
                .CommandText = "WITH VQty AS (SELECT a.ProdNumber, SUM(b.IteQty) AS TotQty " & _
                               "              FROM Stock a LEFT OUTER JOIN Items b ON a.ProdNumber = b.IteNo " & _
                               "                           LEFT OUTER JOIN WeightVol c ON a.WtVolNo = c.VolNo " & _
                               "              GROUP BY a.ProdNumber)  " & _
                               "SELECT a.ProdNumber, a.ProdName, a.Discount, a.CDiscount, ((a.LastCost * c.CurrRate) / @Rate) AS Cost, " & _
                               "       a.Sale, a.SaleCurr, a.Vat, COALESCE(a.WtVolNo,0) AS WtVolNo, COALESCE(b.TotQty, 0) AS QtyTot, COALESCE(d.VolCat,0) AS VolCat, COALESCE(e.TypeProfit,0.00) AS TypeProfit " & _
                               "FROM   Stock a LEFT OUTER JOIN VQty b ON a.ProdNumber = b.ProdNumber " & _
                               "               LEFT OUTER JOIN Currencys c ON a.LastCostCurr = c.CurrNo " & _
                               "               LEFT OUTER JOIN WeightVol d ON a.WtVolNo = d.VolNo " & CmdActiveOnly & _
                               "               LEFT OUTER JOIN Type e ON a.ProdType = TypeNo " & _
                               "WHERE a.ProdNumber = @ProdNumber " & CmdActiveOnly2                                                                          ' 58 Active Products Only
                .Parameters.AddWithValue("@ProdNumber", pProdNumber)
                .Parameters.AddWithValue("@Rate", CDec(txtRate.Text))
            End With
            Try
                ' As with DT21, an SQL error is only shown, leaving DT20 empty after the Clear
                ' above.
                .Fill(DT20)
            Catch ex As SqlException
                MsgBox(ex.Message)

            End Try
        End With
    End Sub
End Class

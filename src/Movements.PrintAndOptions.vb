' Partial code-behind for the movements form: it keeps the filter and view options consistent with
' each other, recolours the movement grid by transaction type, prints a Crystal report, shows
' per-type graph reports and exports the grid to Excel. Option handlers cascade: checking or
' clearing one box fires the CheckedChanged handlers of the boxes it sets, so the order of
' assignments decides the final state. Printing builds the report in the shared
' AlvetraClass.pReport and fills its text objects from the totals text boxes. It then hands the
' report, the DT table and the grid's sort order to AlvetraClass.FillReportData.
Imports System.data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Math
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports MultiLibrary

Partial Public Class Movements
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs after each grid sort, when rows change order. Each row is recoloured from its
    ''' Transaction cell, and a value not listed keeps its current colour.
    ''' </summary>
    Private Sub grdListMove_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdListMove.Sorted
        ' Colouring applies only outside inventory mode, and only when the first column is
        ' Transaction.
        If RBtnInventory.Checked = False Then
            If grdListMove.Columns(0).Name = "Transaction" Then
                For I As Integer = 0 To grdListMove.RowCount - 1
                    ' Rows whose Transaction value is the literal "Transaction" are coloured red
                    ' like sales.
                    If grdListMove.Item("Transaction", I).Value = "Sale" Or grdListMove.Item("Transaction", I).Value = "Transaction" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.Red
                    ElseIf grdListMove.Item("Transaction", I).Value = "Purchase" Or grdListMove.Item("Transaction", I).Value = "Offer" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.Blue
                    ElseIf grdListMove.Item("Transaction", I).Value = "Return" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.DarkGreen
                    ElseIf grdListMove.Item("Transaction", I).Value = "Destruction" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.Violet
                    ElseIf grdListMove.Item("Transaction", I).Value = "Proforma" Or grdListMove.Item("Transaction", I).Value = "Prescription" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.Brown
                    ElseIf grdListMove.Item("Transaction", I).Value = "Transfer" Then
                        grdListMove.Rows(I).DefaultCellStyle.ForeColor = Color.OrangeRed
                    End If
                Next
            End If
        Else
            If grdListMove.Columns(0).Name = "Date" Then
            End If
        End If
    End Sub


    ''' <summary>
    ''' Propagates the master box to all six type boxes. Checking it also checks ckBxSales, whose
    ''' handler clears and disables ckBxSup.
    ''' </summary>
    Private Sub ckBxAllMove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxAllMove.CheckedChanged
        If ckBxAllMove.Checked = True Then
            ckBxPurchases.Checked = True
            ckBxReturns.Checked = True
            ckBxSales.Checked = True
            ckBxDestructions.Checked = True
            ckBxProforma.Checked = True
            ckBxTransfers.Checked = True
        Else
            ckBxPurchases.Checked = False
            ckBxReturns.Checked = False
            ckBxSales.Checked = False
            ckBxDestructions.Checked = False
            ckBxProforma.Checked = False
            ckBxTransfers.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Ignored until FormFinishLoad is set, so assigning the currency list during loading does not
    ''' query rates.
    ''' </summary>
    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        If FormFinishLoad Then
            ' Shown with two to six decimals, for example 1234.5 becomes 1,234.50 with the
            ' separators of the current culture, and 0.0025 stays 0.0025.
            txtRate.Text = CDec(AlvetraClass.SelectLastRate(CInt(cboCurr.SelectedValue))).ToString("#,##0.00####")
            ' Sets the view option that matches the grid's current layout, judged by the name of
            ' its second column. A radio button's CheckedChanged handlers run only when its state
            ' actually changes.
            If grdListMove.Columns.Count <> 0 Then
                If grdListMove.Columns(1).Name = "Description" Then
                    RbtnDetails.Checked = True
                ElseIf grdListMove.Columns(1).Name = "Number" Then
                    RbtnSummary.Checked = True
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sales and the ckBxSup filter exclude each other. While sales is checked, ckBxSup is cleared
    ''' and locked, and it is unlocked again when sales is cleared.
    ''' </summary>
    Private Sub ckBxSales_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxSales.CheckedChanged
        If ckBxSales.Checked Then
            ckBxSup.Checked = False
            ckBxSup.Enabled = False
        Else
            ckBxSup.Enabled = True
        End If
    End Sub

    Private Sub RBtnOffers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtnOffers.CheckedChanged
        If RBtnOffers.Checked = True Then
            RbtnDetails.Checked = True
            RbtnSummary.Enabled = False
            ckBxAllMove.Checked = False
            ckBxAllMove.Enabled = False
            ckBxSales.Enabled = False
            ckBxPurchases.Checked = True
            ckBxPurchases.Enabled = False
            ckBxReturns.Enabled = False
            ckBxDestructions.Enabled = False
            ckBxProforma.Checked = False
            ckBxProforma.Enabled = False
            ckBxTransfers.Checked = False
            ckBxTransfers.Enabled = False
            ckBxWarehouse.Checked = False
            ckBxWarehouse.Enabled = False
            ckBxStation.Checked = False
            cboStation.Enabled = False
            ckBxGroup.Checked = False
            ckBxGroup.Enabled = False
            GroupBox4.Enabled = False

        Else
            RbtnSummary.Enabled = True
            ckBxAllMove.Enabled = True
            ckBxSales.Enabled = True
            ckBxPurchases.Enabled = True
            ckBxReturns.Enabled = True
            ckBxDestructions.Enabled = True
            ckBxProforma.Enabled = True
            ckBxTransfers.Enabled = True
            ckBxGroup.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Inventory mode forces the detailed view and date-request mode, and locks the second date
    ''' picker. As in offers mode, clearing ckBxAllMove first clears every type box, so purchases
    ''' ends up checked. Leaving the mode unlocks the controls without restoring their checks.
    ''' </summary>
    Private Sub RBtnInventory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtnInventory.CheckedChanged
        If RBtnInventory.Checked = True Then
            RbtnDetails.Checked = True
            RbtnSummary.Enabled = False
            ckBxAllMove.Checked = False
            ckBxAllMove.Enabled = False
            ckBxSales.Enabled = False
            ckBxPurchases.Checked = True
            ckBxPurchases.Enabled = False
            ckBxReturns.Enabled = False
            ckBxDestructions.Enabled = False
            ckBxProforma.Enabled = False
            rbtnRequestDate.Checked = True
            DateTimePicker2.Enabled = False
            ckBxEmp.Checked = False
            ckBxEmp.Enabled = False
            ckBxStation.Checked = False
            ckBxStation.Enabled = False
        Else
            RbtnSummary.Enabled = True
            ckBxAllMove.Enabled = True
            ckBxSales.Enabled = True
            ckBxPurchases.Enabled = True
            ckBxReturns.Enabled = True
            ckBxDestructions.Enabled = True
            ckBxProforma.Enabled = True
            DateTimePicker2.Enabled = True
            ckBxEmp.Enabled = True
            ckBxStation.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The summary view uses the compiled CrMovTitle report. The detailed view prefers
    ''' Rep\CrMovDetails.rpt beside the executable when that file exists, so the layout can be
    ''' replaced without rebuilding, and otherwise falls back to the compiled CrMovDetails.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If RbtnSummary.Checked Then
            AlvetraClass.pReport = New CrMovTitle()
        ElseIf RbtnDetails.Checked Then
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\Rep\CrMovDetails.rpt") Then
                AlvetraClass.pReport = New ReportDocument
                AlvetraClass.pReport.Load(My.Application.Info.DirectoryPath + "\Rep\CrMovDetails.rpt")
            Else
                AlvetraClass.pReport = New CrMovDetails()
            End If
        End If
        Dim RepObj As TextObject
        ' Only the inventory and offers modes override the title; the other modes keep the title
        ' stored in the report layout.
        RepObj = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("RepTitle")
        If RBtnInventory.Checked Then
            RepObj.Text = "Inventory At a Date"
        ElseIf RBtnOffers.Checked Then
            RepObj.Text = "Offers"
        End If
        Dim RepObj1, RepObj2, RepObj3, RepObj4, RepObj5, RepObj9, RepObj10, RepObj11, RepObj12, RepObj13, RepObj14, RepObj15, RepObj16, RepObj17, RepObj18, RepObj19, RepObj20, RepObj25, RepObj26, RepObj27, RepObj31, RepObj32 As TextObject
        ' These two are read as plain ReportObject because only their formatting is changed. All
        ' names assigned to TextObject variables must be text objects in the layout.
        Dim RepObj6, RepObj7 As ReportObject
        If RbtnDetails.Checked Then
            ' When the fifth character of pCurrentConfig is 0, the detailed report hides the VAT
            ' and cost columns with their labels. It also relabels the sale columns as average
            ' cost and total cost.
            If AlvetraClass.pCurrentConfig.Substring(4, 1) = 0 Then
                RepObj11 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("lblVat")
                RepObj7 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("VAT1")
                RepObj18 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("lblCost")
                RepObj6 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("Cost1")
                RepObj9 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("lblSale")
                RepObj9.Text = "Avg Cost"
                RepObj10 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("lblTotalSale")
                RepObj10.Text = "Total Cost"
                RepObj11.ObjectFormat.EnableSuppress = True
                RepObj7.ObjectFormat.EnableSuppress = True
                RepObj18.ObjectFormat.EnableSuppress = True
                RepObj6.ObjectFormat.EnableSuppress = True
            End If
        End If
        RepObj2 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("CompName")
        RepObj1 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("CompAddress")
        RepObj5 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("CompPhone")
        RepObj19 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("CompVAT")
        RepObj13 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("RepTitle")
        RepObj26 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtSCost")
        RepObj17 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtPCost")
        RepObj27 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtRCost")
        RepObj14 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtDCost")
        RepObj20 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtTCost")
        RepObj16 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtProfCost")
        RepObj25 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtSSale")
        RepObj12 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtPSale")
        RepObj15 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtRSale")
        RepObj3 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtDSale")
        RepObj31 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtTSale")
        RepObj32 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("txtProfSale")
        RepObj4 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("lblTotSales")
        ' When pBelbeNor is set, the total-sales label is suppressed.
        If AlvetraClass.pBelbeNor Then
            RepObj4.ObjectFormat.EnableSuppress = True
        End If
        ' Totals are copied as the text shown on the form, so the report repeats the on-screen
        ' formatting exactly. Any recalculation must update those text boxes first.
        RepObj26.Text = txtTotSalesCost.Text
        RepObj17.Text = txtTotPurchasesCost.Text
        RepObj27.Text = txtTotReturnsCost.Text
        RepObj14.Text = txtTotDestructionsCost.Text
        RepObj20.Text = txtTotTransfersCost.Text
        RepObj16.Text = txtTotProformasCost.Text
        RepObj25.Text = txtTotSalesSale.Text
        RepObj12.Text = txtTotPurchasesSale.Text
        RepObj15.Text = txtTotReturnsSale.Text
        RepObj3.Text = txtTotDestructionsSale.Text
        RepObj31.Text = txtTotTransfersSale.Text
        RepObj32.Text = txtTotProformasSale.Text
        Dim RepObj21, RepObj22, RepObj23, RepObj24, RepObj28, RepObj29, RepObj33 As TextObject
        RepObj21 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotItems")
        RepObj22 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotSQty")
        RepObj23 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotPQty")
        RepObj24 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotRQty")
        RepObj28 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotDQty")
        RepObj29 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotTQty")
        RepObj33 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotProfQty")
        RepObj21.Text = txtTotItems.Text
        RepObj22.Text = txtTotSalesQty.Text
        RepObj23.Text = txtTotPurchasesQty.Text
        RepObj24.Text = txtTotReturnsQty.Text
        RepObj28.Text = txtTotDestructionsQty.Text
        RepObj29.Text = txtTotTransfersQty.Text
        RepObj33.Text = txtTotProformasQty.Text
        Dim RepObj30 As TextObject
        RepObj30 = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("DateFromTo")
        ' Day, month and year are joined with slashes and no zero padding, so single-digit days
        ' and months print as one digit.
        RepObj30.Text = "From " & DateTimePicker1.Value.Day & "/" & DateTimePicker1.Value.Month & "/" & DateTimePicker1.Value.Year & " To " & _
                        DateTimePicker2.Value.Day & "/" & DateTimePicker2.Value.Month & "/" & DateTimePicker2.Value.Year
        ' The printer setting comes from the first row of pDTConfig. DV.Sort passes the sort order
        ' currently used for the data.
        AlvetraClass.FillReportData(AlvetraClass.pReport, DT, AlvetraClass.pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, DV.Sort)
    End Sub

    ''' <summary>
    ''' Shows one graph report, chosen by the first checked type in the order sales, purchases,
    ''' returns, destructions. Proforma and transfer types have no graph here, and nothing is shown
    ''' when none of the four is checked.
    ''' </summary>
    Private Sub btnGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraph.Click
        ' Runs before any of the data tables below is bound to a report.
        FillListGroupByTitle()
        Dim SalesRep As New ReportClass
        Dim PurchasesRep As New ReportClass
        Dim ReturnsRep As New ReportClass
        Dim DestructionsRep As New ReportClass
        SalesRep = New CrMovSale
        PurchasesRep = New CrMovCom
        ReturnsRep = New CrMovReturn
        DestructionsRep = New CrMovDestruction
        If ckBxSales.Checked Then
            ' Each report is bound to its own table (DTBill, DTCom, DTRet or DTDes). It is then
            ' pointed at the configured server and database before it is shown in the shared Rep1
            ' viewer.
            SalesRep.SetDataSource(DTBill)
            ' The third argument requests Windows integrated login on the server and database held
            ' in AlvetraClass.
            SalesRep.DataSourceConnections.Item(0).SetConnection(AlvetraClass.pServerName, _
                                                             AlvetraClass.pDatabaseName, True)
            Rep1.CrystalReportViewer1.ReportSource = SalesRep
            Rep1.Show()
        ElseIf ckBxPurchases.Checked Then
            PurchasesRep.SetDataSource(DTCom)
            PurchasesRep.DataSourceConnections.Item(0).SetConnection(AlvetraClass.pServerName, _
                                                             AlvetraClass.pDatabaseName, True)

            Rep1.CrystalReportViewer1.ReportSource = PurchasesRep
            Rep1.Show()
        ElseIf ckBxReturns.Checked Then
            ReturnsRep.SetDataSource(DTRet)
            ReturnsRep.DataSourceConnections.Item(0).SetConnection(AlvetraClass.pServerName, _
                                                            AlvetraClass.pDatabaseName, True)

            Rep1.CrystalReportViewer1.ReportSource = ReturnsRep
            Rep1.Show()

        ElseIf ckBxDestructions.Checked Then
            DestructionsRep.SetDataSource(DTDes)
            DestructionsRep.DataSourceConnections.Item(0).SetConnection(AlvetraClass.pServerName, _
                                                             AlvetraClass.pDatabaseName, True)
            Rep1.CrystalReportViewer1.ReportSource = DestructionsRep
            Rep1.Show()
        End If
    End Sub

    ''' <summary>
    ''' Grouping enables graphs. With the summary view, the employee, supplier and station filters
    ''' are cleared and locked. With the detailed view, graph and print are turned off and only
    ''' export is left. Printing is disabled in both cases.
    ''' </summary>
    Private Sub ckBxGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxGroup.CheckedChanged
        If ckBxGroup.Checked = True Then
            btnGraph.Enabled = True
            GroupBox4.Enabled = True
            If (RbtnSummary.Checked) Then
                ckBxEmp.Checked = False
                ckBxSup.Checked = False
                ckBxStation.Checked = False
                ckBxEmp.Enabled = False
                ckBxSup.Enabled = False
                ckBxStation.Enabled = False
            Else
                btnGraph.Enabled = False
                btnPrint.Enabled = False
                btnExport.Enabled = True
            End If
            ckSalesman.Enabled = False
            btnPrint.Enabled = False
        Else
            ' Clearing the grouping unlocks the employee, supplier and salesman filters. It does
            ' not re-enable printing or the station filter.
            btnGraph.Enabled = False
            GroupBox4.Enabled = False
            ckBxEmp.Enabled = True
            ckBxSup.Enabled = True
            ckSalesman.Enabled = True
        End If

    End Sub

    Private Sub rbtRequestDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnRequestDate.CheckedChanged
        If rbtnRequestDate.Checked = True Then
            PanelDates.Enabled = True
        Else
            PanelDates.Enabled = False
            If RBtnInventory.Checked = True Then
                RBtnMovements.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The warehouse list is usable only while ckBoxWithoutZone is checked.
    ''' </summary>
    Private Sub ckBoxWithoutZone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBoxWithoutZone.CheckedChanged
        If ckBoxWithoutZone.Checked Then
            cboWarehouse.Enabled = True
        Else
            cboWarehouse.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Exports grdListMove as it currently stands, including the column set and the order left by
    ''' the current layout and sort.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        AlvetraClass.ExportDatagridToExcel(Me.grdListMove)

    End Sub
End Class

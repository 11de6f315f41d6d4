' Handles the button and combo events of the inventory-count form: deleting a count and reversing
' its effect on stock costs, sale prices and quantities, printing it through a report, moving
' between records, choosing the inventory and refreshing the currency rate, plus helpers that read
' the temporary detail table. Every database call goes through the shared AlvetraClass.objConn,
' which each block opens and closes around its own commands. Dialogs are steered through
' AlvetraClass fields: pFormName and pProdNumber are set before ShowDialog, and pStrCode,
' pStrName, pInvNo and pInvYear are read afterwards. The current record is the objCurrencyManager
' position over DVTitle, and each move is followed by ShowPosition and then FillgrdDetails. Add
' and edit modes are recognised by a button caption reading "&Save".
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports System.Data.SqlServerCe
Imports MultiLibrary

Partial Public Class Inventory
    Inherits System.Windows.Forms.Form

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The guards run in order (lock flag, connection check, network use, confirmation), and
        ' any of them ends the handler before a command is built, so a refused delete changes
        ' nothing.
        If DVTitle(objCurrencyManager.Position).Row.Item("InvLocked") = 1 Then
            MsgBox("This Invoice is Locked", MsgBoxStyle.Information, "Attention")
            Exit Sub
        End If

        If DVTitle(objCurrencyManager.Position).Row.Item("InvLocked") = 1 Then Exit Sub

        If AlvetraClass.CheckConnection = False Then Exit Sub

        'Check if Inventory is not used in Network
        If AlvetraClass.CheckInvoiceNetwork("Inventory", "InvDetailsTemp", "InvNo", txtInvNo.Text, "InvYear", txtInvYear.Text, "") > 0 Then Exit Sub

        If System.Windows.Forms.MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim intPos As Integer = 0
            ' Remembers the record before the current one, clamped to 0 below, so the position can
            ' be set back after the delete.
            intPos = Me.BindingContext(DVTitle).Position - 1
            Dim cmdUpd As New SqlCommand

            If intPos < 0 Then intPos = 0

            With cmdUpd
                .Connection = AlvetraClass.objConn
                ' The connection is opened once here for every command in this block and closed
                ' after the delete, or earlier when a step fails.
                AlvetraClass.objConn.Open()

                .Parameters.AddWithValue("@InvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@InvYear", txtInvYear.Text)

                ' Only types "1" and "2" touch stock figures. Any other value goes straight to the
                ' delete of the title and detail rows.
                If txtInvTypeNo.Text = "1" Then
                    ' Removes this invoice's part from the stored weighted average cost: the stock
                    ' value (AvgCost converted by the stock currency's CurrRate, times QtyTot)
                    ' minus the invoice's net cost (converted by InvLowRate), divided by the
                    ' quantity that remains. For example, AvgCost 10 at rate 1 with QtyTot 100,
                    ' and an invoice of 20 units costing 300 in total, gives (1000-300)/(100-20) =
                    ' 8.75. The result is stored with AvgCostCurr 1. This must run before the
                    ' DELETE further down, because the CTE reads this invoice's InvDetails rows.
                    .CommandText = "WITH vAvgCostInv AS " & _
                                   "(" & _
                                   " SELECT a.InvNo, a.InvYear, a.ProdNumber, SUM(a.Quantity) AS SumQty, b.InvLowRate, " & _
                                   "       SUM(((a.Cost*(100-a.Discount)/100)*b.InvLowRate)*a.Quantity) AS SumTotCost " & _
                                   " FROM   InvDetails a LEFT OUTER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                                   " GROUP BY a.InvNo, a.InvYear, a.ProdNumber, b.InvLowRate" & _
                                   ") " & _
                                   "UPDATE Stock SET  AvgCostCurr = 1, " & _
                                   "                  AvgCost = (((((a.AvgCost*c.CurrRate)*COALESCE(d.QtyTot,0))-b.SumTotCost)/(COALESCE(d.QtyTot,0)-b.SumQty))) " & _
                                   "FROM Stock a INNER JOIN vAvgCostInv b ON a.ProdNumber = b.ProdNumber " & _
                                   "             INNER JOIN Currencys c ON a.AvgCostCurr = c.CurrNo " & _
                                   "             LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                                   "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND (COALESCE(d.QtyTot,0)-b.SumQty) <> 0; "
                    ' Products whose remaining quantity would be zero are left out by the WHERE,
                    ' so they keep their old AvgCost instead of dividing by zero. A failure here
                    ' is reported and the delete stops before any of the steps below run.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error R20.1 " & ex.Message)
                        AlvetraClass.objConn.Close()
                        Exit Sub
                    End Try

                    ' The character at index 46 of pCurrentConfig switches on the same reversal
                    ' for the sale price.
                    If AlvetraClass.pCurrentConfig.Substring(46, 1) = 1 Then      '47
                        ' Same arithmetic applied to Sale and SaleCurr, with the invoice's sale
                        ' total in place of its cost. For example, Sale 5 at rate 1 with QtyTot
                        ' 100, and 20 units sold at 6, gives (500-120)/80 = 4.75.
                        .CommandText = "WITH vAvgSaleInv AS " & _
                                       "(" & _
                                       " SELECT a.InvNo, a.InvYear, a.ProdNumber, SUM(a.Quantity) AS SumQty, b.InvLowRate, SUM((a.Sale * a.Quantity) * b.InvLowRate) AS SumTotSale " & _
                                       " FROM   InvDetails a LEFT OUTER JOIN InvTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                                       " GROUP BY a.InvNo, a.InvYear, a.ProdNumber, b.InvLowRate" & _
                                       ") " & _
                                       "UPDATE Stock SET SaleCurr = 1, Sale = (((((a.Sale*c.CurrRate)*COALESCE(d.QtyTot,0))-b.SumTotSale)/(COALESCE(d.QtyTot,0)-b.SumQty))) " & _
                                       "FROM Stock a INNER JOIN vAvgSaleInv b ON a.ProdNumber = b.ProdNumber " & _
                                       "             INNER JOIN Currencys c ON a.SaleCurr = c.CurrNo " & _
                                       "             LEFT OUTER JOIN ViewSumQtyItems d ON a.ProdNumber = d.IteNo " & _
                                       "WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND (COALESCE(d.QtyTot,0)-b.SumQty) <> 0;"
                        ' Unlike the cost step, a failure here only shows the message and the
                        ' delete carries on.
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            MessageBox.Show("Error R20.2 " & ex.Message)
                        End Try
                    End If
                    ' Called while the connection is still open and before the detail rows are
                    ' deleted. The minus expression and the extra join condition are passed
                    ' through as they stand.
                    UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "- ABS(b.SumQuantity)", "", "VInventoryD", "AND b.Sale = a.Price")
                ElseIf txtInvTypeNo.Text = "2" Then
                    ' Type "2" counts use this separate routine with a "-" sign and the chosen
                    ' inventory number, instead of the average recalculations.
                    UpdateQtyExistInInvItems(txtInvNo.Text, txtInvYear.Text, "-", txtInventoryNo.Text, False)
                End If

                ' Title and detail rows go in one batch that reuses the @InvNo and @InvYear
                ' parameters already added to this command.
                .CommandText = "DELETE FROM InvTitle   WHERE InvNo = @InvNo AND InvYear = @InvYear; " & _
                               "DELETE FROM InvDetails WHERE InvNo = @InvNo AND InvYear = @InvYear; "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C3/3 " & ex.Message)
                    AlvetraClass.objConn.Close()
                    Exit Sub
                End Try

                AlvetraClass.objConn.Close()

            End With

            ' The log entry is written from the form's fields, which still show the deleted
            ' record. Apostrophes are stripped from the inventory name and the reference before
            ' they go into the text.
            AlvetraClass.InsertLog(Me.Name, "Delete Inventory Count: " & txtInvNo.Text & "/" & txtInvYear.Text & _
                                                                  " Date: " & txtComDate.Value.Date & _
                                                                  " Inventory: " & txtInventoryName.Text.Replace("'", "") & _
                                                                  " Ref:: " & txtReference.Text.Replace("'", "") & _
                                                                  " Total: " & txtTotCostTTC.Text & "  " & cboCurrency.Text, False)

            ' The title list is then reloaded. When nothing is left the form closes; otherwise the
            ' last record becomes current, which replaces the position set here.
            Me.BindingContext(DVTitle).Position = intPos
            FillInvTitle()
            If DVTitle.Count = 0 Then
                Me.Close()
                Exit Sub
            Else
                objCurrencyManager.Position = objCurrencyManager.Count - 1
            End If
            ShowPosition()
            FillgrdDetails("InvDetails")
        End If
    End Sub

    ''' <summary>
    ''' Builds one row per detail line, each carrying the invoice header and the invoice-wide
    ''' totals, fills the CrInv report, hides columns according to the configuration, and hands both
    ''' to FillReportData.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim cmdPrint As New SqlDataAdapter
        Dim dtaInventory As New DataTable
        With cmdPrint
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .Parameters.AddWithValue("@InvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@InvYear", txtInvYear.Text)
                ' Cost is stored gross, so Cost*(100-Discount)/100 gives the net amount, for
                ' example Cost 12 at Discount 25 gives 9. Vat is a percentage, so Vat 11 gives
                ' factors 0.11 and 1.11. The per-line Total further down is also net of discount.
                .CommandText = "WITH v1 AS ( " & _
                               "     SELECT InvNo, InvYear, " & _
                               "        SUM(Quantity * ((Cost*(100-Discount))/100)) AS TotalCostTHT, " & _
                               "        SUM((Quantity * ((Cost*(100-Discount))/100))*(Vat/100)) AS TotalCostVAT, " & _
                               "        SUM((Quantity * ((Cost*(100-Discount))/100))*((Vat/100)+1)) AS TotalCostTTC, " & _
                               "        SUM(Quantity * Sale) AS TotalSaleTHT, " & _
                               "        SUM((Quantity *Sale)*(Vat/100)) AS TotalSaleVAT, " & _
                               "        SUM((Quantity *Sale)*((Vat/100)+1)) AS TotalSaleTTC " & _
                               "     FROM InvDetails " & _
                               "     GROUP BY InvNo, InvYear " & _
                               " ) " & _
                               " " & _
                               " SELECT LTRIM(STR(a.InvNo)) + '/' + LTRIM(STR(a.InvYear)) AS InvNoYear, a.InvRef, d.InvName, a.InvDate, " & _
                               "        f.TotalCostTHT, f.TotalCostVAT, f.TotalCostTTC, f.TotalSaleTHT, f.TotalSaleVAT , f.TotalSaleTTC, " & _
                               "        b.ProdNumber, e.ProdName, b.Quantity, b.ExpDate, b.Discount, b.Cost, b.Sale, b.Vat, " & _
                               "        ((b.Cost * b.Quantity) * (100 - b.Discount) / 100) AS Total, j.WareName, c.CurrSymb AS Currency " & _
                               "FROM   InvTitle a LEFT OUTER JOIN InvDetails b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                               "                  LEFT OUTER JOIN Currencys c ON a.InvCurrency = c.CurrNo " & _
                               "                  LEFT OUTER JOIN Inventory d ON a.InventoryNo = d.InvNo " & _
                               "                  LEFT OUTER JOIN Stock e ON b.ProdNumber = e.ProdNumber " & _
                               "                  LEFT OUTER JOIN v1 f ON a.InvNo = f.InvNo AND a.InvYear = f.InvYear " & _
                               "                  LEFT OUTER JOIN Warehouse j ON a.InvWareNo = j.WareNo " & _
                               "WHERE  a.InvNo = @InvNo AND a.InvYear = @InvYear "
            End With
            ' On a query error the message is shown but the report is still built, from an empty
            ' table.
            Try
                .Fill(dtaInventory)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' Each print creates a new report instance, and the objects below are looked up by their
        ' names in its definition. A missing name makes Item throw.
        AlvetraClass.pReport = New CrInv

        'IS Currency=0 <=> to hide Currency column
        Dim lblCurr As TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("RlblCurrency")
        Dim lblCurrVal As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("Currency1")

        'Is IsVat=0 <=> to hide Vat column
        Dim lblVatVat As TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("RlblVat")
        Dim lblVatVal As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("Vat1")

        '=LblSale(BelbeNor or LastSale) As BelbeNor=1
        Dim lblSaleSal As TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("RlblSale")
        Dim lblSaleVal As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("Sale1")


        Dim lblQtyOther As TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("RlblDisc")
        Dim lblQtyOtherVal As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("Discount1")

        Dim lblTot As TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("lblTotSale")
        Dim valTotSaleTht As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotalSaleTHT1")
        Dim valTotSaleTva As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotalSaleVAT1")
        Dim valTotSaleTtc As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotalSaleTTC1")

        Dim valTotCostTht As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotalCostTHT1")
        Dim valTotCostTva As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotalCostVAT1")
        Dim valTotCostTtc As ReportObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("TotalCostTTC1")

        Dim lblTotTht As TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("RlblTotTHT")
        Dim lblTotTva As TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("RlblTotVat")
        Dim lblTotTtc As TextObject = AlvetraClass.pReport.ReportDefinition.ReportObjects.Item("RlblTotTTC")

        ' The characters at index 0 and 4 of pCurrentConfig decide whether the currency and VAT
        ' columns are suppressed.
        If AlvetraClass.pCurrentConfig.Substring(0, 1) = 0 Then 'Currency
            lblCurr.ObjectFormat.EnableSuppress = True
            lblCurrVal.ObjectFormat.EnableSuppress = True
        End If

        ' With VAT off, the pre-VAT and VAT totals and their labels are hidden. The TTC values
        ' stay visible, so the remaining label is renamed to a plain "Total:".
        If AlvetraClass.pCurrentConfig.Substring(4, 1) = 0 Then 'Vat
            lblVatVat.ObjectFormat.EnableSuppress = True
            lblVatVal.ObjectFormat.EnableSuppress = True
            lblTotTht.ObjectFormat.EnableSuppress = True
            lblTotTva.ObjectFormat.EnableSuppress = True

            valTotCostTht.ObjectFormat.EnableSuppress = True
            valTotCostTva.ObjectFormat.EnableSuppress = True

            valTotSaleTht.ObjectFormat.EnableSuppress = True
            valTotSaleTva.ObjectFormat.EnableSuppress = True

            lblTotTtc.Text = "Total:"
        End If

        ' With pBelbeNor set, the discount and sale columns and all sale totals are hidden.
        If AlvetraClass.pBelbeNor = True Then
            lblQtyOther.ObjectFormat.EnableSuppress = True
            lblQtyOtherVal.ObjectFormat.EnableSuppress = True

            lblSaleSal.ObjectFormat.EnableSuppress = True
            lblSaleVal.ObjectFormat.EnableSuppress = True

            lblTot.ObjectFormat.EnableSuppress = True
            valTotSaleTht.ObjectFormat.EnableSuppress = True
            valTotSaleTva.ObjectFormat.EnableSuppress = True
            valTotSaleTtc.ObjectFormat.EnableSuppress = True
        End If

        ' The LaserPrinter setting is read from the first row of pDTConfig, so that table must
        ' hold at least one row.
        AlvetraClass.FillReportData(AlvetraClass.pReport, dtaInventory, AlvetraClass.pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, "")

    End Sub

    ''' <summary>
    ''' This handler and the basket handler open the same Barcode dialog and differ only in the
    ''' pFormName they set first. Disposing the default form instance makes the next reference
    ''' create a fresh one.
    ''' </summary>
    Private Sub btnBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBarcode.Click
        AlvetraClass.pFormName = "InvBarcode"
        Barcode.ShowDialog(Me)
        Barcode.Dispose()
    End Sub

    Private Sub btnBasket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBasket.Click
        AlvetraClass.pFormName = "Basket"
        Barcode.ShowDialog(Me)
        Barcode.Dispose()
    End Sub

    ''' <summary>
    ''' The CurrencyManager keeps Position within 0..Count-1, so pressing at either end leaves the
    ''' current record as it is. Each move then redraws the fields and the detail grid.
    ''' </summary>
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        objCurrencyManager.Position -= 1
        ShowPosition()
        FillgrdDetails("InvDetails")
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
        FillgrdDetails("InvDetails")
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
        FillgrdDetails("InvDetails")
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillgrdDetails("InvDetails")
    End Sub

    ''' <summary>
    ''' Passes the current inventory code to the list dialog and takes the chosen code and name back
    ''' from pStrCode and pStrName.
    ''' </summary>
    Private Sub btnInventoryList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInventoryList.Click
        AlvetraClass.pFormName = "Inventory"
        AlvetraClass.pProdNumber = txtInventoryNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        txtInventoryNo.Text = AlvetraClass.pStrCode
        txtInventoryName.Text = AlvetraClass.pStrName
        txtReference.Focus()

        'Get InvTypeNo for Inventory Number/InvYear
        If txtInventoryNo.TextLength <> 0 Then
            Dim cmdInv As New SqlCommand("SELECT InvTypeNo FROM Inventory WHERE InvNo = @InvNo", AlvetraClass.objConn)
            cmdInv.Parameters.AddWithValue("@InvNo", txtInventoryNo.Text)
            Try
                AlvetraClass.objConn.Open()
                txtInvTypeNo.Text = cmdInv.ExecuteScalar
            Catch ex As SqlException
                AlvetraClass.objConn.Close()
                MsgBox(ex.Message)
            End Try
            AlvetraClass.objConn.Close()
        End If

        ' The type chosen here is the value that btnDelete_Click later uses to pick its stock
        ' reversal.
        If txtInvTypeNo.Text = "1" Then 'If Type = first
            lblFirstSecondInv.Text = "First Time"
            lblFirstSecondInv.ForeColor = Color.Red
        ElseIf txtInvTypeNo.Text = "2" Then
            lblFirstSecondInv.Text = "Second Time"
            lblFirstSecondInv.ForeColor = Color.Blue
        Else
            lblFirstSecondInv.Text = ""
        End If
    End Sub


    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        AlvetraClass.pFormName = "Inventory"
        ' The list is given the current record as "number/year". After it closes, the record it
        ' reports through pInvNo and pInvYear is located with FindInventory.
        AlvetraClass.pProdNumber = txtInvNo.Text & "/" & txtInvYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        FindInventory(CInt(AlvetraClass.pInvNo), CInt(AlvetraClass.pInvYear))
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The captions identify the mode. Cancel together with a "&Save" on New means a new entry,
        ' Cancel together with a "&Save" on Modify means an edit, and anything else is a plain
        ' close.
        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then 'New Invoice
            If System.Windows.Forms.MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Cancelling a new entry empties the temporary details and reloads the titles. If
                ' no title exists the form closes, otherwise the last record is shown.
                ClearInvDetailsTemp()
                btnClose.Text = "&Close"
                btnNew.Image = My.Resources.NewFile
                btnNew.Text = "&New"
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()
                FillInvTitle()

                If DVTitle.Count = 0 Then
                    Me.Close()
                    Exit Sub
                Else
                    objCurrencyManager.Position = objCurrencyManager.Count - 1
                End If

                ShowPosition()
                FillgrdDetails("InvDetails")
                lblAttention.Visible = False
                lblExpdate.Visible = False
            End If
        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            If System.Windows.Forms.MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' Cancelling an edit does not reload the titles. It only redraws the current
                ' record and its grid from the stored data.
                ClearInvDetailsTemp()
                btnClose.Text = "&Close"
                btnNew.Text = "&New"
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()
                ShowPosition()
                FillgrdDetails("InvDetails")
                lblAttention.Visible = False
                lblExpdate.Visible = False
            End If
        Else
            ' Before closing, the form's item is taken off the main menu's status strip.
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MInventoryCount)
            Me.Close()
            AlvetraClass.objConn.Close()
        End If

    End Sub

    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged
        ' The rate is refreshed only while adding or editing, so browsing never overwrites a
        ' stored rate. It keeps its decimals and the culture's grouping.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            ' The three labels take the currency text so the amounts on screen show the selected
            ' currency.
            lblLL1.Text = cboCurrency.Text
            lblLL2.Text = cboCurrency.Text
            lblLL3.Text = cboCurrency.Text

            ' The "#,##0.00####" format gives two to six decimals. For example, 1507.5 shows as
            ' 1,507.50 and 0.1234567 as 0.123457, with the separators of the current culture.
            txtRate.Text = CDec(AlvetraClass.SelectLastRate(cboCurrency.SelectedValue)).ToString("#,##0.00####")
        End If
    End Sub

    ''' <summary>
    ''' Returns the next free Id for InvDetailsTemp as MAX(Id)+1. An empty table gives 1, and a
    ''' failed query leaves the result at 0. The function has no declared type, so it returns
    ''' Object.
    ''' </summary>
    Private Function FillInvTmpAutoId()
        Dim intId As Integer
        Dim cmdFill As New SqlCommand
        With cmdFill
            .Connection = AlvetraClass.objConn
            .CommandText = "SELECT COALESCE(MAX(Id), 0)+1 AS Id From InvDetailsTemp"

            Try
                AlvetraClass.objConn.Open()
                intId = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            AlvetraClass.objConn.Close()
        End With
        Return intId
    End Function

    ''' <summary>
    ''' Looks for a temporary row of this station that matches the first row of pDTStockItems on
    ''' product, expiry date, VAT, warehouse, size, colour and price id. COALESCE lets a null on
    ''' both sides count as equal. The Sale test is inside an SQL comment, so the price does not
    ''' tell rows apart.
    ''' </summary>
    Private Function CheckExistInvItemInGrd(ByVal pParamNo As Integer, ByVal pParamYear As Integer) As Integer
        Dim intCountId As Integer = 0
        Dim cmdFind As New SqlCommand

        With cmdFind
            .Connection = AlvetraClass.objConn
            .CommandText = "SELECT Id AS CountId " & _
                           "FROM   InvDetailsTemp " & _
                           "WHERE  InvNo = @InvNo " & _
                           " AND   InvYear = @InvYear " & _
                           " AND   ProdNumber = @ProdNumber " & _
                           " AND   COALESCE(ExpDate, 0) = COALESCE(@ExpDate, 0) " & _
                           " AND   Vat = @VAT " & _
                           " AND   WareNo = @WareNo " & _
                           " AND   StationId = @StationId " & _
                           " AND   COALESCE(Siz,0) = COALESCE(@Siz,0) " & _
                           " AND   COALESCE(Col,0) = COALESCE(@Col,0) " & _
                           " AND   PriceId = @PriceId " & _
                           " --AND   Sale = @Sale "
            With .Parameters
                .AddWithValue("@InvNo", pParamNo)
                .AddWithValue("@InvYear", pParamYear)
                ' pDTStockItems must hold at least one row when this runs.
                .AddWithValue("@ProdNumber", AlvetraClass.pDTStockItems.Rows(0).Item("ProdNumber"))
                .AddWithValue("@ExpDate", AlvetraClass.pDTStockItems.Rows(0).Item("ExpDate"))
                .AddWithValue("@VAT", AlvetraClass.pDTStockItems.Rows(0).Item("VAT"))
                .AddWithValue("@WareNo", AlvetraClass.pDTStockItems.Rows(0).Item("IteWare"))
                .AddWithValue("@StationId", AlvetraClass.PcName)
                .AddWithValue("@Siz", AlvetraClass.pDTStockItems.Rows(0).Item("IteSiz"))
                .AddWithValue("@Col", AlvetraClass.pDTStockItems.Rows(0).Item("IteCol"))
                .AddWithValue("@PriceId", AlvetraClass.pDTStockItems.Rows(0).Item("PriceId"))
            End With

            ' With no match ExecuteScalar returns Nothing and CInt gives 0. Any exception is
            ' swallowed, so 0 is also the result of a failure. When several rows match, the Id of
            ' the first row read is returned.
            Try
                AlvetraClass.objConn.Open()
                intCountId = CInt(.ExecuteScalar)
            Catch ex As Exception
            End Try
            AlvetraClass.objConn.Close()
        End With

        Return intCountId
    End Function

    ''' <summary>
    ''' Reads one column of the temporary row behind the grid's current row, matched by code, Id,
    ''' warehouse and this station. The grid must have a current row.
    ''' </summary>
    Private Function RetrieveOldInvValues(ByVal pColName As String)
        Dim cmdFind As New SqlDataAdapter
        Dim dtaFind As New DataTable

        With cmdFind
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' The INNER JOIN with Stock means a temporary row whose product is not in Stock is
                ' not found.
                .CommandText = "SELECT a.ProdName, " & _
                               "       b.ProdNumber, b.Quantity, b.ExpDate, b.Sale, b.VAT, b.WareNo, b.Id, b.StationId, b.Siz, b.Col, b.PriceId " & _
                               "FROM   Stock a INNER JOIN InvDetailsTemp b ON a.ProdNumber = b.ProdNumber " & _
                               "WHERE  b.ProdNumber = @Code AND b.Id = @Id AND b.StationId = @StationId AND WareNo = @WareNo "
                With .Parameters
                    .AddWithValue("@Code", grdDetails.CurrentRow.Cells("Code").Value)
                    .AddWithValue("@Id", grdDetails.CurrentRow.Cells("Id").Value)
                    .AddWithValue("@WareNo", grdDetails.CurrentRow.Cells("WareNo").Value)
                    .AddWithValue("@StationId", AlvetraClass.PcName)
                End With
            End With
            Try
                .Fill(dtaFind)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' pColName must be one of the selected columns. Nothing is returned when no row matched,
        ' and also after a failed fill.
        If dtaFind.Rows.Count <> 0 Then
            With dtaFind
                Return .Rows(0).Item(pColName)
            End With
        Else
            Return Nothing
        End If
    End Function

End Class

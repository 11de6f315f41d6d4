' Handles the payment and item-entry buttons of the sale form. The Cash, Credit Card and Discount
' buttons read the local and foreign settle and return boxes, check them, add settlement rows
' through SettlAddRow, and reset the boxes to "0.00". Other handlers open modal dialogs (Cheque,
' Treatment, Units, OffersList) and read their results back through shared fields such as
' pProdNumber, PStrQty, PStrOffer, SaleNewQty, strTreatment and pStrUnits. Offers become rows in
' BillDetailsTemp through InsertNewRowToBillDetailsTemp, after which the grid is reloaded and
' totals recalculated. Several handlers test whether btnNew or btnModify currently shows "&Save"
' to tell whether a bill is being edited.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class Sale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each CDbl on a box throws on text that is not numeric, so every box must hold a number
    ''' before any of these buttons is pressed.
    ''' </summary>
    Private Sub btnCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCash.Click
        ' Net amount in SaleCurrentRate units: local settle plus foreign settle times its rate
        ' divided by SaleCurrentRate, minus the same for the return boxes. For example, 100 local
        ' plus 10 foreign at rate 1500, with SaleCurrentRate 1 and nothing returned, gives 100 +
        ' 15000 = 15100.
        Dim dblAmount As Double

        'Calc Amount
        dblAmount = CDbl(txtSettLL.Text) + CDbl(txtSettUS.Text) * CDbl(txtSettRate.Text) / SaleCurrentRate - (CDbl(txtRetLL.Text) + CDbl(txtRetUS.Text) * CDbl(txtRetRate.Text) / SaleCurrentRate)


        'Insert New Cash Type in grdSettlemnt
        If Not dblAmount = 0 Then
            ' Each non-zero box becomes its own row at the rate it was entered with: Paid rows are
            ' type 2 and Return rows type 3. Local boxes take the currency symbol and number from
            ' the first pDTConfig row and use SaleCurrentRate.
            With grdSettlment
                If Not CDbl(Me.txtSettLL.Text) = 0 Then SettlAddRow("Paid", 2, CDec(Me.txtSettLL.Text), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), SaleCurrentRate, 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
                If Not CDbl(Me.txtSettUS.Text) = 0 Then SettlAddRow("Paid", 2, CDec(Me.txtSettUS.Text), Me.cboSettCurr.Text, Me.cboSettCurr.SelectedValue, CDec(Me.txtSettRate.Text), 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
                If Not CDbl(Me.txtRetLL.Text) = 0 Then SettlAddRow("Return", 3, CDec(Me.txtRetLL.Text), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), SaleCurrentRate, 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
                If Not CDbl(Me.txtRetUS.Text) = 0 Then SettlAddRow("Return", 3, CDec(Me.txtRetUS.Text), Me.cboRetCurr.Text, Me.cboRetCurr.SelectedValue, CDec(Me.txtRetRate.Text), 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
                ' The Cash row (type 1) carries the net amount in local currency, so returned
                ' money lowers it. For example, 20000 paid with 5000 returned gives a Cash row of
                ' 15000.
                SettlAddRow("Cash", 1, CDec(dblAmount), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), SaleCurrentRate, 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
            End With
            ' Clearing the boxes keeps a second press from adding the same rows again.
            Me.txtSettLL.Text = "0.00"
            Me.txtSettUS.Text = "0.00"
            Me.txtRetLL.Text = "0.00"
            Me.txtRetUS.Text = "0.00"
            ' Focus goes to whichever of New or Modify currently shows the Save caption, meaning
            ' the mode the form is in.
            If Me.btnNew.Text = "&Save" Then
                Me.btnNew.Focus()
            ElseIf Me.btnModify.Text = "&Save" Then
                Me.btnModify.Focus()
            End If
        Else
            ' With a zero net, no rows are added and a suggested local amount is filled in
            ' instead.
            Me.txtSettLL.Focus()
            ' The bill total is converted from the bill's rate to SaleCurrentRate, rounded by
            ' RoundAmountUpDown with False, and shown with two decimals. For example, a total of
            ' 10 at rate 1500 with SaleCurrentRate 1 gives 15000 before rounding.
            Me.txtSettLL.Text = CDec(RoundAmountUpDown((CDbl(Me.txtTotalTTC.Text) * CDbl(Me.txtRate.Text) / SaleCurrentRate), False)).ToString("n2")
            ' The return box ends up focused with its text selected, ready for a returned amount.
            Me.txtRetLL.Focus()
            Me.txtRetLL.SelectAll()
        End If


    End Sub

    ''' <summary>
    ''' Fills the Cheque dialog's amount, currency and rate, then shows it modally. With both settle
    ''' boxes at zero, the whole bill total is used in the bill's currency and rate. With both
    ''' non-zero, the handler refuses and stops before the reset. Otherwise the one non-zero box is
    ''' used.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        pFormName = "Sale"
        With Cheque
            If CDbl(Me.txtSettLL.Text) = 0 And CDbl(Me.txtSettUS.Text) = 0 Then
                .pCheckAmount = CDbl(Me.txtTotalTTC.Text)
                .pCheckCurrNo = Me.cboCurrency.SelectedValue
                .pCheckRate = CDbl(Me.txtRate.Text)
            Else
                If Not CDbl(Me.txtSettLL.Text) = 0 And Not CDbl(Me.txtSettUS.Text) = 0 Then
                    MsgBox("Please select only one amount and one currency for a Check", MsgBoxStyle.Information, "Attention")
                    Exit Sub
                End If
                ' Local amounts use the first config row's CurrNo and SaleCurrentRate. Foreign
                ' amounts use the selected currency and the typed rate.
                If Not CDbl(Me.txtSettLL.Text) = 0 Then
                    .pCheckAmount = CDbl(Me.txtSettLL.Text)
                    .pCheckCurrNo = pDTConfig.Rows(0)("CurrNo")
                    .pCheckRate = System.Convert.ToDouble(SaleCurrentRate)
                ElseIf Not CDbl(Me.txtSettUS.Text) = 0 Then
                    .pCheckAmount = CDbl(Me.txtSettUS.Text)
                    .pCheckCurrNo = Me.cboSettCurr.SelectedValue
                    .pCheckRate = CDbl(Me.txtSettRate.Text)
                End If
            End If
            .ShowDialog(Me)
            .Dispose()
        End With

        ' The boxes are reset after the dialog closes, whatever happened in it.
        Me.txtSettLL.Text = "0.00"
        Me.txtSettUS.Text = "0.00"
        Me.txtRetLL.Text = "0.00"
        Me.txtRetUS.Text = "0.00"
    End Sub

    ''' <summary>
    ''' Runs only when btnNew shows "&amp;Save", not in modify mode. If CheckErrorBeforeSave passes,
    ''' the grid is reloaded from BillDetailsTemp and the totals are recalculated before
    ''' AddGrdDataRowMod runs with AddRowTemp set.
    ''' </summary>
    Private Sub grdBillDetails_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdDetails.Leave
        Me.grdDetails.ClearSelection()
        If Me.btnNew.Text = "&Save" Then
            If CheckErrorBeforeSave() Then
                FillgrdDetails("BillDetailsTemp", blnIsCreditNote)
                ' ClearGrdSett is False only for this CalculateTotals call and is left True
                ' afterwards, whatever it held before.
                ClearGrdSett = False
                CalculateTotals(False)
                ClearGrdSett = True
                AddRowTemp = True
                AddGrdDataRowMod()
            Else : Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Credit card rows are type 6 and need exactly one non-zero settle box. The return boxes are
    ''' ignored but still cleared on success. The focus move at the end runs on every branch,
    ''' including after the messages.
    ''' </summary>
    Private Sub btnCCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCCD.Click
        If CDbl(Me.txtSettLL.Text) = 0 And CDbl(Me.txtSettUS.Text) = 0 Then
            MsgBox("You Should Choose Amount First", MsgBoxStyle.Information, "Attention")
            Me.txtSettLL.Focus()
            Me.txtSettLL.SelectAll()
        ElseIf Not CDbl(Me.txtSettLL.Text) = 0 And Not CDbl(Me.txtSettUS.Text) = 0 Then
            MsgBox("Choose Only one Amount and One Currency For a Credit Card", MsgBoxStyle.Information, "Attention")
        Else
            If Not CDbl(Me.txtSettLL.Text) = 0 Then SettlAddRow("Credit Card", 6, CDec(Me.txtSettLL.Text), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), SaleCurrentRate, 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
            If Not CDbl(Me.txtSettUS.Text) = 0 Then SettlAddRow("Credit Card", 6, CDec(Me.txtSettUS.Text), Me.cboSettCurr.Text, Me.cboSettCurr.SelectedValue, CDec(Me.txtSettRate.Text), 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
            Me.txtSettLL.Text = "0.00"
            Me.txtSettUS.Text = "0.00"
            Me.txtRetLL.Text = "0.00"
            Me.txtRetUS.Text = "0.00"
        End If
        If Me.btnNew.Text = "&Save" Then
            Me.btnNew.Focus()
        ElseIf Me.btnModify.Text = "&Save" Then
            Me.btnModify.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Discount rows are type 4, under the same one-box rule as credit cards, with no focus change
    ''' after a successful add.
    ''' </summary>
    Private Sub btnDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscount.Click
        If CDbl(Me.txtSettLL.Text) = 0 And CDbl(Me.txtSettUS.Text) = 0 Then
            MsgBox("You Should Choose Amount First", MsgBoxStyle.Information, "Attention")
            Me.txtSettLL.Focus()
            Me.txtSettLL.SelectAll()
        ElseIf Not CDbl(Me.txtSettLL.Text) = 0 And Not CDbl(Me.txtSettUS.Text) = 0 Then
            MsgBox("Choose Only one Amount and One Currency For Discount", MsgBoxStyle.Information, "Attention")
        Else
            If Not CDbl(Me.txtSettLL.Text) = 0 Then SettlAddRow("Discount", 4, CDec(Me.txtSettLL.Text), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), SaleCurrentRate, 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
            If Not CDbl(Me.txtSettUS.Text) = 0 Then SettlAddRow("Discount", 4, CDec(Me.txtSettUS.Text), Me.cboSettCurr.Text, Me.cboSettCurr.SelectedValue, CDec(Me.txtSettRate.Text), 0, 0, Nothing, Date.MinValue, Nothing, Nothing)
            Me.txtSettLL.Text = "0.00"
            Me.txtSettUS.Text = "0.00"
            Me.txtRetLL.Text = "0.00"
            Me.txtRetUS.Text = "0.00"
        End If
    End Sub

    ''' <summary>
    ''' The panel's Tag is set to the same name passed to FillPanelItems.
    ''' </summary>
    Private Sub btnTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTables.Click
        FillPanelItems("Tables", 0)
        Me.PanelItems.Tag = "Tables"
    End Sub

    Private Sub btnDelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelivery.Click
        FillPanelItems("Delivery", 0)
        Me.PanelItems.Tag = "Delivery"
    End Sub

    ''' <summary>
    ''' Remembers the current detail row and shows the Treatment dialog. Afterwards it writes
    ''' strTreatment into that row and feeds SaleNewQty into the row's Qty cell. Any exception, for
    ''' example when there is no current row, is shown in a message box.
    ''' </summary>
    Private Sub btnTreatment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTreatment.Click
        pFormName = "Sale"
        Try
            Dim intRow As Integer = 0
            ' A zero-quantity current row that has a row above it makes the row above current, so
            ' the treatment attaches to that row.
            If Me.grdDetails.CurrentRow.Cells("Qty").Value = 0 AndAlso Me.grdDetails.RowCount > 1 AndAlso Me.grdDetails.CurrentRow.Index > 0 Then
                Me.grdDetails.CurrentCell = Me.grdDetails.Rows(Me.grdDetails.CurrentRow.Index - 1).Cells("Qty")
            End If
            intRow = Me.grdDetails.CurrentRow.Index
            Treatment.ShowDialog(Me)
            Treatment.Dispose()
            ' The treatment is written only when the dialog returned a positive quantity.
            ' strTreatment is then emptied so it is not applied twice.
            If SaleNewQty > 0 Then
                Me.grdDetails.Focus()
                If Not strTreatment = "" Then
                    Me.grdDetails.CurrentCell = Me.grdDetails.Rows(intRow).Cells("Treatment")
                    Me.grdDetails.Rows(intRow).Cells("Treatment").Value = strTreatment
                    strTreatment = ""
                End If
            End If
            Me.grdDetails.Focus()
            Me.grdDetails.CurrentCell = Me.grdDetails.Rows(intRow).Cells("Qty")
            ' The quantity is typed into the focused Qty cell with SendKeys and committed with
            ' Enter, like keyboard entry. SaleNewQty is then reset for the next use.
            If Not SaleNewQty = 0 Then
                SendKeys.Send(SaleNewQty)
                SendKeys.Send("{ENTER}")
            End If
            SaleNewQty = 0
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' In edit mode, reads the product's Units from Stock. If Units is positive, the Units dialog
    ''' offers a choice from 1 to Units, and a non-zero pStrUnits becomes a fractional quantity
    ''' pStrUnits / Units. For example, Units 12 and pStrUnits 3 give 0.25.
    ''' </summary>
    Private Sub SelectUnits()
        If Me.btnNew.Text = "&Save" Or Me.btnModify.Text = "&Save" Then
            Dim cmd As New SqlCommand
            Dim intUnits As Integer = 0
            With cmd
                .Connection = objConn
                .CommandText = "SELECT COALESCE(Units, 0) FROM Stock WHERE ProdNumber = @ProdNumber "
                .Parameters.AddWithValue("@ProdNumber", Me.grdDetails.CurrentRow.Cells("Code").Value)
                Try
                    ' On a query error the connection is closed in the Catch and again afterwards;
                    ' closing an already closed SqlConnection does nothing.
                    objConn.Open()
                    ' CInt of Nothing is 0, so a product missing from Stock, like one with no
                    ' Units, shows no unit dialog.
                    intUnits = CInt(.ExecuteScalar)
                Catch ex As Exception
                    objConn.Close()
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
            End With

            If intUnits > 0 Then
                With Units
                    .NumericUpDown1.Minimum = 1
                    .NumericUpDown1.Maximum = intUnits
                    .NumericUpDown1.Increment = 1
                    .ShowDialog(Me)
                    .Dispose()
                End With
                If Not pStrUnits = 0 Then
                    Dim dblQty As Double = 0
                    Try
                        ' A Qty that cannot be read leaves dblQty at 0, so it is treated as
                        ' positive.
                        dblQty = Me.grdDetails.CurrentRow.Cells("Qty").Value
                    Catch ex As Exception
                    End Try
                    ' This sets intUnits to its negative, so a negative row keeps its sign. For
                    ' example, Qty -2 with Units 12 and 3 chosen gives -0.25.
                    If dblQty < 0 Then intUnits = intUnits - (intUnits * 2)
                    Me.grdDetails.CurrentRow.Cells("Qty").Value = CDec(1 / intUnits * pStrUnits).ToString("n2")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts one BillDetailsTemp row for the current invoice from the stock lot in drOff, with
    ''' the given quantity and discount. TInvNo and TInvYear reuse the bill number and year. Only
    ''' SqlException is caught and shown.
    ''' </summary>
    Private Sub InsertNewRowToBillDetailsTemp(ByVal drOff As DataRow, ByVal pQty As Decimal, ByVal pCDiscount As Decimal)
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' The new Id is MAX(Id)+1, or 1 on an empty table. UPDLOCK and HOLDLOCK keep
            ' concurrent inserts from reading the same maximum before commit. XACT_ABORT ON rolls
            ' the whole transaction back on a runtime error.
            .CommandText = "SET XACT_ABORT ON DECLARE @IntId int " & _
                           "BEGIN BEGIN TRAN SET @IntId = (SELECT COALESCE(MAX(Id), 0)+1 AS Id From BillDetailsTemp WITH (UPDLOCK, HOLDLOCK)) " & _
                           "INSERT INTO BillDetailsTemp " & _
                           "      (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, PriceId, TWareNo, TInvNo, TInvYear, IsReturn) "
            .CommandText += "VALUES(@BillNo, @BillYear, @BillType, @ProdNumber, @Quantity, @ExpDate, @Discount, @Cost, @Sale, @Vat, @WareNo, @IntId, @StationId, @Siz, @Col, @PriceId, @TWareNo, @BillNo, @BillYear, @IsReturn) " & _
                           "COMMIT TRAN END "
            With .Parameters
                .Clear()
                .AddWithValue("@BillNo", txtInvNo.Text)
                .AddWithValue("@BillYear", txtInvYear.Text)
                .AddWithValue("@BillType", "Sale")
                .AddWithValue("@ProdNumber", drOff("ProdNumber"))
                .AddWithValue("@Quantity", pQty)
                .AddWithValue("@ExpDate", drOff("ExpDate"))
                .AddWithValue("@Discount", pCDiscount)
                .AddWithValue("@Cost", drOff("LastCost"))
                .AddWithValue("@Sale", drOff("Sale"))
                .AddWithValue("@Vat", drOff("Vat"))
                .AddWithValue("@WareNo", drOff("IteWare"))
                .AddWithValue("@Siz", drOff("IteSiz"))
                .AddWithValue("@Col", drOff("IteCol"))
                .AddWithValue("@PriceId", drOff("PriceId"))
                .AddWithValue("@StationId", PcName & "Sale")
                .AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
                .AddWithValue("@IsReturn", blnIsCreditNote)
            End With
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    Private Sub btnOffers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOffers.Click
        OpenOffersList()
    End Sub

    ''' <summary>
    ''' After OffersList closes, a non-empty pProdNumber means an offer was chosen. Its paid
    ''' quantity PStrQty and free quantity PStrOffer are spread over stock lots, earliest expiry
    ''' first.
    ''' </summary>
    Private Sub OpenOffersList()
        OffersList.ShowDialog(Me)
        OffersList.Dispose()

        If Not pProdNumber = "" Then
            Dim strCmd As String, dad As SqlDataAdapter, dt As DataTable, i As Integer, ii As Integer, iii As Integer

            ' Free quantity per lot is the item quantity minus ViewSumQtyBillDTemp's SumQty,
            ' matched on warehouse, expiry, product, size, colour and price. Null expiry dates are
            ' joined through COALESCE to 0. Only lots with a positive remainder are returned.
            strCmd = "SELECT Items.IteWare, Items.IteExpdate AS ExpDate, (COALESCE(Items.IteQty, 0) - COALESCE(ViewSumQtyBillDTemp.SumQty, 0)) AS Qty, " & _
                       "       Items.IteNo AS ProdNumber, Items.IteSiz, Items.IteCol, Items.PriceId, Stock.ProdName, Stock.Sale, Stock.CDiscount, Stock.LastCost, Stock.Vat " & _
                       "FROM   Items INNER JOIN Stock ON Items.IteNo = Stock.ProdNumber " & _
                       "       LEFT OUTER JOIN ViewSumQtyBillDTemp ON Items.IteWare = ViewSumQtyBillDTemp.WareNo " & _
                       "       AND COALESCE (Items.IteExpdate, 0) = COALESCE (ViewSumQtyBillDTemp.ExpDate, 0) " & _
                       "       AND Items.IteNo  = ViewSumQtyBillDTemp.ProdNumber " & _
                       "       AND Items.IteSiz = ViewSumQtyBillDTemp.Siz " & _
                       "       AND Items.IteCol = ViewSumQtyBillDTemp.Col " & _
                       "       AND Items.PriceId = ViewSumQtyBillDTemp.PriceId " & _
                       "WHERE Items.IteNo = @Code AND (COALESCE(Items.IteQty, 0) - COALESCE(ViewSumQtyBillDTemp.SumQty, 0)) > 0 ORDER BY ExpDate "

            dad = New SqlDataAdapter
            dt = New DataTable
            With dad
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                .SelectCommand.CommandText = strCmd
                .SelectCommand.Parameters.AddWithValue("@Code", pProdNumber)
                .Fill(dt)
            End With

            Dim dblQty As Decimal = 0
            With dt
                For i = 0 To .Rows.Count - 1
                    dblQty += .Rows(i)("Qty")
                Next
            End With

            ' Nothing is inserted unless the lots together cover paid plus free. For example, lots
            ' of 5 and 10 with PStrQty 7 and PStrOffer 1 pass, because 15 ≥ 8.
            If dblQty >= (PStrQty + PStrOffer) Then
                With dt
                    ' The paid quantity takes whole lots until one can cover the rest, each at the
                    ' lot's own CDiscount. In the example, 5 come from the first lot and 2 from
                    ' the second. PStrQty itself is decreased as this happens.
                    For ii = 0 To .Rows.Count - 1
                        If PStrQty <= .Rows(ii)("Qty") Then
                            InsertNewRowToBillDetailsTemp(dt.Rows(ii), PStrQty, .Rows(ii)("CDiscount"))
                            Exit For
                        ElseIf PStrQty > .Rows(ii)("Qty") Then
                            InsertNewRowToBillDetailsTemp(dt.Rows(ii), .Rows(ii)("Qty"), .Rows(ii)("CDiscount"))
                            PStrQty = PStrQty - .Rows(ii)("Qty")
                        End If
                    Next
                End With

                ' Clear empties the table so the second Fill holds only the fresh query result and
                ' not the earlier rows too.
                dt.Clear()
                With dad
                    .SelectCommand = New SqlCommand
                    .SelectCommand.Connection = objConn
                    .SelectCommand.CommandText = strCmd
                    .SelectCommand.Parameters.AddWithValue("@Code", pProdNumber)
                    .Fill(dt)
                End With
                With dt
                    ' Free units are allocated the same way at discount 100, and PStrOffer is
                    ' decreased as they are used.
                    For iii = 0 To .Rows.Count - 1
                        If PStrOffer <= .Rows(iii)("Qty") Then
                            InsertNewRowToBillDetailsTemp(dt.Rows(iii), PStrOffer, 100)
                            Exit For
                        ElseIf PStrOffer > .Rows(iii)("Qty") Then
                            InsertNewRowToBillDetailsTemp(dt.Rows(iii), .Rows(iii)("Qty"), 100)
                            PStrOffer = PStrOffer - .Rows(iii)("Qty")
                        End If
                    Next
                End With

                FillgrdDetails("BillDetailsTemp", blnIsCreditNote)
                CalculateTotals(False)
            Else : MsgBox("Quantity Not Exist in Stock", MsgBoxStyle.Information, "Attention")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both radio buttons. CheckedChanged fires for the one being unchecked and the one
    ''' being checked, so a switch runs this twice. In edit mode it focuses the Description cell of
    ''' the grid's last row.
    ''' </summary>
    Private Sub RbtnSale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnReturn.CheckedChanged, RbtnSale.CheckedChanged
        If Me.btnNew.Text = "&Save" Or Me.btnModify.Text = "&Save" Then
            With Me.grdDetails
                .Focus()
                .Rows(.RowCount - 1).Cells("Description").Selected = True
            End With
        End If
    End Sub

    Private Sub btnAddClient_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddClient.MouseEnter
        ' Static keeps a single ToolTip for every call. When the client is not 1, the organisation
        ' number is 0 and ClientWithOrg is False, no text is set, so the previous tooltip stays.
        Static MyToolTip As New ToolTip()
        If Me.txtClientNo.Text = 1 Then
            MyToolTip.SetToolTip(Me.btnAddClient, "Edit Client Name")
        Else
            If Me.txtOrgNo.Text = 0 Then
                If ClientWithOrg Then MyToolTip.SetToolTip(Me.btnAddClient, "Change to Organization Account")
            Else : MyToolTip.SetToolTip(Me.btnAddClient, "Change to Client Account")
            End If
        End If
    End Sub
End Class

' Builds the purchase screen's starting state and moves between saved purchases. On load,
' single-character flags read from the configuration and security strings decide which controls
' are shown or enabled, and the lookup combos are filled. Then the number and year of every
' purchase header are loaded into a DataView, which is navigated through a CurrencyManager.
' ShowPosition is the hub: it copies the current number and year into txtComNo and txtComYear, and
' every header, detail and count query reads those two text boxes. It then loads the expenses, the
' header and the item lines, in that order. FindPurchase moves that position to a given purchase,
' but only outside edit mode.
Imports System.Data.DataRow
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Drawing.Color
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports MultiLibrary

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

#Region " Declaration "
    ''' <summary>
    ''' Order matters here: the combos are filled before the first ShowPosition so its SelectedValue
    ''' assignments can match items, and FillComTitle must run before the position is set because it
    ''' creates DVP and objCurrencyManagerP.
    ''' </summary>
    Private Sub Purchase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MPurch})
        MainMenu.MPurch.ForeColor = Color.Blue

        ' Either config character 100 or security character 81 set to 1 shows the expenses group;
        ' the later blocks for config 105 and pBelbeNor can hide it again, so these blocks must
        ' stay in this order.
        If AlvetraClass.pCurrentConfig.Substring(100, 1) = 1 Then
            GrBxItemExpenses.Visible = True
        End If

        If AlvetraClass.pCurrentSecurity.Substring(81, 1) = 1 Then
            GrBxItemExpenses.Visible = True
        End If


        ' Location types 1 and 2 hide the new, modify and delete buttons outright rather than
        ' disabling them.
        If (AlvetraClass.pLocType = 1 Or AlvetraClass.pLocType = 2) Then
            btnNew.Visible = False
            btnModify.Visible = False
            btnDelete.Visible = False
        End If

        If AlvetraClass.pCurrentConfig.Substring(34, 1) = 0 Then
            btnBarcode.Visible = False
            btnBasket.Visible = False
        End If

        AlvetraClass.FillCboCurrency(cboComCurrency, False)
        FillCboComPayType()
        FillCboComLimit()
        FillComTitle()

        ' Moves to the last row of the ComYear, ComNo ordering that FillComTitle loads, so the
        ' screen opens on the newest purchase.
        objCurrencyManagerP.Position = objCurrencyManagerP.Count - 1
        ShowPosition()
        DrawGrid()

        If AlvetraClass.pCurrentConfig.Substring(0, 1) = 0 Then
            lblCurrency.Visible = False
            lblRate.Visible = False
            cboComCurrency.Visible = False
            txtRate.Visible = False
            lblLL3.Visible = False
        End If

        If AlvetraClass.pCurrentConfig.Substring(4, 1) = 0 Then
            lblTotal.Visible = False
            lblTotalVAT.Visible = False
            lblLL1.Visible = False
            lblLL2.Visible = False
            txtTotal.Visible = False
            txtTotalVAT.Visible = False
            lblTotalTTC.Text = "Total:"
            ' With the pre-VAT totals hidden, the remaining TTC label gets the generic caption and
            ' is shifted 30 pixels right to fill the gap.
            lblTotalTTC.Location = New Point(lblTotalTTC.Location.X + 30, lblTotalTTC.Location.Y)
        End If

        If AlvetraClass.pCurrentConfig.Substring(19, 1) = 0 Then
            ckBxPutAway.Visible = False
        End If

        If AlvetraClass.pCurrentConfig.Substring(16, 1) = 0 Then
            txtTotOffers.Visible = False
            lblTotOffers.Visible = False
        End If

        If AlvetraClass.pCurrentConfig.Substring(15, 1) = 1 Then 'facturi from UE
            GrpBxType.Visible = True
        End If

        If AlvetraClass.pUserAdmin = True Then
            btnRenumbering.Visible = True
            btnSaveAsJournal.Visible = True
            btnSaveAllAsJournal.Visible = True
        End If

        If AlvetraClass.pCurrentConfig.Substring(106, 1) = 1 Then
            lblTitle.Text = "      Qty In"
        End If

        If AlvetraClass.pCurrentConfig.Substring(26, 1) = 0 Then
            btnMissingZone.Visible = False
        Else
            btnMissingZone.Visible = True
        End If

        ' Config character 105 set to 1 hides every money field and button, overriding anything
        ' the earlier blocks made visible.
        If AlvetraClass.pCurrentConfig.Substring(105, 1) = 1 Then
            btnChangeTotals.Visible = False
            lblGlobalDisc.Visible = False
            nupGlobalDisc.Visible = False
            lblPercent1.Visible = False
            lblTotal.Visible = False
            txtTotal.Visible = False
            lblLL1.Visible = False
            lblLL2.Visible = False
            lblLL3.Visible = False
            lblTotalVAT.Visible = False
            txtTotalVAT.Visible = False
            lblTotalTTC.Visible = False
            txtTotalTTC.Visible = False
            lblTotSale.Visible = False
            txtTotalSale.Visible = False
            lblRound.Visible = False
            txtRoundValue.Visible = False
            lblProfitPer.Visible = False
            nupProfitPer.Visible = False
            lblProfitPercent2.Visible = False
            lblProfit.Visible = False
            txtProfit.Visible = False
            btnTurnover.Visible = False
            GrBxItemExpenses.Visible = False
            btnPrint.Visible = False
        End If

        If AlvetraClass.pBelbeNor = True Then
            GrBxItemExpenses.Visible = False
            lblProfit.Visible = False
            txtProfit.Visible = False
            lblRound.Visible = False
            txtRoundValue.Visible = False
            lblProfitPer.Visible = False
            lblProfitPercent2.Visible = False
            nupProfitPer.Visible = False
            btnRemarks.Visible = False
            btnPayTerms.Visible = False
            btnTurnover.Visible = False
        End If

        ' These run after the first ShowPosition, which may have enabled the buttons from security
        ' characters 30, 10 and 11; here characters 31, 13 and 14 can disable them again, although
        ' a later ShowPosition re-enables them.
        If AlvetraClass.pCurrentSecurity.Substring(31, 1) = 0 Then btnNew.Enabled = False
        If AlvetraClass.pCurrentSecurity.Substring(13, 1) = 0 Then btnModify.Enabled = False
        If AlvetraClass.pCurrentSecurity.Substring(14, 1) = 0 Then btnDelete.Enabled = False

        ' Set only after every control, combo and the first record have been prepared.
        pFormFinishLoading = True
    End Sub
    ''' <summary>
    ''' Reloads the number and year of all headers. DTNoYear is cleared first so that repeated calls
    ''' do not duplicate rows; a SqlException is only shown, and the code then continues with
    ''' whatever rows the table holds.
    ''' </summary>
    Private Sub FillComTitle()
        Dim DA As New SqlDataAdapter
        DTNoYear.Clear()
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT ComNo, ComYear FROM ComTitle ORDER BY ComYear, ComNo "
            End With
            Try
                .Fill(DTNoYear)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' A fresh view on every call, so a Sort set earlier by FindPurchase does not carry over;
        ' the CurrencyManager comes from the form's BindingContext for this view.
        DVP = New DataView(DTNoYear)
        objCurrencyManagerP = CType(Me.BindingContext(DVP), CurrencyManager)
        ' With no purchases at all, editing and header inputs are disabled and the items option is
        ' selected; btnNew is left as it was so a first purchase can still be created.
        If DTNoYear.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            EnableButtons()
            btnSuppliersList.Enabled = False
            cboComCurrency.Enabled = False
            txtComDate.Enabled = False
            nupGlobalDisc.Enabled = False
            grdItemDetails.DataSource = Nothing
            btnChangeTotals.Visible = False
            PnlShipp.Visible = False
            GrBxItemExpenses.Enabled = False
            rBtnItems.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Reads one header for the number and year in the text boxes. Left joins keep the header when
    ''' its supplier or employee row is missing. If opening or executing fails, the connection is
    ''' closed and the controls keep the previous record's values.
    ''' </summary>
    Private Sub FillComTitleData()

        Dim DR As SqlDataReader
        Dim Cmd1 As New SqlCommand
        With Cmd1
            .Connection = AlvetraClass.objConn
            .CommandText = "SELECT b.SupName, a.SupNo, a.ComRef, a.ComDate, " & _
                "a.ComCurrency, a.ComLowRate, a.ComPay, " & _
                "       a.ComLimit, a.ComTotalTtc, a.ComTotalWithVat, a.ComTotalVat, a.ComTotal, " & _
                "a.ComGlobalDisc, " & _
                "       a.ComType, a.ComExpTotInv, a.ComExpShipping, a.ComExpTravel, a.ComExpVat, a.ComTotalSale, " & _
                "COALESCE(b.TypeNo,0) AS TypeNo, c.EmpName " & _
                "FROM ComTitle a LEFT OUTER JOIN Suppliers b ON a.SupNo = b.SupNo " & _
                "                LEFT OUTER JOIN Employees c ON a.EmpNo = c.EmpNo" & _
                " WHERE ComNo = @ComNo AND ComYear = @ComYear "

            .Parameters.AddWithValue("@ComNo", txtComNo.Text)
            .Parameters.AddWithValue("@ComYear", txtComYear.Text)
            Try
                AlvetraClass.objConn.Open()
                DR = .ExecuteReader
            Catch SQLexc As SqlException
                MsgBox(SQLexc.Message)
                AlvetraClass.objConn.Close()
                Exit Sub
            End Try
        End With

        Try
        If DR.Read Then
            lblEmpName.Text = "User: " & DR.Item("EmpName")

            ' ToString turns a missing supplier name into an empty string; the other columns are
            ' assigned directly.
            txtSupName.Text = DR.Item("SupName").ToString
            txtSupNoHiden.Text = DR.Item("SupNo")
            txtReference.Text = DR.Item("ComRef")
            txtComDate.Value = DR.Item("ComDate")

            ' Only matches an item because Purchase_Load filled this combo before the first
            ' ShowPosition.
            cboComCurrency.SelectedValue = DR.Item("ComCurrency")

            txtRate.Text = DR.Item("ComLowRate")
            cboPayType.SelectedValue = DR.Item("ComPay")
            cboComLimit.SelectedValue = DR.Item("ComLimit")
            ' The "n2" format gives two decimals with group separators; for example 1234.5 shows
            ' as 1,234.50 under an en-US culture.
            txtTotalTTC.Text = CDec(DR.Item("ComTotalTtc")).ToString("n2")
            txtTotalWithVat.Text = CDec(DR.Item("ComTotalWithVat")).ToString("n2")
            txtTotalVAT.Text = CDec(DR.Item("ComTotalVat")).ToString("n2")
            txtTotal.Text = CDec(DR.Item("ComTotal")).ToString("n2")
            nupGlobalDisc.Value = CDec(DR.Item("ComGlobalDisc"))

            txtTotalSale.Text = CDec(DR.Item("ComTotalSale")).ToString("n2")
            ' ComType 0 marks a local purchase and 1 a foreign one with the shipping panel shown;
            ' any other value leaves the radio buttons as they were. FillgrdComDetails later reads
            ' RbtnForeign, so this must run first.
            If DR.Item("ComType") = 0 Then
                RbtnLocal.Checked = True
                PnlShipp.Visible = False
            ElseIf DR.Item("ComType") = 1 Then
                RbtnForeign.Checked = True
                PnlShipp.Visible = True
            End If

            txtTotInvoice.Text = DR.Item("ComExpTotInv")
            txtShipping.Text = DR.Item("ComExpShipping")
            txtTravel.Text = DR.Item("ComExpTravel")
            txtVAT.Text = DR.Item("ComExpVat")

            ' TypeNo is coalesced to 0 in the query, so a header without a matching supplier
            ' selects the suppliers option.
            If DR.Item("TypeNo") = 0 Then
                rbtnSuppliers.Checked = True
            ElseIf DR.Item("TypeNo") = 1 Then
                rbtnWorkers.Checked = True
            ElseIf DR.Item("TypeNo") = 2 Then
                rbtnContractors.Checked = True
            End If

        End If
        Finally
            ' Reached even if a cast above throws, so the reader and the shared connection are
            ' always released.
            DR.Close()
            AlvetraClass.objConn.Close()
        End Try
        ' Copied after SelectedValue has changed, so all three currency labels show the loaded
        ' purchase's currency.
        lblLL1.Text = cboComCurrency.Text
        lblLL2.Text = cboComCurrency.Text
        lblLL3.Text = cboComCurrency.Text

    End Sub
    ''' <summary>
    ''' Loads the saved lines into DT1, the table shared with FillgrdComDetailsTemp and bound to the
    ''' grid. It then counts distinct products and sums the quantities.
    ''' </summary>
    Private Sub FillgrdComDetails()

        Dim strInit As String = "Cost"
        If RbtnForeign.Checked Then
            strInit = "Initial"
        End If

        Dim pQuantity As String = ""
        ' Config character 87 keeps fractional quantities; otherwise CONVERT to int truncates them
        ' for display, e.g. 2.75 shows as 2. Net Total still multiplies the unconverted Quantity.
        If AlvetraClass.pCurrentConfig.Substring(87, 1) = 1 Then
            pQuantity = "a.Quantity"
        Else
            pQuantity = "CONVERT(int,a.Quantity)"
        End If

        DT1.Clear()
        ' DA1 is a shared adapter whose SelectCommand is replaced on every call.
        With DA1
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' Net Total is price times quantity less the line discount, using Initial for
                ' foreign and Cost for local purchases; for example Cost 20, Qty 5 and Disc% 10
                ' give 100/100*90 = 90. VAT and CDiscount are not applied.
                .CommandText = "Select a.ProdNumber As Code, b.ProdName As Description, a.ProdNote AS Note, " & _
                    pQuantity & " As Qty, VolNo , a.Offer, " & _
                    "       ExpDate As Expiry, Initial AS Initial, a.Cost AS Cost, a.Discount As 'Disc%', a.CDiscount As 'CDisc%', " & _
                    "       (a.Discount - a.CDiscount) AS 'Charge', a.VAT AS VAT, a.Sale,        (a.Sale * ((a.VAT) / 100 +1)) AS TTC, " & _
                    "a.SaleCurr, a.Siz, a.Col, a.WareNo, " & _
                    "       ((a." & strInit & " * Quantity)/100*(100-a.Discount)) As 'Net Total', a.Id " & _
                    "FROM ComDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                                       "WHERE a.ComNo = @ComNo AND a.ComYear = @ComYear "

                .Parameters.AddWithValue("@ComNo", txtComNo.Text)
                .Parameters.AddWithValue("@ComYear", txtComYear.Text)
            End With
            Try
                .Fill(DT1)
            Catch SQLExc As SqlException
                MsgBox(SQLExc.Message)
            End Try
        End With

        grdItemDetails.DataSource = DT1

        Dim Cmd3 As New SqlCommand
        With Cmd3
            .Connection = AlvetraClass.objConn
            ' Grouping gives one row per product and ROW_NUMBER numbers those rows, so the top
            ' value in descending order equals the distinct product count; lines A, A, B give rows
            ' 1 and 2, which returns 2.
            .CommandText = "SELECT TOP (1) ROW_NUMBER() OVER (ORDER BY ProdNumber) AS R " & _
                           "FROM ComDetails " & _
                           "WHERE ComNo = @ComNo And ComYear = @ComYear " & _
                           "GROUP BY ProdNumber " & _
                           "ORDER BY R DESC "
            .Parameters.AddWithValue("@ComNo", txtComNo.Text)
            .Parameters.AddWithValue("@ComYear", txtComYear.Text)
            Dim intCounter As Integer
            Try
                AlvetraClass.objConn.Open()
                ' With no lines there is no row, ExecuteScalar returns Nothing, and the conversion
                ' leaves the counter at 0.
                intCounter = .ExecuteScalar
            Catch SQLexc As SqlException
                MsgBox(SQLexc.Message)
            End Try
            AlvetraClass.objConn.Close()
            txtTotItems.Text = intCounter
        End With

        ' Each Qty is added numerically to the text box's current value, starting from 0; only
        ' lines whose Offer is "1" also add to the offers total.
        txtTotQty.Text = 0
        txtTotOffers.Text = 0
        For intX As Integer = 0 To DT1.Rows.Count - 1
            txtTotQty.Text += DT1.Rows(intX)("Qty")
            If DT1.Rows(intX)("Offer") = "1" Then
                txtTotOffers.Text += DT1.Rows(intX)("Qty")
            End If
        Next
        lblAttention.Visible = False
    End Sub
    ''' <summary>
    ''' Same columns as the saved lines, but read from the temporary table. The rows are limited to
    ''' this workstation's name, so stations editing at the same time stay separate. Lines whose
    ''' product is no longer in Stock are dropped, and no item count or totals are recomputed.
    ''' </summary>
    Private Sub FillgrdComDetailsTemp()
        Dim pQuantity As String = ""
        If AlvetraClass.pCurrentConfig.Substring(87, 1) = 1 Then
            pQuantity = "a.Quantity"
        Else
            pQuantity = "CONVERT(int,a.Quantity)"
        End If
        DT1.Clear()
        With DA1
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "Select a.ProdNumber As Code, b.ProdName As Description, a.ProdNote AS Note, " & _
                         pQuantity & " As Qty, VolNo ,a.Offer, " & _
                         "       ExpDate As Expiry, Initial AS Initial, a.Cost AS Cost, a.Discount As 'Disc%', a.CDiscount As 'CDisc%', " & _
                         "       (a.Discount - a.CDiscount) AS 'Charge', a.VAT AS VAT, a.Sale, (a.Sale * ((a.VAT) / 100 +1)) AS TTC, " & _
                         "       a.SaleCurr, a.Siz, a.Col,  a.WareNo, " & _
                         "       ((a." & IIf(RbtnForeign.Checked, "Initial", "Cost") & " * Quantity)/100*(100-a.Discount)) As 'Net Total', a.Id " & _
                         "FROM   ComDetailsTemp a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                         "WHERE  b.ProdNumber IS NOT NULL AND StationId = @StationId AND a.ComNo = @ComNo AND a.ComYear = @ComYear "

                With .Parameters
                    .AddWithValue("@StationId", AlvetraClass.PcName)
                    .AddWithValue("@ComNo", txtComNo.Text)
                    .AddWithValue("@ComYear", txtComYear.Text)
                End With
            End With
            Try
                .Fill(DT1)
            Catch SQLExc As SqlException
                MsgBox(SQLExc.Message)
            End Try
        End With
        grdItemDetails.DataSource = DT1
    End Sub
    Private Sub CheckExpiryDate()
        ' And binds tighter than Or, so the empty-grid test applies only to the modify case; the
        ' new case only needs the save caption.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" And Not grdItemDetails.RowCount = 0 Then
            lblExpdate.Text = ""
            Try
                If grdItemDetails("Expiry", grdItemDetails.SelectedCells.Item(0).RowIndex).Value Is System.DBNull.Value Then
                Else
                    Dim pExpDate As Date = grdItemDetails("Expiry", grdItemDetails.SelectedCells.Item(0).RowIndex).Value
                    ' DateDiff counts month boundaries crossed, so from January 31 to February 1
                    ' it gives 1 month, not 0.
                    Dim pNumOfMonths As Long = DateDiff(DateInterval.Month, Now, pExpDate)
                    If pNumOfMonths <= 0 Then
                        lblExpdate.Visible = True
                        lblExpdate.Text = "Attention this item expired"
                        AlvetraClass.MessageBeep(1)
                    ElseIf pNumOfMonths <= CDbl(AlvetraClass.pCurrentConfig.Substring(3, 1)) Then
                        lblExpdate.Visible = True
                        lblExpdate.Text = "Attention this item will expired in " & pNumOfMonths & " Months!"
                        AlvetraClass.MessageBeep(1)
                    Else
                        lblExpdate.Visible = False
                    End If
                End If
            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fills the payment-type combo with PayNo values and PayName captions; there is no error
    ''' handling, so a query failure propagates to the caller.
    ''' </summary>
    Private Sub FillCboComPayType()
        Dim DA As New SqlDataAdapter("SELECT PayNo, PayName FROM ComPay ", AlvetraClass.objConn)
        Dim DT = New System.Data.DataTable
        DA.Fill(DT)
        With cboPayType
            .DataSource = DT
            .DisplayMember = "PayName"
            .ValueMember = "PayNo"
        End With
    End Sub
    Private Sub FillCboComLimit()
        Dim DA As New SqlDataAdapter("SELECT LimitNo, LimitName FROM ComLimit ", AlvetraClass.objConn)
        Dim DT = New System.Data.DataTable
        DA.Fill(DT)
        With cboComLimit
            .DataSource = DT
            .DisplayMember = "LimitName"
            .ValueMember = "LimitNo"
        End With
    End Sub
    ''' <summary>
    ''' Does nothing to the data view; it only reflects the current position. For an empty view it
    ''' falls back to number 0 and year 2000, which match no header. The header is loaded before the
    ''' detail lines because Net Total depends on the foreign/local choice set there.
    ''' </summary>
    Private Sub ShowPosition()
        If DVP.Count = 0 Then
            txtComNo.Text = "0"
            txtComYear.Text = "2000"
        Else
            txtComNo.Text = DVP.Item(Me.BindingContext(DVP).Position).Row("ComNo")
            txtComYear.Text = DVP.Item(Me.BindingContext(DVP).Position).Row("ComYear")
        End If
        ' Position is zero-based, so index 4 of 10 rows reads "5 of 10".
        txtRecordPosition.Text = (objCurrencyManagerP.Position + 1) & " of " & objCurrencyManagerP.Count
        FillGrdExpensesDetails()
        FillComTitleData()                 ' fill data four comTitle table

        FillgrdComDetails()                ' fill comDetails
        ' A purchase with no item lines opens on the expenses option instead.
        If grdItemDetails.RowCount = 0 Then
            rBtnExpenses.Checked = True
        Else
            rBtnItems.Checked = True
        End If

        ' Purchases dated on or before the lock date cannot be created from, modified or deleted,
        ' whatever the user's rights; otherwise security characters 30, 10 and 11 re-enable the
        ' buttons.
        If txtComDate.Value.Date <= AlvetraClass.pLockDate Then
            btnNew.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            If AlvetraClass.pCurrentSecurity.Substring(30, 1) = 1 Then
                btnNew.Enabled = True
            End If
            If AlvetraClass.pCurrentSecurity.Substring(10, 1) = 1 Then
                btnModify.Enabled = True
            End If
            If AlvetraClass.pCurrentSecurity.Substring(11, 1) = 1 Then
                btnDelete.Enabled = True
            End If
        End If
        ' Both counters are reset for each newly shown purchase.
        CountToModify = 0
        dblComTotalTTC = 0
    End Sub
    Public Sub FindPurchase(ByVal pPurchNo As Integer, ByVal pPurchYear As Integer)
        ' Navigation is allowed only while both buttons show their default captions, that is,
        ' outside edit mode; a zero number or year is ignored.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pPurchNo = 0 Or pPurchYear = 0 Then Exit Sub
            ' Find needs the view sorted on the searched columns, and the key array must follow
            ' that same year-then-number order; Find returns -1 when there is no match.
            DVP.Sort = "ComYear, ComNo"
            objCurrencyManagerP.Position = DVP.Find(New Object() {pPurchYear, pPurchNo})
            ShowPosition()
        End If
    End Sub

#End Region
End Class

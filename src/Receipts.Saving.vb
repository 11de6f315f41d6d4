' Saves a receipt from this form: it switches the form between an entry state and a browsing
' state, builds the settlement rows held in DTRecSettl, and writes them to the database.
' SaveReceiptNewModify tops up DTRecSettl with paid, cash and discount rows so the settlement
' covers txtTotal times txtRate, using FCashAmount and RestAmountToPay to measure what is already
' covered. InsertDataToSettl writes each settlement row to RecSettl, adding a Checks row first for
' type 5, and InsertDataToDetails writes paid invoice lines from grdRecDetails to RecDetails. Both
' key their rows by txtInvNo and txtInvYear and share objConn, opening and closing it themselves;
' rows appended by SaveReceiptNewModify reach RecSettl only if it runs before InsertDataToSettl.
Imports System.Data.SqlClient
Imports System.Data
Imports Microsoft.VisualBasic.FileIO

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports MultiLibrary.AlvetraClass
Partial Public Class Receipts
    Inherits System.Windows.Forms.Form

#Region "Procedures"

    ''' <summary>
    ''' Puts the form into entry mode: navigation, delete and print are disabled, the entry
    ''' controls, settlement panel and down-payment box become usable, and the settlement fields are
    ''' reset to zero amounts and a rate of 1.00.
    ''' </summary>
    Private Sub EnableButtons()
        btnDelete.Enabled = False
        btnPrint.Enabled = False
        btnViewList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False

        btnClientsList.Enabled = True
        txtRecDate.Enabled = True
        cboCurrency.Enabled = True
        btnPaidAll.Enabled = True
        btnPaidNothing.Enabled = True
        btnSettlement.Enabled = True
        nupGlobalDisc.Enabled = True
        btnViewSale.Enabled = True
        txtReference.ReadOnly = False
        txtClientName2.ReadOnly = False
        btnUnpaidINV.Visible = False
        btnSalesMan.Enabled = True

        txtNote.ReadOnly = False
        txtAmountCloseto.ReadOnly = False
        lblTotalRest.Visible = True
        txtTotalRest.Visible = True
        lblRestLL.Visible = True

        txtRetUS.ReadOnly = False
        txtRetLL.ReadOnly = False
        txtSettRate.ReadOnly = False
        txtSettLL.ReadOnly = False
        txtSettUS.ReadOnly = False

        txtRetUS.Text = "0.00"
        txtRetLL.Text = "0.00"
        txtSettRate.Text = "1.00"
        txtRetRate.Text = "1.00"
        txtSettLL.Text = "0.00"
        txtSettUS.Text = "0.00"
        PanelSett.Visible = True

        ' Selects the second item of each settlement currency list; if a list has fewer than two
        ' items the exception is swallowed and the selection stays as it was.
        Try
            cboSettCurr.SelectedIndex = 1
            cboRetCurr.SelectedIndex = 1
        Catch ex As Exception

        End Try


        grBxDownPayment.Visible = True

        ' Each position of pCurrentConfig holds a flag character compared to 0 through implicit
        ' conversion, and a "0" hides the matching button. Buttons are only ever hidden here,
        ' never made visible, so one hidden once stays hidden on later calls. Substring throws if
        ' the string is shorter than 33 characters.
        If pCurrentConfig.Substring(20, 1) = 0 Then
            btnPayPoints.Visible = False
        End If
        If pCurrentConfig.Substring(21, 1) = 0 Then
            btnPayGift.Visible = False
        End If
        If pCurrentConfig.Substring(22, 1) = 0 Then
            btnCash.Visible = False
        End If
        If pCurrentConfig.Substring(23, 1) = 0 Then
            btnCheck.Visible = False
        End If
        If pCurrentConfig.Substring(24, 1) = 0 Then
            btnCCD.Visible = False
        End If

        If pCurrentConfig.Substring(32, 1) = 0 Then
            btndiscount.Visible = False
        End If

        ' A "0" at position 0 hides the rate, second-amount and currency-choice controls for both
        ' settlement and return, leaving txtSettLL and txtRetLL as the visible amount boxes.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            lblSettLL.Visible = False
            lblRetLL.Visible = False
            lblSettAnd1.Visible = False
            lblSettAnd2.Visible = False
            lblSettRate1.Visible = False
            lblSettRate2.Visible = False
            txtSettUS.Visible = False
            txtRetUS.Visible = False
            txtSettRate.Visible = False
            txtRetRate.Visible = False
            cboSettCurr.Visible = False
            cboRetCurr.Visible = False
        End If


        btnRemarks.Visible = False

    End Sub

    ''' <summary>
    ''' Returns the form to browsing mode, the reverse of EnableButtons, with the settlement fields
    ''' reset to the same defaults and the panel hidden. A "0" in pCurrentSecurity at position 25 or
    ''' 26 disables modify or delete; otherwise btnDelete stays enabled and btnModify keeps whatever
    ''' state it had.
    ''' </summary>
    Private Sub DisableButtons()

        btnDelete.Enabled = True
        btnPrint.Enabled = True
        btnViewList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True

        btnClientsList.Enabled = False
        txtRecDate.Enabled = False
        cboCurrency.Enabled = False
        btnPaidAll.Enabled = False
        btnPaidNothing.Enabled = False

        If pCurrentSecurity.Substring(25, 1) = 0 Then
            btnModify.Enabled = False
        End If
        If pCurrentSecurity.Substring(26, 1) = 0 Then
            btnDelete.Enabled = False
        End If

        nupGlobalDisc.Enabled = False
        btnViewSale.Enabled = False
        btnSettlement.Enabled = False


        txtReference.ReadOnly = True
        txtClientName2.ReadOnly = True
        btnUnpaidINV.Visible = False
        btnSalesMan.Enabled = False

        txtNote.ReadOnly = True
        txtAmountCloseto.ReadOnly = True
        lblTotalRest.Visible = False
        txtTotalRest.Visible = False
        lblRestLL.Visible = False

        txtRetUS.ReadOnly = True
        txtRetLL.ReadOnly = True
        txtSettRate.ReadOnly = True
        txtSettLL.ReadOnly = True
        txtSettUS.ReadOnly = True

        txtRetUS.Text = "0.00"
        txtRetLL.Text = "0.00"
        txtSettRate.Text = "1.00"
        txtRetRate.Text = "1.00"
        txtSettLL.Text = "0.00"
        txtSettUS.Text = "0.00"
        PanelSett.Visible = False

        grBxDownPayment.Visible = False
        btnRemarks.Visible = True
    End Sub

    ''' <summary>
    ''' Writes every DTRecSettl row to RecSettl under the receipt number and year in txtInvNo and
    ''' txtInvYear. Type 5 rows first get a new id from FillCheckAutoNbr and an incoming Checks row,
    ''' and that id is stored with the RecSettl row; every other row stores CheckId 0. The
    ''' connection is opened and closed around each statement.
    ''' </summary>
    Private Sub InsertDataToSettl()
        Dim sqlCmd = New SqlClient.SqlCommand
        Dim intCheckId, i As Integer

        With sqlCmd
            .Connection = objConn
            For i = 0 To DTRecSettl.Rows.Count - 1
                ' Reset on each pass so a check id from an earlier row never carries over to a
                ' non-check row.
                intCheckId = 0
                If DTRecSettl.Rows(i).Item("Type").ToString = 5 Then
                    intCheckId = FillCheckAutoNbr()

                    .CommandText = "INSERT INTO Checks " & _
                                    "(CheckId, InOut, AccNo, BankNo, ToOrder, BankName, CheckNo, CheckDate, CheckDateValue, CheckDateSent, Amount, Currency, CheckReturn, WareNo) " & _
                                    "VALUES (@CheckId, @InOut, NULL, NULL, @ToOrder, @BankName, @CheckNo, @CheckDate, NULL, NULL, @Amount, @Currency, 0, @WareNo); "

                    With .Parameters
                        .Clear()
                        .AddWithValue("@CheckId", intCheckId)
                        .AddWithValue("@InOut", "In")
                        .AddWithValue("@ToOrder", DTRecSettl.Rows(i).Item("ToOrder"))
                        .AddWithValue("@BankName", DTRecSettl.Rows(i).Item("BankName"))
                        .AddWithValue("@CheckNo", DTRecSettl.Rows(i).Item("CheckNo"))
                        .AddWithValue("@CheckDate", DTRecSettl.Rows(i).Item("CheckDate"))
                        .AddWithValue("@Amount", DTRecSettl.Rows(i).Item("Amount"))
                        .AddWithValue("@Currency", DTRecSettl.Rows(i).Item("CurrNo"))
                        ' The warehouse number comes from the first row of pDTConfig, not from the
                        ' settlement row.
                        .AddWithValue("@WareNo", pDTConfig.Rows(0).Item("WareNo"))
                    End With

                    Try
                        objConn.Open()
                        .ExecuteNonQuery()

                    Catch ex As SqlException
                        ' A SQL error is shown and passed on to the caller, so no RecSettl row is
                        ' written with this CheckId.
                        MessageBox.Show(ex.Message & "Error 3,1")
                        objConn.Close()
                        Throw
                    End Try
                    objConn.Close()

                End If

                .CommandText = "INSERT INTO RecSettl " & _
                "(RecNo, RecYear, Type, Amount, CurrNo, Rate, CheckId, CardNo) " & _
                "VALUES (@RecNo, @RecYear, @Type, @Amount, @CurrNo, @Rate, @CheckId, @CardNo); "

                With .Parameters
                    .Clear()
                    .AddWithValue("@RecNo", txtInvNo.Text)
                    .AddWithValue("@RecYear", txtInvYear.Text)
                    .AddWithValue("@Type", DTRecSettl.Rows(i).Item("Type"))
                    .AddWithValue("@Amount", DTRecSettl.Rows(i).Item("Amount"))
                    .AddWithValue("@CurrNo", DTRecSettl.Rows(i).Item("CurrNo"))
                    .AddWithValue("@Rate", DTRecSettl.Rows(i).Item("Rate"))
                    .AddWithValue("@CheckId", intCheckId)
                    .AddWithValue("@CardNo", DTRecSettl.Rows(i).Item("CardNo"))
                End With


                ' A failure here is only shown: the loop continues with the next row and nothing
                ' reaches the caller, unlike the Checks insert above.
                Try
                    objConn.Open()
                    .ExecuteNonQuery()

                Catch ex As SqlException
                    MessageBox.Show(ex.Message & "Error 3")
                End Try
                objConn.Close()


            Next


        End With
    End Sub

    ''' <summary>
    ''' Writes invoice lines to RecDetails only when the invoices option is selected and only for
    ''' grid rows whose Paid cell is nonzero. The connection stays open for the whole loop; a SQL
    ''' error shows the message, closes it and rethrows, so later rows are not written.
    ''' </summary>
    Private Sub InsertDataToDetails()

        If rBtnInvoices.Checked = True Then
            Dim sqlCmd = New SqlClient.SqlCommand
            Dim i As Integer

            With sqlCmd
                .Connection = objConn
                objConn.Open()
                For i = 0 To grdRecDetails.RowCount - 1
                    If grdRecDetails.Item("Paid", i).Value <> 0 Then
                        .CommandText = "INSERT INTO RecDetails       " & _
                                        "(RecNo, RecYear, BillNo, BillYear, BillDate, BillTotal, BillPaid, BillCurrency, LowRate, BillType) " & _
                                        "VALUES(@RecNo, @RecYear, @BillNo, @BillYear, @BillDate, @BillTotal, @BillPaid, @BillCurrency, @LowRate, @BillType) "

                        With .Parameters
                            .Clear()
                            .AddWithValue("@RecNo", txtInvNo.Text)
                            .AddWithValue("@RecYear", txtInvYear.Text)
                            .AddWithValue("@BillNo", grdRecDetails.Rows(i).Cells("BillNo").Value)
                            .AddWithValue("@BillYear", grdRecDetails.Rows(i).Cells("BillYear").Value)
                            .AddWithValue("@BillDate", grdRecDetails.Rows(i).Cells("Date").Value)
                            .AddWithValue("@BillTotal", grdRecDetails.Rows(i).Cells("Amount").Value)
                            .AddWithValue("@BillPaid", grdRecDetails.Rows(i).Cells("Paid").Value)
                            .AddWithValue("@BillCurrency", grdRecDetails.Rows(i).Cells("CurrNo").Value)
                            .AddWithValue("@LowRate", grdRecDetails.Rows(i).Cells("LowRate").Value)
                            .AddWithValue("@BillType", grdRecDetails.Rows(i).Cells("BillType").Value)
                        End With

                        Try
                            .ExecuteNonQuery()

                        Catch ex As SqlException
                            MessageBox.Show(ex.Message)
                            objConn.Close()
                            Throw
                        End Try
                    End If
                Next
                objConn.Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Appends one row to DTRecSettl by column position, so the argument order must match the
    ''' table's column order. Amount and rate are stored as "n2" text, e.g. 1234.567 becomes
    ''' "1,234.57" under comma grouping; callers pass strings such as "0" and "1.00" for numeric
    ''' parameters and rely on implicit conversion.
    ''' </summary>
    Sub SettlAddRow(ByVal sType As String, _
    ByVal sTypeNo As Integer, _
    ByVal sAmount As Decimal, _
    ByVal sCurrSymb As String, _
    ByVal sCurrNo As Integer, _
    ByVal sRate As Decimal, _
    ByVal sCheckId As Integer, _
    ByVal sCardNo As Integer, _
    ByVal sCheckNo As String, _
    ByVal sCheckDate As Date, _
    ByVal sToOrder As String, _
    ByVal sBankName As String)
        Dim objRow As DataRow

        objRow = DTRecSettl.NewRow()
        objRow.Item(0) = sType
        objRow.Item(1) = sTypeNo
        objRow.Item(2) = sAmount.ToString("n2")
        objRow.Item(3) = sCurrSymb
        objRow.Item(4) = sCurrNo
        objRow.Item(5) = sRate.ToString("n2")
        objRow.Item(6) = sCheckId
        objRow.Item(7) = sCardNo
        objRow.Item(8) = sCheckNo
        objRow.Item(9) = sCheckDate
        objRow.Item(10) = sToOrder
        objRow.Item(11) = sBankName
        DTRecSettl.Rows.Add(objRow)

    End Sub

    ''' <summary>
    ''' Converts each DTRecSettl row into the current currency as Amount times Rate divided by
    ''' CurrentRate; e.g. Amount 150000 at Rate 1 with CurrentRate 1500 adds 100. Types 1, 4 to 9
    ''' and 11 count toward the cash total, type 4 alone toward the gift total, and other types,
    ''' such as 2, 3 and 10, count in neither. "Cash" returns the first total, any other argument
    ''' the second.
    ''' </summary>
    Private Function FCashAmount(ByVal strType As String)
        Dim varCashTot As Double = 0
        Dim varGiftTot As Double = 0
        Dim i, intType As Integer

        For i = 0 To DTRecSettl.Rows.Count - 1
            intType = DTRecSettl.Rows(i).Item("Type")
            If intType = 1 Or intType = 4 Or intType = 5 Or intType = 6 Or intType = 7 Or intType = 8 Or intType = 9 Or intType = 11 Then
                varCashTot += DTRecSettl.Rows(i).Item("Amount") * DTRecSettl.Rows(i).Item("Rate") / CurrentRate
            End If
            If intType = 4 Then
                varGiftTot += DTRecSettl.Rows(i).Item("Amount") * DTRecSettl.Rows(i).Item("Rate") / CurrentRate
            End If
        Next

        If strType = "Cash" Then
            Return varCashTot

        Else

            Return varGiftTot

        End If

    End Function

    ''' <summary>
    ''' Returns what is still uncovered in the units of txtRate: txtTotal times txtRate minus Amount
    ''' times Rate of every grdSettlment row except types 2 and 3. E.g. a total of 100 at rate 1500
    ''' is 150000; one cash row of 90 at 1500 covers 135000, leaving 15000. It reads the grid, not
    ''' DTRecSettl.
    ''' </summary>
    Private Function RestAmountToPay() As Double
        Dim i As Integer
        Dim Reste As Double = 0

        With grdSettlment
            For i = 0 To .RowCount - 1
                'Amount in L.L.
                If .Rows(i).Cells("Type").Value <> 2 And .Rows(i).Cells("Type").Value <> 3 Then
                    Reste += .Rows(i).Cells("Amount").Value * .Rows(i).Cells("Rate").Value
                End If
            Next
        End With

        'Reste restant
        Reste = (CDec(txtTotal.Text) * CDec(txtRate.Text)) - Reste

        Return Reste

    End Function

    ''' <summary>
    ''' Completes the settlement before saving so it covers the receipt total. With no settlement
    ''' rows yet, the whole total is booked as a Paid row and a matching Cash row; in both branches
    ''' any leftover in the current currency becomes a Discount row, then any remaining leftover
    ''' becomes a second Discount row in L.L. at rate 1.00.
    ''' </summary>
    Private Sub SaveReceiptNewModify()
        Dim Difference As Double = 0
        Dim RestLL, RestUS As Double

        If grdSettlment.RowCount = 0 Then

            ' Both rows use the rounded total, so the subtraction that follows measures the gap
            ' between the exact total and the rounded one.
            Difference = RoundAmountUpDown(txtTotal.Text * txtRate.Text / CurrentRate, False)
            SettlAddRow("Paid", "2", Difference, pDTConfig.Rows(0).Item("CurrSymb"), pDTConfig.Rows(0).Item("CurrNo"), CurrentRate, "0", "0", Nothing, Nothing, Nothing, Nothing)
            SettlAddRow("Cash", "1", Difference, pDTConfig.Rows(0).Item("CurrSymb"), pDTConfig.Rows(0).Item("CurrNo"), CurrentRate, "0", "0", Nothing, Nothing, Nothing, Nothing)

            Difference = (txtTotal.Text * txtRate.Text / CurrentRate) - FCashAmount("Cash")

            'DISCOUNT IN US$
            If CDec(CDec(Difference).ToString("n2")) <> 0 Then
                SettlAddRow("Discount", "4", Difference, pDTConfig.Rows(0).Item("CurrSymb"), pDTConfig.Rows(0).Item("CurrNo"), CurrentRate, "0", "0", Nothing, Nothing, Nothing, Nothing)
            End If

            'DISCOUNT IN LL
            RestLL = RestAmountToPay()
            If RestLL <> 0 Then
                SettlAddRow("Discount", "4", RestLL, "L.L.", 1, "1.00", "0", "0", Nothing, Nothing, Nothing, Nothing)
            End If

        Else
            'in all cases
            Difference = (txtTotal.Text * txtRate.Text / CurrentRate) - FCashAmount("Cash")
            'DISCOUNT IN US$
            If CDec(CDec(Difference).ToString("n2")) <> 0 Then
                SettlAddRow("Discount", "4", Difference, pDTConfig.Rows(0).Item("CurrSymb"), pDTConfig.Rows(0).Item("CurrNo"), CurrentRate, "0", "0", Nothing, Nothing, Nothing, Nothing)
            End If

            'DISCOUNT IN LL
            RestUS = RestAmountToPay()
            ' Same remainder check as the empty-grid branch; existing settlement rows get no Paid
            ' or Cash row and are topped up only by discount rows.
            If RestUS <> 0 Then
                SettlAddRow("Discount", "4", RestUS, "L.L.", 1, "1.00", "0", "0", Nothing, Nothing, Nothing, Nothing)
            End If

        End If

    End Sub

#End Region


End Class

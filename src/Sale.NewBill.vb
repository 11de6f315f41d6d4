' Saves a new sale or credit note from the grid into the database. Detail lines are staged in
' BillDetailsTemp, keyed by station id (PcName & "Sale") and the IsReturn flag. Before a save,
' CheckErrorBeforeSave copies any grid line whose code has no staged row into that table; if it
' copies any, the grid is refreshed and the save stops. btnNew_Click either starts a bill
' (optional employee card or code, then AutoSale) or saves one. A save runs in one transaction:
' take the next bill number, insert the header, move the staged rows into BillDetails, delete them
' and lower stock, then do the post-save steps and refresh the form. CheckSaleHoldTempData does
' the same copy from a given table, with the grid as the reference.
Option Explicit On

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the distinct product numbers staged for this station and mode. On a SqlException the
    ''' message is shown and whatever Fill loaded is returned, possibly an empty table, so the
    ''' caller treats the missing grid codes as unstaged.
    ''' </summary>
    Private Function CheckItemsCount() As DataTable

        Dim da As New SqlDataAdapter
        Dim dt As New DataTable
        With da
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = _
            "SELECT DISTINCT ProdNumber " & _
            "FROM BillDetailsTemp " & _
            "WHERE StationId = @StationId " & _
            "AND IsReturn = @IsReturn "

            With .SelectCommand.Parameters
                ' The key here must match the one passed to InsertToDetailsTemp and used by the
                ' save statements, or staged rows would not be found.
                .AddWithValue("@StationId", PcName & "Sale")
                .AddWithValue("@IsReturn", blnIsCreditNote)
            End With
            Try
                .Fill(dt)
            Catch ex As Data.SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With
        Return dt

    End Function
    ''' <summary>
    ''' Returns True when at least one grid line was copied into BillDetailsTemp. btnNew_Click then
    ''' refreshes the grid and skips the save, so the user sees the reconciled lines before saving
    ''' again. Lines are matched by product code only, so a grid row is skipped if its code is
    ''' already staged, whatever its size, colour or quantity.
    ''' </summary>
    Private Function CheckErrorBeforeSave() As Boolean
        'Check Acces Database Errors (If any item exists before)
        Dim dt = CheckItemsCount()
        Dim blnChk As Boolean = False
        '----True Temp To PC Table Insert



        For R As Integer = 0 To grdDetails.RowCount - 1
            Dim iteNo As Integer = CInt(grdDetails.Rows(R).Cells("Code").Value)
            ' Rows whose code converts to 0 are skipped; CInt(Nothing) is 0, so a blank
            ' placeholder row is never staged.
            If iteNo <> 0 Then
                'if kind of product not exists before? 
                Dim blnChkAccessTableRowExists As Boolean = False
                For c As Integer = 0 To dt.Rows.Count - 1
                    ' Option Strict is not set, so this Object-to-Integer comparison is late-bound
                    ' and converts the cell value before comparing.
                    If dt.Rows(c).Item("ProdNumber") = iteNo Then
                        blnChkAccessTableRowExists = True
                        Exit For
                    End If
                Next
                If blnChkAccessTableRowExists = False Then
                    'insert to access table
                    blnChk = True

                    Dim Qty As Decimal = CDec(grdDetails.Rows(R).Cells("Qty").Value)
                    Dim Sale As Decimal = CDec(grdDetails.Rows(R).Cells("Sale").Value)
                    Dim Cost As Decimal = CDec(grdDetails.Rows(R).Cells("Cost").Value)
                    Dim Disc As Decimal = CDec(grdDetails.Rows(R).Cells("Disc%").Value)
                    Dim VAT As Decimal = CDec(grdDetails.Rows(R).Cells("VAT").Value)
                    Dim WareNo As Decimal = CDec(grdDetails.Rows(R).Cells("WareNo").Value)

                    ' A blank Expiry becomes Nothing, and CDate(Nothing) is Date.MinValue, so
                    ' undated lines are staged with that value instead of failing.
                    Dim ExpDate As Date = CDate(IIf(grdDetails.Rows(R).Cells("Expiry").Value.ToString = "", Nothing, grdDetails.Rows(R).Cells("Expiry").Value))
                    Dim Size As Integer = CInt(grdDetails.Rows(R).Cells("Siz").Value)
                    Dim Color As Integer = CInt(grdDetails.Rows(R).Cells("Col").Value)
                    Dim PriceId As Integer = CInt(grdDetails.Rows(R).Cells("PriceId").Value)
                    Dim Index As Integer = CInt(grdDetails.Rows(R).Cells("Id").Value)
                    Dim Type As String = CStr(grdDetails.Rows(R).Cells("Type").Value)
                    Dim Treatment As String = CStr(grdDetails.Rows(R).Cells("Treatment").Value)
                    ' Invoice number and year are parsed from the text boxes, so non-numeric text
                    ' there throws here. The station key and IsReturn flag match the ones
                    ' CheckItemsCount reads.
                    InsertToDetailsTemp(CInt(txtInvNo.Text), CInt(txtInvYear.Text), iteNo, Qty, Sale, Cost, Disc, VAT, WareNo, PcName & "Sale", ExpDate, Size, Color, PriceId, Index, Type, Treatment, blnIsCreditNote)
                End If
            End If
        Next
        Return blnChk
    End Function

    ''' <summary>
    ''' Works like CheckErrorBeforeSave but the other way round: each row of dtTemp whose code is
    ''' missing from the grid is staged. It returns True if any row was staged. dtTemp must carry
    ''' the same column names the grid uses (Code, Qty, Disc%, Expiry, Siz, Col and so on).
    ''' </summary>
    Private Function CheckSaleHoldTempData(ByVal dtTemp As DataTable) As Boolean
        'Check Access Database Errors (If any item exists before)
        Dim blnChk As Boolean = False
        '----True Temp To PC Table Insert


        For I As Integer = 0 To dtTemp.Rows.Count - 1
            Dim iteNo As Integer = CInt(dtTemp.Rows(I).Item("Code"))
            If iteNo <> 0 Then

                'if kind of product not exists before? 
                Dim blnChkGridTableRowExists As Boolean = False
                For c As Integer = 0 To grdDetails.RowCount - 1
                    ' A late-bound comparison; an empty cell (Nothing) never equals a non-zero
                    ' code, so it does not count as a match.
                    If grdDetails.Rows(c).Cells("Code").Value = iteNo Then
                        blnChkGridTableRowExists = True
                        Exit For
                    End If
                Next

                If blnChkGridTableRowExists = False Then
                    'insert to access table
                    blnChk = True

                    Dim Qty As Decimal = CDec(dtTemp.Rows(I).Item("Qty"))
                    Dim Sale As Decimal = CDec(dtTemp.Rows(I).Item("Sale"))
                    Dim Cost As Decimal = CDec(dtTemp.Rows(I).Item("Cost"))
                    Dim Disc As Decimal = CDec(dtTemp.Rows(I).Item("Disc%"))
                    Dim VAT As Decimal = CDec(dtTemp.Rows(I).Item("VAT"))
                    Dim WareNo As Decimal = CDec(dtTemp.Rows(I).Item("WareNo"))
                    Dim ExpDate As Date = CDate(IIf(dtTemp.Rows(I).Item("Expiry").ToString = "", Nothing, dtTemp.Rows(I).Item("Expiry")))
                    Dim Size As Integer = CInt(dtTemp.Rows(I).Item("Siz"))
                    Dim Color As Integer = CInt(dtTemp.Rows(I).Item("Col"))
                    Dim PriceId As Integer = CInt(dtTemp.Rows(I).Item("PriceId"))
                    Dim Index As Integer = CInt(dtTemp.Rows(I).Item("Id"))
                    Dim Type As String = CStr(dtTemp.Rows(I).Item("Type"))
                    Dim Treatment As String = CStr(dtTemp.Rows(I).Item("Treatment"))
                    InsertToDetailsTemp(CInt(txtInvNo.Text), CInt(txtInvYear.Text), iteNo, Qty, Sale, Cost, Disc, VAT, WareNo, PcName & "Sale", ExpDate, Size, Color, PriceId, Index, Type, Treatment, blnIsCreditNote)
                End If
            End If
        Next
        Return blnChk
    End Function

    ''' <summary>
    ''' The button caption selects the mode: "&amp;New" starts a bill and any other caption saves
    ''' the current one. After a successful save the caption is set back to "&amp;New".
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub

        If btnNew.Text = "&New" Then

            ' pCurrentConfig is read as a string of single-digit flags by position. A "1" at
            ' position 85 shows the touch panel here and, below, switches the prompt and error
            ' text to code entry instead of card swiping.
            If CDbl(pCurrentConfig.Substring(85, 1)) = 1 _
            AndAlso PanelTouch.Visible = False Then
                ShowPanelTouch()
            End If

            If CDbl(pCurrentConfig.Substring(61, 1)) = 1 Then

                ' When position 61 is "1", an employee must be identified before a bill starts.
                ' The dialog is shown modally and disposed, and the entered value is then read
                ' from pStrLCard.
                With CardSwipe
                    If CDbl(pCurrentConfig.Substring(85, 1)) = 1 Then
                        .lblTitle.Text = "Enter Code"
                        .Size = New Point(452, 520)
                        .BackColor = SystemColors.ActiveCaption
                        .StartPosition = FormStartPosition.CenterScreen

                    Else
                        .Size = New Point(452, 70)
                    End If

                    .ShowDialog(Me)
                    .Dispose()
                End With

                ' An empty card value cancels the new bill before AutoSale runs.
                If pStrLCard = "" Then Exit Sub

                Dim da As New SqlDataAdapter
                Dim dt As New DataTable
                With da
                    .SelectCommand = New SqlCommand
                    .SelectCommand.Connection = objConn
                    .SelectCommand.CommandText = _
                    "SELECT EmpNo, EmpName " & _
                    "FROM Employees " & _
                    "WHERE CardNo = @CardNo"
                    .SelectCommand.Parameters.AddWithValue("@CardNo", pStrLCard)

                    Try
                        .Fill(dt)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    ' The first employee with this card number fills the employee fields. With no
                    ' match, an error is shown and the new bill is abandoned.
                    If dt.Rows.Count <> 0 Then
                        txtEmpName.Text = CStr(dt.Rows(0).Item("EmpName"))
                        txtEmpNo.Text = CStr(dt.Rows(0).Item("EmpNo"))
                    Else
                        If CDbl(pCurrentConfig.Substring(85, 1)) = 1 Then
                            MsgBox("Invalid Code!", MsgBoxStyle.Critical, "Attention")
                        Else

                            MsgBox("Invalid Card Number!", MsgBoxStyle.Critical, "Swipe Card")
                        End If
                        Exit Sub
                    End If
                End With
                ' pFormName is cleared only when an employee was found.
                pFormName = ""
            End If
            AutoSale()

            If DTMonthYear.Rows.Count <> 0 Then
                ' Moves the month navigator to its last entry.
                objCurrencyMonth.Position = objCurrencyMonth.Count - 1
            End If
            pFillCustemerDisplay(CStr(pDTConfig.Rows(0).Item("DisplayMsg1")), CStr(pDTConfig.Rows(0).Item("DisplayMsg2")))

            ' When pBelbeNor is True, the client list opens at once so a client is chosen first.
            If pBelbeNor = True Then
                btnClientsList.PerformClick()
            End If

        Else
            ' Dates on or before pLockDate are rejected. For example, with the lock set to the
            ' last day of a month, a bill dated that day is refused and one dated the next day is
            ' allowed.
            If CDate(txtDate.Value.Date) <= pLockDate Then
                MsgBox("The selected date is locked, you can not use it! " & vbNewLine & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            'ADD ITEMS
            If ValidateControls(False) = True Then Exit Sub

            'HOLD DATA?
            If CheckErrorBeforeSave() = True Then
                'REFRESH GRID
                FillgrdDetails("BillDetailsTemp", blnIsCreditNote)
                ' ClearGrdSett is held False only while the totals are recalculated, then restored
                ' before the new-row template is added.
                ClearGrdSett = False
                CalculateTotals(False)
                ClearGrdSett = True
                AddRowTemp = True
                AddGrdDataRowMod()
                ' The save is abandoned here; on the next click every grid code already has a
                ' staged row, so the check returns False and the save goes ahead.
                Exit Sub
            End If

            'Check (client name - Items Total )
            CalculateReturnCashDiscProfit(False)
            ' Or does not short-circuit, so both lengths are always read. A missing client number
            ' or name opens the client list and stops.
            If txtClientNo.TextLength = 0 Or txtClientName.TextLength = 0 Then
                MessageBox.Show(" Please Enter Client Name ", "Attention")
                btnClientsList.PerformClick()
                Exit Sub
            ElseIf CDbl(txtTotItems.Text) = 0 Then
                MessageBox.Show(" You Have to Add Items Before Saving Sale ", "Attention")
                Exit Sub
            End If
            SaveSaleNewModify()

            ' The database work runs only when SaveSale is True after SaveSaleNewModify.
            If SaveSale = True Then


                ' Credit
                Dim dblCredit As Double
                ' The credit portion of the payment is stored in the header's Credit column.
                dblCredit = FCashAmount("InvCredit")

                'INSERTING TO DATABASE
                'BillTitle
                Dim cm = New SqlCommand
                With cm
                    .Connection = objConn
                    With .Parameters
                        .AddWithValue("@BillYear", txtInvYear.Text)
                        .AddWithValue("@BillDate", txtDate.Value)
                        .AddWithValue("@ClientNo", txtClientNo.Text)
                        .AddWithValue("@EmpNo", txtEmpNo.Text)
                        .AddWithValue("@BillLowRate", txtRate.Text)
                        .AddWithValue("@BillCurrency", cboCurrency.SelectedValue)
                        .AddWithValue("@BillTotal", CDec(txtTotal.Text))
                        .AddWithValue("@BillTotalWithVat", CDec(txtTotalWithVat.Text))
                        .AddWithValue("@BillTotalVat", CDec(txtTotalVAT.Text))
                        .AddWithValue("@BillTotalTtc", CDec(txtTotalTTC.Text))
                        .AddWithValue("@BillGlobalDisc", nupGlobalDisc.Value)
                        ' When the label is not "Profit:" the stored value is negated. The text is
                        ' converted late-bound to numbers, e.g. 40 - (40 * 2) = -40.
                        If lblProfit.Text = "Profit:" Then
                            .AddWithValue("@BillProfit", CDec(txtProfit.Text))
                        Else
                            .AddWithValue("@BillProfit", CDec(txtProfit.Text - (txtProfit.Text * 2)))
                        End If
                        .AddWithValue("@BillRealTotal", CDec(txtRealTot.Text))
                        ' An empty secondary client name is stored as NULL rather than an empty
                        ' string.
                        If txtClientName2.TextLength <> 0 Then
                            .AddWithValue("@ClientName", txtClientName2.Text)
                        Else
                            .AddWithValue("@ClientName", DBNull.Value)
                        End If
                        ' Credit
                        .AddWithValue("@Credit", dblCredit)

                        .AddWithValue("@OrgNo", txtOrgNo.Text)
                        .AddWithValue("@BillRef", pDTConfig.Rows(0).Item("WareNo") & "-" & txtInvNo.Text & "-" & txtInvYear.Text)
                        .AddWithValue("@TWareNo", pDTConfig.Rows(0).Item("WareNo"))
                        .AddWithValue("@StationId", PcName & "Sale")
                        .AddWithValue("@ManNo", txtSalesmanNo.Text)
                        .AddWithValue("@BillProd", txtBillProduct.Text)
                        .AddWithValue("@Remarks", txtRemarks.Text)

                        .AddWithValue("@IsReturn", blnIsCreditNote)
                    End With
                    ' The connection is opened here, and every later statement runs on cm inside
                    ' this one transaction. Each exit after this point must close the connection.
                    objConn.Open()
                    .Transaction = objConn.BeginTransaction()

                    ' The batch takes MAX(BillNo)+1 for the year, counted separately for sales
                    ' (IsReturn 0 or NULL) and credit notes (IsReturn 1). UPDLOCK and HOLDLOCK
                    ' keep the range locked until commit, so two stations cannot take the same
                    ' number. For example, sales 1 to 57 in a year give 58, while the year's first
                    ' credit note gets 1. TInvNo and TInvYear repeat the number and year.
                    Dim intIsert As Integer = 0

                    ' Bill Title
                    .CommandText = _
                    "DECLARE @MaxBillNo int " & _
                    "SELECT @MaxBillNo = COALESCE(MAX(BillNo),0)+1 FROM BillTitle WITH (UPDLOCK, HOLDLOCK) WHERE BillYear = @BillYear " & IIf(blnIsCreditNote = False, " AND COALESCE(IsReturn,0) = 0 ", " AND IsReturn = 1 ") & " " & _
                    " " & _
                    "INSERT INTO BillTitle " & _
                    "       (BillNo, BillYear, ClientNo, EmpNo, BillDate, BillCurrency, BillLowRate, BillTotalTtc, BillTotalVat, BillTotal, BillTotalWithVat, " & _
                    "        BillGlobalDisc, BillProfit, BillRealTotal, ClientName, Credit, OrgNo, BillRef, TWareNo, Sent, ManNo, TInvNo, TInvYear, BillProd, IsReturn, Remarks) " & _
                    "VALUES (@MaxBillNo, @BillYear, @ClientNo, @EmpNo, @BillDate, @BillCurrency, @BillLowRate, @BillTotalTtc, @BillTotalVat, @BillTotal, @BillTotalWithVat, " & _
                    "        @BillGlobalDisc, @BillProfit, @BillRealTotal, @ClientName, @Credit, @OrgNo, @BillRef, @TWareNo, 0, @ManNo, @MaxBillNo, @BillYear, @BillProd, @IsReturn, @Remarks); " & _
                    " " & _
                    "SELECT @MaxBillNo "

                    Try
                        ' ExecuteScalar returns the number chosen by the final SELECT. A
                        ' SqlException leaves 0, which triggers the exit below.
                        intIsert = CInt(.ExecuteScalar)
                    Catch ex As SqlException
                        MessageBox.Show("Error B1/0" & ex.Message)
                        intIsert = 0
                    End Try

                    txtInvNo.Text = CStr(intIsert)
                    ' @BillNo is added only now, because the detail and stock statements below
                    ' need the allocated number.
                    cm.Parameters.AddWithValue("@BillNo", txtInvNo.Text)

                    ' An early exit after the connection is opened must close the connection
                    ' itself; closing also rolls back the open transaction.
                    If txtInvNo.Text = "0" Then
                        objConn.Close()
                        MessageBox.Show("Can not Save invoice with number 0", "Attention")
                        Exit Sub
                    End If

                    'Bill Details
                    ' Update Qty
                    Dim lsInsertUpdate(4) As String
                    ' Slot 0 of the array is unused, and the loop runs slots 1 to 4 in order: tag
                    ' the staged rows with the bill number, copy them into BillDetails, delete
                    ' them from staging, then lower stock for this bill.
                    lsInsertUpdate(1) = _
                    "UPDATE BillDetailsTemp SET BillNo = @BillNo, BillYear = @BillYear WHERE StationId = @StationId AND IsReturn = @IsReturn "
                    ' Copies every staged row of this station and mode into BillDetails. TInvNo
                    ' and TInvYear take the bill number and year just written by the previous
                    ' statement.
                    lsInsertUpdate(2) = _
                    "INSERT INTO BillDetails  " & _
                    " (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, TWareNo, TInvNo, TInvYear, IsReturn) " & _
                    "SELECT BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, @TWareNo AS TWareNo, BillNo AS TInvNo, BillYear AS TInvYear, IsReturn " & _
                    "FROM BillDetailsTemp " & _
                    "WHERE StationId = @StationId AND IsReturn = @IsReturn; "
                    lsInsertUpdate(3) = "Delete FROM BillDetailsTemp WHERE StationId = @StationId AND IsReturn = @IsReturn "


                    ' Stock is lowered by each summed quantity from ViewSumQtyBillD for this bill.
                    ' Rows match on product, warehouse, size, colour, price id and expiry, with
                    ' NULL expiry treated as 0 on both sides. For example, IteQty 10 and
                    ' SumQuantity 3 gives 7. The BillNo IS NOT NULL test keeps items with no
                    ' matching sum unchanged.
                    lsInsertUpdate(4) = "UPDATE Items SET IteQty = a.IteQty - b.SumQuantity " & _
                    "FROM Items a LEFT OUTER JOIN ViewSumQtyBillD b " & _
                    "     ON  a.IteNo = b.ProdNumber " & _
                    "     AND COALESCE(a.IteExpDate, 0) = COALESCE(b.ExpDate,0) " & _
                    "     AND a.IteWare = b.WareNo " & _
                    "     AND a.IteSiz = b.Siz " & _
                    "     AND a.IteCol = b.Col " & _
                    "     AND a.PriceId = b.PriceId " & _
                    "WHERE b.BillNo IS NOT NULL " & _
                    "AND b.BillNo = @BillNo " & _
                    "AND b.BillYear = @BillYear " & _
                    "AND b.IsReturn = @IsReturn "

                    Dim ii As Integer
                    For ii = 1 To lsInsertUpdate.Length - 1
                        .CommandText = lsInsertUpdate(ii)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            ' Closing without a commit rolls back the number, header and any
                            ' earlier steps. The message carries the slot index, e.g. "Error B1/3"
                            ' for the delete.
                            objConn.Close()
                            MessageBox.Show("Error B1/" & ii & ex.Message)
                            Exit Sub
                        End Try
                    Next
                    ' The commit happens only after all four statements succeed.
                    .Transaction.Commit()
                    objConn.Close()
                End With

                ' ====================================
                ' Credit
                InsertDataToSettl()
                ' ====================================

                AddPoint()
                ' This and the steps above it run after the commit, outside the transaction.
                GiftCard()

                ' The saved number and year are captured before the background worker starts and
                ' before the form is reloaded below.
                IntInvNo = CInt(txtInvNo.Text)
                IntInvYear = CInt(txtInvYear.Text)

                ' RunWorkerAsync throws InvalidOperationException if the worker is still busy from
                ' a previous save.
                BackgroundWorkerSaveAsJournal.RunWorkerAsync()

                ' Single quotes are removed from the client name before it goes into the log text.
                InsertLog(Me.Name, "New Sales Invoice: " & txtInvNo.Text & "/" & _
                        txtInvYear.Text & " Date: " & CStr(txtDate.Value.Date) & " Client: " _
                        & txtClientName.Text.Replace("'", "") & " Total: " & txtTotalTTC.Text & _
                        "  " & cboCurrency.Text, False)

                pFillCustemerDisplay("Thank you for", "your visit")

                If OpenDrawer = True Then
                    pOpenCashDrawer()
                End If

                ' Resetting the caption makes the next click start a new bill rather than save
                ' again.
                btnNew.Text = "&New"
                btnNew.Image = My.Resources.NewFile
                btnClose.Text = "&Close"
                btnModify.Enabled = True
                btnHold.Enabled = False
                DisableButtons()

                Dim blnTemp As Boolean = False

                'Check LastMonth Year if exists in LookUp Table
                For I As Integer = 0 To DTMonthYear.Rows.Count - 1
                    ' YM is compared with the year digits followed by the month without padding;
                    ' month 3 adds "3" and month 12 adds "12".
                    If CStr(txtDate.Value.Date.Year) & CStr(txtDate.Value.Date.Month) = DTMonthYear.Rows(I).Item("YM") Then
                        blnTemp = True
                        Exit For
                    End If
                Next

                Dim blnRefreshGrid As Boolean = False
                ' If the bill's month is not yet in the lookup, the month list is reloaded and the
                ' grid binding and button columns are cleared, so DrawGrid rebuilds the grid after
                ' the titles reload.
                If DTMonthYear.Rows.Count = 0 Or blnTemp = False Then
                    FillSaleYearMonth(blnIsCreditNote)
                    btnModify.Enabled = True
                    DisableButtons()
                    DT1.Dispose()
                    grdDetails.DataSource = Nothing
                    grdDetails.DataMember = Nothing
                    'remove grid buttons 1-grdbtnStock, 2- GrdBtnDelete
                    If grdDetails.Columns.Contains("grdbtnStock") Then
                        grdDetails.Columns.Remove("grdbtnStock")
                        grdDetails.Columns.Remove("grdBtnDelete")
                    End If
                    blnRefreshGrid = True
                End If

                FillSaleTitles(blnIsCreditNote)
                ' Moves to the last record, which shows the bill just saved.
                objCurrencyManager.Position = objCurrencyManager.Count - 1
                ShowPosition()
                If blnRefreshGrid = True Then
                    DrawGrid()
                End If

                ' In normal (non-hold) mode, a "1" at position 5 chains straight into the next
                ' bill, printing first when position 35 is "1". In hold mode the bill may print,
                ' AutoSale starts a new one and Hold is re-enabled.
                If btnHold.Text = "&Hold Sale" Then
                    If CDbl(pCurrentConfig.Substring(5, 1)) = 1 Then
                        If CDbl(pCurrentConfig.Substring(35, 1)) = 1 Then
                            btnPrint.PerformClick()
                        End If
                        btnNew.PerformClick()
                    End If
                Else
                    If CDbl(pCurrentConfig.Substring(35, 1)) = 1 Then
                        btnPrint.PerformClick()
                    End If
                    AutoSale()
                    btnHold.Enabled = True
                End If


            End If
        End If
    End Sub


End Class

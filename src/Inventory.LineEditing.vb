' Keeps each line of the grdDetails invoice grid in step with a row of InvDetailsTemp, matched by
' invoice number, year, Id, product and the pcName station. A change to the Description cell runs
' a stock search that fills pDTStockItems, and InsertRowToTableAndGrid then either inserts a temp
' row or adds one unit to a matching one before filling the grid row. Edits to Qty, Expiry, Cost,
' Sale, Disc% or VAT are written back column by column by the CellValueChanged handler, and the
' UpdateDataGridView flag keeps code-driven cell writes from being treated as user edits. Each
' database step opens objConn, runs one command and closes it again. Invoice type text "1" or "2"
' decides which cost, discount and warehouse sources apply.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Partial Public Class Inventory
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the first row of pDTStockItems into an invoice line, so it must run right after a
    ''' stock search has filled that table; it returns at once when the table is empty.
    ''' </summary>
    Private Sub InsertRowToTableAndGrid()
        If pDTStockItems.Rows.Count = 0 Then Exit Sub
        Dim strUpdateFldName As String = ""
        Dim AddRow As Boolean = True
        ' Id becomes both the Id column of an inserted temp row and the grid row's Id cell; CInt
        ' throws if the value is not numeric.
        Dim Id As Integer = CInt(FillInvTmpAutoId())

        Dim NewId As Integer = 0
        ' Reuse of an existing line is only tried when the character at position 49 of
        ' pCurrentConfig equals 1 (VB converts the character to a number for the comparison);
        ' otherwise NewId stays 0 and an insert always follows.
        If pCurrentConfig.Substring(49, 1) = 1 Then
            NewId = CheckExistInvItemInGrd(txtInvNo.Text, txtInvYear.Text)
        End If

        Dim SQLcmd As New SqlCommand
        With SQLcmd
            .Connection = objConn
            ' NewId of 0 inserts a fresh line with @Qty as its quantity; any other value adds @Qty
            ' to the matching line instead.
            If NewId = 0 Then
                AddRow = True ' Add Row to Grid
                .CommandText = "INSERT INTO InvDetailsTemp " & _
                    "      (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, " & _
                    "StationId, Siz, Col, Initial, VolNo, PriceId) " & _
                    "VALUES(@InvNo, @InvYear, @ProdNumber, @Qty, @ExpDate, @Discount, @CDiscount, @Cost, @Sale, @VAT, @WareNo, @Id, @StationId, @Siz, @Col, @Initial, @VolNo, @PriceId) "
            Else
                AddRow = False ' Add Qty to Qty Grid | Update table
                ' The match uses the item's attributes rather than Id, and COALESCE lets a NULL
                ' ExpDate, Siz or Col match a NULL parameter, which a plain = comparison never
                ' does; NewId itself only steers the grid loop further down.
                .CommandText = "UPDATE InvDetailsTemp SET    Quantity = Quantity + @Qty " & _
                    "WHERE InvNo = @InvNo   AND InvYear = @InvYear   AND ProdNumber = @ProdNumber   AND COALESCE(ExpDate, 0) = COALESCE(@ExpDate, 0)   AND VAT = @VAT   AND WareNo = @WareNo   AND StationId = @StationId   AND COALESCE(Siz, 0) = COALESCE(@Siz, 0)   AND COALESCE(Col, 0) = COALESCE(@Col, 0)   AND PriceId = @PriceId "
            End If
            With .Parameters
                .AddWithValue("@InvNo", txtInvNo.Text)
                .AddWithValue("@InvYear", txtInvYear.Text)
                .AddWithValue("@ProdNumber", pDTStockItems.Rows(0).Item("ProdNumber"))
                ' Position 36 of pCurrentConfig picks the price column: 0 takes Sale, anything
                ' else takes Price; the grid Sale cell below makes the same choice, so both places
                ' must change together.
                If CDbl(pCurrentConfig.Substring(36, 1)) = 0 Then
                    .AddWithValue("@Sale", pDTStockItems.Rows(0).Item("Sale"))
                Else
                    .AddWithValue("@Sale", pDTStockItems.Rows(0).Item("Price"))
                End If
                ' Type "1" takes LastCost, the item's discount and the warehouse combo; type "2"
                ' takes AvgCost, a zero discount and the item's IteWare.
                If txtInvTypeNo.Text = "1" Then
                    .AddWithValue("@Cost", pDTStockItems.Rows(0).Item("LastCost"))
                    .AddWithValue("@Discount", pDTStockItems.Rows(0).Item("Discount"))
                ElseIf txtInvTypeNo.Text = "2" Then
                    .AddWithValue("@Cost", pDTStockItems.Rows(0).Item("AvgCost"))
                    .AddWithValue("@Discount", 0)
                End If
                .AddWithValue("@CDiscount", pDTStockItems.Rows(0).Item("CDiscount"))
                .AddWithValue("@VAT", pDTStockItems.Rows(0).Item("VAT"))
                If txtInvTypeNo.Text = "1" Then
                    .AddWithValue("@WareNo", cboWarehouse.SelectedValue)
                ElseIf txtInvTypeNo.Text = "2" Then
                    .AddWithValue("@WareNo", pDTStockItems.Rows(0).Item("IteWare"))
                End If
                .AddWithValue("@StationId", pcName)
                .AddWithValue("@ExpDate", pDTStockItems.Rows(0).Item("ExpDate"))
                .AddWithValue("@Siz", pDTStockItems.Rows(0).Item("IteSiz"))
                .AddWithValue("@Col", pDTStockItems.Rows(0).Item("IteCol"))
                ' Initial and VolNo always start at 0, matching the grid cells set for a new row.
                .AddWithValue("@Initial", 0)
                .AddWithValue("@VolNo", 0)
                .AddWithValue("@PriceId", pDTStockItems.Rows(0).Item("PriceId"))

                .AddWithValue("@Id", Id)

                ' Each call adds exactly one unit, whether it inserts the line or increments an
                ' existing one.
                .AddWithValue("@Qty", "1")
            End With
            ' On a SqlException the message is shown and the method leaves before touching the
            ' grid, so the grid gains no row the table lacks; pDTStockItems is left filled on that
            ' path.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
        End With

        Call CalculateExistingQty(pDTStockItems.Rows(0).Item("ProdNumber"))
        ' With the flag off, the cell writes below do not re-enter CellValueChanged and issue
        ' their own UPDATEs or searches.
        UpdateDataGridView = False
        With grdDetails
            With .CurrentRow
                If AddRow Then
                    .Cells("Code").Value = pDTStockItems.Rows(0).Item("ProdNumber")
                    .Cells("Description").Value = pDTStockItems.Rows(0).Item("ProdName")
                    .Cells("Expiry").Value = pDTStockItems.Rows(0).Item("ExpDate")
                    If txtInvTypeNo.Text = "1" Then
                        .Cells("Cost").Value = pDTStockItems.Rows(0).Item("LastCost")
                        .Cells("Disc%").Value = pDTStockItems.Rows(0).Item("Discount")
                    ElseIf txtInvTypeNo.Text = "2" Then
                        .Cells("Cost").Value = pDTStockItems.Rows(0).Item("AvgCost")
                        .Cells("Disc%").Value = 0
                    End If
                    .Cells("CDisc%").Value = pDTStockItems.Rows(0).Item("CDiscount")
                    .Cells("VAT").Value = pDTStockItems.Rows(0).Item("VAT")
                    If CDbl(pCurrentConfig.Substring(36, 1)) = 0 Then
                        ' The grid shows the price with VAT while the table keeps it without: Sale
                        ' 100 with VAT 16 gives 100 * (0.16 + 1) = 116. A later edit of the Sale
                        ' column divides by the same factor to store 100 again.
                        .Cells("Sale").Value = pDTStockItems.Rows(0).Item("Sale") * ((pDTStockItems.Rows(0).Item("VAT") / 100) + 1)
                    Else
                        .Cells("Sale").Value = pDTStockItems.Rows(0).Item("Price") * ((pDTStockItems.Rows(0).Item("VAT") / 100) + 1)
                    End If
                    .Cells("Siz").Value = pDTStockItems.Rows(0).Item("IteSiz")
                    .Cells("Col").Value = pDTStockItems.Rows(0).Item("IteCol")
                    .Cells("PriceId").Value = pDTStockItems.Rows(0).Item("PriceId")
                    If txtInvTypeNo.Text = "1" Then
                        .Cells("WareNo").Value = cboWarehouse.SelectedValue
                    ElseIf txtInvTypeNo.Text = "2" Then
                        .Cells("WareNo").Value = pDTStockItems.Rows(0).Item("IteWare")
                    End If
                    .Cells("Initial").Value = 0
                    .Cells("VolNo").Value = 0

                    .Cells("Id").Value = Id
                    .Cells("Qty").Value = RetrieveOldInvValues("Quantity")
                    ' Net total is cost times quantity less Disc% only; CDisc% and VAT do not
                    ' enter. Cost 50, Qty 2, Disc% 10 gives (100 / 100) * 90 = 90. The same
                    ' formula appears in the merge loop and after cell edits.
                    .Cells("Net Total").Value = ((.Cells("Cost").Value * .Cells("Qty").Value) / 100) * (100 - .Cells("Disc%").Value)
                    ' A negative quantity turns the whole row's text red.
                    If .Cells("Qty").Value < 0 Then .DefaultCellStyle.ForeColor = Color.Red
                Else
                    ' In the merge case the current row is only the entry row the user typed into;
                    ' the existing line is found by its Id cell, its Qty goes up by one to match
                    ' the UPDATE, and the loop stops at the first match.
                    Dim intCounter As Integer
                    With grdDetails
                        For intCounter = 0 To .RowCount - 1
                            If .Rows(intCounter).Cells("Id").Value = NewId Then
                                .Rows(intCounter).Cells("Qty").Value += 1
                                .Rows(intCounter).Cells("Net Total").Value = ((.Rows(intCounter).Cells("Cost").Value * .Rows(intCounter).Cells("Qty").Value) / 100) * (100 - .Rows(intCounter).Cells("Disc%").Value)
                                Exit For
                            End If
                        Next
                    End With
                    ' Blanking the typed search text leaves the entry row empty; the flag is still
                    ' off, so this does not start another search.
                    .Cells("Description").Value = "" ' For Preventing Enter while move Code field
                End If
            End With
        End With
        UpdateDataGridView = True
        Call pFillCustemerDisplay(pDTStockItems.Rows(0).Item("ProdName"), pDTStockItems.Rows(0).Item("Price"))
        Call CalculateTotals("InvDetailsTemp")


        ' The cursor is only moved on when the last grid row has a nonzero quantity: a right arrow
        ' for type "1", Enter for type "2".
        If grdDetails.Rows(grdDetails.RowCount - 1).Cells("Qty").Value <> 0 Then
            If txtInvTypeNo.Text = "1" Then
                SendKeysAfterCommit(Me, "{RIGHT}")
            ElseIf txtInvTypeNo.Text = "2" Then
                SendKeysAfterCommit(Me, "{ENTER}")
            End If
        End If

        ' Clearing the table makes a later call without a new search exit at the first check.
        pDTStockItems.Clear()
        pDTStockItems.Dispose()

    End Sub
    ''' <summary>
    ''' Removes the current grid line from InvDetailsTemp by product code, Id and station, then from
    ''' the grid; RemoveRowInGrd sits inside the Try after ExecuteNonQuery, so a failed delete
    ''' leaves the row visible.
    ''' </summary>
    Private Sub DeleteInvRecordInGrd()
        Dim SQLcmd As New SqlCommand
        With SQLcmd
            .Connection = objConn
            .CommandText = "DELETE FROM InvDetailsTemp " & _
                    "WHERE ProdNumber = @ProdNumber " & _
                    "AND Id = @Id " & _
                    "AND StationId = @StationId "
            With .Parameters
                .AddWithValue("@ProdNumber", grdDetails.CurrentRow.Cells("Code").Value.ToString)
                .AddWithValue("@Id", grdDetails.CurrentRow.Cells("ID").Value.ToString)
                .AddWithValue("@StationId", pcName)
            End With
            objConn.Open()
            Try
                .ExecuteNonQuery()
                RemoveRowInGrd(grdDetails.CurrentRow)
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub
    ''' <summary>
    ''' Enter in the grid is passed to AddGrdDataRowMod; other keys keep their default handling.
    ''' </summary>
    Private Sub grdDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdDetails.KeyDown
        If e.KeyCode = Keys.Enter Then
            AddGrdDataRowMod()
        End If
    End Sub
    ''' <summary>
    ''' Acts only while btnNew or btnModify shows "&amp;Save" and UpdateDataGridView is True. The
    ''' name of the current cell's column picks the action: Description runs a stock search and
    ''' insert, and the other handled columns set the field name that the shared UPDATE below
    ''' writes.
    ''' </summary>
    Private Sub grdDetails_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        ' When Change From Cell
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If UpdateDataGridView Then
                Dim strUpdateFldName As String = ""
                Dim strHeader As String = ""
                Dim flagUpdate As Boolean = False
                Dim RecalculateVAt As Boolean = False
                Dim ExpDate As Date
                With grdDetails
                    Select Case .Columns(.CurrentCell.ColumnIndex).Name
                        Case "Description"
                            ' pWareNo and pQtyOut are set as shared state before the search runs.
                            pWareNo = cboWarehouse.SelectedValue
                            pQtyOut = False
                            If txtInvTypeNo.Text = "1" Then ' For Purchase Inv
                                ' Purchase type passes "Return" and sale type passes "Sale" to the
                                ' search; with any other type the user is told to pick an
                                ' inventory, Description is cleared and nothing is written.
                                Call pSearchForStockValues(Me, "Return", grdDetails, CDec(txtRate.Text), .CurrentRow.Cells("Description").Value.ToString, Sale.ckBxWSale.Checked, StockList.txtSearch, Sale, Items, StockList)
                            ElseIf txtInvTypeNo.Text = "2" Then 'For Sale
                                Call pSearchForStockValues(Me, "Sale", grdDetails, CDec(txtRate.Text), .CurrentRow.Cells("Description").Value.ToString, Sale.ckBxWSale.Checked, StockList.txtSearch, Sale, Items, StockList)
                            Else
                                MsgBox("You should select Inventory first")
                                .CurrentRow.Cells("Description").Value = ""
                                Exit Sub
                            End If
                            ' The insert only happens when the search left at least one matching
                            ' stock row.
                            If pDTStockItems.Rows.Count <> 0 Then Call InsertRowToTableAndGrid()
                        Case "Qty"
                            With grdDetails.CurrentRow
                                ' OrElse keeps a DBNull cell from being compared with 0; a null or
                                ' zero quantity is refused, the old quantity is put back and
                                ' flagUpdate stays False, so no UPDATE runs.
                                If IsDBNull(.Cells("Qty").Value) OrElse .Cells("Qty").Value = 0 Then
                                    MsgBox("Quantity Can't Be Zero")
                                    .Cells("Qty").Value = RetrieveOldInvValues("Quantity")
                                Else
                                    strUpdateFldName = "Quantity"
                                    flagUpdate = True
                                End If
                            End With
                        Case "Expiry"

                            With grdDetails.CurrentRow
                                If .Cells("Expiry").Value IsNot DBNull.Value Then
                                    ExpDate = .Cells("Expiry").Value
                                    ' Both bounds are strict, so a date on 1/1/1753 or 12/31/9999
                                    ' is also replaced with DBNull, which is then written as
                                    ' ExpDate.
                                    If ExpDate.Date > #1/1/1753# And ExpDate.Date < #12/31/9999# Then
                                    Else
                                        .Cells("Expiry").Value = DBNull.Value
                                    End If
                                End If
                            End With

                            strUpdateFldName = "ExpDate"
                            flagUpdate = True

                        Case "Cost"
                            strUpdateFldName = "Cost"
                            flagUpdate = True
                            ' With a nonzero Disc%, strHeader adds ", Sale = @Header" so the new
                            ' cost is also stored as Sale, and the grid Sale cell becomes cost
                            ' with VAT: cost 50 at VAT 10 shows 55.
                            If grdDetails.CurrentRow.Cells("Disc%").Value <> 0 Then
                                strHeader = ", Sale = @Header "
                                grdDetails.CurrentRow.Cells("Sale").Value = grdDetails.CurrentRow.Cells("Cost").Value * ((grdDetails.CurrentRow.Cells("VAT").Value / 100) + 1)
                            End If
                        Case "Sale"

                            strUpdateFldName = "Sale"
                            ' The grid value includes VAT, so the SQL divides it back out: 116
                            ' entered at VAT 16 is stored as 116 / 1.16 = 100.
                            strHeader = " / ((VAT) / 100 + 1) "
                            flagUpdate = True
                        Case "Disc%"
                            strUpdateFldName = "Discount"
                            flagUpdate = True
                        Case "VAT"
                            strUpdateFldName = "VAT"
                            flagUpdate = True
                            ' A VAT change also needs Sale rebuilt, handled after the first
                            ' UPDATE.
                            RecalculateVAt = True

                        Case Else

                    End Select
                End With
                If flagUpdate Then
                    Dim SQLcmd As New SqlCommand
                    With SQLcmd
                        .Connection = objConn
                        ' Only the fixed field names and strHeader strings from the Select are
                        ' joined into the SQL text; the edited value travels as @Header, so the
                        ' Sale column yields SET Sale = @Header / ((VAT) / 100 + 1).
                        .CommandText = "UPDATE InvDetailsTemp SET " & strUpdateFldName & " = @Header " & strHeader & " " & _
                                "WHERE InvNo = @InvNo AND InvYear = @InvYear " & _
                                "  AND Id = @Id AND ProdNumber = @ProdNumber " & _
                                "  AND StationId = @StationId "
                        With .Parameters
                            ' @Header takes the value of the current cell, whichever column it is
                            ' in.
                            .AddWithValue("@Header", grdDetails.CurrentRow.Cells(grdDetails.Columns(grdDetails.CurrentCell.ColumnIndex).Name).Value)
                            .AddWithValue("@InvNo", txtInvNo.Text)
                            .AddWithValue("@InvYear", txtInvYear.Text)
                            .AddWithValue("@Id", grdDetails.CurrentRow.Cells("Id").Value)
                            .AddWithValue("@ProdNumber", grdDetails.CurrentRow.Cells("Code").Value)
                            .AddWithValue("@StationId", pcName)
                        End With
                        objConn.Open()
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            MessageBox.Show(ex.Message)
                        End Try
                        objConn.Close()
                        ' The VAT column must be written first because the second UPDATE reads it;
                        ' the grid Sale cell is rebuilt from RetrieveOldInvValues("Sale") times
                        ' the new VAT factor with the flag off, and the UPDATE then divides that
                        ' figure by the stored factor.
                        If RecalculateVAt Then
                            UpdateDataGridView = False
                            grdDetails.CurrentRow.Cells("Sale").Value = RetrieveOldInvValues("Sale") * ((grdDetails.CurrentRow.Cells("VAT").Value / 100) + 1)
                            UpdateDataGridView = True

                            Dim SQLcmdVAt As New SqlCommand
                            With SQLcmdVAt
                                .Connection = objConn
                                .CommandText = "UPDATE InvDetailsTemp SET Sale = @Sale / ((VAT) / 100 + 1) WHERE InvNo = @InvNo AND InvYear = @InvYear " & _
                                    "      AND Id = @Id AND ProdNumber = @ProdNumber AND StationId = @StationId "
                                With .Parameters
                                    .AddWithValue("@Sale", grdDetails.CurrentRow.Cells("Sale").Value)
                                    .AddWithValue("@InvNo", txtInvNo.Text)
                                    .AddWithValue("@InvYear", txtInvYear.Text)
                                    .AddWithValue("@Id", grdDetails.CurrentRow.Cells("Id").Value)
                                    .AddWithValue("@ProdNumber", grdDetails.CurrentRow.Cells("Code").Value)
                                    .AddWithValue("@StationId", pcName)
                                End With
                                objConn.Open()
                                Try
                                    .ExecuteNonQuery()
                                Catch ex As SqlException
                                    MessageBox.Show(ex.Message)
                                End Try
                                objConn.Close()
                            End With
                        End If
                    End With
                    With grdDetails.CurrentRow
                        ' Same net total formula as when the row was added. Writing the cell
                        ' raises this handler again; the flag keeps that from repeating the
                        ' update (Mono raises it even for an unchanged value).
                        UpdateDataGridView = False
                        .Cells("Net Total").Value = ((.Cells("Cost").Value * .Cells("Qty").Value) / 100) * (100 - .Cells("Disc%").Value)
                        UpdateDataGridView = True
                    End With

                End If
                ' Totals are recalculated after every change seen in edit mode, even when no
                ' UPDATE ran.
                Call CalculateTotals("InvDetailsTemp")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Double-clicking an ordinary cell opens the Stock form on that line's product; the two button
    ''' columns do nothing here.
    ''' </summary>
    Private Sub grdDetails_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellDoubleClick
        If grdDetails.RowCount = 0 Then Exit Sub
        Select Case grdDetails.Columns(grdDetails.SelectedCells(0).ColumnIndex).Name

            Case "grdBtnStock"
            Case "grdBtnDelete"
            Case Else
                ' The Stock form is only opened when it is not in the middle of a new or modify
                ' edit; pProdNumber is set before FindStockItem runs.
                If Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                    Stock.MdiParent = MainMenu
                    Stock.Show()
                    Stock.Select()
                    pProdNumber = grdDetails.CurrentRow.Cells("Code").Value
                    Stock.FindStockItem(pProdNumber)
                End If
        End Select
    End Sub
End Class

Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Consignment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one unit of the chosen item to this station's BillDetailsTemp lines and to the current
    ''' grid row. pProdNumber, pExpDate, pIteSize, pIteColor and pWareNo must be set before the
    ''' call. If a temp line already has the same product, expiry, size, colour, warehouse, VAT and
    ''' price, its quantity rises by one. Otherwise the current row is inserted as a new line, or
    ''' overwritten if it already has an Id.
    ''' </summary>
    Sub InsertToConsTempAndGrid()

        DS9.Clear()
        DA9.Fill(DS9, "Id")

        ' The new line's Id comes from the first row of DA9's result; with no row, Rows(0) throws
        ' before anything is written.
        Dim NewId As Integer = CInt(DS9.Tables("Id").Rows(0)("Id"))

        'Flag to determine whether there is an UPDATE or an INSERT
        Dim ChkSave As Boolean = True
        Code = pProdNumber
        ' Narrows the stock lookup to the chosen expiry, size, colour and warehouse. A Nothing
        ' pExpDate joins in as '', which matches items with no expiry because of the COALESCE.
        StrSql = " AND COALESCE(Items.IteExpdate, '') = '" & pExpDate & "' " _
            & " AND Items.IteSiz = " & pIteSize & " AND Items.IteCol = " & pIteColor & " AND Items.IteWare = " & pWareNo

        'Bring Values From Stock
        SelectValueFromStock()

        'Bring Value Rates of Currency
        SelectRateReturn()

        ' With no stock row for this filter nothing is written, and the grid row is left as typed.
        If DT20.Rows.Count = 0 Then
            Exit Sub
        End If

        'Bring Old Values If Any
        FillDataSetAndView15()
        Dim Command As New SqlCommand
        With Command

            .Connection = objConn

            ' An existing temp line turns the addition into Quantity + 1. That line is matched by
            ' its Sale with VAT added, compared to the stock Sale converted into the consignment
            ' currency: Sale times DT51's LowRate divided by txtRate, so 10 with 3 and 1.5 gives
            ' 20. COALESCE lets null expiry, size or colour match null. ChkSave False sends
            ' control to the branch that raises the matching grid row instead of filling the
            ' current one.
            If DT15.Rows.Count <> 0 Then
                .CommandText = "UPDATE BillDetailsTemp SET Quantity = Quantity + 1 WHERE BillNo = @BillNo AND BillYear = @BillYear AND ProdNumber = " & DT20.Rows(0).Item("ProdNumber") & " AND BillType = 'Out' " _
                    & " AND COALESCE(ExpDate, 0) = COALESCE(@ExpDate, 0) " _
                    & " AND Sale * (Vat / 100 + 1)= " & (DT20.Rows(0).Item("Sale") * DT51.Rows(0).Item("LowRate")) / txtRate.Text & " AND Vat = " & DT20.Rows(0).Item("VAT") & " AND WareNo = " & DT20.Rows(0).Item("IteWare") _
                    & " AND StationId = @StationId " _
                    & " AND COALESCE(Siz, 0) = COALESCE(@Siz, 0) " _
                    & " AND COALESCE(Col, 0) = COALESCE(@Col, 0) "
                ChkSave = False
            ElseIf grdConsDetails.CurrentRow.Cells("Id").Value.ToString = "" Then
                ' A current row with no Id is a fresh line, inserted with quantity 1. Cost is
                ' Stock.AvgCost converted through ViewLastDateRate's LowRate for the cost
                ' currency, then divided by the consignment rate: AvgCost 8, LowRate 3 and rate
                ' 1.5 give 16. Because of the LEFT JOIN, a cost currency with no rate row leaves
                ' Cost null.
                .CommandText = "INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col) " _
                    & "Select @BillNo AS BillNo, @BillYear AS BillYear, 'Out' AS BillType, " _
                    & "Stock.ProdNumber, 1 AS Qty, @ExpDate AS ExpDate, 0 AS Discount, " _
                    & "(Stock.AvgCost * ViewLastDateRate.LowRate) / @Rate AS Cost, " _
                    & "((Stock.Sale * " & DT51.Rows(0).Item("LowRate") & ") / @Rate) AS Sale, " _
                    & "Stock.Vat, " & pWareNo & " AS WareHouse, " & NewId & " AS Id ,@StationId AS StationId, @Siz AS Siz, @Col AS Col " _
                    & "FROM Stock LEFT JOIN ViewLastDateRate ON Stock.AvgCostCurr = ViewLastDateRate.CurrNo WHERE ProdNumber = @Code"
                ' Val reads only the leading number, so "1.5abc" gives 1.5 and a blank rate gives
                ' 0.
                .Parameters.AddWithValue("@Rate", Val(txtRate.Text))
                .Parameters.AddWithValue("@Code", Code)
            Else
                ' A row that already has an Id held another product. Its temp line, found by the
                ' old code and Id, is overwritten with the new item at quantity 1 and given the
                ' new Id.
                .CommandText = "UPDATE BillDetailsTemp SET BillType = 'Out' , ProdNumber = " & DT20.Rows(0).Item("ProdNumber") & ", Quantity = 1, ExpDate = @ExpDate, Discount = 0" _
                    & ", Cost = " & DT20.Rows(0).Item("Cost") _
                    & ", Sale = " & (DT20.Rows(0).Item("Sale") * DT51.Rows(0).Item("LowRate")) / txtRate.Text _
                    & ", VAT = " & DT20.Rows(0).Item("VAT") _
                    & ", WareNo = " & pWareNo _
                    & ", Id = " & NewId _
                    & " WHERE ProdNumber = @OldCode" _
                    & " AND Id = @OldId" _
                    & " AND StationId = @StationId " _
                    & " AND Siz = @Siz AND Col = @Col "
                .Parameters.AddWithValue("@OldCode", grdConsDetails.CurrentRow.Cells("Code").Value)
                .Parameters.AddWithValue("@OldId", grdConsDetails.CurrentRow.Cells("Id").Value)
            End If
            ' These parameters are added for every branch; each statement uses only those it
            ' names.
            .Parameters.AddWithValue("@BillNo", txtConsNo.Text)
            .Parameters.AddWithValue("@BillYear", txtConsYear.Text)
            .Parameters.AddWithValue("@StationId", PcName & "Consignment")
            ' Expiry, size and colour are written from the stock row's values, not from pExpDate,
            ' pIteSize or pIteColor.
            .Parameters.AddWithValue("@ExpDate", DT20.Rows(0).Item("ExpDate"))
            .Parameters.AddWithValue("@Siz", DT20.Rows(0).Item("IteSiz"))
            .Parameters.AddWithValue("@Col", DT20.Rows(0).Item("IteCol"))

            objConn.Open()

            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' A refused write shows the message, and ChkSave False sends control to the Else
                ' branch below, the same as an existing line.
                MsgBox(ex.Message)
                ChkSave = False
            End Try

            objConn.Close()

        End With

        If ChkSave = True Then

            ' Cleared so the cell writes below skip the lookup and update logic in
            ' CellValueChanged. Any failure while filling the row stops it and is swallowed.
            UpdateDataGridView = False
            Try

                With grdConsDetails

                    .CurrentRow.Cells("Code").Value = DT20.Rows(0).Item("ProdNumber")
                    .CurrentRow.Cells("Description").Value = DT20.Rows(0).Item("ProdName")

                    ' pExpDate is shown when it is set; otherwise the stock row's ExpDate is
                    ' shown.
                    If Not IsNothing(pExpDate) Then
                        .CurrentRow.Cells("Expiry").Value = pExpDate
                    Else
                        .CurrentRow.Cells("Expiry").Value = DT20.Rows(0).Item("ExpDate")
                    End If

                    .CurrentRow.Cells("Cost").Value = DT20.Rows(0).Item("Cost")
                    .CurrentRow.Cells("Qty").Value = 1
                    .CurrentRow.Cells("Type").Value = "Out"
                    .CurrentRow.Cells("Id").Value = NewId

                    'Start of Size and Color
                    Dim DA19, DA18 As New SqlDataAdapter
                    Dim DT19, DT18 As New DataTable
                    DT19.Clear()
                    DT18.Clear()

                    ' Size and colour names are read by number. A failing query is swallowed and
                    ' leaves its table empty.
                    With DA19

                        .SelectCommand = New SqlCommand
                        .SelectCommand.Connection = objConn
                        .SelectCommand.CommandText = "SELECT SzName FROM Sizes WHERE SzNo = " & DT20.Rows(0).Item("IteSiz")

                        Try
                            .Fill(DT19)
                        Catch ex As Exception
                        End Try

                    End With

                    With DA18

                        .SelectCommand = New SqlCommand
                        .SelectCommand.Connection = objConn
                        .SelectCommand.CommandText = "SELECT ColName FROM Colors WHERE ColNo = " & DT20.Rows(0).Item("IteCol")

                        Try
                            .Fill(DT18)
                        Catch ex As Exception
                        End Try

                    End With

                    ' Written as the size name, " - ", then the colour name, the same form as the
                    ' 'Size & Color' column in FillDetailsTemp.
                    If DT18.Rows.Count <> 0 Or DT19.Rows.Count <> 0 Then
                        .CurrentRow.Cells("Size & Color").Value = _
                        DT19.Rows(0).Item("SzName") & " - " & DT18.Rows(0).Item("ColName")
                    End If
                    'End of Size and Color


                    .CurrentRow.Cells("Net Total").Value = .CurrentRow.Cells("Cost").Value * .CurrentRow.Cells("Qty").Value

                End With

            Catch
            End Try
            ' The last line filled, the next is typed on a new blank line.
            If grdConsDetails.CurrentRow.Index = grdConsDetails.RowCount - 1 Then
                AddGrdDataRowNew()
                GoToNewLineAfterCommit(grdConsDetails.CurrentCell, "Description")
            End If

            'If it's an UPDATE
        Else
            ' DeleteRecord runs first. Then the grid row matching DT15's Id and product gets the
            ' stored quantity plus one, for example 3 to 4, in line with the Quantity + 1 just
            ' written, and its Net Total is recomputed.
            DeleteRecord()
            For i As Integer = 0 To grdConsDetails.RowCount - 1
                If grdConsDetails.Item("Id", i).Value = DT15.Rows(0).Item("Id") And _
                    grdConsDetails.Item("Code", i).Value = DT15.Rows(0).Item("ProdNumber") Then
                    UpdateDataGridView = False
                    grdConsDetails.Item("Qty", i).Value = DT15.Rows(0).Item("Quantity") + 1
                    grdConsDetails.Item("Net Total", i).Value = _
                        grdConsDetails.Item("Cost", i).Value * grdConsDetails.Item("Qty", i).Value
                    UpdateDataGridView = True
                    Exit For
                End If
            Next
            ' Down to the blank line below: Mono's SendKeys typed the {PGDN} here as an apostrophe in this line.
            SendKeys.Send("{DOWN}")
        End If

        ' Both paths set the flag back. After any addition the currency and the source warehouse
        ' are locked, so every line keeps one currency and one warehouse.
        UpdateDataGridView = True
        CalculateTotals()
        cboConsCurrency.Enabled = False
        cboWare1.Enabled = False

    End Sub

    ''' <summary>
    ''' Looks up the Description text in Barcode. On a match the product number is written into the
    ''' cell; that write raises CellValueChanged again, which looks up the number. Without a match
    ''' SearchForCodeOrDesc takes over. Because of LIKE, % or _ in the text act as wildcards, and a
    ''' SQL error is swallowed and treated as no match.
    ''' </summary>
    Private Sub SearchForBarcode()
        'Checks if it rather be a stock barcode
        DT22.Clear()

        With DA22
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT ProdNumber FROM   Barcode WHERE  Barcode LIKE @Barcode"
                .Parameters.AddWithValue("@Barcode", grdConsDetails.CurrentRow.Cells("Description").Value)
            End With
            Try
                .Fill(DT22)
            Catch ex As SqlException
            End Try
        End With

        'If no barcode matches, search by code or description
        If DT22.Rows.Count = 0 Then
            SearchForCodeOrDesc()
            Exit Sub
        End If

        grdConsDetails.Item("Description", grdConsDetails.SelectedCells(0).RowIndex).Value = DT22.Rows(0).Item("ProdNumber")

        SendKeys.Send("{DOWN}")

    End Sub

    ''' <summary>
    ''' Looks up the typed text as a product code, an encoded barcode or a description, then acts on
    ''' how many stock rows come back: several, one, none for a number, or none for text. The shared
    ''' p-values are reset first, so nothing carries over from an earlier line. Each path inserts
    ''' the item, restores the line's old name or removes the line.
    ''' </summary>
    Private Sub SearchForCodeOrDesc()
        'Checks if it rather be a stock barcode for prices
        Dim NumericValue As Boolean = False
        StrSql = ""
        pProdNumber = ""
        Code = ""
        pExpDate = Nothing
        pWareNo = CStr(0)

        Try
            Code = CStr(grdConsDetails.Item("Description", grdConsDetails.SelectedCells(0).RowIndex).Value)
            NumericValue = IsNumeric(Code)

            ' A 12-digit entry whose second-to-last digit equals its first is read as an encoded
            ' barcode. Digits 1–6 give the product number. Digits 7–10 give either expiry month
            ' and two-digit year, or size and colour, depending on pCurrentConfig's character at
            ' index 65. For example, "123456072519" gives product 123456 with month 07 and year
            ' 25, or size 07 and colour 25.
            If NumericValue And Code.Length = 12 Then 'Checks if entered value is a 12 digit barcode
                If Code.Substring(Code.Length - 2, 1) = Code.Substring(0, 1) Then 'Checks if it's truly a Barcode

                    pProdNumber = Code.Substring(0, 6)
                    If CDbl(pCurrentConfig.Substring(65, 1)) = 1 Then
                        StrSql = "  AND (LTRIM(COALESCE(STR(MONTH(IteExpdate), 2), '00')) = " & Code.Substring(6, 2) & ") " _
                                & "AND (LTRIM(COALESCE(SUBSTRING(STR(YEAR(IteExpdate), 4), 3, 2), '00')) = " & Code.Substring(8, 2) & ")"
                    Else
                        StrSql = " AND COALESCE(IteSiz, '00') = " & Code.Substring(6, 2) & " AND COALESCE(IteCol, '00') = " & Code.Substring(8, 2)
                    End If

                    Code = pProdNumber
                End If
            End If

            ' Any other entry is passed on as Code exactly as typed.
            SelectValueFromStock()
        Catch
            ' On failure, such as no selected cell, the unsaved line is removed and Down is sent;
            ' DT20 is still examined below.
            If Not grdConsDetails.CurrentRow.IsNewRow Then
                RemoveRowInGrd(grdConsDetails.CurrentRow)
            End If
            SendKeys.Send("{DOWN}")
        End Try

        ' Several stock rows differ in expiry, size, colour or warehouse. With pCurrentConfig's
        ' character at index 6 equal to 0, the Items dialog picks one; otherwise the first row is
        ' taken as it stands.
        If DT20.Rows.Count > 1 Then

            pProdNumber = Code

            If CDbl(pCurrentConfig.Substring(6, 1)) = 0 Then
                pWareNo = cboWare1.SelectedItem("WareNo")
                Items.ShowDialog(Me)
                Items.Dispose()

                ' An empty pProdNumber after the dialog means nothing was picked. A line with no
                ' quantity yet is removed and focus goes to a new line. A line that already held a
                ' product gets its stored name back in Description.
                If pProdNumber = vbNullString Then

                    If grdConsDetails.Item("Qty", grdConsDetails.SelectedCells(0).RowIndex).Value.ToString = "" Then
                        If Not grdConsDetails.CurrentRow.IsNewRow Then
                            RemoveRowInGrd(grdConsDetails.CurrentRow)
                        End If
                        If grdConsDetails.CurrentCell IsNot Nothing Then GoToNewLineAfterCommit(grdConsDetails.CurrentCell, "Description")
                    Else
                        Code = grdConsDetails.Item("Code", grdConsDetails.SelectedCells(0).RowIndex).Value
                        RetrieveOldValues()
                        UpdateDataGridView = False
                        grdConsDetails.Item("Description", grdConsDetails.SelectedCells(0).RowIndex).Value = DT21.Rows(0).Item("ProdName")
                        UpdateDataGridView = True
                    End If

                Else
                    InsertToConsTempAndGrid()
                End If

            Else

                ' An empty ExpDate becomes Nothing, so the insert's expiry filter matches ''.
                If DT20.Rows(0).Item("ExpDate").ToString = "" Then
                    pExpDate = Nothing
                Else
                    pExpDate = DT20.Rows(0).Item("ExpDate")
                End If
                pIteSize = CStr(DT20.Rows(0).Item("IteSiz"))
                pIteColor = CStr(DT20.Rows(0).Item("IteCol"))
                pWareNo = CStr(DT20.Rows(0).Item("IteWare"))

                InsertToConsTempAndGrid()

            End If

        ElseIf DT20.Rows.Count = 1 Then

            pProdNumber = Code

            If DT20.Rows(0).Item("ExpDate").ToString = "" Then
                pExpDate = Nothing
            Else
                pExpDate = DT20.Rows(0).Item("ExpDate")
            End If
            pIteSize = CStr(DT20.Rows(0).Item("IteSiz"))
            pIteColor = CStr(DT20.Rows(0).Item("IteCol"))
            pWareNo = CStr(DT20.Rows(0).Item("IteWare"))

            ' A single matching row is inserted only while its Qty is above zero.
            If DT20.Rows(0).Item("Qty") > 0 Then
                InsertToConsTempAndGrid()
            Else
                MsgBox("Quantity is Out of Stock")
                If Not grdConsDetails.CurrentRow.IsNewRow Then
                    RemoveRowInGrd(grdConsDetails.CurrentRow)
                End If
                SendKeys.Send("{DOWN}")
            End If

        ElseIf NumericValue = True Then

            ' A numeric entry with no stock row gets the same handling as a cancelled pick from
            ' the Items dialog.
            MsgBox("Item Does Not Exist or Qty is Out of Stock")

            If grdConsDetails.Item("Qty", grdConsDetails.CurrentRow.Index).Value.ToString = "" Then
                If Not grdConsDetails.CurrentRow.IsNewRow Then
                    RemoveRowInGrd(grdConsDetails.CurrentRow)
                End If
                If grdConsDetails.CurrentCell IsNot Nothing Then GoToNewLineAfterCommit(grdConsDetails.CurrentCell, "Description")
            Else
                Code = grdConsDetails.Item("Code", grdConsDetails.CurrentRow.Index).Value
                RetrieveOldValues()
                UpdateDataGridView = False
                grdConsDetails.Item("Description", grdConsDetails.CurrentRow.Index).Value = DT21.Rows(0).Item("ProdName")
                UpdateDataGridView = True
            End If

            SendKeysAfterCommit(Me, "{DOWN}")
        Else
            ' Text that matches nothing opens the stock list, searched with the typed text, for
            ' cboWare1's warehouse.
            pWareNo = cboWare1.SelectedItem("WareNo")

            Try
                StockList.txtSearch.Text = grdConsDetails.Item("Description", grdConsDetails.SelectedCells(0).RowIndex).Value
            Catch
                StockList.txtSearch.Text = ""
            End Try

            StockList.ShowDialog(Me)
            StockList.Dispose()

            ' On cancel, the same handling as the Items dialog applies, except that a removed line
            ' is followed by Down rather than a move to a new line.
            If pProdNumber = vbNullString Then

                If grdConsDetails.Item("Qty", grdConsDetails.CurrentRow.Index).Value.ToString = "" Then
                    If Not grdConsDetails.CurrentRow.IsNewRow Then
                        RemoveRowInGrd(grdConsDetails.CurrentRow)
                    End If
                    SendKeys.Send("{DOWN}")
                Else
                    Code = grdConsDetails.Item("Code", grdConsDetails.SelectedCells(0).RowIndex).Value
                    RetrieveOldValues()
                    UpdateDataGridView = False
                    grdConsDetails.Item("Description", grdConsDetails.SelectedCells(0).RowIndex).Value = DT21.Rows(0).Item("ProdName")
                    UpdateDataGridView = True
                End If


            Else
                ' The picked product number replaces the typed text, so the next CellValueChanged
                ' looks it up as a code.
                grdConsDetails.Item("Description", grdConsDetails.SelectedCells(0).RowIndex).Value = pProdNumber
                SendKeys.Send("{DOWN}")
            End If

        End If

    End Sub

    ''' <summary>
    ''' In New or Modify mode, Enter on the selected Description cell of an empty line below the
    ''' first copies part of the previous line's description: everything before its first space. For
    ''' example, "Shirt cotton blue" gives "Shirt". Marking the key handled keeps the grid from
    ''' processing it.
    ''' </summary>
    Private Sub grdRetDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles grdConsDetails.KeyPress

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If e.KeyChar = Chr(Keys.Enter) Then
                e.Handled = True
                If grdConsDetails.CurrentRow.Cells("Code").Value.ToString = "" And grdConsDetails.CurrentRow.Index <> 0 Then
                    If grdConsDetails.Item("Description", grdConsDetails.SelectedCells(0).RowIndex).Selected Then
                        Dim Desc As String = CStr(grdConsDetails.Item("Description", grdConsDetails.SelectedCells(0).RowIndex - 1).Value)
                        If Not Desc.IndexOf(" ") = -1 Then
                            EnterTextAfterKey(grdConsDetails.CurrentRow.Cells("Description"), Desc.Substring(0, Desc.IndexOf(" ")))
                        Else
                            EnterTextAfterKey(grdConsDetails.CurrentRow.Cells("Description"), Desc)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' In New or Modify mode, the grdBtnStock button opens the stock list for cboWare1's warehouse,
    ''' and grdBtnDelete calls DeleteRecord. Clicks on headers (row index below 0) or on an empty
    ''' grid are ignored, and any error is swallowed.
    ''' </summary>
    Private Sub grdRetDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
    Handles grdConsDetails.CellClick

        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then

            With grdConsDetails

                If .RowCount = 0 Or e.RowIndex < 0 Then
                    Exit Sub
                End If

                Try
                    Dim temp As String = .Columns(e.ColumnIndex).Name

                    If temp = "grdBtnStock" Then

                        With StockList
                            pWareNo = cboWare1.SelectedItem("WareNo")
                            .ShowDialog(Me)
                            .Dispose()
                        End With

                        If pProdNumber = vbNullString Then
                            Exit Sub
                        Else
                            FocusCellAfterList(.CurrentRow.Cells("Description"))
                            ' Making Description the current cell before setting its value means
                            ' CellValueChanged treats the product number as typed Description text
                            ' and looks it up.
                            .CurrentCell = .CurrentRow.Cells("Description")
                            .CurrentCell.Value = pProdNumber
                        End If

                    ElseIf temp = "grdBtnDelete" Then
                        DeleteRecord()

                    End If
                    'End of If condition
                Catch
                    'I'm using try optimization
                End Try

            End With

        End If

    End Sub

End Class

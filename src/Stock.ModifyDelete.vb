' Drives the Stock form's detail toolbar: switching between browsing and editing, saving an edited
' item with its warehouse quantity limits and barcodes, deleting an item once no linked records
' are found, stepping through items and their pictures, and finding items from a list or a scanned
' code. Edit mode is not held in a flag. The handlers branch on button captions
' ("&Modify"/"&Save", "&Close", "&Cancel"), so those caption strings must stay exactly as written.
' Every database step uses the shared objConn, which is opened just before a command and closed
' after it. Item navigation sets IntRow, then reloads through FillDataNew and redraws through
' ShowPosition.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports System.DirectoryServices
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports MultiLibrary.AlvetraClass


Partial Public Class Stock
    Inherits System.Windows.Forms.Form

#Region "Stock Detail Buttons"
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' The caption is the mode switch. "&Modify" enters edit mode; any other caption means the
        ' user is saving the edits.
        If btnModify.Text = "&Modify" Then
            ' An open movement panel is closed through its own click handler first, which restores
            ' the panels it hid, before the button is disabled for editing.
            If btnMouvement.Text = "&Close" Then
                btnMouvement.PerformClick()
            End If
            btnModify.Image = My.Resources.Save
            btnModify.Text = "&Save"
            btnNew.Enabled = False
            btnMouvement.Enabled = False

            txtProdName.Focus()
            EnableButtons()

            ' When the character at index 104 of pCurrentConfig is 1, the parent-item combo is
            ' refilled for the selected product type. The current selection is held in intC and
            ' set back after the refill.
            If CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
                Dim intC As Integer = cboParentItem.SelectedValue
                FillStockCboParentItem(False, cboProdType.SelectedValue)
                cboParentItem.SelectedValue = intC
            End If

            ' Grids are loaded only for tabs that are present in TabControlAll. The save branch
            ' checks the same tabs, so a grid is saved only if its tab exists.
            If TabControlAll.Contains(TabPageMedicalInfo) = True Then
                FillGrdFamGener()
                FillGrdFamily()
                FillGrdGeneric()
            End If

            If TabControlAll.Contains(TabPageInsurance) = True Then
                FillGrdInsurance()
            End If

            If TabControlAll.Contains(TabPageOffers) = True Then
                FillGrdOffers()
                ' The offers grid gets a blank row for entering new offers while editing.
                AddGrdOfferNewRow()
            End If
        Else
            ' A True result from ValidateControls(False) or a False result from ValidateSave stops
            ' the save. Either way the form stays in edit mode with the user's changes intact.
            If ValidateControls(False) Then
                Exit Sub
            End If
            If ValidateSave() = False Then
                Exit Sub
            End If

            Dim strAra As String = txtProdName.Text
            Dim intAra As String = txtProdNumber.Text

            Dim Command As New SqlCommand

            With Command
                .Connection = objConn
                ' One batch does two things. It updates the Stock row keyed by @ProdNumber, then
                ' upserts the item's QtyMinMax row for the configured warehouse: update if the row
                ' exists, insert otherwise. ProdParentNo appears in the SET list only while
                ' cboParentItem is visible; when the combo is hidden, the stored parent stays
                ' unchanged even though @ProdParentNo is still bound. COALESCE writes 0 when
                ' AvgCost or Units arrive as NULL.
                .CommandText = "UPDATE Stock SET ProdName = @ProdName, ProdType = @ProdType, SupNo = @SupNo, CountryNo = @CountryNo, " _
                & "    BrandNo = @BrandNo, DosageNo = @DosageNo, WtVolNo = @WtVolNo, InsideNo = @InsideNo, NSSF = @NSSF, AvgCost = COALESCE(@AvgCost,0), " _
                & "    AvgCostCurr = @AvgCostCurr, LastCost = @LastCost, LastCostCurr = @LastCostCurr, Discount = @Discount, CDiscount = @CDiscount, " _
                & "    VAT = @VAT, Sale = @Sale, SaleCurr = @SaleCurr, QtyMin = @QtyMin, QtyAvg = @QtyAvg, " _
                & "    QtyMax = @QtyMax, IntroDate = @IntroDate, WSale = @WSale, WSaleCurr = @WSaleCurr, " _
                & "    Contra = @Contra, ContraName = @ContraName, ProdLocation = @ProdLocation, ZoneNo = @ZoneNo, BinNo = @BinNo, Production = @Production, " _
                & "    PrintBarc = @PrintBarc, Units = COALESCE(@Units,0), ProdBarcode = @ProdBarcode, ProdPicture1 = @ProdPicture1, ProdIsDisc =@ProdIsDisc  " _
                & IIf(cboParentItem.Visible = True, ", ProdParentNo = @ProdParentNo ", " ") _
                & ", ProdDetails = @ProdDetails, ProdWebsite = @ProdWebsite " _
                & "WHERE ProdNumber = @ProdNumber; " _
                & " " _
                & "IF EXISTS (SELECT ProdNumber FROM QtyMinMax WHERE ProdNumber = @ProdNumber AND WareNo = @WareNo) " _
                & "BEGIN " _
                & "UPDATE QtyMinMax SET QtyMin = @QtyMin, QtyAvg = @QtyAvg, QtyMax = @QtyMax WHERE ProdNumber = @ProdNumber AND WareNo = @WareNo " _
                & "END " _
                & "ELSE " _
                & "BEGIN " _
                & "INSERT INTO QtyMinMax (ProdNumber, QtyMin, QtyAvg, QtyMax, WareNo) VALUES (@ProdNumber, @QtyMin, @QtyAvg, @QtyMax, @WareNo) " _
                & "END "

                With .Parameters
                    .AddWithValue("@ProdNumber", txtProdNumber.Text)
                    .AddWithValue("@ProdName", txtProdName.Text)
                    .AddWithValue("@ProdBarcode", txtProdBarcode.Text)
                    .AddWithValue("@SupNo", txtSupNo.Text)
                    ' This pattern repeats for every combo. With no selection (SelectedIndex -1),
                    ' NULL is stored; otherwise the combo's bound SelectedValue is sent.
                    If cboProdType.SelectedIndex < 0 Then
                        .AddWithValue("@ProdType", System.DBNull.Value)
                    Else
                        .AddWithValue("@ProdType", cboProdType.SelectedValue)
                    End If
                    If cboCountry.SelectedIndex < 0 Then
                        .AddWithValue("@CountryNo", System.DBNull.Value)
                    Else
                        .AddWithValue("@CountryNo", cboCountry.SelectedValue)
                    End If
                    If cboBrand.SelectedIndex < 0 Then
                        .AddWithValue("@BrandNo", System.DBNull.Value)
                    Else
                        .AddWithValue("@BrandNo", cboBrand.SelectedValue)
                    End If
                    If cboDosageForm.SelectedIndex < 0 Then
                        .AddWithValue("@DosageNo", System.DBNull.Value)
                    Else
                        .AddWithValue("@DosageNo", cboDosageForm.SelectedValue)
                    End If
                    If cboWeightVol.SelectedIndex < 0 Then
                        .AddWithValue("@WtVolNo", System.DBNull.Value)
                    Else
                        .AddWithValue("@WtVolNo", cboWeightVol.SelectedValue)
                    End If
                    .AddWithValue("@InsideNo", txtProdInside.Text)

                    .AddWithValue("@Units", (nupUnits.Value))
                    .AddWithValue("@NSSF", CkbNSSF.CheckState)
                    ' Cost, discount, VAT and price text is parsed to Decimal before binding, so
                    ' these columns receive numbers rather than strings.
                    .AddWithValue("@AvgCost", Convert.ToDecimal(txtAverageCost.Text))
                    If cboAvgCostCurr.SelectedIndex < 0 Then
                        .AddWithValue("@AvgCostCurr", System.DBNull.Value)
                    Else
                        .AddWithValue("@AvgCostCurr", cboAvgCostCurr.SelectedValue)
                    End If
                    .AddWithValue("@LastCost", Convert.ToDecimal(txtLastCost.Text))
                    If cboLastCostCurr.SelectedIndex < 0 Then
                        .AddWithValue("@LastCostCurr", System.DBNull.Value)
                    Else
                        .AddWithValue("@LastCostCurr", cboLastCostCurr.SelectedValue)
                    End If
                    .AddWithValue("@Discount", Convert.ToDecimal(txtDiscount.Text))
                    .AddWithValue("@CDiscount", Convert.ToDecimal(txtCDiscount.Text))
                    .AddWithValue("@VAT", Convert.ToDecimal(txtVAT.Text))
                    .AddWithValue("@Sale", Convert.ToDecimal(txtSale.Text))
                    .AddWithValue("@WSale", Convert.ToDecimal(txtWSale.Text))
                    If cboSaleCurr.SelectedIndex < 0 Then
                        .AddWithValue("@SaleCurr", System.DBNull.Value)
                    Else
                        .AddWithValue("@SaleCurr", cboSaleCurr.SelectedValue)
                    End If
                    If cboWSaleCurr.SelectedIndex < 0 Then
                        .AddWithValue("@WSaleCurr", System.DBNull.Value)
                    Else
                        .AddWithValue("@WSaleCurr", cboWSaleCurr.SelectedValue)
                    End If
                    ' The contraindication values come from the shared pContraIndic and
                    ' pContraName strings. A zero-length string is stored as NULL.
                    If pContraIndic.Length = 0 Then
                        .AddWithValue("@Contra", System.DBNull.Value)
                    Else
                        .AddWithValue("@Contra", pContraIndic)
                    End If
                    If pContraName.Length = 0 Then
                        .AddWithValue("@ContraName", System.DBNull.Value)
                    Else
                        .AddWithValue("@ContraName", pContraName)
                    End If
                    ' The quantity limits are bound as text. Both the Stock UPDATE and the
                    ' QtyMinMax upsert use them, so SQL Server converts them to the column types.
                    .AddWithValue("@QtyMin", txtQtyMin.Text)
                    .AddWithValue("@QtyMax", txtQtyMax.Text)
                    .AddWithValue("@QtyAvg", txtQtyAvg.Text)
                    .AddWithValue("@IntroDate", txtIntroDate.Value)
                    .AddWithValue("@ProdLocation", txtLocation.Text)
                    If cboZones.SelectedIndex < 0 Then
                        .AddWithValue("@ZoneNo", System.DBNull.Value)
                    Else
                        .AddWithValue("@ZoneNo", cboZones.SelectedValue)
                    End If
                    If cboBins.SelectedIndex < 0 Then
                        .AddWithValue("@BinNo", System.DBNull.Value)
                    Else
                        .AddWithValue("@BinNo", cboBins.SelectedValue)
                    End If
                    ' Exactly one of the two radio buttons is expected to be checked. Final
                    ' product maps to 1 and raw material maps to 0.
                    If rBtnFinalProduct.Checked = True Then
                        .AddWithValue("@Production", 1)
                    ElseIf rBtnRawMaterial.Checked = True Then
                        .AddWithValue("@Production", 0)
                    End If
                    .AddWithValue("@PrintBarc", ckBxPrint.CheckState)
                    ' The warehouse number comes from the first row of pDTConfig. It selects which
                    ' QtyMinMax row is updated or inserted.
                    .AddWithValue("@WareNo", pDTConfig.Rows(0)("WareNo"))

                    ' An SqlBytes holding no data is bound to ProdPicture1. Picture content is
                    ' written afterwards by SavePictures.
                    Dim sqlPicBytes As New SqlBytes
                    .AddWithValue("@ProdPicture1", sqlPicBytes)
                    .AddWithValue("@ProdIsDisc", ckAllowDiscount.CheckState)
                    ' With no parent selected, 0 is stored.
                    .AddWithValue("@ProdParentNo", IIf(cboParentItem.SelectedValue Is Nothing, 0, cboParentItem.SelectedValue))
                    .AddWithValue("@ProdDetails", txtProductDetails.Text)
                    .AddWithValue("@ProdWebsite", txtWebsite.Text)
                End With
                objConn.Open()
                Try
                    .ExecuteNonQuery()

                    ' The family/generic grids are saved inside the same Try. An SqlException from
                    ' the UPDATE skips them, and an SqlException from either step ends the save
                    ' before the barcode steps run.
                    If TabControlAll.Contains(TabPageMedicalInfo) = True Then
                        SaveGrdFamilyGeneric()
                    End If
                Catch ex As SqlException
                    ' After a database error the connection is closed and the handler exits while
                    ' the form is still in edit mode, so the user can correct the data and press
                    ' Save again.
                    MessageBox.Show(ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                ' The connection is closed and reopened between the Stock batch and the barcode
                ' commands.
                objConn.Close()
                objConn.Open()
                ' The command keeps the UPDATE's parameters, so @ProdNumber is already bound here.
                ' Barcodes are replaced wholesale: all rows for the product are deleted, then the
                ' grid is reinserted. This runs only when the UPDATE above succeeded.
                .CommandText = "DELETE FROM Barcode WHERE ProdNumber = @ProdNumber "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                End Try

                ' Turning off AllowUserToAddRows removes the grid's blank new-row placeholder, so
                ' the loop visits only real rows. The setting stays off after the save.
                grdBarcode.AllowUserToAddRows = False
                For i As Integer = 0 To (grdBarcode.RowCount - 1)
                    If grdBarcode.Rows(i).Cells("Barcode").Value.ToString.Length <> 0 Then
                        .CommandText = "INSERT INTO Barcode (Barcode, ProdNumber) VALUES " _
                        & "             (@Barcode, @ProdNumber); "
                        With .Parameters
                            ' Parameters are cleared on each pass, so each INSERT binds only
                            ' @Barcode and @ProdNumber. For example, a grid of "111", "" and "222"
                            ' produces two inserts, and the blank cell is skipped.
                            .Clear()
                            .AddWithValue("@Barcode", grdBarcode.Rows(i).Cells("Barcode").Value)
                            .AddWithValue("@ProdNumber", txtProdNumber.Text)
                        End With
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            ' A failing barcode insert is reported and the loop continues with the
                            ' next row.
                            MessageBox.Show(ex.Message & "Error 3")
                        End Try
                    End If
                Next
                objConn.Close()
            End With
            ' An edit is logged with the item number, the date and the name. Apostrophes are
            ' removed from the name before it is logged.
            InsertLog(Me.Name, "Edit Item: " & txtProdNumber.Text & " Date: " & Now.Date & " Item: " & txtProdName.Text.Replace("'", ""), False)
            ' Pictures, insurance and offers are saved by their own methods after the Stock and
            ' barcode steps. These still run when a barcode delete or insert failed, because those
            ' errors are only shown.
            SavePictures()

            If TabControlAll.Contains(TabPageInsurance) = True Then
                SaveGrdInsurance()
            End If

            If TabControlAll.Contains(TabPageOffers) = True Then
                SaveGrdOffers()
            End If

            ' The form returns to browse mode: the captions, images and enabled states set when
            ' editing began are restored.
            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            DisableButtons()

            ' The parent combo is refilled with True and 0, the same call Cancel makes. This
            ' undoes the type-filtered fill done on entering edit mode.
            If CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
                FillStockCboParentItem(True, 0)
            End If

            ShowPosition()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Both arrays hold indexes 0 to 7, and index 0 is unused. Each index pairs a table with
        ' the column that holds this item's number in that table.
        Dim strFieldName(7), strTableName(7), strCondition As String
        strFieldName(1) = "ProdNumber" : strTableName(1) = "BillDetails"
        strFieldName(2) = "ProdNumber" : strTableName(2) = "ComDetails"
        strFieldName(3) = "ProdNumber" : strTableName(3) = "RetDetails"
        ' Items rows count only when IteQty is not zero. Items rows with zero quantity do not
        ' block the delete and are removed by the batch below.
        strFieldName(4) = "IteNo" : strTableName(4) = "Items"
        strFieldName(5) = "ProdNumber" : strTableName(5) = "TFormulas"
        strFieldName(6) = "FormulaNo" : strTableName(6) = "ProdTitle"
        strFieldName(7) = "ProdNumber" : strTableName(7) = "ProdDetails"

        ' DT19 is cleared once before the loop, so rows from all seven queries add up to one
        ' total.
        DT19.Clear()

        For i As Integer = 1 To 7
            strCondition = ""
            If strTableName(i) = "Items" Then
                strCondition = " IteQty <> 0 AND "
            End If
            With DA19
                ' A new SelectCommand is built on each pass. The table and column names come from
                ' the fixed arrays; only the item number is a parameter. For index 4 the text is
                ' "SELECT IteNo AS No From Items WHERE  IteQty <> 0 AND IteNo = @Code".
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT " & strFieldName(i) & " AS No From " & strTableName(i) _
                                    & " WHERE " & strCondition & strFieldName(i) & " = @Code"
                    .Parameters.AddWithValue("@Code", txtProdNumber.Text)
                End With
                Try
                    ' All matches from every table accumulate in DT19. For example, 2 BillDetails
                    ' rows plus 1 RetDetails row gives "There is 3 Record". A failing query
                    ' stops the deletion.
                    .Fill(DT19)
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try
            End With
        Next

        ' Any linked row blocks the delete. The total is shown with thousands separators by the
        ' "n0" format.
        If DT19.Rows.Count <> 0 Then
            MessageBox.Show("There is " & CDec(DT19.Rows.Count).ToString("n0") & " Record Linked to this item! You Can Not Deleted", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The user is asked to confirm only after the link check has passed.
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim Command1 As New SqlCommand
        Dim Count As Integer = 0

        With Command1
            .Connection = objConn
            ' This check looks for TFormulas rows where the item is the formula itself
            ' (FormulaNo), not where it is used inside one (ProdNumber, checked above). A nonzero
            ' count asks for a second confirmation because the delete batch removes those rows
            ' too. If the query fails, Count stays 0 and no extra prompt appears.
            .CommandText = "SELECT COUNT(*) AS Nbr FROM TFormulas WHERE FormulaNo = @Code "
            .Parameters.AddWithValue("@Code", txtProdNumber.Text)

            Try
                objConn.Open()
                Count = .ExecuteScalar()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        If Count <> 0 Then
            If MessageBox.Show("This Item has a Formula! Are You Sure You Want To Delete This Formula?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Dim intID As Integer = BindingContext(DV).Position - 1
        Dim Command As New SqlCommand

        If intID < 0 Then intID = 0

        With Command
            .Connection = objConn
            ' One batch removes the item from Stock and from nine related tables, all matched on
            ' @Code. If it fails, the error is shown and the handler exits before logging or
            ' reloading.
            .CommandText = "DELETE FROM Stock     WHERE ProdNumber = @Code; " _
                        & "DELETE FROM Barcode   WHERE ProdNumber = @Code; " _
                        & "DELETE FROM ProdPicture WHERE ProdNumber = @Code; " _
                        & "DELETE FROM QtyMinMax WHERE ProdNumber = @Code; " _
                        & "DELETE FROM Offers    WHERE ProdNumber = @Code; " _
                        & "DELETE FROM OrgStock  WHERE ProdNumber = @Code; " _
                        & "DELETE FROM Items     WHERE IteNo      = @Code; " _
                        & "DELETE FROM ProdFam   WHERE ProdNumber = @Code; " _
                        & "DELETE FROM ProdGen   WHERE ProdNumber = @Code; " _
                        & "DELETE FROM TFormulas WHERE FormulaNo  = @Code; "
            .Parameters.AddWithValue("@Code", txtProdNumber.Text)

            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
        End With
        InsertLog(Me.Name, "Delete Item: " & txtProdNumber.Text & " Date: " & Now.Date & " Item: " & txtProdName.Text.Replace("'", ""), False)

        ' After the delete, IntRow steps back one position and the list is reloaded in the current
        ' sort order, by code or by name. When no items remain (IntCountAllRow is 0), the
        ' status-strip entry is removed and the form closes; otherwise the Formulas form is
        ' closed.
        IntRow = IntRow - 1
        FillDataNew(IIf(RbtnCode.Checked = True, "ProdNumber", "ProdName"), "", True)
        ShowPosition()
        If IntCountAllRow = 0 Then
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MStock)
            Me.Close()
        Else
            Formulas.Close()
        End If
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' IntRow is a 1-based position in the sorted item list. The navigation buttons change it,
        ' then FillDataNew reloads with the sort column chosen by RbtnCode. First sets it to 1 and
        ' Last sets it to IntCountAllRow.
        IntRow = IntRow - 1
        FillDataNew(IIf(RbtnCode.Checked = True, "ProdNumber", "ProdName"), "", True)
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        IntRow = IntRow + 1
        FillDataNew(IIf(RbtnCode.Checked = True, "ProdNumber", "ProdName"), "", True)
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        IntRow = 1
        FillDataNew(IIf(RbtnCode.Checked = True, "ProdNumber", "ProdName"), "", True)
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        IntRow = IntCountAllRow
        FillDataNew(IIf(RbtnCode.Checked = True, "ProdNumber", "ProdName"), "", True)
        ShowPosition()
    End Sub

    Private Sub btnPreviousPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePreviousPic.Click
        ' CurrencyManager limits Position to the range of its list, so stepping past the first or
        ' last picture leaves the position at that end. ShowPicture then displays the picture at
        ' that position.
        PicCurrencyManager.Position -= 1
        ShowPicture()
    End Sub

    Private Sub btnNextPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNextPic.Click
        PicCurrencyManager.Position += 1
        ShowPicture()
    End Sub

    Private Sub btnFirstPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirstPic.Click
        PicCurrencyManager.Position = 0
        ShowPicture()
    End Sub

    Private Sub btnLastPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLastPic.Click
        PicCurrencyManager.Position = PicCurrencyManager.Count - 1
        ShowPicture()
    End Sub

    ''' <summary>
    ''' An empty code does nothing. The code sort is switched on with StockFinishLoad held False
    ''' during the change, and the item is loaded by ProdNumber. If the user had been sorting by
    ''' description, RbtnDesc is checked again afterwards, this time with StockFinishLoad True.
    ''' </summary>
    Sub FindStockItem(ByVal intCode As String)
        If intCode = "" Then Exit Sub
        Dim bool2 As Boolean
        bool2 = True
        If RbtnCode.Checked = False Then bool2 = False
        StockFinishLoad = False
        RbtnCode.Checked = True
        StockFinishLoad = True
        FillDataNew("ProdNumber", intCode, False)
        ShowPosition()
        If bool2 = False Then RbtnDesc.Checked = True
    End Sub

    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        ' The shared pProdNumber is set to the current item before the list dialog opens. Whatever
        ' it holds after the dialog closes is looked up, so an unchanged value reloads the current
        ' item.
        pProdNumber = txtProdNumber.Text
        StockList.ShowDialog(Me)
        StockList.Dispose()
        FindStockItem(pProdNumber)
    End Sub

    ''' <summary>
    ''' A code read in (CardSwipe, "Enter Code") is looked up as the item's barcode (Stock.ProdBarcode,
    ''' then the Barcode table) and the item is shown. Configuration flag 48 adds the zero some
    ''' readers drop at the beginning.
    ''' </summary>
    Private Sub btnReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReader.Click
        CardSwipe.lblTitle.Text = "Enter Code"
        CardSwipe.ShowDialog(Me)
        CardSwipe.Dispose()
        ' The code typed or read into the dialog arrives in the shared pStrLCard. An empty value
        ' ends the lookup.
        If pStrLCard = "" Then Exit Sub
        Dim strCode As String = pStrLCard
        If pCurrentConfig.Substring(48, 1) = 1 Then strCode = "0" & strCode

        Dim cmd As New SqlCommand("SELECT ProdNumber FROM Stock WHERE ProdBarcode = @Barcode ", objConn)
        cmd.Parameters.AddWithValue("@Barcode", strCode)
        Dim Result As Object = Nothing
        objConn.Open()
        Try
            Result = cmd.ExecuteScalar()
            ' ExecuteScalar returns Nothing when no row matches, and only then is the Barcode
            ' table tried. A matched row with a NULL ProdNumber returns DBNull, which the check
            ' below also reports as an invalid code.
            If Result Is Nothing Then
                cmd.CommandText = "SELECT ProdNumber FROM Barcode WHERE Barcode = @Barcode "
                Result = cmd.ExecuteScalar()
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' The catch does not exit, so the connection is closed after a failed query too, and
        ' Result is still Nothing.
        objConn.Close()
        If Result Is Nothing OrElse IsDBNull(Result) Then
            MsgBox("Invalid Code", MsgBoxStyle.Critical, "Attention")
        Else
            FindStockItem(Result.ToString)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The "&Cancel" caption means an edit or a new entry is in progress, and the user must
        ' confirm before it is discarded. With no items in DV, the form simply closes.
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            If DV.Count = 0 Then
                Me.Close()
                MainMenu.StatusStrip1.Items.Remove(MainMenu.MStock)
                Exit Sub
            ElseIf btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
                btnNew.Text = "&New"
                btnNew.Image = My.Resources.NewFile
                btnModify.Enabled = True
                DisableButtons()
                ' Cancelling a new item restores browse mode and reloads the record at the current
                ' DV position by its ProdNumber.
                FindStockItem(DV(BindingContext(DV).Position).Row.Item("ProdNumber"))
            ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnNew.Enabled = True
                DisableButtons()

                ' Cancelling an edit calls ValidateControls(True) and refills the parent combo in
                ' the same way a completed save does, then redraws the current item.
                ValidateControls(True)

                If CDbl(pCurrentConfig.Substring(104, 1)) = 1 Then
                    FillStockCboParentItem(True, 0)
                End If

                ShowPosition()
            End If
        Else
            ' Outside edit mode the button closes the form and removes its status-strip entry.
            Me.Close()
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MStock)
        End If
    End Sub

    Private Sub btnSupplier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupplier.Click
        ' Shared variables carry data to and from the supplier dialog. pFormName is set before the
        ' dialog opens. pStrCode and pStrName are copied into the supplier fields after it closes,
        ' whatever they hold.
        pFormName = "SuppliersActive"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        txtSupNo.Text = pStrCode
        txtSupName.Text = pStrName
        cboCountry.Focus()
    End Sub

    Private Sub btnMouvement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMouvement.Click
        ' The caption toggles the panel. Opening hides the alternative and interaction panels,
        ' shrinks the button to 40 high and fills the movement grids. Closing restores the 57
        ' height and shows those panels and btnContra again only when the character at index 65 of
        ' pCurrentConfig is 1.
        If btnMouvement.Text = "&Close" Then
            btnMouvement.Text = "Movement"
            btnMouvement.Size = New Point(65, 57)
            btnMouvement.Image = My.Resources.Movement
            If CDbl(pCurrentConfig.Substring(65, 1)) = 1 Then
                btnContra.Visible = True
                lblDrugAltern.Visible = True
                grdAltenative.Visible = True
                grdInteract.Visible = True
                grBxAltern1.Visible = True
                grBxAltern2.Visible = True
            End If
        Else
            lblDrugAltern.Visible = False
            grdAltenative.Visible = False
            grdInteract.Visible = False
            grBxAltern1.Visible = False
            grBxAltern2.Visible = False

            btnMouvement.Text = "&Close"
            btnMouvement.Size = New Point(65, 40)
            btnMouvement.Image = My.Resources.CloseMini
            btnContra.Visible = False
            FillGrds()
        End If
    End Sub

    ''' <summary>
    ''' This handler serves both tab controls, so changing the tab on either one refills the grids.
    ''' </summary>
    Private Sub TabControlMovements_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlMovements.SelectedIndexChanged, TabControlAll.SelectedIndexChanged
        FillGrds()
    End Sub

    Private Sub grdMouvSales_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdMovSales.DoubleClick
        ' Double-clicking a row in the sales movement grid calls ViewSale.
        ViewSale()
    End Sub

#End Region

End Class

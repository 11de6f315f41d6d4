' Adds a new stock item from the Stock form through one button, btnNew_Click, that works in two
' steps. The first click clears the form to blank defaults and relabels the button Save. The
' second click validates, inserts the Stock row and upserts QtyMinMax in one batch, replaces the
' item's barcodes, logs the action, saves pictures, insurance and offers, then reloads the form.
' The shared objConn is opened and closed around each batch. Settings come from pCurrentConfig
' (flag character at index 104) and from row 0 of pDTConfig (default currency and warehouse).
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient


Partial Public Class Stock

    Inherits System.Windows.Forms.Form



#Region " New Data"

    ''' <summary>
    ''' The button's own text holds the mode: "&amp;New" means clear the form, anything else means
    ''' save. The text is switched to "&amp;Save" at the end of the first branch and back to
    ''' "&amp;New" after a successful save.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim i As Integer
        Dim intCurrent As Integer
        Dim accessBit As Boolean
        Dim insertProdNo As String
        Dim insertProdName As String
        Dim image As System.Data.SqlTypes.SqlBytes
        If btnNew.Text = "&New" Then


            ' FillStockAutoNumber is called here and again in the save branch, just before
            ' txtProdNumber is read for the insert and every later step.
            FillStockAutoNumber()
            txtProdName.Text = ""
            txtProdBarcode.Text = ""
            ' Numeric boxes get "0" or "0.00" so that the Convert.ToDecimal calls at save time
            ' have text to parse even if the user never edits them.
            txtProdInside.Text = "0"
            txtAverageCost.Text = "0.00"
            txtLastCost.Text = "0.00"
            txtRealCost.Text = "0.00"
            txtDiscount.Text = "0.00"
            txtCDiscount.Text = "0.00"
            txtVAT.Text = "0.00"
            txtSale.Text = "0.00"
            txtSaleTTC.Text = "0.00"
            txtWSale.Text = "0.00"
            txtQtyExist.Text = "0"
            txtQtyAvg.Text = "0"
            txtQtyMin.Text = "0"
            txtQtyMax.Text = "0"
            txtWebsite.Text = ""
            txtIntroDate.Value = Now()
            ' An empty pContraIndic is sent as DBNull for the Contra column at save time.
            pContraIndic = ""
            txtLocation.Text = ""
            CkbNSSF.Checked = False
            ckBxPrint.Checked = True
            ckAllowDiscount.Checked = True
            ProdPicture.Image = Nothing
            ImageByte = Nothing
            DTPictues.Clear()

            ' All four currency lists default to DefaultCurr from the first row of pDTConfig, so
            ' that table must hold at least one row.
            cboAvgCostCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
            cboLastCostCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
            cboSaleCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
            cboWSaleCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")


            cboParentItem.SelectedValue = 0

            txtProductDetails.Text = ""


            ' Each grid is unbound and its columns are removed as well as its rows, so no old
            ' layout carries over into the new item.
            With grdFamily
                .DataSource = Nothing
                .Rows.Clear()
                .Columns.Clear()
            End With

            With grdGeneric
                .DataSource = Nothing
                .Rows.Clear()
                .Columns.Clear()
            End With

            With grdAltenative
                .DataSource = Nothing
                .Rows.Clear()
                .Columns.Clear()
            End With

            ' The save branch later reads this grid's "Barcode" column to write the Barcode table.
            FillGrdBarcode()

            ' The character at index 104 is compared with the number 1, so the string must be at
            ' least 105 characters long. When set, the parent list is refilled for the chosen
            ' product type, and the value selected before the refill is put back afterwards.
            If pCurrentConfig.Substring(104, 1) = 1 Then
                intCurrent = cboParentItem.SelectedValue


                FillStockCboParentItem(False, cboProdType.SelectedValue)
                cboParentItem.SelectedValue = intCurrent
            End If
            ' Insurance and offer data are reset only when their tab pages are on the form. The
            ' offers grid also gets one blank row to start from.
            If Me.TabControlAll.Contains(Me.TabPageInsurance) Then DTIns.Clear()
            If Me.TabControlAll.Contains(Me.TabPageOffers) Then
                DTOffers.Clear()
                AddGrdOfferNewRow()
            End If

            grdQty.DataSource = Nothing

            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnModify.Enabled = False
            EnableButtons()
            txtProdName.Focus()
        Else
            ' The two checks use opposite senses: ValidateControls returning True stops the save,
            ' while ValidateSave returning False stops it.
            accessBit = ValidateControls(False)

            If accessBit Then Exit Sub

            accessBit = ValidateSave()

            If Not accessBit Then Exit Sub

            FillStockAutoNumber()
            insertProdName = txtProdName.Text
            insertProdNo = txtProdNumber.Text


            ' One command object serves the insert, the barcode delete and every barcode insert.
            ' Its parameters from the insert stay attached until the barcode loop clears them.
            Dim cmdNew As New SqlClient.SqlCommand
            With cmdNew
                .Connection = objConn

                ' Two statements run as one batch. The Stock row is inserted, then QtyMinMax is
                ' updated if it already has a row for this number and warehouse, or inserted if
                ' not. The same min, avg and max values go to both tables.
                .CommandText = "INSERT INTO Stock  (ProdNumber, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, InsideNo, NSSF, AvgCost, AvgCostCurr, " & _
                "  LastCost, LastCostCurr, Discount, CDiscount, VAT, Sale, SaleCurr, QtyMin, QtyAvg, QtyMax, IntroDate, WSale, WSaleCurr,  " & _
                " Contra, ContraName, ProdLocation, ZoneNo, BinNo, Production, PrintBarc, Units, ProdBarcode, ProdPicture1, ProdIsDisc, ProdParentNo, ProdDetails, ProdWebsite) " & _
                "VALUES (@ProdNumber, @ProdName, @ProdType, @SupNo, @CountryNo, @BrandNo, @DosageNo, @WtVolNo, @InsideNo, @NSSF, @AvgCost, @AvgCostCurr,  " & _
                "       @LastCost, @LastCostCurr, @Discount, @CDiscount, @VAT, @Sale, @SaleCurr, @QtyMin, @QtyAvg, @QtyMax, @IntroDate, @WSale, @WSaleCurr, " & _
                "        @Contra, @ContraName, @ProdLocation, @ZoneNo, @BinNo, @Production, @PrintBarc, @Units, @ProdBarcode, @ProdPicture1, @ProdIsDisc, @ProdParentNo, @ProdDetails, @ProdWebsite);" & _
                " IF EXISTS (SELECT ProdNumber FROM QtyMinMax WHERE ProdNumber = @ProdNumber AND WareNo = @WareNo) BEGIN" & _
                " UPDATE QtyMinMax" & _
                " SET QtyMin = @QtyMin, QtyAvg = @QtyAvg, QtyMax = @QtyMax WHERE ProdNumber = @ProdNumber AND WareNo = @WareNo" & _
                " END" & _
                " ELSE" & _
                " BEGIN" & _
                " INSERT INTO QtyMinMax (ProdNumber, QtyMin, QtyAvg, QtyMax, WareNo) VALUES (@ProdNumber, @QtyMin, @QtyAvg, @QtyMax, @WareNo)" & _
                " END "

                With .Parameters
                    .AddWithValue("@ProdNumber", txtProdNumber.Text)
                    .AddWithValue("@ProdName", txtProdName.Text)
                    .AddWithValue("@ProdBarcode", txtProdBarcode.Text)
                    .AddWithValue("@SupNo", txtSupNo.Text)
                    ' Every lookup list follows the same rule: no selection (SelectedIndex below
                    ' 0) is sent as DBNull, otherwise its SelectedValue is sent.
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
                    .AddWithValue("@Units", nupUnits.Value)
                    ' CheckState is sent as its enum value, so Checked goes as 1 and Unchecked as
                    ' 0.
                    .AddWithValue("@NSSF", CkbNSSF.CheckState)
                    ' Convert.ToDecimal parses with the current culture, so "1.50" becomes 1.5
                    ' where the decimal separator is a period.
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

                    ' The quantity boxes are sent as text, and SQL Server converts them to the
                    ' column type.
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

                    ' A final product is stored as Production 1 and a raw material as 0.
                    If rBtnFinalProduct.Checked Then
                        .AddWithValue("@Production", 1)
                    ElseIf rBtnRawMaterial.Checked Then
                        .AddWithValue("@Production", 0)
                    End If

                    .AddWithValue("@PrintBarc", ckBxPrint.CheckState)
                    ' The warehouse for the QtyMinMax upsert comes from the configuration row, not
                    ' from anything on the form.
                    .AddWithValue("@WareNo", pDTConfig.Rows(0)("WareNo"))

                    ' A SqlBytes built with no arguments is a null value, so ProdPicture1 is
                    ' written as NULL by this insert.
                    image = New System.Data.SqlTypes.SqlBytes
                    .AddWithValue("@ProdPicture1", image)
                    .AddWithValue("@ProdIsDisc", ckAllowDiscount.CheckState)
                    ' IIf evaluates both branches. With no parent selected, 0 is stored.
                    .AddWithValue("@ProdParentNo", IIf(cboParentItem.SelectedValue Is Nothing, 0, cboParentItem.SelectedValue))
                    .AddWithValue("@ProdDetails", txtProductDetails.Text)
                    .AddWithValue("@ProdWebsite", txtWebsite.Text)

                End With
                ' Open is outside the Try, so objConn must be closed on entry or this throws. A
                ' failed insert shows a message and leaves the form in its Save state; the
                ' barcode, log, picture, insurance and offer steps below are skipped.
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                    ' SaveGrdFamilyGeneric runs inside the same Try, so its SqlExceptions also
                    ' show a message and end the method. By then the Stock row has already been
                    ' written.
                    SaveGrdFamilyGeneric()
                Catch ex As SqlClient.SqlException
                    MessageBox.Show(ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try
                objConn.Close()

                objConn.Open()

                ' The DELETE reuses the @ProdNumber parameter still on the command from the
                ' insert. It removes any existing Barcode rows for this number before the grid
                ' rows are added. If it fails, a message is shown and the loop still runs.
                .CommandText = "DELETE FROM Barcode WHERE ProdNumber = @ProdNumber"
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MessageBox.Show(ex.Message)
                End Try

                ' Turning off the new-row placeholder keeps it out of RowCount. For example, three
                ' entered barcodes give RowCount 3, not 4.
                grdBarcode.AllowUserToAddRows = False
                For i = 0 To grdBarcode.RowCount - 1
                    ' Rows whose Barcode cell is empty text are skipped.
                    If grdBarcode.Rows(i).Cells("Barcode").Value.ToString.Length <> 0 Then
                        .CommandText = "INSERT INTO Barcode (Barcode, ProdNumber) VALUES (@Barcode, @ProdNumber); "
                        With .Parameters
                            ' Clearing the parameters leaves only @Barcode and @ProdNumber on the
                            ' command for each row. A failed row shows its message with "Error 3"
                            ' appended, and the loop goes on to the next row.
                            .Clear()
                            .AddWithValue("@Barcode", grdBarcode.Rows(i).Cells("Barcode").Value)
                            .AddWithValue("@ProdNumber", txtProdNumber.Text)
                        End With

                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlClient.SqlException
                            MessageBox.Show(ex.Message & "Error 3")
                        End Try
                    End If
                Next


                objConn.Close()

            End With
            ' Apostrophes are removed from the item name before it goes into the log text, which
            ' also carries the new number and today's date.
            InsertLog(Me.Name, "New Item: " & txtProdNumber.Text & " Date: " & Now.Date & " Item: " & txtProdName.Text.Replace("'", ""), False)

            ' These run after objConn is closed, and only when the insert succeeded.
            SavePictures()
            If Me.TabControlAll.Contains(Me.TabPageInsurance) Then SaveGrdInsurance()
            If Me.TabControlAll.Contains(Me.TabPageOffers) Then SaveGrdOffers()
            ' pProdNumber is updated to the number just saved.
            pProdNumber = txtProdNumber.Text
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            DisableButtons()

            ' The form reloads the new item by code or by name, following whichever search option
            ' is selected.
            If RbtnCode.Checked = True Then
                FillDataNew("ProdNumber", txtProdNumber.Text, False)
            Else
                FillDataNew("ProdName", txtProdName.Text, False)
            End If

            ' After the save, the parent list is refilled with True and 0, under the same
            ' configuration flag as in the New branch.
            If pCurrentConfig.Substring(104, 1) = 1 Then
                FillStockCboParentItem(True, 0)
            End If
            ShowPosition()

        End If

    End Sub


#End Region

End Class

' Loads one station's settings into the Configure form and can seed a default settings row.
' BindFields first decodes pCurrentConfig, a string of one-character flags read by position, into
' check boxes, the expiry-months spinner and the drawer radio buttons. It then copies columns from
' the first row of pDTConfig into combo boxes and text boxes. Last, it hides or disables options
' that depend on other flags or on the local machine. InsertFirstRowConfigure writes a default row
' for PcName only when pDTConfig is empty, then calls MainMenu.ReconfigureSoftware.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports MultiLibrary.AlvetraClass
Partial Public Class Configure
    Inherits System.Windows.Forms.Form
#Region "Methods"
    Private Sub BindFields()
        ' This read sits outside both Try blocks, so an empty pDTConfig raises here before any
        ' control is set.
        Dim lDataRow As DataRow = pDTConfig.Rows(0)
        Try
            Dim lConfig As String = pCurrentConfig
            ' Each single character converts implicitly to the CheckState enum: "0" is Unchecked,
            ' "1" Checked and "2" Indeterminate. A non-digit character or a string shorter than a
            ' given position throws and jumps to the empty Catch. Every control before that
            ' position keeps its new value, and every control after it keeps its old one. For
            ' example, a 50-character string sets positions 0 to 49 and stops at
            ' ckItemsSerialNumber (index 50).
            ckPMCurr.CheckState = lConfig.Substring(0, 1)
            ckPMWare.CheckState = lConfig.Substring(1, 1)
            ckExpiryDates.CheckState = lConfig.Substring(2, 1)
            ' Only one digit is read, so the month count stored here is 0 to 9. A value outside
            ' the spinner's Minimum and Maximum throws and ends the flag decoding like a bad
            ' character.
            nupExpMonths.Value = lConfig.Substring(3, 1)
            ckVAT.CheckState = lConfig.Substring(4, 1)
            ckAutoNewSale.CheckState = lConfig.Substring(5, 1)
            ckAutoExpdate.CheckState = lConfig.Substring(6, 1)
            ckStokListFilter.CheckState = lConfig.Substring(7, 1)
            ckSTQtyExist.CheckState = lConfig.Substring(8, 1)
            ckShowProfitOnSale.CheckState = lConfig.Substring(9, 1)
            ckConsignment.CheckState = lConfig.Substring(10, 1)
            ckCalculateProfitCost.CheckState = lConfig.Substring(11, 1)
            ckStBarcode.CheckState = lConfig.Substring(12, 1)
            ckSizCol.CheckState = lConfig.Substring(13, 1)
            ckGrdCode.CheckState = lConfig.Substring(14, 1)
            ckInitialCost.CheckState = lConfig.Substring(15, 1)
            ckPurchOffer.CheckState = lConfig.Substring(16, 1)
            ckPrintPreview.CheckState = lConfig.Substring(17, 1)
            ckDrawer.CheckState = lConfig.Substring(18, 1)
            ckCOffer.CheckState = lConfig.Substring(19, 1)
            ckLCard.CheckState = lConfig.Substring(20, 1)
            ckGCard.CheckState = lConfig.Substring(21, 1)
            ckCash.CheckState = lConfig.Substring(22, 1)
            ckRecvChecks.CheckState = lConfig.Substring(23, 1)
            ckCreditCard.CheckState = lConfig.Substring(24, 1)
            ckBins.CheckState = lConfig.Substring(25, 1)
            ckZones.CheckState = lConfig.Substring(26, 1)
            ckDisplay.CheckState = lConfig.Substring(27, 1)
            ' Positions 28 to 30 pick the cash drawer connection. A radio button is only set when
            ' its character is "1"; a "0" leaves the button as it was. They are set in the order
            ' serial, 6-pin, USB, so a later "1" is applied last.
            If lConfig.Substring(28, 1) = 1 Then RBtnDrwSerial.Checked = True
            If lConfig.Substring(29, 1) = 1 Then RBtnDrw6pin.Checked = True
            If lConfig.Substring(30, 1) = 1 Then RBtnDrwUSB.Checked = True
            ckBarcodeThermal.CheckState = lConfig.Substring(31, 1)
            ckDiscount.CheckState = lConfig.Substring(32, 1)
            ckOrg.CheckState = lConfig.Substring(33, 1)
            ckPrintBarcode.CheckState = lConfig.Substring(34, 1)
            ckAutoPrint.CheckState = lConfig.Substring(35, 1)
            ckMultiPrice.CheckState = lConfig.Substring(36, 1)
            ckMultiCompany.CheckState = lConfig.Substring(37, 1)
            ckRoundNbrs.CheckState = lConfig.Substring(38, 1)
            ckSaleQtyMin.CheckState = lConfig.Substring(39, 1)
            ckSaleLesserExpDate.CheckState = lConfig.Substring(40, 1)
            ckSaleDiseases.CheckState = lConfig.Substring(41, 1)
            ckSaleContra.CheckState = lConfig.Substring(42, 1)
            ckSaleOrganizations.CheckState = lConfig.Substring(43, 1)
            ckProduction.CheckState = lConfig.Substring(44, 1)
            ckLabConnPharmacy.CheckState = lConfig.Substring(45, 1)
            ckCalcAvgSale.CheckState = lConfig.Substring(46, 1)
            ckIncreaseStockPrice.CheckState = lConfig.Substring(47, 1)
            ckBarcodeReaderAdd0.CheckState = lConfig.Substring(48, 1)
            ckIncreaseQtyInSales.CheckState = lConfig.Substring(49, 1)
            ckItemsSerialNumber.CheckState = lConfig.Substring(50, 1)
            ckCreditors.CheckState = lConfig.Substring(51, 1)
            ckEvents.CheckState = lConfig.Substring(52, 1)
            ckEventConnectToServer.CheckState = lConfig.Substring(53, 1)
            ckEventsPOS.CheckState = lConfig.Substring(54, 1)
            ckClientsConnectToServer.CheckState = lConfig.Substring(55, 1)
            ckEAN13Barcode.CheckState = lConfig.Substring(56, 1)
            ckShowBanners.CheckState = lConfig.Substring(57, 1)
            ckMultiCurrAccount.CheckState = lConfig.Substring(58, 1)
            ckSynchData.CheckState = lConfig.Substring(59, 1)
            ckPrintWholeSale.CheckState = lConfig.Substring(60, 1)
            ckSaleByCard.CheckState = lConfig.Substring(61, 1)
            ckInactiveProducts.CheckState = lConfig.Substring(62, 1)
            ckPurchaseMultiWare.CheckState = lConfig.Substring(63, 1)
            ckTransferImportCom.CheckState = lConfig.Substring(64, 1)
            ckMedicalInfo.CheckState = lConfig.Substring(65, 1)
            ckWholeSale.CheckState = lConfig.Substring(66, 1)
            ckCDisc.CheckState = lConfig.Substring(67, 1)
            ckSaleUnit.CheckState = lConfig.Substring(68, 1)
            ckSalesOrder.CheckState = lConfig.Substring(69, 1)
            ckPurchOrder.CheckState = lConfig.Substring(70, 1)
            ckStockBarcode.CheckState = lConfig.Substring(71, 1)
            ckStockMultiBarcode.CheckState = lConfig.Substring(72, 1)
            ckCashMov.CheckState = lConfig.Substring(73, 1)
            ckReceipts.CheckState = lConfig.Substring(74, 1)
            ckPayments.CheckState = lConfig.Substring(75, 1)
            ckStatofAccounts.CheckState = lConfig.Substring(76, 1)
            ckExpenses.CheckState = lConfig.Substring(77, 1)
            ckBank.CheckState = lConfig.Substring(78, 1)
            ckPayChecks.CheckState = lConfig.Substring(79, 1)
            ckPreviousBalance.CheckState = lConfig.Substring(80, 1)
            ckSecurity.CheckState = lConfig.Substring(81, 1)
            ckClients.CheckState = lConfig.Substring(82, 1)
            ckSalesman.CheckState = lConfig.Substring(83, 1)
            ckExportQBooks.CheckState = lConfig.Substring(84, 1)
            ckTouchSceen.CheckState = lConfig.Substring(85, 1)
            ckConstruction.CheckState = lConfig.Substring(86, 1)
            ckDecimalPurchQty.CheckState = lConfig.Substring(87, 1)
            ckPartners.CheckState = lConfig.Substring(88, 1)
            ckMiniReceipt.CheckState = lConfig.Substring(89, 1)
            ckStokListCode.CheckState = lConfig.Substring(90, 1)
            ckAutoAccounting.CheckState = lConfig.Substring(91, 1)
            ckRestoreData.CheckState = lConfig.Substring(92, 1)
            ckOnlyAccounting.CheckState = lConfig.Substring(93, 1)
            ckHideDiscount.CheckState = lConfig.Substring(94, 1)
            ckDeliverySystem.CheckState = lConfig.Substring(95, 1)
            ckCNote.CheckState = lConfig.Substring(96, 1)
            ckStockNoPriceChange.CheckState = lConfig.Substring(97, 1)
            ckInsuranceComp.CheckState = lConfig.Substring(98, 1)
            ckUpdateDatabase.CheckState = lConfig.Substring(99, 1)
            ckAccounting.CheckState = lConfig.Substring(100, 1)
            ckPrintDiscount.CheckState = lConfig.Substring(101, 1)
            ckAttendance.CheckState = lConfig.Substring(102, 1)
            ckProforma.CheckState = lConfig.Substring(103, 1)
            ckLaboratory.CheckState = lConfig.Substring(104, 1)
            ckWithoutPrices.CheckState = lConfig.Substring(105, 1)
            ckRenamePurchaseSale.CheckState = lConfig.Substring(106, 1)
            ckNotifyClients.CheckState = lConfig.Substring(107, 1)
            ckFollowup.CheckState = lConfig.Substring(108, 1)
            ckBelbeNor.CheckState = lConfig.Substring(109, 1)
            ckReturnDoNotChangePrice.CheckState = lConfig.Substring(110, 1)
            lConfig = Nothing
        Catch ex As Exception

        End Try

        ' Only SqlException is caught here. A missing column, a value that cannot convert, or a
        ' number outside a spinner's range raises out of BindFields to its caller.
        Try
            ' Warehouse, currencies, application type, barcode type and linked server match on the
            ' combo's bound value. The printer and port combos match on the item itself, using the
            ' column's text.
            cboWare.SelectedValue = lDataRow.Item("WareNo")
            cboCurrSettl.SelectedValue = lDataRow.Item("CurrNo")
            cboCurrDefault.SelectedValue = lDataRow.Item("DefaultCurr")
            cboAcc2ndCurr.SelectedValue = lDataRow.Item("AccountCurrNo")
            cboLaserPrinter.SelectedItem = lDataRow.Item("LaserPrinter").ToString
            cboBarcodePrinter.SelectedItem = lDataRow.Item("BarcodePrinter").ToString
            cboReceiptPrinter.SelectedItem = lDataRow.Item("ReceiptPrinter").ToString
            cboLabelPrinter.SelectedItem = lDataRow.Item("LabelPrinter").ToString
            cboDrwSerialPort.SelectedItem = lDataRow.Item("DrawerPort").ToString
            cboDspSerialPort.SelectedItem = lDataRow.Item("DisplayPort").ToString
            cboAppType.SelectedValue = lDataRow.Item("LocType").ToString
            cboBarcode.SelectedValue = lDataRow.Item("BarNo")
            txtMsg1.Text = lDataRow.Item("DisplayMsg1").ToString
            txtMsg2.Text = lDataRow.Item("DisplayMsg2").ToString
            txtOnReceipt.Text = lDataRow.Item("TextOnReceipt").ToString
            ' A DBNull is replaced inside the DataRow itself, not only on screen, so later readers
            ' of pDTConfig see 0, 50 and 50. These are the same values InsertFirstRowConfigure
            ' inserts for a new station.
            If lDataRow.Item("RoundValue") Is DBNull.Value Then lDataRow.Item("RoundValue") = 0
            txtRoundValue.Text = lDataRow.Item("RoundValue")
            ' RoundUpPer and RoundDownPer go into spinners, so stored values must fall inside
            ' those controls' ranges.
            If lDataRow.Item("RoundUpPer") Is DBNull.Value Then lDataRow.Item("RoundUpPer") = 50
            nupRoundUp.Value = lDataRow.Item("RoundUpPer")
            If lDataRow.Item("RoundDownPer") Is DBNull.Value Then lDataRow.Item("RoundDownPer") = 50
            nupRoundDown.Value = lDataRow.Item("RoundDownPer")

            cboLinkedServerName.SelectedValue = lDataRow.Item("EventServerName").ToString
        Catch ex As SqlException

        End Try
        ' The linked server list is disabled only when neither the events-server flag nor the
        ' clients-server flag is checked. Nothing in BindFields ever sets Enabled back to True.
        If ckEventConnectToServer.Checked = False And ckClientsConnectToServer.Checked = False Then
            cboLinkedServerName.Enabled = False
        End If

        lDataRow = Nothing
        ' Dependent options are overridden after decoding. If position 33 is "0" and position 43
        ' is "1", ckSaleOrganizations ends up unchecked and hidden, despite its own flag.
        If ckOrg.Checked = False Then
            ckSaleOrganizations.Checked = False
            ckSaleOrganizations.Visible = False
        End If
        ' Both the contra and the diseases sale checks rely on the medical info flag at position
        ' 65.
        If ckMedicalInfo.Checked = False Then
            ckSaleContra.Checked = False
            ckSaleContra.Visible = False
            ckSaleDiseases.Checked = False
            ckSaleDiseases.Visible = False
        End If
        ' With expiry dates off, the expiry-related sale option, the notification label and the
        ' months spinner are hidden. ckAutoExpdate is also relabelled for item selection.
        If ckExpiryDates.Checked = False Then
            ckSaleLesserExpDate.Checked = False
            ckSaleLesserExpDate.Visible = False
            ckAutoExpdate.Text = "Auto Select Items"
            lblExpDatesNotification.Visible = False
            nupExpMonths.Visible = False
        End If
        ' The comparison ignores case. When PcName names a machine other than this one, the
        ' printer and serial port choices are shown but cannot be changed, because those devices
        ' belong to that station.
        If Not PcName.ToLower = My.Computer.Name.ToLower Then
            cboLaserPrinter.Enabled = False
            cboBarcodePrinter.Enabled = False
            cboReceiptPrinter.Enabled = False
            cboLabelPrinter.Enabled = False
            cboDrwSerialPort.Enabled = False
            cboDspSerialPort.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Does nothing when pDTConfig already has rows. Otherwise it inserts one row keyed by PcName,
    ''' with strDefaultConfig as the flag string and fixed defaults: number 1 for the warehouse,
    ''' currency and account currency, empty device names and messages, and rounding values 0, 50
    ''' and 50. pDTConfig itself is not changed here.
    ''' </summary>
    Public Sub InsertFirstRowConfigure()
        If pDTConfig.Rows.Count = 0 Then
            Dim lSqlCommandINSERT As New SqlCommand
            With lSqlCommandINSERT
                .Connection = objConn
                .CommandText = "INSERT INTO Configure " & _
                                "       (StationId, Config, WareNo, CurrNo, LaserPrinter, BarcodePrinter, ReceiptPrinter, " & _
                                "LabelPrinter, DrawerPort, DisplayPort, DisplayMsg1, DisplayMsg2, TextOnReceipt, " & _
                                "RoundValue, RoundUpPer, RoundDownPer, CurrNoDefault, EventServerName, LocationTypeNo, CurrNoAccount, BarcNo) " & _
                                "VALUES (@StationId, @DefaultConfig, 1, 1, '', '', '', '', '','','','','', " & _
                                "0, 50, 50, 1, '', 0, 1, 0)"
                ' The station id and the flag string are passed as parameters. Every other value
                ' is a literal in the command text.
                .Parameters.AddWithValue("@StationId", PcName)
                .Parameters.AddWithValue("@DefaultConfig", strDefaultConfig)
                ' The connection is opened here and closed after the Try. An SqlException from the
                ' insert is shown in a message box and execution continues, so the connection is
                ' still closed and ReconfigureSoftware still runs after a failed insert.
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                End Try
                objConn.Close()
            End With
            ' Runs only on the empty-table path, after the insert attempt, and receives the same
            ' PcName used as StationId.
            MainMenu.ReconfigureSoftware(PcName)
        End If
    End Sub
#End Region
End Class

Imports MultiLibrary.AlvetraClass
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Deployment
Imports System.Windows.Forms

Partial Public Class Configure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Option lists are filled before BindFields so that bound values have items to select.
    ''' AddComboBoxColumns runs last, after the account grids are filled.
    ''' </summary>
    Private Sub Configure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblPrinterError.Text = ""

        FillCboCurrency(cboCurrSettl, False)
        FillCboCurrency(cboCurrDefault, False)
        FillCboCurrency(cboAcc2ndCurr, False)
        FillCboWare()
        FillCboBarcode()
        FillCboPrintersAndPorts()
        FillCboProdSalePrice()
        FillCboLocationType()
        FillCboServers()
        FillcboStations()
        InsertFirstRowConfigure()
        BindFields()
        FillPasswordConfig()

        ' Non-admin users still get every control loaded. Only the group box is hidden, so its
        ' values are still written by GetAllChBxStatus.
        If Not pUserAdmin Then '--Si no es guardo estos datos
            grBxMainConfig.Visible = False
        End If

        FillGrdInvAccConfig()
        FillGrdSettlAccConfig()
        FillGrdTypeAccConfig()
        FillGrdBankAccConfig()
        FillGrdPartAccConfig()
        FillGrdAccConfig()
        FillAndBindProductionConfig()
        FillEmailConfig()


        ' A single account table serves as the data source for every account combo column below.
        ' All grids therefore list the same accounts in the same order, by account type and then
        ' number.
        Dim dt As New DataTable
        Dim da As New SqlClient.SqlDataAdapter(("SELECT AccId, AccNo + ':' + AccName AS AccNoName FROM ChartAcc ORDER BY AccTypeNo, AccNo"), objConn)
        Try
            da.Fill(dt)
        Catch ex As SqlException
            ' The rest of the load still runs; the account columns stay as the grids filled them.
            MsgBox(ex.Message)
        End Try

        ' The blank row has a null AccId, so an account cell can be cleared to no account. It is
        ' appended after the sorted rows and only when the chart has at least one account.
        If dt.Rows.Count <> 0 Then
            Dim row As DataRow = dt.NewRow
            row(0) = DBNull.Value
            row(1) = " "
            dt.Rows.Add(row)
        End If


        ' This must run after BindFields, which sets ckAutoAccounting from the stored settings.
        If ckAutoAccounting.Checked = True Then
            btnSaveAllAsJournal.Enabled = True
        Else
            btnSaveAllAsJournal.Enabled = False

        End If

        ' The number is the column position in the grid. It must match the grid's column layout
        ' from the Fill method above. Without the account list (its query failed) they are skipped.
        If dt.Columns.Count <> 0 Then
            AddComboBoxColumns(grdInvAccConfig, 3, "AccId", "Account Name", dt, "AccId", "AccNoName", 130)

            AddComboBoxColumns(grdSettlAccConfig, 2, "AccId", "Debit Account", dt, "AccId", "AccNoName", 200)
            AddComboBoxColumns(grdSettlAccConfig, 3, "AccIdPay", "Credit Account", dt, "AccId", "AccNoName", 200)

            AddComboBoxColumns(grdBankAccConfig, 7, "AccId", "Account Name", dt, "AccId", "AccNoName", 200)
            AddComboBoxColumns(grdPartAccConfig, 3, "AccId", "Account Name", dt, "AccId", "AccNoName", 200)

            AddComboBoxColumns(grdAccConfig, 2, "DebitAccId", "Debit Account Name", dt, "AccId", "AccNoName", 195)
            AddComboBoxColumns(grdAccConfig, 3, "CreditAccId", "Credit Account Name", dt, "AccId", "AccNoName", 195)

            AddComboBoxColumns(grdTypeAccConfig, 3, "SaleAccId", "Income Account", dt, "AccId", "AccNoName", 130)
            AddComboBoxColumns(grdTypeAccConfig, 4, "CostAccId", "COGS Account", dt, "AccId", "AccNoName", 130)
            AddComboBoxColumns(grdTypeAccConfig, 5, "StockAccId", "Curr. Asset Account", dt, "AccId", "AccNoName", 130)
            AddComboBoxColumns(grdTypeAccConfig, 6, "TaxInAccId", "Tax IN Account", dt, "AccId", "AccNoName", 130)
            AddComboBoxColumns(grdTypeAccConfig, 7, "TaxOutAccId", "Tax Out Account", dt, "AccId", "AccNoName", 130)
        End If

        ' Switches are set before they are hidden, so the settings code keeps fixed values for
        ' them. For example, ckCalculateProfitCost always writes 1 and ckShowProfitOnSale always
        ' writes 0.
        If pBelbeNor Then
            ckSaleOrganizations.Checked = False
            ckSaleOrganizations.Visible = False
            GroupBoxSettlement.Visible = False
            ckAutoNewSale.Text = "Open New Transaction after save"
            ckShowProfitOnSale.Checked = False
            ckShowProfitOnSale.Visible = False
            ckPrintDiscount.Checked = False
            ckPrintDiscount.Visible = False
            ckTouchSceen.Checked = False
            ckTouchSceen.Visible = False
            ckCalculateProfitCost.Checked = True
            ckCalculateProfitCost.Visible = False
            GroupBoxRecurringServices.Visible = False
            ckNotifyClients.Checked = False
            ckNotifyClients.Visible = False
            ckFollowup.Checked = False
            ckFollowup.Visible = False

            PanelCreateAutoJournals.Visible = False
            ckUpdateDatabase.Checked = False
            ckUpdateDatabase.Visible = False
            btnSynchConfig.Visible = False
            btnSetSalesProfitDisc.Visible = False
            btnChangeSaleNumber.Visible = False

            ckPrintWholeSale.Visible = False

            cboStations.Visible = False
            btnCopyConfigure.Visible = False

            ' The tab pages are removed rather than hidden, so they stay out of TabControl1 until
            ' they are added back with TabPages.Add.
            TabControl1.TabPages.Remove(TabPageAccounting)
            TabControl1.TabPages.Remove(TabPageProduction)
        End If


    End Sub


    ''' <summary>
    ''' Builds the settings code with one switch after another. Each CheckState adds its enum
    ''' number: 0 unchecked, 1 checked, 2 indeterminate. A switch is read back by its position, so
    ''' existing entries must not be reordered or removed. New switches go at the end.
    ''' </summary>
    Private Sub GetAllChBxStatus()
        ' The code is cleared first so that repeated calls do not append to a previous code.
        pCurrentConfig = ""
        pCurrentConfig &= ckPMCurr.CheckState 'PURCHASES MANAGEMENT BY CURRENCY
        pCurrentConfig &= ckPMWare.CheckState 'PURCHASES MANAGEMENT BY WAREHOUSE
        pCurrentConfig &= ckExpiryDates.CheckState 'STOCK MANAGEMENT BY EXPIRY DATES
        ' This is a number, not a single digit. Its digit count decides where every later switch
        ' falls: 6 adds one character and 12 adds two.
        pCurrentConfig &= nupExpMonths.Value 'VALIDITY OF EXPIRY DATES
        pCurrentConfig &= ckVAT.CheckState 'ADD VAT TO THE SALES
        pCurrentConfig &= ckAutoNewSale.CheckState 'AUTOMATICALLY OPEN NEW SALE
        pCurrentConfig &= ckAutoExpdate.CheckState 'PRE UPDATE EXPIRY DATES
        pCurrentConfig &= ckStokListFilter.CheckState 'FILTER STOCKLIST
        pCurrentConfig &= ckSTQtyExist.CheckState 'ONLY PRODUCTS THAT HAVE STOCK FOR SALE
        pCurrentConfig &= ckShowProfitOnSale.CheckState 'SHOW PROFIT ON SALE
        pCurrentConfig &= ckConsignment.CheckState 'STOCK MANAGED AS CONSIGNMENT
        pCurrentConfig &= ckCalculateProfitCost.CheckState 'CALCULATE PROFIT BY COST
        pCurrentConfig &= ckStBarcode.CheckState 'APPLY BARCODE TO THE STOCK
        pCurrentConfig &= ckSizCol.CheckState 'APPLY SIZES AND COLOURS TO THE STOCK
        pCurrentConfig &= ckGrdCode.CheckState 'APPLY GRADINGS TO THE STOCK
        pCurrentConfig &= ckInitialCost.CheckState 'INITIAL COST
        pCurrentConfig &= ckPurchOffer.CheckState 'PURCHASE OFFER
        pCurrentConfig &= ckPrintPreview.CheckState 'VIEW PRINT PREVIEW AFTER SAVE
        pCurrentConfig &= ckDrawer.CheckState
        pCurrentConfig &= ckCOffer.CheckState 'CUSTOMER OFFER
        pCurrentConfig &= ckLCard.CheckState 'LOYALTY CARD
        pCurrentConfig &= ckGCard.CheckState 'GIFT CARD
        pCurrentConfig &= ckCash.CheckState 'CASH
        pCurrentConfig &= ckRecvChecks.CheckState 'RECEIVED CHECKS
        pCurrentConfig &= ckCreditCard.CheckState 'CREDIT CARD
        pCurrentConfig &= ckBins.CheckState 'BINS
        pCurrentConfig &= ckZones.CheckState 'ZONES
        pCurrentConfig &= ckDisplay.CheckState 'DISPLAY
        ' Each drawer option takes its own position. The three radio buttons always add three
        ' digits, for example "100" for serial.
        If RBtnDrwSerial.Checked Then
            pCurrentConfig &= 1 'DRAWER SERIAL PORT
        Else
            pCurrentConfig &= 0
        End If
        If RBtnDrw6pin.Checked Then
            pCurrentConfig &= 1 'DRAWER 6PIN-USB ADAPTER
        Else
            pCurrentConfig &= 0
        End If
        If RBtnDrwUSB.Checked Then
            pCurrentConfig &= 1 'DRAWER USB
        Else
            pCurrentConfig &= 0
        End If
        pCurrentConfig &= ckBarcodeThermal.CheckState 'THERMAL BARCODE PRINTER
        pCurrentConfig &= ckDiscount.CheckState 'DISCOUNT
        pCurrentConfig &= ckOrg.CheckState 'ORGANIZATIONS
        pCurrentConfig &= ckPrintBarcode.CheckState 'PRINT BARCODE IN PURCHASE
        pCurrentConfig &= ckAutoPrint.CheckState 'AUTO PRINT INVOICE
        pCurrentConfig &= ckMultiPrice.CheckState 'MULTIPLE PRICES
        pCurrentConfig &= ckMultiCompany.CheckState 'MULTIPLE COMPANIES
        pCurrentConfig &= ckRoundNbrs.CheckState 'ROUND NBRS
        pCurrentConfig &= ckSaleQtyMin.CheckState 'SALE AVAILABLE QTY MINUS 1
        pCurrentConfig &= ckSaleLesserExpDate.CheckState 'SALE LESSER EXPIRY DATE
        pCurrentConfig &= ckSaleDiseases.CheckState 'SALES DISEASES
        pCurrentConfig &= ckSaleContra.CheckState 'SALES CONTRAINDICATIONS
        pCurrentConfig &= ckSaleOrganizations.CheckState 'SALE ORGANIZATIONS
        pCurrentConfig &= ckProduction.CheckState 'PRODUCTION
        pCurrentConfig &= ckLabConnPharmacy.CheckState 'LAB CONNECTED TO A PHARMACY
        pCurrentConfig &= ckCalcAvgSale.CheckState 'CALCULATE PURCHASE PRICE AVERAGE IN SALES
        pCurrentConfig &= ckIncreaseStockPrice.CheckState 'INCREASE STOCK PRICE WHEN AVERAGE PRICE INCREASES
        pCurrentConfig &= ckBarcodeReaderAdd0.CheckState 'BARCODE READER ADD ZERO AT THE BEGINING
        pCurrentConfig &= ckIncreaseQtyInSales.CheckState
        pCurrentConfig &= ckItemsSerialNumber.CheckState 'STOCK ITEMS SERIAL NUMBER
        pCurrentConfig &= ckCreditors.CheckState 'SHOW CREDITORS IN PURCHASE AND SALE
        pCurrentConfig &= ckEvents.CheckState 'EVENTS
        pCurrentConfig &= ckEventConnectToServer.CheckState 'EVENTS CONNECTED TO SERVER
        pCurrentConfig &= ckEventsPOS.CheckState
        pCurrentConfig &= ckClientsConnectToServer.CheckState 'CLIENTS CONNECTED TO SERVER
        pCurrentConfig &= ckEAN13Barcode.CheckState 'BARCODE EAN13
        pCurrentConfig &= ckShowBanners.CheckState 'SHOW BANNERS
        pCurrentConfig &= ckMultiCurrAccount.CheckState 'MULTI-CURRENCY ACCOUNT
        pCurrentConfig &= ckSynchData.CheckState 'SYNCHRONIZE DATABASE
        pCurrentConfig &= ckPrintWholeSale.CheckState 'PRINT WHOLE SALE FROM SALE LIST

        pCurrentConfig &= ckSaleByCard.CheckState 'SALE BY CARD     
        pCurrentConfig &= ckInactiveProducts.CheckState
        pCurrentConfig &= ckPurchaseMultiWare.CheckState
        pCurrentConfig &= ckTransferImportCom.CheckState 'SHOW TRANSFERS COMING FROM IMPORT   
        pCurrentConfig &= ckMedicalInfo.CheckState 'SHOW CUSTOMER MEDICAL INFORMATION     
        pCurrentConfig &= ckWholeSale.CheckState 'SHOW WHOLE SALE CHECKBOX
        pCurrentConfig &= ckCDisc.CheckState 'SHOW DISCOUNT BY CLIENT 
        pCurrentConfig &= ckSaleUnit.CheckState 'SALE IN SALE UNIT 
        pCurrentConfig &= ckSalesOrder.CheckState
        pCurrentConfig &= ckPurchOrder.CheckState
        pCurrentConfig &= ckStockBarcode.CheckState
        pCurrentConfig &= ckStockMultiBarcode.CheckState

        'CHECKOUT BANDS SCRIPT
        pCurrentConfig &= ckCashMov.CheckState 'CASH MOVEMENTS BAND        
        pCurrentConfig &= ckReceipts.CheckState 'RECEIPTS BAND
        pCurrentConfig &= ckPayments.CheckState 'PAYMENTS BAND
        pCurrentConfig &= ckStatofAccounts.CheckState 'STATEMENT OF ACCOUNTS BAND       
        pCurrentConfig &= ckExpenses.CheckState 'EXPENSES BAND
        pCurrentConfig &= ckBank.CheckState 'BANK BAND
        pCurrentConfig &= ckPayChecks.CheckState 'PAY CHECKS BAND
        pCurrentConfig &= ckPreviousBalance.CheckState 'PREVIOUS BALANCE
        pCurrentConfig &= ckSecurity.CheckState 'SECURITY BAND        
        pCurrentConfig &= ckClients.CheckState 'CLIENTS BAND
        pCurrentConfig &= ckSalesman.CheckState
        pCurrentConfig &= ckExportQBooks.CheckState
        pCurrentConfig &= ckTouchSceen.CheckState
        pCurrentConfig &= ckConstruction.CheckState
        pCurrentConfig &= ckDecimalPurchQty.CheckState
        pCurrentConfig &= ckPartners.CheckState
        pCurrentConfig &= ckMiniReceipt.CheckState
        pCurrentConfig &= ckStokListCode.CheckState
        pCurrentConfig &= ckAutoAccounting.CheckState
        pCurrentConfig &= ckRestoreData.CheckState
        pCurrentConfig &= ckOnlyAccounting.CheckState
        pCurrentConfig &= ckHideDiscount.CheckState
        pCurrentConfig &= ckDeliverySystem.CheckState
        pCurrentConfig &= ckCNote.CheckState
        pCurrentConfig &= ckStockNoPriceChange.CheckState
        pCurrentConfig &= ckInsuranceComp.CheckState
        pCurrentConfig &= ckUpdateDatabase.CheckState

        pCurrentConfig &= ckAccounting.CheckState
        pCurrentConfig &= ckPrintDiscount.CheckState
        pCurrentConfig &= ckAttendance.CheckState
        pCurrentConfig &= ckProforma.CheckState
        pCurrentConfig &= ckLaboratory.CheckState

        pCurrentConfig &= ckWithoutPrices.CheckState
        pCurrentConfig &= ckRenamePurchaseSale.CheckState

        pCurrentConfig &= ckNotifyClients.CheckState
        pCurrentConfig &= ckFollowup.CheckState
        ' This stores the checkbox state. The form hides options based on pBelbeNor, not on this
        ' checkbox.
        pCurrentConfig &= ckBelbeNor.CheckState
        pCurrentConfig &= ckReturnDoNotChangePrice.CheckState


    End Sub

End Class

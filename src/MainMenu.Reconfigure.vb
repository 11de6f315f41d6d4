' Adapts the main window to the configuration stored for one workstation. ReconfigureSoftware
' first reads the list of stations from the Configure table. It then reads the row for the given
' station into the shared pDTConfig table and keeps its Config string in pCurrentConfig and its
' location type in pLocType. Each character of that string is a flag read by position; the flags
' show or hide menu items and buttons, relabel items, choose the database connection, and open or
' close the caller ID and follow-up child forms. Several later flags hide or relabel items that
' earlier flags already set, so the order of the blocks decides the final state of the menu.
Imports System.Data.SqlClient
Imports System.Web.HttpUtility

Imports System.Data.OleDb
Imports System.IO.IsolatedStorage
Imports System.Security.Cryptography

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Imports MultiLibrary.AlvetraClass


Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the configuration of the station named by pParaStrPcName and applies it to the form.
    ''' Depending on what the tables hold, it inserts a first configuration row, asks whether to
    ''' create a configuration, exits the application, applies the flags, or opens the configuration
    ''' dialog when the flag string can't be read.
    ''' </summary>
    Public Sub ReconfigureSoftware(ByVal pParaStrPcName As String)

        ' The station list is read first because an empty list leads to creating a first row. When
        ' this station has no row of its own, the same list is handed to CreateTempFormCopyConfig.
        Dim dtaStation As New SqlDataAdapter
        Dim pDataTable As New DataTable
        With dtaStation
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' StationId is selected under two aliases, so the StationNo and StationName
                ' columns always carry the same value.
                .CommandText = "SELECT StationId AS StationNo, StationId AS StationName FROM Configure "
            End With
            Try
                ' On a SqlException the error is shown and the method ends, so a failed read
                ' never inserts a first row.
                .Fill(pDataTable)
            Catch myex1 As SqlException
                MsgBox(myex1.Message)
                Exit Sub
            End Try
        End With

        ' An empty Configure table means no station has been set up yet. InsertFirstRowConfigure
        ' is called, and none of the flag handling below runs on this call.
        If pDataTable.Rows.Count = 0 Then
            Configure.InsertFirstRowConfigure()
        Else

            '-----Check the configuration of the work station -----
            Dim dtaConfigure As New SqlDataAdapter
            With dtaConfigure
                .SelectCommand = New SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' COALESCE gives fixed fallbacks for missing values: DefaultCurr and
                    ' AccountCurrNo become 1, and LocType and BarNo become 0. The LEFT OUTER JOIN
                    ' keeps the station row even when its CurrNo has no matching currency, leaving
                    ' CurrSymb and CurrName Null.
                    .CommandText = "SELECT a.*, COALESCE(a.CurrNoDefault, 1) AS 'DefaultCurr', b.CurrSymb, b.CurrName, COALESCE(a.LocationTypeNo, 0) AS 'LocType',        COALESCE(a.CurrNoAccount,1) AS AccountCurrNo, COALESCE(a.BarcNo,0) AS BarNo FROM   Configure a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo WHERE  StationId = @StationId "
                    ' The station name is passed as the @StationId parameter instead of being
                    ' joined into the SQL text.
                    .Parameters.AddWithValue("@StationId", pParaStrPcName)
                End With
                ' pDTConfig is a form-level table, so it can hold rows from an earlier call.
                ' Clearing it first makes the row count and Rows(0) below refer to this station
                ' only.
                pDTConfig.Clear()
                Try
                    .Fill(pDTConfig)
                Catch myex1 As SqlException
                    MsgBox(myex1.Message)
                    ' Unlike the first query, a failure here does not end the method. Exit Try
                    ' leaves pDTConfig empty, so the code goes on to the no-configuration prompt.
                    Exit Try
                End Try
            End With

            ' Other stations exist but this one has no row. The user either builds a configuration
            ' from the station list, or the application is asked to exit.
            If pDTConfig.Rows.Count = 0 Then
                If MessageBox.Show("This workstation " & PcName & " has no configuration. " & vbCrLf & "Would you like to configure it?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    CreateTempFormCopyConfig(pDataTable)
                Else
                    Application.Exit()
                End If
            Else
                ' CInt needs no Null check here because the query replaces a Null LocationTypeNo
                ' with 0.
                pLocType = CInt(pDTConfig.Rows(0)("LocType"))
                pCurrentConfig = pDTConfig.Rows(0)("Config")

                ' Pads a stored flag string that is shorter than the default with the rest of the
                ' default, so positions beyond the stored length read their default value.
                ' Example: a stored string of 100 characters checked against a 110-character
                ' default gets characters 100 to 109 of the default appended, giving 110
                ' characters.
                If Configure.strDefaultConfig.Length > pCurrentConfig.Length Then
                    pCurrentConfig += Configure.strDefaultConfig.Substring(pCurrentConfig.Length, Configure.strDefaultConfig.Length - pCurrentConfig.Length)
                End If

                '-----Display menu according the configuration of the work station -----
                If pCurrentConfig.Substring(59, 1) = 0 Then
                    SynchronizeDataToolStripMenuItem.Visible = False
                Else
                    SynchronizeDataToolStripMenuItem.Visible = True
                End If


                ' myConfig refers to the same string as pCurrentConfig, and the checks below use
                ' the two names interchangeably.
                Dim myConfig As String = pCurrentConfig
                ' Only the checks from here on are covered by this Try; the flag 59 check above
                ' sits outside it. Any exception below, such as a position past the end of the
                ' string or a character that is not a number, is caught at the end and opens the
                ' configuration dialog. Items already changed before the failure keep their new
                ' state.
                Try
                    ' Each character is compared with a number, so the one-character string is
                    ' converted numerically. Blocks written as = 0 hide the item on 0 and show it
                    ' on any other digit; blocks written as = 1 show it only on 1 and hide it on
                    ' any other digit.
                    If myConfig.Substring(4, 1) = 0 Then
                        VATReportToolStripMenuItem.Visible = False
                    Else
                        VATReportToolStripMenuItem.Visible = True
                    End If
                    If myConfig.Substring(0, 1) = 0 Then
                        CurrencyToolStripMenuItem.Visible = False
                    Else
                        CurrencyToolStripMenuItem.Visible = True
                    End If
                    ' Flag 1 shows or hides both warehouse items together.
                    If myConfig.Substring(1, 1) = 0 Then
                        WarehouseToolStripMenuItem.Visible = False
                        WarehouseTransferToolStripMenuItem.Visible = False
                    Else
                        WarehouseToolStripMenuItem.Visible = True
                        WarehouseTransferToolStripMenuItem.Visible = True
                    End If
                    If myConfig.Substring(2, 1) = 0 Then
                        ExpiryDatesToolStripMenuItem.Visible = False
                    Else
                        ExpiryDatesToolStripMenuItem.Visible = True
                    End If
                    If myConfig.Substring(10, 1) = 0 Then
                        ConsignmentToolStripMenuItem.Visible = False
                    Else
                        ConsignmentToolStripMenuItem.Visible = True
                    End If

                    If myConfig.Substring(25, 1) = 0 Then
                        BinsToolStripMenuItem.Visible = False
                    Else
                        BinsToolStripMenuItem.Visible = True
                    End If
                    If myConfig.Substring(26, 1) = 0 Then
                        ZonesToolStripMenuItem.Visible = False
                    Else
                        ZonesToolStripMenuItem.Visible = True
                    End If
                    If pCurrentConfig.Substring(20, 1) = 0 Then
                        LoyaltiCardsToolStripMenuItem.Visible = False
                    Else
                        LoyaltiCardsToolStripMenuItem.Visible = True
                    End If
                    If pCurrentConfig.Substring(21, 1) = 0 Then
                        GiftCardsToolStripMenuItem.Visible = False
                    Else
                        GiftCardsToolStripMenuItem.Visible = True
                    End If
                    If pCurrentConfig.Substring(33, 1) = 0 Then
                        OrganizationToolStripMenuItem.Visible = False
                    Else
                        OrganizationToolStripMenuItem.Visible = True
                    End If

                    ' Flag 37 sets the visibility of the company items; their text is changed
                    ' further down by flags 86 and 52.
                    If pCurrentConfig.Substring(37, 1) = 1 Then
                        NewCompanyToolStripMenuItem.Visible = True
                        ChangeCompanyToolStripMenuItem.Visible = True
                    Else
                        NewCompanyToolStripMenuItem.Visible = False
                        ChangeCompanyToolStripMenuItem.Visible = False
                    End If

                    ' Flag 44 drives formulas and productions together and is read again with flag
                    ' 65 to choose the weight and volume label.
                    If pCurrentConfig.Substring(44, 1) = 0 Then
                        FormulasToolStripMenuItem.Visible = False
                        ProductionsToolStripMenuItem.Visible = False
                    Else
                        FormulasToolStripMenuItem.Visible = True
                        ProductionsToolStripMenuItem.Visible = True
                    End If

                    If pCurrentConfig.Substring(13, 1) = 1 Then
                        ColorsToolStripMenuItem.Visible = True
                        SizesToolStripMenuItem.Visible = True
                    Else
                        ColorsToolStripMenuItem.Visible = False
                        SizesToolStripMenuItem.Visible = False
                    End If

                    If pCurrentConfig.Substring(16, 1) = 1 Then
                        OffersToolStripMenuItem.Visible = True
                    Else
                        OffersToolStripMenuItem.Visible = False
                    End If

                    ' Flag 52 is also read inside the projects block below, where it turns the
                    ' project labels into event labels.
                    If pCurrentConfig.Substring(52, 1) = 1 Then
                        ToolStripBtnReservations.Visible = True
                        EventSetupToolStripMenuItem.Visible = True
                    Else
                        ToolStripBtnReservations.Visible = False
                        EventSetupToolStripMenuItem.Visible = False
                    End If

                    If pCurrentConfig.Substring(57, 1) = 1 Then
                        PictureBoxBanners.Visible = True
                    Else
                        PictureBoxBanners.Visible = False
                    End If

                    ' Or evaluates both sides, so positions 53 and 55 must both exist in the
                    ' string. When either flag is 1, the connection goes to the server named in
                    ' EventServerName; otherwise the default server settings are used.
                    If pCurrentConfig.Substring(53, 1) = 1 Or pCurrentConfig.Substring(55, 1) = 1 Then
                        ' IIf evaluates both of its value arguments, so pGetDatabaseName runs
                        ' twice. Comparing a String with Nothing using = is also true for an empty
                        ' string, so an empty database name falls back to pDatabaseName as well.
                        ' Both branches use the default user name and password.
                        SetServerConnection(pGetDataSource(pDTConfig.Rows(0)("EventServerName").ToString), IIf(pGetDatabaseName(pDTConfig.Rows(0)("EventServerName").ToString) = Nothing, pDatabaseName, pGetDatabaseName(pDTConfig.Rows(0)("EventServerName").ToString)), pDbUserName, pDbPassword)
                    Else
                        SetServerConnection(pServerName, pDatabaseName, pDbUserName, pDbPassword)
                    End If

                    'Top menu
                    If pCurrentConfig.Substring(69, 1) = 1 Then
                        SaleOrderToolStripMenuItem.Visible = True
                    Else
                        SaleOrderToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(70, 1) = 1 Then
                        OrderTakingToolStripMenuItem.Visible = True
                    Else
                        OrderTakingToolStripMenuItem.Visible = False
                    End If
                    ' Flags 73 to 75 each drive a menu item together with its toolbar button. The
                    ' Accounting Pro block further down can hide these buttons again.
                    If pCurrentConfig.Substring(73, 1) = 1 Then
                        CashMovementsToolStripMenuItem.Visible = True
                        btnCash.Visible = True
                    Else
                        CashMovementsToolStripMenuItem.Visible = False
                        btnCash.Visible = False
                    End If
                    ' The collections list shares flag 74 with receipts.
                    If pCurrentConfig.Substring(74, 1) = 1 Then
                        ReceiptsToolStripMenuItem.Visible = True
                        btnReceipts.Visible = True
                        'For collections list
                        ListOfCollectionsToolStripMenuItem.Visible = True
                    Else
                        ReceiptsToolStripMenuItem.Visible = False
                        btnReceipts.Visible = False
                        'For collections list
                        ListOfCollectionsToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(75, 1) = 1 Then
                        PaymentsToolStripMenuItem.Visible = True
                        btnPayment.Visible = True
                    Else
                        PaymentsToolStripMenuItem.Visible = False
                        btnPayment.Visible = False
                    End If
                    If pCurrentConfig.Substring(76, 1) = 1 Then
                        StatementsToolStripMenuItem.Visible = True
                    Else
                        StatementsToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(77, 1) = 1 Then
                        ExpensesToolStripMenuItem.Visible = True
                    Else
                        ExpensesToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(78, 1) = 1 Then
                        BankToolStripMenuItem.Visible = True
                        AccountsTypeToolStripMenuItem.Visible = True
                    Else
                        BankToolStripMenuItem.Visible = False
                        AccountsTypeToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(79, 1) = 1 Then
                        ReturnedChecksToolStripMenuItem.Visible = True
                        ChecksReportToolStripMenuItem.Visible = True
                    Else
                        ReturnedChecksToolStripMenuItem.Visible = False
                        ChecksReportToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(80, 1) = 1 Then
                        PreviousBalanceToolStripMenuItem.Visible = True
                    Else
                        PreviousBalanceToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(81, 1) = 1 Then
                        SecurityToolStripMenuItem.Visible = True
                    Else
                        SecurityToolStripMenuItem.Visible = False
                    End If
                    ' Flag 82 is read again in the Accounting Pro block. The delivery block also
                    ' shows ClientsFileToolStripMenuItem whatever this flag set.
                    If pCurrentConfig.Substring(82, 1) = 1 Then
                        ClientsFileToolStripMenuItem.Visible = True
                    Else
                        ClientsFileToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(83, 1) = 1 Then
                        SalesmanToolStripMenuItem.Visible = True
                    Else
                        SalesmanToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(84, 1) = 1 Then
                        ExportQBooksToolStripMenuItem.Visible = True
                    Else
                        ExportQBooksToolStripMenuItem.Visible = False
                    End If

                    'Attendance Machine
                    If pCurrentConfig.Substring(102, 1) = 1 Then
                        ' Flag 102 enables or disables AttendanceTimer.
                        AttendanceTimer.Enabled = True
                    Else
                        AttendanceTimer.Enabled = False
                    End If

                    'Workers And ContractorsPrintReports ToolStripMenuItem
                    If pCurrentConfig.Substring(86, 1) = 1 Then
                        WorkersToolStripMenuItem.Visible = True
                        ContractorsToolStripMenuItem.Visible = True
                        ProjectsToolStripMenuItem.Visible = True
                        ToolStripBtnProject.Visible = True
                        ProjectClassToolStripMenuItem.Visible = True
                        ProjectTypeToolStripMenuItem.Visible = True
                        PicturesToolStripMenuItem.Visible = True

                        EstimationsToolStripMenuItem.Visible = True

                        NewCompanyToolStripMenuItem.Text = "New Project..."

                        If pCurrentConfig.Substring(52, 1) = 1 Then
                            ProjectsToolStripMenuItem.Text = "Event"
                            ToolStripBtnProject.Text = "Event"
                            ToolStripBtnProject.Image = My.Resources.Fest
                            ProjectClassToolStripMenuItem.Text = "Event Class"
                            ProjectTypeToolStripMenuItem.Text = "Event Type"

                            NewCompanyToolStripMenuItem.Text = "New Event..."
                        Else
                            ProjectsToolStripMenuItem.Text = "Project"
                            ToolStripBtnProject.Text = "Project"
                            ToolStripBtnProject.Image = My.Resources.Proj
                            ProjectClassToolStripMenuItem.Text = "Project Class"
                            ProjectTypeToolStripMenuItem.Text = "Project Type"
                        End If


                    Else
                        NewCompanyToolStripMenuItem.Text = "New Company..."
                        WorkersToolStripMenuItem.Visible = False
                        ContractorsToolStripMenuItem.Visible = False
                        ProjectsToolStripMenuItem.Visible = False
                        ProjectClassToolStripMenuItem.Visible = False
                        ProjectTypeToolStripMenuItem.Visible = False
                        ToolStripBtnProject.Visible = False

                        'Pictures
                        PicturesToolStripMenuItem.Visible = False
                        EstimationsToolStripMenuItem.Visible = False

                    End If


                    'Partners
                    If pCurrentConfig.Substring(88, 1) = 1 Then
                        PartnersToolStripMenuItem.Visible = True
                    Else
                        PartnersToolStripMenuItem.Visible = False
                    End If


                    ' Flag 65 at 0 keeps generic product labels and hides the medical items.
                    ' Within that case, flag 44 chooses between Seasons and Weight and Volume. Any
                    ' other value switches to the medical labels and renames the proforma item to
                    ' Prescription.
                    If pCurrentConfig.Substring(65, 1) = 0 Then

                        If pCurrentConfig.Substring(44, 1) = 0 Then
                            DosageFormToolStripMenuItem.Text = "Family"
                            WghtVolToolStripMenuItem.Text = "Seasons"
                        Else
                            DosageFormToolStripMenuItem.Text = "Family"
                            WghtVolToolStripMenuItem.Text = "Weight and Volume"
                        End If

                        MedicalInformationsToolStripMenuItem.Text = "Product Informations"
                        GenericNameToolStripMenuItem.Visible = False
                        TherapeuticFamilyToolStripMenuItem.Visible = False

                        DiseasesToolStripMenuItem.Visible = False
                        ChangePriceToolStripMenuItem.Visible = False
                    Else
                        DosageFormToolStripMenuItem.Text = "Dosage Form"
                        WghtVolToolStripMenuItem.Text = "Weight and Volume"

                        MedicalInformationsToolStripMenuItem.Text = "Medical Informations"
                        GenericNameToolStripMenuItem.Visible = True
                        TherapeuticFamilyToolStripMenuItem.Visible = True

                        DiseasesToolStripMenuItem.Visible = True
                        ChangePriceToolStripMenuItem.Visible = True

                        ProformaInvoiceToolStripMenuItem.Text = "Prescription"

                    End If

                    ' Flag 103 alone decides whether the proforma item is visible, whatever text
                    ' flag 65 gave it.
                    If pCurrentConfig.Substring(103, 1) = 1 Then
                        ProformaInvoiceToolStripMenuItem.Visible = True
                    Else
                        ProformaInvoiceToolStripMenuItem.Visible = False
                    End If
                    If pCurrentConfig.Substring(96, 1) = 1 Then
                        CreditNoteToolStripMenuItem.Visible = True
                    Else
                        CreditNoteToolStripMenuItem.Visible = False
                    End If
                    'Delivery module
                    If pCurrentConfig.Substring(95, 1) = 1 Then
                        ' Flag 95 enables the delivery tools: it shows the side bar and the
                        ' delivery and calls buttons and opens the caller ID window.
                        SideBar.Visible = True
                        ToolStripBtnDelivery.Visible = True
                        ToolStripBtnCalls.Visible = True
                        Try
                            ' CallerID is made an MDI child of this form before it is shown. It is
                            ' then sized to the space beside the side bar: with a form 1200 wide
                            ' and a side bar 200 wide, it gets 1200 - 200 - 20 = 980.
                            CallerID.MdiParent = Me
                            CallerID.Show()
                            'We adapt the size of the caller ID according the sidebar
                            CallerID.Width = Me.Width - Me.SideBar.Width - 20
                        Catch ex As Exception
                            ' On any error while opening the caller ID, the side bar stays visible
                            ' and CallerID is closed.
                            SideBar.Visible = True
                            CallerID.Close()
                        End Try

                        ' This shows ClientsFileToolStripMenuItem even when flag 82 hid it above.
                        ThirdPartyToolStripMenuItem.Visible = True
                        ClientsFileToolStripMenuItem.Visible = True
                    Else
                        ToolStripBtnDelivery.Visible = False
                        ToolStripBtnCalls.Visible = False
                        CallerID.Close()
                    End If

                    'Accounting Pro
                    If pCurrentConfig.Substring(93, 1) = 1 Then
                        ' Flag 93 hides the stock, sales, invoicing and side bar tools, including
                        ' buttons and items shown by earlier flags. Bank and expenses are hidden
                        ' only when their own flags, 78 and 77, are 0; otherwise they keep the
                        ' state set above.
                        SideBar.Visible = False
                        btnStock.Visible = False
                        btnStock.Visible = False
                        btnPurchase.Visible = False
                        btnSales.Visible = False
                        btnReceipts.Visible = False
                        btnPayment.Visible = False
                        btnListOfSales.Visible = False
                        btnCash.Visible = False

                        InvoicingToolStripMenuItem.Visible = False
                        StockToolStripMenuItem.Visible = False
                        ProjectsToolStripMenuItem.Visible = False
                        EstimationsToolStripMenuItem.Visible = False
                        LogOffToolStripMenuItem.Visible = False
                        ListOfSalesToolStripMenuItem.Visible = False

                        ListOfCollectionsToolStripMenuItem.Visible = False

                        CashMovementsToolStripMenuItem.Visible = False
                        StatementsToolStripMenuItem.Visible = False
                        VATReportToolStripMenuItem.Visible = False

                        If pCurrentConfig.Substring(78, 1) = 0 Then
                            BankToolStripMenuItem.Visible = False
                        End If
                        PaymentsToolStripMenuItem.Visible = False
                        If pCurrentConfig.Substring(77, 1) = 0 Then
                            ExpensesToolStripMenuItem.Visible = False
                        End If

                        PreviousBalanceToolStripMenuItem.Visible = False
                        ReportsToolStripMenuItem1.Visible = False

                        ThirdPartyToolStripMenuItem.Visible = False
                        ClientsFileToolStripMenuItem.Visible = False

                        EmployeesToolStripMenuItem.Visible = False
                        SuppliersToolStripMenuItem1.Visible = False

                        OrganizationToolStripMenuItem.Visible = False
                        PaymentsCategoriesToolStripMenuItem.Visible = False
                        AccountsTypeToolStripMenuItem.Visible = False
                        PurchaseTypeToolStripMenuItem.Visible = False
                        PurchaseLimitToolStripMenuItem.Visible = False
                        WarehouseToolStripMenuItem.Visible = False
                        InventoryToolStripMenuItem.Visible = False
                        InventoryDifferenceToolStripMenuItem.Visible = False
                        TitlesToolStripMenuItem.Visible = False

                        OccupationsToolStripMenuItem.Visible = False

                        PicturesToolStripMenuItem.Visible = False
                        PartnersToolStripMenuItem.Visible = False

                        ProjectClassToolStripMenuItem.Visible = False
                        ProjectTypeToolStripMenuItem.Visible = False

                        SecurityToolStripMenuItem.Visible = False

                        CreditNoteToolStripMenuItem.Visible = False
                        ' Within this block, flag 82 alone decides the third party, clients,
                        ' employees and occupations items, overriding the delivery block.
                        If pCurrentConfig.Substring(82, 1) = 1 Then
                            ThirdPartyToolStripMenuItem.Visible = True
                            ClientsFileToolStripMenuItem.Visible = True

                            EmployeesToolStripMenuItem.Visible = True
                            OccupationsToolStripMenuItem.Visible = True
                        Else
                            ThirdPartyToolStripMenuItem.Visible = False
                            ClientsFileToolStripMenuItem.Visible = False

                            EmployeesToolStripMenuItem.Visible = False
                            OccupationsToolStripMenuItem.Visible = False
                        End If


                    Else
                        ' Without flag 93, the side bar and the stock, purchase, sales and list of
                        ' sales tools are shown again. btnReceipts, btnPayment and btnCash keep
                        ' the state that flags 73 to 75 gave them.
                        SideBar.Visible = True
                        btnStock.Visible = True
                        btnStock.Visible = True
                        btnPurchase.Visible = True
                        btnSales.Visible = True
                        btnListOfSales.Visible = True

                        InvoicingToolStripMenuItem.Visible = True
                        StockToolStripMenuItem.Visible = True


                        ' Flag 100 shows or hides the whole group of ledger items together.
                        If pCurrentConfig.Substring(100, 1) = 0 Then
                            ChartOfAccountsToolStripMenuItem.Visible = False
                            JournalVoucherToolStripMenuItem.Visible = False
                            GeneralLedgerToolStripMenuItem.Visible = False
                            StatementOfAccountToolStripMenuItem.Visible = False
                            TrialBalanceToolStripMenuItem.Visible = False
                            ProfitandLossToolStripMenuItem.Visible = False
                            BalanceSheetToolStripMenuItem.Visible = False
                            TransferAccountsToolStripMenuItem.Visible = False
                        Else
                            ChartOfAccountsToolStripMenuItem.Visible = True
                            JournalVoucherToolStripMenuItem.Visible = True
                            GeneralLedgerToolStripMenuItem.Visible = True
                            StatementOfAccountToolStripMenuItem.Visible = True
                            TrialBalanceToolStripMenuItem.Visible = True
                            ProfitandLossToolStripMenuItem.Visible = True
                            BalanceSheetToolStripMenuItem.Visible = True
                            TransferAccountsToolStripMenuItem.Visible = True
                        End If
                    End If

                    'Pharmacy
                    If pCurrentConfig.Substring(104, 1) = 1 Then
                        ' Flag 104 runs after the flag 93 blocks, so it hides stock and invoicing
                        ' even when those blocks showed them. It also shows the salesman item,
                        ' renamed Doctors, whatever flag 83 set.
                        StockToolStripMenuItem.Visible = False
                        InvoicingToolStripMenuItem.Visible = False

                        SalesmanToolStripMenuItem.Visible = True
                        SalesmanToolStripMenuItem.Text = "Doctors"

                        PurchaseToolStripMenuItem.Visible = False
                        ReturnsToolStripMenuItem.Visible = False
                        SuppliersToolStripMenuItem1.Visible = False
                        MovementsToolStripMenuItem.Visible = False
                        InvertoryAtADateToolStripMenuItem.Visible = False
                        MissingItemsToolStripMenuItem.Visible = False
                        GraphsToolStripMenuItem.Visible = False

                        btnPurchase.Visible = False
                        btnTest.Visible = True

                        AccountingToolStripMenuItem.Visible = False
                        PaymentsCategoriesToolStripMenuItem.Visible = False
                        PurchaseTypeToolStripMenuItem.Visible = False
                        PurchaseLimitToolStripMenuItem.Visible = False
                        InventoryToolStripMenuItem.Visible = False
                        InventoryDifferenceToolStripMenuItem.Visible = False
                    Else
                        TestToolStripMenuItem1.Visible = False
                    End If

                    ' Flag 106 renames the purchase and sales tools to quantity in and out. The
                    ' block has no Else, so with the flag at 0 the texts are left as they were.
                    If pCurrentConfig.Substring(106, 1) = 1 Then
                        btnPurchase.Text = "Qty In"
                        btnSales.Text = "Qty Out"
                        btnListOfSales.Text = "Reports"
                        PurchaseToolStripMenuItem.Text = "Qty In"
                        SalesToolStripMenuItem.Text = "Qty Out"
                        ReturnsToolStripMenuItem.Visible = False

                    End If


                    'Training Mode. No need to be accountant
                    If pCurrentConfig.Substring(105, 1) = 1 Then
                        ' Flag 105 is checked late, so it hides the accounting and reports menus
                        ' whatever earlier flags set.
                        AccountingToolStripMenuItem.Visible = False
                        ReportsToolStripMenuItem1.Visible = False
                    End If

                    'FollowUp
                    If pCurrentConfig.Substring(108, 1) = 1 Then
                        ' Flag 108 opens Followup as a child of this form. An error while opening
                        ' it is only reported and does not trigger the reconfiguration Catch.
                        Try
                            Followup.MdiParent = Me
                            Followup.Show()
                        Catch ex As Exception
                            MsgBox("Error while loading Follow up Form!" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
                        End Try
                    Else
                        Followup.Close()
                    End If

                    ' Flag 109 sets only the pBelbeNor field, which this method does not read
                    ' again.
                    If pCurrentConfig.Substring(109, 1) = 1 Then
                        pBelbeNor = True
                    Else
                        pBelbeNor = False
                    End If

                Catch ex As Exception
                    ' The configuration dialog is shown modally with its Close button disabled and
                    ' is disposed once ShowDialog returns.
                    MsgBox("You have to regonfigure the Software", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Attention")
                    Configure.btnClose.Enabled = False
                    Configure.ShowDialog(Me)
                    Configure.Dispose()
                End Try
            End If
        End If

        ' Runs on every path once the station table is read, including the exit prompt and the forced reconfiguration.
        ToolStripTxtYear.ForeColor = Color.Blue

        Company.FillCompanyData()
        FillEmailConfig()

        StartBaner()
    End Sub


End Class

' Moves a dBASE pharmacy database into the SQL Server database reached through objConn, using an
' ODBC connection for the source and SqlCommand for the target. ImportApothicairePharmaAllStock
' first has the dBASE driver copy each source table into a ...Temp table on SQL Server. It then
' runs strDeleteAllData, then runs 31 SQL statements in array order that fill the live tables from
' those copies, and finally removes the copies. Every step appends one line to txtDone or
' txtErrors and advances the shared ProgressBar1 on success, so the user can follow a long
' synchronous run. Products get new numbers while Stock is filled, and later inserts find them by
' joining the old number to Stock.ProdBarcode, so the Stock inserts must come first.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class ImportExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the tables the data imports fill (the pharmacy import's first step, and Delete All Data).
    ''' </summary>
    Private ReadOnly strDeleteAllData As String =
        "DELETE FROM Security; " & _
        "DELETE FROM Stock;" & _
        "DELETE FROM Barcode;" & _
        "DELETE FROM Items;" & _
        "DELETE FROM Suppliers;" & _
        "DELETE FROM Type;" & _
        "DELETE FROM Brands;" & _
        "DELETE FROM Countries;" & _
        "DELETE FROM Form;" & _
        "DELETE FROM WeightVol;" & _
        "DELETE FROM Warehouse;" & _
        "DELETE FROM Clients;" & _
        "DELETE FROM Employees;" & _
        "DELETE FROM Organizations;" & _
        "DELETE FROM BillTitle;" & _
        "DELETE FROM BillDetails;" & _
        "DELETE FROM BillSettl;" & _
        "DELETE FROM Family;" & _
        "DELETE FROM Generic;" & _
        "DELETE FROM ProdFam;" & _
        "DELETE FROM ProdGen;" & _
        "DELETE FROM Coeff;" & _
        "DELETE FROM InvTitle;" & _
        "DELETE FROM InvDetails;" & _
        "DELETE FROM CashMov;" & _
        "DELETE FROM CashStartEnd;" & _
        "DELETE FROM Checks;" & _
        "DELETE FROM ComTitle;" & _
        "DELETE FROM ComDetails;" & _
        "DELETE FROM RetTitle;" & _
        "DELETE FROM RetDetails;" & _
        "DELETE FROM ConsTitle;" & _
        "DELETE FROM ConsDetails;" & _
        "DELETE FROM Orders;" & _
        "DELETE FROM OrgStock;" & _
        "DELETE FROM PayCat;" & _
        "DELETE FROM PayTitle;" & _
        "DELETE FROM PayDetails;" & _
        "DELETE FROM PaySettl;" & _
        "DELETE FROM PBalance;" & _
        "DELETE FROM ProdTitle;" & _
        "DELETE FROM ProdDetails;" & _
        "DELETE FROM ProformaConfig;" & _
        "DELETE FROM ProformaTitle;" & _
        "DELETE FROM ProformaDetails;" & _
        "DELETE FROM ProformaSkip;" & _
        "DELETE FROM QtyMinMax;" & _
        "DELETE FROM RecTitle;" & _
        "DELETE FROM RecDetails;" & _
        "DELETE FROM RecSettl;" & _
        "DELETE FROM SaleOrders;" & _
        "DELETE FROM TFormulas;" & _
        "DELETE FROM TrsTitle;" & _
        "DELETE FROM TrsDetails;" & _
        "DELETE FROM InvTitle;" & _
        "DELETE FROM InvDetails;" & _
        "DELETE FROM Inventory;" & _
        "DELETE FROM WorkTime; "

    ''' <summary>
    ''' Imports the dBASE pharmacy data in three phases: copy each source table into a ...Temp table
    ''' on SQL Server, empty the live tables, then fill them from the copies with the SQL in
    ''' strInsert. Steps are not grouped in a transaction. Each step catches its own error, logs it
    ''' to txtErrors, and the run continues with the next step; a failed Stock copy ends the run
    ''' before any live table is emptied.
    ''' </summary>
    Private Sub ImportApothicairePharmaAllStock()
        'ProgressBar1---------------------
        With ProgressBar1
            ' The bar starts at 1 and each successful step adds 1. There are 23 copies, 1 emptying
            ' batch and 31 inserts, and 1 + 23 + 1 + 31 = 56 gives Maximum. A failed step does not
            ' advance the bar, so a run with errors stops short of full.
            .Minimum = 0
            .Maximum = 56
            .Value = 1
            .Step = 1
        End With
        ProgressBar1.Visible = True

        Dim strSource As String = "Dsn=dBASE Files;dbq=C:\PHARMA\DATASQL;defaultdir=C:\PHARMA\DATASQL;driverid=533;maxbuffersize=2048;pagetimeout=5"
        ' ODBCConn is the only dBASE connection; it is opened once before the first copy and
        ' reused by every copy command until it is closed after the ComDetails copy.
        Dim ODBCConn As OdbcConnection = New OdbcConnection(strSource)
        ' strDest is not an ADO.NET connection string but a bracketed ODBC connect string. Each
        ' SELECT ... INTO ... IN '' clause embeds it, so the dBASE driver creates the target table
        ' in the SQL Server database named by pServerName and pDatabaseName, signing in with
        ' Windows authentication. The copied rows do not go through objConn.
        Dim strDest As String = "[ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes]"

        ' SELECT ... INTO creates each ...Temp table, and creating a table that already exists
        ' fails, so this call comes before any copy. The same call also runs on the Stock failure
        ' path and at the end.
        DeleteIfExistTempTables()

        Dim Cmd As OdbcCommand = New OdbcCommand()

        With Cmd
            ' CommandTimeout is in seconds, so each copy may run for up to 1000 seconds.
            .CommandTimeout = 1000
            .Connection = ODBCConn

            'Temp Tables
            'STOCK-------------------------------------
            .CommandText = "SELECT PROD_NAME AS ProdName, " & _
                       "IIf(PROD_M_P IS Null, 1, PROD_M_P) AS ProdType, " & _
                       "       IIf(SUP_NO     IS Null,1,SUP_NO)     AS SupNo, " & _
                       "       IIf(COUNT_NO   IS Null,1,COUNT_NO)   AS CountryNo, " & _
                       "       IIf(MARQUE_NO  IS Null,1,MARQUE_NO)  AS BrandNo, " & _
                       "     IIf(PRESENT_NO IS Null,1,PRESENT_NO) AS DosageNo, " & _
                       "       IIf(POIDVOL_NO IS Null,1,POIDVOL_NO) AS WtVolNo, " & _
                       "     IIf(PROD_INSID IS Null,1,PROD_INSID) AS InsideNo, " & _
                       "       IIf(P_CNSS     IS Null,0,P_CNSS)     AS NSSF, " & _
                       "        " & _
                       "       IIf(PRIX_ACHAT IS Null,0,PRIX_ACHAT) AS AvgCost, " & _
                       "       IIf(CURR_ACHAT IS Null,1,CURR_ACHAT) AS AvgCostCurr, " & _
                       " IIf(PRIX_DACHA IS Null,0,PRIX_DACHA) AS LastCost, " & _
                       "       IIf(CURR_DACHA IS Null,1,CURR_DACHA) AS LastCostCurr, IIf(PROFIT_PER IS Null,0,PROFIT_PER) AS Discount, 0 AS CDiscount, " & _
                       "       IIf(STOCK_VAT  IS Null,0,STOCK_VAT)  AS Vat, " & _
                       "         " & _
                       "       IIf(PRIX_VENTE IS Null,0,PRIX_VENTE) AS Sale, " & _
                       "       IIf(CURR_VENTE IS Null,1,CURR_VENTE) AS SaleCurr, " & _
                       "    IIf(QTY_MIN    IS Null,0,QTY_MIN)    AS QtyMin, " & _
                       "       IIf(QTY_AVG    IS Null,0,QTY_AVG)    AS QtyAvg, " & _
                       "      IIf(QTY_MAX    IS Null,0,QTY_MAX)    AS QtyMax, " & _
                       "       PROD_NO AS ProdBarcode, IIf(DATE_INTRO IS Null, '01/01/2000', DATE_INTRO) AS IntroDate, 0 AS WSale, 1 AS WSaleCurr, " & _
                       "       '' AS Contra, '' AS ContraName, '' AS ProdLocation, '' AS ZoneNo, '' AS BinNo, '' AS Production, 0 AS PrintBarc, " & _
                       "       IIf(sachets IS Null,0,sachets) AS Units INTO StockTemp IN '' " & strDest & " FROM Stock "
            ' Null source columns get fixed defaults: 1 for the lookup numbers and currency
            ' numbers, 0 for prices, discounts, VAT and quantities, and a fixed date for
            ' IntroDate. Columns with no dBASE counterpart, such as CDiscount, WSale, Contra and
            ' ZoneNo, are filled with constants, so StockTemp already holds every column the Stock
            ' inserts name. PROD_NO is kept as ProdBarcode; the new ProdNumber is assigned only by
            ' strInsert(0) and strInsert(1). The connection opens outside the Try, so a failed
            ' open leaves the method with an exception instead of a txtErrors line.
            ODBCConn.Open()
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create StockTemp Table" & vbNewLine
                ' DoEvents lets the form repaint txtDone, txtErrors and the bar between blocking
                ' database calls; without it the log would only appear when the method returns.
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create StockTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
                ' Stock is the only copy whose failure ends the run. Both Stock inserts read
                ' StockTemp, and the Barcode, Items, bill line, purchase line and product link
                ' inserts all join through Stock.ProdBarcode. The connection is closed and the
                ' cleanup call runs before leaving.
                ODBCConn.Close()
                DeleteIfExistTempTables()
                ProgressBar1.Visible = False
                Exit Sub
            End Try
            'STOCK-------------------------------------
            'ITEMS-------------------------------------------------
            .CommandText = "SELECT ITE_NO AS IteNo, IIf(ITE_QTY IS NULL, 0, ITE_QTY) AS IteQty, " & _
                        "ITE_EXPD AS IteExpdate, IIf(ITE_WARE IS NULL, 1, ITE_WARE) AS IteWare INTO ItemsTemp IN '' " & strDest & " FROM Items "
            ' IteNo keeps the dBASE product number, and strInsert(3) maps it to the new
            ' ProdNumber. A null quantity becomes 0 and a null warehouse becomes 1, but IteExpdate
            ' may stay null.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create ItemsTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create ItemsTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'ITEMS-------------------------------------------------
            'SUPPLIERS-------------------------------------------------
            .CommandText = "SELECT SUP_NO AS SupNo, SUP_NAME AS SupName, '' AS Address, PHONE_NO AS Phone1, " & _
                        "PHONE_NO2 AS Phone2, PHONE_NO3 AS Phone3, " & _
                        "FAX_NO AS Fax1, FAX_NO1 AS Fax2, '' AS CONTACT, '' AS Occupation, '' AS Remarks, 0 AS Drugstore, " & _
                        "0 AS MaxLimit, 0 AS Days INTO SuppliersTemp IN '' " & strDest & " FROM Sup "
            ' SUP_NO is copied unchanged into Suppliers by strInsert(4), and strInsert(5) then
            ' numbers drugstores after the highest of these numbers.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create SuppliersTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create SuppliersTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'SUPPLIERS-------------------------------------------------
            'DRUGSTORES------------------------------------------------------
            .CommandText = "SELECT DRG_NO AS SupNo, DRG_NAME AS SupName, '' AS Address, DRG_TEL1 AS Phone1, " & _
                        "DRG_TEL2 AS Phone2, DRG_TEL3 AS Phone3, " & _
                        "FAX_NO AS Fax1, FAX_NO1 AS Fax2, '' AS CONTACT, '' AS Occupation, '' AS Remarks, 1 AS Drugstore, " & _
                        "0 AS MaxLimit, 0 AS Days INTO DrugstoresTemp IN '' " & strDest & " FROM DROGUERI "
            ' Drugstores go into the same Suppliers table with Drugstore = 1. Their DRG_NO is held
            ' in SupNo here only so strInsert(28) can match purchase titles to them by name. The
            ' live rows get new numbers above the supplier range in strInsert(5).
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create DrugstoresTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create DrugstoresTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'DRUGSTORES------------------------------------------------------
            'BRANDS-------------------------------------------
            .CommandText = "SELECT MARQUE_NO AS BrandNo, MARQUE AS BrandName, 0 AS ManufNo INTO BrandsTemp IN '' " & strDest & " FROM MARQUE "
            ' Brands keep their dBASE numbers, which StockTemp.BrandNo still holds, and every
            ' brand gets ManufNo 0.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create BrandsTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create BrandsTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'BRANDS-------------------------------------------
            'COUNTRIES---------------------------------
            .CommandText = "SELECT COUN_NO AS CountNo, IIf(COUN_NAME IS NULL, '', COUN_NAME) AS CountName, " & _
                       "IIf(CUR_ID IS NULL, 0, CUR_ID) AS CurrNo INTO CountriesTemp IN '' " & strDest & " FROM COUNTRY "
            ' Countries, forms and weight/volume rows keep their dBASE numbers, and the live
            ' inserts copy them unchanged. The number columns copied into StockTemp therefore
            ' still point at the right rows. Null names become empty strings.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create CountriesTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create CountriesTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'COUNTRIES---------------------------------
            'FORM---------------------------------------------
            .CommandText = "SELECT PRE_NO AS FormNo, IIf(PRE_NAME IS NULL, '', PRE_NAME) AS FormName INTO FormTemp IN '' " & strDest & " FROM PRESENTE "
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create FormTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create FormTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'FORM---------------------------------------------
            'WeightVol---------------------------------------------
            .CommandText = "SELECT PVOL_NO AS VolNo, IIf(PVOL_NAME IS NULL, '', PVOL_NAME) AS VolName INTO WeightVolTemp IN '' " & strDest & " FROM POIDVOL "
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create WeightTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create WeightTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            ''WeightVol---------------------------------------
            ''Generic Family---------------------------------------------
            .CommandText = "SELECT PHG_NO AS PhgNo, IIf(PHG_NAME IS NULL, '', PHG_NAME) AS PhgName INTO GenericTemp IN '' " & strDest & " FROM PH_GENER "
            ' Generic and family lists keep their dBASE numbers, which the product link copies
            ' below point to; null names become empty strings.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create FamilyTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create FamilyTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            .CommandText = "SELECT UTI_NO AS PhfNo, IIf(UTI_NAME IS NULL, '', UTI_NAME) AS PhfName INTO FamilyTemp IN '' " & strDest & " FROM UTILISAT "
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create GenericTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create GenericTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            ''Generic Family---------------------------------
            'ProdFam ProdGen---------------------------------------------
            .CommandText = "SELECT PROD_NO AS ProdNumber, GENER_NO AS GenerNo INTO ProdGenTemp IN '' " & strDest & " FROM PROD_GEN "
            ' Both link copies keep the dBASE product number in ProdNumber. strInsert(24) and
            ' strInsert(25) swap it for the new Stock.ProdNumber by joining on ProdBarcode, so
            ' links to products that are not in Stock are dropped.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create ProdFamTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create ProdFamTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            .CommandText = "SELECT PROD_NO AS ProdNumber, UTILISA_NO AS FamNo INTO ProdFamTemp IN '' " & strDest & " FROM PROD_UTI "
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create ProdGenTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create ProdGenTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            ''ProdFam ProdGen---------------------------------------------
            'CurrencysTemp-----------------------------------------
            .CommandText = "SELECT CUR_ID AS CurrNo, IIf(CUR_DESC IS NULL, '', CUR_DESC) AS CurrName, " & _
                        "IIf(CUR_SYMB IS NULL, '', CUR_SYMB) AS CurrSymb INTO CurrencysTemp IN '' " & strDest & " FROM MONNAIE "
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create CurrencysTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create CurrencysTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'CurrencysTemp-----------------------------------------
            'RatesTemp-----------------------------------------
            .CommandText = "SELECT PAR_ID AS CurrNo, IIf(PAR_DATE IS NULL, '01/01/2000', PAR_DATE) AS DateRate, " & _
                        "IIf(PAR_TAUX IS NULL, 1, PAR_TAUX) AS LowRate, IIf(PAR_TAUX2 IS NULL, 1, PAR_TAUX2) AS HighRate INTO RatesTemp IN '' " & strDest & " FROM TAUX "
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create RatesTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create RatesTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'RatesTemp-----------------------------------------

            'WarehouseTemp---------------------------------------------
            .CommandText = "SELECT WAR_ID AS WareNo, IIf(WAR_NAME IS NULL, '', WAR_NAME) AS WareName INTO WarehouseTemp IN '' " & strDest & " FROM Warehous "
            ' Warehouse numbers are copied unchanged, as are the warehouse numbers on items and
            ' bill lines.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create WarehouseTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create WarehouseTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            '    WarehouseTemp---------------------------------------------
            'Clients---------------------------------------------------------
            .CommandText = "SELECT CLIENT_NO AS ClientNo, IIf(CLI_NAME IS NULL, '', CLI_NAME) AS ClientName, 'Mr' AS Title, " & _
                        "IIf(ORG_NO IS NULL, 0, ORG_NO) AS OrgNo, " & _
                        "       '' AS Birth, 'Unknown' AS BldGrp, " & _
                        "IIf(CLI_SPECIA IS NULL, 0, CLI_SPECIA) AS Discount, IIf(CLI_LIMIT IS NULL, 0, CLI_LIMIT) AS MaxLimit, " & _
                        "       IIf(CLI_LDAY IS NULL, 0, CLI_LDAY) AS Days, HCITY + ' - ' + HSTREET + ' - ' + HBUILDING AS Address, HPHONE AS Ph1, HPHONE2 AS Ph2, OPHONE AS Ph3, " & _
                        "       '' AS Remarks, '' AS LCard, 0 AS Points, '' AS StationId, 0 AS WareNo, 1 AS TWareNo, '' AS Email INTO ClientsTemp IN '' " & strDest & " FROM Clients "
            ' The address joins city, street and building with ' - ' using +. In this SQL dialect
            ' + yields null when any part is null, while & treats null as empty, so one missing
            ' part leaves Address null. Title, blood group and target warehouse are constants.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create ClientsTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create ClientsTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            '    Clients---------------------------------------------------------
            'Organizations---------------------------------------------
            .CommandText = "SELECT ORG_NO AS OrgNo, IIf(ORG_NAME IS NULL, '', ORG_NAME) AS OrgName, '' AS Address, PHONE_NO AS Phone1, " & _
                        "PHONE_NO2 AS Phone2, PHONE_NO3 AS Phone3, " & _
                        "       '' AS Fax1, '' AS Fax2, '' AS Contact, '' AS Occupation, '' AS Remarks, COVR_ORG AS Coverage, " & _
                        "IIf(DISC_ORG IS NULL, 0, DISC_ORG) AS Discount INTO OrganizationsTemp IN '' " & strDest & " FROM ORG "
            ' Coverage is copied without a null default, while a null Discount becomes 0.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create OrganizationsTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create OrganizationsTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            '    Organizations---------------------------------------------
            'Employees---------------------------------
            .CommandText = "SELECT Employ_NO AS EmpNo, Emp_NAME AS EmpName, 0 AS TitNo, '' AS Birth, '' AS Address, " & _
                        "PHONE_1 AS Ph1, PHONE_2 AS Ph2, '' AS Notes, '' AS CardNo, Salary, " & _
                        "IIf(CURR_SAL = 0, 1, CURR_SAL) AS CurrNo, 0 AS Commission INTO EmployeesTemp IN '' " & strDest & " FROM EMPLOY "
            ' IIf tests CURR_SAL = 0, so only a zero currency becomes 1. A null CURR_SAL compares
            ' as unknown and is copied as null, and Salary has no default at all.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create EmployeesTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create EmployeesTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'Employees---------------------------------
            'Bill---------------------------------
            'Title-------------------
            .CommandText = "SELECT FACT_NO AS BillNo, FACT_YEAR + 2000 AS BillYear, CLIENT_NO AS ClientNo, EMP_NO AS EmpNo, DATE_FAC & ' ' & TIME_FAC AS BillDate, " & _
            "       1 AS BillCurrency, 1 AS BillLowRate, TOT_WVATL + TOT_OVATL AS BillTotal, TOT_SVATL AS BillTotalVat, TOT_SALEL AS BillTotalTtc, " & _
            "TOT_WVATL AS BillTotalWithVat, ESC_TOT AS BillGlobalDisc, 0 AS BillProfit, ORG_NO AS OrgNo INTO BillTitleTemp IN '' " & strDest & " FROM BILL_TIT "
            ' Later statements key bills by BillNo and BillYear together, and BillYear is the
            ' stored FACT_YEAR plus 2000. BillDate joins the date and time text with a space using
            ' &. BillTotal adds TOT_WVATL and TOT_OVATL. Currency and rate are fixed at 1, and
            ' strInsert(27) multiplies by that rate when it totals each bill.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create BillTitleTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create BillTitleTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'Details-------------------
            .CommandText = "SELECT FACT_NO AS BillNo, FACT_YEAR + 2000 AS BillYear, IIf(TYP_MV = 1, 'Sale', 'Return') AS BillType, PROD_NO AS ProdNumber, " & _
            "IIf(TYP_MV = 1, QTY, (QTY-(QTY*2))) AS Quantity, EXP_DATE AS ExpDate, DISC AS Discount, " & _
            "       ACHAT AS Cost, VENTE AS Sale, VAT, ITE_WARE AS WareNo INTO BillDetailsTemp2 IN '' " & strDest & " FROM BILL_PRD "
            ' Rows with TYP_MV = 1 become sales. Every other value is a return, and its quantity
            ' is made negative as QTY - QTY*2, so 3 becomes 3 - 6 = -3. ProdNumber still holds the
            ' dBASE product number here.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create BillDetailsTemp2 Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create BillDetailsTemp2 Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'Settl--------------------
            .CommandText = "SELECT RECU_NO AS BillNo, YEAR_REC + 2000 AS BillYear, TYP_PAY AS Type, MONTANT AS Amount, DEVISE_VER AS CurrNo, " & _
            "ID_CHECK AS CheckId, ID_CARD AS CardNo INTO BillSettlTemp IN '' " & strDest & " FROM RECU_PRD "
            ' TYP_PAY is copied unchanged as Type; strInsert(19) and strInsert(20) turn these
            ' codes into the live BillSettl types.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create BillSettlTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create BillSettlTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'Bill---------------------------------
            'Com---------------------------------
            'Title---------------------
            .CommandText = "SELECT Com_NO AS ComNo, YEAR_Com + 2000 AS ComYear, From_Flag, From_No AS SupNo, Ref_NO AS ComRef, EMP_NO AS EmpNo, " & _
            "       DATE_COM & ' ' & TIME_COM AS ComDate, " & _
            "       DEVISE_CM AS ComCurrency, IIf(DEVISE_CM = 1, 1, 1500) AS ComLowRate, TOT_FOB AS ComTotal, TOT_VAT AS ComTotalVat, " & _
            "TOT_FOB + TOT_VAT AS ComTotalTtc, " & _
            "TOT_WVAT AS ComTotalWithVat, DISC_GLOB AS ComGlobalDisc, COM_PAY AS ComPay, " & _
            "COM_LIMIT AS ComLimit INTO ComTitleTemp IN '' " & strDest & " FROM Com_TIT "
            ' From_Flag stays in the copy so strInsert(28) can split titles with flag 1, which
            ' keep SupNo, from the rest, whose SupNo is a drugstore number. ComLowRate is 1 when
            ' DEVISE_CM is 1 and 1500 otherwise, and ComTotalTtc is TOT_FOB + TOT_VAT.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create ComTitleTemp Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create ComTitleTemp Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            'Details-------------------
            .CommandText = "SELECT Com_NO AS ComNo, YEAR_Com + 2000 AS ComYear, PROD_NO AS ProdNumber, QTY AS Quantity, OFFER, DISC AS Discount, " & _
            "PRIX AS Cost, DEVISE_COM AS CostCurr, VENTE AS Sale, DEVISE_VNT AS SaleCurr, VAT, 1 AS WareNo INTO ComDetailsTemp2 IN '' " & strDest & " FROM Com_PRD "
            ' Every purchase line goes to warehouse 1. ProdNumber holds the old product number
            ' until strInsert(29) joins it to Stock.ProdBarcode, numbers the lines per purchase
            ' and drops lines whose product is not in Stock.
            Try
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Create ComDetailsTemp2 Table" & vbNewLine
                Application.DoEvents()
            Catch ex As OdbcException
                txtErrors.Text &= "Error: Create ComDetailsTemp2 Table : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try
            ''Com---------------------------------
            'Temp Tables
            ODBCConn.Close()
        End With

        ' CommandTimeout is not set, so each statement on Cmd2 uses SqlCommand's default of 30
        ' seconds.
        Dim Cmd2 As SqlCommand = New SqlCommand()
        With Cmd2
            .Connection = objConn
            ' This single batch empties every listed table, including many that nothing below
            ' refills, and the whole list gets one log line. It runs whether or not the other copies
            ' above succeeded. Currencys and Rates are not listed, so they keep their current
            ' rows.
            .CommandText = strDeleteAllData

            ' The open is outside the Try, so if it fails, the method leaves with an exception and
            ' the ...Temp copies already made are not removed.
            objConn.Open()
            Try
                'Empty all Tables
                .ExecuteNonQuery()
                ProgressBar1.PerformStep()
                txtDone.Text &= "Done: Empty All Stock Tables" & vbNewLine
                Application.DoEvents()
            Catch ex As SqlException
                txtErrors.Text &= "Error: Empty All Stock Tables : " & ex.Message & vbNewLine
                Application.DoEvents()
            End Try

            ' The array order is the run order, and it matters. strInsert(0) and strInsert(1) fill
            ' Stock before anything joins to it. strInsert(4) must precede strInsert(5), and
            ' strInsert(28) needs the drugstore rows that strInsert(5) adds. BillSettl rows from
            ' strInsert(19) and strInsert(20) feed strInsert(27), and BillDetails from
            ' strInsert(18) feeds strInsert(30). Declaring (30) gives 31 slots, 0 through 30.
            Dim strInsert(30) As String
            ' A product whose old number is exactly five characters keeps it inside the new key
            ' with '7' in front, so '12345' becomes ProdNumber '712345'. These rows get no Barcode
            ' row from strInsert(2), and strInsert(26) later sets PrintBarc = 1 on them.
            strInsert(0) = "INSERT INTO Stock     (ProdNumber, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, InsideNo, NSSF, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, " & _
            " CDiscount, Vat, Sale, SaleCurr, QtyMin, QtyAvg, QtyMax, ProdBarcode, IntroDate, WSale, WSaleCurr, Contra, ContraName, ProdLocation, ZoneNo, BinNo, Production, " & _
            " PrintBarc, Units) SELECT '7' + ProdBarcode AS ProdNumber, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, InsideNo, NSSF, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, " & _
            " CDiscount, Vat, Sale, SaleCurr, QtyMin, QtyAvg, QtyMax, ProdBarcode, IntroDate, WSale, WSaleCurr, Contra, ContraName, ProdLocation, ZoneNo, BinNo, Production, " & _
            " PrintBarc, Units FROM StockTemp WHERE LEN(ProdBarcode) = 5; "
            ' Every other product gets a number from 100001 up. MyId counts from 1 to @ItemsCount,
            ' the number of non-null old numbers. VRestCode drops codes already in Stock and ranks
            ' the rest, and VRestTemp ranks the products by ProdName, so the nth name gets the nth
            ' free code. Example: Aspirin, Bandage and Zinc with nothing in that range taken get
            ' 100001, 100002 and 100003. Null old numbers fail both LEN tests and are not
            ' imported. The option allows 32500 recursion levels, so a count above 32501 stops the
            ' statement with a recursion error.
            strInsert(1) = "DECLARE @ItemsCount INT; " & _
                "SELECT @ItemsCount = COUNT(ProdBarcode) FROM StockTemp;" &
                "                                                        " & _
                " WITH MyId(x) AS (" & _
                "     SELECT x = 1" & _
                "     UNION ALL" & _
                "     SELECT x + 1" & _
                "     FROM MyId" & _
                "     WHERE x < @ItemsCount" & _
                " ),    " & _
                " VNewCode AS (SELECT (x + 100000) AS NewCode FROM MyId), " & _
                "                                                               " & _
                " VRestCode AS (SELECT ROW_NUMBER() OVER (ORDER BY NewCode) AS Id, NewCode" & _
                "                 FROM VNewCode LEFT OUTER JOIN Stock ON NewCode = ProdNumber" & _
                "                 WHERE ProdNumber IS NULL),   " & _
                " VRestTemp AS (SELECT ROW_NUMBER() OVER (ORDER BY ProdName) AS Id, *" & _
                "                 FROM StockTemp WHERE LEN(ProdBarcode) <> 5)," & _
                "    " & _
                " VLast AS (SELECT b.NewCode, a.ProdBarcode AS OldBarcode" & _
                "                 FROM VRestTemp a INNER JOIN VRestCode b ON a.Id = b.Id) " & _
                "                                                            " & _
                "INSERT INTO Stock     (ProdNumber, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, InsideNo, NSSF, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, " & _
                " CDiscount, Vat, Sale, SaleCurr, QtyMin, QtyAvg, QtyMax, ProdBarcode, IntroDate, WSale, WSaleCurr, Contra, ContraName, ProdLocation, ZoneNo, BinNo, Production, " & _
                " PrintBarc, Units) " & _
                "SELECT NewCode, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, InsideNo, NSSF, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, " & _
                " CDiscount, Vat, Sale, SaleCurr, QtyMin, QtyAvg, QtyMax, ProdBarcode, IntroDate, WSale, WSaleCurr, Contra, ContraName, ProdLocation, ZoneNo, BinNo, Production, " & _
                " PrintBarc, Units " & _
                "FROM StockTemp" &
                " INNER JOIN VLast ON ProdBarcode = OldBarcode WHERE Len(ProdBarcode) <> 5 " &
                "option (maxrecursion 32500); "

            ' Only products renumbered by strInsert(1) get a Barcode row, which links their old
            ' number to the new ProdNumber.
            strInsert(2) = "INSERT INTO Barcode (Barcode, ProdNumber) SELECT ProdBarcode, ProdNumber FROM Stock WHERE LEN(ProdBarcode) <> 5;  "
            ' Rows are grouped by old number, new product, expiry, warehouse and sale price, so
            ' duplicate dBASE rows merge and their quantities add. The LEFT JOIN combined with
            ' ProdNumber IS NOT NULL keeps only items whose old number matches a
            ' Stock.ProdBarcode. PriceId is the rank minus one among groups with the same old
            ' number, expiry and warehouse, so the first gets 0. Price and PriceNew both take
            ' Stock.Sale.
            strInsert(3) = "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
            "SELECT b.ProdNumber AS IteNo, SUM(a.IteQty) AS IteQty, a.IteExpdate, a.IteWare, 1 AS IteSiz, 1 AS IteCol, b.Sale AS Price, " & _
            "       ROW_NUMBER() OVER (PARTITION BY a.IteNo, a.IteExpdate, a.IteWare ORDER BY a.IteExpdate) -1 AS PriceId, b.Sale AS PriceNew FROM ItemsTemp a LEFT OUTER JOIN Stock b ON a.IteNo = b.ProdBarcode WHERE b.ProdNumber IS NOT NULL GROUP BY a.IteNo, b.ProdNumber, a.IteExpdate, a.IteWare, b.Sale; "
            ' SELECT * matches columns by position, so the alias order in each ...Temp copy must
            ' follow the column list of its insert. The same holds for every SELECT * insert
            ' below.
            strInsert(4) = "INSERT INTO Suppliers (SupNo, SupName, Address, Phone1, Phone2, Phone3, Fax1, Fax2, Contact, Occupation, Remarks, Drugstore, MaxLimit, Days) SELECT * FROM SuppliersTemp; "
            ' Drugstores are numbered by name after the current highest SupNo. With suppliers up
            ' to 40 and drugstores Beta and Alpha, Alpha gets 41 and Beta 42. If Suppliers is
            ' empty, COALESCE makes the count start at 1.
            strInsert(5) = "INSERT INTO Suppliers (SupNo, SupName, Address, Phone1, Phone2, Phone3, Fax1, Fax2, Contact, Occupation, Remarks, Drugstore, MaxLimit, Days) " & _
            "SELECT ROW_NUMBER() OVER (ORDER BY SupName) + (SELECT COALESCE(MAX(SupNo),0) AS Id FROM Suppliers) AS SupNo, " & _
            "       SupName, Address, Phone1, Phone2, Phone3, Fax1, Fax2, CONTACT, Occupation, Remarks, Drugstore, MaxLimit, Days FROM DrugstoresTemp; "
            strInsert(6) = "INSERT INTO Brands (BrandNo, BrandName, ManufNo) SELECT * FROM BrandsTemp; "
            strInsert(7) = "INSERT INTO Countries (CountNo, CountName, CurrNo) SELECT * FROM CountriesTemp; "
            strInsert(8) = "INSERT INTO Form (FormNo, FormName) SELECT * FROM FormTemp; "
            strInsert(9) = "INSERT INTO WeightVol (VolNo, VolName) SELECT * FROM WeightVolTemp; "
            strInsert(10) = "SELECT 1 --INSERT INTO Currencys (CurrNo, CurrName, CurrSymb) --SELECT * FROM CurrencysTemp; "
            strInsert(11) = "SELECT 1 --INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES(1, '01/01/2000', 1, 1); "
            strInsert(12) = "SELECT 1 --INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) SELECT * FROM RatesTemp; "
            strInsert(13) = "INSERT INTO Warehouse (WareNo, WareName) SELECT * FROM WarehouseTemp; "
            strInsert(14) = "INSERT INTO Clients (ClientNo, ClientName, Title, OrgNo, Birth, BldGrp, Discount, " &
                "MaxLimit, Days, Address, Ph1, Ph2, Ph3, Remarks, LCard, Points, StationId, WareNo, TWareNo, Email) SELECT * FROM ClientsTemp; "
            strInsert(15) = "INSERT INTO Organizations (OrgNo, OrgName, Address, Phone1, Phone2, Phone3, Fax1, Fax2, Contact, Occupation, Remarks, Coverage, Discount) SELECT * FROM OrganizationsTemp; "
            strInsert(16) = "INSERT INTO Employees (EmpNo, EmpName, TitNo, Birth, Address, Ph1, Ph2, Notes, CardNo, Salary, CurrNo, Commission) SELECT * FROM EmployeesTemp; "
            ' Columns with no source get constants. TInvNo and TInvYear repeat the bill's own
            ' number and year, and BillRealTotal stays 0 until strInsert(30) computes it.
            strInsert(17) = "INSERT INTO BillTitle       " & _
            "(BillNo, BillYear, ClientNo, EmpNo, BillDate, BillCurrency, BillLowRate, BillTotal, BillTotalVat, BillTotalTtc, BillTotalWithVat, " & _
            "       BillGlobalDisc, BillProfit, BillRealTotal, ClientName, Credit, OrgNo, BillRef, TWareNo, Sent, ExprtAcc, ManNo, TInvNo, TInvYear) " & _
            "SELECT BillNo, BillYear, ClientNo, EmpNo, BillDate, BillCurrency, BillLowRate, BillTotal, BillTotalVat, BillTotalTtc, BillTotalWithVat, " & _
            "       BillGlobalDisc, BillProfit, 0 AS BillRealTotal, '' AS ClientName, 0 AS Credit, OrgNo, '' AS BillRef, 1 AS TWareNo, 0 AS Sent, 0 AS ExprtAcc, 0 AS ManNo, BillNo AS TInvNo, BillYear AS TInvYear FROM BillTitleTemp; "
            ' Lines are numbered 1, 2 and so on in Id within each bill and year, ordered by new
            ' product number. The inner join on Stock.ProdBarcode replaces the old product number
            ' with the new one and drops lines whose product is not in Stock.
            strInsert(18) = "INSERT INTO BillDetails       " & _
            "(BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, TInvNo, TInvYear, TWareNo) " & _
            "SELECT a.BillNo, a.BillYear, a.BillType, b.ProdNumber, a.Quantity, a.ExpDate, a.Discount, a.Cost, a.Sale, a.Vat, a.WareNo, " & _
            "       ROW_NUMBER() OVER (PARTITION BY a.BillNo, a.BillYear ORDER BY b.ProdNumber) AS Id, 'POS1' AS StationId, 1 AS Siz, 1 AS Col, '' AS Treatment, 0 AS PriceId, BillNo AS TInvNo, BillYear AS TInvYear, 1 AS TWareNo FROM BillDetailsTemp2 a INNER JOIN Stock b ON a.ProdNumber = b.ProdBarcode; "
            ' Source settlements with Type 1 are written here as Type 2, at rate 1 for currency 1
            ' and 1500 for any other. strInsert(20) writes them again with their own Type, so each
            ' Type 1 payment yields two rows. strInsert(27) leaves Types 2 and 3 out of its sums,
            ' so the row written here is not counted twice.
            strInsert(19) = "INSERT INTO BillSettl       (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, TInvNo, TInvYear, TWareNo) SELECT BillNo, BillYear, 2 AS 'Type', Amount, CurrNo, (CASE WHEN CurrNo = 1 THEN 1 ELSE 1500 END) AS Rate, CheckId, CardNo, BillNo AS TInvNo, BillYear AS TInvYear, 1 AS TWareNo FROM BillSettlTemp WHERE Type = 1; "
            ' Every source settlement is copied, with Type 3 rewritten as 4. Example: a Type 1
            ' payment of 60 in currency 1 gives a Type 2 row of 60 above and a Type 1 row of 60
            ' here. If that bill's (BillTotal + BillTotalVat) × BillLowRate is 100, strInsert(27)
            ' adds a row for the remaining 40, as Type 4 when ClientNo is 1 and Type 9 otherwise.
            ' Bills whose settled sum equals the total get no row.
            strInsert(20) = "INSERT INTO BillSettl       (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, TInvNo, TInvYear, TWareNo) SELECT BillNo, BillYear, (CASE WHEN Type = 3 THEN 4 ELSE Type END) AS Type, Amount, CurrNo, (CASE WHEN CurrNo = 1 THEN 1 ELSE 1500 END) AS Rate, CheckId, CardNo, BillNo AS TInvNo, BillYear AS TInvYear, 1 AS TWareNo FROM BillSettlTemp; "
            ' The product types are fixed at these seven rows, and StockTemp gives type 1 to any
            ' product whose PROD_M_P is null.
            strInsert(21) = "INSERT INTO Type (TypeNo, TypeName) VALUES (1, 'Medicals'); " & _
            "INSERT INTO Type (TypeNo, TypeName) VALUES (2, 'Para Medicals'); " & _
            "INSERT INTO Type (TypeNo, TypeName) VALUES (3, 'Cosmetics'); " & _
            "INSERT INTO Type (TypeNo, TypeName) VALUES (4, 'OTC'); " & _
            "INSERT INTO Type (TypeNo, TypeName) VALUES (5, 'Baby Food'); " & _
            "INSERT INTO Type (TypeNo, TypeName) VALUES (6, 'Baby Toiletry'); " & _
            "INSERT INTO Type (TypeNo, TypeName) VALUES (7, 'Baby Accessories'); "
            strInsert(22) = "INSERT INTO Family (PhfNo, PhfName) SELECT * FROM FamilyTemp; "
            strInsert(23) = "INSERT INTO Generic (PhgNo, PhgName) SELECT * FROM GenericTemp; "
            strInsert(24) = "INSERT INTO ProdFam (ProdNumber, FamNo) SELECT b.ProdNumber, a.FamNo FROM ProdFamTemp a INNER JOIN Stock b ON a.ProdNumber = b.ProdBarcode; "
            strInsert(25) = "INSERT INTO ProdGen (ProdNumber, GenerNo) SELECT b.ProdNumber, a.GenerNo FROM ProdGenTemp a INNER JOIN Stock b ON a.ProdNumber = b.ProdBarcode; "
            ' Only rows built by strInsert(0) have a five-character ProdBarcode, so only those
            ' products are flagged.
            strInsert(26) = "UPDATE Stock SET PrintBarc = 1 WHERE LEN(ProdBarcode) = 5;"
            'Payments For bills
            strInsert(27) = "INSERT INTO BillSettl (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, TInvNo, TInvYear, TWareNo) " & _
            "SELECT a.BillNo, a.BillYear, (CASE WHEN ClientNo = 1 THEN 4 ELSE 9 END) AS 'Type', (Total-COALESCE(Amount,0)) AS Amount, 1 AS CurrNo, 1 AS Rate, " & _
            "       0 AS CheckId, 0 AS CardNo, a.BillNo AS TInvNo, a.BillYear AS TInvYear, 1 AS TWareNo FROM " & _
            "(SELECT BillNo, BillYear, ClientNo, CONVERT(decimal(18,2), (BillTotal+BillTotalVat)*BillLowRate) AS Total FROM BillTitle) a " & _
            "    LEFT OUTER JOIN  " & _
            "    (SELECT BillNo, BillYear, SUM(Amount*Rate) AS Amount FROM BillSettl WHERE Type NOT IN (2,3) GROUP BY BillNo, BillYear) b " & _
            "ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE Total <> COALESCE(Amount,0) ORDER BY a.BillYear, a.BillNo; "
            'Com------------------------------------------
            'Title
            strInsert(28) = "INSERT INTO ComTitle       (ComNo, ComYear, SupNo, ComRef, ComDate, ComCurrency, ComLowRate, ComPay, ComLimit, ComTotalTtc, ComTotalVat, ComTotal, ComTotalWithVat, " & _
            "       ComGlobalDisc, EmpNo, ComType, ComExpTotInv, ComExpShipping, ComExpTravel, ComExpVat, ComTotalSale, ExprtAcc) " & _
            " SELECT ComNo, ComYear, SupNo, ComRef, ComDate, ComCurrency, ComLowRate, ComPay, ComLimit, ComTotalTtc, ComTotalVat, ComTotal, ComTotalWithVat, " & _
            "       ComGlobalDisc, EmpNo, 0 AS ComType, 0.00 AS ComExpTotInv, 0.00 AS ComExpShipping, 0.00 AS ComExpTravel, 0.00 AS ComExpVat, 0.00 AS ComTotalSale, 0 AS ExprtAcc FROM ComTitleTemp WHERE FROM_FLAG = 1 " & _
            " UNION ALL SELECT a.ComNo, a.ComYear, b.DrgNo AS SupNo, a.ComRef, a.ComDate, a.ComCurrency, a.ComLowRate, a.ComPay, a.ComLimit, a.ComTotalTtc, a.ComTotalVat, a.ComTotal, a.ComTotalWithVat, " & _
            "       a.ComGlobalDisc, a.EmpNo, 0 AS ComType, 0.00 AS ComExpTotInv, 0.00 AS ComExpShipping, 0.00 AS ComExpTravel, 0.00 AS ComExpVat, 0.00 AS ComTotalSale, 0 AS ExprtAcc FROM ComTitleTemp a INNER JOIN (SELECT a.SupNo, b.SupNo AS DrgNo " & _
            "                                FROM DrugstoresTemp a INNER JOIN Suppliers b ON a.SupName = b.SupName " & _
            "                                WHERE b.Drugstore = 1) b ON a.SupNo = b.SupNo WHERE a.FROM_FLAG <> 1 "

            'Details
            strInsert(29) = "INSERT INTO ComDetails (ComNo, ComYear, ProdNumber, Quantity, Offer, ExpDate, Discount, CDiscount, Cost, CostCurr, Sale, SaleCurr, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, ProdNote) " & _
            "   SELECT a.ComNo, a.ComYear, b.ProdNumber, a.Quantity, a.Offer, NULL AS ExpDate, a.Discount, 0.00 AS CDiscount, a.Cost, a.CostCurr, " & _
            "       a.Sale, a.SaleCurr, a.Vat, a.WareNo, ROW_NUMBER() OVER (PARTITION BY a.ComYear, a.ComNo ORDER BY a.ProdNumber) AS Id, " & _
            "       '' AS StationId, 1 AS Siz, 1 AS Col, 0.00 AS Initial, 0 AS VolNo, '' AS ProdNote FROM ComDetailsTemp2 a INNER JOIN Stock b ON a.ProdNumber = b.ProdBarcode "
            ' For each bill, RealTotalTTC sums every line's Quantity × Sale plus VAT percent, and
            ' NetTotalTTC sums the same after each line's percentage Discount. BillRealTotal is
            ' BillTotalTtc scaled back up by the global discount percent, plus the line discounts
            ' RealTotalTTC − NetTotalTTC. When the global discount is 100, RealTotalTTC replaces
            ' the scaled total so nothing divides by zero. A bill with no lines gets only the
            ' scaled total, since the missing sums count as 0.
            strInsert(30) = "UPDATE BillTitle SET BillRealTotal = CONVERT(decimal(18,2),(CASE WHEN a.BillGlobalDisc = 100 THEN COALESCE(b.RealTotalTTC,0.00) ELSE (a.BillTotalTtc/((100-a.BillGlobalDisc)/100)) END)+(COALESCE(b.RealTotalTTC,0.00)-COALESCE(b.NetTotalTTC,0.00))) " & _
            "FROM BillTitle a LEFT OUTER JOIN (SELECT BillNo, BillYear, SUM((Quantity*Sale)+((Quantity*Sale)*VAT/100)) AS RealTotalTTC, " & _
            "SUM(((Quantity*Sale)+((Quantity*Sale)*VAT/100))*((100-Discount)/100)) AS NetTotalTTC FROM BillDetails GROUP BY BillNo, BillYear) b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear "

            ' Each statement runs on its own. A failure is logged and the loop goes on, so a later
            ' statement runs against whatever earlier ones left; for example, ComDetails gets no
            ' rows if Stock is empty. Only SqlException is caught, so any other exception leaves
            ' the method.
            For i As Integer = 0 To strInsert.Length - 1
                Try
                    .CommandText = strInsert(i)
                    .ExecuteNonQuery()
                    Application.DoEvents()
                    ProgressBar1.PerformStep()
                    ' The log names a step by the first 20 characters of its statement, and every
                    ' statement here is longer than that. The three BillSettl inserts all begin
                    ' 'INSERT INTO BillSett', so their log lines look alike.
                    txtDone.Text &= "Done: " & strInsert(i).Substring(0, 20) & vbNewLine
                Catch ex As SqlException
                    txtErrors.Text &= "Error: " & strInsert(i).Substring(0, 20) & " : " & ex.Message & vbNewLine
                    Application.DoEvents()
                End Try
            Next

            objConn.Close()
        End With

        'Delete Temp Tables
        DeleteIfExistTempTables()

        ' The finish message appears even when steps failed; those failures are listed in
        ' txtErrors.
        ProgressBar1.Visible = False
        MsgBox("Finish Importing Data")
    End Sub

End Class

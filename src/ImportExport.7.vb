Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class ImportExport
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnDarDravevoStock As System.Windows.Forms.Button

#Region "Access and Excel imports"
    ''' <summary>
    ''' Imports the products: the program's own exported Stock as it is, or the pharmacy STOCK table
    ''' with the number 7 followed by its 5-character code (as the DataSQL import numbers them) and
    ''' the old code kept as ProdBarcode for the sales and purchases imports.
    ''' </summary>
    Private Sub ImportStock()
        Dim Cmd As New OleDbCommand
        Dim Cmd2 As New SqlCommand
        Cmd.Connection = AccessConnImport
        Cmd2.Connection = AlvetraClass.objConn

        AlvetraClass.objConn.Open()
        AccessConnImport.Open()

        Cmd2.CommandText = "DELETE FROM Stock "
        If RBtnData.Checked = True Then
            Cmd.CommandText = "INSERT INTO Stock IN '' " & SQlConn & " SELECT * FROM Stock "
        Else
            Cmd.CommandText = "INSERT INTO Stock (ProdNumber, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, InsideNo, NSSF, " & _
                "AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, CDiscount, Vat, Sale, SaleCurr, QtyMin, QtyAvg, QtyMax, ProdBarcode, IntroDate, Units) IN '' " & SQlConn & " " & _
                "SELECT VAL('7' & STOCK.PROD_NO) AS ProdNumber, STOCK.PROD_NAME AS ProdName, IIf(STOCK.PROD_M_P IS NULL,1,STOCK.PROD_M_P) AS ProdType, " & _
                "IIf(STOCK.SUP_NO IS NULL,1,STOCK.SUP_NO) AS SupNo, IIf(STOCK.COUNT_NO IS NULL,1,STOCK.COUNT_NO) AS CountryNo, " & _
                "IIf(STOCK.MARQUE_NO IS NULL,1,STOCK.MARQUE_NO) AS BrandNo, IIf(STOCK.PRESENT_NO IS NULL,1,STOCK.PRESENT_NO) AS DosageNo, " & _
                "IIf(STOCK.POIDVOL_NO IS NULL,1,STOCK.POIDVOL_NO) AS WtVolNo, IIf(STOCK.PROD_INSID IS NULL,1,STOCK.PROD_INSID) AS InsideNo, " & _
                "IIf(STOCK.P_CNSS IS NULL,0,STOCK.P_CNSS) AS NSSF, IIf(STOCK.PRIX_ACHAT IS NULL,0,STOCK.PRIX_ACHAT) AS AvgCost, " & _
                "IIf(STOCK.CURR_ACHAT IS NULL,1,STOCK.CURR_ACHAT) AS AvgCostCurr, IIf(STOCK.PRIX_DACHA IS NULL,0,STOCK.PRIX_DACHA) AS LastCost, " & _
                "IIf(STOCK.CURR_DACHA IS NULL,1,STOCK.CURR_DACHA) AS LastCostCurr, IIf(STOCK.PROFIT_PER IS NULL,0,STOCK.PROFIT_PER) AS Discount, 0 AS CDiscount, " & _
                "IIf(STOCK.STOCK_VAT IS NULL,0,STOCK.STOCK_VAT) AS Vat, IIf(STOCK.PRIX_VENTE IS NULL,0,STOCK.PRIX_VENTE) AS Sale, " & _
                "IIf(STOCK.CURR_VENTE IS NULL,1,STOCK.CURR_VENTE) AS SaleCurr, IIf(STOCK.QTY_MIN IS NULL,0,STOCK.QTY_MIN) AS QtyMin, " & _
                "IIf(STOCK.QTY_AVG IS NULL,0,STOCK.QTY_AVG) AS QtyAvg, IIf(STOCK.QTY_MAX IS NULL,0,STOCK.QTY_MAX) AS QtyMax, STOCK.PROD_NO AS ProdBarcode, " & _
                "STOCK.DATE_INTRO AS IntroDate, IIf(STOCK.SACHETS IS NULL,0,STOCK.SACHETS) AS Units " & _
                "FROM STOCK WHERE LEN(STOCK.PROD_NO) = 5"
        End If
        Call processBar()
        Try
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "Stock Imported Successfully " & vbCrLf
        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "Stock: " + ex.Message & vbCrLf
        End Try

        AlvetraClass.objConn.Close()
        AccessConnImport.Close()
    End Sub

    ''' <summary>
    ''' Imports the quantities: the program's own exported Items as they are, or the pharmacy ITEMS
    ''' table numbered like the products, one lot per code, expiry and warehouse.
    ''' </summary>
    Private Sub ImportItems()
        Dim Cmd As New OleDbCommand
        Dim Cmd2 As New SqlCommand
        Cmd.Connection = AccessConnImport
        Cmd2.Connection = AlvetraClass.objConn

        AlvetraClass.objConn.Open()
        AccessConnImport.Open()

        Cmd2.CommandText = "DELETE FROM Items "
        If RBtnData.Checked = True Then
            Cmd.CommandText = "INSERT INTO Items IN '' " & SQlConn & " SELECT * FROM Items "
        Else
            Cmd.CommandText = "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) IN '' " & SQlConn & " " & _
                "SELECT VAL('7' & ITEMS.ITE_NO) AS IteNo, SUM(IIf(ITEMS.ITE_QTY IS NULL,0,ITEMS.ITE_QTY)) AS IteQty, ITEMS.ITE_EXPD AS IteExpdate, " & _
                "IIf(ITEMS.ITE_WARE IS NULL,1,ITEMS.ITE_WARE) AS IteWare, 1 AS IteSiz, 1 AS IteCol, 0 AS Price, 0 AS PriceId, 0 AS PriceNew " & _
                "FROM ITEMS WHERE LEN(ITEMS.ITE_NO) = 5 " & _
                "GROUP BY ITEMS.ITE_NO, ITEMS.ITE_EXPD, IIf(ITEMS.ITE_WARE IS NULL,1,ITEMS.ITE_WARE)"
        End If
        Call processBar()
        Try
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "Items Imported Successfully " & vbCrLf
        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "Items: " + ex.Message & vbCrLf
        End Try

        AlvetraClass.objConn.Close()
        AccessConnImport.Close()
    End Sub

    ''' <summary>
    ''' The same import read from the workbook C:\Import\Data.xls through Jet, where each source
    ''' table is a named range of the same name.
    ''' </summary>
    Private Sub ImportExcel()
        Dim AccessConn As OleDbConnection = AccessConnImport
        AccessConnImport = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\Import\Data.xls;Extended Properties=""Excel 8.0;HDR=Yes""")
        Try
            ImportAccess()
        Finally
            AccessConnImport = AccessConn
        End Try
    End Sub
#End Region

#Region "DataSQL tables"
    ''' <summary>
    ''' Fills the tables just created in C:\Pharma\DataSQL with the rows of the tables of the same
    ''' name in C:\Pharma\Data, column by column.
    ''' </summary>
    Private Sub CreateCopyAllProj()
        Dim myConn As New OdbcConnection("Dsn=dBASE Files;dbq=C:\Pharma\DataSQL;defaultdir=C:\Pharma\DataSQL;driverid=533;maxbuffersize=2048;pagetimeout=5")
        Dim myCmd As New OdbcCommand
        With myCmd
            .CommandTimeout = 600
            .Connection = myConn
            Try
                myConn.Open()
            Catch ex As OdbcException
                txtErrors.Text &= "Error While Opening DataSQL: " & ex.Message & vbCrLf
                Exit Sub
            End Try
            Dim DTTables As DataTable = myConn.GetSchema("Tables")
            For Each drTable As DataRow In DTTables.Rows
                Dim strTable As String = drTable("TABLE_NAME").ToString
                Dim strColumns As String = ""
                Try
                    .CommandText = "SELECT * FROM " & strTable & " WHERE 1 = 0"
                    Using rdr As OdbcDataReader = .ExecuteReader()
                        For i As Integer = 0 To rdr.FieldCount - 1
                            strColumns &= IIf(i = 0, "", ", ") & rdr.GetName(i)
                        Next
                    End Using
                    .CommandText = "INSERT INTO " & strTable & " (" & strColumns & ") SELECT " & strColumns & " FROM C:\Pharma\Data\" & strTable
                    .ExecuteNonQuery()
                    txtDone.Text &= "Done: Copy Table: " & strTable & vbCrLf
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As OdbcException
                    txtErrors.Text &= "Error While Copying Table: " & strTable & vbCrLf & ex.Message & vbCrLf
                End Try
            Next
            myConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Drops the ...Temp copies of an earlier DataSQL import, so its SELECT ... INTO can create
    ''' them again.
    ''' </summary>
    Private Sub DeleteIfExistTempTables()
        Dim strDrop As String = ""
        For Each strTable As String In New String() {"StockTemp", "ItemsTemp", "SuppliersTemp", "DrugstoresTemp", "BrandsTemp", "CountriesTemp", _
                                                     "FormTemp", "WeightVolTemp", "GenericTemp", "FamilyTemp", "ProdGenTemp", "ProdFamTemp", _
                                                     "CurrencysTemp", "RatesTemp", "WarehouseTemp", "OrganizationsTemp", "EmployeesTemp", _
                                                     "ClientsTemp", "BillTitleTemp", "BillDetailsTemp2", "BillSettlTemp", "ComTitleTemp", "ComDetailsTemp2"}
            strDrop &= "IF OBJECT_ID('" & strTable & "') IS NOT NULL DROP TABLE " & strTable & "; "
        Next
        Dim cmd As New SqlCommand(strDrop, AlvetraClass.objConn)
        Try
            AlvetraClass.objConn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            txtErrors.Text &= "Error: Delete Temp Tables : " & ex.Message & vbNewLine
        End Try
        AlvetraClass.objConn.Close()
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnImportApothicaireData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportApothicaireData.Click
        ImportApothicairePharmaAllStock()
    End Sub

    Private Sub btnCreateTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateTables.Click
        CreateAllStructureTables()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CreateCopyAllProj()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FixDBFTables()
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, btnClearAll.Click
        For Each ck As CheckBox In New CheckBox() {ckBxSale, ckBxStock, ckBxPurchase, ckBxDosageForm, ckBxWarehouse, ckBxCurrency, ckBxCountries, ckBxBrands, _
                                                   ckBxSuppliers, ckBxItems, ckBxFamily, ckBxWeightVol, ckBxGeneric, ckBxRates, ckBxClients, ckBxReturns}
            ck.Checked = (sender Is btnSelectAll)
        Next
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

End Class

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
        ' Cmd runs on the Jet connection and does the whole copy itself, because the INSERT's IN
        ' '' clause with SQlConn makes Jet write straight into the destination. Cmd2 runs on the
        ' SQL Server connection and is used only for the optional DELETE.
        Dim Cmd As New OleDbCommand
        Dim Cmd2 As New SqlCommand
        Cmd.Connection = AccessConnImport
        Cmd2.Connection = AlvetraClass.objConn

        ' Both connections are opened here and closed again at the end. Each one has to be closed
        ' on entry, or Open throws.
        AlvetraClass.objConn.Open()
        AccessConnImport.Open()

        ' The DELETE runs only when ckBxDeleteData is ticked (see below). Otherwise the imported
        ' rows are added to what Stock already holds.
        Cmd2.CommandText = "DELETE FROM Stock "
        If RBtnData.Checked = True Then
            ' SELECT * copies columns by position, so the exported Stock must have the
            ' destination's columns in the same order.
            Cmd.CommandText = "INSERT INTO Stock IN '' " & SQlConn & " SELECT * FROM Stock "
        Else
            ' Each code is renumbered by prefixing 7. For example, PROD_NO "01234" becomes
            ' '701234', and VAL turns that into 701234, while ProdBarcode keeps "01234". Missing
            ' lookup numbers (type, supplier, country, brand, dosage, weight/volume, inside,
            ' currencies) become 1. Missing amounts and quantities become 0, and CDiscount is
            ' always 0. Rows whose code is not exactly 5 characters long are skipped.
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
            ' The table is emptied inside the same Try, before the insert, so the delete and the
            ' copy are reported together under one entry.
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            ' Success and failure are appended, not assigned, so a run over several tables leaves
            ' one line per table in txtDone or txtErrors.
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
            ' Rows are grouped by code, expiry and warehouse, and their quantities are summed. A
            ' null warehouse is turned into 1 before grouping, so it merges with warehouse 1. For
            ' example, two 01234 rows with the same expiry, warehouse null with qty 3 and
            ' warehouse 1 with qty 5, give one lot: IteNo 701234, IteQty 8, IteWare 1. Size and
            ' colour are fixed at 1, and all three prices at 0.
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
        ' ImportAccess reads through the AccessConnImport field, so swapping the field points it
        ' at the workbook, where HDR=Yes takes each range's first row as column names. Finally
        ' puts the saved connection back even when ImportAccess throws.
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
            ' 600 seconds gives a single large INSERT ... SELECT room to finish.
            .CommandTimeout = 600
            .Connection = myConn
            Try
                ' If DataSQL cannot be opened, the error is logged and nothing is copied.
                myConn.Open()
            Catch ex As OdbcException
                txtErrors.Text &= "Error While Opening DataSQL: " & ex.Message & vbCrLf
                Exit Sub
            End Try
            ' The tables listed are the ones found in the DataSQL folder. Each is filled from the
            ' file of the same name under C:\Pharma\Data.
            Dim DTTables As DataTable = myConn.GetSchema("Tables")
            For Each drTable As DataRow In DTTables.Rows
                Dim strTable As String = drTable("TABLE_NAME").ToString
                Dim strColumns As String = ""
                Try
                    ' WHERE 1 = 0 returns no rows, but the reader still exposes the column names.
                    ' For columns PROD_NO and PROD_NAME, the loop builds "PROD_NO, PROD_NAME".
                    .CommandText = "SELECT * FROM " & strTable & " WHERE 1 = 0"
                    Using rdr As OdbcDataReader = .ExecuteReader()
                        For i As Integer = 0 To rdr.FieldCount - 1
                            strColumns &= IIf(i = 0, "", ", ") & rdr.GetName(i)
                        Next
                    End Using
                    ' The column list comes from the destination. So the source file must have
                    ' every one of those columns, and any extra columns it has are not copied. The
                    ' FROM clause names the source by its full path.
                    .CommandText = "INSERT INTO " & strTable & " (" & strColumns & ") SELECT " & strColumns & " FROM C:\Pharma\Data\" & strTable
                    .ExecuteNonQuery()
                    txtDone.Text &= "Done: Copy Table: " & strTable & vbCrLf
                    ' DoEvents lets the form repaint the log between tables during a long run.
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As OdbcException
                    ' A failing table is logged, and the loop goes on with the next one.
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
            ' Each table gets its own existence test inside one batch, so a table that is absent
            ' is skipped rather than stopping the drops after it. For example: IF
            ' OBJECT_ID('StockTemp') IS NOT NULL DROP TABLE StockTemp;
            strDrop &= "IF OBJECT_ID('" & strTable & "') IS NOT NULL DROP TABLE " & strTable & "; "
        Next
        Dim cmd As New SqlCommand(strDrop, AlvetraClass.objConn)
        Try
            ' Open is inside the Try, so a failed connection is logged like a failed drop. Close
            ' below runs in both cases.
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

    ''' <summary>
    ''' One handler serves both buttons, and the sender decides the value.
    ''' </summary>
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click, btnClearAll.Click
        For Each ck As CheckBox In New CheckBox() {ckBxSale, ckBxStock, ckBxPurchase, ckBxDosageForm, ckBxWarehouse, ckBxCurrency, ckBxCountries, ckBxBrands, _
                                                   ckBxSuppliers, ckBxItems, ckBxFamily, ckBxWeightVol, ckBxGeneric, ckBxRates, ckBxClients, ckBxReturns}
            ' Every box is ticked for Select All and cleared for Clear All.
            ck.Checked = (sender Is btnSelectAll)
        Next
    End Sub

    ''' <summary>
    ''' "Import Stock KSA" names a layout the program has nowhere, so it runs the one stock import
    ''' there is, as Import Stock does.
    ''' </summary>
    Private Sub btnImportStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportStock.Click, btnImportStockKSA.Click
        ImportStock()
    End Sub

    ''' <summary>
    ''' Gives the sales and transfers of the database txtDbName the columns SyncAll joins (a row
    ''' version, and the branch row's version kept by its copy), named as txtCol1 and txtCol2 say.
    ''' </summary>
    Private Sub BtnAddTsTsPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddTsTsPos.Click, DelTsTsPos.Click
        ' Only removing the columns asks for confirmation; adding them does not.
        If sender Is DelTsTsPos Then
            If MessageBox.Show("Are you sure you want to Delete the columns " & txtCol1.Text & " and " & txtCol2.Text & " of the Sales and Transfers of " & txtDbName.Text & "?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End If
        ' Names are bracket-quoted, with any ] doubled, so a name such as a]b becomes [a]]b] and
        ' cannot close the bracket early.
        Dim strDb As String = "[" & txtDbName.Text.Replace("]", "]]") & "]"
        Dim strCol1 As String = "[" & txtCol1.Text.Replace("]", "]]") & "]"
        Dim strCol2 As String = "[" & txtCol2.Text.Replace("]", "]]") & "]"
        Dim strSQL As String = ""
        For Each strTable As String In New String() {"BillTitle", "BillDetails", "BillSettl", "TrsTitle", "TrsDetails"}
            ' The lookup reads the catalog of the database named in txtDbName, not the current
            ' one. The column name is compared through the @Col1 and @Col2 parameters set below.
            Dim strColumn As String = "SELECT b.name FROM " & strDb & ".sys.tables a INNER JOIN " & strDb & ".sys.columns b ON a.object_id = b.object_id WHERE a.name = '" & strTable & "' AND b.name = "
            If sender Is DelTsTsPos Then
                ' The existence tests make the button safe to press again: columns are dropped
                ' only where they exist and added only where they are missing.
                strSQL &= "IF EXISTS (" & strColumn & "@Col1) BEGIN ALTER TABLE " & strDb & ".dbo." & strTable & " DROP COLUMN " & strCol1 & "; END; " & _
                          "IF EXISTS (" & strColumn & "@Col2) BEGIN ALTER TABLE " & strDb & ".dbo." & strTable & " DROP COLUMN " & strCol2 & "; END; "
            Else
                ' Col1 becomes a rowversion, which SQL Server fills itself, and Col2 a nullable
                ' bigint. SQL Server allows one rowversion column per table, so the ADD fails on a
                ' table that already has one under another name.
                strSQL &= "IF NOT EXISTS (" & strColumn & "@Col1) BEGIN ALTER TABLE " & strDb & ".dbo." & strTable & " ADD " & strCol1 & " rowversion; END; " & _
                          "IF NOT EXISTS (" & strColumn & "@Col2) BEGIN ALTER TABLE " & strDb & ".dbo." & strTable & " ADD " & strCol2 & " bigint NULL; END; "
            End If
        Next
        ' All five tables' statements run as a single batch through one command.
        Dim cmd As New SqlCommand(strSQL, AlvetraClass.objConn)
        cmd.Parameters.AddWithValue("@Col1", txtCol1.Text)
        cmd.Parameters.AddWithValue("@Col2", txtCol2.Text)
        ' The button's own caption names the job in the log, whether it says add or delete.
        ExecuteJob(cmd, CType(sender, Button).Text)
    End Sub

    ''' <summary>
    ''' Runs cmd and logs it as strJob in Done, or its error in Errors.
    ''' </summary>
    Private Sub ExecuteJob(ByVal cmd As SqlCommand, ByVal strJob As String)
        ' The connection is opened before the Try, so only SqlExceptions from the command itself
        ' are caught and logged.
        AlvetraClass.objConn.Open()
        Try
            cmd.ExecuteNonQuery()
            txtDone.Text &= "Done: " & strJob & vbNewLine
        Catch ex As SqlException
            txtErrors.Text &= "Error: " & strJob & " : " & ex.Message & vbNewLine
        End Try
        AlvetraClass.objConn.Close()
    End Sub

    ''' <summary>
    ''' Empties the tables the data imports fill, as the import from the pharmacy data does first,
    ''' asking before when Confirm Before Delete is ticked.
    ''' </summary>
    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        ' Without Confirm Before Delete ticked, the data is deleted at once.
        If ckConfirmDel.Checked Then
            If MessageBox.Show("Are you sure you want to Delete All Data?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        End If
        ' The whole strDeleteAllData text runs as one command through ExecuteJob.
        ExecuteJob(New SqlCommand(strDeleteAllData, AlvetraClass.objConn), "Delete All Data")
    End Sub

    ''' <summary>
    ''' Numbers the products 1, 2, 3... in the order of their present numbers, in Stock and in
    ''' every table that names a product by ProdNumber or IteNo; Stock goes last, since every
    ''' statement maps the old numbers through it.
    ''' </summary>
    Private Sub btnRenumbering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenumbering.Click
        If MessageBox.Show("Are you sure you want to Renumbering Stock?", "Renumbering", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim DTColumns As New DataTable
        ' This finds every column named ProdNumber or IteNo outside Stock. A table with both
        ' columns yields two rows, and both columns are renumbered.
        Dim DAColumns As New SqlDataAdapter("SELECT a.name AS TableName, b.name AS ColName FROM sys.tables a INNER JOIN sys.columns b ON a.object_id = b.object_id " & _
                                            "WHERE b.name IN ('ProdNumber', 'IteNo') AND a.name <> 'Stock' ORDER BY a.name ", AlvetraClass.objConn)
        Try
            DAColumns.Fill(DTColumns)
        Catch ex As SqlException
            txtErrors.Text &= "Error: Renumbering Stock : " & ex.Message & vbNewLine
            Exit Sub
        End Try
        ' The derived table numbers Stock's products in order of their current numbers. With
        ' 700003, 700010 and 700042, the new numbers are 1, 2 and 3, so an Items row with IteNo
        ' 700010 becomes 2.
        Dim strNewNo As String = "(SELECT ROW_NUMBER() OVER(ORDER BY ProdNumber) AS NewNo, ProdNumber FROM Stock) b"
        Dim strSQL As String = ""
        For Each DR As DataRow In DTColumns.Rows
            ' Rows whose number is not in Stock find no match in the join and keep their old
            ' number.
            strSQL &= "UPDATE [" & DR("TableName") & "] SET [" & DR("ColName") & "] = b.NewNo FROM [" & DR("TableName") & "] a INNER JOIN " & strNewNo & " ON a.[" & DR("ColName") & "] = b.ProdNumber; "
        Next
        ' Inside this single UPDATE, the numbering is computed from Stock's values before the
        ' update. So a new number equal to another product's old number is not mapped a second
        ' time.
        strSQL &= "UPDATE Stock SET ProdNumber = b.NewNo FROM Stock a INNER JOIN " & strNewNo & " ON a.ProdNumber = b.ProdNumber; "
        ' All the updates run as one batch, so this is the only point where the connection is
        ' opened.
        ExecuteJob(New SqlCommand(strSQL, AlvetraClass.objConn), "Renumbering Stock")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

End Class

' Copies the lookup and stock data of one chosen export bill from the ExportSale table behind
' AccessConnImport into tables on a SQL Server database. Each server table is named inline with a
' bracketed ODBC connect string, so a single Jet/ACE statement can join local and server rows. One
' method runs eighteen statements in a fixed sequence for Suppliers, Type, Countries, Brands,
' Form, WeightVol, Stock, Sizes and Colors. For each table it first overwrites server rows whose
' key already exists, then inserts the keys the server lacks. All statements share one
' OleDbCommand and its single bill parameter, open and close the shared connection around each
' run, and advance a progress bar on each success.
Imports System.Data.OleDb, System.Data.SqlClient, System.Data.SqlServerCe
Imports MultiLibrary.AlvetraClass, Alvetra.GlobalClass


Partial Public Class Purchase
    Inherits Form

#Region "Import Stock Functions"
    ''' <summary>
    ''' Requires both the visible supplier name and its hidden number to be filled; otherwise
    ''' nothing is imported and the supplier list is opened instead, so the user must start the
    ''' import again after choosing. The bill to import comes from cboImportSale, whose selected
    ''' item must expose a NoYear field.
    ''' </summary>
    Private Sub CheckAndImportStock()
        ' Or evaluates both sides; either box being empty is enough to block the import.
        If txtSupName.TextLength = 0 Or txtSupNoHiden.TextLength = 0 Then
            MsgBox("You Have To Choose Supplier Name First ")
            ' PerformClick raises the button's Click event as if the user had pressed it, reusing
            ' whatever handler lists suppliers.
            btnSuppliersList.PerformClick()
        Else
            Dim cmdA As OleDbCommand

            ' The range matches the eighteen statements below. Value starts at 1 and each
            ' successful statement steps by 1, so seventeen successes already fill the bar, and
            ' PerformStep never moves Value past Maximum.
            With PrgsBar
                .Minimum = 0
                .Maximum = 18
                .Value = 1
                .Step = 1
            End With
            PrgsBar.Visible = True

            ' A single command object carries every statement: only CommandText is replaced
            ' between steps, while Connection and the parameter stay attached, so each statement
            ' must keep exactly one ? placeholder.
            cmdA = New OleDbCommand
            With cmdA
                .Connection = AccessConnImport
                ' OLE DB binds parameters by position, not by name, so this one value fills the ?
                ' in every statement. Concatenating with an empty string yields text even when the
                ' field value is Nothing. The value is matched against BillNo and BillYear joined
                ' as number, slash, number: for BillNo 45 and BillYear 7, Access STR gives ' 45'
                ' and ' 7' with a leading sign space, LTRIM strips it, and the key becomes '45/7'.
                .Parameters.AddWithValue("NoYear", CStr(cboImportSale.SelectedItem("NoYear") & ""))

                'Update Suppliers On Server From ExportSale
                .CommandText = "UPDATE [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Suppliers " & _
                               "INNER  JOIN ExportSale ON Suppliers.SupNo = ExportSale.SupNo " & _
                               "SET    Suppliers.SupName  = ExportSale.SupName " & _
                               "WHERE  (Suppliers.SupNo = ExportSale.SupNo) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Rewrites SupName on server suppliers whose SupNo appears on the bill; the INNER
                ' JOIN limits changes to keys present on both sides, leaving new suppliers for the
                ' insert that follows. The connection is opened just before and closed right after
                ' each statement rather than held for the whole run.
                AccessConnImport.Open()
                ' Only OleDbException is caught: a failing statement shows its message tagged with
                ' the step name and the method moves on, so later tables are still processed and
                ' earlier steps stay applied, with no transaction spanning the steps.
                Try
                    .ExecuteNonQuery()
                    ' Reached only when ExecuteNonQuery succeeds, so the bar's final position
                    ' reflects how many statements ran without error.
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Update Suppliers)")
                End Try
                ' Close sits outside the Try, so it runs whether or not the statement failed, and
                ' the next Open starts from a closed connection.
                AccessConnImport.Close()

                'Insert into Suppliers On Server From ExportSale
                .CommandText = "INSERT INTO [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Suppliers " & _
                               "SELECT DISTINCT " & _
                               "       ExportSale.SupNo, ExportSale.SupName " & _
                               "FROM   ExportSale LEFT OUTER JOIN [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Suppliers " & _
                               "ON     ExportSale.SupNo = Suppliers.SupNo " & _
                               "WHERE  (Suppliers.SupNo IS NULL) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' The LEFT OUTER JOIN with Suppliers.SupNo IS NULL keeps only bill rows whose
                ' supplier number is absent on the server, so existing suppliers are not inserted
                ' again. DISTINCT collapses repeated (SupNo, SupName) pairs when several lines of
                ' one bill name the same supplier.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Insert Suppliers)")
                End Try
                AccessConnImport.Close()

                'Update Type On Server From ExportSale
                .CommandText = "UPDATE [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Type " & _
                               "INNER  JOIN ExportSale ON Type.TypeNo = ExportSale.TypeNo " & _
                               "SET    Type.TypeName  = ExportSale.TypeName " & _
                               "WHERE  (Type.TypeNo = ExportSale.TypeNo) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Same update pattern for product types, keyed on TypeNo; only TypeName is
                ' overwritten, and only for types referenced by the chosen bill.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Update Type)")
                End Try
                AccessConnImport.Close()

                'Insert into Type On Server From ExportSale
                .CommandText = "INSERT INTO [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Type " & _
                               "SELECT DISTINCT " & _
                               "       ExportSale.TypeNo, ExportSale.TypeName " & _
                               "FROM   ExportSale LEFT OUTER JOIN [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Type " & _
                               "ON     ExportSale.TypeNo = Type.TypeNo " & _
                               "WHERE  (Type.TypeNo IS NULL) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Adds types that the bill uses but the server does not yet hold. Because the
                ' update ran first, rows inserted here already carry the bill's names and need no
                ' second pass.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Insert Type)")
                End Try
                AccessConnImport.Close()

                'Update Countries On Server From ExportSale
                .CommandText = "UPDATE [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Countries " & _
                               "INNER  JOIN ExportSale ON Countries.CountNo = ExportSale.CountNo " & _
                               "SET    Countries.CountName  = ExportSale.CountName " & _
                               "WHERE  (Countries.CountNo   = ExportSale.CountNo) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Countries are matched on CountNo here, while the Stock statements later copy
                ' ExportSale.CountryNo straight into Stock without going through this table.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Update Countries)")
                End Try
                AccessConnImport.Close()

                'Insert into Countries On Server From ExportSale
                .CommandText = "INSERT INTO [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Countries " & _
                               "SELECT DISTINCT " & _
                               "       ExportSale.CountNo, ExportSale.CountName " & _
                               "FROM   ExportSale LEFT OUTER JOIN [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Countries " & _
                               "ON     ExportSale.CountNo = Countries.CountNo " & _
                               "WHERE  (Countries.CountNo IS NULL) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' A bill with no rows matching the parameter makes this and every other statement
                ' affect zero rows without raising an error, and the progress bar still advances.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Insert Countries)")
                End Try
                AccessConnImport.Close()

                'Update Brands On Server From ExportSale
                .CommandText = "UPDATE [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Brands " & _
                               "INNER  JOIN ExportSale ON Brands.BrandNo = ExportSale.BrandNo " & _
                               "SET    Brands.BrandName  = ExportSale.BrandName " & _
                               "WHERE  (Brands.BrandNo   = ExportSale.BrandNo) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Brands follow the same key-then-name rule on BrandNo.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Update Brands)")
                End Try
                AccessConnImport.Close()

                'Insert into Brands On Server From ExportSale
                .CommandText = "INSERT INTO [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Brands " & _
                               "SELECT DISTINCT " & _
                               "       ExportSale.BrandNo, ExportSale.BrandName " & _
                               "FROM   ExportSale LEFT OUTER JOIN [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Brands " & _
                               "ON     ExportSale.BrandNo = Brands.BrandNo " & _
                               "WHERE  (Brands.BrandNo IS NULL) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Inserts only brand numbers missing from the server. DISTINCT compares both
                ' selected columns, so two bill lines with the same BrandNo but different names
                ' both reach the insert.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Insert Brands)")
                End Try
                AccessConnImport.Close()

                'Update Form On Server From ExportSale
                .CommandText = "UPDATE [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Form " & _
                               "INNER  JOIN ExportSale ON Form.FormNo = ExportSale.FormNo " & _
                               "SET    Form.FormName  = ExportSale.FormName " & _
                               "WHERE  (Form.FormNo   = ExportSale.FormNo) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Keyed on FormNo; only FormName is refreshed for forms the bill references.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Update Form)")
                End Try
                AccessConnImport.Close()

                'Insert into Form On Server From ExportSale
                .CommandText = "INSERT INTO [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Form " & _
                               "SELECT DISTINCT " & _
                               "       ExportSale.FormNo, ExportSale.FormName " & _
                               "FROM   ExportSale LEFT OUTER JOIN [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Form " & _
                               "ON     ExportSale.FormNo = Form.FormNo " & _
                               "WHERE  (Form.FormNo IS NULL) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Missing forms are inserted with FormNo and FormName taken from the bill.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Insert Form)")
                End Try
                AccessConnImport.Close()

                'Update WeightVol On Server From ExportSale
                .CommandText = "UPDATE [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].WeightVol " & _
                               "INNER  JOIN ExportSale ON WeightVol.VolNo = ExportSale.VolNo " & _
                               "SET    WeightVol.VolName  = ExportSale.VolName " & _
                               "WHERE  (WeightVol.VolNo   = ExportSale.VolNo) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' WeightVol names are refreshed by VolNo, while Stock's WtVolNo is copied
                ' separately in the Stock update.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Update WeightVol)")
                End Try
                AccessConnImport.Close()

                'Insert into WeightVol On Server From ExportSale
                .CommandText = "INSERT INTO [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].WeightVol " & _
                               "SELECT DISTINCT " & _
                               "       ExportSale.VolNo, ExportSale.VolName " & _
                               "FROM   ExportSale LEFT OUTER JOIN [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].WeightVol " & _
                               "ON     ExportSale.VolNo = WeightVol.VolNo " & _
                               "WHERE  (WeightVol.VolNo IS NULL) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Adds volume entries the server lacks, limited to the chosen bill.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Insert WeightVol)")
                End Try
                AccessConnImport.Close()

                'Update Stock On Server From ExportSale
                .CommandText = "UPDATE [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Stock " & _
                               "INNER JOIN ExportSale ON Stock.ProdNumber = ExportSale.ProdNumber " & _
                               "SET    Stock.ProdName     = ExportSale.ProdName,     Stock.ProdType    = ExportSale.ProdType,    Stock.SupNo       = ExportSale.SupNo, " & _
                               "       Stock.CountryNo    = ExportSale.CountryNo,    Stock.BrandNo     = ExportSale.BrandNo,     Stock.DosageNo    = ExportSale.DosageNo, " & _
                               "       Stock.WtVolNo      = ExportSale.WtVolNo,      Stock.InsideNo    = ExportSale.InsideNo,    Stock.NSSF        = ExportSale.NSSF, " & _
                               "       Stock.AvgCost      = ExportSale.AvgCost,      Stock.AvgCostCurr = ExportSale.AvgCostCurr, Stock.LastCost    = ExportSale.LastCost, " & _
                               "       Stock.LastCostCurr = ExportSale.LastCostCurr, Stock.Discount    = ExportSale.Discount,    Stock.Vat         = ExportSale.Vat, " & _
                               "       Stock.Sale         = ExportSale.StkSale,      Stock.SaleCurr    = ExportSale.StkSaleCurr, Stock.QtyMin      = ExportSale.QtyMin, " & _
                               "       Stock.QtyAvg       = ExportSale.QtyAvg,       Stock.QtyMax      = ExportSale.QtyMax,      Stock.ProdBarcode = ExportSale.ProdBarcode, " & _
                               "       Stock.IntroDate    = ExportSale.IntroDate,    Stock.WSale       = ExportSale.WSale,       Stock.WSaleCurr   = ExportSale.WSaleCurr " & _
                               "WHERE  Stock.ProdNumber  = ExportSale.ProdNumber " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Overwrites every listed descriptive, cost, price and quantity field of server
                ' stock rows matched by ProdNumber with the bill's values, so server-side edits to
                ' these fields are replaced by whatever the export carried. StkSale and
                ' StkSaleCurr feed Stock.Sale and Stock.SaleCurr under different names.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Update Stock)")
                End Try
                AccessConnImport.Close()

                'Insert into Stock On Server From ExportSale
                .CommandText = "INSERT INTO Stock IN '' [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes] " & _
                               "SELECT DISTINCT " & _
                               "       ExportSale.ProdNumber, ExportSale.ProdName, ExportSale.ProdType, ExportSale.SupNo, ExportSale.CountryNo, ExportSale.BrandNo, " & _
                               "       ExportSale.DosageNo, ExportSale.WtVolNo, ExportSale.InsideNo, ExportSale.NSSF, ExportSale.AvgCost, ExportSale.AvgCostCurr, " & _
                               "       ExportSale.LastCost, ExportSale.LastCostCurr, ExportSale.Discount, ExportSale.Vat, ExportSale.StkSale AS Sale, ExportSale.StkSaleCurr AS SaleCurr, " & _
                               "       ExportSale.QtyMin, ExportSale.QtyAvg, ExportSale.QtyMax, ExportSale.ProdBarcode, ExportSale.IntroDate, ExportSale.WSale, ExportSale.WSaleCurr " & _
                               "FROM   ExportSale LEFT OUTER JOIN [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Stock " & _
                               "ON     ExportSale.ProdNumber = Stock.ProdNumber " & _
                               "WHERE  (Stock.ProdNumber IS NULL) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?)"
                ' Uses the Jet IN clause, with an empty database path followed by the ODBC connect
                ' string, to name the server as the insert target instead of prefixing the table
                ' name. Only products with no server row for their ProdNumber are added, and the
                ' aliases Sale and SaleCurr give the source columns the names of the Stock fields
                ' they fill.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Insert Stock)")
                End Try
                AccessConnImport.Close()

                'Update Sizes On Server From ExportSale
                .CommandText = "UPDATE [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Sizes " & _
                               "INNER  JOIN ExportSale ON Sizes.SzNo = ExportSale.SzNo " & _
                               "SET    Sizes.SzName  = ExportSale.SzName " & _
                               "WHERE  (Sizes.SzNo   = ExportSale.SzNo) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Sizes come after Stock. Neither Stock statement references SzNo, so this order
                ' does not affect them.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Update Sizes)")
                End Try
                AccessConnImport.Close()

                'Insert into Sizes On Server From ExportSale
                .CommandText = "INSERT INTO [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Sizes " & _
                               "SELECT DISTINCT " & _
                               "       ExportSale.SzNo, ExportSale.SzName " & _
                               "FROM   ExportSale LEFT OUTER JOIN [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Sizes " & _
                               "ON     ExportSale.SzNo = Sizes.SzNo " & _
                               "WHERE  (Sizes.SzNo IS NULL) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Inserts sizes whose SzNo the server lacks, again limited to the chosen bill.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Insert Sizes)")
                End Try
                AccessConnImport.Close()

                'Update Colors On Server From ExportSale
                .CommandText = "UPDATE [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Colors " & _
                               "INNER  JOIN ExportSale ON Colors.ColNo = ExportSale.ColNo " & _
                               "SET    Colors.ColName  = ExportSale.ColName " & _
                               "WHERE  (Colors.ColNo   = ExportSale.ColNo) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Colors follow the same pattern keyed on ColNo and come last in the sequence.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Update Colors)")
                End Try
                AccessConnImport.Close()

                'Insert into Colors On Server From ExportSale
                .CommandText = "INSERT INTO [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Colors " & _
                               "SELECT DISTINCT " & _
                               "       ExportSale.ColNo, ExportSale.ColName " & _
                               "FROM   ExportSale LEFT OUTER JOIN [ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes].Colors " & _
                               "ON     ExportSale.ColNo = Colors.ColNo " & _
                               "WHERE  (Colors.ColNo IS NULL) " & _
                               "AND    (LTRIM(STR(ExportSale.BillNo))+'/'+LTRIM(STR(ExportSale.BillYear)) = ?); "
                ' Last of the eighteen steps that can advance the progress bar.
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch ex As OleDbException
                    MsgBox(ex.Message & " (Insert Colors)")
                End Try
                AccessConnImport.Close()
            End With
            ' The bar is hidden whether or not any step failed, so errors show only through the
            ' message boxes raised along the way.
            PrgsBar.Visible = False
        End If
    End Sub
#End Region

End Class

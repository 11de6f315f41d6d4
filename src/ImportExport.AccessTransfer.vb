' Moves data between an Access database and the SQL Server database behind AlvetraClass.objConn,
' with the form's check boxes choosing each area. ImportAccess first calls the per-area import
' routines. It then opens both connections and, for each ticked lookup area, can empty the SQL
' table and has the Access engine push rows across with an INSERT INTO … IN query built on
' SQlConn. ExportAccess goes the other way: its SELECT … INTO … IN queries on AccessConnExport
' create Access tables from the external tables, and the two date pickers filter the sales and
' purchases. Each step appends its outcome to txtDone or txtErrors, so one failing step does not
' stop the rest.
Imports System.Data.OleDb
Partial Public Class ImportExport
    Inherits System.Windows.Forms.Form

    'accesdb variables

    Private Sub ImportAccess()
        'declares
        If ckBxSale.CheckState = CheckState.Checked Then
            ' The area-specific imports run before this method opens its own connections. The
            ' ProdGen and ProdFam updates further down read Stock, so when Stock is ticked it is
            ' refreshed by ImportStock before they run.
            ImportSales()
        End If
        If ckBxPurchase.CheckState = CheckState.Checked Then
            ImportPurchases()
        End If
        If ckBxStock.CheckState = CheckState.Checked Then
            ImportStock()
        End If
        If ckBxItems.CheckState = CheckState.Checked Then
            ImportItems()
        End If

        If ckBxClients.CheckState = CheckState.Checked Then
            ImportClients()
        End If

        If ckBxCountries.CheckState = CheckState.Checked Then
            ImportCountries()
        End If

        If ckBxDosageForm.CheckState = CheckState.Checked Then
            ImportDosageForm()
        End If

        ' One OleDb command works against the Access source and one SqlClient command against the
        ' SQL side. Each block below only swaps their CommandText, so the same two command objects
        ' are reused throughout.
        Dim OleDbComExport = New OleDbCommand
        Dim SqlComImport As New SqlClient.SqlCommand

        OleDbComExport.Connection = AccessConnImport
        SqlComImport.Connection = AlvetraClass.objConn

        ' Both connections stay open for every block below and are closed only at the end of the
        ' method.
        AlvetraClass.objConn.Open()
        AccessConnImport.Open()

        'BRANDS
        If ckBxBrands.CheckState = CheckState.Checked Then
            ' The DELETE is prepared on the SQL side but runs only when ckBxDeleteData is ticked;
            ' otherwise the imported rows are added to whatever the table already holds.
            SqlComImport.CommandText = "DELETE FROM Brands "
            ' Jet's IN clause, with an empty path and the SQlConn connect string, makes the Access
            ' engine read MARQUE locally and insert into Brands in the external database, so no
            ' rows pass through this code. The AS aliases map the Access columns onto the target
            ' column names.
            OleDbComExport.CommandText = _
            "INSERT INTO Brands " & _
                "IN '' " & SQlConn & " " & _
                "SELECT MARQUE.MARQUE_NO AS BrandNo, " & _
                "MARQUE.MARQUE AS BrandName " & _
                "FROM MARQUE"
            processBar()
            Try
                ' Emptying comes before the insert so that the target then holds only what was
                ' just imported.
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                ' txtDone and txtErrors are only ever appended to here, so messages pile up across
                ' areas and across runs.
                txtDone.Text = txtDone.Text & "Brands Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "Brands: " & ex.Message & vbNewLine
            End Try
            processBar()
        End If
        '----------------------------------------------------------------------


        ' MONNAIE ( currencies )
        If ckBxCurrency.CheckState = CheckState.Checked Then
            SqlComImport.CommandText = "DELETE FROM Currencys "
            OleDbComExport.CommandText = _
                "INSERT INTO Currencys " & _
                    "IN '' " & SQlConn & " " & _
                    "SELECT MONNAIE.CUR_ID AS CurrNo, " & _
                    "MONNAIE.CUR_DESC AS CurrName, " & _
                    "MONNAIE.CUR_SYMB AS CurrSymb " & _
                    "FROM MONNAIE "
            processBar()
            Try
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "Currencys Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "Currencys: " & ex.Message & vbNewLine
            End Try
            processBar()
        End If
        '----------------------------------------------------------------------

        ' Suppliers
        If ckBxSuppliers.CheckState = CheckState.Checked Then
            SqlComImport.CommandText = "DELETE FROM Suppliers "
            ' Every row taken from SUP is flagged Drugstore = 0, which keeps them apart from the
            ' drugstore rows appended below with 1.
            OleDbComExport.CommandText = _
                "INSERT INTO Suppliers " & _
                "IN '' " & SQlConn & " " & _
                    "SELECT SUP.SUP_NO AS SupNo, " & _
                    "SUP.SUP_NAME AS SupName, " & _
                    "0 AS Drugstore " & _
                    "FROM SUP"
            processBar()
            Try
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "Suppliers Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "Suppliers: " & ex.Message & vbNewLine
            End Try
            processBar()

            'Drugstore clients added as Suppliers.

            If ckBxDrugstores.Checked = True Then
                ' Drugstore numbers are shifted past the highest SUP_NO so they do not collide
                ' with supplier numbers in the same table: with Max(SUP_NO) = 120, DRG_NO 3
                ' becomes SupNo 123. If SUP is empty, Max yields Null and so does the sum. No
                ' DELETE precedes this insert, so it appends to the suppliers just loaded, and it
                ' can only run inside the Suppliers block.
                OleDbComExport.CommandText = _
                                             "INSERT INTO Suppliers " & _
                                                    "IN '' " & SQlConn & " " & _
                                                    "SELECT (DROGUERI.DRG_NO + (SELECT Max(SUP.SUP_NO) AS Mx FROM SUP)) AS SupNo, " & _
                                                    "DROGUERI.DRG_NAME AS SupName, " & _
                                                    "1 AS Drugstore " & _
                                                    "FROM DROGUERI "
                Try
                    OleDbComExport.ExecuteNonQuery()
                    txtDone.Text = txtDone.Text & "Drugstores & Suppliers Updated Successfully " & vbNewLine
                Catch ex As OleDbException
                    txtErrors.Text = txtErrors.Text & "Update Drugstores: " & ex.Message & vbNewLine
                End Try
            End If
        End If
        '----------------------------------------------------------------------

        ' Rate
        If ckBxRates.CheckState = CheckState.Checked Then
            ' Besides emptying Rates, this command seeds one row: currency 1, today's date, and
            ' low and high rates of 1. Now.Date is joined into the text as a string, so the date
            ' literal follows the current culture's format. The seed happens only when
            ' ckBxDeleteData is ticked.
            SqlComImport.CommandText = "DELETE FROM Rates ; INSERT INTO Rates VALUES(1,'" & Now.Date & "',1,1)"
            ' PAR_TAUX fills both LowRate and HighRate, so each imported rate starts with equal
            ' low and high values.
            OleDbComExport.CommandText = _
                 "INSERT INTO Rates " & _
                    "IN '' " & SQlConn & " " & _
                    "SELECT TAUX.PAR_ID AS CurrNo, " & _
                    "TAUX.PAR_DATE AS DateRate, " & _
                    "TAUX.PAR_TAUX AS LowRate, " & _
                    "TAUX.PAR_TAUX AS HighRate " & _
                    "FROM TAUX"
            processBar()
            Try
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "Rates Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "Rates: " & ex.Message & vbNewLine
            End Try
            processBar()
        End If
        '----------------------------------------------------------------------

        ' WAREHOUSE
        If ckBxWarehouse.CheckState = CheckState.Checked Then
            SqlComImport.CommandText = "DELETE FROM Warehouse; "
            OleDbComExport.CommandText = _
                "INSERT INTO Warehouse " & _
                 "IN '' " & SQlConn & " " & _
                    "SELECT WAREHOUS.WAR_ID AS WareNo, " & _
                    "WAREHOUS.WAR_NAME AS WareName " & _
                    "FROM WAREHOUS"
            processBar()
            Try
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "Warehouse Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "Warehouse: " & ex.Message & vbNewLine
            End Try
            processBar()
        End If
        '----------------------------------------------------------------------

        ' WeightVol
        If ckBxWeightVol.CheckState = CheckState.Checked Then
            SqlComImport.CommandText = "DELETE FROM WeightVol; "
            ' IIf turns a Null PVOL_NAME into 'N/A', so every target row gets a text name; Generic
            ' and Family below use the same substitution.
            OleDbComExport.CommandText = _
                "INSERT INTO WeightVol " & _
                "IN '' " & SQlConn & " " & _
                    "SELECT POIDVOL.PVOL_NO AS VolNo, " & _
                    "IIf(POIDVOL.PVOL_NAME IS NULL,'N/A',POIDVOL.PVOL_NAME) AS VolName " & _
                    "FROM POIDVOL"
            processBar()
            Try
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "WeightVol Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "WeightVol: " & ex.Message & vbNewLine
            End Try
            processBar()
        End If
        '----------------------------------------------------------------------

        'Generic 
        If ckBxGeneric.Checked = True Then
            SqlComImport.CommandText = "DELETE FROM Generic; "
            OleDbComExport.CommandText = _
                "INSERT INTO Generic " & _
                    "IN '' " & SQlConn & " " & _
                    "SELECT ph_gener.PHG_NO AS PhgNo, " & _
                    "IIf(ph_gener.PHG_NAME IS NULL,'N/A',ph_gener.PHG_NAME) AS PhgName " & _
                "FROM ph_gener"
            processBar()
            Try
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "Generic Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "Generic: " & ex.Message & vbNewLine
            End Try
            processBar()

            'ProdGen 
            SqlComImport.CommandText = "DELETE FROM ProdGen; "
            ' prod_gen carries only the barcode, so ProdNumber is written as the placeholder 0 and
            ' the real number is filled in by the UPDATE below.
            OleDbComExport.CommandText = _
               "INSERT INTO ProdGen " & _
               "IN '' " & SQlConn & " " & _
                "SELECT 0 AS ProdNumber, " & _
                "prod_gen.GENER_NO AS GenerNo, " & _
                "prod_gen.PROD_NO AS Barcode " & _
                "FROM prod_gen;"
            processBar()
            Try
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "ProdGen Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "ProdGen: " & ex.Message & vbNewLine
            End Try
            processBar()
            ' This runs on the SQL side and replaces ProdNumber with Stock.ProdNumber wherever
            ' ProdGen.Barcode equals Stock.ProdBarcode; rows with no matching barcode keep 0. It
            ' runs whether or not the insert above succeeded and regardless of ckBxDeleteData.
            SqlComImport.CommandText = _
                "UPDATE    ProdGen " & _
                "SET   ProdNumber = Stock.ProdNumber " & _
                "FROM  ProdGen INNER JOIN Stock ON ProdGen.Barcode = Stock.ProdBarcode "
            Try
                SqlComImport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "ProdGen Updated Successfully " & vbNewLine
            Catch ex As SqlClient.SqlException
                txtErrors.Text = txtErrors.Text & "ProdGen Update: " & ex.Message & vbNewLine
            End Try
            processBar()
        End If
        '----------------------------------------------------------------------

        'Family
        If ckBxFamily.Checked = True Then
            SqlComImport.CommandText = "DELETE FROM Family; "
            ' Family is filled from utilisat, with the same 'N/A' substitution for missing names.
            OleDbComExport.CommandText = _
          "INSERT INTO Family " & _
          "IN '' " & SQlConn & " " & _
                    "SELECT utilisat.UTI_NO AS PhfNo, " & _
                    "IIf(utilisat.UTI_NAME IS NULL,'N/A',utilisat.UTI_NAME) AS PhfName " & _
                    "FROM utilisat"
            processBar()
            Try
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "Family Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "Family: " & ex.Message & vbNewLine
            End Try
            processBar()

            'ProdFam
            SqlComImport.CommandText = "DELETE FROM ProdFam; "
            ' Same placeholder-then-update pattern as ProdGen, linking product barcodes to
            ' families through prod_uti.
            OleDbComExport.CommandText = _
                "INSERT INTO ProdFam " & _
                "IN '' " & SQlConn & " " & _
                "SELECT 0 AS ProdNumber, " & _
                "prod_uti.UTILISA_NO AS FamNo, " & _
                "prod_uti.PROD_NO AS Barcode " & _
                "FROM prod_uti;"
            processBar()
            Try
                If ckBxDeleteData.Checked = True Then
                    SqlComImport.ExecuteNonQuery()
                End If
                OleDbComExport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "ProdFam Imported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "ProdFam: " & ex.Message & vbNewLine
            End Try
            processBar()
            SqlComImport.CommandText = _
                "UPDATE    ProdFam " & _
                "SET   ProdNumber = Stock.ProdNumber " & _
                "FROM  ProdFam INNER JOIN Stock ON ProdFam.Barcode = Stock.ProdBarcode "
            Try
                SqlComImport.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "ProdFam Updated Successfully " & vbNewLine
            Catch ex As SqlClient.SqlException
                txtErrors.Text = txtErrors.Text & "ProdFam Update: " & ex.Message & vbNewLine
            End Try
            processBar()
        End If
        '----------------------------------------------------------------------

        AccessConnImport.Close()
        ' Both connections are closed only after every ticked block has run.
        AlvetraClass.objConn.Close()
    End Sub

    ''' <summary>
    ''' Copies data from the external database into the Access file on AccessConnExport. Unlike
    ''' ImportAccess, the dated blocks open and close the connection around each query. Every query
    ''' is a Jet SELECT … INTO, which creates the target table and raises an error if a table of
    ''' that name already exists; that error is caught and logged like any other.
    ''' </summary>
    Private Sub ExportAccess()
        'Declares
        Dim OleDbCom = New OleDbCommand
        OleDbCom.Connection = AccessConnExport

        ' Sales
        If ckBxSale.CheckState = CheckState.Checked Then
            ' Billtitle
            OleDbCom.CommandText = _
                 "Select * " & _
                     "INTO BillTitle " & _
                     "FROM BillTitle " & _
                     "IN '' " & SQlConn & "  " & _
                     "WHERE BillDate >= @Date1 AND BillDate <= @Date2 ;"
            ' OleDb parameters are matched by position, not by name, so @Date1 must be added
            ' before @Date2. The range runs from midnight on the first chosen day to 23:59:59 on
            ' the second. Picking 1 and 3 March covers 1 March 00:00:00 through 3 March 23:59:59.
            OleDbCom.Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date & " 12:00:00 Am")
            OleDbCom.Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date & " 11:59:59 Pm")
            ' The connection is opened just for this query and closed right after, so each later
            ' block can open it again on its own.
            AccessConnExport.Open()
            processBar()
            Try
                OleDbCom.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "BillTitle Exported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "BillTitle: " & ex.Message & vbNewLine
            End Try
            processBar()
            AccessConnExport.Close()

            'Bill Details
            OleDbCom.CommandText = _
                "Select BillDetails.* " & _
                    "INTO BillDetails " & _
                    "FROM BillDetails INNER JOIN BillTitle ON " & _
                    "BillDetails.BillNo = BillTitle.BillNo AND " & _
                    "BillDetails.BillYear = BillTitle.BillYear " & _
                    "IN '' " & SQlConn & " " & _
                    "WHERE BillTitle.BillDate >= @Date1 AND BillTitle.BillDate <= @Date2 ;"
            ' The command text changed, but the two date parameters added above stay in the
            ' collection, so this query is filtered by the same range. It keeps details only for
            ' bills whose BillTitle date falls inside that range, matched on both BillNo and
            ' BillYear.
            AccessConnExport.Open()
            processBar()
            Try
                OleDbCom.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "BillDetails Exported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "BillDetails: " & ex.Message & vbNewLine
            End Try
            AccessConnExport.Close()
        End If
        '----------------------------------------------------------------------

        ' Purchase
        If ckBxPurchase.CheckState = CheckState.Checked Then
            ' ComTitle
            OleDbCom.CommandText = _
                 "Select * " & _
                     "INTO ComTitle " & _
                     "FROM ComTitle " & _
                     "IN '' " & SQlConn & " " & _
                     "WHERE ComDate >= @Date1 AND ComDate <= @Date2 ;"
            ' The parameter collection is never cleared. When Sales is also ticked, these become
            ' the third and fourth entries, and the first two entries hold the same dates as
            ' these.
            OleDbCom.Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date & " 12:00:00 Am")
            OleDbCom.Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date & " 11:59:59 Pm")
            AccessConnExport.Open()
            processBar()
            Try
                OleDbCom.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "ComTitle Exported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "ComTitle: " & ex.Message & vbNewLine
            End Try
            processBar()
            AccessConnExport.Close()

            'ComDetails
            OleDbCom.CommandText = _
                "Select * " & _
                    "INTO ComDetails " & _
                    "FROM ComDetails INNER JOIN ComTitle ON " & _
                    "ComDetails.ComNo = ComTitle.ComNo AND " & _
                    "ComDetails.ComYear = ComTitle.ComYear " & _
                    "IN '' " & SQlConn & " " & _
                    "WHERE ComTitle.ComDate >= @Date1 AND ComTitle.ComDate <= @Date2 ;"
            ' Select * here takes the columns of both ComDetails and ComTitle, whereas the sales
            ' block copies only BillDetails.*.
            AccessConnExport.Open()
            processBar()
            Try
                OleDbCom.ExecuteNonQuery()
                txtDone.Text = txtDone.Text & "ComDetails Exported Successfully " & vbNewLine
            Catch ex As OleDbException
                txtErrors.Text = txtErrors.Text & "ComDetails: " & ex.Message & vbNewLine
            End Try
            processBar()
            AccessConnExport.Close()
        End If
        '----------------------------------------------------------------------

        '   STart  Export 
        PrgsBar.Minimum = 0
        PrgsBar.Maximum = 2
        PrgsBar.Value = 0
        PrgsBar.Step = 1
        PrgsBar.Visible = True


        ' A VB array bound gives the upper index, so this array has ten slots; only 0 to 8 are
        ' filled, and the loop below stops at 8.
        Dim TblsToCopy(9) As String
        TblsToCopy(0) = "Stock"
        TblsToCopy(1) = "Brands"
        TblsToCopy(2) = "Form"
        TblsToCopy(3) = "Type"
        TblsToCopy(4) = "Countries"
        TblsToCopy(5) = "Suppliers"
        TblsToCopy(6) = "Sizes"
        TblsToCopy(7) = "Colors"
        TblsToCopy(8) = "WeightVol"

        ' Ticking Stock exports Stock together with the eight lookup tables listed above, all
        ' copied in full with no date filter.
        If ckBxStock.CheckState = CheckState.Checked Then
            ' Unlike the dated blocks, the connection stays open across all nine copies and is
            ' closed once after the loop.
            AccessConnExport.Open()
            Dim i As Integer
            For i = 0 To 8
                OleDbCom.CommandText = _
                    "Select * INTO " & TblsToCopy(i) & " " & _
                    "FROM " & TblsToCopy(i) & " " & _
                    "IN '' " & SQlConn
                ' A failed copy is logged and the loop continues with the next table; the progress
                ' bar advances only when a copy succeeds.
                Try
                    OleDbCom.ExecuteNonQuery()
                    PrgsBar.PerformStep()
                    txtDone.Text = txtDone.Text & TblsToCopy(i) & " Exported Successfully " & vbNewLine
                Catch ex As OleDbException
                    txtErrors.Text = txtErrors.Text & _
                        TblsToCopy(i) & _
                        ": " & ex.Message & vbNewLine
                End Try
            Next i
            AccessConnExport.Close()
        End If
        '----------------------------------------------------------------------
    End Sub
End Class

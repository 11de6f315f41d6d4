' Imports legacy Access tables into the application's SQL Server tables and starts the export from
' the form's button. Each import routine opens the shared Access and SQL connections, and can
' first empty the target table over SQL. It then runs a Jet "INSERT INTO ... IN '' <SQlConn>
' SELECT" on the Access connection, which maps the source columns and writes the rows into the
' database named by SQlConn, and finally closes both connections. Detail tables are linked to
' products in four steps: a ProdBarcode column is added, filled during the copy, used to resolve
' ProdNumber against Stock, and then dropped. Each table's outcome is appended to txtDone or
' txtErrors, so an OleDb failure on one table still lets the next table run.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MultiLibrary

Partial Public Class ImportExport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' At least one of the Sale, Purchase or Stock boxes must be ticked. If the export database
    ''' already exists it is reused; otherwise Data.mdb is first copied from the Sname share into
    ''' its Export folder, and ExportAccess runs after that.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If (ckBxSale.CheckState = CheckState.Unchecked And _
                  ckBxPurchase.CheckState = CheckState.Unchecked And _
                  ckBxStock.CheckState = CheckState.Unchecked) Then

            MsgBox("Select One of The Check Boxs To Export Data")
        ElseIf My.Computer.FileSystem.FileExists("C:\Export\Data.mdb") Then
            ''Check if there is file Data

            ProgressBar1.Visible = True
            Call ExportAccess()
            MsgBox("Operation Complete")
        Else
            ' The copy has to come before ExportAccess, which needs Data.mdb in the Export folder.
            My.Computer.FileSystem.CopyFile("\\" & Sname & "\C\Data.mdb", "\\" & Sname & "\C\Export\Data.mdb")
            ProgressBar1.Visible = True
            Call ExportAccess()
            MsgBox("Operation Complete")
        End If
    End Sub

    Private Sub ImportSales()
        Dim Cmd As New OleDbCommand
        Dim Cmd2 As New SqlCommand

        Cmd.Connection = AccessConnImport
        Cmd2.Connection = AlvetraClass.objConn

        ' Both connections are shared by the form and are opened here, so they must be closed when
        ' this is called, because opening an already open connection throws.
        AlvetraClass.objConn.Open()
        AccessConnImport.Open()

        ''BillTitle ''''''''''''''''''''''''''

        If RBtnApothicaire.Checked = True Or RBtnPhoenix.Checked = True Then
            Cmd2.CommandText = "DELETE FROM BillTitle "
            ' The two-digit source year becomes a full year, for example FACT_YEAR 23 gives
            ' BillYear 2023. BillTotal adds the two totals TOT_OVATL and TOT_WVATL, and Credit is
            ' 1 only when PAID is 'N'. Currency and low rate are fixed at 1, and BillProfit is
            ' fixed at 0.
            Cmd.CommandText = "INSERT INTO BillTitle IN '' " & SQlConn & " SELECT BILL_TIT.FACT_NO AS BillNo, (BILL_TIT.FACT_YEAR + 2000) AS BillYear, BILL_TIT.CLIENT_NO AS ClientNo, BILL_TIT.EMP_NO AS EmpNo, BILL_TIT.DATE_FAC AS BillDate, 1 AS BillCurrency, 1 AS BillLowRate, (BILL_TIT.TOT_OVATL)+(BILL_TIT.TOT_WVATL) AS BillTotal, BILL_TIT.TOT_SVATL AS BillTotalVat, BILL_TIT.TOT_SALEL AS BillTotalTtc, BILL_TIT.TOT_OVATL AS BillTotalWithVat, BILL_TIT.ESC_TOT AS BillGlobalDisc, 0 AS BillProfit, BILL_TIT.X_SALE AS BillRealTotal, Bill_tit.CLIEN_NAME AS ClientName, IIf(Bill_tit.PAID = 'N',1,0) AS Credit, Bill_tit.ORG_NO AS OrgNo FROM BILL_TIT;"
        ElseIf RBtnData.Checked = True Then
            Cmd2.CommandText = "DELETE FROM BillTitle "
            ' For the Data source, SELECT * copies rows by position, so the source BillTitle must
            ' have the same columns in the same order as the target.
            Cmd.CommandText = "INSERT INTO BillTitle IN '' " & SQlConn & " SELECT * FROM BillTitle "
        End If

        Try
            ' The SQL delete runs only when the user asks to replace data; otherwise the imported
            ' rows are added to the existing ones.
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "BillTitle Imported Successfully " & vbCrLf
        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "BillTitle: " + ex.Message & vbCrLf
        End Try

        ''BillDetails ''''''''''''''''''''''''''''''''''''''''''''''''''
        Cmd2.CommandText = "ALTER TABLE BillDetails ADD ProdBarcode VARCHAR(50) NULL; "
        ' The error is ignored here, so a rerun can go on when the column already exists.
        Try
            Cmd2.ExecuteNonQuery()
        Catch ex As SqlException

        End Try
        ' BillDetails rows are inserted with ProdNumber 0. The real product number is filled in
        ' afterwards from Stock by matching ProdBarcode.
        If RBtnApothicaire.Checked = True Or RBtnPhoenix.Checked = True Then
            Cmd2.CommandText = "DELETE FROM BillDetails "
            ' Null source values get fixed defaults. ProdBarcode falls back to 1 so that the
            ' column is always filled.
            Cmd.CommandText = "INSERT INTO BillDetails IN '' " & SQlConn & " SELECT BILL_PRD.FACT_NO AS BillNo, (BILL_PRD.FACT_YEAR+2000) AS BillYear, IIf(BILL_PRD.TYP_MV IS NULL,1,BILL_PRD.TYP_MV) AS BillType, 0 AS ProdNumber, IIf(BILL_PRD.QTY IS NULL,1,BILL_PRD.QTY) AS Quantity, BILL_PRD.EXP_DATE AS ExpDate, IIf(BILL_PRD.DISC IS NULL,0,BILL_PRD.DISC) AS Discount, IIf(BILL_PRD.ACHAT IS NULL,0,BILL_PRD.ACHAT) AS Cost, IIf(BILL_PRD.VENTE IS NULL,0,BILL_PRD.VENTE) AS Sale, IIf(BILL_PRD.VAT IS NULL,0,BILL_PRD.VAT) AS Vat, IIf(BILL_PRD.ITE_WARE IS NULL,1,BILL_PRD.ITE_WARE) AS WareNo, 0 AS Id, 'PcSale' AS StationId, IIf(BILL_PRD.PROD_NO IS NULL,1,BILL_PRD.PROD_NO) AS ProdBarcode FROM BILL_PRD;"
        ElseIf RBtnData.Checked = True Then
            Cmd2.CommandText = "DELETE FROM BillDetails "
            Cmd.CommandText = "INSERT INTO BillDetails IN '' " & SQlConn & " SELECT * FROM BillDetails "
        End If

        Try
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()

            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "BillDetails Imported Successfully " & vbCrLf

        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "BillDetails: " + ex.Message & vbCrLf
        End Try

        ' This sets ProdNumber from Stock for each detail row whose barcode matches a Stock
        ' barcode. Rows with no match keep the 0 they were inserted with.
        Cmd2.CommandText = "UPDATE BillDetails SET    ProdNumber = Stock.ProdNumber FROM   " & _
                "BillDetails INNER JOIN Stock ON BillDetails.ProdBarcode = Stock.ProdBarcode; "
        Try
            Cmd2.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "BillDetails Updated Successfully " & vbCrLf
        Catch ex As SqlException
            txtErrors.Text = txtErrors.Text + "BillDetails Update: " + ex.Message & vbCrLf
        End Try

        Call processBar()

        ' The helper column is removed once ProdNumber has been resolved. This leaves BillDetails
        ' in the shape that the rest of the application sees.
        Cmd2.CommandText = "ALTER TABLE BillDetails DROP COLUMN ProdBarcode; "
        Try
            Cmd2.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "BillDetails ProdBarcode Deleted Successfully " & vbCrLf
        Catch ex As SqlException
            txtErrors.Text = txtErrors.Text + "BillDetails Delete ProdBarcode: " + ex.Message & vbCrLf
        End Try

        ''BillSettl '''''''''''''''''''''''''''''''''''''''''
        Cmd2.CommandText = "DELETE FROM BillSettl "
        ' RECU_PRD supplies the settlements whatever source is selected. A payment type of 3 is
        ' stored as 4 and every other type passes through unchanged, and a null check id becomes
        ' 0.
        Cmd.CommandText = "INSERT INTO BillSettl IN '' " & SQlConn & " SELECT RECU_PRD.RECU_NO AS BillNo, (RECU_PRD.YEAR_REC+2000) AS BillYear, IIf(RECU_PRD.TYP_PAY = 3,4,RECU_PRD.TYP_PAY) AS Type, RECU_PRD.MONTANT AS Amount, RECU_PRD.DEVISE_VER AS CurrNo, IIf(RECU_PRD.ID_CHECK IS NULL,0,RECU_PRD.ID_CHECK) AS CheckId FROM RECU_PRD;"
        Try
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "BillSettl Imported Successfully " & vbCrLf

        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "BillSettl: " + ex.Message & vbCrLf
        End Try

        ' Both connections are closed at the end so that the next import routine can open them
        ' again.
        AlvetraClass.objConn.Close()
        AccessConnImport.Close()
    End Sub

    ''' <summary>
    ''' Copies purchase orders in two passes, split by FROM_FLAG, and then copies their lines. The
    ''' lines use the same barcode and Stock join as the sales import.
    ''' </summary>
    Private Sub ImportPurchases()
        Dim Cmd As New OleDbCommand
        Cmd.Connection = AccessConnImport

        Dim Cmd2 As New SqlCommand
        Cmd2.Connection = AlvetraClass.objConn

        AlvetraClass.objConn.Open()
        AccessConnImport.Open()

        ''ComTitle ''''''''''''''''''''''''''''''''''''''''''''''''''

        Cmd2.CommandText = "DELETE FROM ComTitle "
        ' This first pass copies only orders with FROM_FLAG 1 and keeps FROM_NO as the supplier
        ' number. ComLowRate is 1500 when DEVISE_CM is 2 and 1 otherwise. ComTotalTtc adds both
        ' net totals and the VAT, for example 100 + 50 + 11 gives 161.
        Cmd.CommandText = "INSERT INTO ComTitle IN '' " & SQlConn & " SELECT COM_TIT.COM_NO AS ComNo, (COM_TIT.YEAR_COM+2000) AS ComYear, COM_TIT.FROM_NO AS SupNo, COM_TIT.REF_NO AS ComRef, COM_TIT.DATE_COM AS ComDate, COM_TIT.DEVISE_CM AS ComCurrency, IIf(COM_TIT.DEVISE_CM=2,1500,1) AS ComLowRate, COM_TIT.COM_PAY AS ComPay, COM_TIT.COM_LIMIT AS ComLimit, (COM_TIT.TOT_OVAT+COM_TIT.TOT_WVAT) AS ComTotal, COM_TIT.TOT_VAT AS ComTotalVat, (COM_TIT.TOT_OVAT+COM_TIT.TOT_WVAT)+(COM_TIT.TOT_VAT) AS ComTotalTtc, COM_TIT.TOT_OVAT AS ComTotalWithVat, COM_TIT.DISC_GLOB AS ComGlobalDisc, COM_TIT.EMP_NO AS EmpNo, 0 AS ComType, 0 AS ComExpTotInv, 0 AS ComExpShipping, 0 AS ComExpTravel, 0 AS ComExpVat FROM COM_TIT WHERE ((COM_TIT.FROM_FLAG)=1);"
        Try
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "ComTitle 1 Imported Successfully " & vbCrLf
        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "ComTitle 1 : " + ex.Message & vbCrLf
        End Try
        ' This second pass takes FROM_FLAG 2 orders and offsets their supplier number by the
        ' highest SUP_NO. For example, with a maximum of 120, FROM_NO 5 becomes SupNo 125. There
        ' is no delete before this insert, so these rows are appended to the first pass.
        Cmd.CommandText = "INSERT INTO ComTitle IN '' " & SQlConn & " SELECT COM_TIT.COM_NO AS ComNo, (COM_TIT.YEAR_COM+2000) AS ComYear, (COM_TIT.FROM_NO+(SELECT Max(SUP.SUP_NO) AS Mx FROM SUP)) AS SupNo, COM_TIT.REF_NO AS ComRef, COM_TIT.DATE_COM AS ComDate, COM_TIT.DEVISE_CM AS ComCurrency, IIf(COM_TIT.DEVISE_CM=2,1500,1) AS ComLowRate, COM_TIT.COM_PAY AS ComPay, COM_TIT.COM_LIMIT AS ComLimit, (COM_TIT.TOT_OVAT+COM_TIT.TOT_WVAT) AS ComTotal, COM_TIT.TOT_VAT AS ComTotalVat, (COM_TIT.TOT_OVAT+COM_TIT.TOT_WVAT)+(COM_TIT.TOT_VAT) AS ComTotalTtc, COM_TIT.TOT_OVAT AS ComTotalWithVat, COM_TIT.DISC_GLOB AS ComGlobalDisc, COM_TIT.EMP_NO AS EmpNo, 0 AS ComType, 0 AS ComExpTotInv, 0 AS ComExpShipping, 0 AS ComExpTravel, 0 AS ComExpVat FROM COM_TIT WHERE ((COM_TIT.FROM_FLAG)=2);"
        Try
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "ComTitle 2 Imported Successfully " & vbCrLf
        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "ComTitle 2 : " + ex.Message & vbCrLf
        End Try


        ''ComDetails '''''''''''''''''''''''''''''''''''''''''
        Cmd2.CommandText = "ALTER TABLE ComDetails ADD ProdBarcode VARCHAR(50) NULL; "
        ' As in the sales import, a failure to add the column, for example because it already
        ' exists, is ignored.
        Try
            Cmd2.ExecuteNonQuery()
        Catch ex As SqlException

        End Try

        Cmd2.CommandText = "DELETE FROM ComDetails"
        ' The inner join on five columns drops order lines that have no matching COM_ITEM row.
        ' Null PROD_NO lines are excluded because they cannot be matched to a Stock barcode.
        Cmd.CommandText = "INSERT INTO ComDetails IN '' " & SQlConn & " SELECT COM_PRD.COM_NO AS ComNo, (COM_PRD.YEAR_COM+2000) AS ComYear, 0 AS ProdNumber, COM_PRD.QTY AS Quantity, IIf(COM_PRD.OFFER <> 0,1,0) AS Offer, COM_ITEM.EXP_DATE AS ExpDate, COM_PRD.DISC AS Discount, COM_PRD.PUBLIC AS Cost, COM_PRD.DEVISE_COM AS CostCurr, COM_PRD.VENTE AS Sale, COM_PRD.DEVISE_VNT AS SaleCurr, COM_PRD.VAT AS Vat, COM_ITEM.WAREHOUSE AS WareNo, 0 AS Id, 'Pc' AS StationId, 10 AS Siz, 10 AS Col, 0 AS Initial, COM_PRD.PROD_NO AS ProdBarcode FROM COM_PRD INNER JOIN COM_ITEM ON (COM_PRD.OFFER = COM_ITEM.OFFER) AND (COM_PRD.QTY = COM_ITEM.QTY_COM) AND (COM_PRD.PROD_NO = COM_ITEM.PROD_NO) AND (COM_PRD.COM_NO = COM_ITEM.COM_NO) AND (COM_PRD.YEAR_COM = COM_ITEM.YEAR_COM) WHERE (((COM_PRD.PROD_NO) Is Not Null));"
        ' The delete and the insert below run after this progress call.
        Call processBar()
        Try
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "ComDetails Imported Successfully" & vbCrLf
        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "ComDetails: " + ex.Message & vbCrLf
        End Try

        ' ProdNumber is resolved from Stock by barcode. Lines with no matching Stock barcode keep
        ' ProdNumber 0.
        Cmd2.CommandText = "UPDATE ComDetails SET    ProdNumber = Stock.ProdNumber FROM   " & _
                "ComDetails INNER JOIN Stock ON ComDetails.ProdBarcode = Stock.ProdBarcode; "
        Try
            Cmd2.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "ComDetails Updated Successfully " & vbCrLf
        Catch ex As SqlException
            txtErrors.Text = txtErrors.Text + "ComDetails Update: " + ex.Message & vbCrLf
        End Try

        Call processBar()

        ' The helper column is dropped only after the update has used it.
        Cmd2.CommandText = "ALTER TABLE ComDetails DROP COLUMN ProdBarcode; "
        Try
            Cmd2.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "ComDetails ProdBarcode Deleted Successfully " & vbCrLf
        Catch ex As SqlException
            txtErrors.Text = txtErrors.Text + "ComDetails Delete ProdBarcode: " + ex.Message & vbCrLf
        End Try

        AlvetraClass.objConn.Close()
        AccessConnImport.Close()
    End Sub

    ''' <summary>
    ''' Copies the client list and fills the target columns that have no source with fixed values.
    ''' For example, Title is empty, BldGrp is 'Unknown', and OrgNo, Discount, MaxLimit and days are
    ''' 0.
    ''' </summary>
    Private Sub ImportClients()
        Dim Cmd As New OleDbCommand
        Dim Cmd2 As New SqlCommand
        Cmd.Connection = AccessConnImport
        Cmd2.Connection = AlvetraClass.objConn

        AlvetraClass.objConn.Open()
        AccessConnImport.Open()
        ''Clients ''''''''''''''''''''''''''''''''''''''''''''
        Cmd2.CommandText = "DELETE FROM Clients "
        Cmd.CommandText = "INSERT INTO Clients IN '' " & SQlConn & " SELECT Clients.CLIENT_NO AS ClientNo, Clients.CLI_NAME AS ClientName, '' AS Title, 0 AS OrgNo, 'Unknown' AS BldGrp, 0 AS Discount, 0 AS MaxLimit, 0 AS days FROM Clients "

        Call processBar()
        Try
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "Clients Imported Successfully " & vbCrLf

        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "Clients: " + ex.Message & vbCrLf
        End Try


        AlvetraClass.objConn.Close()
        AccessConnImport.Close()
    End Sub

    ''' <summary>
    ''' Copies countries and stores 'N/A' for any country whose name is null.
    ''' </summary>
    Private Sub ImportCountries()
        Dim Cmd As New OleDbCommand
        Dim Cmd2 As New SqlCommand
        Cmd.Connection = AccessConnImport
        Cmd2.Connection = AlvetraClass.objConn

        AlvetraClass.objConn.Open()
        AccessConnImport.Open()

        ''Countries '''''''''''''''''''''''''''''''''''''''''
        Cmd2.CommandText = "DELETE FROM Countries "
        ' The progress call runs before the delete and the insert.
        Cmd.CommandText = "INSERT INTO Countries IN '' " & SQlConn & " SELECT Country.COUN_NO AS CountNo, IIf(Country.COUN_NAME IS NULL,'N/A',Country.COUN_NAME) AS CountName FROM Country"
        Call processBar()
        Try
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "Countries Imported Successfully " & vbCrLf

        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "Countries: " + ex.Message & vbCrLf
        End Try


        AlvetraClass.objConn.Close()
        AccessConnImport.Close()
    End Sub

    ''' <summary>
    ''' Fills Form from a different source table depending on the selected source. Apothicaire uses
    ''' PRESENTE and Phoenix uses Famille.
    ''' </summary>
    Private Sub ImportDosageForm()
        Dim Cmd As New OleDbCommand
        Dim Cmd2 As New SqlCommand
        Cmd.Connection = AccessConnImport
        Cmd2.Connection = AlvetraClass.objConn

        AlvetraClass.objConn.Open()
        AccessConnImport.Open()

        ''DosageForm '''''''''''''''''''''''''''''''''''''''''''
        If RBtnApothicaire.Checked = True Then
            Cmd2.CommandText = "DELETE FROM Form "
            ' Null PRESENTE names become 'N/A'.
            Cmd.CommandText = "INSERT INTO Form IN '' " & SQlConn & " SELECT PRESENTE.PRE_NO AS FormNo, IIf(PRESENTE.PRE_NAME IS NULL,'N/A',PRESENTE.PRE_NAME) AS FormName FROM PRESENTE"
        End If

        If RBtnPhoenix.Checked = True Then
            Cmd2.CommandText = "DELETE FROM Form "
            ' This branch maps FAMILLE names to FormName with no replacement for nulls.
            Cmd.CommandText = "INSERT INTO Form IN '' " & SQlConn & " SELECT Famille.FAMILLE_NO AS FormNo, Famille.FAMILLE AS FormName FROM Famille"
        End If

        Try
            If ckBxDeleteData.Checked = True Then
                Cmd2.ExecuteNonQuery()
            End If
            Cmd.ExecuteNonQuery()
            txtDone.Text = txtDone.Text + "Form Imported Successfully " & vbCrLf

        Catch ex As OleDbException
            txtErrors.Text = txtErrors.Text + "Form: " + ex.Message & vbCrLf
        End Try

        AlvetraClass.objConn.Close()
        AccessConnImport.Close()

    End Sub

End Class

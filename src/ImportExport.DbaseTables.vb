' Builds and cleans a set of dBASE tables in one fixed folder through an ODBC data source, as part
' of the ImportExport form. CreateAllStructureTables makes sure the folder exists and creates up
' to 25 empty tables, one statement at a time. It logs each result to txtDone or txtErrors and
' then passes control to CreateCopyAllProj. FixDBFTables asks for a year range and runs eight
' DELETE statements against tables of that set, using YearOutside to phrase the two-digit year
' tests. Both methods open their own connection with the same connection string, run their
' statements in array order, and stop at the first ODBC error.
Imports System.Data.Odbc

Partial Public Class ImportExport
    Inherits System.Windows.Forms.Form

    Private Sub CreateAllStructureTables()

        ' The folder is made before connecting because the data source reads and writes its tables
        ' there. If creating it fails, the method returns before any connection is opened, and
        ' CreateCopyAllProj is not reached.
        If My.Computer.FileSystem.DirectoryExists("C:\Pharma\DataSQL") = False Then
            Try
                System.IO.Directory.CreateDirectory("C:\Pharma\DataSQL")
            Catch ex As Exception
                MsgBox("Error while creating folder 'C:\Pharma\DataSQL'!" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                Return
            End Try
        End If

        ' Both dbq and defaultdir point at the folder ensured above, so the tables are created
        ' there. FixDBFTables uses the identical string, so the two methods work on the same
        ' tables.
        Dim myConn As New OdbcConnection("Dsn=dBASE Files;dbq=C:\Pharma\DataSQL;defaultdir=C:\Pharma\DataSQL;driverid=533;maxbuffersize=2048;pagetimeout=5")
        Dim myCmd As New OdbcCommand
        With myCmd
            ' The timeout is in seconds, so each statement may run for up to ten minutes before it
            ' fails.
            .CommandTimeout = 600
            .Connection = myConn

            ' An upper bound of 24 gives 25 slots, which matches the hard-coded loop 0 To 24
            ' below, so adding a table means growing both. Every table name here is at most eight
            ' characters and every column name at most ten, in line with dBASE name lengths, and
            ' every column is declared nullable.
            Dim CreateSQL(24) As String
            ' prod_no is char(15), the same width as ite_no and the PROD_NO columns of the link,
            ' bill and order tables, so a product code copied between them fits without
            ' truncation.
            CreateSQL(0) = "CREATE TABLE Stock (prod_no char(15) NULL, " & _
                        " prod_name char(120) NULL, " & _
                        " marque_no int NULL, " & _
                        " poidvol_no int NULL, " & _
                        " prod_insid int NULL, " & _
                        " present_no int NULL, " & _
                        " prix_achat int NULL, " & _
                        " curr_achat int NULL, " & _
                        " prix_dacha int NULL, " & _
                        " curr_dacha int NULL, " & _
                        " prix_vente int NULL, " & _
                        " curr_vente int NULL, " & _
                        " profit_per int NULL, " & _
                        " count_no int NULL, " & _
                        " sup_no int NULL, " & _
                        " qty_min int NULL, " & _
                        " qty_avg int NULL, " & _
                        " prod_m_p int NULL, " & _
                        " date_intro datetime NULL, " & _
                        " qty_max int NULL, " & _
                        " stock_vat int NULL, " & _
                        " p_cnss int NULL, " & _
                        " sachets int NULL);"
            CreateSQL(1) = "CREATE TABLE Items (ite_no char(15) NULL," & _
                        " ite_expd datetime NULL," & _
                        " ite_qty int NULL, " & _
                        " ite_ware int NULL);"
            CreateSQL(2) = "CREATE TABLE Sup (SUP_NO int NULL, " & _
                        " SUP_NAME char(35) NULL, " & _
                        " PHONE_NO char(13) NULL, " & _
                        " PHONE_NO2 char(13) NULL, " & _
                        " PHONE_NO3 char(13) NULL, " & _
                        " FAX_NO char(13) NULL, " & _
                        " FAX_NO1 char(13) NULL);"
            CreateSQL(3) = "CREATE TABLE DROGUERI (DRG_NO int NULL, " & _
                        " DRG_NAME char(35) NULL, " & _
                        " DRG_TEL1 char(13) NULL, " & _
                        " DRG_TEL2 char(13) NULL, " & _
                        " DRG_TEL3 char(13) NULL, " & _
                        " FAX_NO char(13) NULL, " & _
                        " FAX_NO1 char(13) NULL);"
            CreateSQL(4) = "CREATE TABLE MARQUE (MARQUE_NO int NULL, " & _
                        " MARQUE char(45) NULL);"
            CreateSQL(5) = "CREATE TABLE COUNTRY (COUN_NO int NULL, " & _
                        " COUN_NAME char(20) NULL, " & _
                        " CUR_ID int NULL);"
            CreateSQL(6) = "CREATE TABLE PRESENTE (PRE_NO int NULL, " & _
                        " PRE_NAME char(30) NULL);"
            CreateSQL(7) = "CREATE TABLE POIDVOL (PVOL_NO int NULL, " & _
                        " PVOL_NAME char(20) NULL);"
            CreateSQL(8) = "CREATE TABLE PH_GENER (PHG_NO int NULL, " & _
                        " PHG_NAME char(40) NULL);"
            CreateSQL(9) = "CREATE TABLE FAMILLE (FAMILLE_NO int NULL, " & _
                        " FAMILLE char(50) NULL);"
            CreateSQL(10) = "CREATE TABLE UTILISAT (UTI_NO int NULL, " & _
                        " UTI_NAME char(35) NULL);"
            CreateSQL(11) = "CREATE TABLE PROD_GEN (PROD_NO char(15) NULL, " & _
                        " GENER_NO int NULL);"
            CreateSQL(12) = "CREATE TABLE PROD_FAM (PROD_NO char(15) NULL, " & _
                        " FAMILLE_NO int NULL);"
            CreateSQL(13) = "CREATE TABLE PROD_UTI (PROD_NO char(15) NULL, " & _
                        " UTILISA_NO int NULL);"
            CreateSQL(14) = "CREATE TABLE MONNAIE (CUR_ID int NULL, " & _
                        " CUR_DESC char(20) NULL, " & _
                        " CUR_SYMB char(5) NULL);"
            CreateSQL(15) = "CREATE TABLE TAUX (PAR_ID int NULL, " & _
                        " PAR_DATE datetime NULL, " & _
                        " PAR_TAUX int NULL, " & _
                        " PAR_TAUX2 int NULL);"
            CreateSQL(16) = "CREATE TABLE Warehous (WAR_ID int NULL, " & _
                        " WAR_NAME char(40) NULL);"
            CreateSQL(17) = "CREATE TABLE Clients (CLIENT_NO int NULL, " & _
                        " CLI_NAME char(65) NULL, " & _
                        " ORG_NO int NULL, " & _
                        " HCITY char(20) NULL, " & _
                        " HSTREET char(20) NULL, " & _
                        " HBUILDING char(20) NULL, " & _
                        " HPHONE char(9) NULL, " & _
                        " HPHONE2 char(9) NULL, " & _
                        " OPHONE char(9) NULL, " & _
                        " CLI_LIMIT int NULL, " & _
                        " CLI_SPECIA int NULL, " & _
                        " CLI_LDAY int NULL);"
            CreateSQL(18) = "CREATE TABLE ORG (ORG_NO int NULL, " & _
                        " ORG_NAME char(40) NULL, " & _
                        " PHONE_NO char(9) NULL, " & _
                        " PHONE_NO2 char(9) NULL, " & _
                        " PHONE_NO3 char(9) NULL, " & _
                        " DISC_ORG int NULL, " & _
                        " COVR_ORG int NULL);"
            CreateSQL(19) = "CREATE TABLE EMPLOY (Employ_NO int NULL, " & _
                        " Emp_NAME char(25) NULL, " & _
                        " PHONE_1 char(9) NULL, " & _
                        " PHONE_2 char(9) NULL, " & _
                        " Salary int NULL, " & _
                        " CURR_SAL int NULL);"
            ' BILL_TIT and BILL_PRD both carry FACT_NO and FACT_YEAR; FixDBFTables filters each of
            ' them on these columns separately.
            CreateSQL(20) = "CREATE TABLE BILL_TIT (FACT_NO int NULL, " & _
                        " FACT_YEAR int NULL, " & _
                        " CLIENT_NO int NULL, " & _
                        " DATE_FAC datetime NULL, " & _
                        " TIME_FAC char(10) NULL, " & _
                        " TOT_SALEL int NULL, " & _
                        " EMP_NO int NULL, " & _
                        " ESC_TOT int NULL, " & _
                        " ORG_NO int NULL, " & _
                        " TOT_SVATL int NULL, " & _
                        " TOT_WVATL int NULL, " & _
                        " TOT_OVATL int NULL);"
            CreateSQL(21) = "CREATE TABLE BILL_PRD (FACT_NO int NULL, " & _
                        " FACT_YEAR int NULL, " & _
                        " PROD_NO char(15) NULL, " & _
                        " QTY int NULL, " & _
                        " EXP_DATE datetime NULL, " & _
                        " ACHAT int NULL, " & _
                        " VENTE int NULL, " & _
                        " DISC int NULL, " & _
                        " TYP_MV int NULL, " & _
                        " ITE_WARE int NULL, " & _
                        " VAT int NULL);"
            CreateSQL(22) = "CREATE TABLE RECU_PRD (RECU_NO int NULL, " & _
                        " YEAR_REC int NULL, " & _
                        " TYP_PAY int NULL, " & _
                        " MONTANT int NULL, " & _
                        " DEVISE_VER int NULL, " & _
                        " ID_CHECK int NULL, " & _
                        " ID_CARD int NULL);"
            ' COM_TIT and COM_PRD share COM_NO and YEAR_COM in the same way that the bill tables
            ' share their invoice number and year.
            CreateSQL(23) = "CREATE TABLE COM_TIT (COM_NO int NULL, " & _
                        " YEAR_COM int NULL, " & _
                        " REF_NO char(15) NULL, " & _
                        " FROM_FLAG int NULL, " & _
                        " FROM_NO int NULL, " & _
                        " DATE_COM datetime NULL, " & _
                        " TIME_COM char(10) NULL, " & _
                        " DISC_GLOB int NULL, " & _
                        " TOT_FOB int NULL, " & _
                        " DEVISE_CM int NULL, " & _
                        " TOT_VAT int NULL, " & _
                        " COM_PAY int NULL, " & _
                        " COM_LIMIT int NULL, " & _
                        " EMP_NO int NULL, " & _
                        " TOT_WVAT int NULL) "
            CreateSQL(24) = "CREATE TABLE COM_PRD (COM_NO int NULL, " & _
                        " YEAR_COM int NULL, " & _
                        " PROD_NO char(15) NULL, " & _
                        " QTY int NULL, " & _
                        " OFFER bit NULL, " & _
                        " DISC int NULL, " & _
                        " PRIX int NULL, " & _
                        " DEVISE_COM int NULL, " & _
                        " VENTE int NULL, " & _
                        " DEVISE_VNT int NULL, " & _
                        " VAT int NULL) "

            ' One connection serves all 25 statements. Only an OdbcException from ExecuteNonQuery
            ' is caught below, so an exception from Open leaves this method.
            myConn.Open()
            For s As Integer = 0 To 24
                .CommandText = CreateSQL(s)
                Try
                    .ExecuteNonQuery()
                    ' s is the array index, so "Table: 0" means Stock, 1 means Items, and so on.
                    ' DoEvents lets the text boxes repaint between statements.
                    txtDone.Text &= "Done: Create Structure Table: " & s & vbCrLf
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As OdbcException
                    txtErrors.Text &= "Error While Creating Structure Table: " & s & vbCrLf & ex.Message
                    ' Exit For skips every later table, but the connection is still closed and
                    ' CreateCopyAllProj still runs.
                    Exit For
                End Try
            Next
            myConn.Close()

            ' This is called after the loop whether or not every table was created.
            CreateCopyAllProj()
        End With
    End Sub

    Private Sub FixDBFTables()
        ' To_Year is the lower bound, so rows from earlier years are removed.
        Dim To_Year As String = InputBox("Enter Year to Delete Before like 2008", "DELETE All Year Before < ")
        ' InputBox returns an empty string on Cancel, which fails the length check and ends the
        ' method before anything is deleted. Like "####" accepts exactly four digits, so only
        ' digits are concatenated into the SQL below.
        If To_Year.Length <> 4 OrElse Not (To_Year Like "####") Then
            MsgBox("Invalid Year")
            Exit Sub
        End If
        ' After_Year is the upper bound, so rows from later years are removed. Nothing compares it
        ' with To_Year.
        Dim After_Year As String = InputBox("Enter Year to Delete After like 2011", "DELETE All Year After > ")
        If After_Year.Length <> 4 OrElse Not (After_Year Like "####") Then
            MsgBox("Invalid Year")
            Exit Sub
        End If


        Dim myConn As New OdbcConnection("Dsn=dBASE Files;dbq=C:\Pharma\DataSQL;defaultdir=C:\Pharma\DataSQL;driverid=533;maxbuffersize=2048;pagetimeout=5")
        Dim myCmd As New OdbcCommand
        With myCmd
            .CommandTimeout = 600
            .Connection = myConn

            Dim FixSQL(7) As String
            FixSQL(0) = "DELETE FROM STOCK WHERE PROD_NO IS NULL;"
            ' Bill_tit headers are deleted when their date or their two-digit Fact_YEAR falls
            ' outside the range, or when a key is null or zero. For example, with 2008 and 2011, a
            ' header dated 2007 or one with Fact_YEAR 12 is deleted.
            FixSQL(1) = "DELETE FROM Bill_tit WHERE date_Fac Is NULL " & _
                        "   OR YEAR(date_Fac) < " & To_Year & _
                        "    OR YEAR(date_Fac) > " & After_Year & _
                        "    OR Client_No = 0 " & _
                        "   OR " & YearOutside("Fact_YEAR", To_Year, After_Year) & _
                        "    OR Fact_Year IS NULL " & _
                        "   OR Fact_NO = 0"
            ' Lines are tested on their own year and keys, with no join to Bill_tit. Lines with a
            ' quantity below 1 or a warehouse other than 1 are also deleted.
            FixSQL(2) = "DELETE FROM Bill_prd WHERE " & YearOutside("Fact_YEAR", To_Year, After_Year) & _
                        "    OR Fact_Year IS NULL " & _
                        "   OR Fact_No IS NULL " & _
                        "   OR Prod_No IS NULL " & _
                        "   OR QTY IS NULL " & _
                        "   OR Qty < 1 " & _
                        "   OR ITE_WARE <> 1"
            ' Receipt lines survive only when every listed column is present, RECU_No and Typ_PAY
            ' are non-zero, and DEVISE_VER is 1 or 2.
            FixSQL(3) = "DELETE FROM Recu_prd WHERE " & YearOutside("YEAR_REC", To_Year, After_Year) & _
                        "    OR Year_REC IS NULL " & _
                        "   OR RECU_No IS NULL " & _
                        "   OR RECU_No = 0 " & _
                        "   OR Typ_PAY IS NULL " & _
                        "   OR Typ_PAY = 0 " & _
                        "   OR MONTANT IS NULL " & _
                        "   OR DEVISE_VER IS NULL " & _
                        "   OR DEVISE_VER < 1 " & _
                        "   OR DEVISE_VER > 2 " & _
                        "   OR ID_CHECK IS NULL " & _
                        "   OR ID_CARD IS NULL"
            ' Items survive only with a code of at least five characters and no space, a
            ' non-negative quantity, and warehouse 1.
            FixSQL(4) = "DELETE FROM Items WHERE Ite_NO Is NULL " & _
                        "   OR LEN(ITE_NO) < 5 " & _
                        "   OR ITE_NO LIKE '% %' " & _
                        "   OR ITE_QTY IS NULL " & _
                        "   OR ITE_QTY < 0 " & _
                        "   OR LEN(ITE_QTY) > 6 " & _
                        "   OR ITE_WARE IS NULL " & _
                        "   OR ITE_WARE <> 1"
            FixSQL(5) = "DELETE FROM PRESENTE WHERE PRE_NO = 48"
            ' These are the same date and year tests as for Bill_tit, applied to orders through
            ' date_Com and YEAR_Com.
            FixSQL(6) = "DELETE FROM Com_tit WHERE date_Com Is NULL " & _
                        "   OR YEAR(date_Com) < " & To_Year & _
                        "    OR YEAR(date_Com) > " & After_Year & _
                        "    OR " & YearOutside("YEAR_Com", To_Year, After_Year) & _
                        "    OR YEAR_Com IS NULL " & _
                        "   OR Com_NO = 0 "
            ' Deletes order lines outside the year range, lines with a null or non-positive Com_No
            ' or quantity, lines with a null Prod_No, and lines with either currency code outside
            ' 1 to 2.
            FixSQL(7) = "DELETE FROM Com_prd WHERE " & YearOutside("YEAR_Com", To_Year, After_Year) & _
                        "    OR YEAR_Com IS NULL " & _
                        "   OR Com_No IS NULL " & _
                        "   OR Com_No < 1 " & _
                        "   OR Prod_No IS NULL " & _
                        "   OR QTY IS NULL " & _
                        "   OR Qty < 1 " & _
                        "   OR Devise_com < 1 " & _
                        "   OR Devise_com > 2 " & _
                        "   OR Devise_vnt < 1 " & _
                        "   OR Devise_vnt > 2 "

            ' The eight statements run in index order inside no transaction, so rows deleted by
            ' earlier statements stay deleted if a later one fails.
            myConn.Open()
            For s As Integer = 0 To 7
                .CommandText = FixSQL(s)
                Try
                    .ExecuteNonQuery()
                    txtDone.Text &= "Done: Fix Data Table: " & s & vbCrLf
                    System.Windows.Forms.Application.DoEvents()
                Catch ex As OdbcException
                    txtErrors.Text &= "Error While Fixing Data Table: " & s & vbCrLf & ex.Message
                    ' Exit For leaves the remaining tables untouched.
                    Exit For
                End Try
            Next
            myConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Builds the test for a two-digit year column lying outside the range. When the range
    ''' crosses a century, the two-digit bounds wrap and both tests must hold.
    ''' </summary>
    Private Function YearOutside(ByVal col As String, ByVal fromYear As String, ByVal toYear As String) As String
        ' Only the last two digits are compared, so 2008 gives 8 and 2011 gives 11.
        Dim lo As Integer = CInt(fromYear.Substring(2, 2))
        Dim hi As Integer = CInt(toYear.Substring(2, 2))
        ' lo greater than hi with an ordered range means the range wraps a century. For example,
        ' 1998 to 2003 gives lo 98 and hi 3, so outside means below 98 and above 3: 99 and 2 are
        ' kept, while 50 is removed.
        If lo > hi AndAlso CInt(fromYear) <= CInt(toYear) Then
            Return "(" & col & " < " & lo & " AND " & col & " > " & hi & ")"
        End If
        ' This is the ordinary case; for example, 2008 to 2011 gives (col < 8 OR col > 11). When
        ' the first year is later than the second, as with 2011 and 2008, this form is also used.
        ' It becomes col < 11 OR col > 8, which every non-null value satisfies.
        Return "(" & col & " < " & lo & " OR " & col & " > " & hi & ")"
    End Function

End Class

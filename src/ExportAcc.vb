Imports MultiLibrary
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.FileIO

Public Class ExportAcc
  ''' <summary>
  ''' Shared ODBC connection whose ConnectionString is reassigned by btnExport_Click, ViewExported
  ''' and ImportKSAStock. Each of the first two sets it only when one of the two format radio
  ''' buttons is checked; otherwise it keeps whatever target the last caller chose.
  ''' </summary>
  Dim FxConn As New OdbcConnection
  Dim DA2 As New OdbcDataAdapter
  ''' <summary>
  ''' Used by btnExport_Click and btnViewExp_Click; each replaces SelectCommand with a new command
  ''' before filling, so no command text or parameters carry over between them.
  ''' </summary>
  Dim DA As New SqlDataAdapter
  ''' <summary>
  ''' Holds the rows gathered by the last export and is read afterwards by ViewExported for the
  ''' "found" count. Because Fill appends, the rows of every ticked category end up together here,
  ''' matched to existing columns by name.
  ''' </summary>
  Dim DT As New DataTable
  ''' <summary>
  ''' Receives either the exported file's contents (ViewExported) or the journal-line preview
  ''' (btnViewExp_Click); Clear removes rows only, so the columns of an earlier fill stay in the
  ''' table.
  ''' </summary>
  Dim DT2 As New DataTable
  ''' <summary>
  ''' Declared without a type, so it is an Object and every member used below is called late-bound
  ''' on the main menu's progress bar.
  ''' </summary>
  Dim PrgsBar = MainMenu.ToolStripProgressBar1
  ''' <summary>
  ''' Prefix placed before TRN_GNLJNL, TRN_GNLJNLD and MST_KEY in the journal SQL. Only
  ''' btnExpSynapse_Click rebuilds it from txtDB; btnViewExp_Click uses whatever value it holds at
  ''' that moment.
  ''' </summary>
  Dim OtherDb As String = "VaioDB.dbo"
  ''' <summary>
  ''' Name of the snapshot table; btnBefore_Click and btnAfter_Click set it immediately before
  ''' calling SelectCountAllTables, which splices it unquoted into its SQL.
  ''' </summary>
  Dim StrCountTable As String
  ''' <summary>
  ''' Overwritten from txtDB at the start of every SelectCountAllTables run, so the initial value
  ''' only matters until that method first runs.
  ''' </summary>
  Dim StrDB As String = "VaioDB"

  ''' <summary>
  ''' Runs the whole file export: picks the file format, creates the table when the file is missing,
  ''' gathers rows for each ticked category into DT, empties EXPMV001, inserts DT row by row with
  ''' progress, then reloads the grid through ViewExported.
  ''' </summary>
  Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

    ' At least one category must be ticked, otherwise DT would stay empty and the export would
    ' only wipe the file's table.
    If ckBxSales.Checked = False And ckBxPurchase.Checked = False And ckBxReturns.Checked = False And _
       ckBxReceipt.Checked = False And ckBxPayments.Checked = False Then
      MsgBox("You Have To Select One Of The Check boxes First")
      Exit Sub
    End If
    ' Stays empty when neither format radio button is checked, and in that case FxConn keeps its
    ' previous connection string.
    Dim File As String = ""
    If RbtnDBF.Checked = True Then
      ' For the .dbf driver, dbq names the folder and the table EXPMV001 maps to expmv001.dbf in
      ' it, which is why that file is what the existence check below looks for.
      File = "C:\SoftoACC\Import\expmv001.dbf"
      '---- DBF ----
      FxConn.ConnectionString = "Dsn=dBASE Files;dbq=C:\SoftoACC\Import\;defaultdir=C:\SoftoACC\Import\;driverid=21;fil=dBase III;maxbuffersize=2048;pagetimeout=5"
    ElseIf RbtnExcel.Checked = True Then
      ' For the .xls driver, dbq names the workbook itself and EXPMV001 becomes a sheet inside it.
      File = "C:\SoftoACC\Import\expmv001.xls"
      '---- XLS ----
      FxConn.ConnectionString = "Dsn=Excel Files;dbq=C:\SoftoACC\Import\EXPMV001.xls;defaultdir=C:\SoftoACC\Import;driverid=1046;maxbuffersize=2048;pagetimeout=5"
    End If

    Dim FxCmd As New OdbcCommand
    ' The table is created only when the file is absent; an existing file keeps its table, which
    ' is emptied further down before new rows are written.
    If Not System.IO.File.Exists(File) Then
      System.IO.File.Delete(File)
      With FxCmd
        .Connection = FxConn
        ' Only DATE is typed as a date; all other columns are VARCHAR(50), which matches the
        ' insert loop passing every value as a string. The column order here is the order the
        ' INSERT below lists them in.
        .CommandText = "CREATE TABLE [EXPMV001] " & _
                       "([DATE]  DATE, " & _
                       " [ACCT_NO] VARCHAR(50), " & _
                       " [ACCT_NAME] VARCHAR(50), " & _
                       " [ADD_NO] VARCHAR(50), " & _
                       " [NETAMOUNT] VARCHAR(50), " & _
                       " [TRANSCUR] VARCHAR(50), " & _
                       " [INV_NO] VARCHAR(50), " & _
                       " [NETVAT] VARCHAR(50), " & _
                       " [TYPE] VARCHAR(50), " & _
                       " [BASEAMTN] VARCHAR(50), " & _
                       " [BASEAMTV] VARCHAR(50), " & _
                       " [Discount] VARCHAR(50), " & _
                       " [Cash] VARCHAR(50), " & _
                       " [ID_NO] VARCHAR(50), " & _
                       " [Rate] VARCHAR(50), " & _
                       " [IN_TVA] VARCHAR(50), " & _
                       " [TRN_TYPE] VARCHAR(50), " & _
                       " [BANQUE_NO] VARCHAR(50), " & _
                       " [BANQUE] VARCHAR(50), " & _
                       " [CHEQUE_NO] VARCHAR(50), " & _
                       " [OACC_NAME] VARCHAR(50), " & _
                       " [ACC_Z] VARCHAR(50), " & _
                       " [ACC_JOB] VARCHAR(50), " & _
                       " [ACC_FRAI] VARCHAR(50), " & _
                       " [PREPAID] VARCHAR(50), " & _
                       " [LOTO] VARCHAR(50), " & _
                       " [CASHLL] VARCHAR(50), " & _
                       " [DISCLL] VARCHAR(50), " & _
                       " [CASHUS] VARCHAR(50), " & _
                       " [DISCUS] VARCHAR(50), " & _
                       " [CASHLS] VARCHAR(50), " & _
                       " [DISCLS] VARCHAR(50), " & _
                       " [CASHEU] VARCHAR(50), " & _
                       " [DISCEU] VARCHAR(50), " & _
                       " [CHEQLL] VARCHAR(50), " & _
                       " [CHEQUS] VARCHAR(50), " & _
                       " [CHEQLS] VARCHAR(50), " & _
                       " [CHEQEU] VARCHAR(50), " & _
                       " [CHEQ] VARCHAR(50)) "
      End With
      ' The connection is opened just for the CREATE and closed again; a failure shows the
      ' driver's message and the export carries on regardless.
      FxConn.Open()
      Try
        FxCmd.ExecuteNonQuery()
      Catch myException As OdbcException
        MsgBox(myException.Message)
      End Try
      FxConn.Close()
    End If
    'Start
    DT.Clear()
    ' A new SelectCommand is built on each export so its two date parameters are added once; every
    ' ticked category then only swaps CommandText and reuses those same parameters.
    With DA
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        ' Value.Date drops the picker's time, and each query strips the time from the stored date
        ' through CONVERT style 112 and a cast back to DateTime. A record stamped 15:30 on the end
        ' day therefore still passes the <= @Date2 test.
        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
      End With
      'start purchase
      If ckBxPurchase.Checked = True Then
        ' Purchases tagged PU. ACCT_NO is '4010' plus the supplier number padded to four digits:
        ' SupNo 37 gives STR(37,4) = '  37', REPLACE turns the spaces into '0', giving '40100037'.
        ' A number over four digits makes STR return '****'. BASEAMTV is ComTotal minus
        ' ComTotalWithVat, and the long tail of constant columns gives every category's query the
        ' same column names.
        .SelectCommand.CommandText = "SELECT CAST(CONVERT(char(8), ComTitle.ComDate, 112) AS DateTime) AS date, " & _
            "'4010' + REPLACE(STR(ComTitle.SupNo,4),' ' ,'0') AS ACCT_NO, " & _
            "       Suppliers.SupName AS ACCT_NAME, 1 AS ADD_NO, ComTitle.ComTotalTtc AS NETAMOUNT, " & _
            "       ComTitle.ComCurrency AS TRANSCUR, ComTitle.ComRef AS INV_NO, ComTitle.ComTotalVat AS NETVAT, 'PU' AS Type, " & _
            "       ComTitle.ComTotalWithVat AS BASEAMTN, ComTitle.ComTotal - ComTitle.ComTotalWithVat AS BASEAMTV, 0 AS DISCOUNT, 0 AS CASH, 0 AS ID_NO, ComTitle.ComLowRate AS RATE, " & _
            "       'N' AS IN_TVA, 'A' AS TRN_TYPE, '' AS BANQUE_NO, '' AS BANQUE, '' AS CHEQUE_NO, '' AS OACC_NAME, '' AS ACC_Z, " & _
            "       '' AS ACC_JOB, '' AS ACC_FRAI, 0 AS PREPAID, 0 AS LOTO, 0 AS CASHLL, 0 AS DISCLL, 0 AS CASHUS, 0 AS DISCUS, 0 AS CASHLS, 0 AS DISCLS, 0 AS CASHEU, 0 AS DISCEU, " & _
            "       0 AS CHEQLL, 0 AS CHEQUS, 0 AS CHEQLS, 0 AS CHEQEU, 0 AS CHEQNOLL, 0 AS CHEQNOUS, 0 AS CHEQNOLS, 0 AS CHEQNOEU FROM   ComTitle INNER JOIN Suppliers ON ComTitle.SupNo = Suppliers.SupNo " & _
            "WHERE  CAST(CONVERT(char(8), ComTitle.ComDate, 112) AS DateTime) >= @Date1 AND    CAST(CONVERT(char(8), ComTitle.ComDate, 112) AS DateTime) <= @Date2 "
        ' Fill appends to DT without clearing it, so the rows of all ticked categories accumulate
        ' in the one table.
        .Fill(DT)
      End If
      'Start Returns
      If ckBxReturns.Checked = True Then
        ' Returns tagged RT. Same shape as purchases, but NETVAT, BASEAMTN and BASEAMTV are
        ' multiplied by -1 while NETAMOUNT keeps the stored sign: a RetTotalVat of 50 is written
        ' as -50.
        .SelectCommand.CommandText = "SELECT CAST(CONVERT(char(8), RetTitle.RetDate, 112) AS DateTime) AS date, " & _
            "'4010' + REPLACE(STR(RetTitle.SupNo,4),' ' ,'0') AS ACCT_NO, " & _
            "       Suppliers.SupName AS ACCT_NAME, 1 AS ADD_NO, RetTitle.RetTotalTtc AS NETAMOUNT, " & _
            "       RetTitle.RetCurrency AS TRANSCUR, RetTitle.RetRef AS INV_NO, (RetTitle.RetTotalVat * -1) AS NETVAT, 'RT' AS Type, " & _
            "       (RetTitle.RetTotalWithVat * -1) AS BASEAMTN, ((RetTitle.RetTotal - RetTitle.RetTotalWithVat) * -1) AS BASEAMTV, 0 AS DISCOUNT, 0 AS CASH, 0 AS ID_NO, RetTitle.RetLowRate AS RATE, " & _
            "       'N' AS IN_TVA, 'A' AS TRN_TYPE, '' AS BANQUE_NO, '' AS BANQUE, '' AS CHEQUE_NO, '' AS OACC_NAME, '' AS ACC_Z, " & _
            "       '' AS ACC_JOB, '' AS ACC_FRAI, 0 AS PREPAID, 0 AS LOTO, 0 AS CASHLL, 0 AS DISCLL, 0 AS CASHUS, 0 AS DISCUS, 0 AS CASHLS, 0 AS DISCLS, 0 AS CASHEU, 0 AS DISCEU, " & _
            "       0 AS CHEQLL, 0 AS CHEQUS, 0 AS CHEQLS, 0 AS CHEQEU, 0 AS CHEQNOLL, 0 AS CHEQNOUS, 0 AS CHEQNOLS, 0 AS CHEQNOEU FROM   RetTitle INNER JOIN Suppliers ON RetTitle.SupNo = Suppliers.SupNo " & _
            "WHERE  CAST(CONVERT(char(8), RetTitle.RetDate, 112) AS DateTime) >= @Date1 AND    CAST(CONVERT(char(8), RetTitle.RetDate, 112) AS DateTime) <= @Date2 "
        .Fill(DT)
      End If
      'Start Sales
      If ckBxSales.Checked = True Then
        ' Sales tagged SA. Each CTE sums BillSettl amounts per bill (BillNo plus BillYear) for one
        ' Type and CurrNo: Type 1 feeds the Cash columns, Type 4 the Disc columns, Type 5 joined
        ' to Checks the Cheq columns, and CurrNo 1 to 4 picks the LL, US, LS or EU suffix. The
        ' cheque CTEs group by CheckId, so a bill with two cheques in one currency yields two CTE
        ' rows and appears twice in DT. When OrgNo is 0 the account is '4110' plus the padded
        ' client number, otherwise '4120' plus the padded organisation number.
        .SelectCommand.CommandText = "WITH ViewCash1 AS (SELECT BillNo, BillYear, SUM(COALESCE (Amount, 0)) AS CashLL FROM  dbo.BillSettl " & _
            "GROUP BY BillNo, BillYear, Type, CurrNo HAVING   (Type = 1) AND (CurrNo = 1)), ViewCash2 AS (SELECT   BillNo, BillYear, SUM(COALESCE (Amount, 0)) AS CashUS FROM     dbo.BillSettl AS BillSettl_3 " & _
            "GROUP BY BillNo, BillYear, Type, CurrNo, CheckId HAVING   (Type = 1) AND (CurrNo = 2)), ViewCash3 AS (SELECT   BillNo, BillYear, SUM(COALESCE (Amount, 0)) AS CashLS FROM     dbo.BillSettl AS BillSettl_2 " & _
            "GROUP BY BillNo, BillYear, Type, CurrNo, CheckId HAVING   (Type = 1) AND (CurrNo = 3)), ViewCash4 AS (SELECT   BillNo, BillYear, SUM(COALESCE (Amount, 0)) AS CashEU FROM     dbo.BillSettl AS BillSettl_1 " & _
            "GROUP BY BillNo, BillYear, Type, CurrNo, CheckId HAVING   (Type = 1) AND (CurrNo = 4)), ViewDisc1 AS (SELECT   BillNo, BillYear, SUM(COALESCE (Amount, 0)) AS DiscLL FROM     dbo.BillSettl AS BillSettl_11 " & _
            "GROUP BY BillNo, BillYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 1)), ViewDisc2 AS (SELECT BillNo, BillYear, SUM(COALESCE (Amount, 0)) AS DiscUS FROM  dbo.BillSettl AS BillSettl_10 " & _
            "GROUP BY BillNo, BillYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 2)), ViewDisc3 AS (SELECT   BillNo, BillYear, SUM(COALESCE (Amount, 0)) AS DiscLS FROM     dbo.BillSettl AS BillSettl_9 " & _
            "GROUP BY BillNo, BillYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 3)), ViewDisc4 AS (SELECT   BillNo, BillYear, SUM(COALESCE (Amount, 0)) AS DiscEU FROM     dbo.BillSettl AS BillSettl_8 " & _
            "GROUP BY BillNo, BillYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 4)), ViewCheck1 AS (SELECT   BillSettl_7.BillNo, BillSettl_7.BillYear, SUM(COALESCE (BillSettl_7.Amount, 0)) AS CheqLL, dbo.Checks.CheckNo AS CheqNoLL FROM     dbo.BillSettl AS BillSettl_7 INNER JOIN dbo.Checks ON BillSettl_7.CheckId = dbo.Checks.CheckId " & _
            "GROUP BY BillSettl_7.BillNo, BillSettl_7.BillYear, BillSettl_7.Type, BillSettl_7.CurrNo, BillSettl_7.CheckId, dbo.Checks.CheckNo HAVING   (BillSettl_7.Type = 5) AND (BillSettl_7.CurrNo = 1)), ViewCheck2 AS (SELECT   BillSettl_6.BillNo, BillSettl_6.BillYear, SUM(COALESCE (BillSettl_6.Amount, 0)) AS CheqUS, Checks_3.CheckNo AS CheqNoUS FROM     dbo.BillSettl AS BillSettl_6 INNER JOIN dbo.Checks AS Checks_3 ON BillSettl_6.CheckId = Checks_3.CheckId " & _
            "GROUP BY BillSettl_6.BillNo, BillSettl_6.BillYear, BillSettl_6.Type, BillSettl_6.CurrNo, BillSettl_6.CheckId, Checks_3.CheckNo HAVING   (BillSettl_6.Type = 5) AND (BillSettl_6.CurrNo = 2)), ViewCheck3 AS (SELECT   BillSettl_5.BillNo, BillSettl_5.BillYear, SUM(COALESCE (BillSettl_5.Amount, 0)) AS CheqLS, Checks_2.CheckNo AS CheqNoLS FROM     dbo.BillSettl AS BillSettl_5 INNER JOIN dbo.Checks AS Checks_2 ON BillSettl_5.CheckId = Checks_2.CheckId " & _
            "GROUP BY BillSettl_5.BillNo, BillSettl_5.BillYear, BillSettl_5.Type, BillSettl_5.CurrNo, BillSettl_5.CheckId, Checks_2.CheckNo HAVING   (BillSettl_5.Type = 5) AND (BillSettl_5.CurrNo = 3)), ViewCheck4 AS (SELECT   BillSettl_4.BillNo, BillSettl_4.BillYear, SUM(COALESCE (BillSettl_4.Amount, 0)) AS CheqEU, Checks_1.CheckNo AS CheqNoEU FROM     dbo.BillSettl AS BillSettl_4 INNER JOIN dbo.Checks AS Checks_1 ON BillSettl_4.CheckId = Checks_1.CheckId " & _
            "GROUP BY BillSettl_4.BillNo, BillSettl_4.BillYear, BillSettl_4.Type, BillSettl_4.CurrNo, BillSettl_4.CheckId, Checks_1.CheckNo HAVING      (BillSettl_4.Type = 5) AND (BillSettl_4.CurrNo = 4)) " & _
            "SELECT dbo.BillTitle.BillDate AS Date, " & _
            "       (CASE WHEN dbo.BillTitle.OrgNo = 0 THEN '4110' + REPLACE(STR(dbo.BillTitle.ClientNo,4),' ' ,'0') ELSE '4120' + REPLACE(STR(dbo.BillTitle.OrgNo,4),' ' ,'0') END) AS ACCT_NO, " & _
            "       (CASE WHEN dbo.BillTitle.OrgNo = 0 THEN dbo.Clients.ClientName ELSE dbo.Organizations.OrgName END) AS ACCT_NAME, dbo.BillTitle.OrgNo AS ADD_NO, " & _
            "       dbo.BillTitle.BillTotalTtc AS NETAMOUNT, dbo.BillTitle.BillCurrency AS TRANSCUR, LTRIM(STR(dbo.BillTitle.BillNo)) " & _
            "       + '/' + LTRIM(STR(dbo.BillTitle.BillYear)) AS INV_NO, dbo.BillTitle.BillTotalVat AS NETVAT, 'SA' AS Type, dbo.BillTitle.BillTotalWithVat AS BASEAMTN, " & _
            "       dbo.BillTitle.BillTotal - dbo.BillTitle.BillTotalWithVat AS BASEAMTV, 0 AS DISCOUNT, 0 AS CASH, 0 AS ID_NO, dbo.BillTitle.BillLowRate AS Rate, " & _
            "       '' AS IN_TVA, 'A' AS TRN_TYPE, '' AS BANQUE_NO, '' AS BANQUE, '' AS CHEQUE_NO, dbo.Organizations.OrgName AS OACC_NAME, '' AS ACC_Z, '' AS ACC_JOB, " & _
            "       '' AS ACC_FRAI, 0 AS PREPAID, 0 AS LOTO, COALESCE (ViewCash1_1.CashLL, 0) AS CashLL, COALESCE (ViewDisc1_1.DiscLL, 0) AS DiscLL, " & _
            "        COALESCE (ViewCash2_1.CashUS, 0) AS CashUS, COALESCE (ViewDisc2_1.DiscUS, 0) AS DiscUS, COALESCE (ViewCash3_1.CashLS, 0) AS CashLS, " & _
            "       COALESCE (ViewDisc3_1.DiscLS, 0) AS DiscLS, COALESCE (ViewCash4_1.CashEU, 0) AS CashEU, COALESCE (ViewDisc4_1.DiscEU, 0) AS DiscEU, " & _
            "       COALESCE (ViewCheck1_1.CheqLL, 0) AS CheqLL, COALESCE (ViewCheck2_1.CheqUS, 0) AS CheqUS, COALESCE (ViewCheck3_1.CheqLS, 0) AS CheqLS, " & _
            "       COALESCE (ViewCheck4_1.CheqEU, 0) AS CheqEU, COALESCE (ViewCheck1_1.CheqNoLL, '0') AS CheqNoLL, " & _
            "        COALESCE (ViewCheck2_1.CheqNoUS, '0') AS CheqNoUS, COALESCE (ViewCheck3_1.CheqNoLS, '0') AS CheqNoLS, " & _
            "        COALESCE (ViewCheck4_1.CheqNoEU, '0') AS CheqNoEU FROM   dbo.BillTitle INNER JOIN " & _
            "       dbo.Clients ON dbo.BillTitle.ClientNo = dbo.Clients.ClientNo LEFT OUTER JOIN " & _
            "       dbo.Organizations ON dbo.BillTitle.OrgNo = dbo.Organizations.OrgNo LEFT OUTER JOIN " & _
            "       ViewCheck4 AS ViewCheck4_1 ON dbo.BillTitle.BillNo = ViewCheck4_1.BillNo AND dbo.BillTitle.BillYear = ViewCheck4_1.BillYear LEFT OUTER JOIN " & _
            "       ViewCheck3 AS ViewCheck3_1 ON dbo.BillTitle.BillNo = ViewCheck3_1.BillNo AND dbo.BillTitle.BillYear = ViewCheck3_1.BillYear LEFT OUTER JOIN " & _
            "       ViewCheck2 AS ViewCheck2_1 ON dbo.BillTitle.BillNo = ViewCheck2_1.BillNo AND dbo.BillTitle.BillYear = ViewCheck2_1.BillYear LEFT OUTER JOIN " & _
            "       ViewCheck1 AS ViewCheck1_1 ON dbo.BillTitle.BillNo = ViewCheck1_1.BillNo AND dbo.BillTitle.BillYear = ViewCheck1_1.BillYear LEFT OUTER JOIN " & _
            "       ViewDisc4  AS ViewDisc4_1  ON dbo.BillTitle.BillNo = ViewDisc4_1.BillNo  AND dbo.BillTitle.BillYear = ViewDisc4_1.BillYear  LEFT OUTER JOIN " & _
            "       ViewDisc3  AS ViewDisc3_1  ON dbo.BillTitle.BillNo = ViewDisc3_1.BillNo  AND dbo.BillTitle.BillYear = ViewDisc3_1.BillYear  LEFT OUTER JOIN " & _
            "       ViewDisc2  AS ViewDisc2_1  ON dbo.BillTitle.BillNo = ViewDisc2_1.BillNo  AND dbo.BillTitle.BillYear = ViewDisc2_1.BillYear  LEFT OUTER JOIN " & _
            "       ViewDisc1  AS ViewDisc1_1  ON dbo.BillTitle.BillNo = ViewDisc1_1.BillNo  AND dbo.BillTitle.BillYear = ViewDisc1_1.BillYear  LEFT OUTER JOIN " & _
            "       ViewCash4  AS ViewCash4_1  ON dbo.BillTitle.BillNo = ViewCash4_1.BillNo  AND dbo.BillTitle.BillYear = ViewCash4_1.BillYear  LEFT OUTER JOIN " & _
            "       ViewCash3  AS ViewCash3_1  ON dbo.BillTitle.BillNo = ViewCash3_1.BillNo  AND dbo.BillTitle.BillYear = ViewCash3_1.BillYear  LEFT OUTER JOIN " & _
            "       ViewCash2  AS ViewCash2_1  ON dbo.BillTitle.BillNo = ViewCash2_1.BillNo  AND dbo.BillTitle.BillYear = ViewCash2_1.BillYear  LEFT OUTER JOIN " & _
            "       ViewCash1  AS ViewCash1_1  ON dbo.BillTitle.BillNo = ViewCash1_1.BillNo  AND dbo.BillTitle.BillYear = ViewCash1_1.BillYear " & _
            "WHERE  CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) >= @Date1 AND    CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) <= @Date2 "
        ' Missing settlement sums become 0 and missing cheque numbers become '0' through COALESCE,
        ' so bills with no settlement rows still export.
        .Fill(DT)
      End If
      'start receipt
      '---------------------------------------------------------------------------------------------------------------------
      '---------------------------------------------------------------------------------------------------------------------
      '---------------------------------------------------------------------------------------------------------------------
      If ckBxReceipt.Checked = True Then
        ' Receipts tagged RC. Built like sales, but keyed by RecNo and RecYear on RecSettl;
        ' NETAMOUNT is RecTotal, and NETVAT, BASEAMTN and BASEAMTV are fixed at 0. INV_NO is the
        ' receipt number, a slash and the year, each trimmed by LTRIM.
        .SelectCommand.CommandText = "WITH ViewCash1 AS (SELECT RecNo, RecYear, SUM(COALESCE (Amount, 0)) AS CashLL FROM  dbo.RecSettl " & _
            "GROUP BY RecNo, RecYear, Type, CurrNo HAVING   (Type = 1) AND (CurrNo = 1)), ViewCash2 " & _
            "AS (SELECT   RecNo, RecYear, SUM(COALESCE (Amount, 0)) AS CashUS FROM     dbo.RecSettl AS RecSettl_3 GROUP BY RecNo, RecYear, Type, CurrNo, CheckId " & _
            "HAVING   (Type = 1) AND (CurrNo = 2)), ViewCash3 AS (SELECT   RecNo, RecYear, SUM(COALESCE (Amount, 0)) AS CashLS FROM     dbo.RecSettl AS RecSettl_2 GROUP BY RecNo, RecYear, Type, CurrNo, CheckId " & _
            "HAVING   (Type = 1) AND (CurrNo = 3)), ViewCash4 AS (SELECT   RecNo, RecYear, SUM(COALESCE (Amount, 0)) AS CashEU FROM     dbo.RecSettl AS RecSettl_1 GROUP BY RecNo, RecYear, Type, CurrNo, CheckId " & _
            "HAVING   (Type = 1) AND (CurrNo = 4)), ViewDisc1 AS (SELECT   RecNo, RecYear, SUM(COALESCE (Amount, 0)) AS DiscLL FROM     dbo.RecSettl AS RecSettl_11 GROUP BY RecNo, RecYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 1)), ViewDisc2 " & _
            "AS (SELECT RecNo, RecYear, SUM(COALESCE (Amount, 0)) AS DiscUS FROM  dbo.RecSettl AS RecSettl_10 GROUP BY RecNo, RecYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 2)), ViewDisc3 " & _
            "AS (SELECT   RecNo, RecYear, SUM(COALESCE (Amount, 0)) AS DiscLS FROM     dbo.RecSettl AS RecSettl_9 GROUP BY RecNo, RecYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 3)), ViewDisc4 " & _
            "AS (SELECT   RecNo, RecYear, SUM(COALESCE (Amount, 0)) AS DiscEU FROM     dbo.RecSettl AS RecSettl_8 GROUP BY RecNo, RecYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 4)), " & _
            "ViewCheck1 AS (SELECT   RecSettl_7.RecNo, RecSettl_7.RecYear, SUM(COALESCE (RecSettl_7.Amount, 0)) AS CheqLL, dbo.Checks.CheckNo AS CheqNoLL " & _
            "FROM     dbo.RecSettl AS RecSettl_7 INNER JOIN dbo.Checks ON RecSettl_7.CheckId = dbo.Checks.CheckId GROUP BY RecSettl_7.RecNo, RecSettl_7.RecYear, RecSettl_7.Type, " & _
            "RecSettl_7.CurrNo, RecSettl_7.CheckId, dbo.Checks.CheckNo HAVING   (RecSettl_7.Type = 5) AND (RecSettl_7.CurrNo = 1)), ViewCheck2 AS (SELECT   RecSettl_6.RecNo, RecSettl_6.RecYear, SUM(COALESCE " & _
            "(RecSettl_6.Amount, 0)) AS CheqUS, Checks_3.CheckNo AS CheqNoUS FROM     dbo.RecSettl AS RecSettl_6 INNER JOIN dbo.Checks AS Checks_3 ON RecSettl_6.CheckId = Checks_3.CheckId GROUP BY RecSettl_6.RecNo, RecSettl_6.RecYear, RecSettl_6.Type, " & _
            "RecSettl_6.CurrNo, RecSettl_6.CheckId, Checks_3.CheckNo HAVING   (RecSettl_6.Type = 5) AND (RecSettl_6.CurrNo = 2)), ViewCheck3 AS (SELECT   RecSettl_5.RecNo, RecSettl_5.RecYear, SUM(COALESCE " & _
            "(RecSettl_5.Amount, 0)) AS CheqLS, Checks_2.CheckNo AS CheqNoLS FROM     dbo.RecSettl AS RecSettl_5 INNER JOIN dbo.Checks AS Checks_2 ON RecSettl_5.CheckId = Checks_2.CheckId GROUP BY RecSettl_5.RecNo, RecSettl_5.RecYear, RecSettl_5.Type, " & _
            "RecSettl_5.CurrNo, RecSettl_5.CheckId, Checks_2.CheckNo HAVING   (RecSettl_5.Type = 5) AND (RecSettl_5.CurrNo = 3)), ViewCheck4 AS (SELECT   RecSettl_4.RecNo, RecSettl_4.RecYear, SUM(COALESCE " & _
            "(RecSettl_4.Amount, 0)) AS CheqEU, Checks_1.CheckNo AS CheqNoEU FROM     dbo.RecSettl AS RecSettl_4 INNER JOIN dbo.Checks AS Checks_1 ON RecSettl_4.CheckId = Checks_1.CheckId GROUP BY RecSettl_4.RecNo, RecSettl_4.RecYear, RecSettl_4.Type, " & _
            "RecSettl_4.CurrNo, RecSettl_4.CheckId, Checks_1.CheckNo HAVING      (RecSettl_4.Type = 5) AND (RecSettl_4.CurrNo = 4)) " & _
            "SELECT dbo.RecTitle.RecDate AS Date, " & _
            "       (CASE WHEN dbo.RecTitle.OrgNo = 0 THEN '4110' + REPLACE(STR(dbo.RecTitle.ClientNo,4),' ' ,'0') ELSE '4120' + REPLACE(STR(dbo.RecTitle.OrgNo,4),' ' ,'0') END) AS ACCT_NO, " & _
            "       (CASE WHEN dbo.RecTitle.OrgNo = 0 THEN dbo.Clients.ClientName ELSE dbo.Organizations.OrgName END) AS ACCT_NAME, dbo.RecTitle.OrgNo AS ADD_NO, " & _
            "       dbo.RecTitle.RecTotal AS NETAMOUNT, dbo.RecTitle.RecCurrency AS TRANSCUR, LTRIM(STR(dbo.RecTitle.RecNo)) " & _
            "       + '/' + LTRIM(STR(dbo.RecTitle.RecYear)) AS INV_NO, 0 AS NETVAT, 'RC' AS Type, 0 AS BASEAMTN, " & _
            "       0 AS BASEAMTV, 0 AS DISCOUNT, 0 AS CASH, 0 AS ID_NO, dbo.RecTitle.RecLowRate AS Rate, " & _
            "       '' AS IN_TVA, 'A' AS TRN_TYPE, '' AS BANQUE_NO, '' AS BANQUE, '' AS CHEQUE_NO, dbo.Organizations.OrgName AS OACC_NAME, '' AS ACC_Z, '' AS ACC_JOB, " & _
            "       '' AS ACC_FRAI, 0 AS PREPAID, 0 AS LOTO, COALESCE (ViewCash1_1.CashLL, 0) AS CashLL, COALESCE (ViewDisc1_1.DiscLL, 0) AS DiscLL, " & _
            "        COALESCE (ViewCash2_1.CashUS, 0) AS CashUS, COALESCE (ViewDisc2_1.DiscUS, 0) AS DiscUS, COALESCE (ViewCash3_1.CashLS, 0) AS CashLS, " & _
            "       COALESCE (ViewDisc3_1.DiscLS, 0) AS DiscLS, COALESCE (ViewCash4_1.CashEU, 0) AS CashEU, COALESCE (ViewDisc4_1.DiscEU, 0) AS DiscEU, " & _
            "       COALESCE (ViewCheck1_1.CheqLL, 0) AS CheqLL, COALESCE (ViewCheck2_1.CheqUS, 0) AS CheqUS, COALESCE (ViewCheck3_1.CheqLS, 0) AS CheqLS, " & _
            "       COALESCE (ViewCheck4_1.CheqEU, 0) AS CheqEU, COALESCE (ViewCheck1_1.CheqNoLL, '0') AS CheqNoLL, " & _
            "        COALESCE (ViewCheck2_1.CheqNoUS, '0') AS CheqNoUS, COALESCE (ViewCheck3_1.CheqNoLS, '0') AS CheqNoLS, " & _
            "        COALESCE (ViewCheck4_1.CheqNoEU, '0') AS CheqNoEU FROM   dbo.RecTitle INNER JOIN " & _
            "       dbo.Clients ON dbo.RecTitle.ClientNo = dbo.Clients.ClientNo LEFT OUTER JOIN " & _
            "       dbo.Organizations ON dbo.RecTitle.OrgNo = dbo.Organizations.OrgNo LEFT OUTER JOIN " & _
            "       ViewCheck4 AS ViewCheck4_1 ON dbo.RecTitle.RecNo = ViewCheck4_1.RecNo AND dbo.RecTitle.RecYear = ViewCheck4_1.RecYear LEFT OUTER JOIN " & _
            "       ViewCheck3 AS ViewCheck3_1 ON dbo.RecTitle.RecNo = ViewCheck3_1.RecNo AND dbo.RecTitle.RecYear = ViewCheck3_1.RecYear LEFT OUTER JOIN " & _
            "       ViewCheck2 AS ViewCheck2_1 ON dbo.RecTitle.RecNo = ViewCheck2_1.RecNo AND dbo.RecTitle.RecYear = ViewCheck2_1.RecYear LEFT OUTER JOIN " & _
            "       ViewCheck1 AS ViewCheck1_1 ON dbo.RecTitle.RecNo = ViewCheck1_1.RecNo AND dbo.RecTitle.RecYear = ViewCheck1_1.RecYear LEFT OUTER JOIN " & _
            "       ViewDisc4 AS ViewDisc4_1 ON dbo.RecTitle.RecNo = ViewDisc4_1.RecNo AND dbo.RecTitle.RecYear = ViewDisc4_1.RecYear LEFT OUTER JOIN " & _
            "       ViewDisc3 AS ViewDisc3_1 ON dbo.RecTitle.RecNo = ViewDisc3_1.RecNo AND dbo.RecTitle.RecYear = ViewDisc3_1.RecYear LEFT OUTER JOIN " & _
            "       ViewDisc2 AS ViewDisc2_1 ON dbo.RecTitle.RecNo = ViewDisc2_1.RecNo AND dbo.RecTitle.RecYear = ViewDisc2_1.RecYear LEFT OUTER JOIN " & _
            "       ViewDisc1 AS ViewDisc1_1 ON dbo.RecTitle.RecNo = ViewDisc1_1.RecNo AND dbo.RecTitle.RecYear = ViewDisc1_1.RecYear LEFT OUTER JOIN " & _
            "       ViewCash4 AS ViewCash4_1 ON dbo.RecTitle.RecNo = ViewCash4_1.RecNo AND dbo.RecTitle.RecYear = ViewCash4_1.RecYear LEFT OUTER JOIN " & _
            "       ViewCash3 AS ViewCash3_1 ON dbo.RecTitle.RecNo = ViewCash3_1.RecNo AND dbo.RecTitle.RecYear = ViewCash3_1.RecYear LEFT OUTER JOIN " & _
            "       ViewCash2 AS ViewCash2_1 ON dbo.RecTitle.RecNo = ViewCash2_1.RecNo AND dbo.RecTitle.RecYear = ViewCash2_1.RecYear LEFT OUTER JOIN " & _
            "       ViewCash1 AS ViewCash1_1 ON dbo.RecTitle.RecNo = ViewCash1_1.RecNo AND dbo.RecTitle.RecYear = ViewCash1_1.RecYear " & _
            "WHERE  CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime) >= @Date1 AND    CAST(CONVERT(char(8), RecTitle.RecDate, 112) AS DateTime) <= @Date2 "
        .Fill(DT)
      End If
      'start payment
      '---------------------------------------------------------------------------------------------------------------------
      '---------------------------------------------------------------------------------------------------------------------
      '---------------------------------------------------------------------------------------------------------------------
      If ckBxPayments.Checked = True Then
        ' Payments tagged PA, with no client or organisation join. When SelectNo is 0 the account
        ' comes from PayCat.AccNo via CatPayNo, and that join is LEFT, so a payment without a
        ' category gets a null account. Otherwise the account is '4010' plus SelectNo padded to
        ' four digits. ACCT_NAME is the free-text PayTo.
        .SelectCommand.CommandText = "WITH ViewCash1 AS (SELECT PayNo, PayYear, SUM(COALESCE (Amount, 0)) AS CashLL FROM  dbo.PaySettl " & _
            "GROUP BY PayNo, PayYear, Type, CurrNo HAVING   (Type = 1) AND (CurrNo = 1)), ViewCash2 AS (SELECT   PayNo, PayYear, SUM(COALESCE (Amount, 0)) AS CashUS FROM     dbo.PaySettl AS PaySettl_3 " & _
            "GROUP BY PayNo, PayYear, Type, CurrNo, CheckId HAVING   (Type = 1) AND (CurrNo = 2)), ViewCash3 AS (SELECT   PayNo, PayYear, SUM(COALESCE (Amount, 0)) AS CashLS FROM     dbo.PaySettl AS PaySettl_2 " & _
            "GROUP BY PayNo, PayYear, Type, CurrNo, CheckId HAVING   (Type = 1) AND (CurrNo = 3)), ViewCash4 AS (SELECT   PayNo, PayYear, SUM(COALESCE (Amount, 0)) AS CashEU FROM     dbo.PaySettl AS PaySettl_1 " & _
            "GROUP BY PayNo, PayYear, Type, CurrNo, CheckId HAVING   (Type = 1) AND (CurrNo = 4)), ViewDisc1 AS (SELECT   PayNo, PayYear, SUM(COALESCE (Amount, 0)) AS DiscLL FROM     dbo.PaySettl AS PaySettl_11 " & _
            "GROUP BY PayNo, PayYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 1)), ViewDisc2 AS (SELECT PayNo, PayYear, SUM(COALESCE (Amount, 0)) AS DiscUS FROM  dbo.PaySettl AS PaySettl_10 " & _
            "GROUP BY PayNo, PayYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 2)), ViewDisc3 AS (SELECT   PayNo, PayYear, SUM(COALESCE (Amount, 0)) AS DiscLS FROM     dbo.PaySettl AS PaySettl_9 " & _
            "GROUP BY PayNo, PayYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 3)), ViewDisc4 AS (SELECT   PayNo, PayYear, SUM(COALESCE (Amount, 0)) AS DiscEU FROM     dbo.PaySettl AS PaySettl_8 " & _
            "GROUP BY PayNo, PayYear, Type, CurrNo HAVING   (Type = 4) AND (CurrNo = 4)), " & _
            "ViewCheck1 AS (SELECT   PaySettl_7.PayNo, PaySettl_7.PayYear, SUM(COALESCE (PaySettl_7.Amount, 0)) AS CheqLL, PaySettl_7.CheckId, dbo.Checks.CheckNo AS CheqNoLL  FROM     dbo.PaySettl AS PaySettl_7 INNER JOIN " & _
            "dbo.Checks ON PaySettl_7.CheckId = dbo.Checks.CheckId GROUP BY PaySettl_7.PayNo, PaySettl_7.PayYear, PaySettl_7.Type, PaySettl_7.CurrNo, PaySettl_7.CheckId, dbo.Checks.CheckNo " & _
            "HAVING   (PaySettl_7.Type = 5) AND (PaySettl_7.CurrNo = 1)), ViewCheck2 AS (SELECT   PaySettl_6.PayNo, PaySettl_6.PayYear, SUM(COALESCE (PaySettl_6.Amount, 0)) AS CheqUS, PaySettl_6.CheckId, Checks_3.CheckNo AS CheqNoUS " & _
            "FROM     dbo.PaySettl AS PaySettl_6 INNER JOIN dbo.Checks AS Checks_3 ON PaySettl_6.CheckId = Checks_3.CheckId GROUP BY PaySettl_6.PayNo, PaySettl_6.PayYear, PaySettl_6.Type, PaySettl_6.CurrNo, PaySettl_6.CheckId, " & _
            "Checks_3.CheckNo HAVING   (PaySettl_6.Type = 5) AND (PaySettl_6.CurrNo = 2)), ViewCheck3 AS (SELECT   PaySettl_5.PayNo, PaySettl_5.PayYear, SUM(COALESCE (PaySettl_5.Amount, 0)) AS CheqLS, PaySettl_5.CheckId, Checks_2.CheckNo AS CheqNoLS " & _
            "FROM     dbo.PaySettl AS PaySettl_5 INNER JOIN dbo.Checks AS Checks_2 ON PaySettl_5.CheckId = Checks_2.CheckId GROUP BY PaySettl_5.PayNo, PaySettl_5.PayYear, PaySettl_5.Type, PaySettl_5.CurrNo, PaySettl_5.CheckId, " & _
            "Checks_2.CheckNo HAVING   (PaySettl_5.Type = 5) AND (PaySettl_5.CurrNo = 3)), ViewCheck4 AS (SELECT   PaySettl_4.PayNo, PaySettl_4.PayYear, SUM(COALESCE (PaySettl_4.Amount, 0)) AS CheqEU, PaySettl_4.CheckId, Checks_1.CheckNo AS CheqNoEU " & _
            "FROM     dbo.PaySettl AS PaySettl_4 INNER JOIN dbo.Checks AS Checks_1 ON PaySettl_4.CheckId = Checks_1.CheckId GROUP BY PaySettl_4.PayNo, PaySettl_4.PayYear, PaySettl_4.Type, PaySettl_4.CurrNo, PaySettl_4.CheckId, " & _
            "Checks_1.CheckNo HAVING   (PaySettl_4.Type = 5) AND (PaySettl_4.CurrNo = 4)) " & _
            "SELECT dbo.PayTitle.PayDate AS Date, " & _
            "       (CASE WHEN dbo.PayTitle.SelectNo = 0 THEN dbo.PayCat.AccNo ELSE '4010' + REPLACE(STR(dbo.PayTitle.SelectNo,4),' ' ,'0') END) AS ACCT_NO, " & _
            "       dbo.PayTitle.PayTo AS ACCT_NAME, dbo.PayTitle.CatPayNo AS ADD_NO, " & _
            "       dbo.PayTitle.PayTotal AS NETAMOUNT, dbo.PayTitle.PayCurrency AS TRANSCUR, LTRIM(STR(dbo.PayTitle.PayNo)) " & _
            "       + '/' + LTRIM(STR(dbo.PayTitle.PayYear)) AS INV_NO, 0 AS NETVAT, 'PA' AS Type, 0 AS BASEAMTN, " & _
            "       0 AS BASEAMTV, 0 AS DISCOUNT, 0 AS CASH, 0 AS ID_NO, dbo.PayTitle.PayLowRate AS Rate, " & _
            "       '' AS IN_TVA, 'A' AS TRN_TYPE, ''     AS BANQUE_NO, '' AS BANQUE, '' AS CHEQUE_NO, ''  AS OACC_NAME, '' AS ACC_Z, '' AS ACC_JOB, " & _
            "       '' AS ACC_FRAI, 0 AS PREPAID, 0       AS LOTO,   COALESCE (ViewCash1_1.CashLL, 0)  AS CashLL, COALESCE (ViewDisc1_1.DiscLL, 0)  AS DiscLL, " & _
            "        COALESCE (ViewCash2_1.CashUS, 0)      AS CashUS, COALESCE (ViewDisc2_1.DiscUS, 0)  AS DiscUS, COALESCE (ViewCash3_1.CashLS, 0)  AS CashLS, " & _
            "       COALESCE (ViewDisc3_1.DiscLS, 0)      AS DiscLS, COALESCE (ViewCash4_1.CashEU, 0)  AS CashEU, COALESCE (ViewDisc4_1.DiscEU, 0)  AS DiscEU, " & _
            "       COALESCE (ViewCheck1_1.CheqLL, 0)     AS CheqLL, COALESCE (ViewCheck2_1.CheqUS, 0) AS CheqUS, COALESCE (ViewCheck3_1.CheqLS, 0) AS CheqLS, " & _
            "       COALESCE (ViewCheck4_1.CheqEU, 0)     AS CheqEU, COALESCE (ViewCheck1_1.CheqNoLL, '0') AS CheqNoLL, " & _
            "        COALESCE (ViewCheck2_1.CheqNoUS, '0') AS CheqNoUS, COALESCE (ViewCheck3_1.CheqNoLS, '0') AS CheqNoLS, " & _
            "        COALESCE (ViewCheck4_1.CheqNoEU, '0') AS CheqNoEU FROM   dbo.PayTitle LEFT OUTER JOIN " & _
            "       ViewCheck4 AS ViewCheck4_1 ON dbo.PayTitle.PayNo = ViewCheck4_1.PayNo AND dbo.PayTitle.PayYear = ViewCheck4_1.PayYear LEFT OUTER JOIN " & _
            "       ViewCheck3 AS ViewCheck3_1 ON dbo.PayTitle.PayNo = ViewCheck3_1.PayNo AND dbo.PayTitle.PayYear = ViewCheck3_1.PayYear LEFT OUTER JOIN " & _
            "       ViewCheck2 AS ViewCheck2_1 ON dbo.PayTitle.PayNo = ViewCheck2_1.PayNo AND dbo.PayTitle.PayYear = ViewCheck2_1.PayYear LEFT OUTER JOIN " & _
            "       ViewCheck1 AS ViewCheck1_1 ON dbo.PayTitle.PayNo = ViewCheck1_1.PayNo AND dbo.PayTitle.PayYear = ViewCheck1_1.PayYear LEFT OUTER JOIN " & _
            "       ViewDisc4 AS ViewDisc4_1   ON dbo.PayTitle.PayNo = ViewDisc4_1.PayNo  AND dbo.PayTitle.PayYear = ViewDisc4_1.PayYear  LEFT OUTER JOIN " & _
            "       ViewDisc3 AS ViewDisc3_1   ON dbo.PayTitle.PayNo = ViewDisc3_1.PayNo  AND dbo.PayTitle.PayYear = ViewDisc3_1.PayYear  LEFT OUTER JOIN " & _
            "       ViewDisc2 AS ViewDisc2_1   ON dbo.PayTitle.PayNo = ViewDisc2_1.PayNo  AND dbo.PayTitle.PayYear = ViewDisc2_1.PayYear  LEFT OUTER JOIN " & _
            "       ViewDisc1 AS ViewDisc1_1   ON dbo.PayTitle.PayNo = ViewDisc1_1.PayNo  AND dbo.PayTitle.PayYear = ViewDisc1_1.PayYear  LEFT OUTER JOIN " & _
            "       ViewCash4 AS ViewCash4_1   ON dbo.PayTitle.PayNo = ViewCash4_1.PayNo  AND dbo.PayTitle.PayYear = ViewCash4_1.PayYear  LEFT OUTER JOIN " & _
            "       ViewCash3 AS ViewCash3_1   ON dbo.PayTitle.PayNo = ViewCash3_1.PayNo  AND dbo.PayTitle.PayYear = ViewCash3_1.PayYear  LEFT OUTER JOIN " & _
            "       ViewCash2 AS ViewCash2_1   ON dbo.PayTitle.PayNo = ViewCash2_1.PayNo  AND dbo.PayTitle.PayYear = ViewCash2_1.PayYear  LEFT OUTER JOIN " & _
            "       ViewCash1 AS ViewCash1_1   ON dbo.PayTitle.PayNo = ViewCash1_1.PayNo  AND dbo.PayTitle.PayYear = ViewCash1_1.PayYear  LEFT OUTER JOIN " & _
            "       dbo.PayCat                 ON dbo.PayCat.CatNo   = dbo.PayTitle.CatPayNo " & _
            "WHERE  CAST(CONVERT(char(8), PayTitle.PayDate, 112) AS DateTime) >= @Date1 AND    CAST(CONVERT(char(8), PayTitle.PayDate, 112) AS DateTime) <= @Date2 "
        .Fill(DT)
      End If
    End With
    ' Minimum and Value start at 1 and Maximum is at least 1, so an empty DT still gives a valid
    ' range. With 10 rows the bar runs from 1 to 10, and the tenth PerformStep is clamped at the
    ' maximum.
    PrgsBar.Minimum = 1
    PrgsBar.Maximum = Math.Max(DT.Rows.Count, 1)
    PrgsBar.Value = 1
    PrgsBar.Step = 1
    PrgsBar.Visible = True
    With FxCmd
      .Connection = FxConn
      ' Emptying EXPMV001 first makes each export replace the file's previous rows instead of
      ' adding to them.
      .CommandText = "DELETE FROM EXPMV001 "
    End With
    ' Closing an already closed connection does nothing, so this pair always leaves FxConn freshly
    ' opened, whatever state the CREATE step left it in.
    FxConn.Close()
    FxConn.Open()
    Try
      FxCmd.ExecuteNonQuery()
    Catch myException As OdbcException
      MsgBox(myException.Message)
    End Try
    ' Reopened once so that every insert in the loop below runs on the same open connection; it is
    ' closed again only after the last row.
    FxConn.Close()
    FxConn.Open()
    btnExport.Enabled = False
    btnViewExported.Enabled = False
    Button1.Enabled = False
    For r As Integer = 0 To DT.Rows.Count - 1 '----------------- number of rows in VaioDB
      With FxCmd
        .Connection = FxConn
        ' ODBC binds ? markers by position, not by parameter name, so the order in which the
        ' parameters are added below must follow this column list. DATE is wrapped in backquotes
        ' because it is also a keyword for the driver.
        .CommandText = "INSERT INTO EXPMV001 (`DATE`, ACCT_NO, ACCT_NAME, ADD_NO, NETAMOUNT, TRANSCUR, INV_NO, NETVAT, TYPE, " & _
                       "BASEAMTN, BASEAMTV, DISCOUNT, CASH, ID_NO,  RATE, IN_TVA, TRN_TYPE, BANQUE_NO, BANQUE, CHEQUE_NO, " & _
                       "OACC_NAME, ACC_Z, ACC_JOB, ACC_FRAI, PREPAID, LOTO, CASHLL, DISCLL,  CASHUS, DISCUS, CASHLS, " & _
                       "DISCLS, CASHEU, DISCEU, CHEQLL, CHEQUS, CHEQLS, CHEQEU, CHEQ )" & _
                       "VALUES     (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
                       "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
                       "?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " & _
                       "?, ?, ?, ?, ?, ?, ?, ?, ?) "
        ' The same command object is reused for every row, so its parameter list has to be cleared
        ' before each row's values are added.
        With .Parameters
          .Clear()
          ' Every value goes through ToString, so a DBNull becomes an empty string and the date
          ' becomes text in the current culture's format, which the driver converts into the DATE
          ' column.
          .AddWithValue("@DATE", DT.Rows(r).Item("DATE").ToString)
          '-------------------------------------------------------------
          .AddWithValue("@ACCT_NO", DT.Rows(r).Item("ACCT_NO").ToString)
          .AddWithValue("@ACCT_NAME", DT.Rows(r).Item("ACCT_NAME").ToString)
          .AddWithValue("@ADD_NO", DT.Rows(r).Item("ADD_NO").ToString)
          '-------------------------------------------------------------
          .AddWithValue("@NETAMOUNT", DT.Rows(r).Item("NETAMOUNT").ToString)
          .AddWithValue("@TRANSCUR", DT.Rows(r).Item("TRANSCUR").ToString)
          .AddWithValue("@INV_NO", DT.Rows(r).Item("INV_NO").ToString)
          .AddWithValue("@NETVAT", DT.Rows(r).Item("NETVAT").ToString)
          .AddWithValue("@TYPE", DT.Rows(r).Item("Type").ToString)
          .AddWithValue("@BASEAMTN", DT.Rows(r).Item("BASEAMTN").ToString)
          .AddWithValue("@BASEAMTV", DT.Rows(r).Item("BASEAMTV").ToString)
          .AddWithValue("@DISCOUNT", DT.Rows(r).Item("DISCOUNT").ToString)
          .AddWithValue("@CASH", DT.Rows(r).Item("CASH").ToString)
          .AddWithValue("@ID_NO", DT.Rows(r).Item("ID_NO").ToString)
          ' Every row gets the constant 1507.5, whatever the row's own Rate value in DT.
          .AddWithValue("@RATE", 1507.5)
          .AddWithValue("@IN_TVA", DT.Rows(r).Item("IN_TVA").ToString)
          .AddWithValue("@TRN_TYPE", DT.Rows(r).Item("TRN_TYPE").ToString)
          .AddWithValue("@BANQUE_NO", DT.Rows(r).Item("BANQUE_NO").ToString)
          .AddWithValue("@BANQUE", DT.Rows(r).Item("BANQUE").ToString)
          .AddWithValue("@CHEQUE_NO", DT.Rows(r).Item("CHEQUE_NO").ToString)
          .AddWithValue("@OACC_NAME", DT.Rows(r).Item("OACC_NAME").ToString)
          .AddWithValue("@ACC_Z", DT.Rows(r).Item("ACC_Z").ToString)
          .AddWithValue("@ACC_JOB", DT.Rows(r).Item("ACC_JOB").ToString)
          .AddWithValue("@ACC_FRAI", DT.Rows(r).Item("ACC_FRAI").ToString)
          .AddWithValue("@PREPAID", DT.Rows(r).Item("PREPAID").ToString)
          .AddWithValue("@LOTO", DT.Rows(r).Item("LOTO").ToString)
          '--------------------------------------------------------------
          .AddWithValue("@CASHLL", DT.Rows(r).Item("CASHLL").ToString)
          .AddWithValue("@DISCLL", DT.Rows(r).Item("DISCLL").ToString)
          .AddWithValue("@CASHUS", DT.Rows(r).Item("CASHUS").ToString)
          .AddWithValue("@DISCUS", DT.Rows(r).Item("DISCUS").ToString)
          .AddWithValue("@CASHLS", DT.Rows(r).Item("CASHLS").ToString)
          .AddWithValue("@DISCLS", DT.Rows(r).Item("DISCLS").ToString)
          .AddWithValue("@CASHEU", DT.Rows(r).Item("CASHEU").ToString)
          .AddWithValue("@DISCEU", DT.Rows(r).Item("DISCEU").ToString)
          .AddWithValue("@CHEQLL", DT.Rows(r).Item("CHEQLL").ToString)
          .AddWithValue("@CHEQUS", DT.Rows(r).Item("CHEQUS").ToString)
          .AddWithValue("@CHEQLS", DT.Rows(r).Item("CHEQLS").ToString)
          .AddWithValue("@CHEQEU", DT.Rows(r).Item("CHEQEU").ToString)
          ' CHEQ is written as 0 for every row.
          .AddWithValue("@CHEQ", 0)
          .AddWithValue("@CHEQNOLL", DT.Rows(r).Item("CHEQNOLL").ToString)
          .AddWithValue("@CHEQNOUS", DT.Rows(r).Item("CHEQNOUS").ToString)
          .AddWithValue("@CHEQNOLS", DT.Rows(r).Item("CHEQNOLS").ToString)
          .AddWithValue("@CHEQNOEU", DT.Rows(r).Item("CHEQNOEU").ToString)
        End With
        ' A failed insert shows the zero-based row index and the driver's message, then the loop
        ' moves on. PerformStep runs only after a successful insert, so each failed row leaves the
        ' bar one step short.
        Dim myException1 As OdbcException
        Try
          .ExecuteNonQuery()
          PrgsBar.PerformStep()
        Catch myException1
          MsgBox("Row " & CStr(r) & " : " & myException1.Message)
        End Try
      End With
      ' DoEvents lets the progress bar repaint during a long export. The buttons that use FxConn
      ' or DT are disabled until the loop ends, so their handlers cannot run meanwhile.
      Application.DoEvents()
    Next
    ' The buttons are re-enabled only after the loop has finished and the connection is closed.
    FxConn.Close()
    btnExport.Enabled = True
    btnViewExported.Enabled = True
    Button1.Enabled = True
    PrgsBar.Visible = False
    ' Rereads the file so the grid and the label reflect what was actually written rather than
    ' what DT held.
    ViewExported()
    MsgBox("Finish")
  End Sub
  ''' <summary>
  ''' Reads the whole EXPMV001 table back into DT2 and shows it. The label's "found" count comes
  ''' from DT, so before any export in this session it reports 0 found.
  ''' </summary>
  Private Sub ViewExported()
    If RbtnDBF.Checked = True Then
      FxConn.ConnectionString = "Dsn=dBASE Files;dbq=C:\SoftoACC\Import\;defaultdir=C:\SoftoACC\Import\;driverid=21;fil=dBase III;maxbuffersize=2048;pagetimeout=5"
    ElseIf RbtnExcel.Checked = True Then
      FxConn.ConnectionString = "Dsn=Excel Files;dbq=C:\SoftoACC\Import\EXPMV001.xls;defaultdir=C:\SoftoACC\Import;driverid=1046;maxbuffersize=2048;pagetimeout=5"
    End If

    ' Only rows are removed; the columns from any earlier fill of DT2 remain.
    DT2.Clear()
    With DA2
      .SelectCommand = New OdbcCommand
      With .SelectCommand
        .Connection = FxConn
        .CommandText = "SELECT * FROM EXPMV001 "
      End With
      Try
        ' The adapter opens and closes FxConn itself when it is closed. Any failure, such as a
        ' missing file, shows its message and leaves DT2 without rows.
        .Fill(DT2)
      Catch myException As Exception
        MsgBox(myException.Message)
      End Try
    End With
    DataGridView1.DataSource = DT2
    ' For example, 120 gathered rows with two failed inserts reads "120 Was Found and 118 Records
    ' Exported".
    lblRecord.Text = CStr(DT.Rows.Count) & " Was Found and " & CStr(DT2.Rows.Count) & " Records Exported"
  End Sub

  ''' <summary>
  ''' Clears the label so no count is shown until an export or a view has run.
  ''' </summary>
  Private Sub ExportAcc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    lblRecord.Text = ""

  End Sub
  Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Shows the file's current contents without exporting first, using whichever format radio button
  ''' is checked.
  ''' </summary>
  Private Sub btnViewExported_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewExported.Click
    ViewExported()
  End Sub
  ''' <summary>
  ''' Posts into the database named in txtDB, only when Sales is ticked. It runs three batches in
  ''' order on objConn, opening and closing the connection around each one; a failed batch shows its
  ''' message, and the later batches still run.
  ''' </summary>
  Private Sub btnExpSynapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpSynapse.Click
    ' The name is bracketed with any ] doubled, so the text Acc]X becomes [Acc]]X].dbo and cannot
    ' close the identifier early.
    OtherDb = "[" & txtDB.Text.Replace("]", "]]") & "].dbo"
    If ckBxSales.Checked = True Then
      Dim MyCommand As New SqlCommand
      With MyCommand
        .Connection = objConn
        ' Ten minutes; the command object is reused for all three batches, so the timeout and both
        ' date parameters apply to each of them.
        .CommandTimeout = 600
        .Parameters.Clear()
        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
        ' Builds one journal header per source record, coded 'SA', 'RC', 'PU', 'RT' or 'PA' plus
        ' number/year; COALESCE takes the first side of each join that is present. Only codes not
        ' yet found in TRN_GNLJNL and dated inside the range are inserted, so running again adds
        ' nothing twice. New numbers continue from the table's current maximum in date, year and
        ' number order: with a maximum of 500 and three new rows they get 501, 502 and 503.
        ' ACC_PERIOD is the month without padding, so March gives '3'.
        .CommandText = " WITH ViewSaRC AS " & _
                       "        (SELECT  COALESCE('SA ' + LTRIM(STR(B.BillNo)) + '/' + LTRIM(STR(B.BillYear)), 'RC ' + LTRIM(STR(R.RecNo)) + '/' + LTRIM(STR(R.RecYear)))AS InvNoYear, " & _
                       "                COALESCE(B.ClientNo, R.ClientNo) AS ClientNo, " & _
                       "                COALESCE(COALESCE(B.ClientName, CL1.ClientName), CL2.ClientName) AS CliName, " & _
                       "                COALESCE(B.BillDate, R.RecDate) AS Date, " & _
                       "                COALESCE(B.BillTotalTtc, R.RecTotal) AS Total, " & _
                       "                COALESCE('Sale ' + B.BillRef, 'Receipt ' + R.RecRef) AS Reference, " & _
                       "                COALESCE(B.BillNo, R.RecNo) AS InvNo, COALESCE(B.BillYear, R.RecYear) AS InvYear " & _
                       "         FROM    Clients AS CL1 INNER JOIN BillTitle AS B ON Cl1.ClientNo = B.ClientNo  " & _
                       "                FULL OUTER JOIN                 Clients AS CL2 INNER JOIN RecTitle  AS R ON CL2.ClientNo = R.ClientNo                 ON B.BillYear = 1) " & _
                       ", ViewPuRt AS " & _
                       "        (SELECT  COALESCE('PU ' + LTRIM(STR(PU.ComNo)) + '/' + LTRIM(STR(PU.ComYear)), 'RT ' + LTRIM(STR(RT.RetNo)) + '/' + LTRIM(STR(RT.RetYear))) AS InvNoYear, " & _
                       "                COALESCE(PU.SupNo, RT.SupNo) AS SupNo, COALESCE(S1.SupName, S2.SupName) AS SupName, " & _
                       "                COALESCE('Purchase ' + PU.ComRef, 'Return ' + RT.RetRef) AS Reference, " & _
                       "                COALESCE(PU.ComDate, RT.RetDate) AS Date, COALESCE(PU.ComTotalTtc, RT.RetTotalTtc) AS Total, " & _
                       "                COALESCE(PU.ComNo, RT.RetNo) AS InvNo, COALESCE(PU.ComYear, RT.RetYear) AS InvYear " & _
                       "         FROM    Suppliers AS S1 INNER JOIN ComTitle AS PU ON S1.SupNo = PU.SupNo " & _
                       "                FULL OUTER JOIN                 Suppliers AS S2 INNER JOIN RetTitle AS RT ON S2.SupNo = RT.SupNo          ON PU.ComYear = 1), " & _
                       "ViewPay AS " & _
                       "        (SELECT  'PA ' + LTRIM(STR(PayNo)) + '/' + LTRIM(STR(PayYear)) AS InvNoYear, SelectType, SelectNo, " & _
                       "                PayTo, PayDate AS Date, PayTotal AS Total, 'Payment ' + PayRef AS Reference, " & _
                       "                PayNo AS InvNo, PayYear AS InvYear         FROM    PayTitle), " & _
                       "ViewAll AS " & _
                       "        (SELECT  COALESCE(COALESCE(SR.InvNoYear, PR.InvNoYear), PA.InvNoYear) AS InvNoYear, " & _
                       "                COALESCE(COALESCE(SR.Date, PR.Date), PA.Date) AS Date, " & _
                       "                COALESCE(COALESCE(SR.ClientNo, PR.SupNo), PA.SelectNo) AS CliSupNo, " & _
                       "                COALESCE(COALESCE(SR.CliName, PR.SupName), PA.PayTo) AS CliSupName, " & _
                       "                COALESCE(COALESCE(SR.Total, PR.Total), PA.Total) AS Total, " & _
                       "                COALESCE(COALESCE(SR.Reference, PR.Reference), PA.Reference) AS Reference, " & _
                       "                COALESCE(COALESCE(SR.InvNo, PR.InvNo), PA.InvNo) AS InvNo, " & _
                       "                COALESCE(COALESCE(SR.InvYear, PR.InvYear), PA.InvYear) AS InvYear " & _
                       "         FROM    ViewSaRc AS SR FULL OUTER JOIN ViewPuRt AS PR ON SR.InvYear = 1 FULL OUTER JOIN ViewPay AS PA ON SR.InvYear = 1) " & _
                       "                                                                                                                                 " & _
                       "INSERT INTO " & OtherDb & ".TRN_GNLJNL (GNLJNLNO, JNL_CODE, JNL_DESC, JNL_DATE, JNL_AMT, " & _
                       "                       ACC_YEAR, ACC_PERIOD, CURR_CODE, CURR_RATE) " & _
                       "                                                                                                                                          " & _
                       "SELECT (SELECT COALESCE(MAX(GNLJNLNO),0) FROM " & OtherDb & ".TRN_GNLJNL)+ ROW_NUMBER() OVER (ORDER BY ViewAll.Date, ViewALl.InvYear, ViewALl.InvNo) AS AutoNbr, " & _
                       "       ViewAll.InvNoYear AS JNL_CODE, ViewAll.Reference AS JNL_DESC, ViewAll.Date AS JNL_DATE, ViewAll.Total AS JNL_AMT, LTRIM(STR(YEAR(Date))) AS ACC_Year, " & _
                       "       LTRIM(STR(MONTH(Date))) AS ACC_PERIOD, 'SR' AS CURR_CODE, 1 AS CURR_RATE FROM   ViewALL LEFT OUTER JOIN " & OtherDb & ".TRN_GNLJNL AS G ON ViewAll.InvNoYear = G.JNL_CODE " & _
                       "WHERE  G.JNL_CODE Is NULL AND    CAST(CONVERT(char(8), ViewAll.Date, 112) AS DateTime) >= @Date1 AND    CAST(CONVERT(char(8), ViewAll.Date, 112) AS DateTime) <= @Date2 " & _
                       "ORDER BY ViewAll.Date, ViewALl.InvYear, ViewALl.InvNo "
        ' ExecuteNonQuery, unlike the adapter's Fill, needs an open connection, hence the explicit
        ' Open and Close around each batch.
        objConn.Open()
        Try
          .ExecuteNonQuery()
          MsgBox("Done 1")
        Catch ex As SqlException
          MsgBox(ex.Message)
        End Try
        objConn.Close()
        ' Writes detail lines for sales. Settlement rows of Type 1 and Type 4 keep their own
        ' amounts under 5300001 and 7090001. A bill row paired with no settlement row (S.Type
        ' null) gets its total negated under 7011001, or under 7011002 when the total is negative:
        ' a total of 200 becomes -200, and -50 becomes 50. Bills with Credit = 1 add a 4110001
        ' line for the full total. AccOrder 1, 2 and 3 sets the order of the lines inside each
        ' bill.
        .CommandText = " WITH ViewSa1 AS " & _
                       "   (SELECT COALESCE (B.BillNo, S.BillNo) AS BillNo, COALESCE (B.BillYear, S.BillYear) AS BillYear, " & _
                       "           (CASE WHEN S.Type = 1 THEN 5300001 WHEN S.Type = 4 THEN 7090001 WHEN S.Type IS NULL THEN CASE WHEN BillTotalTtc < 0 THEN 7011002 ELSE 7011001 END END) AS ACC_CODE, " & _
                       "           (CASE WHEN S.Type = 1 THEN 'Saydaliah Cash' WHEN S.Type = 4 THEN 'Saydaliah Sales Discount' WHEN S.Type IS NULL THEN CASE WHEN BillTotalTtc < 0 THEN 'Saydaliah Sales Return' ELSE 'Saydaliah Sales' END END) AS ACC_MEMO, " & _
                       "           (CASE WHEN S.Type IS NULL THEN COALESCE(COALESCE(S.Amount, B.BillTotalTtc),0) * (-1) ELSE COALESCE(COALESCE(S.Amount, B.BillTotalTtc),0) END) AS Amount, " & _
                       "           (CASE WHEN S.Type = 1 THEN 1 WHEN S.Type = 4 THEN 2 WHEN S.Type IS NULL THEN 3 END) AS AccOrder, B.BillTotalTtc, " & _
                       "           B.BillDate AS Date, S.Type" & _
                       "   FROM    BillTitle AS B FULL OUTER JOIN BillSettl AS S" & _
                       "   ON      B.BillYear  = 1" & _
                       "   AND     B.BillYear = S.BillYear" & _
                       "   AND     B.BillNo   = S.BillNo" & _
                       "   WHERE   (S.Type = 1) OR (S.Type = 4) OR (S.Type IS NULL)), " & _
                       "ViewSa2 AS" & _
                       "   (SELECT BillNo, BillYear, ClientNo, 4110001 AS ACC_CODE, 'Saydaliah Client' AS ACC_MEMO, BillTotalTtc AS ACC_AMT " & _
                       "    FROM    BillTitle WHERE Credit = 1), " & _
                       "ViewSA AS" & _
                       "   (SELECT COALESCE(a.BillNo, b.BillNo) AS InvNo," & _
                       "           COALESCE(a.BillYear, b.BillYear) AS InvYear," & _
                       "           COALESCE(a.ACC_CODE, b.ACC_CODE) AS ACC_CODE, " & _
                       "           COALESCE(a.ACC_MEMO, b.ACC_MEMO) AS ACC_MEMO," & _
                       "           COALESCE(a.Amount, b.ACC_AMT) AS ACC_AMT," & _
                       "           a.Date, a.AccOrder " & _
                       "    FROM   ViewSa1 AS a FULL OUTER JOIN" & _
                       "           ViewSa2 AS b ON a.BillYear = 1 AND a.BillNo = b.BillNo AND a.BillYear = b.BillYear) " & _
                       "INSERT INTO " & OtherDb & ".TRN_GNLJNLD (GNLJNLDNO, GNLJNLNO, ACC_CODE, ACC_MEMO, ACC_AMT) " & _
                       "SELECT (SELECT COALESCE(MAX(GNLJNLDNO),0) FROM " & OtherDb & ".TRN_GNLJNLD)+ ROW_NUMBER() OVER (ORDER BY ViewSA.InvYear, ViewSA.InvNo, AccOrder) AS GNLJNLDNO, GL.GNLJNLNO, " & _
                       "        ViewSA.ACC_CODE, ViewSA.ACC_MEMO, ViewSA.ACC_AMT " & _
                       "FROM    ViewSA INNER JOIN " & OtherDb & ".TRN_GNLJNL AS GL ON 'SA ' + LTRIM(STR(ViewSA.InvNo)) + '/' + LTRIM(STR(ViewSA.InvYear)) = GL.JNL_CODE " & _
                       "        LEFT OUTER JOIN " & OtherDb & ".TRN_GNLJNLD AS GD ON GL.GNLJNLNO = GD.GNLJNLNO " & _
                       "WHERE  GD.GNLJNLNO IS NULL AND    CAST(CONVERT(char(8), ViewSA.Date, 112) AS DateTime) >= @Date1 AND    CAST(CONVERT(char(8), ViewSA.Date, 112) AS DateTime) <= @Date2 " & _
                       "ORDER BY ViewSA.InvYear, ViewSA.InvNo, AccOrder"
        ' Lines attach to headers by rebuilding the code 'SA number/year', so this batch relies on
        ' the first batch having created those headers. A header that already has any line is
        ' skipped, which stops a rerun from duplicating lines.
        objConn.Open()
        Try
          .ExecuteNonQuery()
          MsgBox("Done 2")
        Catch ex As SqlException
          MsgBox(ex.Message)
        End Try
        objConn.Close()
        ' Sets the MST_KEY counters for GNLJNLNO and GNLJNLDNO to the highest numbers now stored
        ' in the two tables, so they match the rows the two batches above inserted. Both updates
        ' are sent as a single batch.
        .CommandText = "UPDATE " & OtherDb & ".MST_KEY SET KEYNO = " & _
                       "(SELECT COALESCE(MAX(GNLJNLNO),0)  AS AutoNbr FROM " & OtherDb & ".TRN_GNLJNL) " & _
                       " WHERE KEY_CODE = 'GNLJNLNO'; " & _
                       "UPDATE " & OtherDb & ".MST_KEY SET KEYNO = " & _
                       "(SELECT COALESCE(MAX(GNLJNLDNO),0) AS AutoNbr FROM " & OtherDb & ".TRN_GNLJNLD) " & _
                       "WHERE KEY_CODE = 'GNLJNLDNO'; "
        objConn.Open()
        Try
          .ExecuteNonQuery()
          MsgBox("Done 3")
        Catch ex As SqlException
          MsgBox(ex.Message)
        End Try
        objConn.Close()
      End With
      '--------------------------------------------------------------------------------------------------

    End If
  End Sub

  ''' <summary>
  ''' Shows the sales detail lines the second posting batch would build, without inserting anything.
  ''' It reuses the form-level DA with a fresh command, so the export's adapter state is replaced.
  ''' OtherDb holds its initial value until btnExpSynapse_Click has run.
  ''' </summary>
  Private Sub btnViewExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewExp.Click
    DT2.Clear()
    With DA
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
        .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
        ' GNLJNLNO comes from a LEFT join to the header table on the same 'SA number/year' code,
        ' so it is null for any bill that has no header yet. The GNLJNLDNO values count on from
        ' the current maximum across every preview row.
        .CommandText = " WITH ViewSa1 AS " & _
                       "   (SELECT COALESCE (B.BillNo, S.BillNo) AS BillNo, COALESCE (B.BillYear, S.BillYear) AS BillYear, " & _
                       "           (CASE WHEN S.Type = 1 THEN 5300001 WHEN S.Type = 4 THEN 7090001 WHEN S.Type IS NULL THEN CASE WHEN BillTotalTtc < 0 THEN 7011002 ELSE 7011001 END END) AS ACC_CODE, " & _
                       "           (CASE WHEN S.Type = 1 THEN 'Saydaliah Cash' WHEN S.Type = 4 THEN 'Saydaliah Sales Discount' WHEN S.Type IS NULL THEN CASE WHEN BillTotalTtc < 0 THEN 'Saydaliah Sales Return' ELSE 'Saydaliah Sales' END END) AS ACC_MEMO, " & _
                       "           (CASE WHEN S.Type IS NULL THEN COALESCE(COALESCE(S.Amount, B.BillTotalTtc),0) * (-1) ELSE COALESCE(COALESCE(S.Amount, B.BillTotalTtc),0) END) AS Amount, " & _
                       "           (CASE WHEN S.Type = 1 THEN 1 WHEN S.Type = 4 THEN 2 WHEN S.Type IS NULL THEN 3 END) AS AccOrder, B.BillTotalTtc, " & _
                       "           B.BillDate, S.Type" & _
                       "   FROM    BillTitle AS B FULL OUTER JOIN BillSettl AS S" & _
                       "   ON      B.BillYear  = 1" & _
                       "   AND     B.BillYear = S.BillYear" & _
                       "   AND     B.BillNo   = S.BillNo" & _
                       "   WHERE   (S.Type = 1) OR (S.Type = 4) OR (S.Type IS NULL)), " & _
                       "ViewSa2 AS" & _
                       "   (SELECT BillNo, BillYear, ClientNo, 4110001 AS ACC_CODE, 'Saydaliah Client' AS ACC_MEMO, BillTotalTtc AS ACC_AMT " & _
                       "    FROM    BillTitle WHERE Credit = 1), " & _
                       "ViewSA AS" & _
                       "   (SELECT COALESCE(a.BillNo, b.BillNo) AS InvNo," & _
                       "           COALESCE(a.BillYear, b.BillYear) AS InvYear," & _
                       "           COALESCE(a.ACC_CODE, b.ACC_CODE) AS ACC_CODE, " & _
                       "           COALESCE(a.ACC_MEMO, b.ACC_MEMO) AS ACC_MEMO," & _
                       "           COALESCE(a.Amount, b.ACC_AMT) AS ACC_AMT," & _
                       "           a.AccOrder " & _
                       "    FROM   ViewSa1 AS a FULL OUTER JOIN" & _
                       "           ViewSa2 AS b ON a.BillYear = 1 AND a.BillNo = b.BillNo AND a.BillYear = b.BillYear) " & _
                       "SELECT (SELECT COALESCE(MAX(GNLJNLDNO),0) FROM " & OtherDb & ".TRN_GNLJNLD)+ ROW_NUMBER() OVER (ORDER BY ViewSA.InvYear, ViewSA.InvNo, AccOrder) AS GNLJNLDNO, GNLJNLNO, " & _
                       "        ViewSA.ACC_CODE, ViewSA.ACC_MEMO, ViewSA.ACC_AMT" & _
                       " FROM    ViewSA " & _
                       "        LEFT OUTER JOIN BillTitle AS B ON ViewSA.InvNo = B.BillNo AND B.BillYear = ViewSA.InvYear " & _
                       "        LEFT OUTER JOIN  " & OtherDb & ".TRN_GNLJNL ON 'SA ' + LTRIM(STR(ViewSA.InvNo)) + '/' + LTRIM(STR(ViewSA.InvYear)) = JNL_CODE" & _
                       " ORDER BY ViewSA.InvYear, ViewSA.InvNo, AccOrder"
      End With
      Try
        .Fill(DT2)
      Catch myException As Exception
        MsgBox(myException.Message)
      End Try
    End With
    ' The preview goes to grd, not to DataGridView1 where ViewExported shows the file's contents.
    grd.DataSource = DT2
  End Sub

  ''' <summary>
  ''' This writes a row-count snapshot of every table in the database typed in txtDB into the table
  ''' named by StrCountTable. When StrCountTable is RowsCount2, it then lists the tables whose counts
  ''' differ from RowsCount1, so Before has to run first.
  ''' </summary>
  Private Sub SelectCountAllTables()
    ' The local DA, DT and DT2 declared next hide the form fields of the same names, so taking a
    ' snapshot leaves the export's data and the grids' other tables untouched.
    StrDB = txtDB.Text
    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable
    Dim DT2 As New DataTable
    With DA
      .SelectCommand = New SqlCommand
      .SelectCommand.Connection = objConn
      ' Each batch begins with USE because the connection is closed between batches and a pooled
      ' connection is reset to its default database. StrCountTable is inserted unquoted, so it must
      ' stay one of the two fixed names set by btnBefore and btnAfter. The snapshot tables are left
      ' out of the list so they do not count themselves.
      .SelectCommand.CommandText = "USE [" & StrDB.Replace("]", "]]") & "] IF EXISTS (SELECT Name FROM sys.tables WHERE Name = '" & _
                                    StrCountTable & "') BEGIN  DELETE FROM " & StrCountTable & _
                                    "; END ELSE BEGIN  CREATE TABLE " & StrCountTable & " (TableName VARCHAR(50) NOT NULL, " & _
                                    "TableId BIGINT NOT NULL, RowsNbr INT NOT NULL); END " & _
                                    "SELECT Name FROM sys.tables WHERE Name NOT IN ('RowsCount1','RowsCount2') "
      Try
        DT.Clear()
        ' One Fill runs the whole batch: it empties or creates the snapshot table, then returns
        ' the table names. If the batch fails, DT stays empty and the counting loop below does
        ' nothing.
        .Fill(DT)
      Catch ex As SqlException
        MsgBox(ex.Message)
      End Try
    End With
    ''''''--------------- Continue select counts for every table and insert into RowCounts
    objConn.Open()
    For r As Integer = 0 To DT.Rows.Count - 1
      Dim MyCommand As New SqlCommand
      ' The name is escaped both ways it is used: ] is doubled inside the brackets of COUNT(*),
      ' and ' is doubled inside the string literal, so a name such as Old]Tbl becomes [Old]]Tbl].
      Dim TblName As String = DT.Rows(r).Item(0).ToString
      With MyCommand
        .Connection = objConn
        ' Each insert stores the table's name, its object_id and its row count taken at that
        ' moment; the object_id is what the later comparison joins on.
        .CommandText = "USE [" & StrDB.Replace("]", "]]") & "] " & _
                       "INSERT INTO " & StrCountTable & " (TableName, TableId, RowsNbr) " & _
                        "SELECT Name, object_id, " & _
                       "(SELECT COUNT(*) AS C FROM [" & TblName.Replace("]", "]]") & "]) AS RowsNbr " & _
                       "FROM sys.tables " & _
                       "WHERE Name = '" & TblName.Replace("'", "''") & "' "
        Try
          .ExecuteNonQuery()
        Catch ex As SqlException
          MsgBox(ex.Message)
        End Try
      End With
    Next
    objConn.Close()
    ' The comparison runs only after the second snapshot. Matching on TableId means a renamed
    ' table still pairs with its earlier count, while tables created or dropped between the
    ' snapshots drop out of the inner join. A table going from 40 rows to 43 is listed with Rows
    ' equal to 3.
    If StrCountTable = "RowsCount2" Then
      With DA
        .SelectCommand = New SqlCommand
        .SelectCommand.Connection = objConn
        .SelectCommand.CommandText = "USE [" & StrDB.Replace("]", "]]") & "] " & _
                                     "SELECT a.TableName, a.RowsNbr AS Before, b.RowsNbr AS After, " & _
                                     "(b.RowsNbr - a.RowsNbr) AS Rows " & _
                                     "FROM RowsCount1 AS a INNER JOIN RowsCount2 AS b ON a.TableId = b.TableId " & _
                                     "WHERE a.RowsNbr <> b.RowsNbr "
        DT2.Clear()
        Try
          .Fill(DT2)
          grd.DataSource = DT2
        Catch ex As SqlException
          MsgBox(ex.Message)
        End Try
      End With
    End If
    ' Shown even when some of the batches above failed and already reported their own messages.
    MsgBox("Done")
  End Sub

  ''' <summary>
  ''' Reads the Stock table of a SQL Server database through the .accdb ODBC driver, using the
  ''' bracketed ODBC connect string in the FROM clause as a linked source, and shows the rows in
  ''' grd. It leaves FxConn pointed at the .accdb file until another caller sets its connection
  ''' string again.
  ''' </summary>
  Private Sub ImportKSAStock()
    FxConn.ConnectionString = "Dsn=MS Access Database;dbq=C:\Data\Access\Data.accdb;defaultdir=C:\Data\Access;driverid=25;fil=MS Access;maxbuffersize=2048;pagetimeout=5;uid=admin"
    Dim DA2 As New OdbcDataAdapter
    Dim DT2 As New DataTable

    DT2.Clear()
    With DA2
      .SelectCommand = New OdbcCommand
      With .SelectCommand
        .Connection = FxConn
        .CommandText = "SELECT * FROM [ODBC;Driver=SQL Server;Server=dbserver.example\SQLEXPRESS;Database=Alvetra;Trusted_Connection=yes].Stock "
      End With
      Try
        DT2.Clear()
        .Fill(DT2)
      Catch myException As Exception
        MsgBox(myException.Message)
      End Try
      grd.DataSource = DT2
    End With
  End Sub

  ''' <summary>
  ''' Disabled during an export, because the stock read reassigns FxConn while the insert loop is
  ''' still using it.
  ''' </summary>
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    ImportKSAStock()
  End Sub

  ''' <summary>
  ''' Takes the first snapshot, which the After comparison reads as its Before counts.
  ''' </summary>
  Private Sub btnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBefore.Click
    StrCountTable = "RowsCount1"
    SelectCountAllTables()
  End Sub

  ''' <summary>
  ''' Takes the second snapshot and then shows the tables whose row counts differ from the first.
  ''' </summary>
  Private Sub btnAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAfter.Click
    StrCountTable = "RowsCount2"
    SelectCountAllTables()
  End Sub

  ''' <summary>
  ''' Writes up to ten suppliers whose names start with A, in name order, to a comma-separated
  ''' import file. If the query fails, DT stays empty and the file gets only its header line.
  ''' </summary>
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable
    With DA
      .SelectCommand = New SqlCommand
      With .SelectCommand
        .Connection = objConn
        .CommandText = "SELECT Top(10) SupName, SupNo FROM Suppliers WHERE SupName LIKE 'A%' ORDER BY SupName"
      End With
      Try
        .Fill(DT)
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
    End With
    Dim FileExists As Boolean
    ' The old file is deleted first because every write below appends, so leftover lines from an
    ' earlier run would otherwise stay in the file.
    FileExists = My.Computer.FileSystem.FileExists("C:\QuickBooks\Import\Vendors.iif")
    If FileExists = True Then
      My.Computer.FileSystem.DeleteFile("C:\QuickBooks\Import\Vendors.iif")
    End If
    ' The header line starts with !VEND and names every field position that the data lines fill
    ' in.
    My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Vendors.iif", _
                                        "!VEND,NAME,REFNUM,TIMESTAMP,PRINTAS,ADDR1,ADDR2,ADDR3,ADDR4,ADDR5," & _
                                        "VTYPE,CONT1,CONT2,PHONE1,PHONE2,FAXNUM,EMAIL,NOTE,TAXID,LIMIT," & _
                                        "TERMS,NOTEPAD,SALUTATION,COMPANYNAME,FIRSTNAME,MIDINIT,LASTNAME," & _
                                        "CUSTFLD1,CUSTFLD2,CUSTFLD3,CUSTFLD4,CUSTFLD5,CUSTFLD6,CUSTFLD7," & _
                                        "CUSTFLD8,CUSTFLD9,CUSTFLD10,CUSTFLD11,CUSTFLD12,CUSTFLD13,CUSTFLD14," & _
                                        "CUSTFLD15,1099,HIDDEN,DELCOUNT" & vbNewLine, True)
    For r As Integer = 0 To DT.Rows.Count - 1
      ' Each data line carries the supplier's name and number, leaves the following fields empty,
      ' and ends with N, N and 0 for the last three header fields. The name is written as is, so
      ' any comma inside it moves the fields that follow.
      My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Vendors.iif", _
                                          "VEND," & DT.Rows(r).Item("SupName") & "," & _
                                          DT.Rows(r).Item("SupNo") & ",,,,,,,,,," & ",,,,,,,,,," & ",,,,,,,,,," & ",,,,,,,,,," & "N,N,0" & vbNewLine, True)
    Next
    ' Reports the number of rows read, which is also the number of data lines written after the
    ' header.
    MsgBox("Export Complete With " & CStr(DT.Rows.Count) & " Records")
  End Sub
End Class

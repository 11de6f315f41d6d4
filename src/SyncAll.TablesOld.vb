' Copies rows from each warehouse's SQL Server database into the matching tables of the local
' database reached through objConn, can delete local copies whose source rows are gone, and keeps
' Items stock quantities in step for bill details. For each row of DTWare it opens SynchTestConn
' to check the server and builds the prefix pSvrDbo, which it then uses to read remote tables. For
' every table in DtImpTables it adds the tracking columns, reads the column list, runs a delete
' batch and an insert batch, and, under SynchAndRenumbering, gives copied bills and transfers
' local numbers. A local row's TsForeign holds the TsPrimary rowversion of the remote row it came
' from. Each batch finds its work by an EXCEPT between those two sets, capped at nupSynchRecords
' rows, and stops between steps once the stop button is hidden.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.DirectoryServices
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form

#Region "ADO.NET"


    ''' <summary>
    ''' SynchOnce True runs one pass and hides the stop button at the end. False rearms SynchTimer
    ''' for the next pass unless the run was stopped.
    ''' </summary>
    Private Sub SyncTables_Old(ByVal SynchOnce As Boolean)

        ' The timer is switched off and the controls disabled for the whole run.
        ' Application.DoEvents pumps messages throughout, so without this a timer tick or a second
        ' click could start another run inside this one.
        SynchTimer.Enabled = False
        btnStopSynch.Visible = True
        btnStartSynch.Enabled = False
        btnTimer.Enabled = False
        btnSettings.Enabled = False
        btnClose.Enabled = False
        lblHMS.Enabled = False
        nupSynchRecords.Enabled = False
        NupHours.Enabled = False
        NupMinutes.Enabled = False
        NupSecounds.Enabled = False
        ' Shows the disabled controls and the visible stop button before the first slow call.
        Application.DoEvents()

        ' Caps every "INSERT TOP (n)" below, so one table moves at most this many rows per batch.
        ' With a cap of 500 and 1,200 missing rows, three runs are needed to catch up. The Decimal
        ' Value is converted implicitly.
        Dim UPDNo As Integer = nupSynchRecords.Value   ' Number Of Records Updated / Inserted in a loop

        ' Loads DTWare and DtImpTables, which the two loops below read.
        FillWarehousesAndTables()

        ' UpdateRec and DeletedRec are never reset in this method. The per-warehouse summary at
        ' the end of each pass therefore shows running totals, not only that warehouse's rows.
        For WareCounter As Integer = 0 To DTWare.Rows.Count - 1
            Dim svr As String = ""
            Try
                ' A failure to resolve the server ends the whole warehouse loop, not just this
                ' warehouse.
                svr = pGetDataSource(DTWare.Rows(WareCounter)("ServerName"))
            Catch ex As SqlException
                _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                Exit For
            End Try
            ' pConnWithPassword chooses a SQL login over Windows authentication for the check
            ' connection.
            If pConnWithPassword = False Then
                SynchTestConn.ConnectionString = "Data Source= " & svr & ";Initial Catalog='" & DTWare.Rows(WareCounter)("DatabaseName") & "'; Integrated Security=True"
            Else
                SynchTestConn.ConnectionString = "Data Source= " & svr & ";Initial Catalog='" & DTWare.Rows(WareCounter)("DatabaseName") & "';" & "User ID=YOUR_DB_USER; Password=YOUR_DB_PASSWORD;"
            End If
            Try
                ' SynchTestConn only probes that the remote server is reachable. The copy commands
                ' all run on objConn and reach the server through the name in pSvrDbo.
                SynchTestConn.Open()
                ' Builds "Server.Database.dbo", so later text such as pSvrDbo & "." & TName forms
                ' a four-part name that is read over objConn.
                pSvrDbo = DTWare.Rows(WareCounter)("ServerName") & "." & DTWare.Rows(WareCounter)("DatabaseName") & ".dbo"
                _AddToLog(ListViewDone, "Connecting to: " & DTWare.Rows(WareCounter)("ServerName") & " Succeeded on " & Now.ToLongTimeString, False, True, False)
                Application.DoEvents()
            Catch ex As SqlException
                _AddToLog(ListViewDone, "No Connection With Server: " & DTWare.Rows(WareCounter)("ServerName") & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                SynchTestConn.Close()
                pSvrDbo = ""
            End Try
            ' A hidden stop button is the signal to abort. It can only change while
            ' Application.DoEvents lets the click be handled.
            If btnStopSynch.Visible = False Then
                SynchTestConn.Close()
                Exit For
            End If
            If pSvrDbo <> "" Then
                With ProgressBar1
                    .Minimum = 0
                    If ckBxWithDelete.Checked Then
                        ' Gives each table two steps, one for the delete batch and one for the
                        ' insert batch. With 12 tables the maximum is 24. A step is skipped when a
                        ' batch fails or is not run.
                        .Maximum = DtImpTables.Rows.Count * 2
                    Else
                        .Maximum = DtImpTables.Rows.Count
                    End If
                    .Value = 0
                    .Step = 1
                    .Visible = True
                End With
                Application.DoEvents()
                Dim deleted As Integer = 0
                Dim updated As Integer = 0
                Try
                    ' If the local database cannot be opened, Continue For skips this warehouse's
                    ' tables and also its summary lines at the end of the pass.
                    objConn.Open()
                Catch ex As SqlException
                    _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                    SynchTestConn.Close()
                    ProgressBar1.Visible = False
                    Continue For
                End Try
                For index As Integer = 0 To DtImpTables.Rows.Count - 1
                    If btnStopSynch.Visible = False Then
                        Exit For
                    End If
                    Application.DoEvents()
                    Dim TName As String = DtImpTables.Rows(index)("TableName")
                    ' deleted and updated are reset for each table so that one table's counts are
                    ' not added twice to the running totals.
                    deleted = 0
                    updated = 0
                    Dim Clmns As String = ""
                    Dim Clmns2a As String = ""
                    Dim TimeNow As String = Now.ToLongTimeString

                    ' Must Check TsPrimary and TsForeign
                    Dim CmdALTER As New SqlCommand
                    With CmdALTER
                        .Connection = objConn
                        ' The existence check takes the table name as a parameter. ALTER TABLE
                        ' needs it as an identifier, so it is spliced into the text. TsPrimary is
                        ' a rowversion set by the server on every write, and TsForeign will hold
                        ' the remote row's rowversion. Both columns are added together, so the
                        ' check on TsPrimary alone covers both.
                        .CommandText = "IF NOT EXISTS (SELECT Name FROM sys.columns WHERE OBJECT_NAME(object_id) = @TName AND Name = 'TsPrimary') " & _
                                       "BEGIN ALTER TABLE " & TName & " ADD TsPrimary timestamp NOT NULL, TsForeign varbinary(max) NULL; " & _
                                       "END; "
                        .Parameters.AddWithValue("@TName", TName)
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlClient.SqlException
                            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TName & " " & ex.Message, False, True, True)
                        End Try
                    End With

                    With DAColumns
                        ' A new SelectCommand is made for each table. Reusing one would make the
                        ' second AddWithValue of @TName fail as a duplicate parameter.
                        .SelectCommand = New SqlCommand
                        With .SelectCommand
                            .Connection = objConn
                            ' Identity columns are excluded so the local server assigns its own
                            ' values. The tracking columns are excluded because the batches add
                            ' TsForeign explicitly and TsPrimary cannot be written.
                            .CommandText = "SELECT Sys.Columns.Name AS ColName FROM sys.tables INNER JOIN sys.columns ON " & _
                                           "     sys.tables.object_id = sys.columns.object_id WHERE Sys.Tables.Name = @TName AND is_identity <> 1 AND Sys.Columns.Name NOT IN ('TsPrimary', 'TsForeign')"
                            .Parameters.AddWithValue("@TName", TName)
                        End With

                        DTColumns.Clear()
                        Try
                            .Fill(DTColumns)
                            Application.DoEvents()
                        Catch ex As SqlException
                            _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TName & " " & ex.Message, False, True, True)
                        End Try
                    End With

                    Dim blnBillTitleTWareNo As Boolean = False
                    Dim blnBillTitleWareNo2 As Boolean = False
                    Dim blnTrsConfirm As Boolean = False
                    For ColumnsCounter As Integer = 0 To DTColumns.Rows.Count - 1
                        Dim CName As String = DTColumns.Rows(ColumnsCounter)("ColName")
                        ' Builds ", Col1, Col2", and the leading comma is removed after the loop.
                        ' Clmns names the insert target and plain selects; Clmns2a is the select
                        ' list over alias a.
                        Clmns = Clmns & ", " & CName

                        If SynchAndRenumbering Then
                            If TName = "BillTitle" Or TName = "BillDetails" Or TName = "BillSettl" _
                            Or TName = "TrsTitle" Or TName = "TrsDetails" Then
                                ' Copied bills and transfers get 0 in their number column and
                                ' TrsConfirm 0. The renumbering step after the insert finds the
                                ' number rows by that 0.
                                If CName = "BillNo" Or CName = "TrsNo" Or CName = "TrsConfirm" Then
                                    Clmns2a = Clmns2a & ", 0 AS " & CName
                                Else
                                    Clmns2a = Clmns2a & ", a." & CName
                                End If

                                If CName = "TWareNo" Then
                                    blnBillTitleTWareNo = True
                                End If

                                If CName = "WareNo2" Then
                                    blnBillTitleWareNo2 = True
                                End If

                                If CName = "TrsConfirm" Then
                                    blnTrsConfirm = True
                                End If
                            Else
                                Clmns2a = Clmns2a & ", a." & CName
                            End If
                        Else
                            Clmns2a = Clmns2a & ", a." & CName
                        End If

                        Application.DoEvents()
                    Next
                    ' Remove(0, 1) strips only the comma, so the list keeps a leading space, for
                    ' example " BillNo, ProdNumber". This is harmless inside the SQL text.
                    If Clmns <> "" Then Clmns = Clmns.Remove(0, 1)
                    If Clmns2a <> "" Then Clmns2a = Clmns2a.Remove(0, 1)

                    If Clmns <> "" Then
                        Dim CmdUPD As New SqlCommand
                        With CmdUPD
                            .Connection = objConn
                            If TName.ToLower = "stock" Then
                                ' Stock gets a 300-second command timeout and every other table
                                ' 150 seconds.
                                .CommandTimeout = 300
                            Else
                                .CommandTimeout = 150
                            End If

                            If btnStopSynch.Visible = False Then
                                Exit For
                            End If

                            Dim WhereStatement As String = ""
                            Dim WhereStatement2 As String = ""
                            If SynchAndRenumbering Then
                                ' TWareNo IS NOT NULL limits the batches to rows that carry a
                                ' source warehouse. The column comparisons are unqualified, so
                                ' when this is appended after a join with @TsTempTable they
                                ' resolve to alias a, the only side that has them.
                                WhereStatement = " WHERE TWareNo IS NOT NULL "
                                If blnBillTitleTWareNo Then
                                    ' Restricts the rows to those of this warehouse. The value is
                                    ' spliced in as a literal.
                                    WhereStatement = WhereStatement & " AND TWareNo = " & DTWare.Rows(WareCounter)("WareNo") & " "
                                End If

                                If blnBillTitleWareNo2 Then
                                    WhereStatement = WhereStatement & " AND WareNo2 = " & pDTConfig.Rows(0)("WareNo") & " "
                                End If

                                If blnTrsConfirm Then
                                    WhereStatement2 = WhereStatement2 & " AND TrsConfirm = 1 "
                                End If

                                If blnBillTitleTWareNo = False And blnBillTitleWareNo2 = False Then
                                    WhereStatement = ""
                                    WhereStatement2 = ""
                                End If
                            End If

                            If ckBxWithDelete.Checked = True Then

                                If TName.ToLower = "billdetails" And SynchAndRenumbering Then
                                    ' In order, the batch collects the local TsForeign values the
                                    ' remote side no longer has, saves those rows in
                                    ' @BillDetailsSynch, and deletes them. It then adds their
                                    ' summed Quantity back to the matching Items row, matching on
                                    ' product, expiry, warehouse, size, colour and PriceId, and
                                    ' inserts an Items row where none matches. CONVERT(bigint,
                                    ' ...) lets the varbinary copy and the rowversion compare as
                                    ' the same number.
                                    .CommandText = "DECLARE @BillDetailsSynch " & _
                                    "TABLE (BillNo int, BillYear int , BillType varchar(50), ProdNumber int, Quantity numeric(18,2), ExpDate datetime, Discount numeric(18,2), Cost numeric(18,2), Sale numeric(18,2), Vat numeric(18,2), " & _
                                    "WareNo int, Id int, StationId varchar(50), Siz int, Col int, Treatment varchar(max), PriceId int, TInvNo int, TInvYear int, TWareNo int, TsForeign varbinary(max)) " & _
                                    "DECLARE @TsTempTable TABLE (TempTsPrimary bigint); " & _
                                    " INSERT TOP (" & UPDNo & ") INTO @TsTempTable (TempTsPrimary) SELECT CONVERT(bigint, COALESCE(TsForeign, 0)) FROM " & TName & " " & WhereStatement & " EXCEPT SELECT CONVERT(bigint, TsPrimary) FROM " & pSvrDbo & "." & TName & " " & WhereStatement & "; " & _
                                    " SET NOCOUNT ON; INSERT INTO @BillDetailsSynch (" & Clmns & ", TsForeign) SELECT " & Clmns & ", TsPrimary As TsForeign FROM  " & TName & " a" & _
                                    " INNER JOIN @TsTempTable b ON CONVERT(bigint, COALESCE(a.TsForeign, 0)) = b.TempTsPrimary " & WhereStatement & " ;" & _
                                    " SET NOCOUNT OFF; DELETE FROM " & TName & " FROM  " & TName & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, COALESCE(a.TsForeign, 0)) = b.TempTsPrimary " & WhereStatement & ";" & _
                                    " SET NOCOUNT ON; WITH VSumQty1 AS (SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, PriceId " & _
                                                  "                  FROM @BillDetailsSynch " & _
                                                  "                  GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId)" & _
                                    " UPDATE Items SET IteQty = a.IteQty + b.SumQuantity " & _
                                    "FROM Items a INNER JOIN VSumQty1 b " & _
                                    "     ON    b.ProdNumber = a.IteNo " & _
                                    "     AND   COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                    "     AND   b.WareNo = a.IteWare " & _
                                    "     AND   b.Siz = a.IteSiz " & _
                                    "     AND   b.Col = a.IteCol " & _
                                    "     AND   b.PriceId = a.PriceId; " & _
                                    " WITH VSumQty2 AS (SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, Sale, PriceId " & _
                                    "                 FROM @BillDetailsSynch " & _
                                    "                 GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, Sale, PriceId) " & _
                                    " INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                                    "SELECT b.ProdNumber, b.SumQuantity, b.ExpDate, b.WareNo, b.Siz, b.Col, b.Sale, b.PriceId, b.Sale AS PriceNew FROM VSumQty2 b LEFT OUTER JOIN " & _
                                    "Items a      ON   b.ProdNumber = a.IteNo " & _
                                    "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                    "     AND  b.WareNo = a.IteWare " & _
                                    "     AND  b.Siz = a.IteSiz " & _
                                    "     AND  b.Col = a.IteCol " & _
                                    "     AND  b.PriceId = a.PriceId " & _
                                    "WHERE a.IteNo IS NULL; SET NOCOUNT OFF; "
                                Else
                                    ' Rows whose TsForeign no longer matches any remote TsPrimary
                                    ' are deleted. Without a warehouse filter the table also holds
                                    ' the copies of the other warehouses and rows made here (NULL
                                    ' TsForeign): rows made here are kept, and a copy is gone only
                                    ' when no warehouse has it.
                                    Dim LocalWhere As String = WhereStatement
                                    ' Whatever text ExceptOtherWarehouses returns is appended
                                    ' straight after the remote SELECT, so it becomes part of the
                                    ' right-hand side of the EXCEPT.
                                    Dim OtherWarehouses As String = ""
                                    If WhereStatement = "" Then
                                        ' Excluding NULL TsForeign also keeps COALESCE from
                                        ' turning rows made here into 0, which would never match a
                                        ' remote rowversion.
                                        LocalWhere = " WHERE TsForeign IS NOT NULL "
                                        OtherWarehouses = ExceptOtherWarehouses(WareCounter, TName)
                                    End If
                                    ' The DELETE joins only on the collected values, so the rows
                                    ' it removes are limited to those the EXCEPT picked.
                                    .CommandText = "DECLARE @TsTempTable TABLE (TempTsPrimary bigint); " & _
                                    " INSERT TOP (" & UPDNo & ") INTO @TsTempTable (TempTsPrimary) SELECT CONVERT(bigint, COALESCE(TsForeign, 0)) FROM " & TName & " " & LocalWhere & " EXCEPT SELECT CONVERT(bigint, TsPrimary) FROM " & pSvrDbo & "." & TName & " " & WhereStatement & OtherWarehouses & " ; " & _
                                    " DELETE FROM " & TName & " FROM  " & TName & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, COALESCE(a.TsForeign, 0)) = b.TempTsPrimary " & WhereStatement & " "
                                End If

                                Try
                                    ' The delete only runs while the check connection is open. If
                                    ' it had closed, this pass reopens it and skips the delete and
                                    ' its progress step for this table.
                                    If SynchTestConn.State <> ConnectionState.Open Then
                                        Try
                                            SynchTestConn.Open()
                                        Catch ex As SqlException
                                            _AddToLog(ListViewDone, "No Connection With Server: " & DTWare.Rows(WareCounter)("ServerName") & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                                        End Try
                                    Else
                                        Dim Time1 As Date = Now()
                                        ' ExecuteNonQuery counts the rows put into @TsTempTable as
                                        ' well as the rows deleted, so it is halved. The
                                        ' BillDetails batch runs its other statements with NOCOUNT.
                                        deleted = .ExecuteNonQuery / 2
                                        Application.DoEvents()
                                        ' DateDiff counts whole seconds, so a batch that takes
                                        ' less than a second shows 0.
                                        _AddToLog(ListViewDone, TName & " " & deleted & " Rows Deleted - In " & DateDiff(DateInterval.Second, Time1, Now()) & " Seconds", False, True, False)
                                        ProgressBar1.PerformStep()
                                    End If
                                Catch ex As SqlException
                                    _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TName & " " & ex.Message, False, True, True)
                                End Try
                                Application.DoEvents()
                            End If

                            If btnStopSynch.Visible = False Then
                                Exit For
                            End If

                            ' Reopens the check connection if the delete phase found it closed.
                            ' The insert below runs on objConn whether or not this succeeds.
                            If SynchTestConn.State <> ConnectionState.Open Then
                                Try
                                    SynchTestConn.Open()
                                    Application.DoEvents()
                                Catch ex As SqlException
                                    _AddToLog(ListViewDone, "No Connection With Server: " & DTWare.Rows(WareCounter)("ServerName") & " " & Now.ToLongTimeString & " " & ex.Message, False, True, True)
                                End Try
                            End If

                            If TName.ToLower = "billdetails" And SynchAndRenumbering Then
                                ' Collects up to UPDNo remote rowversions that have no local copy,
                                ' inserts those rows with BillNo set to 0 and the remote TsPrimary
                                ' kept as TsForeign, then takes their summed Quantity off Items.
                                ' Where no Items row matches, the new row's quantity is
                                ' SumQuantity - SumQuantity*2, the negative: 5 - 10 = -5. NOCOUNT
                                ' keeps the Items statements out of the row count.
                                .CommandText = "DECLARE @TsTempTable TABLE (TempTsPrimary bigint); " & _
                                " INSERT TOP (" & UPDNo & ") INTO @TsTempTable (TempTsPrimary) SELECT CONVERT(bigint, TsPrimary) FROM " & pSvrDbo & "." & TName & " " & WhereStatement & " EXCEPT SELECT CONVERT(bigint, TsForeign) FROM " & TName & " " & WhereStatement & "; " & _
                                " INSERT INTO " & TName & " (" & Clmns & ", TsForeign) SELECT " & Clmns2a & ", a.TsPrimary As TsForeign FROM " & pSvrDbo & "." & TName & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, a.TsPrimary) = b.TempTsPrimary " & WhereStatement & "; " & _
                                " SET NOCOUNT ON; WITH VBDetails1 AS ( SELECT " & Clmns2a & ", a.TsForeign FROM " & TName & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, a.TsForeign) = b.TempTsPrimary " & WhereStatement & "), " & _
                                "   VSumQty1 AS (SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, PriceId " & _
                                "               FROM VBDetails1 " & _
                                "               GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId) " & _
                                " UPDATE Items SET IteQty = a.IteQty - b.SumQuantity " & _
                                "FROM Items a INNER JOIN VSumQty1 b " & _
                                "     ON    b.ProdNumber = a.IteNo" & _
                                "     AND   COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                "     AND   b.WareNo = a.IteWare " & _
                                "     AND   b.Siz = a.IteSiz " & _
                                "     AND   b.Col = a.IteCol " & _
                                "     AND   b.PriceId = a.PriceId; " & _
                                " WITH VBDetails2 AS ( SELECT " & Clmns2a & ", a.TsForeign FROM " & TName & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, a.TsForeign) = b.TempTsPrimary " & WhereStatement & "), " & _
                                "   VSumQty2 AS (SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, Sale, PriceId " & _
                                "               FROM VBDetails2 " & _
                                "               GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, Sale, PriceId) " & _
                                " INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                                "SELECT b.ProdNumber, b.SumQuantity-(b.SumQuantity*2) AS SumQuantity, b.ExpDate, b.WareNo, b.Siz, b.Col, b.Sale, b.PriceId, b.Sale AS PriceNew FROM VSumQty2 b LEFT OUTER JOIN " & _
                                "Items a      ON   b.ProdNumber = a.IteNo " & _
                                "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                "     AND  b.WareNo = a.IteWare " & _
                                "     AND  b.Siz = a.IteSiz " & _
                                "     AND  b.Col = a.IteCol " & _
                                "     AND  b.PriceId = a.PriceId " & _
                                "WHERE a.IteNo IS NULL; SET NOCOUNT OFF; "
                            Else
                                ' Of the two filters, only the remote side applies
                                ' WhereStatement2. This means, for example, that only confirmed
                                ' transfers are copied, while any local copy counts as already
                                ' present.
                                .CommandText = "DECLARE @TsTempTable TABLE (TempTsPrimary bigint); " & _
                                " INSERT TOP (" & UPDNo & ") INTO @TsTempTable (TempTsPrimary) SELECT CONVERT(bigint, TsPrimary) FROM " & pSvrDbo & "." & TName & " " & WhereStatement & " " & WhereStatement2 & " EXCEPT SELECT CONVERT(bigint, TsForeign) FROM " & TName & " " & WhereStatement & " ; " & _
                                " INSERT INTO " & TName & " (" & Clmns & ", TsForeign) SELECT " & Clmns2a & ", a.TsPrimary As TsForeign FROM " & pSvrDbo & "." & TName & " a INNER JOIN @TsTempTable b ON CONVERT(bigint, a.TsPrimary) = b.TempTsPrimary " & WhereStatement & " "
                            End If

                            Try
                                Dim Time1 As Date = Now()
                                ' Both the insert into @TsTempTable and the insert into the table
                                ' are counted. Halving gives the number of rows copied, for
                                ' example 40 + 40 = 80, which gives 40.
                                updated = .ExecuteNonQuery / 2
                                Application.DoEvents()
                                _AddToLog(ListViewDone, TName & " " & updated & " Rows Inserted - In " & DateDiff(DateInterval.Second, Time1, Now()) & " Seconds", False, True, False)
                                ProgressBar1.PerformStep()
                            Catch ex As SqlException
                                _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TName & " " & ex.Message, False, True, True)
                            End Try

                            If SynchAndRenumbering Then
                                Dim RenumberCheck As Boolean = False
                                If TName = "BillTitle" Then
                                    ' Takes this year's highest BillNo, or 0 if there is none, and
                                    ' numbers the rows still at 0 after it in BillDate order. With
                                    ' a maximum of 120 and three new bills, they become 121, 122
                                    ' and 123.
                                    .CommandText = "DECLARE @BillNo int SELECT @BillNo = COALESCE(MAX(BillNo),0) FROM BillTitle WHERE BillYear = YEAR(GETDATE()); " & _
                                                   "WITH VNewNo AS (SELECT @BillNo + ROW_NUMBER() OVER(ORDER BY BillDate) AS TBillNo, TInvNo, TInvYear " & _
                                                               vbTab & vbTab & vbTab & "     FROM BillTitle WHERE BillNo = 0) " & _
                                                   "UPDATE BillTitle SET BillNo = b.TBillNo " & _
                                                   "FROM BillTitle a INNER JOIN VNewNo b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear " & _
                                                   "WHERE a.BillNo = 0 "
                                    RenumberCheck = True

                                ElseIf TName = "BillDetails" Then
                                    ' Details take their number from the title with the same
                                    ' TInvNo, TInvYear and TWareNo. Lines still at 0, for example
                                    ' because their title was not yet numbered, are picked up
                                    ' again on a later run.
                                    .CommandText = "UPDATE BillDetails SET BillNo = b.BillNo " & _
                                                   "FROM BillDetails a INNER JOIN BillTitle b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo " & _
                                                   "WHERE a.BillNo = 0 "
                                    RenumberCheck = True

                                ElseIf TName = "BillSettl" Then
                                    .CommandText = "UPDATE BillSettl SET BillNo = b.BillNo " & _
                                                   "FROM BillSettl a INNER JOIN BillTitle b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo " & _
                                                   "WHERE a.BillNo = 0 "
                                    RenumberCheck = True

                                ElseIf TName = "TrsTitle" Then
                                    ' Same scheme as BillTitle, using this year's highest TrsNo
                                    ' and ordering by TrsDate.
                                    .CommandText = "DECLARE @TrsNo int SELECT @TrsNo = COALESCE(MAX(TrsNo),0) FROM TrsTitle WHERE TrsYear = YEAR(GETDATE()); " & _
                                                   "WITH VNewNo AS (SELECT @TrsNo + ROW_NUMBER() OVER(ORDER BY TrsDate) AS TTrsNo, TInvNo, TInvYear " & _
                                                               vbTab & vbTab & vbTab & "     FROM TrsTitle WHERE TrsNo = 0) " & _
                                                   "UPDATE TrsTitle SET TrsNo = b.TTrsNo " & _
                                                   "FROM TrsTitle a INNER JOIN VNewNo b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear " & _
                                                   "WHERE a.TrsNo = 0 "
                                    RenumberCheck = True

                                ElseIf TName = "TrsDetails" Then
                                    ' Transfer details also match on WareNo2, the destination
                                    ' warehouse, as well as TInvNo, TInvYear and TWareNo.
                                    .CommandText = "UPDATE TrsDetails SET TrsNo = b.TrsNo " & _
                                                   "FROM TrsDetails a INNER JOIN TrsTitle b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo AND a.WareNo2 = b.WareNo2 " & _
                                                   "WHERE a.TrsNo = 0 "
                                    RenumberCheck = True
                                End If

                                If RenumberCheck Then
                                    Try
                                        ' The result is ignored. A failure is only logged, and
                                        ' rows left at 0 are retried on the next run.
                                        .ExecuteNonQuery()
                                        Application.DoEvents()
                                    Catch ex As SqlException
                                        _AddToLog(ListViewDone, "Error: " & Now.ToLongTimeString & " " & TName & " " & ex.Message, False, True, True)
                                    End Try
                                End If
                            End If

                            Application.DoEvents()
                        End With

                        ' These running totals are shown by the summary lines and balloon below.
                        UpdateRec += updated
                        DeletedRec += deleted
                    Else
                        _AddToLog(ListViewDone, "Error: No Columns Found In Table " & TName & " " & Now.ToLongTimeString, False, True, True)
                    End If

                Next
                ' Both connections are closed after each warehouse, including after a stop, so the
                ' next warehouse opens them afresh.
                objConn.Close()
                SynchTestConn.Close()
                ProgressBar1.Visible = False
            End If

            ' Runs even for a warehouse whose server could not be reached, reporting the totals
            ' unchanged.
            _AddToLog(ListViewDone, DTWare.Rows(WareCounter)("WareName") & ": " & UpdateRec.ToString("n0") & " Updated " & DeletedRec.ToString("n0") & " Deleted" & " " & Now.ToLongTimeString, False, True, False)
            ShowNicBalloon(DTWare.Rows(WareCounter)("WareName") & vbCrLf & UpdateRec.ToString("n0") & " Updated" & vbCrLf & DeletedRec.ToString("n0") & " Deleted")

        Next
        ' When the run was stopped the timer is left off. Otherwise it is rearmed from the Hours,
        ' Minutes and Seconds inputs: 1 h 30 min 15 s gives 5,400 + 15 = 5,415 seconds.
        If SynchOnce = False Then
            If btnStopSynch.Visible = False Then
                SynchTimer.Enabled = False
                btnTimer.Image = My.Resources.CLOCK06
                btnTimer.Text = "Timer is OFF"
            Else
                SynchTimer.Enabled = True
                NextExecuteTime = Now.AddSeconds((NupHours.Value * 60 * 60) + (NupMinutes.Value * 60) + NupSecounds.Value)
                btnTimer.Text = "Next Run at " & NextExecuteTime.ToLongTimeString
            End If
        Else
            ' A single run hides the stop button itself, since no later pass will need it.
            btnStopSynch.Visible = False
        End If
        ' Re-enables the controls disabled at the start, whichever way the run ended.
        btnTimer.Enabled = True
        btnStartSynch.Enabled = True
        btnSettings.Enabled = True
        btnClose.Enabled = True
        lblHMS.Enabled = True
        nupSynchRecords.Enabled = True
        NupHours.Enabled = True
        NupMinutes.Enabled = True
        NupSecounds.Enabled = True

    End Sub

#End Region

End Class

' Brings rows of chosen tables from the other connected warehouse databases into the local one,
' and adds a few network and file tools. btnSynchData_Click loads the connected warehouses and the
' tables marked for import, then calls TestSynch once per warehouse and table. TestSynch stages
' the remote TsPrimary keys in SynchTsTemp and deletes local copies whose key is gone. It then
' fetches the missing rows in batches of 100 and bulk copies them in; when renumbering is on,
' RenumberingInvoices then numbers them. Every step shares objConn, which each step opens and
' closes itself, and the single SynchTsTemp table, so these calls must run one after another.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.IO
Imports System.Security.Cryptography
Imports System.data.OleDb
Imports System.Data.Odbc
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports MultiLibrary

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Generate MSSQL Script"

    ''' <summary>
    ''' Needs SynchTsTemp to exist and DTWare to be filled, as btnSynchData_Click arranges. Each
    ''' failing step shows a message with its error code and returns, except the batch loop, which
    ''' stops and still renumbers.
    ''' </summary>
    Private Sub TestSynch(ByVal sOtherWareNo As String, ByVal sOtherDataSource As String, ByVal sOtherDatabaseName As String, ByVal sOtherTable As String)
        lblTableSynch.Text = sOtherTable & " is updating..."
        lblCountingRows.Text = ""
        Application.DoEvents()

        ' Closing first lets Open succeed whatever state the shared connection was left in, since
        ' opening an already open SqlConnection throws.
        AlvetraClass.objConn.Close()
        AlvetraClass.objConn.Open()

        Dim bulkCopy As SqlClient.SqlBulkCopy
        Dim SqlAdapter1 As SqlDataAdapter
        Dim SqlAdapter2 As SqlDataAdapter
        Dim dtTable1 As DataTable
        Dim dtTable2 As DataTable
        Dim irecordsToCopy As Integer
        Dim iRowsProcessed As Integer
        Dim cmd As SqlClient.SqlCommand
        ' This connection to the other warehouse is never opened here: each SqlDataAdapter.Fill on
        ' it opens and closes it by itself.
        Dim objSynchTsConn As SqlConnection = New System.Data.SqlClient.SqlConnection("Data Source= " & sOtherDataSource & ";Initial Catalog='" & sOtherDatabaseName & "'" & IIf(AlvetraClass.pConnWithPassword, ";User ID=DbUser; Password=YOUR_PASSWORD;", ";Integrated Security=True;"))
        Dim sWhere As String = ""
        ' Stays Nothing except for the Trs tables, where it holds the local WareNo.
        ' AddSynchParameters binds @WareNo2 only when sWhere names it.
        Dim oWareNo2 As Object = Nothing

        ' Without renumbering, no filter is applied and the whole table is compared, with the keys
        ' of every warehouse.
        If SynchAndRenumbering Then
            ' Each filter starts with " AND" so it can follow an existing WHERE, and the same text
            ' is reused on every query over sOtherTable so both databases are filtered alike. For
            ' "Orders" the key query becomes "... WHERE TsPrimary IS NOT NULL AND TWareNo =
            ' @TWareNo AND TrsConfirm = 1 ORDER BY TsPrimary". Tables not listed keep an empty
            ' filter.
            Select Case sOtherTable
                Case "BillTitle", "BillDetails", "BillSettl"
                    sWhere = sWhere & " AND TWareNo = @TWareNo "
                Case "TrsTitle", "TrsDetails"
                    sWhere = sWhere & " AND TWareNo = @TWareNo AND WareNo2 = @WareNo2 AND TrsConfirm = 1 "
                    oWareNo2 = AlvetraClass.pDTConfig.Rows(0).Item("WareNo")
                Case "Orders"
                    sWhere = sWhere & " AND TWareNo = @TWareNo AND TrsConfirm = 1 "
            End Select
        End If

        dtTable1 = New DataTable
        ' Keys are converted to BIGINT to match the bigint column of SynchTsTemp and the converted
        ' TsForeign they are later compared with.
        SqlAdapter1 = New SqlDataAdapter("SELECT CONVERT(BIGINT, TsPrimary) AS TsPrimary FROM " & sOtherTable & " WHERE TsPrimary IS NOT NULL " & sWhere & " ORDER BY TsPrimary", objSynchTsConn)
        AddSynchParameters(SqlAdapter1.SelectCommand, sWhere, sOtherWareNo, oWareNo2)
        Try
            SqlAdapter1.Fill(dtTable1)
        Catch ex As SqlClient.SqlException
            MsgBox("Error: 01 " & sOtherTable & vbCrLf & ex.Message)
            objSynchTsConn.Close()
            AlvetraClass.objConn.Close()
            Exit Sub
        End Try

        ' STotalRowCount is shared with OnSQLRowInserted. Here it sizes the progress bar for the
        ' key copy.
        STotalRowCount = dtTable1.Rows.Count

        'empty the temporary table to which to bulk copy the data
        cmd = New SqlClient.SqlCommand("DELETE FROM SynchTsTemp", AlvetraClass.objConn)
        Try
            cmd.ExecuteNonQuery()
        Catch f As SqlClient.SqlException
            MsgBox("Error: 02 " & sOtherTable & vbCrLf & f.Message)
            AlvetraClass.objConn.Close()
            Exit Sub
        End Try

        With Me.ProgressBarSQLRows
            .Minimum = 0
            .Maximum = STotalRowCount
            .Value = 0
        End With

        ' SqlBulkCopy opens its own connection from this string. The password is appended because
        ' an opened SqlConnection's ConnectionString leaves it out unless Persist Security Info is
        ' set.
        Dim ConnStr As String = AlvetraClass.objConn.ConnectionString & IIf(AlvetraClass.pConnWithPassword, "; Password=YOUR_PASSWORD;", "")
        bulkCopy = New SqlBulkCopy(ConnStr)
        'Set the database table name.
        bulkCopy.DestinationTableName = "SynchTsTemp"
        bulkCopy.BulkCopyTimeout = 300
        AddHandler bulkCopy.SqlRowsCopied, New SqlRowsCopiedEventHandler(AddressOf OnSQLRowCopied)
        ' Raises OnSQLRowCopied after every row, but that handler does nothing.
        bulkCopy.NotifyAfter = 1

        'Copy the data.
        Try
            ' SynchTsTemp was just emptied, so after this it holds only this warehouse's keys for
            ' sOtherTable.
            bulkCopy.WriteToServer(dtTable1)
        Catch ex As Exception
            MessageBox.Show("Error: 03 " & sOtherTable & vbCrLf & ex.Message)
            AlvetraClass.objConn.Close()
            Exit Sub
        Finally
            ' Runs also when the Catch above exits the Sub, so the table and the bulk copy are
            ' released on every path.
            dtTable1.Dispose()
            bulkCopy.Close()
        End Try

        dtTable2 = New DataTable
        ' Keeps the remote keys that no local row carries as TsForeign: these are the rows to
        ' insert. Remote keys 5, 6 and 7 against local TsForeign 5 and 7 leave only 6.
        SqlAdapter2 = New SqlDataAdapter("SELECT a.TsPrimary FROM SynchTsTemp a LEFT OUTER JOIN " & sOtherTable & " b " & _
                                    "     ON a.TsPrimary = CONVERT(BIGINT, b.TsForeign) WHERE b.TsForeign Is NULL ORDER BY a.TsPrimary; ", _
                                     AlvetraClass.objConn)
        Try
            SqlAdapter2.Fill(dtTable2)
        Catch ex As SqlClient.SqlException
            MsgBox("Error: 04 " & sOtherTable & vbCrLf & ex.Message)
            AlvetraClass.objConn.Close()
            Exit Sub
        End Try

        ' Without a filter the local table also holds the other warehouses' copies, so their keys
        ' join this one's in SynchTsTemp now that the rows to insert are known: the delete below
        ' then removes a copy only when no warehouse has it. If a warehouse cannot be read, no
        ' copy is deleted this time. pGetDataSource opens and closes objConn itself.
        Dim bAllKeysRead As Boolean = True
        If sWhere = "" Then
            AlvetraClass.objConn.Close()
            bulkCopy = New SqlBulkCopy(ConnStr)
            bulkCopy.DestinationTableName = "SynchTsTemp"
            bulkCopy.BulkCopyTimeout = 300
            For Each drWare As DataRow In DTWare.Rows
                ' The current warehouse is skipped because its keys were already copied above.
                If drWare("WareNo").ToString <> sOtherWareNo Then
                    dtTable1 = New DataTable
                    Try
                        ' No filter is added here because this branch runs only when sWhere is
                        ' empty. Fill opens and closes the new connection by itself.
                        SqlAdapter1 = New SqlDataAdapter("SELECT CONVERT(BIGINT, TsPrimary) AS TsPrimary FROM " & sOtherTable & " WHERE TsPrimary IS NOT NULL", New SqlConnection("Data Source= " & AlvetraClass.pGetDataSource(drWare("ServerName")) & ";Initial Catalog='" & drWare("DatabaseName") & "'" & IIf(AlvetraClass.pConnWithPassword, ";User ID=DbUser; Password=YOUR_PASSWORD;", ";Integrated Security=True;")))
                        SqlAdapter1.Fill(dtTable1)
                        bulkCopy.WriteToServer(dtTable1)
                    Catch ex As Exception
                        ' Reuses code 01. The flag it clears makes the delete below be skipped.
                        MsgBox("Error: 01 " & sOtherTable & vbCrLf & ex.Message)
                        bAllKeysRead = False
                    End Try
                End If
            Next
            bulkCopy.Close()
            AlvetraClass.objConn.Open()
        End If

        'update count if bill details is selected
        If SynchAndRenumbering Then
            If sOtherTable = "BillDetails" Then
                ' This must run before the delete below. It adds back the stock of local
                ' BillDetails rows whose keys the branch no longer has, those already numbered
                ' (rows still at BillNo 0 were not taken from stock yet). Once those rows are
                ' deleted, their quantities can no longer be summed.
                cmd = New SqlClient.SqlCommand("WITH VSumQty1 AS ( " & _
                                                "     SELECT a.* " & _
                                                "     FROM BillDetails a LEFT OUTER JOIN SynchTsTemp b ON CONVERT(BIGINT, a.TsForeign) = b.TsPrimary " & _
                                                "     WHERE b.TsPrimary Is NULL AND a.TsForeign IS NOT NULL AND a.BillNo <> 0 " & sWhere & "), " & _
                                                "      " & _
                                                "VSumQty2 AS ( " & _
                                                "     SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, PriceId " & _
                                                "     FROM VSumQty1 " & _
                                                "     GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId) " & _
                                               " UPDATE Items SET IteQty = a.IteQty + b.SumQuantity " & _
                                               "FROM Items a INNER JOIN VSumQty2 b " & _
                                               "     ON    b.ProdNumber = a.IteNo " & _
                                               "     AND   COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                                               "     AND   b.WareNo = a.IteWare " & _
                                               "     AND   b.Siz = a.IteSiz " & _
                                               "     AND   b.Col = a.IteCol " & _
                                               "     AND   b.PriceId = a.PriceId; ", AlvetraClass.objConn)
                ' The CTE appends sWhere, so it needs the same parameters as the other queries.
                ' Stock rows match on ProdNumber, ExpDate (a null on either side compared as 0),
                ' WareNo, Siz, Col and PriceId. A vanished detail row with Quantity 3 raises the
                ' matching IteQty by 3.
                AddSynchParameters(cmd, sWhere, sOtherWareNo, oWareNo2)
                Try
                    cmd.ExecuteNonQuery()
                Catch f As SqlClient.SqlException
                    MsgBox("Error: 05 " & sOtherTable & vbCrLf & f.Message)
                    AlvetraClass.objConn.Close()
                    Exit Sub
                End Try
            End If
        End If

        'delete all records from the specified table which are excess based temporary table
        ' (copies only: rows made here have no TsForeign and are kept)
        cmd = New SqlClient.SqlCommand("DELETE FROM " & sOtherTable & _
                                        " FROM " & sOtherTable & " a LEFT OUTER JOIN SynchTsTemp b " & _
                                        "     ON CONVERT(BIGINT, a.TsForeign) = b.TsPrimary " & _
                                        " WHERE b.TsPrimary Is NULL AND a.TsForeign IS NOT NULL " & sWhere & " ", AlvetraClass.objConn)
        ' T-SQL's DELETE ... FROM form deletes from the first table while joining the second. A
        ' local row with TsForeign 9 is removed when 9 is not in SynchTsTemp.
        AddSynchParameters(cmd, sWhere, sOtherWareNo, oWareNo2)
        ' If some warehouse's keys are missing from SynchTsTemp, deleting now could remove copies
        ' that warehouse still has, so the delete is skipped.
        If bAllKeysRead Then
            Try
                cmd.ExecuteNonQuery()
            Catch f As SqlClient.SqlException
                MsgBox("Error: 06 " & sOtherTable & vbCrLf & f.Message)
                AlvetraClass.objConn.Close()
                Exit Sub
            End Try
        End If

        ' From here the progress counts the rows to insert, not the keys.
        STotalRowCount = dtTable2.Rows.Count
        irecordsToCopy = STotalRowCount
        iRowsProcessed = 0

        With Me.ProgressBarSQLRows
            .Minimum = 0
            .Maximum = STotalRowCount
            .Value = 0
        End With

        sRowInserted = 0
        ' Works through dtTable2 in batches of up to 100 keys. With 250 keys, irecordsToCopy goes
        ' 250, 150, 50, 0 while iRowsProcessed goes 0, 100, 200, 250.
        While irecordsToCopy > 0

            'check form close event
            If ckStop.Checked Then Exit While

            Dim sqlinsert = ""
            Dim x As Integer = 0
            For i = iRowsProcessed To dtTable2.Rows.Count - 1
                ' The keys come from a bigint column, so they are written straight into the SQL as
                ' numbers.
                sqlinsert = sqlinsert & "INSERT INTO @TsTempTable (TempTsPrimary) VALUES(" & dtTable2.Rows(i).Item("TsPrimary") & "); "
                x += 1
                ' Caps the batch at 100 INSERTs.
                If x = 100 Then
                    Exit For
                End If
            Next

            irecordsToCopy -= x
            iRowsProcessed += x

            Dim dtTable As DataTable = New DataTable
            ' The table variable is declared in the same batch and lives only for this command.
            ' The column list comes from GetColumnsTable, and the join uses the converted
            ' TsPrimary so it matches the staged keys.
            Dim sqlAdapter As SqlDataAdapter = New SqlDataAdapter("DECLARE @TsTempTable TABLE (TempTsPrimary bigint);  " _
                & sqlinsert & "  SELECT " & GetColumnsTable(sOtherTable) & " FROM " & sOtherTable & " INNER JOIN @TsTempTable ON CONVERT(BIGINT, TsPrimary) = TempTsPrimary " & _
                "WHERE TsPrimary IS NOT NULL " & sWhere & " ", objSynchTsConn)
            AddSynchParameters(sqlAdapter.SelectCommand, sWhere, sOtherWareNo, oWareNo2)
            Try
                ' On failure the loop ends, but the renumbering and closing after it still run.
                sqlAdapter.Fill(dtTable)
            Catch ex As SqlClient.SqlException
                MsgBox("Error: 07 " & sOtherTable & vbCrLf & ex.Message)
                objSynchTsConn.Close()
                Exit While
            End Try

            ' Each batch gets its own bulk copy into sOtherTable itself. OnSQLRowInserted reports
            ' progress per row.
            bulkCopy = New SqlBulkCopy(ConnStr)
            'Set the database table name.
            bulkCopy.DestinationTableName = sOtherTable
            bulkCopy.BulkCopyTimeout = 300
            AddHandler bulkCopy.SqlRowsCopied, New SqlRowsCopiedEventHandler(AddressOf OnSQLRowInserted)
            bulkCopy.NotifyAfter = 1

            'Copy the data.
            Try
                bulkCopy.WriteToServer(dtTable)
                ' Added only after the batch completes, so during a batch the handler shows
                ' sRowInserted plus the rows copied so far. The 37th row of the second batch of
                ' 250 shows "137/250".
                sRowInserted = sRowInserted + dtTable.Rows.Count
            Catch ex As Exception
                MessageBox.Show("Error: 08 " & sOtherTable & vbCrLf & ex.Message)
                Exit While
            Finally
                dtTable.Dispose()
                bulkCopy.Close()
            End Try

        End While

        ' Runs once, after all batches, so every inserted row still at number 0 is numbered
        ' together.
        If SynchAndRenumbering Then
            RenumberingInvoices(sOtherTable)
        End If

        AlvetraClass.objConn.Close()
        objSynchTsConn.Close()
    End Sub

    ''' <summary>
    ''' Brings the rows of the tables SynchConfig marks for import from each other connected
    ''' warehouse, one TestSynch per warehouse and table, until Stop is ticked.
    ''' </summary>
    Private Sub btnSynchData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSynchData.Click
        ' Cleared first so repeated clicks do not add the same rows again.
        DTWare.Clear()
        DtImpTables.Clear()
        ' Only connected warehouses are read, and never the local one from pDTConfig.
        Dim DAWare As New SqlDataAdapter("SELECT WareNo, ServerName, DatabaseName FROM Warehouse WHERE COALESCE(Connected,0) = 1 AND WareNo <> @WareNo ORDER BY WareNo ", AlvetraClass.objConn)
        DAWare.SelectCommand.Parameters.AddWithValue("@WareNo", AlvetraClass.pDTConfig.Rows(0).Item("WareNo"))
        Dim DAImpTables As New SqlDataAdapter("SELECT TableName FROM SynchConfig WHERE ImportData = 1 ORDER BY TableName ", AlvetraClass.objConn)
        ' The staging table of the keys, as SynchDataOld makes it.
        Dim cmd As New SqlCommand("IF NOT EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[SynchTsTemp]') AND type in (N'U')) " & _
                                  "BEGIN CREATE TABLE SynchTsTemp (TsPrimary bigint NOT NULL); END ", AlvetraClass.objConn)
        Try
            DAWare.Fill(DTWare)
            DAImpTables.Fill(DtImpTables)
            ' Fill opens and closes objConn by itself. The connection is opened here only for the
            ' CREATE command.
            AlvetraClass.objConn.Open()
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
            AlvetraClass.objConn.Close()
            Exit Sub
        End Try
        AlvetraClass.objConn.Close()

        ' Resets Stop so a previous stop does not end this run at once.
        ckStop.Checked = False
        With Me.ProgressBarSQLTables
            .Minimum = 0
            ' One step per warehouse and table pair: 3 warehouses and 4 tables give 12 steps.
            .Maximum = DTWare.Rows.Count * DtImpTables.Rows.Count
            .Value = 0
            .Step = 1
        End With
        For Each drWare As DataRow In DTWare.Rows
            For Each drTable As DataRow In DtImpTables.Rows
                ' Stopping leaves the label without the completion text.
                If ckStop.Checked Then Exit Sub
                ' Tables come in TableName order, so BillDetails and BillSettl run before
                ' BillTitle and TrsDetails runs before TrsTitle.
                TestSynch(drWare("WareNo"), AlvetraClass.pGetDataSource(drWare("ServerName")), drWare("DatabaseName"), drTable("TableName"))
                ProgressBarSQLTables.PerformStep()
            Next
        Next
        lblTableSynch.Text = "Synch Data Complete"
    End Sub

    ''' <summary>
    ''' Binds only the placeholders sWhere contains, so one helper fits every query. An empty filter
    ''' binds nothing.
    ''' </summary>
    Private Sub AddSynchParameters(ByVal cmd As SqlClient.SqlCommand, ByVal sWhere As String, ByVal sOtherWareNo As String, ByVal oWareNo2 As Object)
        If sWhere.Contains("@TWareNo") Then cmd.Parameters.AddWithValue("@TWareNo", sOtherWareNo)
        If sWhere.Contains("@WareNo2") Then cmd.Parameters.AddWithValue("@WareNo2", oWareNo2)
    End Sub

    ''' <summary>
    ''' Gives local numbers to rows still at number 0, per table. Tables with no case here, such as
    ''' Orders, are left as they are.
    ''' </summary>
    Private Sub RenumberingInvoices(ByVal sOtherTable As String)
        Dim cmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim bExecute As Boolean
        bExecute = True
        With cmd
            .Connection = AlvetraClass.objConn
            Select Case sOtherTable
                Case "BillTitle"
                    ' New titles continue from this year's highest BillNo in BillDate order. With
                    ' a maximum of 40 and three new titles they get 41, 42 and 43. Rows are
                    ' matched back by TInvNo and TInvYear.
                    .CommandText = _
                    "DECLARE @BillNo int " & _
                    "SELECT @BillNo = COALESCE(MAX(BillNo),0) FROM BillTitle WHERE BillYear = YEAR(GETDATE()); " & _
                    "WITH VNewNo AS (SELECT @BillNo + ROW_NUMBER() OVER(ORDER BY BillDate) AS TBillNo, TInvNo, TInvYear " & _
                    vbTab & vbTab & vbTab & "     FROM BillTitle WHERE BillNo = 0) " & _
                    "UPDATE BillTitle SET BillNo = b.TBillNo " & _
                    "FROM BillTitle a INNER JOIN VNewNo b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear " & _
                    "WHERE a.BillNo = 0 "
                    bExecute = True

                Case "BillDetails"
                    ' The stock subtraction must come before BillNo is assigned, because both
                    ' steps select the new detail rows by BillNo = 0. If the order were swapped,
                    ' no quantities would be subtracted. Only rows whose title is already
                    ' numbered are subtracted, once: the others keep 0 and wait for that pass.
                    .CommandText = "WITH VSumQty1 AS ( " & _
                    "     SELECT ProdNumber, SUM(Quantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, PriceId " & _
                    "     FROM BillDetails a " & _
                    "     WHERE BillNo = 0 AND EXISTS (SELECT * FROM BillTitle b WHERE a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo AND b.BillNo <> 0) " & _
                    "     GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId) " & _
                    " UPDATE Items SET IteQty = a.IteQty - b.SumQuantity " & _
                    "FROM Items a INNER JOIN VSumQty1 b " & _
                    "     ON    b.ProdNumber = a.IteNo " & _
                    "     AND   COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " & _
                    "     AND   b.WareNo = a.IteWare " & _
                    "     AND   b.Siz = a.IteSiz " & _
                    "     AND   b.Col = a.IteCol " & _
                    "     AND   b.PriceId = a.PriceId; " & _
                    " UPDATE BillDetails SET BillNo = b.BillNo FROM BillDetails a INNER JOIN BillTitle b " & _
                    "ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo WHERE a.BillNo = 0 "
                    ' The second statement copies the title's BillNo onto its details. Details
                    ' whose title is still at 0 stay at 0.
                    bExecute = True

                Case "BillSettl"
                    ' Settlements take the number of their title, so those whose title is not yet
                    ' numbered keep 0 until a later run.
                    .CommandText = "UPDATE BillSettl SET BillNo = b.BillNo FROM BillSettl a INNER JOIN BillTitle b " & _
                    "ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo WHERE a.BillNo = 0 "
                    bExecute = True

                Case "TrsTitle"
                    ' Same scheme as BillTitle, using TrsYear and TrsDate.
                    .CommandText = "DECLARE @TrsNo int " & _
                    "SELECT @TrsNo = COALESCE(MAX(TrsNo),0) FROM TrsTitle WHERE TrsYear = YEAR(GETDATE()); " & _
                    "WITH VNewNo AS (SELECT @TrsNo + ROW_NUMBER() OVER(ORDER BY TrsDate) AS TTrsNo, TInvNo, TInvYear " & _
                    vbTab & vbTab & vbTab & "     FROM TrsTitle WHERE TrsNo = 0) " & _
                    "UPDATE TrsTitle SET TrsNo = b.TTrsNo " & _
                    "FROM TrsTitle a INNER JOIN VNewNo b ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear " & _
                    "WHERE a.TrsNo = 0 "
                    bExecute = True

                Case "TrsDetails"
                    ' Details also match on WareNo2, which the Trs filter fixes to the local
                    ' warehouse.
                    .CommandText = "UPDATE TrsDetails SET TrsNo = b.TrsNo FROM TrsDetails a INNER JOIN TrsTitle b " & _
                    "ON a.TInvNo = b.TInvNo AND a.TInvYear = b.TInvYear AND a.TWareNo = b.TWareNo AND a.WareNo2 = b.WareNo2 WHERE a.TrsNo = 0 "
                    bExecute = True

                Case Else
                    bExecute = False
            End Select
            If bExecute Then
                Try
                    .ExecuteNonQuery()
                    ' A failure only shows a message, so the caller goes on to close its
                    ' connections.
                    Application.DoEvents()
                Catch ex As SqlClient.SqlException
                    MessageBox.Show("Error: 08 " & sOtherTable & vbCrLf & ex.Message)

                End Try
            End If
        End With
    End Sub
    ''' <summary>
    ''' Streams ClientNo and ClientName from Clients into ClientTest. The count only sizes the table
    ''' progress bar, since the row handler does nothing.
    ''' </summary>
    Private Sub BulkCopyTest()
        Dim ConnStr As String
        Dim bulkCopy As SqlClient.SqlBulkCopy
        Dim ClientCount As Long = 0
        Dim dr As SqlDataReader
        Dim cmd As SqlCommand = New SqlClient.SqlCommand("SELECT COUNT(*) FROM Clients", AlvetraClass.objConn)
        AlvetraClass.objConn.Open()
        ClientCount = Convert.ToInt32(cmd.ExecuteScalar())
        lblCountingRows.Text = "Starting Row Count :- " & ClientCount
        lblCountingRows.Refresh()

        With Me.ProgressBarSQLTables
            .Minimum = 0
            .Maximum = ClientCount
            .Value = 0
        End With

        'ReadData
        cmd.Cancel()
        cmd.Dispose()
        cmd = New SqlClient.SqlCommand("SELECT ClientNo, ClientName FROM Clients ORDER BY ClientNo", AlvetraClass.objConn)
        ' The reader keeps objConn busy, which is why the bulk copy below opens a connection of
        ' its own.
        dr = cmd.ExecuteReader

        'SaveData
        ConnStr = AlvetraClass.objConn.ConnectionString & IIf(AlvetraClass.pConnWithPassword, "; Password=YOUR_PASSWORD;", "")
        bulkCopy = New SqlBulkCopy(ConnStr)

        'Set the database table name.
        bulkCopy.DestinationTableName = "ClientTest"

        AddHandler bulkCopy.SqlRowsCopied, New SqlRowsCopiedEventHandler(AddressOf OnSQLRowCopied)
        bulkCopy.NotifyAfter = 1


        'Copy the data.
        Try
            bulkCopy.WriteToServer(dr)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            dr.Close()
        End Try


        AlvetraClass.objConn.Close()
    End Sub
    ''' <summary>
    ''' Empty handler attached by TestSynch and BulkCopyTest, so the per-row events cost nothing but
    ''' a call.
    ''' </summary>
    Private Sub OnSQLRowCopied(ByVal sender As Object, ByVal e As SqlClient.SqlRowsCopiedEventArgs)
    End Sub

    ''' <summary>
    ''' Shows the running total and advances the row bar by its Step. DoEvents keeps the form and
    ''' the Stop box responsive during WriteToServer.
    ''' </summary>
    Private Sub OnSQLRowInserted(ByVal sender As Object, ByVal e As SqlClient.SqlRowsCopiedEventArgs)
        lblCountingRows.Text = (sRowInserted + e.RowsCopied) & "/" & STotalRowCount
        lblCountingRows.Refresh()
        ProgressBarSQLRows.PerformStep()
        Application.DoEvents()
    End Sub

    Private Sub btnDeleteStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteStat.Click
        ' The replacement is case-sensitive: "Select * FROM X WHERE..." becomes "DELETE FROM X
        ' WHERE...", but "SELECT *" is left unchanged.
        txtSQL.Text = txtSQL.Text.Replace("Select *", "DELETE")
    End Sub


#End Region

#Region "Tab Activity"
    Private Sub btnExtractFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtractFile.Click
        Dim sstr As Integer

        Dim ofd As New OpenFileDialog()
        With ofd
            .Filter = "Zip files (*.zip)|*.zip|All files (*.*)|*.*"
            .ShowDialog()
            .Dispose()
        End With
        ' A cancelled dialog leaves FileName empty, which VB treats as equal to Nothing.
        If ofd.FileName = Nothing Then Exit Sub

        ' The output keeps the path and name but swaps the extension for the one typed:
        ' "backup.zip" with "EXE" becomes "backup.EXE".
        sstr = ofd.FileName.LastIndexOf(".")
        Dim sFileName As String = ofd.FileName.Substring(0, sstr)
        Dim sInputStr As String = ""

        sInputStr = InputBox("Enter File Extention Like EXE", "File Extention", "")
        If sInputStr = "" Then Exit Sub

        Try
            AlvetraClass.DecompressFile(ofd.FileName, sFileName & "." & sInputStr)
            MsgBox("Extract Complete!")
        Catch ex As Exception
            MsgBox("Error while Decompress File " & vbCrLf & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The one txtSQL box moves between tabs. On TabResult it is 70 pixels shorter, and the grid
    ''' starts 2 pixels below it with a height of 518 minus the text height.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab.Name = "TabMain" Then
            txtSQL.Parent = TabMain
            txtSQL.Location = DefltLocation
            txtSQL.Size = DefltSize
        ElseIf TabControl1.SelectedTab.Name = "TabResult" Then
            txtSQL.Parent = TabResult
            txtSQL.Location = New Point(1, 1)
            txtSQL.Size = New Point(DefltSize.X, DefltSize.Y - 70)
            txtSQL.BringToFront()
            grdResult.Location = New Point(grdResult.Location.X, txtSQL.Location.Y + txtSQL.Size.Height + 2)
            grdResult.Size = New Point(grdResult.Size.Width, 518 - txtSQL.Size.Height)
        End If
    End Sub


    ''' <summary>
    ''' Writes each address of the host into txtSQL and always returns 0. With no arguments it uses
    ''' the local host name.
    ''' </summary>
    Public Function GetAllIP(Optional ByVal args() As String = Nothing) As Integer
        Dim sHostString As String = New String("")

        If args Is Nothing Then ' If no command line parameters
            sHostString = System.Net.Dns.GetHostName()
            'assume it's running on the local machine
            txtSQL.Text = txtSQL.Text & "Local Machine's Host Name: " + sHostString + vbCrLf
        Else
            sHostString = args(0)
        End If

        Dim hostnameAndAliases As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(sHostString)
        Dim allAddresses As System.Net.IPAddress() = hostnameAndAliases.AddressList

        Dim i As Int32 = 0
        While i < allAddresses.Length
            txtSQL.Text = txtSQL.Text & "IP Address {0}: {1} " & CStr(i) & "," & allAddresses(i).ToString & vbCrLf
            ' Advances i by one. Math.Max's result is discarded.
            Math.Max(System.Threading.Interlocked.Increment(i), i - 1)
        End While
        GetAllIP = 0
    End Function


    ''' <summary>
    ''' Lists the WinNT directory children of the workgroup and writes only entries of schema class
    ''' "Computer", each with its resolved addresses.
    ''' </summary>
    Public Sub GetAllComputersOnNetwork(ByVal strWorkgroupName As String)
        Dim EntryDomainLevel As New System.DirectoryServices.DirectoryEntry
        Dim EntryPCName As System.DirectoryServices.DirectoryEntry

        Try
            EntryDomainLevel.Path = "WinNT://" & strWorkgroupName
        Catch Ex As Exception
            MsgBox(Ex.Message)
            Exit Sub
        End Try

        For Each EntryPCName In EntryDomainLevel.Children
            If EntryPCName.SchemaClassName = "Computer" Then
                txtSQL.Text = txtSQL.Text & EntryPCName.Name & " " & fnGetIpAddressFromHostName(EntryPCName.Name) & vbCrLf
            End If
        Next

    End Sub

    Private Sub btnGetIPAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetIPAddress.Click
        txtSQL.Text = txtSQL.Text & fnGetIpAddressFromHostName(txtIpHostName.Text) & vbCrLf
    End Sub

    ''' <summary>
    ''' Returns the addresses joined by line breaks with none after the last: two addresses give "a"
    ''' &amp; vbCrLf &amp; "b". On a lookup failure the exception message is returned in their
    ''' place.
    ''' </summary>
    Private Function fnGetIpAddressFromHostName(ByVal pHostName As String)
        fnGetIpAddressFromHostName = ""
        Dim sHostName As String = pHostName
        Dim arrIPAddresses As System.Net.IPHostEntry
        Dim intIPAddress As Integer
        Dim ip As System.Net.IPAddress

        Try
            arrIPAddresses = System.Net.Dns.GetHostByName(sHostName)
            intIPAddress = 0
            For Each ip In arrIPAddresses.AddressList
                fnGetIpAddressFromHostName = fnGetIpAddressFromHostName & ip.ToString
                intIPAddress = intIPAddress + 1
                If Not arrIPAddresses.AddressList.Length = intIPAddress Then
                    fnGetIpAddressFromHostName = fnGetIpAddressFromHostName & vbCrLf
                End If
            Next
        Catch ee As Exception
            fnGetIpAddressFromHostName = ee.Message
        End Try
    End Function

    ''' <summary>
    ''' Reverse lookup through Dns.GetHostEntry. Any failure returns the exception message as the
    ''' result.
    ''' </summary>
    Private Function fnGetHostNameFromIpAddress(ByVal pIpAddress As String)
        fnGetHostNameFromIpAddress = ""

        Dim sIPAddress As String = pIpAddress
        Dim arrIPAddresses As System.Net.IPHostEntry

        Try
            arrIPAddresses = System.Net.Dns.GetHostEntry(sIPAddress)

            fnGetHostNameFromIpAddress = arrIPAddresses.HostName

        Catch ee As Exception
            fnGetHostNameFromIpAddress = ee.Message
        End Try

    End Function

    ''' <summary>
    ''' Pings with a 2000 ms timeout. When a port is given, the result comes only from the TCP
    ''' connect, which reports a reply or the exception message. A ping that throws returns its
    ''' message.
    ''' </summary>
    Private Function fnCheckPortNo(ByVal pIpAddress As String, ByVal pPortNo As String) As String
        fnCheckPortNo = ""
        Dim result As Boolean = False

        Try
            result = My.Computer.Network.Ping(pIpAddress, 2000)
            If Not pPortNo = "" Then
                Dim tcpc As System.Net.Sockets.TcpClient = New System.Net.Sockets.TcpClient()
                Try
                    tcpc.Connect(pIpAddress, pPortNo)
                    fnCheckPortNo = "Reply from: " & pIpAddress & ":" & pPortNo
                Catch ex As Exception
                    fnCheckPortNo = ex.Message
                End Try
            Else
                ' Without a port the ping alone tells whether the host answers.
                fnCheckPortNo = IIf(result, "Reply from: ", "No reply from: ") & pIpAddress & " No Port found"
            End If

        Catch ee As Exception
            fnCheckPortNo = ee.Message
        End Try


    End Function

#End Region

End Class

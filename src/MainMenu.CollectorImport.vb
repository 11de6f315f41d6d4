' Moves data collected on a handheld data collector into the main SQL Server database. The menu
' handler lists the collector folders and asks which one to use. It opens that collector's
' Inventory.sdf file and counts the rows in three of its tables. It then runs the inventory,
' transfer and zone imports in that order, passing one ByRef error flag through all of them. The
' inventory import asks SQL Server CE to write one INSERT fragment per counted line, sends these
' in batches to the InvDetailsTemp staging table, and then builds the inventory header and details
' from the staged rows.
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

#Region "Data Collector"
    Private Sub ImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportToolStripMenuItem.Click
        Dim strPath As String = Application.StartupPath & "\Data Collector\Import"
        Dim dt As New DataTable
        With dt
            If .Columns.Count = 0 Then
                .Columns.Add("Name", System.Type.GetType("System.String"))
                .Columns.Add("Path", System.Type.GetType("System.String"))
                Dim dirF As DirectoryInfo
                Dim dr As DataRow
                Dim s As String
                ' Each subfolder of the Import folder becomes one row in the selection grid.
                ' Directory.GetDirectories throws if the Import folder itself does not exist.
                For Each s In Directory.GetDirectories(strPath)
                    dirF = New DirectoryInfo(s)
                    dr = .NewRow
                    dr(0) = dirF.Name
                    dr(1) = dirF.FullName
                    .Rows.Add(dr)
                Next
            End If
        End With
        SelectDataCollector.grd.DataSource = Nothing
        SelectDataCollector.grd.DataSource = dt
        SelectDataCollector.ShowDialog()
        SelectDataCollector.Dispose()

        ' pstrDataCollectorName is read after the dialog closes, and an empty value stops the
        ' import before any file path is built.
        If pstrDataCollectorName = "" Then
            MsgBox("No Data Collector Name Selected!")
            Exit Sub
        End If

        ' For a collector named DC1 the file checked is StartupPath\Data
        ' Collector\Import\DC1\Inventory.sdf.
        strPath += "\" & pstrDataCollectorName & "\Inventory"
        If File.Exists(strPath & ".sdf") Then
            Dim strCnx As String = "Data Source='" & strPath & ".sdf';"
            Dim cnx As New SqlCeConnection(strCnx)
            Dim blnError As Boolean = False
            Dim IsZeroQty As Boolean = False
            ' The collector file holds three tables: counted lines (InvDetails), transfers between
            ' warehouses (TrsDetails) and product locations (TrsWareZone). Each import runs only when
            ' its table has rows; an empty transfer table would otherwise still write a zero transfer.
            Dim intInvRows As Integer = CollectorRowCount(cnx, "InvDetails")
            Dim intTrsRows As Integer = CollectorRowCount(cnx, "TrsDetails")
            Dim intZoneRows As Integer = CollectorRowCount(cnx, "TrsWareZone")
            If intInvRows = 0 And intTrsRows = 0 And intZoneRows = 0 Then
                MsgBox("No data found to Import.")
                Exit Sub
            End If
            If intInvRows > 0 Then
                ImportInvertoryFromDataCollector(cnx, blnError)
            End If
            ' A later import runs only if every earlier step left blnError False, so a failed
            ' inventory import also skips the transfer and zone imports.
            If blnError = False And intTrsRows > 0 Then
                ImportTransferFromDataCollector(cnx, blnError)
            End If
            If blnError = False And intZoneRows > 0 Then
                ImportWareZoneFromDataCollector(cnx, blnError)
            End If
            ' The collector file is deleted only when every step that ran succeeded, so a failed
            ' import can be retried on the same file.
            If blnError = False And IsZeroQty = False Then
                MsgBox("Import Data Complete!", MsgBoxStyle.Information, "Import")
                Try
                    File.Delete(strPath & ".sdf")
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Attention!")
                End Try
            End If
        Else
            MsgBox("No data found to Import.")
        End If
    End Sub
    ''' <summary>
    ''' Rows in one table of the collector file; 0 when the table is missing or cannot be read
    ''' (older collector files have no TrsDetails or TrsWareZone).
    ''' </summary>
    Private Function CollectorRowCount(ByVal conn As SqlCeConnection, ByVal strTable As String) As Integer
        Dim adp As New SqlCeDataAdapter
        Dim dt As New DataTable
        adp.SelectCommand = New SqlCeCommand
        adp.SelectCommand.Connection = conn
        ' The table name is concatenated into the SQL, and every caller in this file passes a
        ' fixed literal.
        adp.SelectCommand.CommandText = "SELECT COUNT(*) FROM " & strTable
        Try
            adp.Fill(dt)
        Catch ex As Exception
            Return 0
        End Try
        If dt.Rows.Count = 0 Then Return 0
        ' COUNT(*) returns a single row, and CInt turns its first column into the row count.
        Return CInt(dt.Rows(0).Item(0))
    End Function

    ''' <summary>
    ''' Imports InvDetails from the collector, then creates an InvTitle record and moves the staged
    ''' lines into InvDetails. On any failure that stops the import it sets blnError to True, which
    ''' prevents the caller from deleting the collector file.
    ''' </summary>
    Private Sub ImportInvertoryFromDataCollector(ByVal conn As SqlCeConnection, ByRef blnError As Boolean)
        Dim adpCe As New SqlCeDataAdapter
        Dim dtCe As New DataTable
        With adpCe
            .SelectCommand = New SqlCeCommand
            With .SelectCommand
                .Connection = conn
                .CommandText = "SELECT Code, WareNo, ZoneNo, InventoryNo FROM InvDetails "
            End With
            Try
                .Fill(dtCe)
            Catch QExp As SqlCeException
                MsgBox(QExp.Message)
            End Try
        End With
        Dim intInvNo As Integer = 0, intWareNo As Integer = 0
        If dtCe.Rows.Count > 0 Then
            ' The inventory and warehouse numbers from the first collector row are used for the
            ' whole import, and the later rows' values are not compared.
            intInvNo = dtCe.Rows(0)("InventoryNo")
            intWareNo = dtCe.Rows(0)("WareNo")
        End If

        Dim adpCei As New SqlCeDataAdapter
        Dim dtCei As New DataTable
        With adpCei
            .SelectCommand = New SqlCeCommand
            With .SelectCommand
                .Connection = conn
                ' SQL Server CE builds one "SELECT ... UNION ALL " text per row with 18 values in
                ' the column order of the INSERT below. The first two zeros stand in for InvNo and
                ' InvYear. ExpDate becomes 'yyyy-mm-01' with a zero-padded month (month 3 gives
                ' '03'), or NULL when ExpDate is null, because concatenating null yields null and
                ' COALESCE then returns NULL. PcName has its quotes doubled twice, because it
                ' passes through a CE literal and then a SQL Server literal.
                .CommandText = "SELECT  'SELECT 0, 0, '+ LTRIM(STR(Code))+ ', '+ LTRIM(STR(Quantity, 20, 2))+', '         +COALESCE(+''''+LTRIM(STR(DATEPART(yy,ExpDate)))+'-'+REPLACE(STR(DATEPART(mm,ExpDate),2),' ','0')+'-01''','NULL')+', ' " & vbTab & vbTab & "+ LTRIM(STR(Discount, 20, 2))+', 0, '+ LTRIM(STR(Cost, 20, 2))+', '+ LTRIM(STR(Sale, 20, 2))+', ' " & vbTab & vbTab & "+ LTRIM(STR(Vat, 20, 2))+', '+ LTRIM(STR(WareNo))+', '+ LTRIM(STR(Id))+', ''" & Replace(PcName, "'", "''''") & "'', 1, 1, 0, 1, 0 UNION ALL ' FROM InvDetails "
            End With
            Try
                .Fill(dtCei)
            Catch QExp As SqlCeException
                MsgBox(QExp.Message)
            End Try
        End With
        ' An empty result, including one left by a failed Fill above, ends the import as an error.
        If dtCei.Rows.Count = 0 Then
            MsgBox("No data found to import!", MsgBoxStyle.Critical, "Attention!")
            blnError = True
            Exit Sub
        End If

        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' Staging rows for this station left by an earlier run are removed first, so they are
            ' not merged into this import.
            .CommandText = "Delete FROM InvDetailsTemp WHERE StationId = @StationId; "
            .Parameters.AddWithValue("@StationId", PcName)
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show("Error C1/12 " & ex.Message)
                objConn.Close()
                blnError = True
                Exit Sub
            End Try
            objConn.Close()
        End With
        Dim sqlLine As String = ""
        Dim sqlLines As String = ""
        Dim i As Integer = 0

        blnError = False
        sqlLine = "INSERT INTO InvDetailsTemp (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, PriceId) "
        For index As Integer = 0 To dtCei.Rows.Count - 1
            i += 1
            sqlLines &= dtCei.Rows(index).Item(0) & vbNewLine
            ' A batch is sent after every 1000 rows and after the last row. The counter is reset
            ' only after a successful send.
            If i >= 1000 Or index = dtCei.Rows.Count - 1 Then
                Dim cmd2 As New SqlCommand
                With cmd2
                    .Connection = objConn
                    ' Each fragment ends with " UNION ALL " (11 characters) plus a two-character
                    ' newline. Dropping the last 12 characters removes "UNION ALL " and the
                    ' newline, so the final SELECT closes the statement.
                    .CommandText = sqlLine & sqlLines.Substring(0, sqlLines.Length - 12) + " ;"
                    Try
                        objConn.Open()
                        .ExecuteNonQuery()
                        i = 0
                        sqlLines = Nothing
                        sqlLines = ""
                    Catch exp As SqlException
                        MsgBox(exp.Message)
                        objConn.Close()
                        blnError = True
                        Exit For
                    End Try
                    objConn.Close()
                End With
            End If
        Next
        objConn.Close()
        ' The collector's rows are deleted only after every batch reached InvDetailsTemp and the
        ' inventory was saved. Leftover staging rows are cleared by the next import.
        If blnError = False Then
            Try
                Dim invNo As Integer = 0
                ' The new inventory number is taken for the current year from InvTitle's InvNo and
                ' InvYear columns.
                invNo = FillInvAutoNbr("InvTitle", "InvNo", "InvYear", Now.Year, objConn, "")
                Dim cmd3 As New SqlCommand
                With cmd3
                    .Connection = objConn
                    .CommandTimeout = 500
                    objConn.Open()
                    With .Parameters
                        .AddWithValue("@InvNo", invNo)
                        .AddWithValue("@InvYear", Now.Year)
                        .AddWithValue("@InvDate", Now)
                        .AddWithValue("@InventoryNo", intInvNo)
                        .AddWithValue("@InvWareNo", intWareNo)
                        ' For inventory number 15 the reference reads "DC 15-" followed by the
                        ' current year.
                        .AddWithValue("@InvRef", "DC " & invNo & "-" & Now.Year)
                        .AddWithValue("@InvLowRate", 1)
                        .AddWithValue("@InvCurrency", 1)
                        .AddWithValue("@EmpNo", pCurrentUser)
                        .AddWithValue("@StationId", PcName)
                    End With
                    .CommandText = "INSERT INTO InvTitle        (InvNo, InvYear, InvDate, InventoryNo, InvWareNo, InvRef, InvCurrency, InvLowRate, EmpNo) " & _
                    "VALUES (@InvNo, @InvYear, @InvDate, @InventoryNo, @InvWareNo, @InvRef, @InvCurrency, @InvLowRate, @EmpNo); "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/1 " & ex.Message)
                        objConn.Close()
                        blnError = True
                        Exit Sub
                    End Try
                    ' This replaces the zero placeholders written by the generated SELECTs with
                    ' the real number and year, for this station's rows only.
                    .CommandText = "UPDATE InvDetailsTemp SET InvNo = @InvNo, InvYear = @InvYear WHERE StationId = @StationId ; "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/2 " & ex.Message)
                        objConn.Close()
                        blnError = True
                        Exit Sub
                    End Try

                    ' ExpDate is copied as a month/01/year string, and a null VolNo is stored as
                    ' 0.
                    .CommandText = "INSERT INTO InvDetails       (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Initial, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, VolNo, PriceId) " & _
                                        "SELECT InvNo, InvYear, ProdNumber, Quantity, LTRIM(STR(MONTH(ExpDate))) + '/01/' + LTRIM(STR(YEAR(ExpDate))) AS ExpDate , Discount, CDiscount, Initial, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, COALESCE(VolNo,0) AS VolNo, PriceId " & _
                                        "FROM InvDetailsTemp WHERE StationId = @StationId;"
                    ' A failure here sets blnError but does not stop the steps below. Its only
                    ' effect is that the collector's table is not cleared.
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/3 " & ex.Message)
                        blnError = True
                    End Try
                    Dim intPartility As Integer = 0
                    .CommandText = "SELECT InvDetailsType FROM Inventory WHERE InvNo = @InventoryNo ;"
                    Try
                        intPartility = .ExecuteScalar()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/13 " & ex.Message)
                    End Try
                    Dim IsPartialityAmount As Boolean
                    ' Any value other than 0 or 1 leaves IsPartialityAmount at its default of
                    ' False.
                    If intPartility = 0 Then
                        IsPartialityAmount = False
                    ElseIf intPartility = 1 Then
                        IsPartialityAmount = True
                    End If

                    ' These three Inventory calls run in this order with the new number, the
                    ' current year, and the warehouse and inventory numbers taken from the first
                    ' collector row.
                    Inventory.InsertQtyIntoItems(invNo, Now.Year, True)
                    Inventory.InsertDataFromItems(invNo, Now.Year, intWareNo, intInvNo, IsPartialityAmount)
                    Inventory.UpdateQtyExistInInvItems(invNo, Now.Year, "+", intInvNo, IsPartialityAmount)

                    ' The staging rows are removed once they have been copied into InvDetails.
                    .CommandText = "Delete FROM InvDetailsTemp WHERE StationId = @StationId; "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/12 " & ex.Message)
                    End Try

                    objConn.Close()
                End With
                ' conn is opened explicitly here, while the earlier Fill calls opened and closed
                ' it on their own.
                If blnError = False Then
                    Dim cmd2 As New SqlCeCommand
                    With cmd2
                        .Connection = conn
                        .CommandText = "DELETE FROM InvDetails "
                        Try
                            conn.Open()
                            .ExecuteNonQuery()
                        Catch ex As SqlCeException
                            MsgBox(ex.Message)
                        End Try
                        conn.Close()
                    End With
                End If
            Catch exp As Exception
                MsgBox("Error while importing Data!, The file in use", MsgBoxStyle.Critical, "Attention")
                objConn.Close()
                blnError = True
                Exit Sub
            End Try
        Else
            blnError = True
            MsgBox("Error while importing Data")
        End If
    End Sub
#End Region
End Class

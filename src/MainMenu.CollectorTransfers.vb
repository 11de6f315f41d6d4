Imports System
Imports System.Threading
Imports Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Math
Imports Microsoft.Win32
Imports System.Threading.Thread
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.Shared
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource


Imports MultiLibrary
Imports MultiLibrary.AlvetraClass

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the collector's transfer lines into TrsDetails under a newly reserved transfer
    ''' number, writes the matching TrsTitle header, then moves stock in Items from the source
    ''' warehouse to the destination. The collector's TrsDetails rows are cleared only when blnError
    ''' stays False, and the caller checks the same flag before the zone import runs.
    ''' </summary>
    Private Sub ImportTransferFromDataCollector(ByVal conn As SqlCeConnection, ByRef blnError As Boolean)
        ' The number is taken before any detail row exists. Every detail row, the header and the
        ' undo delete below all use it together with the current year.
        Dim intCurrTrsNo As String = FillInvAutoNbr("TrsTitle", "TrsNo", "TrsYear", Now.Year, objConn, "")
        Dim dataAdapter1 As New SqlCeDataAdapter
        Dim table1 As New DataTable
        dataAdapter1.SelectCommand = New SqlCeCommand
        With dataAdapter1.SelectCommand
            .Connection = conn
            ' Builds one SQL Server SELECT per collector row whose 21 values follow the INSERT
            ' column list below. They are type 'Out', the source WareNo, the target WareNo2, and
            ' StationId with quotes doubled and "Transfer" appended. Then come fixed 1, 1, 1, 0, 0
            ' for Siz, Col, TrsConfirm, TrsReturn and PriceId, and finally WareNo, TrsNo and the
            ' year for TWareNo, TInvNo and TInvYear. A station "PC1" becomes 'PC1Transfer'.
            .CommandText = "SELECT 'SELECT " & intCurrTrsNo & ", " & Now.Year & ", ''Out'', '+ LTRIM(STR(Code))+ ', '+ LTRIM(STR(Quantity, 20, 2))+', '        " _
                & "+COALESCE(+''''+LTRIM(STR(DATEPART(yy,ExpDate)))+'-'+REPLACE(STR(DATEPART(mm,ExpDate),2),' ','0')+'-01''','NULL')+', ' " & vbTab & vbTab _
                & "+ LTRIM(STR(Cost, 20, 2))+', '+ LTRIM(STR(Sale, 20, 2))+', ' " & vbTab & vbTab _
                & "+ LTRIM(STR(Vat, 20, 2))+', '+ LTRIM(STR(WareNo))+', '+ LTRIM(STR(WareNo2))+', '+ LTRIM(STR(Id))+', '''+ REPLACE(StationId,'''','''''')+'Transfer'','+        " _
                & "+' 1, 1, 1, 0, 0, '+ LTRIM(STR(WareNo)) + ', " & intCurrTrsNo & ", " & Now.Year & " UNION ALL ' FROM TrsDetails "
        End With
        Try
            dataAdapter1.Fill(table1)
        Catch myException As SqlCeException
            MsgBox(myException.Message)
            blnError = True
            Exit Sub
        End Try
        Dim strTSQL As String = ""
        Dim strTVALUES As String = ""
        Dim intTCount As Integer = 0
        blnError = False
        strTSQL = "INSERT INTO TrsDetails (TrsNo, TrsYear, TrsType, ProdNumber, Quantity, ExpDate, Cost, Sale, Vat, WareNo, WareNo2, Id, StationId, Siz, Col, TrsConfirm, TrsReturn, PriceId, TWareNo, TInvNo, TInvYear) "
        For i As Integer = 0 To table1.Rows.Count - 1
            intTCount = intTCount + 1
            strTVALUES = strTVALUES & table1.Rows(i).Item(0) & vbNewLine
            ' Sends a batch at 1000 fragments and at the last row. An empty collector table runs
            ' no batch.
            If intTCount >= 1000 Or i = table1.Rows.Count - 1 Then
                Dim command As New SqlCommand
                With command
                    .Connection = objConn
                    ' Drops the final "UNION ALL " and line break (12 characters), so the last
                    ' SELECT ends the statement.
                    .CommandText = strTSQL & strTVALUES.Substring(0, strTVALUES.Length - 12) & " ;"
                    Try
                        objConn.Open()
                        .ExecuteNonQuery()
                        intTCount = 0
                        strTVALUES = Nothing
                        strTVALUES = ""
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                        objConn.Close()
                        blnError = True
                        Exit For
                    End Try
                    objConn.Close()
                End With
            End If
        Next
        objConn.Close()
        ' Each batch commits on its own, so after a failed batch the earlier batches are already
        ' in TrsDetails. This delete removes them by transfer number and year.
        If blnError Then
            Dim cmdUndo As New SqlCommand("DELETE FROM TrsDetails WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear", objConn)
            cmdUndo.Parameters.AddWithValue("@TrsNo", intCurrTrsNo)
            cmdUndo.Parameters.AddWithValue("@TrsYear", Now.Year)
            Try
                objConn.Open()
                cmdUndo.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
            Exit Sub
        End If
        '---------------------------'
        Dim dataAdapter2 As New SqlDataAdapter
        Dim table2 As New DataTable
        dataAdapter2.SelectCommand = New SqlCommand
        With dataAdapter2.SelectCommand
            .Connection = objConn
            ' Totals per station and warehouse pair for the new transfer. For Cost 10, Quantity 2
            ' and Vat 11 this gives Total 20, TotalWithVAT 20 (only lines with nonzero Vat count),
            ' TotalVAT 2.2 and TotalTTC (10 + 1.1) × 2 = 22.2.
            .CommandText = "SELECT StationId, WareNo, WareNo2, COALESCE(SUM(Cost * Quantity), 0) AS Total, " _
                        & "COALESCE(SUM(((Cost * Quantity) * (CASE WHEN Vat <> 0 THEN 1 ELSE 0 END))), 0) AS TotalWithVAT, COALESCE(SUM(((Cost * Quantity) * Vat / 100)), 0) AS TotalVAT, " _
                        & "COALESCE(SUM((((Cost + (Cost / 100 * Vat)) * Quantity))), 0) AS TotalTTC, " _
                        & "COALESCE(SUM(Quantity), 0) AS Qty, COUNT(StationId) AS RCount " _
                        & "FROM TrsDetails WHERE TrsNo = " & intCurrTrsNo & " AND TrsYear = " & Now.Year & " " _
                        & "GROUP BY TrsNo, TrsYear, StationId, WareNo, WareNo2 "
        End With
        Try
            dataAdapter2.Fill(table2)
        Catch ex As SqlException
            MsgBox(ex.Message)
            blnError = True
        End Try
        Dim myWareNo, myWareNo2 As Integer
        Dim myStationId As String = ""
        Dim myTotal, myTotalVat, myTotalAll, myTotalWithVat As Double
        Dim mytotalqty, myRecords As Double
        ' Only the first group is read, so the header carries one station and one warehouse pair
        ' even when the collector rows hold several.
        If table2.Rows.Count <> 0 Then
            myWareNo = CInt(table2.Rows(0).Item("WareNo"))
            myWareNo2 = CInt(table2.Rows(0).Item("WareNo2"))
            myStationId = CStr(table2.Rows(0).Item("StationId"))
            ' Rounds to two decimals by formatting with "n2" and parsing the text back under the
            ' same culture, so 12.347 becomes 12.35.
            myTotal = Convert.ToDecimal(CDec(table2.Rows(0).Item("Total")).ToString("n2"))
            myTotalWithVat = Convert.ToDecimal(CDec(table2.Rows(0).Item("TotalWithVAT")).ToString("n2"))
            myTotalVat = Convert.ToDecimal(CDec(table2.Rows(0).Item("TotalVAT")).ToString("n2"))
            myTotalAll = Convert.ToDecimal(CDec(table2.Rows(0).Item("TotalTTC")).ToString("n2"))
            mytotalqty = CDbl(table2.Rows(0).Item("Qty"))
            myRecords = CDbl(table2.Rows(0).Item("RCount"))
        Else
            ' With no detail rows found, the header gets zero totals, warehouses 0 and an empty
            ' station.
            myTotal = "0.00"
            myTotalWithVat = "0.00"
            myTotalVat = "0.00"
            myTotalAll = "0.00"
        End If

        Dim command2 As New SqlCommand
        With command2
            .Connection = objConn
            .Parameters.AddWithValue("@TrsNo", intCurrTrsNo)
            .Parameters.AddWithValue("@TrsYear", Now.Year)
            .Parameters.AddWithValue("@TrsDate", Now)
            .Parameters.AddWithValue("@TrsLowRate", 1)
            .Parameters.AddWithValue("@TrsCurrency", 1)
            .Parameters.AddWithValue("@TrsTotal", myTotal)
            .Parameters.AddWithValue("@TrsTotalVat", myTotalVat)
            .Parameters.AddWithValue("@TrsTotalTtc", CDec(myTotalAll))
            .Parameters.AddWithValue("@TrsTotalWithVat", CDec(myTotalWithVat))
            .Parameters.AddWithValue("@StationId", myStationId)
            .Parameters.AddWithValue("@EmpNo", pCurrentUser)
            .Parameters.AddWithValue("@WareNo1", myWareNo)
            .Parameters.AddWithValue("@WareNo2", myWareNo2)
            .Parameters.AddWithValue("@TrsRef", myWareNo & "-" & intCurrTrsNo & "-" & Now.Year)
            ' Removes the "Transfer" suffix added to StationId, so 'PC1Transfer' gives "Sent From
            ' Data Collector PC1".
            .Parameters.AddWithValue("@TrsNote", "Sent From Data Collector " & myStationId.Replace("Transfer", "") & "")
            ' TWareNo comes from the first row of the local configuration table, not from the
            ' collector.
            .Parameters.AddWithValue("@TWareNo", pDTConfig.Rows(0).Item("WareNo"))
            ' TInvNo and TInvYear reuse the transfer number and year. The header is stored with
            ' TrsConfirm 0.
            .CommandText = "INSERT INTO TrsTitle " & _
                            "       (TrsNo, TrsYear, TrsDate, TrsCurrency, TrsLowRate, TrsTotal, EmpNo, WareNo1, WareNo2, TrsConfirm, TrsRef, TrsNote, TWareNo, TInvNo, TInvYear, " & _
                            "TrsTotalVat, TrsTotalTtc, TrsTotalWithVat) " & _
                            "VALUES (@TrsNo, @TrsYear, @TrsDate, @TrsCurrency, @TrsLowRate, @TrsTotal, @EmpNo, @WareNo1, @WareNo2, 0, @TrsRef, @TrsNote, @TWareNo, @TrsNo, @TrsYear, " & _
                            "@TrsTotalVat, @TrsTotalTtc, @TrsTotalWithVat); "
            ' The connection stays open until the close further down, because the two Trs helpers
            ' run on objConn without opening it.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch exSQL As SqlException
                MessageBox.Show("Error T1/1 " & exSQL.Message)
                blnError = True
                ' The details are taken back, so a new import can use this transfer number again.
                .CommandText = "DELETE FROM TrsDetails WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
                Exit Sub
            End Try
            ' Stock moves in three steps. First, while WareNo is still the source warehouse, the
            ' summed quantities are subtracted from matching Items rows.
            TrsUpdateQtyExistInItems(intCurrTrsNo, Now.Year, "-", True)
            ' Relabels the details with the destination warehouse for a while, so the view joins
            ' against the destination's Items rows.
            .CommandText = "UPDATE TrsDetails SET WareNo = @WareNo2 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
            Try
                .ExecuteNonQuery()
            Catch exSQL As SqlException
                blnError = True
                MessageBox.Show("Error T1/5 " & exSQL.Message)
            End Try
            ' Adds to destination rows that already exist, then inserts the missing ones with
            ' their full quantity. In this order a new row is not counted twice: inserting first
            ' would let the update add the same quantity again, so 5 would become 10.
            TrsUpdateQtyExistInItems(intCurrTrsNo, Now.Year, "+", True)
            TrsInsertQtyIntoItems(intCurrTrsNo, Now.Year, False)
            ' Restores WareNo to the source warehouse, so the stored details keep the sending
            ' side. An error in either relabel only sets blnError; the header and the stock
            ' changes already made stay in place.
            .CommandText = "UPDATE TrsDetails SET WareNo = @WareNo1 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
            Try
                .ExecuteNonQuery()
            Catch exSQL As SqlException
                blnError = True
                MessageBox.Show("Error T1/5 " & exSQL.Message)
            End Try
            objConn.Close()
        End With
        ' The collector's transfer rows are cleared only when every step above left blnError
        ' False.
        If blnError = False Then
            Dim command3 As New SqlCeCommand
            With command3
                .Connection = conn
                .CommandText = "DELETE FROM TrsDetails "

                Try
                    conn.Open()
                    .ExecuteNonQuery()
                Catch ex As SqlCeException
                    MsgBox(ex.Message)
                End Try
                conn.Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Sends the collector's product locations to ProdZone in batches of up to 1000. Each batch is
    ''' one script that declares its own table variable and fills it. It then updates the zone and
    ''' bin of ProdZone rows matched by product and warehouse, and inserts rows for pairs that have
    ''' none. The table variable lives only for that batch, so declaring it again in every batch
    ''' does not clash.
    ''' </summary>
    Private Sub ImportWareZoneFromDataCollector(ByVal conn As SqlCeConnection, ByRef blnError As Boolean)
        Dim dataAdapter1 As New SqlCeDataAdapter
        Dim table1 As New DataTable
        dataAdapter1.SelectCommand = New SqlCeCommand
        With dataAdapter1.SelectCommand
            .Connection = conn
            ' Each fragment is a SELECT of Code, WareNo, ZoneNo and BinNo ending in "UNION ALL ",
            ' in the order of the temporary table's INSERT column list.
            .CommandText = "SELECT 'SELECT '+ LTRIM(STR(Code))+ ', '+ LTRIM(STR(WareNo))+', '+ LTRIM(STR(ZoneNo)) +', '+ LTRIM(STR(BinNo)) +' UNION ALL ' FROM TrsWareZone "
        End With
        Try
            dataAdapter1.Fill(table1)
        Catch myException As SqlCeException
            MsgBox(myException.Message)
            blnError = True
            Exit Sub
        End Try
        Dim sql1 As String = "DECLARE @TempTrsWareZone table(Code int, WareNo int, ZoneNo int, BinNo int) "
        Dim sql2 As String = " UPDATE ProdZone SET ZoneNo = b.ZoneNo, BinNo = b.BinNo FROM ProdZone a INNER JOIN @TempTrsWareZone b " & _
                        "   ON a.ProdNumber = b.Code AND a.WareNo = b.WareNo " & _
                        " INSERT INTO ProdZone (ProdNumber, ZoneNo, BinNo, WareNo) SELECT a.Code, a.ZoneNo, a.BinNo, a.WareNo FROM @TempTrsWareZone a " & _
                        "LEFT OUTER JOIN ProdZone b " & _
                        "   ON a.Code = b.ProdNumber AND a.WareNo = b.WareNo WHERE b.ProdNumber IS NULL "
        Dim strTSQL As String = ""
        Dim strTVALUES As String = ""
        Dim intTCount As Integer = 0
        blnError = False
        strTSQL = "INSERT INTO @TempTrsWareZone (Code, WareNo, ZoneNo, BinNo) "
        For i As Integer = 0 To table1.Rows.Count - 1
            intTCount = intTCount + 1
            strTVALUES = strTVALUES & table1.Rows(i).Item(0) & vbNewLine
            If intTCount >= 1000 Or i = table1.Rows.Count - 1 Then
                Dim command As New SqlCommand
                With command
                    .Connection = objConn
                    ' The script runs in this order: declaration, fill, then the ProdZone update
                    ' and insert, closed with a semicolon.
                    .CommandText = sql1 & strTSQL & strTVALUES.Substring(0, strTVALUES.Length - 12) & sql2 & " ;"
                    Try
                        objConn.Open()
                        .ExecuteNonQuery()
                        intTCount = 0
                        strTVALUES = Nothing
                        strTVALUES = ""
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                        objConn.Close()
                        blnError = True
                        Exit For
                    End Try
                    objConn.Close()
                End With
            End If
        Next
        objConn.Close()
    End Sub

    ''' <summary>
    ''' Adds or subtracts a transfer's summed quantities in Items. pPlusMinus goes straight into the
    ''' SQL text, so it must be "+" or "-"; with "-", an item at 10 with SumQuantity 3 ends at 7.
    ''' objConn must already be open, because this method neither opens nor closes it. A failure
    ''' shows a message and is not reported to the caller.
    ''' </summary>
    Private Sub TrsUpdateQtyExistInItems(ByVal pParamInvNo As Integer, _
                                         ByVal pParamInvYear As Integer, _
                                         ByVal pPlusMinus As String, _
                                         ByVal pByPriceId As Boolean)
        Dim add As String = ""
        If pByPriceId = True Then
            ' With pByPriceId set, rows must also match on PriceId, so one product held at two
            ' prices is updated separately.
            add = add & " AND b.PriceId = a.PriceId "
        End If
        Dim cmdTRS1 As New SqlClient.SqlCommand
        With cmdTRS1
            .Connection = objConn
            .CommandText = "UPDATE Items " _
                    & "SET IteQty = a.IteQty " & pPlusMinus & " b.SumQuantity " _
                    & "FROM Items a " _
                    & "INNER JOIN ViewSumQtyTrsD b " _
                    & "     ON   a.IteNo = b.ProdNumber " _
                    & "     AND  COALESCE(b.ExpDate, 0) = COALESCE(a.IteExpdate, 0) " _
                    & "     AND  b.WareNo = a.IteWare " _
                    & "     AND  b.Siz = a.IteSiz " _
                    & "     AND  b.Col = a.IteCol " & add _
                    & " WHERE b.TrsNo = @InvNo AND b.TrsYear = @InvYear "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
        End With
        Try
            cmdTRS1.ExecuteNonQuery()
        Catch ex As SqlClient.SqlException
            MsgBox("Error C1/7 " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts Items rows for a transfer's products that have no matching row yet, matched on
    ''' product, expiry, warehouse, size, color and PriceId. With pInsertQtyZero the rows start at
    ''' 0; otherwise they take the summed quantity. Like the update helper, it needs objConn to be
    ''' open already.
    ''' </summary>
    Private Sub TrsInsertQtyIntoItems(ByVal pParamInvNo As Integer, ByVal pParamInvYear As Integer, ByVal pInsertQtyZero As Boolean)
        Dim selectQty As String = " a.SumQuantity "
        If pInsertQtyZero = True Then
            selectQty = " 0 AS Qty "
        End If
        Dim strTrsQtySource As String = ""
        ' When the configuration character at index 36 is 0, quantities are summed over all prices
        ' and each row gets Sale 0 and PriceId 0. That gives one Items row per product, expiry,
        ' warehouse, size and color; otherwise each price in the view gets its own row.
        If CDbl(pCurrentConfig.Substring(36, 1)) = 0 Then
            strTrsQtySource = "(SELECT TrsNo, TrsYear, ProdNumber, SUM(SumQuantity) AS SumQuantity, ExpDate, WareNo, Siz, Col, 0 AS Sale, 0 AS PriceId " & _
                            " FROM ViewSumQtyTrsD " & _
                            " GROUP BY TrsNo, TrsYear, ProdNumber, ExpDate, WareNo, Siz, Col) "
        Else
            strTrsQtySource = "ViewSumQtyTrsD"
        End If
        Dim cmdTRS2 As New SqlClient.SqlCommand
        With cmdTRS2
            .Connection = objConn
            ' Price and PriceNew both take the Sale value from the source.
            .CommandText = "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " _
                    & "  SELECT a.ProdNumber, " & selectQty & ", a.ExpDate, a.WareNo, a.Siz, a.Col, a.Sale, a.PriceId, a.Sale FROM " _
                    & " " & strTrsQtySource & " a LEFT OUTER JOIN Items b " _
                    & "      ON a.ProdNumber = b.IteNo AND COALESCE (a.ExpDate, 0) = COALESCE (b.IteExpdate, 0) " _
                    & "      AND a.WareNo = b.IteWare AND a.Siz = b.IteSiz AND a.Col = b.IteCol AND a.PriceId = b.PriceId WHERE a.TrsNo = @InvNo AND a.TrsYear = @InvYear AND b.IteNo IS NULL "
            .Parameters.AddWithValue("@InvNo", pParamInvNo)
            .Parameters.AddWithValue("@InvYear", pParamInvYear)
        End With
        Try
            cmdTRS2.ExecuteNonQuery()
        Catch ex As SqlClient.SqlException
            MsgBox("Error C1/8 " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the projects form as an MDI child of this window; Select brings it to the front when
    ''' it is already open.
    ''' </summary>
    Private Sub ProjectsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjectsToolStripMenuItem1.Click
        Projects.MdiParent = Me
        Projects.Show()
        Projects.Select()
    End Sub

    Private Sub ActivitiesToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivitiesToolStripMenuItem.Click
        ' Shown without an MDI parent, so it opens as its own top-level window.
        Logs.Show()
        Logs.Select()
    End Sub

    Private Sub RFQToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RFQToolStripMenuItem.Click
        RequestQuotes.MdiParent = Me
        RequestQuotes.Show()
        RequestQuotes.Select()
    End Sub

    Private Sub RemarksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemarksToolStripMenuItem.Click
        ' Sets the remarks dialog's selection fields before showing it: type pConstOther and zeros
        ' for the number and invoice fields.
        With Remarks
            .intSelectTypeNo = pConstOther
            .intSelectNo = 0
            .intInvTypeNo = 0
            .intInvNo = 0
            .intInvYear = 0
        End With
        Remarks.ShowDialog(Me)
        ' Disposing after the modal dialog closes makes the next click create a fresh default
        ' instance, with the fields set again.
        Remarks.Dispose()
    End Sub

    Private Sub MonitorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonitorToolStripMenuItem.Click
        Monitor.Show()
        Monitor.Select()
    End Sub

    Private Sub BelbeNorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BelbeNorToolStripMenuItem.Click
        BelbenorReports.MdiParent = Me
        BelbenorReports.Show()
        BelbenorReports.Select()
    End Sub

    Private Sub MainMenu_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize can fire before loading finishes; the flag keeps Followup from being resized
        ' until then.
        If FormFinishLoading Then
            Followup.ResizeForm(False)
        End If
    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        ' Modal, then disposed, so each opening starts from a new instance.
        ChangePassword.ShowDialog(Me)
        ChangePassword.Dispose()
    End Sub

    Private Sub PasswordVaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordVaultToolStripMenuItem.Click
        ' Same as the password dialog: shown modally, then disposed so the next opening starts
        ' fresh.
        PVault.ShowDialog(Me)
        PVault.Dispose()
    End Sub

End Class

' Shows a live grid of the quantities held in the temporary detail tables, one row per
' workstation, transaction kind and document number. FillGrds runs a single UNION ALL query over
' the connection objConn, fills a new DataTable and rebinds the grid to it. It runs once when the
' form loads and again on every Timer1 tick.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Public Class Monitor

    Private Sub Monitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FillGrds()
    End Sub

    Private Sub FillGrds()
        Dim sqlAdp As New SqlDataAdapter
        Dim dtb As New DataTable

        With sqlAdp
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' BillDetailsTemp tags StationId with a suffix for the kind of bill. Each branch
                ' keeps only the rows ending in its word and cuts that word off to get the
                ' workstation. For example, "POS1Sale" becomes Sale on workstation POS1.
                ' "POS1SaleHold" ends in "Hold", not "Sale", so it is counted only as Sale on
                ' Hold. No is the number and year joined by a slash.
                .CommandText = "SELECT StationId AS Workstation, 'Purchase' AS 'Transaction', LTRIM(STR(ComNo))+'/'+LTRIM(STR(ComYear)) AS No, SUM(Quantity) AS Quantity FROM ComDetailsTemp GROUP BY ComNo, ComYear, StationId " & _
                                " UNION ALL " & _
                                " SELECT SUBSTRING(StationId,1,LEN(StationId)-4) AS Workstation, 'Sale' AS 'Transaction', LTRIM(STR(BillNo))+'/'+LTRIM(STR(BillYear)) AS No, SUM(Quantity) AS Quantity FROM BillDetailsTemp WHERE SUBSTRING(StationId,LEN(StationId)-3,4) = 'Sale' GROUP BY BillNo, BillYear, StationId " & _
                                " UNION ALL " & _
                                " SELECT SUBSTRING(StationId,1,LEN(StationId)-8) AS Workstation, 'Sale on Hold' AS 'Transaction', LTRIM(STR(BillNo))+'/'+LTRIM(STR(BillYear)) AS No, SUM(Quantity) AS Quantity FROM BillDetailsTemp WHERE SUBSTRING(StationId,LEN(StationId)-7,8) = 'SaleHold' GROUP BY BillNo, BillYear, StationId " & _
                                " UNION ALL " & _
                                " SELECT SUBSTRING(StationId,1,LEN(StationId)-6) AS Workstation, 'Return' AS 'Transaction', LTRIM(STR(BillNo))+'/'+LTRIM(STR(BillYear)) AS No, SUM(Quantity) AS Quantity FROM BillDetailsTemp WHERE SUBSTRING(StationId,LEN(StationId)-5,6) = 'Return' GROUP BY BillNo, BillYear, StationId " & _
                                " UNION ALL " & _
                                " SELECT SUBSTRING(StationId,1,LEN(StationId)-8) AS Workstation, 'Transfer' AS 'Transaction', LTRIM(STR(BillNo))+'/'+LTRIM(STR(BillYear)) AS No, SUM(Quantity) AS Quantity FROM BillDetailsTemp WHERE SUBSTRING(StationId,LEN(StationId)-7,8) = 'Transfer' GROUP BY BillNo, BillYear, StationId " & _
                                " UNION ALL " & _
                                " SELECT  StationId AS Workstation, 'Inventory' AS 'Transaction', LTRIM(STR(InvNo))+'/'+LTRIM(STR(InvYear)) AS No, SUM(Quantity) AS Quantity FROM InvDetailsTemp GROUP BY InvNo, InvYear, StationId "
            End With
            Try
                .Fill(dtb)
            Catch ex As SqlException
                ' A modal message box still pumps messages, so ticks would keep firing and stack
                ' further queries and dialogs. The timer is paused while the box is open and then
                ' set back to its earlier state.
                Dim timerWasEnabled As Boolean = Timer1.Enabled
                Timer1.Enabled = False
                MsgBox(ex.Message)
                Timer1.Enabled = timerWasEnabled
            End Try
        End With

        ' If the query failed, dtb is still empty, so the grid shows no rows rather than the old
        ' data.
        grd.DataSource = Nothing
        grd.DataSource = dtb
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        FillGrds()
    End Sub
End Class

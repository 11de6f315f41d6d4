' Event setup form handlers: one builds a client sales report for a date range, optionally
' narrowed by product type or item, and another copies a seat layout from another event into the
' current one. The type and item pickers are modal list forms that exchange values with this form
' through shared variables (pFormName, pProdNumber, pStrCode, pStrName, pWareNo, pProdName), which
' are set before ShowDialog and read back afterwards.
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class EventSetup
    Inherits System.Windows.Forms.Form

    Private Sub btnViewClientInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewClientInfo.Click
        ' Extra WHERE clauses are appended only when a filter's checkbox is ticked and its name
        ' box is filled.
        Dim sCriteria As String = ""
        If ckBxType.Checked = True And Not (txtType.Text = "") And txtTypeNo IsNot Nothing Then
            sCriteria &= " AND d.ProdType = @ProdType "
        End If
        If ckBxItem.Checked = True And Not (txtItemName.Text = "") And txtItemNo.Text IsNot Nothing Then
            sCriteria &= " AND d.ProdNumber = @ProdNumber "
        End If
        Dim objAdapter As New SqlDataAdapter
        Dim objDataTable As New DataTable

        With objAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' CONVERT style 112 turns BillDate into yyyymmdd, and casting that back drops the
                ' time, so a bill at 18:30 on the end date still matches @Date2.
                .CommandText = "SELECT DISTINCT e.TypeName, LTRIM(STR(a.BillNo)) +'/'+ LTRIM(STR(a.BillYear)) AS 'Sale No', b.BillDate AS 'Date', d.ProdName AS 'Description', " &
                    "c.Title + ' ' + c.ClientName AS 'Client Name', c.Ph1 + ' ' + c.Ph2 + ' ' + Ph3 AS 'Phone', c.Email, " &
                    "CONVERT(varchar(1000), c.Address) AS Address, CONVERT(varchar(1000), c.Remarks) AS Remarks " &
                    "FROM BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " &
                    "                   INNER JOIN Clients c ON b.ClientNo = c.ClientNo " &
                    "                   INNER JOIN Stock d ON d.ProdNumber = a.ProdNumber " &
                    "                   INNER JOIN Type e ON d.ProdType = e.TypeNo " &
                    "WHERE (CAST(CONVERT(char, b.BillDate, 112) AS DateTime) >= @Date1) AND   (CAST(CONVERT(char, b.BillDate, 112) AS DateTime) <= @Date2) " & sCriteria & " ORDER BY Date"

                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                ' Both product parameters are added every time; the query only refers to them when
                ' sCriteria holds their clause.
                .Parameters.AddWithValue("@ProdType", txtTypeNo.Text)
                .Parameters.AddWithValue("@ProdNumber", txtItemNo.Text)
            End With

            Try
                .Fill(objDataTable)
            Catch ex As Exception
                ' On a failed query the error is shown and no report is built.
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End With
        pReport = New CrClientsInfo
        ' The printer name comes from the first row of the configuration table.
        FillReportData(pReport, objDataTable, CStr(pDTConfig.Rows(0)("LaserPrinter")), 0, 0, True, True, False, "")

    End Sub


    Private Sub ckBxType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxType.CheckedChanged
        If Not ckBxType.Checked Then
            btnType.Enabled = False
            txtTypeNo.Text = ""
            txtType.Text = ""
        Else
            ' The button is enabled before PerformClick, so ticking the box opens the type picker
            ' straight away.
            btnType.Enabled = True
            btnType.PerformClick()
        End If
    End Sub

    Private Sub btnType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnType.Click
        ' pFormName tells the shared list dialog to list types, and pProdNumber passes the current
        ' type number in.
        pFormName = "Type"
        pProdNumber = txtTypeNo.Text
        SuppliersList.ShowDialog(Me)
        ' Disposing the default form instance makes the next use create a fresh dialog.
        SuppliersList.Dispose()
        ' An empty pStrCode means nothing was picked, so the previous type is kept.
        If pStrCode <> "" Then
            txtTypeNo.Text = pStrCode
            txtType.Text = pStrName
        End If
    End Sub

    Private Sub ckBxItem_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxItem.CheckedChanged
        If Not ckBxItem.Checked Then
            btnItem.Enabled = False
            txtItemNo.Text = ""
            txtItemName.Text = ""
        Else
            btnItem.Enabled = True
            btnItem.PerformClick()
        End If
    End Sub

    Private Sub btnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItem.Click
        pProdNumber = txtItemNo.Text
        ' The warehouse number from the first config row scopes the stock list.
        pWareNo = CStr(pDTConfig.Rows(0)("WareNo"))
        With StockList
            .ShowDialog(Me)
            .Dispose()
        End With

        ' The picker returns its choice in pProdNumber and pProdName; if pProdNumber comes back
        ' empty, the current item fields are left unchanged.
        If pProdNumber <> "" Then
            txtItemNo.Text = pProdNumber
            txtItemName.Text = pProdName
        End If
    End Sub

    Private Sub btnCreateLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateLayout.Click
        If cboEventLayout.Items.Count = 0 Then
            Exit Sub
        End If
        Dim AnswerValue As DialogResult
        AnswerValue = MessageBox.Show("Are you sure you want to copy layout from: " & vbCrLf & cboEventLayout.Text & "?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If AnswerValue = Windows.Forms.DialogResult.Yes Then
            With New SqlCommand
                .Connection = objConn
                ' Both inserts run as one batch: every Seats and SeatLocation row of the chosen
                ' source event is copied under the current event's Id, keeping row, seat,
                ' position, category, warehouse and sector.
                .CommandText = "INSERT INTO Seats (Row, SeatCount, CategNo, EventId, WareNo, SectorNo)" &
                    " SELECT Row, SeatCount, CategNo, @EventId1 AS EventId, WareNo, SectorNo FROM Seats WHERE EventId = @EventId2; " &
                    " INSERT INTO SeatLocation (Seat, LocatX, LocatY, CategNo, EventId, WareNo, SectorNo)" &
                    " SELECT Seat, LocatX, LocatY, CategNo, @EventId1 AS EventId, WareNo, SectorNo FROM SeatLocation WHERE EventId = @EventId2; "
                .Parameters.AddWithValue("@EventId1", txtId.Text)
                .Parameters.AddWithValue("@EventId2", cboEventLayout.SelectedValue)

                ' The connection is opened here because ExecuteNonQuery needs it open, and it is
                ' closed again after success or a SqlException.
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                    MsgBox("Layout Created Successfully!", MsgBoxStyle.Information, "Attention")
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
            End With
            ' The layout check runs again for the current event after the copy.
            ChekForExistLayout(CInt(txtId.Text))
        End If
    End Sub
End Class

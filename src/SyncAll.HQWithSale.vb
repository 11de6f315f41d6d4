' Copies new bills from each point-of-sale database into the head-office database, one server at a
' time. For every DTWare row it checks that a linked server of that name exists and that objConn2
' opens. It then stages up to 100 unseen bills in ImportSalesTemp and copies them into BillTitle,
' BillDetails and BillSettl inside one transaction. Finally it subtracts the sold quantities from
' Items. The objConn connection, pSvrDbo and ImportSalesTemp are shared by every step, so the
' steps must run in the order shown and objConn must be closed before each new Open. Progress goes
' to txtDone, failures to txtErrors, and the timer mode sets the controls and the next run time at
' the end.
Partial Public Class SyncAll
    Inherits System.Windows.Forms.Form

    Private Sub SyncHQWithSale()

        Dim ServName As String, WareName As String

        Try
            FillWarehousesAndTables()
        Catch ex As Exception
            ' A failed fill is only logged, and the loop below still runs over whatever DTWare
            ' already holds.
            txtErrors.Text = txtErrors.Text & " Error on Warehouse : " & Now.ToLongTimeString & " " & ex.Message & vbNewLine
        End Try

        Dim StartTime As String = Now.ToLongTimeString

        Dim No As Integer
        ' Each row names a linked server and a database on it, and each row is one full sync pass.
        For No = 0 To DTWare.Rows.Count - 1

            Dim CanRun As Boolean = True
            Dim CanContinue As Boolean = True

            ServName = DTWare.Rows(No).Item("ServerName")
            WareName = DTWare.Rows(No).Item("DatabaseName")

            ' This prefix lets the staging query read the remote tables through the linked server.
            ' ServerName "POS1" with DatabaseName "Shop" gives "POS1.Shop.dbo".
            pSvrDbo = ServName & "." & WareName & ".dbo"

            Dim SqlConnection2 As New SqlClient.SqlConnection
            Dim SqlDataAdapter2 As New SqlClient.SqlDataAdapter
            Dim DTServer As New DataTable

            With SqlDataAdapter2
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' This runs on the head-office connection, and only the row count of the
                    ' result is used.
                    .CommandText = "SELECT name, data_source FROM sys.servers WHERE name = @Svrname ORDER BY server_id "
                    .Parameters.AddWithValue("@SvrName", ServName)
                End With
                DTServer.Clear()
                Try
                    .Fill(DTServer)
                Catch ex As SqlClient.SqlException
                    ' After a failed lookup DTServer stays empty, so the server is also reported
                    ' as not found below.
                    txtErrors.Text = txtErrors.Text & ex.Message & " " & Now.ToLongTimeString & vbNewLine
                End Try
            End With

            If DTServer.Rows.Count <> 0 Then
                Try
                    ' This opens and closes objConn2 only to probe it. Closing it first keeps Open
                    ' from throwing when the connection was left open.
                    objConn2.Close()
                    objConn2.Open()
                    objConn2.Close()
                Catch ex As Exception
                    Application.DoEvents()
                    txtErrors.Text = txtErrors.Text & "No Connection With " & ServName & " on " & Now.ToLongTimeString & vbNewLine
                    objConn2.Close()
                    CanRun = False
                    ' A failed probe also stops the timer. It is switched back on at the end of
                    ' the method unless the timer mode is off.
                    SynchTimer.Enabled = False
                End Try
            Else
                txtErrors.Text = txtErrors.Text & " Server " & ServName & " Not Found " & Now.ToLongTimeString & vbNewLine
                CanRun = False
            End If

            ' This start line is logged even when the server is skipped.
            txtDone.Text = txtDone.Text & "***Start Synchronize " & Now.ToLongTimeString & vbNewLine

            If CanRun = True Then
                ' The DoEvents calls below pump UI messages. With the button and timer left on, a
                ' click or tick could start another pass in the middle of this one.
                btnStartSynch.Enabled = False
                SynchTimer.Enabled = False

                With ProgressBar1
                    .Minimum = 0
                    ' The bar starts at 1 and is stepped seven times (delete, stage, three
                    ' inserts, stock update, row count), so a full pass ends at exactly 8.
                    .Maximum = 8
                    .Value = 1
                    .Step = 1
                End With
                ProgressBar1.Visible = True

                '*************INSERT TO ImportSalesTemp TABLE FROM POS STATION*****************
                Dim SqlCommand3 As New SqlClient.SqlCommand
                With SqlCommand3
                    .Connection = objConn

                    ' The temp table is emptied so it holds only this server's rows. The delete
                    ' runs outside the transaction and is not undone on rollback.
                    .CommandText = "DELETE FROM ImportSalesTemp; "
                    Try
                        ' One open connection serves all five commands until it is closed after
                        ' BillSettl. A failed open skips them as a failed delete does.
                        objConn.Open()
                        .ExecuteNonQuery()
                        Application.DoEvents()
                        ProgressBar1.PerformStep()
                    Catch ex As Exception
                        ' Each later step first checks CanContinue, so the first failure skips
                        ' every remaining step for this server.
                        CanContinue = False
                        txtErrors.Text = txtErrors.Text & ServName & " Error On Delete : " & Now.ToLongTimeString & " " & ex.Message & vbNewLine
                    End Try

                    '***** READ DATA FROM DATA TABLE AND INSERT IT TO ImportSalesTemp TABLE *****
                    .CommandText = "WITH ViewBillTitleH AS " & _
                                    "    (SELECT TOP (100) (SELECT COALESCE(MAX(BillTitle.BillNo),0) FROM BillTitle WHERE BillTitle.BillYear = BillTitleH.BillYear) + ROW_NUMBER() OVER (PARTITION BY BillTitleH.BillYear ORDER BY BillTitleH.BillNo) AS AutoNbr, " & _
                                    "     BillTitleH.BillNo, BillTitleH.BillYear, BillTitleH.BillRef FROM  " & pSvrDbo & ".BillTitle AS BillTitleH LEFT OUTER JOIN BillTitle ON BillTitleH.Ts = BillTitle.TsPos" & _
                                    " WHERE BillTitle.Ts IS NULL ORDER BY BillTitleH.BillDate) INSERT INTO ImportSalesTemp" & _
                                    " SELECT ViewBillTitleH.AutoNbr, H.* FROM " & pSvrDbo & ".ViewPosSales AS H INNER JOIN ViewBillTitleH ON H.BillNo = ViewBillTitleH.BillNo" & _
                                    " AND H.BillYear = ViewBillTitleH.BillYear AND H.BillRef = ViewBillTitleH.BillRef; "
                    ' New bills get numbers after their BillYear's highest BillNo. If MAX is 250, three
                    ' new bills of that year become 251, 252 and 253 in BillNo order. A POS bill
                    ' counts as new only when its Ts has no match in BillTitle.TsPos. At most 100
                    ' are taken per pass, chosen by oldest BillDate.
                    If CanContinue Then
                        Try
                            .ExecuteNonQuery()
                            Application.DoEvents()
                            ProgressBar1.PerformStep()
                        Catch ex As Exception
                            CanContinue = False
                            txtErrors.Text = txtErrors.Text & ServName & " Error On Import Data : " & Now.ToLongTimeString & " " & ex.Message & vbNewLine
                        End Try
                    End If

                    '*************INSERT TO BillTitle TABLE*****************
                    If CanContinue Then .Transaction = objConn.BeginTransaction()
                    ' The three inserts below share the transaction begun just above. The staged
                    ' rows in ImportSalesTemp stay whether the transaction commits or rolls back.
                    .CommandText = "INSERT INTO BillTitle (BillNo, BillYear, ClientNo, EmpNo, BillDate, BillCurrency, BillLowRate, BillTotal, BillTotalVat, BillTotalTtc, " & _
                                    " BillTotalWithVat, BillGlobalDisc, BillProfit, BillRealTotal, ClientName, Credit, OrgNo, BillRef, TWareNo, Sent, TsPos)" & _
                                    " SELECT DISTINCT        AutoNbr, BillYear, ClientNo, EmpNo, BillDate, BillCurrency, BillLowRate, BillTotal, BillTotalVat, BillTotalTtc, " & _
                                    "       BillTotalWithVat, BillGlobalDisc, BillProfit, BillRealTotal, ClientName, Credit, OrgNo, BillRef, TWareNo, Sent, BillTitleTs AS TsPos FROM ImportSalesTemp; "
                    If CanContinue Then
                        Try
                            ' A bill's header may sit on several temp rows, and DISTINCT keeps one of
                            ' them. TsPos stores the POS Ts, so once this insert is committed with the
                            ' details and settlements below, the next pass's LEFT JOIN skips those bills.
                            .ExecuteNonQuery()
                            Application.DoEvents()
                            ProgressBar1.PerformStep()
                            txtDone.Text = txtDone.Text & ServName & " BillTitle Updated Successfully " & Now.ToLongTimeString & vbNewLine
                        Catch ex As Exception
                            CanContinue = False
                            txtErrors.Text = txtErrors.Text & ServName & " Error On Insert BillTitle : " & Now.ToLongTimeString & " " & ex.Message & vbNewLine
                        End Try
                    End If

                    '*************INSERT TO BillDetails TABLE*****************
                    .CommandText = "INSERT INTO BillDetails (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, TsPos) " & _
                                    " SELECT DISTINCT         AutoNbr, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, BillDetailsTs AS TsPos" & _
                                    " FROM ImportSalesTemp WHERE BillType IS NOT NULL; "
                    ' Temp rows whose BillType is null carry no detail line and are left out.
                    If CanContinue Then
                        Try
                            .ExecuteNonQuery()
                            Application.DoEvents()
                            ProgressBar1.PerformStep()
                            txtDone.Text = txtDone.Text & ServName & " BillDetails Updated Successfully " & Now.ToLongTimeString & vbNewLine
                        Catch ex As Exception
                            CanContinue = False
                            txtErrors.Text = txtErrors.Text & ServName & " Error On Insert BillDetails : " & Now.ToLongTimeString & " " & ex.Message & vbNewLine
                        End Try
                    End If

                    '*************INSERT TO BillSettl TABLE*****************
                    .CommandText = "INSERT INTO BillSettl (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, TsPos) " & _
                                    " SELECT DISTINCT         AutoNbr, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, BillSettlTs AS TsPos FROM ImportSalesTemp " & _
                                    " WHERE Type IS NOT NULL; "
                    ' Temp rows whose Type is null carry no settlement and are left out.
                    If CanContinue Then
                        Try
                            .ExecuteNonQuery()
                            Application.DoEvents()
                            ProgressBar1.PerformStep()
                            txtDone.Text = txtDone.Text & ServName & " BillSettl Updated Successfully " & Now.ToLongTimeString & vbNewLine
                        Catch ex As Exception
                            CanContinue = False
                            txtErrors.Text = txtErrors.Text & ServName & " Error On Insert BillSettl : " & Now.ToLongTimeString & " " & ex.Message & vbNewLine
                        End Try
                    End If

                    ' A transaction that is still Nothing means the failure came before
                    ' BeginTransaction. A transaction whose Connection is Nothing is no longer
                    ' usable, so Rollback is only called when both are set.
                    If CanContinue Then
                        .Transaction.Commit()
                    ElseIf .Transaction IsNot Nothing AndAlso .Transaction.Connection IsNot Nothing Then
                        .Transaction.Rollback()
                    End If
                    ' The connection is closed on every outcome, so the Open calls further down do
                    ' not throw.
                    objConn.Close()
                    '***************************************************************
                End With

                'THE STORED CODE WILL UPDATE THE STOCK by substract new added qty which = old qty (in itm table) + add item quantity
                If CanContinue = True Then
                    Dim SqlCommand2 As New SqlClient.SqlCommand
                    With SqlCommand2
                        .Connection = objConn
                        ' ViewItems removes repeats of the same detail row, and BillDetailsTs
                        ' keeps two real lines with equal values apart. For example, lines of 2
                        ' and 3 units of one product, each repeated on two temp rows, become 2
                        ' rows that sum to 5. An IteQty of 10 then drops to 5. Expiry dates are
                        ' compared by date only (style 112 drops the time), and nulls are replaced
                        ' so that missing values on both sides still match.
                        .CommandText = "WITH ViewItems AS (SELECT DISTINCT ProdNumber, ExpDate, WareNo, Siz, Col, Quantity, BillDetailsTs " & _
                                                          " FROM ImportSalesTemp), " & _
                                       "ViewSumQty AS (SELECT ProdNumber, ExpDate, WareNo, Siz, Col, SUM(Quantity) AS SumQty " & _
                                                      " FROM ViewItems  GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col  HAVING ProdNumber IS NOT NULL)" & _
                                      " UPDATE Items SET Items.IteQty = COALESCE(Items.IteQty,0) - COALESCE(SumQty,0)" & _
                                      " FROM Items INNER JOIN ViewSumQty" & _
                                      "      ON  IteNo = ProdNumber" & _
                                      "      AND COALESCE(CAST(CONVERT(char(8), IteExpDate, 112) AS DateTime),0)" & _
                                      "      =   COALESCE(CAST(CONVERT(char(8), ExpDate   , 112) AS DateTime),0)" & _
                                      "      AND IteWare = WareNo" & _
                                      "      AND COALESCE(STR(IteCol),0) = COALESCE(STR(Col),0)" & _
                                      "      AND COALESCE(STR(IteSiz),0) = COALESCE(STR(Siz),0) "

                        ' The stock update runs on its own open, after the commit. A failure here
                        ' leaves the committed bills without a matching stock change.
                        Try
                            objConn.Open()
                            .ExecuteNonQuery()
                            ProgressBar1.PerformStep()
                            txtDone.Text = txtDone.Text & ServName & " Items Updated Successfully " & Now.ToLongTimeString & vbNewLine
                        Catch ex As SqlClient.SqlException
                            ' Only SqlException is caught here, and other exception types leave
                            ' the method.
                            txtErrors.Text = txtErrors.Text & ServName & " Error On Updated Items : " & Now.ToLongTimeString & " " & ex.Message & vbNewLine
                            ' An SQL error closes the connection and moves on to the next server.
                            objConn.Close()
                            ' Skipping ahead also skips the row count, so UpdateRec gets nothing
                            ' for this server.
                            Continue For
                        End Try
                        objConn.Close()
                    End With

                    Dim SqlDataAdapter4 As New SqlClient.SqlDataAdapter
                    Dim DTItems As New DataTable
                    With SqlDataAdapter4
                        .SelectCommand = New SqlClient.SqlCommand
                        With .SelectCommand
                            .Connection = objConn
                            ' The count is of staged temp rows. Detail and settlement rows repeat
                            ' a bill, so it can be larger than the number of bills.
                            .CommandText = "SELECT COUNT(*) AS RCount FROM ImportSalesTemp; "
                        End With
                        Try
                            ' objConn is closed at this point, so Fill opens and closes it by
                            ' itself.
                            .Fill(DTItems)
                            Application.DoEvents()
                            ProgressBar1.PerformStep()
                            ' "n0" formats with group separators and no decimals, so 1234 is shown
                            ' as "1,234".
                            txtDone.Text = txtDone.Text & "*** " & CDec(DTItems.Rows(0).Item("RCount")).ToString("n0") & " Items Has Updated From " & ServName & vbNewLine
                            ' UpdateRec keeps adding across servers and across runs.
                            UpdateRec += DTItems.Rows(0).Item("RCount")
                        Catch ex As Exception
                            txtErrors.Text = txtErrors.Text & ServName & " Error on RowsCount : " & Now.ToLongTimeString & " " & ex.Message & vbNewLine
                        End Try
                    End With
                End If
            End If
        Next
        ProgressBar1.Visible = False
        ' StartTime was taken before the loop, so this line spans all servers.
        txtDone.Text = txtDone.Text & "*** Synchronize Start on " & StartTime & " End on " & Now.ToLongTimeString & vbNewLine

        ' Both follow-up syncs run after the loop whatever the outcome for each server.
        SynchHQPosTransfer()
        SyncHQByWareNo()

        ' The button caption is what tells which mode is on: with the timer off the manual
        ' controls come back, otherwise they stay locked while the timer runs.
        If btnTimer.Text = "Timer is OFF" Then 'if timer is in off mod 
            SynchTimer.Enabled = False
            lblHMS.Enabled = True
            NupMinutes.Enabled = True
            btnStartSynch.Enabled = True
        Else
            lblHMS.Enabled = False
            NupMinutes.Enabled = False
            btnStartSynch.Enabled = False

            ' A value of at least 1 keeps the divisor below from being zero, since
            ' Decimal.Divide(1000, 0) would throw.
            If NupMinutes.Value = 0 Then NupMinutes.Value = 1
            'view it will wait for and when will start again
            T = Now.AddMinutes(Decimal.Divide(SynchTimer.Interval, Decimal.Divide(1000, NupMinutes.Value))).ToLongTimeString()
            btnTimer.Text = "Next Run at " & T

            ' The timer was switched off at the start of the pass and is switched back on only
            ' here.
            SynchTimer.Enabled = True
        End If
    End Sub

End Class

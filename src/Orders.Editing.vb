' Handles the edit commands of the order form: filtering and auto-filling the item grid, creating,
' modifying, deleting and cancelling orders. New and Modify are two-state toggles whose caption is
' the mode flag: the first click unlocks the input panels and locks navigation and the other
' commands, and the second click, with the caption "&Save", checks the grid, writes to the
' database and restores browse mode. Each save builds one batched T-SQL command. It declares a
' table variable, adds one INSERT per grid line with numbered parameters, and copies all lines
' into Orders in a single INSERT…SELECT. Close acts as Cancel while either toggle shows "&Save",
' and it reads the same captions to decide how to restore the record.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Orders
    Inherits System.Windows.Forms.Form

    ' Show Missing Quantities Items
    Private Sub btnQtyMiss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQtyMiss.Click

        Try
            ' Limits the grid to rows whose Stock is zero or negative. An exception from setting
            ' the filter, such as a view without a Stock column, is swallowed, and the count below
            ' is still refreshed.
            DV.RowFilter = "Stock <= 0 "
        Catch ex As Exception
        End Try
        ' Counts the rows left visible after filtering; "n0" gives whole numbers with group
        ' separators, so 1234 rows show as "Items: 1,234" under an English culture.
        lblTotItems.Text = "Items: " & grdList.RowCount.ToString("n0")

    End Sub

    ''' <summary>
    ''' Sets each item's order quantity to its sold quantity and shows the new total.
    ''' </summary>
    Private Sub btnAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuto.Click

        Dim i As Integer

        For i = 0 To DT.Rows.Count - 1
            ' TotalQty is set equal to Order, so at save time TotalQty - Order - Offer is at most
            ' zero whenever Offer is zero or more, and no extra-supplier lines are produced for
            ' those rows.
            DT.Rows(i).Item("Order") = DT.Rows(i).Item("Sold")
            DT.Rows(i).Item("TotalQty") = DT.Rows(i).Item("Order")
        Next

        Try
            Dim k As Double = 0

            ' Totals the Order column of DT rather than the grid. If a value cannot be added, for
            ' example DBNull, the empty Catch leaves the label showing its previous text.
            For i = 0 To DT.Rows.Count - 1
                k += DT.Rows(i).Item("Order")
            Next
            lblTotQty.Text = "Tot Qty: " & k.ToString("n0")
        Catch ex As Exception
        End Try

    End Sub

    ' Creating a new order 
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        ' The caption is the only record of the mode; btnClose_Click checks the same "&Save"
        ' captions to decide what Cancel must undo.
        If btnNew.Text = "&New" Then
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnClose.Text = "&Cancel"

            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnSend.Enabled = False
            btnPrint.Enabled = False
            btnViewList.Enabled = False

            GroupBox1.Enabled = True
            Panel2.Enabled = True
            Panel3.Enabled = True
            ckBxType.Checked = False
            ckBxType.Enabled = True
            cboType.Enabled = False
            btnSupp.Enabled = True
            cboMonth.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            ckBxResult.Checked = False
            ckBxResult.Visible = False

            cboWare2.Visible = False
            cboCurrentWarehouse.Enabled = True
            ' Defaults the target warehouse to WareNo in the first row of the configuration table,
            ' so that table must hold at least one row.
            cboCurrentWarehouse.SelectedValue = pDTConfig.Rows(0).Item("WareNo")
            grpBoxSupWare.Enabled = False
            GroupBoxInterExter.Enabled = True


            ' Only makes the quantity columns editable when the grid has rows.
            If grdList.Rows.Count <> 0 Then
                grdList.Columns("Order").ReadOnly = False
                grdList.Columns("Offer").ReadOnly = False
            End If

            grdMovPurchaseD.DataSource = Nothing
            btnRemarks.Visible = False
            btnSettings.Enabled = False
            RbtnSales.Checked = True
            ' Runs btnView's Click handler as if clicked, after the Sales radio button has been
            ' set.
            btnView.PerformClick()
            rbtnExternal.Checked = True

            txtSupName.Text = ""
            txtSupNo.Text = "0"
            txtDate.Value = Now
            lblEmpName.Text = "User: " & pCurrentUserName

        Else
            ' Save new record
            ' Check Locked Date 
            If Now.Date <= pLockDate Then
                MsgBox("Today date is locked, you can not use it! " & vbNewLine & _
                       "Please select different date.", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If

            ' Commits the cell still being edited, so a quantity just typed is counted by the
            ' checks and inserts below.
            grdList.EndEdit()


            Dim i, j, k As Integer
            Dim If1 As Boolean
            Dim x As String

            ' Check Connection
            If CheckConnection() = False Then Exit Sub

            ' Check for Quantities 
            If1 = False
            ' Saving needs at least one row with a nonzero Order; otherwise the message in the
            ' Else branch is shown and nothing is written.
            For i = 0 To grdList.RowCount - 1
                If grdList.Rows(i).Cells("Order").Value <> 0 Then
                    If1 = True
                    Exit For
                End If
            Next


            If If1 = True Then

                ' Reads the next order number only for the log entry. The number actually stored
                ' is computed again inside the batch when the lines are inserted.
                Dim dA As New SqlDataAdapter("SELECT COALESCE(MAX(OrderNo),0) +1 AS AutoNumber FROM Orders", objConn)
                Dim DTx As New DataTable
                Try
                    dA.Fill(DTx)
                Catch nConn As SqlException
                    MsgBox("No Connection with the Server!.", MsgBoxStyle.Critical, "Attention!")
                    Exit Sub
                End Try

                Dim SupplierName As String = ""
                Dim cmd As New SqlCommand
                With cmd
                    .Connection = objConn
                    ' One warehouse parameter is shared by every line in the batch, so all lines
                    ' of the new order go to the same warehouse.
                    .Parameters.AddWithValue("@TWareNo", cboCurrentWarehouse.SelectedValue)
                End With

                ' n gives each line its own parameter suffix: the first INSERT uses @ProdNumber0,
                ' @Qty0, @Offer0 and @SupNo0, the next uses suffix 1, and so on across both
                ' supplier branches.
                Dim n As Integer = 0
                x = ""
                For i = 0 To grdList.RowCount - 1
                    ' Rows with TotalQty of zero or less produce no lines at all.
                    If grdList.Rows(i).Cells("TotalQty").Value > 0 Then
                        ' Main Supplier 
                        If grdList.Rows(i).Cells("Order").Value > 0 Then
                            ' The supplier name is read from the grid's first row and is used only
                            ' in the log text.
                            SupplierName = grdList.Rows(0).Cells("Supplier").Value.ToString
                            x += " INSERT INTO @TempOrders (Date, ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm) " & _
                                  " VALUES ('" & Now & "', @ProdNumber" & n & ", @Qty" & n & ", @Offer" & n & ", @SupNo" & n & ", @TWareNo, 0); "
                            cmd.Parameters.AddWithValue("@ProdNumber" & n, grdList.Rows(i).Cells("ProdNumber").Value)
                            cmd.Parameters.AddWithValue("@Qty" & n, grdList.Rows(i).Cells("Order").Value)
                            cmd.Parameters.AddWithValue("@Offer" & n, grdList.Rows(i).Cells("Offer").Value)
                            cmd.Parameters.AddWithValue("@SupNo" & n, grdList.Rows(i).Cells("SupNo").Value)
                            n += 1
                        End If

                        ' Another Suppliers
                        If grdList.Rows(i).Cells("TotalQty").Value - grdList.Rows(i).Cells("Order").Value _
                        - grdList.Rows(i).Cells("Offer").Value > 0 Then
                            ' A column whose Name equals a SupNo in dtSuppliersOrder is treated as
                            ' that supplier's quantity column. The first matching SupNo ends the
                            ' inner loop, and a positive cell adds a line with Offer 0 and SupNo
                            ' taken from the column name.
                            For k = 0 To grdList.ColumnCount - 1
                                Dim oTag As String = grdList.Columns(k).Name
                                For j = 0 To dtSuppliersOrder.Rows.Count - 1
                                    If dtSuppliersOrder.Rows(j).Item("SupNo").ToString = oTag Then
                                        If grdList.Rows(i).Cells(oTag).Value > 0 Then
                                            x += " INSERT INTO @TempOrders (Date, ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm) " & _
                                                  " VALUES ('" & Now & "', @ProdNumber" & n & ", @Qty" & n & ", 0, @SupNo" & n & ", @TWareNo, 0); "
                                            cmd.Parameters.AddWithValue("@ProdNumber" & n, grdList.Rows(i).Cells("ProdNumber").Value)
                                            cmd.Parameters.AddWithValue("@Qty" & n, grdList.Rows(i).Cells(oTag).Value)
                                            cmd.Parameters.AddWithValue("@SupNo" & n, oTag)
                                            n += 1
                                        End If
                                        Exit For
                                    End If
                                Next
                            Next
                        End If
                    End If
                Next


                With cmd
                    ' The batch declares @TempOrders, runs the accumulated INSERTs, then copies
                    ' every line into Orders. The order number is MAX(OrderNo)+1 evaluated inside
                    ' the same statement, and the employee, station and internal flag are added to
                    ' each line.
                    .CommandText = "DECLARE @TempOrders table (Date datetime, ProdNumber int, Qty int, Offer int, SupNo int, TWareNo int, TrsConfirm int) " & _
                     " " & x & " INSERT INTO Orders (OrderNo, Date, ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm, EmpNo, StationId, IsInternal) " & _
                    "SELECT (SELECT COALESCE(MAX(OrderNo),0) +1 AS AutoNumber FROM Orders) AS OrderNo, a.Date, a.ProdNumber,  " & _
                               "              a.Qty, a.Offer, a.SupNo, a.TWareNo, a.TrsConfirm, @EmpNo AS EmpNo, @StationId AS StationId, @IsInternal AS IsInternal " & _
                               "        FROM @TempOrders a "


                    ' objConn is opened only around the execute. If the execute fails, the message
                    ' is shown and the code still continues to the log entry and the return to
                    ' browse mode.
                    objConn.Open()
                    With .Parameters
                        .AddWithValue("@EmpNo", pCurrentUser)
                        .AddWithValue("@StationId", PcName)
                        If rbtnInternal.Checked = True Then
                            .AddWithValue("@IsInternal", 1)
                        Else
                            .AddWithValue("@IsInternal", 0)
                        End If
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch nConn As SqlException
                        MessageBox.Show(nConn.Message)
                    End Try
                    objConn.Close()
                End With


                ' Logs the number read before the insert and strips apostrophes from the supplier
                ' name before it is joined into the log text.
                InsertLog(Me.Name, "New Order: " & DTx.Rows(0).Item("AutoNumber") & " Date: " & Now.Date & " Supplier: " & SupplierName.Replace("'", ""), False)

                btnNew.Image = My.Resources.NewFile
                btnNew.Text = "&New"
                btnClose.Text = "&Close"
                btnModify.Enabled = True
                btnDelete.Enabled = True
                btnSend.Enabled = True
                btnPrint.Enabled = True
                btnViewList.Enabled = True
                GroupBox1.Enabled = False
                Panel2.Enabled = False
                Panel3.Enabled = False
                ckBxType.Checked = False
                ckBxType.Enabled = False
                cboType.Enabled = False
                btnSupp.Enabled = False
                ckBxResult.Visible = True
                cboWare2.Visible = True
                cboCurrentWarehouse.Enabled = False
                grpBoxSupWare.Enabled = True
                GroupBoxInterExter.Enabled = False
                cboMonth.Enabled = True
                btnRemarks.Visible = True
                btnSettings.Enabled = True
                grdList.Columns("Order").ReadOnly = True
                btnMoveFirst.Enabled = True
                btnMoveLast.Enabled = True
                btnMoveNext.Enabled = True
                btnMovePrevious.Enabled = True

                ' Compares the month selector to the year and month joined without zero padding,
                ' so a March date gives the year digits followed by "3". The list is rebuilt only
                ' when the new date's period is not the selected one.
                If cboMonth.SelectedValue <> txtDate.Value.Year & txtDate.Value.Month Then
                    FillCboYearMonth()
                End If

                FillTitle()
                ' After the title list is refilled, jumps to the last record.
                objCurrencyManager.Position = objCurrencyManager.Count - 1
                ShowPosition()
            Else
                MsgBox("You Should Add Order First")
            End If
        End If


    End Sub

    ' Modifying an existing order  
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click

        ' Same toggle pattern as New: the first click enters edit mode, and the second saves by
        ' deleting the order's lines and inserting the grid rows again.
        If btnModify.Text = "&Modify" Then
            btnModify.Image = My.Resources.Save
            btnModify.Text = "&Save"
            btnClose.Text = "&Cancel"

            btnNew.Enabled = False
            btnDelete.Enabled = False
            btnSend.Enabled = False
            btnPrint.Enabled = False
            btnViewList.Enabled = False

            GroupBox1.Enabled = True
            Panel2.Enabled = True
            Panel3.Enabled = True
            ckBxType.Checked = False
            ckBxType.Enabled = True
            cboType.Enabled = False

            cboMonth.Enabled = False
            ckBxResult.Checked = False
            ckBxResult.Visible = False

            cboWare2.Visible = False
            cboCurrentWarehouse.Enabled = True
            grpBoxSupWare.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            btnRemarks.Visible = False
            btnSettings.Enabled = False
            grdList.Columns("Order").ReadOnly = False
            grdList.Columns("Offer").ReadOnly = False


            ' Fill Orders 
            DT = New DataTable
            DT.Clear()
            ' DT now refers to DT3 and DV is rebuilt over it, so the total below and later filters
            ' work on that table.
            DT = DT3
            DV = New DataView(DT)

            Dim i As Integer
            Dim k As Double = 0

            ' Recomputes the total from the table now behind DV.
            For i = 0 To DT.Rows.Count - 1
                k += DT.Rows(i).Item("Order")
            Next
            lblTotQty.Text = "Tot Qty: " & k.ToString("n0")
            lblTotItems.Text = "Items: " & grdList.RowCount.ToString("n0")
            btnSupp.Enabled = False


        Else
            ' Save record
            grdList.EndEdit()


            Dim i As Integer
            Dim If1 As Boolean
            Dim x As String

            ' Check Connection
            If CheckConnection() = False Then Exit Sub

            ' Check for Quantities 
            If1 = False
            ' As with New, at least one nonzero Order is needed before anything is deleted.
            For i = 0 To grdList.RowCount - 1
                If grdList.Rows(i).Cells("Order").Value <> 0 Then
                    If1 = True
                    Exit For
                End If
            Next

            If If1 = True Then
                ' Delete Q 
                Dim cmd As New SqlCommand
                With cmd
                    .Connection = objConn
                    ' The internal flag is read from the current DTOrders row as text. Internal
                    ' orders lose every line with this number, while external ones lose only the
                    ' current supplier's lines, so other suppliers' lines under the same number
                    ' stay.
                    If DTOrders.Rows(objCurrencyManager.Position).Item("IsInternal").ToString = "True" Then
                        .CommandText = "DELETE FROM Orders WHERE OrderNo = @No "
                    Else
                        .CommandText = "DELETE FROM Orders WHERE OrderNo = @No AND SupNo = @SupNo "
                    End If

                    .Parameters.AddWithValue("@No", txtNo.Text)
                    .Parameters.AddWithValue("@SupNo", txtSupNo.Text)

                    objConn.Open()
                    Try
                        ' If the delete fails, the message is shown and the insert below still
                        ' runs.
                        .ExecuteNonQuery()
                    Catch nConn As SqlException
                        MessageBox.Show(nConn.Message)
                    End Try
                    objConn.Close()
                End With

                ' Insert New Q
                With cmd
                    ' Reuses the same command, so @No and @SupNo remain in its parameter
                    ' collection; the insert text does not refer to them.
                    .Connection = objConn

                    .Parameters.AddWithValue("@TWareNo", cboCurrentWarehouse.SelectedValue)
                    Dim n As Integer = 0
                    x = ""
                    For i = 0 To grdList.RowCount - 1
                        ' Any nonzero Order is written, including a negative one. Unlike New,
                        ' there is no TotalQty test and no per-supplier column lines here.
                        If grdList.Rows(i).Cells("Order").Value <> 0 Then
                            x += " INSERT INTO @TempOrders (ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm) " & _
                                  " Values (@ProdNumber" & n & ", @Qty" & n & ", @Offer" & n & ", @SupNo" & n & ", @TWareNo, 0); "
                            .Parameters.AddWithValue("@ProdNumber" & n, grdList.Rows(i).Cells("ProdNumber").Value)
                            .Parameters.AddWithValue("@Qty" & n, grdList.Rows(i).Cells("Order").Value)
                            .Parameters.AddWithValue("@Offer" & n, grdList.Rows(i).Cells("Offer").Value)
                            .Parameters.AddWithValue("@SupNo" & n, grdList.Rows(i).Cells("SupNo").Value)
                            n += 1
                        End If
                    Next

                    ' Every line keeps the existing number from txtNo and the date from txtDate.
                    ' EmpNo is not in the column list, so it is not rewritten here.
                    .CommandText = "DECLARE @TempOrders table (ProdNumber int, Qty int, Offer int, SupNo int, TWareNo int, TrsConfirm int) " & _
                    " " & x & " INSERT INTO Orders (OrderNo, Date, ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm, StationId, IsInternal) " & _
                    "SELECT @OrderNo AS OrderNo, @Date AS Date, ProdNumber, Qty, Offer, SupNo, TWareNo, TrsConfirm, @StationId AS StationId, @IsInternal AS IsInternal" & _
                     " FROM @TempOrders "

                    objConn.Open()
                    With .Parameters
                        .AddWithValue("@OrderNo", txtNo.Text)
                        .AddWithValue("@Date", txtDate.Value)
                        .AddWithValue("@StationId", PcName)
                        If rbtnInternal.Checked = True Then
                            .AddWithValue("@IsInternal", 1)
                        Else
                            .AddWithValue("@IsInternal", 0)
                        End If
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch nConn As SqlException
                        MessageBox.Show(nConn.Message)
                    End Try
                    objConn.Close()
                End With
                ' Logs the edit with the on-screen number, date and supplier, with apostrophes
                ' stripped.
                InsertLog(Me.Name, "Edit Order: " & txtNo.Text & " Date: " & txtDate.Value.Date & " Supplier: " & txtSupName.Text.Replace("'", ""), False)

                btnModify.Image = My.Resources.Modif
                btnModify.Text = "&Modify"
                btnClose.Text = "&Close"
                btnNew.Enabled = True
                btnDelete.Enabled = True
                btnSend.Enabled = True
                btnPrint.Enabled = True
                btnViewList.Enabled = True
                GroupBox1.Enabled = False
                Panel2.Enabled = False
                Panel3.Enabled = False
                ckBxType.Checked = False
                ckBxType.Enabled = False
                cboType.Enabled = False
                btnRemarks.Visible = True
                btnSettings.Enabled = True
                btnSupp.Enabled = True
                ckBxResult.Visible = True
                cboWare2.Visible = True
                grpBoxSupWare.Enabled = True
                btnMoveFirst.Enabled = True
                btnMoveLast.Enabled = True
                btnMoveNext.Enabled = True
                btnMovePrevious.Enabled = True
                cboCurrentWarehouse.Enabled = False
                GroupBoxInterExter.Enabled = False
                ' Redisplays the current record after returning to browse mode.
                ShowPosition()
                cboMonth.Enabled = True

                grdList.Columns("Order").ReadOnly = True

            Else
                MsgBox("You Should Add Order First")
            End If

        End If

    End Sub

    ' Deleting an existing record
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim x As Integer
        If MessageBox.Show("Are You Sure You Want To Delete This Order?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ' The target position is one before the current record, so navigation lands on the
            ' previous order, clamped to the first one.
            x = Me.BindingContext(DVOrders).Position - 1
            If x < 0 Then x = 0

            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn

                ' Here the internal or external choice comes from the radio button, whereas Modify
                ' reads the stored IsInternal value.
                If rbtnInternal.Checked = True Then
                    .CommandText = "DELETE FROM Orders WHERE OrderNo = @No "
                Else
                    .CommandText = "DELETE FROM Orders WHERE OrderNo = @No AND SupNo = @SupNo "
                End If

                .Parameters.AddWithValue("@No", txtNo.Text)
                .Parameters.AddWithValue("@SupNo", txtSupNo.Text)

                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch nConn As SqlException
                    MessageBox.Show(nConn.Message)
                    objConn.Close()
                    ' On a database error the handler stops before logging or removing the local
                    ' row, so the list keeps showing the order.
                    Exit Sub
                End Try
                objConn.Close()

            End With
            InsertLog(Me.Name, "Delete Order: " & txtNo.Text & " Date: " & txtDate.Value.Date & " Supplier: " & txtSupName.Text.Replace("'", ""), False)

            If DVOrders.Count <> 0 Then
                ' Removes the row at the binding position and accepts the change, so DTOrders
                ' treats the deletion as final rather than pending.
                DTOrders.Rows(Me.BindingContext(DVOrders).Position).Delete()
                DTOrders.AcceptChanges()
                objCurrencyManager.Position = x
                ShowPosition()
            End If

            ' When no orders remain, the status-bar entry is removed and the form closes.
            If DTOrders.Rows.Count = 0 Then
                MainMenu.StatusStrip1.Items.Remove(MainMenu.MPurchaseOrder)
                Me.Close()
            Else
                ShowPosition()
            End If
        End If
    End Sub

    ' Close
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The status-bar entry is removed before the Cancel prompt, so this happens even when the
        ' user answers No.
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MPurchaseOrder)
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Image = My.Resources.NewFile
                btnModify.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                btnNew.Enabled = True
                btnPrint.Enabled = True
                btnViewList.Enabled = True
                GroupBox1.Enabled = False
                Panel2.Enabled = False
                Panel3.Enabled = False
                ckBxType.Checked = False
                ckBxType.Enabled = False
                cboType.Enabled = False
                btnRemarks.Visible = True
                btnSettings.Enabled = True
                cboMonth.Enabled = True

                ckBxResult.Visible = True
                cboWare2.Visible = True

                cboCurrentWarehouse.Enabled = False
                grpBoxSupWare.Enabled = True
                GroupBoxInterExter.Enabled = False
                btnMoveFirst.Enabled = True
                btnMoveLast.Enabled = True
                btnMoveNext.Enabled = True
                btnMovePrevious.Enabled = True
                cboCurrentWarehouse.Enabled = False
                GroupBoxInterExter.Enabled = False
                ' The captions still show which mode was active. Cancelling New just reshows the
                ' current record, while cancelling Modify reloads the details by number, supplier,
                ' warehouse and internal flag to discard the edited grid.
                If btnNew.Text = "&Save" Then
                    ShowPosition()
                ElseIf btnModify.Text = "&Save" Then
                    FillGrdDetails(txtNo.Text, txtSupNo.Text, txtTWareNo.Text, rbtnInternal.Checked)
                End If
                ' Captions are reset only after the check above, because that check depends on
                ' them.
                btnNew.Text = "&New"
                btnModify.Text = "&Modify"
            End If
        Else
            Me.Close()
        End If


    End Sub

End Class

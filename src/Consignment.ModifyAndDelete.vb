' Edits, saves, deletes and browses consignments, which move stock in Items out of the warehouse
' named on each detail line and into the consignment's destination warehouse WareNo2. Modify
' copies the saved ConsDetails lines into BillDetailsTemp under this station's id, and the same
' button then saves them back. The save undoes the old stock movement, rewrites ConsTitle and
' ConsDetails from the working lines, and applies the new movement, all in one transaction on the
' shared objConn. Delete checks the destination stock first, then reverses the movement and
' removes the header and lines. Each save, delete or move ends by reloading the shown data and
' restoring the record position.
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Consignment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The same button runs two phases, chosen by its caption. Under "&amp;Modify" it loads the
    ''' saved lines into the working table and puts the form into edit mode. Under "&amp;Save" it
    ''' writes those lines back and returns to browse mode.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' This is read at every click, so in the save phase it is the destination picked during
        ' editing. It is placed straight into the SQL text of the step that adds the new
        ' quantities to the destination.
        Dim IntWare2 As Integer = cboWare2.SelectedValue

        If btnModify.Text = "&Modify" Then

            ' CheckInvoiceNetwork gets the form name, the working table and this consignment's
            ' number and year. Any result above zero leaves the form in browse mode with nothing
            ' changed.
            If CheckInvoiceNetwork("Consignment", "BillDetailsTemp", "BillNo", _
                              txtConsNo.Text, "BillYear", txtConsYear.Text, "") > 0 Then
                Exit Sub
            End If

            ' The next click takes the save branch only because of this caption, so the caption
            ' must change together with the mode.
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            EnableButtons()
            ' Only the currency and cboWare1 are locked while editing. cboWare2 stays selectable,
            ' which is why the save reverses the old destination and applies the new one as
            ' separate steps.
            cboConsCurrency.Enabled = False
            cboWare1.Enabled = False

            ' The saved lines become this station's working lines, which FillDetailsTemp shows and
            ' Save writes back (with none there, Save emptied the consignment).
            EmptyConsDetailTemp()
            Dim CmdCopy As New SqlCommand("INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col) " & _
                "SELECT ConsNo, ConsYear, ConsType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, @StationId, Siz, Col " & _
                "FROM ConsDetails WHERE ConsNo = @ConsNo AND ConsYear = @ConsYear ", objConn)
            ' The value PcName & "Consignment" marks these rows as this machine's working lines.
            ' The save inserts and deletes by the same value, so all three uses must stay
            ' identical.
            CmdCopy.Parameters.AddWithValue("@StationId", PcName & "Consignment")
            CmdCopy.Parameters.AddWithValue("@ConsNo", txtConsNo.Text)
            CmdCopy.Parameters.AddWithValue("@ConsYear", txtConsYear.Text)
            objConn.Open()
            Try
                CmdCopy.ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try
            objConn.Close()
            FillDetailsTemp()
            AddGrdDataRowNew()
            grdConsDetails.Focus()
            ' Puts the cursor on the Description cell of the grid's last row, so entry continues
            ' after the loaded lines.
            grdConsDetails.CurrentCell = grdConsDetails.Item("Description", grdConsDetails.RowCount() - 1)
            grdConsDetails.Item("Description", grdConsDetails.RowCount() - 1).Selected() = True
        Else
            ' An empty grid is refused because the save deletes every saved line before inserting
            ' the working ones.
            If grdConsDetails.Rows.Count = 0 Then
                MessageBox.Show(" You Have to Add Items Before Save ", "Attention")
                Exit Sub
            End If
            ' Source and destination must differ. The check compares the WareNo columns of the two
            ' selected rows, not their display text.
            If cboWare1.SelectedItem("WareNo") = cboWare2.SelectedItem("WareNo") Then
                MessageBox.Show(" You Can Not Tarasfer To Same Warehouse", "Attention")
                cboWare2.Focus()
                Exit Sub
            End If
            ' The bar advances once for each SQL step that succeeds, so it stops where a failure
            ' occurred.
            With PrgsBar
                .Minimum = 0
                .Maximum = 12
                .Value = 0
                .Step = 1
            End With
            PrgsBar.Visible = True
            Dim Saved As Boolean = True

            Dim Cmd As New System.Data.SqlClient.SqlCommand

            ' Kept so that the same consignment is shown again after FillTitles and BindFields
            ' rebuild the bindings.
            Dim Position As Integer = objCurrencyManager.Position

            With Cmd
                .Connection = objConn
                With .Parameters
                    .AddWithValue("@ConsNo", txtConsNo.Text)
                    .AddWithValue("@ConsYear", txtConsYear.Text)
                    .AddWithValue("@ConsDate", txtConsDate.Value)
                    .AddWithValue("@ConsCurrency", cboConsCurrency.SelectedItem.item("CurrNo"))
                    .AddWithValue("@ConsTotal", Convert.ToDecimal(txtTotal.Text))
                    .AddWithValue("@StationId", PcName & "Consignment")
                    .AddWithValue("@EmpNo", pCurrentUser)
                    .AddWithValue("@WareNo1", cboWare1.SelectedItem.item("WareNo"))
                    .AddWithValue("@WareNo2", cboWare2.SelectedItem.item("WareNo"))
                End With


                ' Step 1 adds the quantities as last saved back to the warehouse named on each
                ' line. Lines and Items rows are paired by a string key of product, expiry month
                ' and year, warehouse, size and colour. Take product 1234, expiring March 2024, in
                ' warehouse 2, with no size and colour 5: both sides give
                ' '1234'+'32024'+'2'+'00'+'5' = '1234320242005'. Only the expiry's month and year
                ' count, and a missing expiry becomes '0'.
                .CommandText = "UPDATE Items SET Items.IteQty = Items.IteQty + ViewSumQtyConsD.SumQuantity " & _
                  "FROM Items INNER JOIN ViewSumQtyConsD " & _
                  "ON Items.IteNo = ViewSumQtyConsD.ProdNumber " & _
                  "WHERE ViewSumQtyConsD.ConsNo = @ConsNo AND ViewSumQtyConsD.ConsYear = @ConsYear AND " & _
                  "LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR(WareNo)) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00')) =   " & _
                  "LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')); "
                ' All steps share one open connection and one transaction. A SqlException shows a
                ' numbered message, the later steps are skipped and the whole save is rolled back.
                objConn.Open()
                .Transaction = objConn.BeginTransaction()
                Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch Ex As SqlException
                    MessageBox.Show("Error T2/4 " & Ex.Message)
                    Saved = False
                End Try

                ' This takes the old quantities back out of the destination. The warehouse used is
                ' the WareNo2 stored in ConsTitle, which still holds the old destination here, not
                ' the value selected in cboWare2.
                .CommandText = "UPDATE Items SET  " & _
                "Items.IteQty = Items.IteQty - ViewSumQtyConsD.SumQuantity " & _
                "FROM Items INNER JOIN ViewSumQtyConsD " & _
                "ON Items.IteNo = ViewSumQtyConsD.ProdNumber AND  " & _
                "LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR((SELECT CT.WareNo2 FROM ConsTitle CT WHERE CT.ConsNo = @ConsNo AND CT.ConsYear = @ConsYear))) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00'))    = " & _
                "LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')) " & _
                "INNER JOIN ConsTitle " & _
                "ON ViewSumQtyConsD.ConsNo = ConsTitle.ConsNo AND ViewSumQtyConsD.ConsYear = ConsTitle.ConsYear " & _
                "WHERE ViewSumQtyConsD.ConsNo = @ConsNo AND ViewSumQtyConsD.ConsYear = @ConsYear "

                Try
                    If Not Saved Then Exit Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch Ex As SqlException
                    MessageBox.Show("Error T2/5 " & Ex.Message)
                    Saved = False
                End Try


                ' Step 3 gives the header the edited values. From here on ConsTitle.WareNo2 holds
                ' the new destination, and the insert of missing Items rows relies on that.
                .CommandText = "UPDATE ConsTitle SET ConsDate = @ConsDate, ConsCurrency = @ConsCurrency, ConsTotal = @ConsTotal, EmpNo = @EmpNo, WareNo1 = @WareNo1, WareNo2 = @WareNo2 " & _
                "WHERE ConsNo = @ConsNo AND ConsYear = @ConsYear "

                Try
                    If Not Saved Then Exit Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch Ex As SqlException
                    MessageBox.Show("Error T2/6 " & Ex.Message)
                    Saved = False
                End Try

                ' Steps 4 and 5 replace all saved lines with this station's working lines, and the
                ' StationId column is copied along unchanged.
                .CommandText = "DELETE FROM ConsDetails WHERE ConsNo = @ConsNo AND ConsYear = @ConsYear; "

                Try
                    If Not Saved Then Exit Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch Ex As SqlException
                    MessageBox.Show("Error T2/7 " & Ex.Message)
                    Saved = False
                End Try

                .CommandText = "INSERT INTO ConsDetails (ConsNo, ConsYear, ConsType, ProdNumber, Quantity, Discount, ExpDate, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col) " & _
                "SELECT BillNo, BillYear, BillType, ProdNumber, Quantity, Discount, ExpDate, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col " & _
                "FROM BillDetailsTemp WHERE StationId = @StationId; "

                Try
                    If Not Saved Then Exit Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch Ex As SqlException
                    MessageBox.Show("Error T2/8 " & Ex.Message)
                    Saved = False
                End Try

                ' Step 6 runs with ConsDetails now holding the new lines. It uses the same key
                ' match as step 1 to take the new quantities out of each line's warehouse.
                .CommandText = "UPDATE Items SET Items.IteQty = Items.IteQty - ViewSumQtyConsD.SumQuantity " & _
                "FROM Items INNER JOIN ViewSumQtyConsD " & _
                "ON Items.IteNo = ViewSumQtyConsD.ProdNumber " & _
                "WHERE ViewSumQtyConsD.ConsNo = @ConsNo AND ViewSumQtyConsD.ConsYear = @ConsYear AND " & _
                "LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR(WareNo)) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00')) =   " & _
                "LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')); "

                Try
                    If Not Saved Then Exit Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch Ex As SqlException
                    MessageBox.Show("Error T2/9 " & Ex.Message)
                    Saved = False
                End Try

                ' Step 7 adds the new quantities to the destination, building the line side of the
                ' key with IntWare2 in place of the line's warehouse. Only Items rows that already
                ' exist are raised here.
                .CommandText = "UPDATE Items SET  " & _
                "Items.IteQty = Items.IteQty + ViewSumQtyConsD.SumQuantity " & _
                "FROM Items INNER JOIN ViewSumQtyConsD " & _
                "ON Items.IteNo = ViewSumQtyConsD.ProdNumber AND  " & _
                "LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR(" & IntWare2 & ")) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00'))    = " & _
                "LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')) " & _
                "INNER JOIN ConsTitle " & _
                "ON ViewSumQtyConsD.ConsNo = ConsTitle.ConsNo AND ViewSumQtyConsD.ConsYear = ConsTitle.ConsYear " & _
                "WHERE ViewSumQtyConsD.ConsNo = @ConsNo AND ViewSumQtyConsD.ConsYear = @ConsYear "

                Try
                    If Not Saved Then Exit Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch Ex As SqlException
                    MessageBox.Show("Error T2/10 " & Ex.Message)
                    Saved = False
                End Try

                ' Step 8 creates an Items row in the new destination for each summed line that has
                ' no match, starting at SumQuantity. It must follow step 7, or step 7 would raise
                ' these new rows a second time. This match does not use the string key: it
                ' compares full expiry dates, with a missing date compared as 0, and treats a null
                ' size or colour as equal to null.
                .CommandText = "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol) " & _
                "SELECT ViewSumQtyConsD.ProdNumber, ViewSumQtyConsD.SumQuantity, ViewSumQtyConsD.ExpDate, " & _
                "       ConsTitle.WareNo2, ViewSumQtyConsD.Siz, ViewSumQtyConsD.Col " & _
                "FROM   ViewSumQtyConsD INNER JOIN ConsTitle " & _
                " ON    ViewSumQtyConsD.ConsNo      = ConsTitle.ConsNo  AND   ViewSumQtyConsD.ConsYear    = ConsTitle.ConsYear " & _
                "LEFT OUTER JOIN Items " & _
                " ON    ConsTitle.WareNo2 = Items.IteWare  AND   ViewSumQtyConsD.ProdNumber = Items.IteNo  AND   COALESCE (ViewSumQtyConsD.ExpDate, 0) = COALESCE (Items.IteExpdate, 0) " & _
                " AND   (ViewSumQtyConsD.Siz      = Items.IteSiz OR (ViewSumQtyConsD.Siz IS NULL AND Items.IteSiz IS NULL)) " & _
                " AND   (ViewSumQtyConsD.Col      = Items.IteCol OR (ViewSumQtyConsD.Col IS NULL AND Items.IteCol IS NULL)) " & _
                "WHERE  (ViewSumQtyConsD.ConsNo   = @ConsNo) " & _
                " AND   (ViewSumQtyConsD.ConsYear = @ConsYear) " & _
                " AND   (Items.IteNo IS NULL) "
                Try
                    If Not Saved Then Exit Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch Ex As SqlException
                    MessageBox.Show("Error T2/11 " & Ex.Message)
                    Saved = False
                End Try

                ' This clears both this station's working lines and those stored under PcName &
                ' "ConsignmentTemp", so the next edit starts from an empty working set.
                .Parameters.AddWithValue("@StationIdTemp", PcName & "ConsignmentTemp")
                .CommandText = "DELETE FROM BillDetailsTemp WHERE StationId = @StationId OR StationId = @StationIdTemp; "
                Try
                    If Not Saved Then Exit Try
                    .ExecuteNonQuery()
                    PrgsBar.PerformStep()
                Catch Ex As SqlException
                    MessageBox.Show("Error T2/12 " & Ex.Message)
                    Saved = False
                End Try
                ' Commit happens only if all nine steps ran, and the connection is closed either
                ' way.
                If Saved Then .Transaction.Commit() Else .Transaction.Rollback()
                objConn.Close()

            End With
            ' The form reloads from the database whether the save was committed or rolled back, so
            ' the screen shows what is actually stored. The restored "&Modify" caption makes the
            ' next click start a new edit.
            PrgsBar.visible = False

            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"
            DisableButtons()

            FillTitles()
            BindFields()
            ' Returns to the record saved in Position before the reload.
            BindingContext(DV).Position = Position
            ShowPosition()
            FillDetails()
        End If

    End Sub

    ''' <summary>
    ''' Deletion reverses the consignment's stock movement and removes its header and lines. It
    ''' first checks that no destination stock row would drop below zero, and it runs the same
    ''' CheckInvoiceNetwork test as Modify.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If CheckInvoiceNetwork("Consignment", "BillDetailsTemp", "BillNo", _
               txtConsNo.Text, "BillYear", txtConsYear.Text, "") > 0 Then
            Exit Sub
        End If

        If MessageBox.Show("Are You Sure You Want To Delete This Consignment?", _
                   "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim Go As Boolean = True

            Dim Adp As New System.Data.SqlClient.SqlDataAdapter

            Dim DT As New DataTable

            DT.Clear()


            With Adp
                .SelectCommand = New System.Data.SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' The pre-check takes each line that has a matching Items row in the warehouse
                    ' selected in cboWare2 and computes what would remain after removing its
                    ' summed quantity. Lines with no matching Items row return no row, so they
                    ' never block the delete. For example, IteQty 5 and SumQuantity 8 give TotQty
                    ' -3, which refuses the delete.
                    .CommandText = "SELECT Items.IteQty - ViewSumQtyConsD.SumQuantity AS TotQty " & _
                    "FROM Items INNER JOIN ViewSumQtyConsD " & _
                    "ON Items.IteNo = ViewSumQtyConsD.ProdNumber " & _
                    "WHERE ViewSumQtyConsD.ConsNo = @ConsNo AND ViewSumQtyConsD.ConsYear = @ConsYear AND " & _
                    "LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR(@WareNo2)) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00')) =   " & _
                    "LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')); "

                    .Parameters.AddWithValue("@ConsNo", txtConsNo.Text)
                    .Parameters.AddWithValue("@ConsYear", txtConsYear.Text)
                    .Parameters.AddWithValue("@WareNo2", cboWare2.SelectedValue)


                End With

                .Fill(DT)
            End With

            For i As Integer = 0 To DT.Rows.Count - 1
                ' A single negative row is enough to refuse. Go is never set back to True inside
                ' the loop.
                If DT.Rows(i).Item("TotQty") < 0 Then
                    Go = False
                End If
            Next
            If Go = True Then
                Dim Cmd As New System.Data.SqlClient.SqlCommand

                ' After deleting, the form shows the previous record. On the first record the
                ' computed -1 is raised to 0.
                Dim Position As Integer = BindingContext(DV).Position - 1
                If Position < 0 Then
                    Position = 0
                End If

                With Cmd
                    .Connection = objConn

                    .Parameters.AddWithValue("@ConsNo", txtConsNo.Text)
                    .Parameters.AddWithValue("@ConsYear", txtConsYear.Text)
                    .Parameters.AddWithValue("@WareNo2", cboWare2.SelectedValue)

                    ' The first delete step returns the quantities to the warehouse named on each
                    ' line, using the same string key as the save.
                    .CommandText = "UPDATE Items SET Items.IteQty = Items.IteQty + ViewSumQtyConsD.SumQuantity " & _
                      "FROM Items INNER JOIN ViewSumQtyConsD " & _
                      "ON Items.IteNo = ViewSumQtyConsD.ProdNumber " & _
                      "WHERE ViewSumQtyConsD.ConsNo = @ConsNo AND ViewSumQtyConsD.ConsYear = @ConsYear AND " & _
                      "LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR(WareNo)) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00')) =   " & _
                      "LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')); "

                    objConn.Open()
                    .Transaction = objConn.BeginTransaction()
                    Try
                        .ExecuteNonQuery()
                    Catch Ex As SqlException
                        MessageBox.Show("Error T3/1 " & Ex.Message)
                        Go = False
                    End Try

                    ' Takes the quantities out of the destination given by @WareNo2, the same
                    ' warehouse the pre-check examined.
                    .CommandText = "UPDATE Items SET  " & _
                    "Items.IteQty = Items.IteQty - ViewSumQtyConsD.SumQuantity " & _
                    "FROM Items INNER JOIN ViewSumQtyConsD " & _
                    "ON Items.IteNo = ViewSumQtyConsD.ProdNumber AND  " & _
                    "LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR(@WareNo2)) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00'))    = " & _
                    "LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')) " & _
                    "INNER JOIN ConsTitle " & _
                    "ON ViewSumQtyConsD.ConsNo = ConsTitle.ConsNo AND ViewSumQtyConsD.ConsYear = ConsTitle.ConsYear " & _
                    "WHERE ViewSumQtyConsD.ConsNo = @ConsNo AND ViewSumQtyConsD.ConsYear = @ConsYear "

                    Try
                        If Not Go Then Exit Try
                        .ExecuteNonQuery()
                    Catch Ex As SqlException
                        MessageBox.Show("Error T3/2 " & Ex.Message)
                        Go = False
                    End Try

                    ' Header and lines are removed in one command. If an earlier step failed, this
                    ' command is skipped and the rollback leaves stock unchanged.
                    .CommandText = "DELETE FROM ConsTitle   WHERE ConsNo = @ConsNo AND ConsYear = @ConsYear; " & _
                    "DELETE FROM ConsDetails WHERE ConsNo = @ConsNo AND ConsYear = @ConsYear; "

                    Try
                        If Not Go Then Exit Try
                        .ExecuteNonQuery()
                    Catch Ex As SqlException
                        MessageBox.Show("Error T3/3 " & Ex.Message)
                        Go = False
                    End Try
                    If Go Then .Transaction.Commit() Else .Transaction.Rollback()
                    objConn.Close()
                End With

                ' The position is set on the old binding, then set again on objCurrencyManager
                ' once the titles are reloaded and rebound.
                BindingContext(DV).Position = Position

                FillTitles()
                BindFields()
                objCurrencyManager.Position = Position
                ShowPosition()
                FillDetails()
            Else
                MessageBox.Show("You Can Not Delete This Invoice, Quantity Will Be Less Than Zero!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each move button changes objCurrencyManager.Position, then calls ShowPosition and reloads
    ''' the detail grid through FillDetails. CurrencyManager keeps Position within the list, so
    ''' stepping past either end leaves the current record shown.
    ''' </summary>
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        objCurrencyManager.Position -= 1
        ShowPosition()
        FillDetails()

    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
        FillDetails()

    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
        FillDetails()

    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()

    End Sub

    ''' <summary>
    ''' Passes the current consignment to SaleList through the shared values pFormName and
    ''' pProdNumber, given as "number/year". After the dialog closes, it opens the consignment named
    ''' by pInvNo and pInvYear.
    ''' </summary>
    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click

        pFormName = "Consignment"
        pProdNumber = txtConsNo.Text & "/" & txtConsYear.Text

        SaleList.ShowDialog(Me)
        ' Disposing the default instance after each showing means the next use of SaleList gets a
        ' fresh form.
        SaleList.Dispose()

        FindConsignment(pInvNo, pInvYear)
    End Sub

End Class

Imports System.Data.SqlClient

''' <summary>
''' Clients' sale orders. SaOrdersTitle holds each order, numbered per year (OrdNo, OrdYear, the
''' "Ord" prefix the archiving copies them by), with its client, currency and totals;
''' SaOrdersDetails its lines: product, quantity, sale price without VAT, discount % and VAT %. An
''' order moves no stock. Lines are typed or picked in the Description cell as in the other
''' documents.
''' </summary>
Public Class SaleOrders
    Dim DTTitle As New DataTable
    ''' <summary>
    ''' Lines of the order on screen, bound to grdDetails. FillDetails replaces this table with a
    ''' new one on each call, so any unsaved grid edits are dropped whenever it runs.
    ''' </summary>
    Dim DTDetails As New DataTable
    Dim DV As DataView
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' False while the code itself writes into the grid, so CellValueChanged does not search again.
    ''' </summary>
    Dim UpdateDataGridView As Boolean = True

    Private Sub SaleOrders_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        FillCboCurrency(cboCurrency, False)
        Dim DA As New SqlDataAdapter("SELECT ClientNo, ClientName FROM Clients WHERE COALESCE(IsInactive, 0) = 0 ORDER BY ClientName ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' Only clients whose IsInactive is 0 or null are listed.
        With cboClient
            .DataSource = DT
            .DisplayMember = "ClientName"
            .ValueMember = "ClientNo"
        End With
        ' FillTitles must run before the position is set, because it creates objCurrencyManager.
        ' The query sorts by OrdYear then OrdNo, so the last position holds the highest number of
        ' the latest year.
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub

#Region "Fill"
    Private Sub FillTitles()
        ' The COALESCE defaults give ShowPosition a value for each column it writes into the form:
        ' currency 1, rate 1, an empty note and EmpNo 0.
        Dim DA As New SqlDataAdapter("SELECT OrdNo, OrdYear, OrdDate, ClientNo, COALESCE(OrdCurrency, 1) AS OrdCurrency, COALESCE(OrdLowRate, 1) AS OrdLowRate, " & _
                                     "       COALESCE(OrdNote, '') AS OrdNote, COALESCE(EmpNo, 0) AS EmpNo FROM SaOrdersTitle ORDER BY OrdYear, OrdNo ", objConn)
        Try
            DTTitle.Clear() : DA.Fill(DTTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' Each reload makes a new view and currency manager, so callers must set the position
        ' again afterwards, as Load, btnDelete_Click and EndEdit do.
        DV = New DataView(DTTitle)
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)
        btnModify.Enabled = DTTitle.Rows.Count <> 0
        btnDelete.Enabled = DTTitle.Rows.Count <> 0
    End Sub

    Private Sub FillDetails()
        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' SQL computes Total with the same formula CellValueChanged uses. For example, Qty
                ' 3, Sale 50 and Disc% 10 give 3 * 50 * 90 / 100 = 135. The left join keeps a line
                ' whose product is no longer in Stock, with a null Description.
                .CommandText = "SELECT a.ProdNumber AS Code, b.ProdName AS Description, a.Quantity AS Qty, a.Sale, a.Discount AS 'Disc%', a.Vat AS VAT, " & _
                               "       (a.Quantity * a.Sale * (100 - a.Discount) / 100) AS Total " & _
                               "FROM SaOrdersDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "WHERE a.OrdNo = @OrdNo AND a.OrdYear = @OrdYear "
                ' The lines are keyed by the number and year in the text boxes, so ShowPosition
                ' must run first. With no orders both boxes are empty, Val gives 0 and the grid
                ' comes up empty.
                .Parameters.AddWithValue("@OrdNo", Val(txtInvNo.Text))
                .Parameters.AddWithValue("@OrdYear", Val(txtInvYear.Text))
            End With
            Try
                DTDetails = New DataTable
                .Fill(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' The flag is cleared while rebinding, so any CellValueChanged raised during binding is
        ' ignored.
        UpdateDataGridView = False
        grdDetails.DataSource = DTDetails
        UpdateDataGridView = True
        With grdDetails
            .Columns("Code").ReadOnly = True
            .Columns("Total").ReadOnly = True
            .Columns("Code").Width = 70
            For Each strName As String In New String() {"Qty", "Disc%", "VAT"}
                .Columns(strName).Width = 60
            Next
            For Each strName As String In New String() {"Sale", "Total"}
                .Columns(strName).Width = 100
                .Columns(strName).DefaultCellStyle.Format = "n2"
                .Columns(strName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            ' The fixed columns take 70 + 3 * 60 + 2 * 100 = 450 pixels. Description gets the
            ' grid's width less 470.
            .Columns("Description").Width = .Width - 470
            ' Sorting is turned off so the rows stay in entry order and the blank row stays last,
            ' where CellValueChanged looks for it before adding the next one.
            For Each col As DataGridViewColumn In .Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' The order's total without VAT, its VAT and both together; the lines' totals carry their
    ''' discount.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim decTotal As Decimal = 0, decVat As Decimal = 0, intItems As Integer = 0
        For Each row As DataRow In DTDetails.Rows
            ' Deleted rows and the blank entry row (no Code) are not counted.
            If row.RowState = DataRowState.Deleted OrElse IsDBNull(row("Code")) Then Continue For
            intItems += 1
            decTotal += row("Total")
            ' VAT is taken per line on its discounted total. A line total of 200 at VAT 11 adds
            ' 22, so the boxes show 200.00, 22.00 and 222.00.
            decVat += row("Total") * row("VAT") / 100
        Next
        ' ValidateOrder reads this count back from txtTotItems to refuse an order that has no
        ' product line.
        txtTotItems.Text = intItems
        txtTotal.Text = decTotal.ToString("n2")
        txtTotalVat.Text = decVat.ToString("n2")
        txtTotalTtc.Text = (decTotal + decVat).ToString("n2")
    End Sub
#End Region

#Region "Navigate"
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            ' The row is read through DV, the view the currency manager is bound to, so the
            ' position matches whatever sort FindSaleOrder has set.
            With DV(objCurrencyManager.Position)
                txtInvNo.Text = .Item("OrdNo")
                txtInvYear.Text = .Item("OrdYear")
                txtOrdDate.Value = CDate(.Item("OrdDate"))
                cboClient.SelectedValue = .Item("ClientNo")
                cboCurrency.SelectedValue = .Item("OrdCurrency")
                txtRate.Text = .Item("OrdLowRate")
                txtNote.Text = .Item("OrdNote")
                lblEmpName.Text = "User: " & GetEmpName(.Item("EmpNo"))
            End With
        Else
            ' With no orders only these text boxes are cleared; the date, client and currency keep
            ' what they showed.
            txtInvNo.Text = "" : txtInvYear.Text = "" : txtRate.Text = "" : txtNote.Text = "" : lblEmpName.Text = ""
        End If
        ' Position is zero-based, so the first of five orders reads 1 of 5. With an empty list the
        ' manager's position is -1, which reads 0 of 0.
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
    End Sub

    Private Sub FindSaleOrder(ByVal pOrdNo As Integer, ByVal pOrdYear As Integer)
        ' Moves to an order by its key only while neither New nor Modify is in progress. A zero
        ' number or year means there is nothing to find.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pOrdNo = 0 Or pOrdYear = 0 Then Exit Sub
            ' Sorting DV by year then number lets Find take the two-part key in that order. This
            ' sort equals the query's, so the other positions keep their meaning.
            DV.Sort = "OrdYear, OrdNo"
            ' Find returns -1 when no order matches, and the currency manager clamps that to the
            ' first row.
            objCurrencyManager.Position = DV.Find(New Object() {pOrdYear, pOrdNo})
            ShowPosition()
            FillDetails()
        End If
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition() : FillDetails()
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' The currency manager keeps the position between 0 and Count - 1, so Previous on the
        ' first order stays there. The lines are then reloaded for whichever row is current.
        objCurrencyManager.Position -= 1
        ShowPosition() : FillDetails()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition() : FillDetails()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition() : FillDetails()
    End Sub
#End Region

#Region "Lines"
    Private Sub AddGrdDataRowNew()
        ' Appends a blank line for the next entry. The cleared flag stops CellValueChanged from
        ' treating the new row's values as a typed change.
        UpdateDataGridView = False
        DTDetails.Rows.Add(DTDetails.NewRow)
        UpdateDataGridView = True
    End Sub

    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        ' Reacts only in edit mode (one of the two buttons reads &Save), only to user edits (flag
        ' set) and only to real rows, not the header row.
        If Not (btnNew.Text = "&Save" Or btnModify.Text = "&Save") Or UpdateDataGridView = False Or e.RowIndex < 0 Then Exit Sub
        With grdDetails.Rows(e.RowIndex)
            Select Case grdDetails.Columns(e.ColumnIndex).Name
                Case "Description"
                    ' An order may take any product, whether it is in stock or not.
                    pQtyOut = False
                    pWareNo = CStr(0)
                    ' The text typed in Description is handed to pSearchForStockValues, and the
                    ' first row of pDTStockItems, if there is one, fills the line.
                    pSearchForStockValues(Me, "SaleOrder", grdDetails, Val(txtRate.Text), .Cells("Description").Value.ToString, False, _
                                          StockList.txtSearch, Nothing, Items, StockList)
                    ' The flag stays cleared while the found product is written into the row, so
                    ' these writes do not start another search.
                    UpdateDataGridView = False
                    If pDTStockItems.Rows.Count <> 0 Then
                        .Cells("Code").Value = pDTStockItems.Rows(0).Item("ProdNumber")
                        .Cells("Description").Value = pDTStockItems.Rows(0).Item("ProdName")
                        .Cells("Qty").Value = 1
                        .Cells("Sale").Value = pDTStockItems.Rows(0).Item("Sale")
                        .Cells("Disc%").Value = pDTStockItems.Rows(0).Item("Discount")
                        .Cells("VAT").Value = pDTStockItems.Rows(0).Item("VAT")
                        ' A picked product starts with quantity 1, so the total is the price less
                        ' the discount: Sale 80 at 25% gives 60.
                        .Cells("Total").Value = .Cells("Sale").Value * (100 - .Cells("Disc%").Value) / 100
                        UpdateDataGridView = True
                        ' A blank row is added only when the product went into the last row, so
                        ' editing an earlier line does not add another.
                        If e.RowIndex = grdDetails.RowCount - 1 Then AddGrdDataRowNew()
                    Else
                        ' When nothing is found, the description is cleared and the line stays
                        ' without a code. The totals then skip it and ValidateOrder removes it.
                        .Cells("Description").Value = DBNull.Value
                    End If
                    UpdateDataGridView = True
                Case "Qty", "Sale", "Disc%", "VAT"
                    ' A line without a product has nothing to total yet.
                    If IsDBNull(.Cells("Code").Value) Then Exit Sub
                    ' An empty or non-numeric quantity gives Val 0 and is refused as well. Writing
                    ' 1 back raises this event again with the flag set, which recomputes the
                    ' total.
                    If Val(.Cells("Qty").Value.ToString) <= 0 Then
                        MsgBox("Quantity Can Not Be Less Than or Equal To Zero")
                        .Cells("Qty").Value = 1
                        Exit Sub
                    End If
                    UpdateDataGridView = False
                    ' For example, Qty 2, Sale 40 and Disc% 5 give 2 * 40 * 95 / 100 = 76.
                    .Cells("Total").Value = .Cells("Qty").Value * .Cells("Sale").Value * (100 - .Cells("Disc%").Value) / 100
                    UpdateDataGridView = True
            End Select
        End With
        CalculateTotals()
    End Sub

    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError
        ' Handling this event replaces the grid's default error dialog when a value does not fit
        ' the column's type, such as text typed in Qty.
        MsgBox("Invalid Value")
    End Sub

    Private Sub grdDetails_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdDetails.UserDeletedRow
        ' The removed line drops out of the totals, since CalculateTotals skips rows marked
        ' Deleted.
        CalculateTotals()
    End Sub
#End Region

#Region "Save"
    Private Sub EnableButtons(ByVal blnEdit As Boolean)
        ' When blnEdit is True, the grid and header fields unlock while navigation and Delete
        ' lock, so the current order cannot change mid-edit; btnClose then reads &Cancel.
        grdDetails.ReadOnly = Not blnEdit
        grdDetails.AllowUserToDeleteRows = blnEdit
        txtOrdDate.Enabled = blnEdit
        cboClient.Enabled = blnEdit
        cboCurrency.Enabled = blnEdit
        txtNote.ReadOnly = Not blnEdit
        btnDelete.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnClose.Text = IIf(blnEdit, "&Cancel", "&Close")
    End Sub

    Private Sub cboCurrency_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only when the user picks a currency, not when
        ' ShowPosition sets SelectedValue, so browsing never replaces a stored order's rate.
        txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        ' The first click prepares an empty order; the second click, on &Save, validates and
        ' stores it.
        If btnNew.Text = "&New" Then
            txtOrdDate.Value = Now
            txtInvYear.Text = Now.Year
            ' The number shown here is only a proposal; it is fetched again at save time.
            txtInvNo.Text = FillInvAutoNbr("SaOrdersTitle", "OrdNo", "OrdYear", Now.Year, objConn, "")
            ' When pDTConfig has a row, its DefaultCurr becomes the currency of the new order, and
            ' the rate follows from SelectLastRate.
            If pDTConfig.Rows.Count <> 0 Then cboCurrency.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            txtNote.Text = ""
            lblEmpName.Text = "User: " & GetEmpName(Val(pCurrentUser))
            ' Clearing the rows empties the grid, and AddGrdDataRowNew then leaves one blank row
            ' for entry.
            DTDetails.Clear()
            AddGrdDataRowNew()
            CalculateTotals()
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            EnableButtons(True)
            Exit Sub
        End If
        If ValidateOrder() = False Then Exit Sub
        txtInvYear.Text = txtOrdDate.Value.Year
        ' The number is fetched again with the order date's year, so an order dated in another
        ' year gets its number from that year.
        txtInvNo.Text = FillInvAutoNbr("SaOrdersTitle", "OrdNo", "OrdYear", txtOrdDate.Value.Year, objConn, "")
        SaveOrder()
        InsertLog(Me.Name, "New Sale Order: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtOrdDate.Value.Date & " Client: " & cboClient.Text.Replace("'", "") & " Total: " & txtTotalTtc.Text & " " & cboCurrency.Text, False)
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        ' EndEdit reloads the orders and moves to the saved one by its number and year.
        EndEdit()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            EnableButtons(True)
            ' Modify keeps the loaded lines and adds one blank row for a new line.
            AddGrdDataRowNew()
            Exit Sub
        End If
        If ValidateOrder() = False Then Exit Sub
        ' Saving a modified order rewrites it: the title and every line under its number and year
        ' are deleted, then inserted again from the form.
        DeleteOrder()
        SaveOrder()
        InsertLog(Me.Name, "Modify Sale Order: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtOrdDate.Value.Date & " Client: " & cboClient.Text.Replace("'", "") & " Total: " & txtTotalTtc.Text & " " & cboCurrency.Text, False)
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If objCurrencyManager.Count = 0 Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' DeleteOrder uses the number and year in the text boxes, which ShowPosition filled from
        ' the current row.
        DeleteOrder()
        InsertLog(Me.Name, "Delete Sale Order: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtOrdDate.Value.Date & " Client: " & cboClient.Text.Replace("'", "") & " Total: " & txtTotalTtc.Text & " " & cboCurrency.Text, False)
        FillTitles()
        ' After the reload the last order is shown.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Close" Then
            Me.Close()
            Exit Sub
        End If
        ' Cancel puts both buttons back, and EndEdit reloads the stored order, which drops the
        ' edits.
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub EndEdit()
        ' The number and year are read before FillTitles and ShowPosition overwrite the text
        ' boxes, so FindSaleOrder can return to that order.
        Dim intNo As Integer = Val(txtInvNo.Text), intYear As Integer = Val(txtInvYear.Text)
        btnNew.Enabled = True
        ' The buttons must read &New and &Modify again before FindSaleOrder runs, because it does
        ' nothing in edit mode.
        EnableButtons(False)
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
        FindSaleOrder(intNo, intYear)
    End Sub

    Private Function ValidateOrder() As Boolean
        ' Returns False, after a message, when no client is chosen or no line has a product.
        If cboClient.SelectedValue Is Nothing Then
            MsgBox("You need to select a Client!", MsgBoxStyle.Information, "Sale Order")
            Return False
        End If
        ' The loop runs backwards because Delete on a row added in the grid removes it from Rows
        ' at once, which would shift later indexes. Loaded rows are only marked Deleted.
        For i As Integer = DTDetails.Rows.Count - 1 To 0 Step -1
            If DTDetails.Rows(i).RowState <> DataRowState.Deleted AndAlso IsDBNull(DTDetails.Rows(i)("Code")) Then DTDetails.Rows(i).Delete()
        Next
        CalculateTotals()
        If CInt(txtTotItems.Text) = 0 Then
            MessageBox.Show(" You Have to Add Items Before Save ", "Attention")
            ' Every blank row was just removed, so one is added back for entry.
            AddGrdDataRowNew()
            Return False
        End If
        Return True
    End Function

    Private Sub SaveOrder()
        ' Inserts the title, then one SaOrdersDetails row for each line not marked Deleted, all on
        ' the connection opened here. The totals come from the text boxes as CalculateTotals
        ' formatted them.
        Dim cmd As New SqlCommand("INSERT INTO SaOrdersTitle (OrdNo, OrdYear, OrdDate, ClientNo, ClientName, OrdCurrency, OrdLowRate, OrdTotal, OrdTotalVat, OrdTotalTtc, OrdNote, EmpNo) " & _
                                  "VALUES (@OrdNo, @OrdYear, @OrdDate, @ClientNo, @ClientName, @OrdCurrency, @OrdLowRate, @OrdTotal, @OrdTotalVat, @OrdTotalTtc, @OrdNote, @EmpNo) ", objConn)
        With cmd.Parameters
            .AddWithValue("@OrdNo", CInt(txtInvNo.Text))
            .AddWithValue("@OrdYear", CInt(txtInvYear.Text))
            .AddWithValue("@OrdDate", txtOrdDate.Value)
            .AddWithValue("@ClientNo", cboClient.SelectedValue)
            ' The client name is stored with the order as the combo box shows it.
            .AddWithValue("@ClientName", cboClient.Text)
            .AddWithValue("@OrdCurrency", cboCurrency.SelectedValue)
            .AddWithValue("@OrdLowRate", CDec(txtRate.Text))
            .AddWithValue("@OrdTotal", CDec(txtTotal.Text))
            .AddWithValue("@OrdTotalVat", CDec(txtTotalVat.Text))
            .AddWithValue("@OrdTotalTtc", CDec(txtTotalTtc.Text))
            .AddWithValue("@OrdNote", txtNote.Text)
            .AddWithValue("@EmpNo", Val(pCurrentUser))
        End With
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
            For Each row As DataRow In DTDetails.Rows
                ' By this point ValidateOrder has removed the blank rows, so each remaining row
                ' has a Code.
                If row.RowState = DataRowState.Deleted Then Continue For
                Dim cmdLine As New SqlCommand("INSERT INTO SaOrdersDetails (OrdNo, OrdYear, ProdNumber, Quantity, Sale, Discount, Vat) " & _
                                              "VALUES (@OrdNo, @OrdYear, @ProdNumber, @Quantity, @Sale, @Discount, @Vat) ", objConn)
                With cmdLine.Parameters
                    .AddWithValue("@OrdNo", CInt(txtInvNo.Text))
                    .AddWithValue("@OrdYear", CInt(txtInvYear.Text))
                    .AddWithValue("@ProdNumber", row("Code"))
                    .AddWithValue("@Quantity", row("Qty"))
                    .AddWithValue("@Sale", row("Sale"))
                    .AddWithValue("@Discount", row("Disc%"))
                    .AddWithValue("@Vat", row("VAT"))
                End With
                cmdLine.ExecuteNonQuery()
            Next
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
    End Sub

    Private Sub DeleteOrder()
        ' Both statements run in one command and share the two parameters.
        Dim cmd As New SqlCommand("DELETE FROM SaOrdersTitle WHERE OrdNo = @OrdNo AND OrdYear = @OrdYear; " & _
                                  "DELETE FROM SaOrdersDetails WHERE OrdNo = @OrdNo AND OrdYear = @OrdYear; ", objConn)
        cmd.Parameters.AddWithValue("@OrdNo", CInt(txtInvNo.Text))
        cmd.Parameters.AddWithValue("@OrdYear", CInt(txtInvYear.Text))
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
    End Sub
#End Region

End Class

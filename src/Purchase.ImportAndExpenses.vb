' Brings purchase lines into ComDetailsTemp from two sources: an exported sale read through the
' OLE DB connection AccessConnImport, and supplier orders read through the SQL connection objConn.
' After each import the details grid is refilled. Each successfully imported order number is
' appended to ImportedOrderNo as a comma-prefixed list. CheckForItemsNotPurchased later reads that
' list to compare ordered and purchased quantities before a save. The rest of the code loads, lays
' out and extends the expenses grid, lets the user overwrite the totals by hand, and writes the
' current bill to a comma-separated import file. Every database step opens its connection just
' before executing, closes it afterwards, and reports errors in a message box.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports MultiLibrary.SearchMultiDlg
Imports MultiLibrary.SearchMultiClass
Imports System.Data.SqlServerCe

Partial Public Class Purchase
    Inherits System.Windows.Forms.Form

#Region "Items Grid Declarations"
#End Region

#Region " Expenses Grid Declarations "
#End Region

#Region " Import From Sale "

    ''' <summary>
    ''' The IN clause with the ODBC connect string makes the INSERT target ComDetailsTemp on the
    ''' server and database named by pServerName and pDatabaseName, while ExportSale in the FROM
    ''' clause is read through AccessConnImport itself.
    ''' </summary>
    Private Sub ImportFromSale()
        Dim command As New System.Data.OleDb.OleDbCommand
        With command
            .Connection = AccessConnImport
            .CommandText = _
                "INSERT INTO ComDetailsTemp IN '' " _
                & "[ODBC;Driver=SQL Server;Server=" & pServerName & ";Database=" & pDatabaseName & ";Trusted_Connection=yes] " _
                & "SELECT " _
                & "? AS ComNo, " _
                & "? AS ComYear, " _
                & "BillProdNumber AS ProdNumber, " _
                & "Quantity, " _
                & "Offer, " _
                & "ExpDate, " _
                & "BillDiscount AS Discount, " _
                & "BillSale AS Cost, " _
                & "BillSaleCurr AS CostCurr, " _
                & "StkSale AS Sale, " _
                & "StkSaleCurr AS SaleCurr, " _
                & "BillVat AS VAT, " _
                & "WareNo, " _
                & "Id, " _
                & "? AS StationId, " _
                & "Siz, " _
                & "Col, " _
                & "0 As Initial " _
                & "FROM ExportSale " _
                & "WHERE LTRIM(STR(BillNo))+'/'+LTRIM(STR(BillYear)) = ? " _
                & "ORDER BY BillProdNumber "
            ' OLE DB parameters are positional, so these four bindings must stay in the order of
            ' the question marks: ComNo, ComYear, StationId, then the bill key in the WHERE
            ' clause.
            .Parameters.AddWithValue("?", txtComNo.Text)
            .Parameters.AddWithValue("?", txtComYear.Text)
            .Parameters.AddWithValue("?", PcName)
            ' The WHERE clause renders BillNo and BillYear as "No/Year" text to match the NoYear
            ' column. STR pads to ten characters and LTRIM strips the padding, so BillNo 15 with
            ' BillYear 7 becomes "15/7".
            .Parameters.AddWithValue("?", cboImportSale.SelectedItem("NoYear"))
            ' Open sits outside the Try, so an open failure is not caught here; a failed insert is
            ' caught and the connection is still closed below.
            AccessConnImport.Open()
            Try
                .ExecuteNonQuery()
            Catch myerror As System.Data.OleDb.OleDbException
                MsgBox(myerror.Message)
                txtReference.Focus()
            End Try
            AccessConnImport.Close()
        End With

        ' The grid is refilled whether or not the insert succeeded.
        Me.FillgrdComDetailsTemp()
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' The stock check and import runs before the sale lines are copied.
        Me.CheckAndImportStock()
        Me.ImportFromSale()
    End Sub

    ''' <summary>
    ''' Removes every ExportSale row whose No/Year key matches the selected entry, using the same
    ''' key expression as ImportFromSale, and then refills the sale combo.
    ''' </summary>
    Private Sub btnDelSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelSale.Click

        If MessageBox.Show("Are You Sure You Want To Delete The Exported Sale?", _
                            "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
         = Windows.Forms.DialogResult.Yes Then


            Dim command As New System.Data.OleDb.OleDbCommand
            With command
                .Connection = AccessConnImport
                .CommandText = _
                    "DELETE FROM ExportSale " _
                    & "WHERE LTRIM(STR(BillNo))+'/'+LTRIM(STR(BillYear)) = ?"
                .Parameters.AddWithValue("?", cboImportSale.SelectedItem("NoYear"))
                AccessConnImport.Open()
                Try
                    .ExecuteNonQuery()
                Catch myerror As System.Data.OleDb.OleDbException
                    MsgBox(myerror.Message)
                    txtReference.Focus()
                End Try
                AccessConnImport.Close()
            End With

            Me.FillCboImportSale()

        End If

    End Sub

#End Region

#Region " Import From Order "
    ''' <summary>
    ''' Lists the orders of the supplier in txtSupNoHiden. Orders holds one row per product line, so
    ''' DISTINCT collapses the lines to one entry per order and date. Day and month are zero-padded
    ''' by replacing STR's leading space, so order 42 on day 5 of month 3 displays as
    ''' "05/03/&lt;year&gt; - 42". Style 112 strips the time, so entries sort newest day first, then
    ''' by higher order number.
    ''' </summary>
    Private Sub FillCboOrders()

        Dim DAOrders As New SqlDataAdapter
        Dim DTOrders As New DataTable
        With DAOrders
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = _
                "SELECT DISTINCT OrderNo, " & _
                "LTRIM(REPLACE(STR(DAY(Date),2),' ','0')) + '/' + LTRIM(REPLACE(STR(MONTH(Date),2),' ','0')) + '/' + LTRIM(STR(YEAR(Date))) +' - '+  LTRIM(STR(OrderNo)) " & _
                 "AS 'OrderNoDate', CAST(CONVERT(char, Date, 112) AS DateTime) AS OnlyDate From Orders " & _
                "WHERE SupNo = @SupNo " & _
                "ORDER BY OnlyDate DESC, OrderNo DESC "
                .Parameters.AddWithValue("@SupNo", txtSupNoHiden.Text)
            End With
            Try
                .Fill(DTOrders)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            ' An empty result, including one left by a failed Fill, hides the combo and both order
            ' buttons, so neither button can be clicked without a selection.
            If DTOrders.Rows.Count > 0 Then
                cboOrder.Visible = True
                btnOrder.Visible = True
                btnDelOrder.Visible = True
                With cboOrder
                    .DataSource = DTOrders
                    .DisplayMember = "OrderNoDate"
                    .ValueMember = "OrderNo"
                End With
            Else
                cboOrder.Visible = False
                btnOrder.Visible = False
                btnDelOrder.Visible = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Each order line yields a paid row with Offer 0 and quantity ABS(Qty), plus a free row with
    ''' Offer 1 and quantity ABS(Offer) when Offer &gt; 0. Free rows carry zero discount and cost.
    ''' For example, Qty 10 with Offer 2 gives 10 at LastCost and 2 at 0.00. The inner join to Stock
    ''' drops order lines whose product is not in Stock.
    ''' </summary>
    Private Sub ImportFromOrders()
        Dim command As New SqlCommand
        With command
            .Connection = objConn

            ' Ids continue from this station's highest Id in ComDetailsTemp, numbered in ProdName
            ' order: with a current maximum of 7 and three new rows they become 8, 9 and 10.
            .CommandText = _
                    "WITH VOrderQty AS " _
                  & "(SELECT OrderNo, ProdNumber, ABS(Qty) AS Qty, 0 AS Offer " _
                  & "FROM Orders " _
                  & "WHERE OrderNo = @OrderNo), " _
                  & "     VOrderOffer AS " _
                  & "(SELECT OrderNo, ProdNumber, ABS(Offer) AS Qty, 1 AS Offer " _
                  & "FROM Orders " _
                  & "WHERE OrderNo = @OrderNo AND Offer > 0), " _
                  & "     VBoth AS " _
                  & "(SELECT * FROM VOrderQty " _
                  & "UNION ALL " _
                  & "SELECT * FROM VOrderOffer) " _
                  & " INSERT INTO ComDetailsTemp " _
                  & "(ComNo, ComYear, ProdNumber, Quantity, Offer, ExpDate, Discount, CDiscount, Cost, CostCurr, " _
                  & "Sale, SaleCurr, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo) " _
                  & "SELECT @ComNo AS ComNo, " _
                  & "@ComYear AS ComYear, " _
                  & "a.ProdNumber, " _
                  & "b.Qty AS Quantity, " _
                  & "b.Offer, " _
                  & "NULL AS ExpDate, " _
                  & "       (CASE WHEN b.Offer = 1 THEN 0.00 ELSE a.Discount END) AS Discount, " _
                  & "a.CDiscount AS CDiscount, " _
                  & "       (CASE WHEN b.Offer = 1 THEN 0.00 ELSE a.LastCost END) AS Cost, " _
                  & "       a.LastCostCurr AS CostCurr, " _
                  & "a.Sale AS Sale, " _
                  & "a.SaleCurr AS SaleCurr, " _
                  & "a.Vat AS VAT, " _
                  & "@WareNo AS WareNo, " _
                  & "       (SELECT COALESCE(MAX(Id), 0) FROM ComDetailsTemp WHERE StationId = @StationId) + ROW_NUMBER() OVER (ORDER BY a.ProdName) AS Id, " _
                  & "@StationId AS StationId, " _
                  & "1 AS Siz, " _
                  & "1 AS Col, " _
                  & "0 As Initial, " _
                  & "COALESCE(a.WtVolNo,0) AS VolNo " _
                  & "FROM   Stock a INNER JOIN VBoth b ON a.ProdNumber = b.ProdNumber " _
                  & "ORDER BY a.ProdName, b.Offer "

            With .Parameters
                .AddWithValue("@ComNo", Me.txtComNo.Text)
                .AddWithValue("@ComYear", Me.txtComYear.Text)
                .AddWithValue("@OrderNo", Me.cboOrder.SelectedValue)
                ' WareNo comes from the first row of pDTConfig, so that table must hold at least
                ' one row.
                .AddWithValue("@WareNo", pDTConfig.Rows(0)("WareNo"))
                .AddWithValue("@StationId", PcName)
            End With
        End With

        objConn.Open()
        Try
            command.ExecuteNonQuery()
            ' The order number is appended only after a successful insert, giving text such as
            ' ",12,15". Importing the same order twice lists it twice.
            Me.ImportedOrderNo &= "," & Me.cboOrder.SelectedValue
        Catch err As System.Data.SqlClient.SqlException
            MsgBox(err.Message)
            Me.txtReference.Focus()
        End Try
        objConn.Close()

        ' The grid refill and the total recalculation run even when the insert failed.
        Me.FillgrdComDetailsTemp()
        Me.CalculateTotals()
    End Sub

    ''' <summary>
    ''' Returns True at once when no order was imported. Otherwise it compares summed order
    ''' quantities with the lines in ComDetailsTemp for this purchase and station. It returns False
    ''' only when differences exist and the user declines to continue saving.
    ''' </summary>
    Private Function CheckForItemsNotPurchased() As Boolean
        Dim Proceed As Boolean = True
        If Me.ImportedOrderNo.Length = 0 Then GoTo BehindEND

        Dim DAItemsNotPurchased As New SqlDataAdapter
        DTItemsNotPurchased = New DataTable
        With DAItemsNotPurchased
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Substring drops the leading comma, and each order number gets its own parameter
                ' for the IN list: ",12,15" becomes @OrderNo0 = 12 and @OrderNo1 = 15. A
                ' duplicated number only repeats a value inside IN.
                Dim OrderNos() As String = Me.ImportedOrderNo.Substring(1, Me.ImportedOrderNo.Length - 1).Split(","c)
                Dim OrderParams(OrderNos.Length - 1) As String
                For i As Integer = 0 To OrderNos.Length - 1
                    OrderParams(i) = "@OrderNo" & i
                    .Parameters.AddWithValue(OrderParams(i), OrderNos(i).Trim())
                Next
                ' Paid and free purchase quantities are summed separately and full-outer-joined,
                ' so a product bought only as a free line still counts. The left join starts from
                ' the orders, so products purchased but never ordered are not reported. For
                ' example, ordering 10 plus 2 free and purchasing 8 plus 2 free gives QtyDiff 2
                ' and OfferDiff 0.
                .CommandText = _
                      "WITH VComQty AS " _
                    & "( SELECT ProdNumber, SUM(Quantity) AS SumQty " _
                    & "FROM ComDetailsTemp " _
                    & "WHERE Offer = 0 AND ComNo = @ComNo AND ComYear = @ComYear AND StationId = @StationId " _
                    & "GROUP BY ProdNumber), " _
                    & " VComOffer AS " _
                    & "( SELECT ProdNumber, SUM(Quantity) AS SumQty " _
                    & "FROM ComDetailsTemp " _
                    & "WHERE Offer = 1 AND ComNo = @ComNo AND ComYear = @ComYear AND StationId = @StationId " _
                    & "GROUP BY ProdNumber), " _
                    & " VComTemp AS " _
                    & "( SELECT COALESCE(a.ProdNumber, b.ProdNumber) AS ProdNumber, COALESCE(a.SumQty,0) AS Qty, COALESCE(b.SumQty,0) AS Offer " _
                    & "FROM VComQty a FULL OUTER JOIN VComOffer b ON a.ProdNumber = b.ProdNumber), " _
                    & " VOrdersSumQty AS " _
                    & "( SELECT ProdNumber, SUM(Qty) AS Qty, SUM(Offer) Offer " _
                    & "FROM Orders " _
                    & "WHERE OrderNo IN (" & String.Join(",", OrderParams) & ") " _
                    & "GROUP BY ProdNumber), " _
                    & " VAll AS " _
                    & "( SELECT a.ProdNumber, a.Qty AS Qty1, a.Offer AS Offer1, b.Qty AS Qty2, b.Offer AS Offer2, (a.Qty - COALESCE(b.Qty,0)) AS QtyDiff, (a.Offer - COALESCE(b.Offer,0)) AS OfferDiff " _
                    & "FROM VOrdersSumQty a LEFT OUTER JOIN VComTemp b ON a.ProdNumber = b.ProdNumber) " _
                    & " SELECT CONVERT(bit,0) AS 'Select', ProdNumber, dbo.fnGetStockProdName(ProdNumber) AS Description, " _
                    & "       Qty1 AS 'Qty Order', Offer1 AS 'Offer Order', Qty2 AS 'Qty Purch.', Offer2 AS 'Offer Purch.', " _
                    & "       QtyDiff AS 'Qty Diff.', OfferDiff AS 'Offer Diff.', 0 AS SupNo, 'All' AS 'Order From' FROM VAll WHERE QtyDiff <> 0 OR OfferDiff <> 0 "

                .Parameters.AddWithValue("@ComNo", Me.txtComNo.Text)
                .Parameters.AddWithValue("@ComYear", Me.txtComYear.Text)
                .Parameters.AddWithValue("@StationId", PcName)
            End With
            ' A failed query jumps to the end with Proceed still True, so saving continues.
            Try
                .Fill(DTItemsNotPurchased)
            Catch ex As Exception
                MsgBox(ex.Message)
                GoTo BehindEND
            End Try
            ' DTItemsNotPurchased is a field that is replaced on each call. The dialog offering
            ' the differences opens only when the query returned rows.
            If DTItemsNotPurchased.Rows.Count <> 0 Then
                If MessageBox.Show("There is a difference between Ordered Quantity and Purchased Quantity" & ControlChars.CrLf & _
                        "Would you like to see this difference?", "Purchase Order", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                = Windows.Forms.DialogResult.Yes Then
                    With ReorderList
                        .ShowDialog(Me)
                        .Dispose()
                    End With

                End If

                ' When differences exist, the user's answer here becomes the return value.
                If MessageBox.Show("Continue Saving Purchase?", _
                "Purchase", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
                 = Windows.Forms.DialogResult.Yes Then
                    Proceed = True
                Else
                    Proceed = False
                End If
            End If
        End With
BehindEND:
        Return Proceed
    End Function

    Private Sub btnOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrder.Click
        Me.ImportFromOrders()
    End Sub

    ''' <summary>
    ''' Deletes every line of the selected order, then refills the combo, which hides the order
    ''' controls when the supplier has no orders left. ImportedOrderNo is left unchanged.
    ''' </summary>
    Private Sub btnDelOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelOrder.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Order?", _
                            "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) _
         = Windows.Forms.DialogResult.Yes Then


            Dim command As New SqlCommand
            With command
                .Connection = objConn
                .CommandText = _
                    "DELETE FROM Orders " _
                    & "WHERE OrderNo = @No "
                .Parameters.AddWithValue("@No", Me.cboOrder.SelectedValue)

                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch myerror As SqlException
                    MsgBox(myerror.Message)
                    txtReference.Focus()
                End Try
                objConn.Close()
            End With
            Me.FillCboOrders()

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Hands the current item's Code and Description to the ListSaPu dialog through pProdNumber and
    ''' pProdName.
    ''' </summary>
    Private Sub btnTurnover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTurnover.Click

        ' With no current row the cell access throws, and both values fall back to empty text.
        Try
            pProdNumber = grdItemDetails.CurrentRow.Cells("Code").Value
            pProdName = grdItemDetails.CurrentRow.Cells("Description").Value
        Catch ex As Exception
            pProdNumber = ""
            pProdName = ""
        End Try

        With ListSaPu
            .ShowDialog(Me)
            .Dispose()
        End With

        ' Both values are cleared after the dialog closes, so later readers do not see this
        ' product.
        pProdNumber = ""
        pProdName = ""

    End Sub

    ''' <summary>
    ''' Edit mode is detected by either button reading "&amp;Save". A dirty cell, such as a
    ''' combo-box cell, is committed when the user leaves it, and if the commit fails the edit is
    ''' cancelled so the cell reverts.
    ''' </summary>
    Private Sub grdComDetails_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdItemDetails.CellLeave
        'ComboBox on cell leave
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") AndAlso Me.grdItemDetails.IsCurrentCellDirty AndAlso Not Me.grdItemDetails.CommitEdit(DataGridViewDataErrorContexts.Commit) Then
            Me.grdItemDetails.CancelEdit()
        End If
    End Sub

    ''' <summary>
    ''' Runs only while btnClose reads "&amp;Cancel". Text that is not a number becomes "0.00", and
    ''' txtTotal is recomputed as TTC minus VAT, so 118 and 18 give 100.00.
    ''' </summary>
    Private Sub txtTotal_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalVAT.Leave, txtTotalTTC.Leave
        If btnClose.Text = "&Cancel" Then
            Try
                CType(sender, TextBox).Text = CDec(CType(sender, TextBox).Text).ToString("n2")
            Catch ex As Exception
                CType(sender, TextBox).Text = "0.00"
            End Try

            Me.txtTotal.Text = (CType(txtTotalTTC.Text, Decimal) - CType(txtTotalVAT.Text, Decimal)).ToString("n2")

        End If

    End Sub


    Private Sub ImportPurchaseFromInvCom()

    End Sub

    ''' <summary>
    ''' Any existing file is deleted first, so the append flag on WriteAllText always starts a new
    ''' file. The bill has a TRNS line carrying the negated total on Accounts Payable and an SPL
    ''' line carrying the positive total on Expense Account, so a total of 250 gives -250 and 250.
    ''' The due date is one month after the purchase date, and the dates are written with the
    ''' default Date-to-String conversion.
    ''' </summary>
    Private Sub ExportToIIFfile()
        Dim writeText As Boolean = My.Computer.FileSystem.FileExists("C:\QuickBooks\Import\Bill.iif")
        If writeText = True Then
            My.Computer.FileSystem.DeleteFile("C:\QuickBooks\Import\Bill.iif")
        End If

        My.Computer.FileSystem.WriteAllText("C:\QuickBooks\Import\Bill.iif", _
        "!TRNS,TRNSID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,TOPRINT,ADDR5,DUEDATE,TERMS" & ControlChars.CrLf & _
"!SPL,SPLID,TRNSTYPE,DATE,ACCNT,NAME,CLASS,AMOUNT,DOCNUM,MEMO,CLEAR,QNTY,REIMBEXP,SERVICEDATE,OTHER2" & ControlChars.CrLf & _
"!ENDTRNS,,,,,,,,,,,,,," & ControlChars.CrLf & _
"TRNS," & txtComNo.Text & "/" & txtComYear.Text & ",BILL," & txtComDate.Value.Date & ",Accounts Payable," & txtSupName.Text & ",,-" & CDec(txtTotalTTC.Text) & "," & txtReference.Text & ",,N,N,," & DateAdd(DateInterval.Month, 1, txtComDate.Value.Date) & ",Net 30" & ControlChars.CrLf & _
 "SPL," & txtComNo.Text & "/" & txtComYear.Text & ",BILL," & txtComDate.Value.Date & ",Expense Account,,," & CDec(txtTotalTTC.Text) & ",,,N,,NOTHING,0/0/0," & ControlChars.CrLf & _
"ENDTRNS,,,,,,,,,,,,,,", True)
        MsgBox("Export Complete")
    End Sub

    ''' <summary>
    ''' Works only in edit mode. It unlocks both total boxes, disables itself so it cannot be
    ''' pressed twice, and selects the TTC text so typing replaces it. txtTotal_Leave then
    ''' recomputes txtTotal.
    ''' </summary>
    Private Sub btnChangeTotals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeTotals.Click
        If btnClose.Text = "&Cancel" Then
            Me.btnChangeTotals.Enabled = False
            Me.txtTotalTTC.ReadOnly = False
            Me.txtTotalVAT.ReadOnly = False
            Me.txtTotalTTC.Focus()

            Me.txtTotalTTC.SelectAll()
        End If
    End Sub

    Private Sub btnChangeTotals_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeTotals.MouseEnter
        ' Static keeps one ToolTip for the form's lifetime instead of creating a new one on each
        ' mouse entry.
        Static ToolTip1 As New System.Windows.Forms.ToolTip()
        ToolTip1.SetToolTip(Me.btnChangeTotals, "Change Purchase Totals")
    End Sub

    ''' <summary>
    ''' The two grids occupy the same place on screen and the radio button switches which one is
    ''' visible.
    ''' </summary>
    Private Sub rBtnExpenses_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnExpenses.CheckedChanged
        If rBtnExpenses.Checked Then
            Me.grdItemDetails.Visible = False
            Me.grdExpDetails.Visible = True
        Else
            Me.grdItemDetails.Visible = True
            Me.grdExpDetails.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Loads this purchase's expense lines (InvTypeNo 2) by number and year through the reused
    ''' DAExpDetails adapter, whose SelectCommand is replaced on each call. The inner joins drop
    ''' lines whose account or currency is missing.
    ''' </summary>
    Private Sub FillGrdExpensesDetails()
        DTExpDetails = New DataTable
        With DAExpDetails
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = _
                    "SELECT a.AccId, LTRIM(b.AccNo) + ' : ' + LTRIM(b.AccName) AS 'Account No', a.TypeNo, a.Amount, c.CurrSymb AS 'Currency', " _
                   & "       a.LowRate AS 'Rate', a.AccDesc AS 'Description', a.Id, a.CurrNo, b.SubAccMap " _
                   & "FROM   ExpDetails a INNER JOIN ChartAcc b ON a.AccId = b.AccId INNER JOIN Currencys c ON a.CurrNo = c.CurrNo " _
                   & "WHERE  a.ExpYear = @ExpYear AND a.ExpNo = @ExpNo AND InvTypeNo = 2 " _
                   & "ORDER BY a.TypeNo "
                .Parameters.AddWithValue("@ExpNo", Me.txtComNo.Text)
                .Parameters.AddWithValue("@ExpYear", Me.txtComYear.Text)
            End With
            Try
                .Fill(DTExpDetails)
            Catch err As SqlException
                MsgBox(err.Message)
            End Try
            With Me.grdExpDetails
                .DataSource = DTExpDetails

                If .Columns.Contains("SubAccMap") Then
                    .Columns("SubAccMap").Visible = False
                End If

                ' Colours follow TypeNo: 1 is blue, 2 is red, and any other value keeps the
                ' default colour.
                For i As Integer = 0 To .RowCount - 1
                    If .Rows(i).Cells("TypeNo").Value = "1" Then
                        .Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                    ElseIf .Rows(i).Cells("TypeNo").Value = "2" Then
                        .Rows(i).DefaultCellStyle.ForeColor = Color.Red
                    End If
                Next
            End With

        End With

    End Sub

    ''' <summary>
    ''' Expects the columns loaded by FillGrdExpensesDetails; if a named column is absent, the With
    ''' block on it throws. The button columns go first (account, 60 pixels) and last (delete, 20
    ''' pixels).
    ''' </summary>
    Private Sub ResizeGrdExpColumns()

        With grdExpDetails
            '-------Add some columns
            AddBtnColumns(grdExpDetails, 0, "grdBtnAccount", "Account", "...", 60)
            AddBtnColumns(grdExpDetails, grdExpDetails.ColumnCount, "grdBtnDelete", "", "x", 20)
            '------Resize and dertain display of Columns
            Dim GridWidth As Integer = .Width - 20 ' 20 for Vertical Sroll Bar

            With .Columns("AccId")
                .ReadOnly = True
                .Visible = False
            End With

            With .Columns("TypeNo")
                .ReadOnly = True
                .Visible = False
            End With

            With .Columns("Amount")
                .Width = 120
                GridWidth -= 120
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Currency")
                .ReadOnly = True
                .Visible = False
            End With

            With .Columns("Rate")
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("grdBtnDelete")
                .Width = 20
                GridWidth -= 20
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.SelectionBackColor = Color.Red

            End With

            With .Columns("grdBtnAccount")
                .Width = 60
                GridWidth -= 60
            End With

            .Columns("Id").Visible = False
            .Columns("CurrNo").Visible = False

            If GridWidth < 100 Then GridWidth = 100

            With .Columns("Description")
                .ReadOnly = True
                .Width = GridWidth / 2
            End With

            With .Columns("Account No")
                .ReadOnly = True
                .Width = GridWidth / 2
            End With


            ' Disabling sorting keeps rows in the query's TypeNo order, which matches the
            ' colouring applied when the grid was filled.
            For i As Integer = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            Dim style As New DataGridViewCellStyle
            style.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = style


        End With
    End Sub

    ''' <summary>
    ''' AcceptChanges first marks every existing row Unchanged and removes rows already deleted, so
    ''' only changes made after this point keep a RowState that marks them. The new row fills every
    ''' column the expenses query returns with zero or empty defaults, and those names must match
    ''' the query's aliases.
    ''' </summary>
    Private Sub AddNewGrdExpRow()

        DTExpDetails.AcceptChanges()

        Dim drNew As DataRow
        drNew = DTExpDetails.NewRow()
        drNew("AccId") = 0
        drNew("Account No") = ""
        drNew("TypeNo") = 0
        drNew("Amount") = 0
        drNew("Currency") = ""
        drNew("Rate") = 0
        drNew("Description") = ""
        drNew("Id") = 0
        drNew("CurrNo") = 0
        drNew("SubAccMap") = ""

        DTExpDetails.Rows.Add(drNew)

        ' A grid that has never been shown has no current row (the expenses grid stays hidden
        ' while the items are on view), so the account cell is selected only when there is one.
        If Me.grdExpDetails.CurrentRow IsNot Nothing Then
            Me.grdExpDetails.CurrentRow.Cells("Account No").Selected = True
        End If

    End Sub

End Class

Imports System.Data.SqlClient

''' <summary>
''' Stock write-offs. DesTitle holds each write-off, numbered per year; DesDetails its lines, each
''' on one stock lot (product, expiry, warehouse, size, colour, price id) whose Items quantity the
''' save lowers and a modify or a delete gives back. A line is typed or picked in the Description
''' cell as in the other documents, from the lots of the chosen warehouse that still hold a
''' quantity. The lines keep this workstation followed by "Destruction" as their StationId, which
''' the movements' station list cuts off again.
''' </summary>
Public Class Destruction
    ''' <summary>
    ''' Headers of every write-off, refilled by FillTitles; DV and objCurrencyManager browse them in
    ''' year-then-number order.
    ''' </summary>
    Dim DTTitle As New DataTable
    ''' <summary>
    ''' Lines of the write-off shown; FillDetails swaps in a new table each time, so the grid always
    ''' binds to the current instance.
    ''' </summary>
    Dim DTDetails As New DataTable
    Dim DV As DataView
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' False while the code itself writes into the grid, so CellValueChanged does not search again.
    ''' </summary>
    Dim UpdateDataGridView As Boolean = True

    ''' <summary>
    ''' The order matters: the combos are filled before ShowPosition selects values in them, and
    ''' ShowPosition fills txtInvNo and txtInvYear before FillDetails reads them as its query keys.
    ''' Browsing starts on the last write-off, the newest by year and number.
    ''' </summary>
    Private Sub Destruction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        FillCboCurrency(cboCurrency, False)
        FillCboWare()
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub

#Region "Fill"
    Private Sub FillTitles()
        ' The COALESCE defaults (currency 1, rate 1, total 0) let ShowPosition assign these
        ' columns without null checks.
        Dim DA As New SqlDataAdapter("SELECT DesNo, DesYear, DesDate, COALESCE(DesCurrency, 1) AS DesCurrency, COALESCE(DesLowRate, 1) AS DesLowRate, " & _
                                     "       COALESCE(DesTotal, 0) AS DesTotal FROM DesTitle ORDER BY DesYear, DesNo ", objConn)
        Try
            DTTitle.Clear() : DA.Fill(DTTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        DV = New DataView(DTTitle)
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)
        ' With no write-offs Modify and Delete are off; ShowPosition only changes them when a row
        ' exists.
        Dim blnHasRows As Boolean = DTTitle.Rows.Count <> 0
        btnModify.Enabled = blnHasRows
        btnDelete.Enabled = blnHasRows
    End Sub

    Private Sub FillCboWare()
        Dim DA As New SqlDataAdapter("SELECT WareNo, WareName FROM Warehouse ORDER BY WareNo ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboWare
            .DataSource = DT
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With
    End Sub

    Private Sub FillDetails()
        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Net Total is computed in the query, e.g. 3 units at 2.50 give 7.50; the left
                ' join keeps a line whose product is no longer in Stock, with an empty
                ' Description.
                .CommandText = "SELECT a.ProdNumber AS Code, b.ProdName AS Description, a.Quantity AS Qty, a.ExpDate AS Expiry, a.Cost, " & _
                               "       (a.Cost * a.Quantity) AS 'Net Total', a.WareNo, a.Siz, a.Col, a.PriceId " & _
                               "FROM DesDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "WHERE a.DesNo = @DesNo AND a.DesYear = @DesYear "
                ' Val of an empty box is 0, so with no write-off shown no line matches, yet Fill
                ' still builds the columns that ResizeColumns and CalculateTotals look up.
                .Parameters.AddWithValue("@DesNo", Val(txtInvNo.Text))
                .Parameters.AddWithValue("@DesYear", Val(txtInvYear.Text))
            End With
            Try
                DTDetails = New DataTable
                .Fill(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' The flag is lowered around the rebinding so that any cell events it raises are ignored
        ' by grdDetails_CellValueChanged.
        UpdateDataGridView = False
        grdDetails.DataSource = DTDetails
        UpdateDataGridView = True
        ResizeColumns()
        CalculateTotals()
    End Sub

    Private Sub ResizeColumns()
        With grdDetails
            ' The lot columns stay hidden but travel with each line, since SaveDestruction writes
            ' them and UpdateQtyInItems matches lots on them.
            For Each strName As String In New String() {"WareNo", "Siz", "Col", "PriceId"}
                .Columns(strName).Visible = False
            Next
            ' Code, Expiry and Net Total come from the lot search or from Qty times Cost, so only
            ' Description, Qty and Cost are typed.
            .Columns("Code").ReadOnly = True
            .Columns("Expiry").ReadOnly = True
            .Columns("Net Total").ReadOnly = True
            .Columns("Code").Width = 70
            .Columns("Qty").Width = 70
            .Columns("Expiry").Width = 70
            .Columns("Expiry").DefaultCellStyle.Format = "MM/yyyy"
            For Each strName As String In New String() {"Cost", "Net Total"}
                .Columns(strName).Width = 100
                .Columns(strName).DefaultCellStyle.Format = "n2"
                .Columns(strName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            ' The fixed columns take 410 pixels (three at 70, two at 100); Description gets the
            ' grid width less 430.
            .Columns("Description").Width = .Width - 430
            ' Sorting is off so grid rows keep DTDetails order and the blank line added last stays
            ' the last row, which the Description handler checks before adding another.
            For Each col As DataGridViewColumn In .Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
    End Sub

    Private Sub CalculateTotals()
        Dim decTotal As Decimal = 0, decQty As Decimal = 0, intItems As Integer = 0
        For Each row As DataRow In DTDetails.Rows
            ' Deleted rows are skipped because their values can no longer be read, and lines
            ' without a Code, such as the trailing blank one, are not counted. Lines of 2 at 5.00
            ' and 3 at 1.50 plus a blank line give 2 items, 5.00 units and 14.50.
            If row.RowState = DataRowState.Deleted OrElse IsDBNull(row("Code")) Then Continue For
            intItems += 1
            decQty += IIf(IsDBNull(row("Qty")), 0, row("Qty"))
            decTotal += IIf(IsDBNull(row("Net Total")), 0, row("Net Total"))
        Next
        txtTotItems.Text = intItems
        txtTotQty.Text = decQty.ToString("n2")
        txtTotal.Text = decTotal.ToString("n2")
    End Sub
#End Region

#Region "Navigate"
    ''' <summary>
    ''' Fills the header boxes straight from DV, then sets the position label and Modify/Delete; the
    ''' lines are left to FillDetails.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            With DV(objCurrencyManager.Position)
                txtInvNo.Text = .Item("DesNo")
                txtInvYear.Text = .Item("DesYear")
                txtDesDate.Value = CDate(.Item("DesDate"))
                cboCurrency.SelectedValue = .Item("DesCurrency")
                txtRate.Text = .Item("DesLowRate")
            End With
        Else
            ' Blank boxes make FillDetails query number 0 of year 0, so the grid empties.
            txtInvNo.Text = "" : txtInvYear.Text = "" : txtRate.Text = ""
        End If
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
        ' Positions 19 and 20 of the security string grant Modify and Delete of write-offs; a date
        ' on or before the lock date allows neither.
        If objCurrencyManager.Count <> 0 Then
            ' Each button needs a 1 at its index and a date after the lock date.
            btnModify.Enabled = pCurrentSecurity.Substring(19, 1) = 1 And txtDesDate.Value.Date > pLockDate
            btnDelete.Enabled = pCurrentSecurity.Substring(20, 1) = 1 And txtDesDate.Value.Date > pLockDate
        End If
    End Sub

    ''' <summary>
    ''' Used by EndEdit; it acts only while browsing, ignores a zero number or year, and sorts DV as
    ''' FillTitles ordered it before Find, whose key lists the year first to match that sort.
    ''' </summary>
    Public Sub FindDestruction(ByVal pDesNo As Integer, ByVal pDesYear As Integer)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pDesNo = 0 Or pDesYear = 0 Then Exit Sub
            DV.Sort = "DesYear, DesNo"
            objCurrencyManager.Position = DV.Find(New Object() {pDesYear, pDesNo})
            ShowPosition()
            FillDetails()
        End If
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        ' Each move sets the position, then ShowPosition refreshes the header and FillDetails
        ' loads the lines for that header's number and year, in that order.
        objCurrencyManager.Position = 0
        ShowPosition() : FillDetails()
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager keeps the position between 0 and Count - 1, so Previous on the first
        ' write-off and Next on the last stay put.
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
        ' The flag keeps the cell handler from treating events raised by the new row as user
        ' input.
        UpdateDataGridView = False
        DTDetails.Rows.Add(DTDetails.NewRow)
        UpdateDataGridView = True
    End Sub

    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        ' Runs only in edit mode (New or Modify showing Save), not while code writes cells (flag
        ' False), and not for the header row.
        If Not (btnNew.Text = "&Save" Or btnModify.Text = "&Save") Or UpdateDataGridView = False Or e.RowIndex < 0 Then Exit Sub
        With grdDetails.Rows(e.RowIndex)
            Select Case grdDetails.Columns(e.ColumnIndex).Name
                Case "Description"
                    ' Only lots of the chosen warehouse that still hold a quantity are offered.
                    pQtyOut = True
                    pWareNo = cboWare.SelectedValue
                    ' The typed Description is the search text; the code below takes the match
                    ' from the first row of pDTStockItems.
                    pSearchForStockValues(Me, "Destruction", grdDetails, Val(txtRate.Text), .Cells("Description").Value.ToString, False, _
                                          StockList.txtSearch, Nothing, Items, StockList)
                    UpdateDataGridView = False
                    If pDTStockItems.Rows.Count <> 0 Then
                        .Cells("Code").Value = pDTStockItems.Rows(0).Item("ProdNumber")
                        .Cells("Description").Value = pDTStockItems.Rows(0).Item("ProdName")
                        ' A picked lot starts at one unit, so its Net Total equals its AvgCost.
                        .Cells("Qty").Value = 1
                        .Cells("Expiry").Value = pDTStockItems.Rows(0).Item("ExpDate")
                        .Cells("Cost").Value = pDTStockItems.Rows(0).Item("AvgCost")
                        .Cells("Net Total").Value = pDTStockItems.Rows(0).Item("AvgCost")
                        .Cells("WareNo").Value = pDTStockItems.Rows(0).Item("IteWare")
                        .Cells("Siz").Value = pDTStockItems.Rows(0).Item("IteSiz")
                        .Cells("Col").Value = pDTStockItems.Rows(0).Item("IteCol")
                        .Cells("PriceId").Value = pDTStockItems.Rows(0).Item("PriceId")
                        ' The flag is raised before AddGrdDataRowNew, which lowers and raises it
                        ' itself.
                        UpdateDataGridView = True
                        ' A new blank line is added only when the filled line was the last one, so
                        ' filling an earlier line appends nothing.
                        If e.RowIndex = grdDetails.RowCount - 1 Then
                            AddGrdDataRowNew()
                            GoToNewLineAfterCommit(.Cells("Description"), "Description")
                        End If
                    Else
                        ' No match clears the typed text; the flag is still False, so this write
                        ' does not start another search.
                        .Cells("Description").Value = DBNull.Value
                    End If
                    UpdateDataGridView = True
                Case "Qty", "Cost"
                    ' Qty or Cost on a line with no product is ignored.
                    If IsDBNull(.Cells("Code").Value) Then Exit Sub
                    ' A cleared Qty reads as 0 here. Writing 1 while the flag is True raises this
                    ' handler again, which then computes Net Total as 1 times Cost and the totals,
                    ' so the Exit Sub skips nothing.
                    If Val(.Cells("Qty").Value.ToString) <= 0 Then
                        MsgBox("Quantity Can Not Be Less Than or Equal To Zero")
                        .Cells("Qty").Value = 1
                        Exit Sub
                    End If
                    UpdateDataGridView = False
                    ' For example Qty 4 and Cost 2.50 give a Net Total of 10.00.
                    .Cells("Net Total").Value = .Cells("Qty").Value * .Cells("Cost").Value
                    UpdateDataGridView = True
            End Select
        End With
        CalculateTotals()
    End Sub

    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError
        ' Any value the grid cannot store in its column, such as letters in Qty, gets this message
        ' instead of the grid's default error dialog.
        MsgBox("Invalid Value")
    End Sub

    Private Sub grdDetails_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdDetails.UserDeletedRow
        ' A line the user deletes is left Deleted or removed in DTDetails, and CalculateTotals
        ' skips it either way.
        CalculateTotals()
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' One switch for both modes: True unlocks the grid and header for New or Modify, False returns
    ''' to browsing. Leaving edit mode turns btnDelete on; FillTitles and ShowPosition, called after
    ''' this in EndEdit, set it again from the data and the rights.
    ''' </summary>
    Private Sub EnableButtons(ByVal blnEdit As Boolean)
        grdDetails.ReadOnly = Not blnEdit
        grdDetails.AllowUserToDeleteRows = blnEdit
        txtDesDate.Enabled = blnEdit
        cboCurrency.Enabled = blnEdit
        cboWare.Enabled = blnEdit
        btnDelete.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnClose.Text = IIf(blnEdit, "&Cancel", "&Close")
    End Sub

    Private Sub cboCurrency_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only for a user's choice, so ShowPosition setting the
        ' currency while browsing keeps the stored rate.
        txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        ' The button works in two steps: showing New it prepares an empty write-off, showing Save
        ' it validates and stores it.
        If btnNew.Text = "&New" Then
            txtDesDate.Value = Now
            txtInvYear.Text = Now.Year
            ' The number shown here is provisional, the next free one for the current year.
            txtInvNo.Text = FillInvAutoNbr("DesTitle", "DesNo", "DesYear", Now.Year, objConn, "")
            If pDTConfig.Rows.Count <> 0 Then
                cboCurrency.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
                cboWare.SelectedValue = pDTConfig.Rows(0)("WareNo")
            End If
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            DTDetails.Clear()
            ' One blank line is made ready for typing.
            AddGrdDataRowNew()
            CalculateTotals()
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            EnableButtons(True)
            Exit Sub
        End If
        If ValidateDestruction() = False Then Exit Sub
        ' The number is taken again at save time, in case another station has used the one shown.
        txtInvYear.Text = txtDesDate.Value.Year
        txtInvNo.Text = FillInvAutoNbr("DesTitle", "DesNo", "DesYear", txtDesDate.Value.Year, objConn, "")
        SaveDestruction()
        ' The log records the number actually saved, since txtInvNo was renewed above.
        InsertLog(Me.Name, "New Destruction: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDesDate.Value.Date & " Total: " & txtTotal.Text & " " & cboCurrency.Text, False)
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        ' btnNew is reset first because FindDestruction, called from EndEdit, acts only when both
        ' buttons show their browse captions.
        EndEdit()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        If btnModify.Text = "&Modify" Then
            ' Entering edit mode appends a blank line after the saved ones for new entries.
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            EnableButtons(True)
            AddGrdDataRowNew()
            Exit Sub
        End If
        If ValidateDestruction() = False Then Exit Sub
        ' The old lines give their quantities back before they are replaced by the grid's lines.
        UpdateQtyInItems("+")
        ' UpdateQtyInItems reads the saved lines from DesDetails, so it runs before this delete.
        ' The write-off is then stored again under the same number and year, and SaveDestruction
        ' takes the new quantities out: a lot with 5 units written off, changed to 3, gets +5 and
        ' then -3, net +2.
        ExecuteDestruction("DELETE FROM DesTitle WHERE DesNo = @DesNo AND DesYear = @DesYear; " & _
                           "DELETE FROM DesDetails WHERE DesNo = @DesNo AND DesYear = @DesYear; ")
        SaveDestruction()
        InsertLog(Me.Name, "Modify Destruction: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDesDate.Value.Date & " Total: " & txtTotal.Text & " " & cboCurrency.Text, False)
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' With nothing shown there is no number to delete.
        If objCurrencyManager.Count = 0 Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' The lots get their quantities back before the lines they are read from are deleted.
        UpdateQtyInItems("+")
        ExecuteDestruction("DELETE FROM DesTitle WHERE DesNo = @DesNo AND DesYear = @DesYear; " & _
                           "DELETE FROM DesDetails WHERE DesNo = @DesNo AND DesYear = @DesYear; ")
        InsertLog(Me.Name, "Delete Destruction: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtDesDate.Value.Date & " Total: " & txtTotal.Text & " " & cboCurrency.Text, False)
        ' After the delete the list is reloaded and the last write-off is shown.
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' In edit mode this button is Cancel: the captions are reset and EndEdit reloads from the
        ' database, so nothing typed is written.
        If btnClose.Text = "&Close" Then
            Me.Close()
            Exit Sub
        End If
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    ''' <summary>
    ''' Back to browsing, on the write-off just saved (or the one shown before a cancel).
    ''' </summary>
    Private Sub EndEdit()
        ' The number and year are kept before FillTitles and ShowPosition overwrite the boxes;
        ' showing the last write-off first leaves a record on screen if FindDestruction exits on a
        ' zero.
        Dim intNo As Integer = Val(txtInvNo.Text), intYear As Integer = Val(txtInvYear.Text)
        btnNew.Enabled = True
        EnableButtons(False)
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
        FindDestruction(intNo, intYear)
    End Sub

    ''' <summary>
    ''' False, after a message, when the date is locked or no line holds a product. Lines left
    ''' without a product are dropped.
    ''' </summary>
    Private Function ValidateDestruction() As Boolean
        If txtDesDate.Value.Date <= pLockDate Then
            MsgBox("The selected date is locked, you can not use it! " + vbCrLf + "Please select different date.", MsgBoxStyle.Information, "Attention!")
            Return False
        End If
        ' The loop runs backwards because deleting a line that was never saved removes it from
        ' Rows, which would shift the later indices.
        For i As Integer = DTDetails.Rows.Count - 1 To 0 Step -1
            If DTDetails.Rows(i).RowState <> DataRowState.Deleted AndAlso IsDBNull(DTDetails.Rows(i)("Code")) Then DTDetails.Rows(i).Delete()
        Next
        CalculateTotals()
        ' All lines were empty and have been dropped, so a blank one is put back for typing.
        If CInt(txtTotItems.Text) = 0 Then
            MessageBox.Show(" You Have to Add Items Before Save ", "Attention")
            AddGrdDataRowNew()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes the title and the lines under txtInvNo/txtInvYear, then takes the lines' quantities
    ''' out of their lots.
    ''' </summary>
    Private Sub SaveDestruction()
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' The title's total is the text of txtTotal, recomputed by ValidateDestruction just
            ' before the save.
            .CommandText = "INSERT INTO DesTitle (DesNo, DesYear, DesDate, DesCurrency, DesLowRate, DesTotal) " & _
                           "VALUES (@DesNo, @DesYear, @DesDate, @DesCurrency, @DesLowRate, @DesTotal) "
            .Parameters.AddWithValue("@DesNo", CInt(txtInvNo.Text))
            .Parameters.AddWithValue("@DesYear", CInt(txtInvYear.Text))
            .Parameters.AddWithValue("@DesDate", txtDesDate.Value)
            .Parameters.AddWithValue("@DesCurrency", cboCurrency.SelectedValue)
            .Parameters.AddWithValue("@DesLowRate", CDec(txtRate.Text))
            .Parameters.AddWithValue("@DesTotal", CDec(txtTotal.Text))
            ' The title and all lines share one open connection; a SqlException shows its message
            ' and skips the lines not yet written, and the connection is then closed.
            objConn.Open()
            Try
                .ExecuteNonQuery()
                For Each row As DataRow In DTDetails.Rows
                    If row.RowState = DataRowState.Deleted Then Continue For
                    Dim cmdLine As New SqlCommand("INSERT INTO DesDetails (DesNo, DesYear, ProdNumber, Quantity, Cost, ExpDate, WareNo, Siz, Col, PriceId, StationId) " & _
                                                  "VALUES (@DesNo, @DesYear, @ProdNumber, @Quantity, @Cost, @ExpDate, @WareNo, @Siz, @Col, @PriceId, @StationId) ", objConn)
                    With cmdLine.Parameters
                        .AddWithValue("@DesNo", CInt(txtInvNo.Text))
                        .AddWithValue("@DesYear", CInt(txtInvYear.Text))
                        .AddWithValue("@ProdNumber", row("Code"))
                        .AddWithValue("@Quantity", row("Qty"))
                        .AddWithValue("@Cost", row("Cost"))
                        .AddWithValue("@ExpDate", row("Expiry"))
                        .AddWithValue("@WareNo", row("WareNo"))
                        .AddWithValue("@Siz", row("Siz"))
                        .AddWithValue("@Col", row("Col"))
                        .AddWithValue("@PriceId", row("PriceId"))
                        .AddWithValue("@StationId", PcName & "Destruction")
                    End With
                    cmdLine.ExecuteNonQuery()
                Next
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
        ' The quantities are taken out only after the connection is closed, since
        ' ExecuteDestruction opens it again, and they are read back from the lines just stored in
        ' DesDetails.
        UpdateQtyInItems("-")
    End Sub

    ''' <summary>
    ''' Adds ("+") or takes ("-") the saved lines of the write-off shown to or from their lots.
    ''' </summary>
    Private Sub UpdateQtyInItems(ByVal strPlusMinus As String)
        ' Lines are summed per lot first, so two lines of one lot with 2 and 3 units change it
        ' once by 5. Expiry is compared through COALESCE so a lot without expiry matches a line
        ' without one; a line whose lot is not in Items changes nothing.
        ExecuteDestruction("UPDATE Items SET IteQty = COALESCE(a.IteQty, 0) " & strPlusMinus & " b.SumQty " & _
                           "FROM Items a INNER JOIN (SELECT ProdNumber, ExpDate, WareNo, Siz, Col, PriceId, SUM(Quantity) AS SumQty FROM DesDetails " & _
                           "                         WHERE DesNo = @DesNo AND DesYear = @DesYear " & _
                           "                         GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId) b " & _
                           "     ON a.IteNo = b.ProdNumber AND COALESCE(a.IteExpdate, 0) = COALESCE(b.ExpDate, 0) AND a.IteWare = b.WareNo " & _
                           "    AND a.IteSiz = b.Siz AND a.IteCol = b.Col AND a.PriceId = b.PriceId ")
    End Sub

    Private Sub ExecuteDestruction(ByVal strSql As String)
        ' Every statement passed here uses @DesNo and @DesYear, both taken from the boxes of the
        ' write-off shown.
        Dim cmd As New SqlCommand(strSql, objConn)
        cmd.Parameters.AddWithValue("@DesNo", CInt(txtInvNo.Text))
        cmd.Parameters.AddWithValue("@DesYear", CInt(txtInvYear.Text))
        ' The connection is opened and closed around each call, so it must be closed when this is
        ' called.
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

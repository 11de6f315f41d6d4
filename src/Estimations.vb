Imports System.Data.SqlClient

''' <summary>
''' Project estimates. EstProjTitle holds each estimate of a project (tbProjects), numbered per
''' year, with its currency, totals, reference, note, the employee, and the labour cost per time
''' unit (CostPerHour per VolumeNo, a WeightVol unit) that the project's tasks are costed with;
''' EstProjDetails its lines: product, quantity, cost and VAT, with the product's unit
''' (Stock.WtVolNo) and that unit's value. The projects' analyses read them as the "Estimated"
''' figures and open this form on a double-click. Lines are typed or picked in the Description
''' cell as in the other documents.
''' </summary>
Public Class Estimations
    ''' <summary>
    ''' Reused for every refill and cleared before each one.
    ''' </summary>
    Dim DTTitle As New DataTable
    ''' <summary>
    ''' FillDetails replaces it with a new table each time, so the grid is bound to fresh columns.
    ''' </summary>
    Dim DTDetails As New DataTable
    Dim DV As DataView
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' False while the code itself writes into the grid, so CellValueChanged does not search again.
    ''' </summary>
    Dim UpdateDataGridView As Boolean = True

    ''' <summary>
    ''' The combo boxes are filled before ShowPosition so its SelectedValue assignments find their
    ''' items. FillDetails comes after ShowPosition because it reads the estimate's key from
    ''' txtInvNo and txtInvYear. The last estimate is shown first.
    ''' </summary>
    Private Sub Estimations_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        FillCboCurrency(cboCurrency, False)
        FillCombo(cboProject, "SELECT ProjNo, ProjName FROM tbProjects ORDER BY ProjName ", "ProjNo", "ProjName")
        FillCombo(cboEmp, "SELECT EmpNo, EmpName FROM Employees ORDER BY EmpName ", "EmpNo", "EmpName")
        FillCombo(cboVolume, "SELECT VolNo, VolName FROM WeightVol ORDER BY VolName ", "VolNo", "VolName")
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub

#Region "Fill"
    Private Sub FillCombo(ByVal cbo As ComboBox, ByVal strSql As String, ByVal strValue As String, ByVal strDisplay As String)
        Dim DA As New SqlDataAdapter(strSql, objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cbo
            .DataSource = DT
            .DisplayMember = strDisplay
            .ValueMember = strValue
        End With
    End Sub

    Private Sub FillTitles()
        ' Ordered by year, then number, so position Count-1 is the newest estimate. ProjNo, EmpNo
        ' and VolumeNo stay nullable.
        Dim DA As New SqlDataAdapter("SELECT InvNo, InvYear, COALESCE(InvDate, GETDATE()) AS InvDate, ProjNo, COALESCE(CurrNo, 1) AS CurrNo, COALESCE(LowRate, 1) AS LowRate, " & _
                                     "       COALESCE(InvRef, '') AS InvRef, COALESCE(InvNote, '') AS InvNote, EmpNo, COALESCE(CostPerHour, 0) AS CostPerHour, VolumeNo " & _
                                     "FROM EstProjTitle ORDER BY InvYear, InvNo ", objConn)
        Try
            DTTitle.Clear() : DA.Fill(DTTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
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
                ' The line total is worked out in SQL. The LEFT JOIN keeps lines whose product is
                ' no longer in Stock, with an empty description.
                .CommandText = "SELECT a.ProdNumber AS Code, b.ProdName AS Description, a.Quantity AS Qty, a.Cost, a.VAT, (a.Quantity * a.Cost) AS Total " & _
                               "FROM EstProjDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "WHERE a.InvNo = @InvNo AND a.InvYear = @InvYear "
                ' Val turns an empty text box into 0, which matches no estimate, so the grid opens
                ' with no lines.
                .Parameters.AddWithValue("@InvNo", Val(txtInvNo.Text))
                .Parameters.AddWithValue("@InvYear", Val(txtInvYear.Text))
            End With
            Try
                DTDetails = New DataTable
                .Fill(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' Binding fires CellValueChanged, so the flag is off while the grid is bound.
        UpdateDataGridView = False
        grdDetails.DataSource = DTDetails
        UpdateDataGridView = True
        With grdDetails
            ' Code is only set by the product search, and Total is only computed, so neither is
            ' open to typing.
            .Columns("Code").ReadOnly = True
            .Columns("Total").ReadOnly = True
            .Columns("Code").Width = 70
            .Columns("Qty").Width = 60
            .Columns("VAT").Width = 60
            For Each strName As String In New String() {"Cost", "Total"}
                .Columns(strName).Width = 100
                .Columns(strName).DefaultCellStyle.Format = "n2"
                .Columns(strName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            ' The fixed columns take 390 pixels, and Description gets the grid's width less 410.
            .Columns("Description").Width = .Width - 410
            For Each col As DataGridViewColumn In .Columns
                ' With sorting off, the grid rows keep the order of DTDetails.
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        End With
        CalculateTotals()
    End Sub

    Private Sub CalculateTotals()
        Dim decTotal As Decimal = 0, decVat As Decimal = 0, intItems As Integer = 0
        For Each row As DataRow In DTDetails.Rows
            ' Deleted rows are skipped because their values cannot be read. Rows with no Code,
            ' such as the blank entry line, are skipped as well.
            If row.RowState = DataRowState.Deleted OrElse IsDBNull(row("Code")) Then Continue For
            intItems += 1
            decTotal += row("Total")
            ' VAT is worked out per line: Qty 2 at Cost 50 gives a Total of 100, VAT 11 adds
            ' 11.00, and the total with VAT is 111.00.
            decVat += row("Total") * row("VAT") / 100
        Next
        txtTotItems.Text = intItems
        txtTotal.Text = decTotal.ToString("n2")
        txtTotalVat.Text = decVat.ToString("n2")
        txtTotalTtc.Text = (decTotal + decVat).ToString("n2")
    End Sub
#End Region

#Region "Navigate"
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            ' Reads through the view, in the view's order, where the Employees form reads DT
            ' directly.
            With DV(objCurrencyManager.Position)
                txtInvNo.Text = .Item("InvNo")
                txtInvYear.Text = .Item("InvYear")
                txtInvDate.Value = CDate(.Item("InvDate"))
                cboProject.SelectedValue = .Item("ProjNo")
                cboCurrency.SelectedValue = .Item("CurrNo")
                txtRate.Text = .Item("LowRate")
                cboEmp.SelectedValue = .Item("EmpNo")
                txtCostPerHour.Text = CDec(.Item("CostPerHour")).ToString("n2")
                cboVolume.SelectedValue = .Item("VolumeNo")
                txtRef.Text = .Item("InvRef")
                txtNote.Text = .Item("InvNote")
            End With
        Else
            ' The date and the combo boxes keep their last values when there are no estimates.
            txtInvNo.Text = "" : txtInvYear.Text = "" : txtRate.Text = "" : txtCostPerHour.Text = "" : txtRef.Text = "" : txtNote.Text = ""
        End If
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
    End Sub

    Public Sub FindEstimate(ByVal pInvNo As Integer, ByVal pInvYear As Integer)
        ' Ignored while an estimate is being edited, and for a zero key.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pInvNo = 0 Or pInvYear = 0 Then Exit Sub
            ' The Find key lists year first and number second, matching this sort. The sort is the
            ' same as the ORDER BY, so positions do not change.
            DV.Sort = "InvYear, InvNo"
            ' An estimate that is not found gives -1, which the manager clamps to 0.
            objCurrencyManager.Position = DV.Find(New Object() {pInvYear, pInvNo})
            ShowPosition()
            FillDetails()
        End If
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ' Lines are loaded from the database for each estimate, so every move reloads them.
        ShowPosition() : FillDetails()
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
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
        ' Adds the blank entry line at the bottom with the flag off, so it does not start a
        ' search.
        UpdateDataGridView = False
        DTDetails.Rows.Add(DTDetails.NewRow)
        UpdateDataGridView = True
    End Sub

    Private Sub grdDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdDetails.CellValueChanged
        ' Only edits made while New or Modify is in progress and outside the header row are
        ' handled. Writes done by the code itself are skipped.
        If Not (btnNew.Text = "&Save" Or btnModify.Text = "&Save") Or UpdateDataGridView = False Or e.RowIndex < 0 Then Exit Sub
        With grdDetails.Rows(e.RowIndex)
            Select Case grdDetails.Columns(e.ColumnIndex).Name
                Case "Description"
                    ' An estimate may take any product, whether it is in stock or not.
                    pQtyOut = False
                    pWareNo = CStr(0)
                    ' The text typed in Description is the search string, and the match is read
                    ' back from pDTStockItems.
                    pSearchForStockValues(Me, "Estimation", grdDetails, Val(txtRate.Text), .Cells("Description").Value.ToString, False, _
                                          StockList.txtSearch, Nothing, Items, StockList)
                    ' The flag is off while the row is filled in, so these writes do not come back
                    ' into this handler.
                    UpdateDataGridView = False
                    If pDTStockItems.Rows.Count <> 0 Then
                        .Cells("Code").Value = pDTStockItems.Rows(0).Item("ProdNumber")
                        .Cells("Description").Value = pDTStockItems.Rows(0).Item("ProdName")
                        .Cells("Qty").Value = 1
                        .Cells("Cost").Value = pDTStockItems.Rows(0).Item("AvgCost")
                        .Cells("VAT").Value = pDTStockItems.Rows(0).Item("VAT")
                        ' Total equals the cost because the quantity starts at 1.
                        .Cells("Total").Value = pDTStockItems.Rows(0).Item("AvgCost")
                        UpdateDataGridView = True
                        ' Filling in the bottom line adds a new blank one, so a free entry line
                        ' always stays at the end.
                        If e.RowIndex = grdDetails.RowCount - 1 Then AddGrdDataRowNew()
                    Else
                        .Cells("Description").Value = DBNull.Value
                    End If
                    UpdateDataGridView = True
                Case "Qty", "Cost", "VAT"
                    If IsDBNull(.Cells("Code").Value) Then Exit Sub
                    ' A quantity of zero, below zero or not a number is reset to 1. That write
                    ' fires this handler again with the flag on, and the second call works out the
                    ' total and the sums.
                    If Val(.Cells("Qty").Value.ToString) <= 0 Then
                        MsgBox("Quantity Can Not Be Less Than or Equal To Zero")
                        .Cells("Qty").Value = 1
                        Exit Sub
                    End If
                    UpdateDataGridView = False
                    ' Qty 3 at Cost 12.50 gives a Total of 37.50. A change of VAT leaves Total as
                    ' it is, but the VAT sums are refreshed below.
                    .Cells("Total").Value = .Cells("Qty").Value * .Cells("Cost").Value
                    UpdateDataGridView = True
            End Select
        End With
        CalculateTotals()
    End Sub

    Private Sub grdDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdDetails.DataError
        ' Handling this event replaces the grid's own error dialog for values the column's type
        ' does not accept.
        MsgBox("Invalid Value")
    End Sub

    Private Sub grdDetails_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grdDetails.UserDeletedRow
        CalculateTotals()
    End Sub
#End Region

#Region "Save"
    Private Sub EnableButtons(ByVal blnEdit As Boolean)
        ' btnNew and btnModify are left to the callers. The Close caption becomes Cancel, which
        ' btnClose_Click reads to tell the two modes apart.
        grdDetails.ReadOnly = Not blnEdit
        grdDetails.AllowUserToDeleteRows = blnEdit
        txtInvDate.Enabled = blnEdit
        cboProject.Enabled = blnEdit
        cboCurrency.Enabled = blnEdit
        cboEmp.Enabled = blnEdit
        txtCostPerHour.ReadOnly = Not blnEdit
        cboVolume.Enabled = blnEdit
        txtRef.ReadOnly = Not blnEdit
        txtNote.ReadOnly = Not blnEdit
        btnDelete.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnClose.Text = IIf(blnEdit, "&Cancel", "&Close")
    End Sub

    Private Sub cboCurrency_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only for the user's own choice, so ShowPosition setting
        ' the currency keeps the stored rate.
        txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        If btnNew.Text = "&New" Then
            txtInvDate.Value = Now
            txtInvYear.Text = Now.Year
            ' A number shown only while typing; the save takes a fresh one.
            txtInvNo.Text = FillInvAutoNbr("EstProjTitle", "InvNo", "InvYear", Now.Year, objConn, "")
            If pDTConfig.Rows.Count <> 0 Then cboCurrency.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            cboEmp.SelectedValue = Val(pCurrentUser)
            txtCostPerHour.Text = "0.00" : txtRef.Text = "" : txtNote.Text = ""
            ' Removes the lines of the estimate that was shown and leaves one blank entry line.
            DTDetails.Clear()
            AddGrdDataRowNew()
            CalculateTotals()
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            EnableButtons(True)
            Exit Sub
        End If
        If ValidateEstimate() = False Then Exit Sub
        ' Year and number are taken from the chosen date at save time. An estimate dated in
        ' another year gets the next number of that year.
        txtInvYear.Text = txtInvDate.Value.Year
        txtInvNo.Text = FillInvAutoNbr("EstProjTitle", "InvNo", "InvYear", txtInvDate.Value.Year, objConn, "")
        SaveEstimate()
        InsertLog(Me.Name, "New Estimation: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtInvDate.Value.Date & " Project: " & cboProject.Text.Replace("'", "") & " Total: " & txtTotalTtc.Text & " " & cboCurrency.Text, False)
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        EndEdit()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            EnableButtons(True)
            ' Adds a blank line below the existing lines so new products can be added.
            AddGrdDataRowNew()
            Exit Sub
        End If
        If ValidateEstimate() = False Then Exit Sub
        ' A change is saved by deleting the title and all its lines, then inserting them again
        ' under the same number and year. The year stays the same even if the date was moved to
        ' another year.
        DeleteEstimate()
        SaveEstimate()
        InsertLog(Me.Name, "Modify Estimation: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtInvDate.Value.Date & " Project: " & cboProject.Text.Replace("'", "") & " Total: " & txtTotalTtc.Text & " " & cboCurrency.Text, False)
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If objCurrencyManager.Count = 0 Then Exit Sub
        ' Answering No stops here; the estimate is then deleted, logged, and the newest one is
        ' shown.
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        DeleteEstimate()
        InsertLog(Me.Name, "Delete Estimation: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtInvDate.Value.Date & " Project: " & cboProject.Text.Replace("'", "") & " Total: " & txtTotalTtc.Text & " " & cboCurrency.Text, False)
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Close" Then
            Me.Close()
            Exit Sub
        End If
        ' Cancel saves nothing; EndEdit reloads from the database, which drops the grid's edits.
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub EndEdit()
        ' The key is read before FillTitles and ShowPosition overwrite the text boxes. The callers
        ' reset the button captions first, because FindEstimate does nothing while either still
        ' reads "&Save".
        Dim intNo As Integer = Val(txtInvNo.Text), intYear As Integer = Val(txtInvYear.Text)
        btnNew.Enabled = True
        EnableButtons(False)
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
        FindEstimate(intNo, intYear)
    End Sub

    Private Function ValidateEstimate() As Boolean
        ' Goes backwards because Delete on a newly added row removes it from the collection, which
        ' would shift the rows still ahead of a forward loop.
        For i As Integer = DTDetails.Rows.Count - 1 To 0 Step -1
            If DTDetails.Rows(i).RowState <> DataRowState.Deleted AndAlso IsDBNull(DTDetails.Rows(i)("Code")) Then DTDetails.Rows(i).Delete()
        Next
        CalculateTotals()
        If CInt(txtTotItems.Text) = 0 Then
            MessageBox.Show(" You Have to Add Items Before Save ", "Attention")
            ' The blank lines were just removed, so an entry line is added back for the user.
            AddGrdDataRowNew()
            Return False
        End If
        Return True
    End Function

    Private Sub SaveEstimate()
        ' The totals come from the text boxes that CalculateTotals filled.
        Dim cmd As New SqlCommand("INSERT INTO EstProjTitle (InvNo, InvYear, InvDate, ProjNo, CurrNo, LowRate, Total, TotalVat, InvRef, InvNote, EmpNo, CostPerHour, VolumeNo) " & _
                                  "VALUES (@InvNo, @InvYear, @InvDate, @ProjNo, @CurrNo, @LowRate, @Total, @TotalVat, @InvRef, @InvNote, @EmpNo, @CostPerHour, @VolumeNo) ", objConn)
        With cmd.Parameters
            .AddWithValue("@InvNo", CInt(txtInvNo.Text))
            .AddWithValue("@InvYear", CInt(txtInvYear.Text))
            .AddWithValue("@InvDate", txtInvDate.Value)
            ' No selection in project, employee or unit is stored as NULL.
            .AddWithValue("@ProjNo", IIf(cboProject.SelectedValue Is Nothing, DBNull.Value, cboProject.SelectedValue))
            .AddWithValue("@CurrNo", cboCurrency.SelectedValue)
            .AddWithValue("@LowRate", CDec(txtRate.Text))
            .AddWithValue("@Total", CDec(txtTotal.Text))
            .AddWithValue("@TotalVat", CDec(txtTotalVat.Text))
            .AddWithValue("@InvRef", txtRef.Text)
            .AddWithValue("@InvNote", txtNote.Text)
            .AddWithValue("@EmpNo", IIf(cboEmp.SelectedValue Is Nothing, DBNull.Value, cboEmp.SelectedValue))
            .AddWithValue("@CostPerHour", CDec(Val(txtCostPerHour.Text)))
            .AddWithValue("@VolumeNo", IIf(cboVolume.SelectedValue Is Nothing, DBNull.Value, cboVolume.SelectedValue))
        End With
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
            For Each row As DataRow In DTDetails.Rows
                If row.RowState = DataRowState.Deleted Then Continue For
                ' The line takes the product's unit and that unit's value.
                Dim cmdLine As New SqlCommand("INSERT INTO EstProjDetails (InvNo, InvYear, ProdNumber, Quantity, Cost, VAT, VolNo, VolValue) " & _
                                              "SELECT @InvNo, @InvYear, a.ProdNumber, @Quantity, @Cost, @VAT, a.WtVolNo, COALESCE(b.VolValue, 1) " & _
                                              "FROM Stock a LEFT OUTER JOIN WeightVol b ON a.WtVolNo = b.VolNo WHERE a.ProdNumber = @ProdNumber ", objConn)
                ' Each line gets the title's number and year. A Code with no Stock row inserts
                ' nothing, and a product with no unit value gets 1.
                With cmdLine.Parameters
                    .AddWithValue("@InvNo", CInt(txtInvNo.Text))
                    .AddWithValue("@InvYear", CInt(txtInvYear.Text))
                    .AddWithValue("@ProdNumber", row("Code"))
                    .AddWithValue("@Quantity", row("Qty"))
                    .AddWithValue("@Cost", row("Cost"))
                    .AddWithValue("@VAT", row("VAT"))
                End With
                cmdLine.ExecuteNonQuery()
            Next
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
    End Sub

    Private Sub DeleteEstimate()
        ' Deletes the title and its lines by the same key in one batch.
        Dim cmd As New SqlCommand("DELETE FROM EstProjTitle WHERE InvNo = @InvNo AND InvYear = @InvYear; " & _
                                  "DELETE FROM EstProjDetails WHERE InvNo = @InvNo AND InvYear = @InvYear; ", objConn)
        cmd.Parameters.AddWithValue("@InvNo", CInt(txtInvNo.Text))
        cmd.Parameters.AddWithValue("@InvYear", CInt(txtInvYear.Text))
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

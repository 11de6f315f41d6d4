Imports System.Data.SqlClient

''' <summary>
''' Production runs. A run (ProdTitle, numbered per year) makes Quantity of a formula product
''' (FormulaNo, a Stock item with Production = 1) in one warehouse: ProdDetails holds the raw
''' materials its formula (TFormulas) takes for that quantity, each on a stock lot of the
''' warehouse (the first lot that still holds a quantity, by expiry). The save takes the
''' materials out of their lots and adds the product to its lot (no expiry, size and colour 1); a
''' modify or a delete undoes that first. Cost is the product's unit cost, Sale that cost raised by
''' the default profit of ProductionConfig.
''' </summary>
Public Class Productions
    ''' <summary>
    ''' Every run header, ordered by year and then number. FillTitles clears and refills this same
    ''' table, and DV is rebuilt over it each time.
    ''' </summary>
    Dim DTTitle As New DataTable
    ''' <summary>
    ''' The lines shown in grdDetails. FillGrid replaces it with a new table on each call.
    ''' ValidateProduction checks its row count, and SaveProduction writes its rows.
    ''' </summary>
    Dim DTDetails As New DataTable
    Dim DV As DataView
    ''' <summary>
    ''' Tracks the current position in DV. The navigation buttons move it and ShowPosition reads it.
    ''' CurrencyManager clamps Position to the list, so Previous on the first record stays on the
    ''' first record.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' Read once at load and used by CalculateTotals. It is 0 when the column is NULL, when
    ''' ProductionConfig has no row (CDec of Nothing gives 0), or when the query throws.
    ''' </summary>
    Dim decProfitPercent As Decimal = 0

    Private Sub Productions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        ' The combos are filled before FillTitles and ShowPosition, because ShowPosition selects
        ' the stored currency, warehouse and product by value in them.
        FillCboCurrency(cboCurrency, False)
        FillCombo(cboWare, "SELECT WareNo, WareName FROM Warehouse ORDER BY WareNo ", "WareNo", "WareName")
        FillCombo(cboFormula, "SELECT ProdNumber, ProdName FROM Stock WHERE COALESCE(Production, 0) = 1 ORDER BY ProdName ", "ProdNumber", "ProdName")
        Dim cmd As New SqlCommand("SELECT COALESCE(FProfitPercent, 0) FROM ProductionConfig ", objConn)
        Try
            objConn.Open()
            decProfitPercent = CDec(cmd.ExecuteScalar)
        Catch ex As Exception
            decProfitPercent = 0
        End Try
        ' Close runs after the Try, so the connection is released whether or not the query failed.
        objConn.Close()
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub

#Region "Fill"
    ''' <summary>
    ''' If the query fails, the combo is bound to an empty table with no rows.
    ''' </summary>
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
        ' The COALESCE defaults (currency 1, rate 1, employee 0, warehouse 1, cost and sale 0) let
        ' ShowPosition convert each field without DBNull checks.
        Dim DA As New SqlDataAdapter("SELECT InvNo, InvYear, InvDate, FormulaNo, Quantity, COALESCE(Cost, 0) AS Cost, COALESCE(Sale, 0) AS Sale, " & _
                                     "       COALESCE(CurrNo, 1) AS CurrNo, COALESCE(InvRate, 1) AS InvRate, COALESCE(EmpNo, 0) AS EmpNo, COALESCE(WareNo, 1) AS WareNo " & _
                                     "FROM ProdTitle ORDER BY InvYear, InvNo ", objConn)
        Try
            DTTitle.Clear() : DA.Fill(DTTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        DV = New DataView(DTTitle)
        ' A new DataView gets a new CurrencyManager from BindingContext. Every caller of
        ' FillTitles therefore sets Position and calls ShowPosition afterwards.
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)
        btnModify.Enabled = DTTitle.Rows.Count <> 0
        btnDelete.Enabled = DTTitle.Rows.Count <> 0
        btnRemarks.Enabled = DTTitle.Rows.Count <> 0
    End Sub

    Private Sub FillDetails()
        ' Shows the stored lines of the run in txtInvNo and txtInvYear. Net Total is worked out
        ' here from Cost times Quantity, not read from the table.
        FillGrid("SELECT a.ProdNumber AS Code, b.ProdName AS Description, a.Quantity AS Qty, a.ExpDate AS Expiry, a.Cost, " & _
                 "       (a.Cost * a.Quantity) AS 'Net Total', a.Sale, a.WareNo, a.Siz, a.Col, a.PriceId " & _
                 "FROM ProdDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                 "WHERE a.InvNo = @InvNo AND a.InvYear = @InvYear ")
    End Sub

    ''' <summary>
    ''' The lines of a new or modified run: the formula's materials for the quantity typed, each on
    ''' the first lot of the warehouse that still holds a quantity (the earliest expiry), or on the
    ''' warehouse's plain lot when none does; costs and sales in the run's currency.
    ''' </summary>
    Private Sub FillDetailsFromFormula()
        ' vLots ranks each item's lots in the warehouse, putting lots with IteQty above 0 first
        ' and then sorting by expiry. For lots (March, qty 0), (May, 5) and (July, 2), May is
        ' used. With no lot at all, Expiry is NULL, Siz and Col are 1 and PriceId is 0. Qty is the
        ' formula's per-unit quantity times @Qty, so 0.2 for 50 units gives 10. Cost converts
        ' AvgCost by the rate: 10 at a rate of 1.5 over a run rate of 3 gives 5.
        FillGrid("WITH vLots AS (SELECT IteNo, IteExpdate, IteSiz, IteCol, PriceId, " & _
                 "                      ROW_NUMBER() OVER (PARTITION BY IteNo ORDER BY (CASE WHEN IteQty > 0 THEN 0 ELSE 1 END), IteExpdate) AS RowNo " & _
                 "               FROM Items WHERE IteWare = @WareNo) " & _
                 "SELECT a.ProdNumber AS Code, b.ProdName AS Description, a.Quantity * @Qty AS Qty, c.IteExpdate AS Expiry, " & _
                 "       b.AvgCost * COALESCE(r.LowRate, 1) / @Rate AS Cost, a.Quantity * @Qty * b.AvgCost * COALESCE(r.LowRate, 1) / @Rate AS 'Net Total', " & _
                 "       b.Sale * COALESCE(s.LowRate, 1) / @Rate AS Sale, @WareNo AS WareNo, COALESCE(c.IteSiz, 1) AS Siz, COALESCE(c.IteCol, 1) AS Col, " & _
                 "       COALESCE(c.PriceId, 0) AS PriceId " & _
                 "FROM TFormulas a INNER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                 "                 LEFT OUTER JOIN vLots c ON a.ProdNumber = c.IteNo AND c.RowNo = 1 " & _
                 "                 LEFT OUTER JOIN ViewLastDateRate r ON b.AvgCostCurr = r.CurrNo " & _
                 "                 LEFT OUTER JOIN ViewLastDateRate s ON b.SaleCurr = s.CurrNo " & _
                 "WHERE a.FormulaNo = @FormulaNo ")
    End Sub

    ''' <summary>
    ''' All six parameters are bound on every call, whichever query is passed, so FillDetails and
    ''' FillDetailsFromFormula can share this method.
    ''' </summary>
    Private Sub FillGrid(ByVal strSql As String)
        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand(strSql, objConn)
            With .SelectCommand.Parameters
                .AddWithValue("@InvNo", Val(txtInvNo.Text))
                .AddWithValue("@InvYear", Val(txtInvYear.Text))
                ' A SelectedValue that is not numeric, such as when nothing is selected, becomes 0
                ' and matches no formula or warehouse.
                .AddWithValue("@FormulaNo", IIf(IsNumeric(cboFormula.SelectedValue), cboFormula.SelectedValue, 0))
                .AddWithValue("@WareNo", IIf(IsNumeric(cboWare.SelectedValue), cboWare.SelectedValue, 0))
                .AddWithValue("@Qty", CDec(Val(txtQty.Text)))
                ' A rate of 0 or an empty text becomes 1, because the formula query divides by
                ' @Rate.
                .AddWithValue("@Rate", IIf(Val(txtRate.Text) = 0, 1, CDec(Val(txtRate.Text))))
            End With
            Try
                DTDetails = New DataTable
                .Fill(DTDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        grdDetails.DataSource = DTDetails
        With grdDetails
            ' These columns are hidden but kept, because SaveProduction reads them from each row.
            For Each strName As String In New String() {"Sale", "WareNo", "Siz", "Col", "PriceId"}
                .Columns(strName).Visible = False
            Next
            .Columns("Code").Width = 70
            .Columns("Qty").Width = 70
            .Columns("Expiry").Width = 70
            .Columns("Expiry").DefaultCellStyle.Format = "MM/yyyy"
            For Each strName As String In New String() {"Cost", "Net Total"}
                .Columns(strName).Width = 100
                .Columns(strName).DefaultCellStyle.Format = "n2"
                .Columns(strName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            ' Description takes the width left over: three 70-wide columns, two 100-wide columns
            ' and 20 spare make 430.
            .Columns("Description").Width = .Width - 430
        End With
        CalculateTotals()
    End Sub

    ''' <summary>
    ''' The run's cost is its materials' cost; one unit of the product costs that over the quantity.
    ''' </summary>
    Private Sub CalculateTotals()
        Dim decTotal As Decimal = 0
        For Each row As DataRow In DTDetails.Rows
            ' Lines with a NULL Net Total count as 0, which happens when the material has no
            ' AvgCost.
            decTotal += IIf(IsDBNull(row("Net Total")), 0, row("Net Total"))
        Next
        txtTotal.Text = decTotal.ToString("n2")
        ' Example: lines totalling 250 for 10 units give a unit cost of 25, and a 20% profit gives
        ' a sale of 30. A quantity of 0 gives cost 0 and skips the division.
        Dim decCost As Decimal = If(Val(txtQty.Text) = 0, 0, decTotal / CDec(Val(txtQty.Text)))
        txtCost.Text = decCost.ToString("n2")
        txtSale.Text = (decCost * (1 + decProfitPercent / 100)).ToString("n2")
    End Sub
#End Region

#Region "Navigate"
    ''' <summary>
    ''' Setting the combos and quantity here raises Header_Changed. It only rebuilds lines while a
    ''' Save caption is shown, so browsing keeps the stored lines.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            With DV(objCurrencyManager.Position)
                txtInvNo.Text = .Item("InvNo")
                txtInvYear.Text = .Item("InvYear")
                txtInvDate.Value = CDate(.Item("InvDate"))
                cboFormula.SelectedValue = .Item("FormulaNo")
                txtQty.Text = CDec(.Item("Quantity")).ToString("n2")
                cboWare.SelectedValue = .Item("WareNo")
                cboCurrency.SelectedValue = .Item("CurrNo")
                txtRate.Text = .Item("InvRate")
                lblEmpName.Text = "User: " & GetEmpName(.Item("EmpNo"))
            End With
        Else
            txtInvNo.Text = "" : txtInvYear.Text = "" : txtQty.Text = "" : txtRate.Text = "" : lblEmpName.Text = ""
        End If
        ' Shows a one-based position, for example "3 of 12".
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
        If objCurrencyManager.Count <> 0 Then
            ' Runs dated on or before pLockDate cannot be changed or deleted. ValidateProduction
            ' applies the same limit to the date being saved.
            btnModify.Enabled = txtInvDate.Value.Date > pLockDate
            btnDelete.Enabled = txtInvDate.Value.Date > pLockDate
        End If
    End Sub

    Public Sub FindProduction(ByVal pInvNo As Integer, ByVal pInvYear As Integer)
        ' Acts only while both buttons show their browse captions, so a run being entered is never
        ' replaced.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pInvNo = 0 Or pInvYear = 0 Then Exit Sub
            ' DV.Find matches the sort keys in order, so the values are passed as year first and
            ' then number. A run that is not found gives -1, and the clamped position then shows
            ' the first record.
            DV.Sort = "InvYear, InvNo"
            objCurrencyManager.Position = DV.Find(New Object() {pInvYear, pInvNo})
            ShowPosition()
            FillDetails()
        End If
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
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

#Region "Save"
    Private Sub EnableButtons(ByVal blnEdit As Boolean)
        txtInvDate.Enabled = blnEdit
        cboFormula.Enabled = blnEdit
        txtQty.ReadOnly = Not blnEdit
        cboWare.Enabled = blnEdit
        cboCurrency.Enabled = blnEdit
        ' EnableButtons leaves btnModify and btnNew alone; the click handlers set them. The Close
        ' caption becomes Cancel, which btnClose_Click uses to tell cancel from close.
        btnDelete.Enabled = Not blnEdit
        btnRemarks.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnClose.Text = IIf(blnEdit, "&Cancel", "&Close")
    End Sub

    ''' <summary>
    ''' While a run is entered, any change of product, quantity, warehouse or currency recomputes
    ''' its materials.
    ''' </summary>
    Private Sub Header_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFormula.SelectedValueChanged, txtQty.TextChanged, cboWare.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then FillDetailsFromFormula()
    End Sub

    Private Sub cboCurrency_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only when the user picks a currency, so ShowPosition
        ' setting the value does not overwrite the stored rate. The combo is disabled outside
        ' editing.
        txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
        FillDetailsFromFormula()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        If btnNew.Text = "&New" Then
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            ' The first click only prepares a new run with defaults. The second click, under the
            ' Save caption, validates and stores it.
            txtInvDate.Value = Now
            txtInvYear.Text = Now.Year
            ' This number is provisional. It is fetched again at save time, for the year of the
            ' date chosen by then.
            txtInvNo.Text = FillInvAutoNbr("ProdTitle", "InvNo", "InvYear", Now.Year, objConn, "")
            If pDTConfig.Rows.Count <> 0 Then
                cboCurrency.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
                cboWare.SelectedValue = pDTConfig.Rows(0)("WareNo")
            End If
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            lblEmpName.Text = "User: " & GetEmpName(Val(pCurrentUser))
            ' The caption is already Save, so a change of quantity here rebuilds the lines through
            ' Header_Changed. The explicit call below covers a quantity that was already 1.
            txtQty.Text = "1"
            EnableButtons(True)
            FillDetailsFromFormula()
            Exit Sub
        End If
        If ValidateProduction() = False Then Exit Sub
        txtInvYear.Text = txtInvDate.Value.Year
        txtInvNo.Text = FillInvAutoNbr("ProdTitle", "InvNo", "InvYear", txtInvDate.Value.Year, objConn, "")
        SaveProduction()
        InsertLog(Me.Name, "New Production: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtInvDate.Value.Date & " Item: " & cboFormula.Text.Replace("'", "") & " Qty: " & txtQty.Text, False)
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        EndEdit()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            EnableButtons(True)
            Exit Sub
        End If
        If ValidateProduction() = False Then Exit Sub
        ' Must run before the deletes, because MoveStock reverses the stock moves from the
        ' ProdTitle and ProdDetails rows still stored. The run is then re-inserted under the same
        ' number and year, even if the date moved to another year.
        MoveStock("+")
        ExecuteProduction("DELETE FROM ProdTitle WHERE InvNo = @InvNo AND InvYear = @InvYear; " & _
                          "DELETE FROM ProdDetails WHERE InvNo = @InvNo AND InvYear = @InvYear; ")
        SaveProduction()
        InsertLog(Me.Name, "Modify Production: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtInvDate.Value.Date & " Item: " & cboFormula.Text.Replace("'", "") & " Qty: " & txtQty.Text, False)
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If objCurrencyManager.Count = 0 Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' The stock is given back from the stored rows first; the rows are deleted afterwards.
        MoveStock("+")
        ExecuteProduction("DELETE FROM ProdTitle WHERE InvNo = @InvNo AND InvYear = @InvYear; " & _
                          "DELETE FROM ProdDetails WHERE InvNo = @InvNo AND InvYear = @InvYear; ")
        InsertLog(Me.Name, "Delete Production: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtInvDate.Value.Date & " Item: " & cboFormula.Text.Replace("'", "") & " Qty: " & txtQty.Text, False)
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' In browse mode the button closes the form. In edit mode it restores both captions and
        ' reloads, which drops the values typed.
        If btnClose.Text = "&Close" Then
            Me.Close()
            Exit Sub
        End If
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            .intSelectTypeNo = 0
            .intSelectNo = 0
            .intInvTypeNo = pConstProduction
            .intInvNo = txtInvNo.Text
            .intInvYear = txtInvYear.Text
        End With
        Remarks.ShowDialog(Me)
        ' Disposing the default instance makes the next use of Remarks create a fresh form.
        Remarks.Dispose()
    End Sub

    Private Sub EndEdit()
        ' The number is captured before FillTitles and ShowPosition overwrite the text boxes. The
        ' callers restore both captions before calling, which FindProduction requires.
        Dim intNo As Integer = Val(txtInvNo.Text), intYear As Integer = Val(txtInvYear.Text)
        btnNew.Enabled = True
        EnableButtons(False)
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
        FindProduction(intNo, intYear)
    End Sub

    Private Function ValidateProduction() As Boolean
        If txtInvDate.Value.Date <= pLockDate Then
            MsgBox("The selected date is locked, you can not use it! " + vbCrLf + "Please select different date.", MsgBoxStyle.Information, "Attention!")
            Return False
        End If
        If Val(txtQty.Text) <= 0 Then
            MsgBox("Quantity Can Not Be Less Than or Equal To Zero")
            Return False
        End If
        ' No lines means the product has no TFormulas rows or the line query failed. In either
        ' case there is nothing to take from stock.
        If DTDetails.Rows.Count = 0 Then
            MsgBox("This Item Has No Formula!", MsgBoxStyle.Information, "Attention")
            Return False
        End If
        Return True
    End Function

    Private Sub SaveProduction()
        ' Cost and Sale come from the text boxes filled by CalculateTotals. CDec reads their "n2"
        ' text, group separators included.
        Dim cmd As New SqlCommand("INSERT INTO ProdTitle (InvNo, InvYear, InvDate, FormulaNo, Quantity, Cost, Sale, CurrNo, EmpNo, InvRate, WareNo) " & _
                                  "VALUES (@InvNo, @InvYear, @InvDate, @FormulaNo, @Quantity, @Cost, @Sale, @CurrNo, @EmpNo, @InvRate, @WareNo) ", objConn)
        With cmd.Parameters
            .AddWithValue("@InvNo", CInt(txtInvNo.Text))
            .AddWithValue("@InvYear", CInt(txtInvYear.Text))
            .AddWithValue("@InvDate", txtInvDate.Value)
            .AddWithValue("@FormulaNo", cboFormula.SelectedValue)
            .AddWithValue("@Quantity", CDec(txtQty.Text))
            .AddWithValue("@Cost", CDec(txtCost.Text))
            .AddWithValue("@Sale", CDec(txtSale.Text))
            .AddWithValue("@CurrNo", cboCurrency.SelectedValue)
            .AddWithValue("@EmpNo", Val(pCurrentUser))
            .AddWithValue("@InvRate", CDec(txtRate.Text))
            .AddWithValue("@WareNo", cboWare.SelectedValue)
        End With
        objConn.Open()
        Try
            ' The header and all lines use one open connection. An SqlException stops the
            ' remaining inserts and shows its message.
            cmd.ExecuteNonQuery()
            For Each row As DataRow In DTDetails.Rows
                Dim cmdLine As New SqlCommand("INSERT INTO ProdDetails (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Cost, CostCurr, Sale, WareNo, Siz, Col, PriceId) " & _
                                              "VALUES (@InvNo, @InvYear, @ProdNumber, @Quantity, @ExpDate, @Cost, @CostCurr, @Sale, @WareNo, @Siz, @Col, @PriceId) ", objConn)
                With cmdLine.Parameters
                    .AddWithValue("@InvNo", CInt(txtInvNo.Text))
                    .AddWithValue("@InvYear", CInt(txtInvYear.Text))
                    .AddWithValue("@ProdNumber", row("Code"))
                    .AddWithValue("@Quantity", row("Qty"))
                    .AddWithValue("@ExpDate", row("Expiry"))
                    .AddWithValue("@Cost", row("Cost"))
                    ' The line costs were already converted into the run's currency, so that
                    ' currency is stored as CostCurr.
                    .AddWithValue("@CostCurr", cboCurrency.SelectedValue)
                    .AddWithValue("@Sale", row("Sale"))
                    .AddWithValue("@WareNo", row("WareNo"))
                    .AddWithValue("@Siz", row("Siz"))
                    .AddWithValue("@Col", row("Col"))
                    .AddWithValue("@PriceId", row("PriceId"))
                End With
                cmdLine.ExecuteNonQuery()
            Next
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        ' MoveStock opens its own connection through ExecuteProduction, so it has to run after
        ' Close, since opening an already open SqlConnection throws. It reads back the rows just
        ' stored.
        MoveStock("-")
    End Sub

    ''' <summary>
    ''' With "-" the saved run takes its materials out of their lots (a lot the warehouse does not
    ''' have yet is added with the negative quantity) and adds the product to its lot; with "+" it
    ''' gives the materials back and takes the product out again.
    ''' </summary>
    Private Sub MoveStock(ByVal strPlusMinus As String)
        ' The product always moves the opposite way to its materials.
        Dim strOther As String = IIf(strPlusMinus = "-", "+", "-")
        ' Lines on the same lot are summed, so each lot is changed once by the total. An UPDATE
        ' through a join applies only one matching row per target row.
        Dim strMaterials As String = "(SELECT ProdNumber, ExpDate, WareNo, Siz, Col, PriceId, SUM(Quantity) AS SumQty FROM ProdDetails " & _
                                     " WHERE InvNo = @InvNo AND InvYear = @InvYear GROUP BY ProdNumber, ExpDate, WareNo, Siz, Col, PriceId) b "
        ' COALESCE on both expiries lets a lot with no expiry match a line with no expiry.
        Dim strMaterialsJoin As String = " a.IteNo = b.ProdNumber AND COALESCE(a.IteExpdate, 0) = COALESCE(b.ExpDate, 0) AND a.IteWare = b.WareNo " & _
                                         " AND a.IteSiz = b.Siz AND a.IteCol = b.Col AND a.PriceId = b.PriceId "
        Dim strProductJoin As String = " a.IteNo = b.FormulaNo AND COALESCE(a.IteExpdate, 0) = COALESCE(b.ExpDate, 0) AND a.IteWare = b.WareNo " & _
                                       " AND a.IteSiz = 1 AND a.IteCol = 1 AND a.PriceId = 0 "
        ' A NULL IteQty counts as 0. For a lot holding 40 and lines summing 10, "-" leaves 30 and
        ' "+" restores 40.
        Dim strSql As String = "UPDATE Items SET IteQty = COALESCE(a.IteQty, 0) " & strPlusMinus & " b.SumQty FROM Items a INNER JOIN " & strMaterials & " ON " & strMaterialsJoin & "; "
        If strPlusMinus = "-" Then
            ' Only when taking out: a material lot the warehouse lacks is created with the negated
            ' sum, so 10 taken becomes -10.
            strSql &= "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, PriceId) " & _
                      "SELECT b.ProdNumber, b.SumQty * -1, b.ExpDate, b.WareNo, b.Siz, b.Col, b.PriceId FROM " & strMaterials & _
                      "LEFT OUTER JOIN Items a ON " & strMaterialsJoin & " WHERE a.IteNo IS NULL; "
        End If
        ' With "-" the run's Quantity is added to the product's lot; with "+" it is subtracted.
        strSql &= "UPDATE Items SET IteQty = COALESCE(a.IteQty, 0) " & strOther & " b.Quantity FROM Items a INNER JOIN ProdTitle b ON " & strProductJoin & _
                  " WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear; "
        If strOther = "+" Then
            strSql &= "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, PriceId) " & _
                      "SELECT b.FormulaNo, b.Quantity, b.ExpDate, b.WareNo, 1, 1, 0 FROM ProdTitle b LEFT OUTER JOIN Items a ON " & strProductJoin & _
                      " WHERE b.InvNo = @InvNo AND b.InvYear = @InvYear AND a.IteNo IS NULL; "
        End If
        ' All the statements go to the server as one batch with one pair of parameters.
        ExecuteProduction(strSql)
    End Sub

    Private Sub ExecuteProduction(ByVal strSql As String)
        Dim cmd As New SqlCommand(strSql, objConn)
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

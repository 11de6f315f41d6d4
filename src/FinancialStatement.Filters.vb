' Loads financial transactions for the chosen categories and date mode into a grid, colours each
' row by category and sums the rows into profit or loss, assets, cash and partner balances.
' Me_Load fills the currency and rate controls and sets the year and quarter, which fills the date
' range. btnViewDetails_Click builds the shared DataView DV and then calls CalculateTotals. The
' search and filter handlers narrow DV and total it again, and btnPrint_Click copies the shown
' totals and the date range into a Crystal report. The entity pickers all share one list dialog,
' passing the request through pFormName and reading the choice back from pStrCode and pStrName.
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class FinancialStatement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sorts every grid row into one of seven running sums by its CategoryId and sets the row
    ''' colour. Categories 1–2 are sales, 3–4 expenses and 5–6 assets, and 7, 8, 9 and 10 each have
    ''' a sum of their own. Categories 11–14 are only coloured, and rows with any other id are
    ''' neither summed nor recoloured.
    ''' </summary>
    Private Sub CalculateTotals(ByVal grd As DataGridView)
        Dim tTotSale As Double = 0
        Dim tTotExp As Double = 0
        Dim tTotAssets As Double = 0
        Dim tTotHC As Double = 0
        Dim tTotHD As Double = 0
        Dim tTotHL As Double = 0
        Dim tTotPC As Double = 0
        ' With the grid bound to DV, RowCount counts only the rows that pass DV.RowFilter, so the
        ' filtered totals match the visible rows.
        For i = 0 To grd.RowCount - 1
            ' Or evaluates both comparisons, and the cell values are compared by late binding
            ' against the integer ids.
            If grd.Rows(i).Cells("CategoryId").Value = 1 Or grd.Rows(i).Cells("CategoryId").Value = 2 Then
                tTotSale += grd.Rows(i).Cells("Total").Value
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 3 Or grd.Rows(i).Cells("CategoryId").Value = 4 Then
                tTotExp += grd.Rows(i).Cells("Total").Value
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 5 Or grd.Rows(i).Cells("CategoryId").Value = 6 Then
                tTotAssets += grd.Rows(i).Cells("Total").Value
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Green
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 7 Then
                tTotHC += grd.Rows(i).Cells("Total").Value
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 8 Then
                tTotHD += grd.Rows(i).Cells("Total").Value
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 9 Then
                tTotHL += grd.Rows(i).Cells("Total").Value
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 10 Then
                tTotPC += grd.Rows(i).Cells("Total").Value
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 11 Then
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 12 Then
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 13 Then
                ' Categories 13 and 14 are coloured by sign alone: red when negative, otherwise
                ' green for 13 and blue for 14.
                If grd.Rows(i).Cells("Total").Value < 0 Then
                    grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
                Else
                    grd.Rows(i).DefaultCellStyle.ForeColor = Color.Green
                End If
            ElseIf grd.Rows(i).Cells("CategoryId").Value = 14 Then
                If grd.Rows(i).Cells("Total").Value < 0 Then
                    grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
                Else
                    grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                End If
            End If
        Next
        ' The net of sales minus expenses is always shown as a non-negative amount, and the label
        ' text and colour carry the sign. For example, sales 1,000 and expenses 1,250 show "Loss:"
        ' and 250.00 in red.
        If tTotSale - tTotExp < 0 Then
            txtTotalProfit.Text = CDec(tTotExp - tTotSale).ToString("n2")
            txtTotalProfit.ForeColor = Color.Red
            lblProfit.Text = "Loss:"
            lblProfit.ForeColor = Color.Red
        Else
            txtTotalProfit.Text = CDec(tTotSale - tTotExp).ToString("n2")
            txtTotalProfit.ForeColor = Color.Blue
            lblProfit.Text = "Profit:"
            lblProfit.ForeColor = Color.Blue
        End If
        txtTotalAssets.Text = CDec(tTotAssets).ToString("n2")
        ' Cash is category 7 minus category 8. The amount is shown as a magnitude, and only the
        ' colour marks a deficit, since the label text is not changed. For example, 300 against
        ' 500 shows 200.00 in red.
        If tTotHC - tTotHD < 0 Then
            lblCash.ForeColor = Color.Red
            txtTotalCash.ForeColor = Color.Red
            txtTotalCash.Text = CDec(tTotHD - tTotHC).ToString("n2")
        Else
            lblCash.ForeColor = Color.Blue
            txtTotalCash.ForeColor = Color.Blue
            txtTotalCash.Text = CDec(tTotHC - tTotHD).ToString("n2")
        End If
        ' Partners is category 9 minus category 10, shown the same way as cash.
        If tTotHL - tTotPC < 0 Then
            lblPartners.ForeColor = Color.Red
            txtTotalPartners.ForeColor = Color.Red
            txtTotalPartners.Text = CDec(tTotPC - tTotHL).ToString("n2")
        Else
            lblPartners.ForeColor = Color.Blue
            txtTotalPartners.ForeColor = Color.Blue
            txtTotalPartners.Text = CDec(tTotHL - tTotPC).ToString("n2")
        End If
        ' The item count is the number of visible grid rows, with no decimals.
        txtTotItems.Text = CDec(grd.RowCount).ToString("n0")
    End Sub

#Region "Controls"

    ''' <summary>
    ''' Removes the status-strip entry that Me_Load added, so each open of the form adds one entry
    ''' and this close removes it.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MFinancialStatement)
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the summary grid from the current filters, shows it in place of the details grid,
    ''' and refreshes the totals and the export button.
    ''' </summary>
    Private Sub btnViewDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        setMyCursor(Me, True)
        grd.Visible = True
        grdDetails.Visible = False
        btnBack.Visible = False
        Dim strCtg As String = ""
        ' Joins the Tag of each checked category box in the panel. For example, boxes tagged 1, 3
        ' and 7 give ",1,3,7", which the next line trims to "1,3,7".
        For Each C As CheckBox In PanelFinancialStatment.Controls.OfType(Of CheckBox)()
            If C.Checked Then strCtg = strCtg & "," & C.Tag
        Next
        ' With no box checked, the list becomes "0" through implicit conversion of the integer.
        If strCtg.Length = 0 Then strCtg = 0 Else strCtg = strCtg.Substring(1, strCtg.Length - 1)
        ' The date-mode flags, the single date, the category list and the grouping options go to
        ' FillDtTransactionDetails. The returned table is wrapped in a new DataView kept in DV,
        ' which search, filter, totals and printing use afterwards.
        DV = New DataView(FillDtTransactionDetails(rbtnSelectedDate.Checked, False, False, DateTimePicker0.Value.Date, strCtg, ckProfile.Checked, ckName.Checked, rbtnTransaction.Checked, RbtnDate.Checked, RbtnMonth.Checked, RbtnYear.Checked))
        With grd
            ' Clearing DataSource first makes the grid rebuild its columns for the new view. The
            ' set of returned columns depends on the options above, which is why each column below
            ' is styled only when it is present.
            .DataSource = Nothing
            .DataSource = DV
            Dim mSz As Integer = .Width - 20
            .Columns("CategoryId").Visible = False
            If .Columns.Contains(.Columns("TypeName")) Then .Columns("TypeName").HeaderText = "Profile"
            If .Columns.Contains(.Columns("TrsNo")) Then
                .Columns("TrsNo").HeaderText = "Transaction"
                .Columns("TrsNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
            If .Columns.Contains(.Columns("InvNo")) Then .Columns("InvNo").Visible = False
            If .Columns.Contains(.Columns("InvYear")) Then .Columns("InvYear").Visible = False
            If .Columns.Contains(.Columns("Date")) Then
                With .Columns("Date")
                    .Width = 80
                    mSz = mSz - 80
                    ' Dates appear as day/month/year and are right-aligned like the numeric
                    ' columns.
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If
            If .Columns.Contains(.Columns("Total")) Then
                With .Columns("Total")
                    .HeaderText = "Total"
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Width = 100
                    mSz = mSz - 100
                End With
            End If
            If .Columns.Contains(.Columns("Currency")) Then
                With .Columns("Currency")
                    .Width = 60
                    mSz = mSz - 60
                End With
            End If
            If .Columns.Contains(.Columns("Percentage")) Then
                With .Columns("Percentage")
                    .HeaderText = "Growth %"
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Width = 60
                    mSz = mSz - 60
                    ' The Growth % column's visibility is taken from ckPercentage at the moment
                    ' the view is rebuilt.
                    .Visible = ckPercentage.Checked
                End With
            End If
            Dim dataGridViewCellStyle2 As New DataGridViewCellStyle()
            dataGridViewCellStyle2.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = dataGridViewCellStyle2
        End With
        ' Totals run after binding because CalculateTotals reads and colours the grid rows rather
        ' than the table.
        CalculateTotals(grd)
        ' Export is available only when the new view holds at least one row.
        If DV.Count > 0 Then btnExport.Enabled = True Else btnExport.Enabled = False
        setMyCursor(Me, False)
    End Sub

#End Region

#Region "Dates"

    ''' <summary>
    ''' One handler serves all three date radio buttons and enables the controls of the selected
    ''' mode only. A single date uses DateTimePicker0, a range uses PanelDate and the month step
    ''' buttons, and a year uses the year and quarter controls.
    ''' </summary>
    Private Sub rBtnFromDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBtnFromDates.CheckedChanged, rbtnSelectedYear.CheckedChanged, rbtnSelectedDate.CheckedChanged
        If rbtnSelectedDate.Checked = True Then
            DateTimePicker0.Enabled = True
            PanelDate.Enabled = False
            nupYear.Enabled = False
            cboQuarter.Enabled = False
            btnPreviousMonth.Enabled = False
            btnNextMonth.Enabled = False
        ElseIf rBtnFromDates.Checked = True Then
            DateTimePicker0.Enabled = False
            PanelDate.Enabled = True
            nupYear.Enabled = False
            cboQuarter.Enabled = False
            btnPreviousMonth.Enabled = True
            btnNextMonth.Enabled = True
        ElseIf rbtnSelectedYear.Checked = True Then
            DateTimePicker0.Enabled = False
            PanelDate.Enabled = False
            nupYear.Enabled = True
            cboQuarter.Enabled = True
            btnPreviousMonth.Enabled = False
            btnNextMonth.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Runs on a quarter or year change and writes the range into DateTimePicker1 and
    ''' DateTimePicker2. Indexes 0–3 are the calendar quarters and index 4 is the whole year. For
    ''' example, index 1 gives 1 April to 30 June. DaysInMonth supplies the correct last day of each
    ''' closing month.
    ''' </summary>
    Private Sub cboQuater_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboQuarter.SelectedIndexChanged, nupYear.ValueChanged
        If cboQuarter.SelectedIndex = 0 Then
            ' The start is parsed from a "01-01-year" string, and because both day and month are 1
            ' the result is the same in either day/month order.
            DateTimePicker1.Value = "01-01-" & nupYear.Value
            DateTimePicker2.Value = New Date(Convert.ToInt32(nupYear.Value), 3, Date.DaysInMonth(Convert.ToInt32(nupYear.Value), 3))
        ElseIf cboQuarter.SelectedIndex = 1 Then
            DateTimePicker1.Value = New Date(Convert.ToInt32(nupYear.Value), 4, 1)
            DateTimePicker2.Value = New Date(Convert.ToInt32(nupYear.Value), 6, Date.DaysInMonth(Convert.ToInt32(nupYear.Value), 6))
        ElseIf cboQuarter.SelectedIndex = 2 Then
            DateTimePicker1.Value = New Date(Convert.ToInt32(nupYear.Value), 7, 1)
            DateTimePicker2.Value = New Date(Convert.ToInt32(nupYear.Value), 9, Date.DaysInMonth(Convert.ToInt32(nupYear.Value), 9))
        ElseIf cboQuarter.SelectedIndex = 3 Then
            DateTimePicker1.Value = New Date(Convert.ToInt32(nupYear.Value), 10, 1)
            DateTimePicker2.Value = New Date(Convert.ToInt32(nupYear.Value), 12, Date.DaysInMonth(Convert.ToInt32(nupYear.Value), 12))
        ElseIf cboQuarter.SelectedIndex = 4 Then
            DateTimePicker1.Value = "01-01-" & nupYear.Value
            DateTimePicker2.Value = New Date(Convert.ToInt32(nupYear.Value), 12, Date.DaysInMonth(Convert.ToInt32(nupYear.Value), 12))
        End If
    End Sub

    ''' <summary>
    ''' Moves the range back one month from DateTimePicker1 and snaps it to that month's first and
    ''' last day. For example, a start of 15 March gives 1 February to 28 or 29 February. Each date
    ''' is built as a "year,month,day" string and parsed by Convert.ToDateTime.
    ''' </summary>
    Private Sub btnPreviousMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviousMonth.Click
        Dim newDate As Date
        newDate = DateAdd(DateInterval.Month, -1, DateTimePicker1.Value)
        DateTimePicker1.Value = Convert.ToDateTime(newDate.Year & "," & newDate.Month & "," & 1)
        DateTimePicker2.Value = Convert.ToDateTime(newDate.Year & "," & newDate.Month & "," & Date.DaysInMonth(newDate.Year, newDate.Month))
    End Sub

    ''' <summary>
    ''' Same as the previous-month step but one month forward. For example, a start of 20 December
    ''' gives 1 to 31 January of the next year.
    ''' </summary>
    Private Sub btnNextMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        Dim newDate As Date
        newDate = DateAdd(DateInterval.Month, 1, DateTimePicker1.Value)
        DateTimePicker1.Value = Convert.ToDateTime(newDate.Year & "," & newDate.Month & "," & 1)
        DateTimePicker2.Value = Convert.ToDateTime(newDate.Year & "," & newDate.Month & "," & Date.DaysInMonth(newDate.Year, newDate.Month))
    End Sub

#End Region

#Region "Employee"

    ''' <summary>
    ''' Unchecking disables the picker and clears the chosen code and name. Checking enables the
    ''' picker and opens it at once through PerformClick. The clients, suppliers, warehouses,
    ''' organizations and category boxes follow the same pattern.
    ''' </summary>
    Private Sub ckBxEmp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxEmp.CheckedChanged
        If ckBxEmp.Checked = False Then
            btnEmp.Enabled = False
            txtEmpNo.Text = ""
            txtEmp.Text = ""
        Else
            btnEmp.Enabled = True
            btnEmp.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' pFormName tells the shared list dialog what to list, and after it closes pStrCode and
    ''' pStrName hold the choice. An empty code means nothing was picked, and the text boxes then
    ''' keep their values. Disposing the default form instance makes the next use create a fresh
    ''' one.
    ''' </summary>
    Private Sub btnEmp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEmp.Click
        pFormName = "Employees"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtEmpNo.Text = pStrCode
            txtEmp.Text = pStrName
        End If
    End Sub

#End Region

#Region "Clients"

    Private Sub ckBxCli_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxCli.CheckedChanged
        If ckBxCli.Checked = False Then
            btnCli.Enabled = False
            txtCliNo.Text = ""
            txtCli.Text = ""
        Else
            btnCli.Enabled = True
            btnCli.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same pick-and-copy flow as employees, listing clients.
    ''' </summary>
    Private Sub btnCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCli.Click
        pFormName = "Clients"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtCliNo.Text = pStrCode
            txtCli.Text = pStrName
        End If
    End Sub

#End Region

#Region "Suppliers"

    Private Sub ckBxSup_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxSup.CheckedChanged
        If ckBxSup.Checked = False Then
            btnSup.Enabled = False
            txtSupNo.Text = ""
            txtSup.Text = ""
        Else
            btnSup.Enabled = True
            btnSup.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same pick-and-copy flow as employees, listing suppliers.
    ''' </summary>
    Private Sub btnSup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSup.Click
        pFormName = "Suppliers"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSupNo.Text = pStrCode
            txtSup.Text = pStrName
        End If
    End Sub

#End Region

#Region "Warehouses"

    Private Sub ckBxWarehouse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxWarehouse.CheckedChanged
        If ckBxWarehouse.Checked = False Then
            btnWarehouse.Enabled = False
            txtWarehouseNo.Text = ""
            txtWarehouse.Text = ""
        Else
            btnWarehouse.Enabled = True
            btnWarehouse.PerformClick()
        End If
    End Sub

    Private Sub btnWarehouse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click
        pFormName = "Warehouse"
        ' The current warehouse code is handed to the dialog through pProdNumber before it opens.
        pProdNumber = txtWarehouseNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtWarehouseNo.Text = pStrCode
            txtWarehouse.Text = pStrName
        End If
    End Sub

#End Region

#Region "Organizations"

    Private Sub ckBxOrg_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBxOrg.CheckedChanged
        If ckBxOrg.Checked = False Then
            btnOrg.Enabled = False
            txtOrgNo.Text = ""
            txtOrgName.Text = ""
        Else
            btnOrg.Enabled = True
            btnOrg.PerformClick()
        End If
    End Sub

    Private Sub btnOrg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrg.Click
        pFormName = "Organizations"
        ' The current organization code is handed to the dialog through pProdNumber, as for
        ' warehouses.
        pProdNumber = txtOrgNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtOrgNo.Text = pStrCode
            txtOrgName.Text = pStrName
        End If
    End Sub

#End Region

#Region "Category"

    ''' <summary>
    ''' Uses the List dialog instead of SuppliersList, choosing its content through Tag, and reads
    ''' the result from the same pStrCode and pStrName.
    ''' </summary>
    Private Sub btnCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCategory.Click
        List.Tag = "Payment Category"
        List.ShowDialog(Me)
        List.Dispose()
        If pStrCode <> "" Then
            txtCategoryNo.Text = pStrCode
            txtCategory.Text = pStrName
        End If
    End Sub

    Private Sub ckCategory_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckCategory.CheckedChanged
        If ckCategory.Checked = False Then
            btnCategory.Enabled = False
            txtCategoryNo.Text = ""
            txtCategory.Text = ""
        Else
            btnCategory.Enabled = True
            btnCategory.PerformClick()
        End If
    End Sub

#End Region

#Region "Other Controls"

    ''' <summary>
    ''' Adds the status-strip entry, fills the currency list, selects the default currency from the
    ''' first config row and shows its latest rate. The order matters: FormFinishLoad is set last,
    ''' so the currency change handler does not fetch the rate a second time during load.
    ''' </summary>
    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MFinancialStatement})
        MainMenu.MFinancialStatement.ForeColor = Color.Blue
        FillCboCurrency(cboCurr, False)
        cboCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
        txtRate.Text = SelectLastRate(cboCurr.SelectedValue).ToString("#,##0.00####")
        ' The currency controls are hidden when the first character of pCurrentConfig compares
        ' equal to 0.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            cboCurr.Visible = False
            lblRate.Visible = False
            txtRate.Visible = False
        Else
            cboCurr.Visible = True
            lblRate.Visible = True
            txtRate.Visible = True
        End If
        nupYear.Value = Now.Year
        ' Selecting index 4 fires the quarter handler, so the range opens as the whole current
        ' year.
        cboQuarter.SelectedIndex = 4
        FormFinishLoad = True
    End Sub

    ''' <summary>
    ''' After load, each currency change fetches its last rate, shown with 2 to 6 decimals. For
    ''' example, 1234.5 shows as "1,234.50" and 0.1234567 as "0.123457".
    ''' </summary>
    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        If FormFinishLoad = True Then txtRate.Text = SelectLastRate(cboCurr.SelectedValue).ToString("#,##0.00####")
    End Sub

    ''' <summary>
    ''' Uses the report file under the application's Rep folder when it exists, otherwise the
    ''' built-in CrListCollPay report class. It then fills the report's text fields from the form
    ''' and prints the data with DV's current sort order.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrListCollPay.rpt") Then
            pReport = New ReportDocument()
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrListCollPay.rpt")
        Else
            pReport = New CrListCollPay()
        End If
        Dim objTitle As TextObject = CType(pReport.ReportDefinition.ReportObjects("txtTitle"), TextObject)
        Dim objDateFromTo As TextObject = CType(pReport.ReportDefinition.ReportObjects("DateFromTo"), TextObject)
        If rBtnFromDates.Checked Or rbtnSelectedYear.Checked Then
            ' Range and year modes print both pickers, and single-date mode prints
            ' DateTimePicker0. The parts are joined as day/month/year without zero padding, for
            ' example "1/4/…".
            objDateFromTo.Text = "Statement from " & DateTimePicker1.Value.Day & "/" & DateTimePicker1.Value.Month & "/" & DateTimePicker1.Value.Year & " to " & DateTimePicker2.Value.Day & "/" & DateTimePicker2.Value.Month & "/" & DateTimePicker2.Value.Year
        Else
            objDateFromTo.Text = "Statement of Date: " & DateTimePicker0.Value.Day & "/" & DateTimePicker0.Value.Month & "/" & DateTimePicker0.Value.Year
        End If
        Dim objTotDisc As TextObject = CType(pReport.ReportDefinition.ReportObjects("txtTotDisc"), TextObject)
        ' The report's txtTotDisc field receives the profit or loss magnitude, and txtTotal
        ' receives total assets, both as already formatted on screen.
        objTotDisc.Text = txtTotalProfit.Text
        Dim objTotal As TextObject = CType(pReport.ReportDefinition.ReportObjects("txtTotal"), TextObject)
        objTotal.Text = txtTotalAssets.Text
        Dim objCurrSymb1 As TextObject = CType(pReport.ReportDefinition.ReportObjects("txtCurrSymb1"), TextObject)
        objCurrSymb1.Text = cboCurr.Text
        Dim objCurrSymb2 As TextObject = CType(pReport.ReportDefinition.ReportObjects("txtCurrSymb2"), TextObject)
        objCurrSymb2.Text = cboCurr.Text
        ' Points the first data connection at pServerName and pDatabaseName with integrated
        ' security, then gives the settlement subreport DTSett and the main report DTDetails.
        pReport.DataSourceConnections(0).SetConnection(pServerName, pDatabaseName, True)
        pReport.Subreports("CrListCollPaySettl.rpt").SetDataSource(DTSett)
        FillReportData(pReport, DTDetails, pDTConfig.Rows(0)("LaserPrinter"), 0, 0, True, True, False, DV.Sort.ToString())
    End Sub

    ''' <summary>
    ''' In search mode, moves the current cell to the first row whose Name starts with the typed
    ''' text, ignoring case, and falls back to row 0 when nothing matches. In filter mode, it
    ''' narrows DV and recomputes the totals. Errors are caught and ignored, including a Name cell
    ''' that is null.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Try
            If DTDetails.Rows.Count <> 0 Then
                If RbtnSearch.Checked = True Then
                    Dim rowIndex = 0
                    For i As Integer = 0 To grd.RowCount - 1
                        If grd.Rows(i).Cells("Name").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                            rowIndex = i
                            Exit For
                        End If
                    Next
                    grd.Focus()
                    grd.CurrentCell = grd.Rows(rowIndex).Cells("Name")
                ElseIf rBtnFilter.Checked = True Then
                    Try
                        ' Single quotes are doubled so a name such as O'Brien stays a valid filter
                        ' literal.
                        DV.RowFilter = "Name LIKE '" & txtSearch.Text.Replace("'", "''") & "%' "
                    Catch ex As Exception

                    End Try
                    CalculateTotals(grd)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Also handles txtSearch.TextChanged, so in filter mode each keystroke sets the filter here as
    ''' well as in txtSearch_TextChanged. Switching to search mode resets the filter to "Name LIKE
    ''' '%'", which shows every row with a non-null Name.
    ''' </summary>
    Private Sub rBtnFilter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged, rBtnFilter.CheckedChanged, RbtnSearch.CheckedChanged
        If RbtnSearch.Checked = True Then
            Try
                DV.RowFilter = "Name LIKE '%' "
            Catch ex As Exception
            End Try
        ElseIf rBtnFilter.Checked = True Then
            Try
                DV.RowFilter = "Name LIKE '" & txtSearch.Text.Replace("'", "''") & "%' "
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A key typed in the grid is moved to the search box. Appending the character fires
    ''' TextChanged, which runs the search or filter. Backspace is sent with SendKeys to the
    ''' now-focused box rather than by editing Text, and the caret is kept at the end before and
    ''' after.
    ''' </summary>
    Private Sub grdListCollect_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
            System.Windows.Forms.SendKeys.Send("{BACKSPACE}")
        Else
            txtSearch.Text = txtSearch.Text & e.KeyChar
        End If
        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub

#End Region

End Class

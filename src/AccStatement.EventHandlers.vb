Imports CrystalDecisions.CrystalReports.Engine
Imports MultiLibrary.AlvetraClass

Partial Public Class AccStatement
    Inherits System.Windows.Forms.Form

    Private Sub AccStatement_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' TrialBalance and Journal set the account (and the period, with pChangeDate False) on the
    ''' new default instance and pFormName "AccStatement" before showing it: the statement is then
    ''' shown at once.
    ''' </summary>
    Private Sub AccStatement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The status-strip item is added on load and taken off again in btnClose_Click.
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MStatementofAccount})
        MainMenu.MStatementofAccount.ForeColor = Color.Blue
        ' The cursor calls bracket the whole load, True here and False once loading is done.
        setMyCursor(Me, True)
        FillCboCurrency(cboCurr, False)
        ' With pChangeDate False, the period and currency a caller set before showing the form are
        ' kept. Otherwise the range becomes the current calendar month, so in February 2024 it
        ' runs from 1 to 29 February, and the year box is set to the current year.
        If pChangeDate Then
            DateTimePicker1.Value = Convert.ToDateTime("" & Now.Year & "," & Now.Month & "," & 1)
            DateTimePicker2.Value = Convert.ToDateTime("" & Now.Year & "," & Now.Month & "," & Date.DaysInMonth(Now.Year, Now.Month))
            nupYear.Value = Now.Year
            ' The default currency comes from the first row of the configuration table.
            cboCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
        End If
        ' The format shows two to six decimals, so a rate of 3.5 shows as 3.50 and 1234.1234567
        ' shows as 1,234.123457.
        txtRate.Text = SelectLastRate(cboCurr.SelectedValue).ToString("#,##0.00####")
        FillCboCurrency(cboCurrency, False)
        ' PerformClick does nothing before the form is shown, so the handler is called.
        If pFormName = "AccStatement" Then btnView_Click(btnView, EventArgs.Empty)
        ' Clearing pFormName means a later load views at once only if a caller sets the name
        ' again.
        pFormName = ""
        setMyCursor(Me, False)
        ' Until this flag is set, cboCurr_SelectedValueChanged skips the rate lookup, so filling
        ' the lists and setting the default currency during load do not trigger it repeatedly.
        FormFinishLoad = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MStatementofAccount)
        Me.Close()
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        ' Comparison mode ignores the chosen account and binds its own rows into the same grid;
        ' the cursor is not changed for it.
        If ckCompaireAccounts.Checked Then
            FillCompaireAccounts()
        Else
            ' With no account map yet, the picker is opened first. FillAccData returns on an empty
            ' map, so if nothing is picked the grid keeps its old rows.
            If txtAccMap.TextLength = 0 Then SelectAccountList(txtAccId.Text, lblAccountName.Text, txtAccMap.Text)
            setMyCursor(Me, True)
            FillAccData()
            setMyCursor(Me, False)
        End If
        ' The count is of grid rows, so an opening-balance row is counted too.
        lblAccountsCount.Text = "Count: " & grd.RowCount.ToString("n0")
    End Sub

    Private Sub lblAccountName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAccountName.Click
        SelectAccountList(txtAccId.Text, lblAccountName.Text, txtAccMap.Text)
    End Sub

    ''' <summary>
    ''' Opens the journal voucher of the line; the old-balance and month rows have none.
    ''' </summary>
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' Only the statement layout has a JnvNo column; the comparison and profit-and-loss layouts
        ' lack it.
        If grd.RowCount = 0 OrElse Not grd.Columns.Contains("JnvNo") Then Exit Sub
        If grd.CurrentRow.Cells("JnvNo").Value = 0 Then Exit Sub
        With Journal
            .MdiParent = MainMenu
            .Show()
            ' Journal is the default form instance, so an already open journal form is reused and
            ' moved to this voucher. JnvRef is passed as text.
            .FindJournal(grd.CurrentRow.Cells("JnvNo").Value, grd.CurrentRow.Cells("JnvYear").Value, grd.CurrentRow.Cells("JnvRef").Value.ToString)
            .Select()
        End With
    End Sub

    Private Sub grd_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles grd.DataBindingComplete
        ' Rebinding and sorting rebuild the rows and lose their styles, so the colours are applied
        ' again after each.
        FillColors()
    End Sub

    Private Sub grd_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Sorted
        FillColors()
    End Sub

    ''' <summary>
    ''' Credit lines (no debit) red, the others blue, as FillAccData colours them; sorting loses it.
    ''' </summary>
    Private Sub FillColors()
        ' Only the statement layout has a Debit column, so the other layouts keep the colours
        ' their own routines set.
        If Not grd.Columns.Contains("Debit") Then Exit Sub
        For i As Integer = 0 To grd.RowCount - 1
            If grd.Rows(i).Cells("Debit").Value = 0 Then
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Red
            Else
                grd.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
            End If
        Next
    End Sub

    Private Sub rBtnAllDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnFromDates.CheckedChanged, rBtnAllDates.CheckedChanged, rbtnYear.CheckedChanged
        ' The date pickers and month buttons apply only to a date range, and the year box only to
        ' the year choice.
        DateTimePicker1.Enabled = rBtnFromDates.Checked
        DateTimePicker2.Enabled = rBtnFromDates.Checked
        btnNextMonth.Enabled = rBtnFromDates.Checked
        btnPreviousMonth.Enabled = rBtnFromDates.Checked
        nupYear.Enabled = rbtnYear.Checked
        ' The opening balance is the one before the From date.
        ckBxWithOldBalance.Visible = rBtnFromDates.Checked
        ' Unchecking the box as it hides keeps FillAccData from adding an opening row to an
        ' all-dates or year view.
        If Not rBtnFromDates.Checked Then ckBxWithOldBalance.Checked = False
    End Sub

    Private Sub rBtnCurrency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnCurrency.CheckedChanged
        cboCurrency.Enabled = rBtnCurrency.Checked
    End Sub

    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        ' After load, each currency change refreshes the shown rate with the same format as on
        ' load.
        If FormFinishLoad Then txtRate.Text = SelectLastRate(cboCurr.SelectedValue).ToString("#,##0.00####")
    End Sub

    Private Sub btnPreviousMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousMonth.Click
        ' The From date moves back one month and the period snaps to that whole month. From 15
        ' March 2024 it becomes 1 to 29 February. DateAdd clamps the day, so 31 March first gives
        ' 29 February.
        Dim DT1 As Date = DateAdd(DateInterval.Month, -1, DateTimePicker1.Value)
        DateTimePicker1.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & 1)
        DateTimePicker2.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & Date.DaysInMonth(DT1.Year, DT1.Month))
    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        ' The same month snapping as btnPreviousMonth_Click, one month forward: 31 January 2024
        ' gives 29 February, so the period becomes 1 to 29 February.
        Dim DT1 As Date = DateAdd(DateInterval.Month, 1, DateTimePicker1.Value)
        DateTimePicker1.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & 1)
        DateTimePicker2.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & Date.DaysInMonth(DT1.Year, DT1.Month))
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportDatagridToExcel(grd)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' A report file in the Rep folder beside the program takes precedence over the built-in
        ' CrAccStat report.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrAccStat.rpt") Then
            pReport = New ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrAccStat.rpt")
        Else
            pReport = New CrAccStat
        End If
        ' Whichever report is loaded, it must contain text objects with each of these names.
        Dim pTextObject As TextObject = pReport.ReportDefinition.ReportObjects("DateFromTo")
        If rBtnAllDates.Checked Then
            pTextObject.Text = "All Dates"
        ElseIf rbtnYear.Checked Then
            pTextObject.Text = "Year " & nupYear.Value
        Else
            ' Day and month are not zero-padded, so 5 March 2024 prints as 5/3/2024.
            pTextObject.Text = "Statement From " & DateTimePicker1.Value.Day & "/" & DateTimePicker1.Value.Month & "/" & DateTimePicker1.Value.Year _
                            & " To " & DateTimePicker2.Value.Day & "/" & DateTimePicker2.Value.Month & "/" & DateTimePicker2.Value.Year
        End If
        pTextObject = pReport.ReportDefinition.ReportObjects("AccName")
        pTextObject.Text = lblAccountName.Text
        pTextObject = pReport.ReportDefinition.ReportObjects("TotDebit")
        pTextObject.Text = lblTotalDebit.Text
        pTextObject = pReport.ReportDefinition.ReportObjects("TotCredit")
        pTextObject.Text = lblTotalCredit.Text
        pTextObject = pReport.ReportDefinition.ReportObjects("TotBalance")
        pTextObject.Text = lblTotalBalance.Text
        ' DTAcc is passed together with the current sort of DVAcc, the view the grid is bound to.
        FillReportData(pReport, DTAcc, pDTConfig.Rows(0)("LaserPrinter"), 0, "0", True, True, False, DVAcc.Sort.ToString)
        If grd.Columns.Contains("Logo") Then grd.Columns("Logo").Visible = False
    End Sub

    Private Sub btnGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraph.Click
        ' DTProfitLoss stays Nothing until FillProfitAndLoss runs. After a run without month
        ' division it exists but has no rows.
        If DTProfitLoss Is Nothing Then Exit Sub
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrProfitLossGraph.rpt") Then
            pReport = New ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrProfitLossGraph.rpt")
        Else
            pReport = New CrProfitLossGraph
        End If
        FillReportData(pReport, DTProfitLoss, pDTConfig.Rows(0)("LaserPrinter"), 0, "0", True, True, False, "")
    End Sub

    ''' <summary>
    ''' Shows the list of chosen accounts that FillProfitAndLoss reports on while it is visible.
    ''' </summary>
    Private Sub btnAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccounts.Click
        ' The account table gets its columns and its binding only on the first click; later clicks
        ' only toggle visibility.
        If dtGrdAccounts.Columns.Count = 0 Then
            dtGrdAccounts.Columns.Add("AccId", GetType(Integer))
            dtGrdAccounts.Columns.Add("AccName", GetType(String))
            grdAccouts.DataSource = dtGrdAccounts
        End If
        ' FillProfitAndLoss reads this visibility to restrict the listed accounts, and hides the
        ' grid once it has used it.
        grdAccouts.Visible = Not grdAccouts.Visible
        btnAddAccount.Visible = grdAccouts.Visible
    End Sub

    Private Sub btnAddAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAccount.Click
        Dim pAccId As String = ""
        Dim pAccName As String = ""
        SelectAccountList(pAccId, pAccName, "")
        ' An empty id means the picker returned no account, so no row is added.
        If pAccId <> "" Then dtGrdAccounts.Rows.Add(pAccId, pAccName)
    End Sub

    Private Sub grdAccouts_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdAccouts.CellDoubleClick
        If grdAccouts.CurrentRow IsNot Nothing Then RemoveRowInGrd(grdAccouts.CurrentRow)
        ' The removal is committed at once, so the table keeps no rows marked as deleted.
        dtGrdAccounts.AcceptChanges()
    End Sub

    Private Sub txtStockAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStockAmount.Leave
        Try
            ' Text that does not convert becomes 0.00, and 1234.5 becomes 1,234.50.
            txtStockAmount.Text = CDec(txtStockAmount.Text).ToString("n2")
        Catch ex As Exception
            txtStockAmount.Text = "0.00"
        End Try
    End Sub

    Private Sub rbtnSummary_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnDetails.CheckedChanged, rbtnNumberOfDigits.CheckedChanged, rbtnSummary.CheckedChanged
        ' The digit count applies only to the number-of-digits option.
        nupAccDigitNo.Enabled = rbtnNumberOfDigits.Checked
    End Sub

    Private Sub txtFromAcc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromAcc.Leave
        Try
            ' Text that does not convert resets to 0. CInt rounds halves to even, so 12.5 gives 12
            ' and 13.5 gives 14.
            txtFromAcc.Text = CInt(txtFromAcc.Text)
        Catch ex As Exception
            txtFromAcc.Text = "0"
        End Try
    End Sub

    Private Sub txtToAcc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToAcc.Leave
        Try
            ' Same conversion as txtFromAcc_Leave, for the upper end of the range.
            txtToAcc.Text = CInt(txtToAcc.Text)
        Catch ex As Exception
            txtToAcc.Text = "0"
        End Try
    End Sub

    Private Sub ckAccFromTo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAccFromTo.CheckedChanged
        ' Both range boxes are enabled only while the account range option is checked.
        txtFromAcc.Enabled = ckAccFromTo.Checked
        txtToAcc.Enabled = ckAccFromTo.Checked
    End Sub

End Class

Imports MultiLibrary.AlvetraClass

Partial Public Class ProfitLoss
    Inherits System.Windows.Forms.Form

    Private Sub ProfitLoss_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' Sets up the form and then sets FormFinishLoad last, so the currency changes made while
    ''' loading do not trigger extra rate lookups in cboCurr_SelectedValueChanged. The rate is
    ''' instead looked up once, directly, after the currency is chosen.
    ''' </summary>
    Private Sub ProfitLoss_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MProfitLoss})
        MainMenu.MProfitLoss.ForeColor = Color.Blue
        setMyCursor(Me, True)
        FillCboCurrency(cboCurr, False)
        ' When pChangeDate is False, the dates, year and currency already on the form are kept.
        If pChangeDate Then
            DateTimePicker1.Value = Convert.ToDateTime("" & Now.Year & "," & Now.Month & "," & 1)
            ' The end date is the last day of the current month, so in a leap-year February the
            ' range runs from the 1st to the 29th.
            DateTimePicker2.Value = Convert.ToDateTime("" & Now.Year & "," & Now.Month & "," & Date.DaysInMonth(Now.Year, Now.Month))
            nupYear.Value = Now.Year
            ' The default currency comes from the first row of pDTConfig, so that table must hold
            ' at least one row.
            cboCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
        End If
        ' The format shows two to six decimals, so 3.75 appears as "3.75" and 1234.5678 as
        ' "1,234.5678".
        txtRate.Text = SelectLastRate(cboCurr.SelectedValue).ToString("#,##0.00####")
        FillCboCurrency(cboCurrency, False)
        btnGraph.Visible = True
        setMyCursor(Me, False)
        FormFinishLoad = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Removes the status-strip item that Load added, so a reopened form does not leave a
        ' second copy behind.
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MProfitLoss)
        Me.Close()
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        FillProfitAndLoss()
        ' The count is read only after FillProfitAndLoss has refilled the grid.
        lblAccountsCount.Text = "Count: " & grd.RowCount.ToString("n0")
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportDatagridToExcel(grd)
    End Sub

    ''' <summary>
    ''' Clicking the account name label opens the same account list as the button.
    ''' </summary>
    Private Sub btnAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccounts.Click, lblAccountName.Click
        SelectAccountList(txtAccId.Text, lblAccountName.Text, txtAccMap.Text)
    End Sub

    ''' <summary>
    ''' Opens the statement of the account of the line, as the trial balance does.
    ''' </summary>
    Private Sub grd_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellDoubleClick
        ' Rows whose SubAccMap is empty have no account to open, so the double click is ignored
        ' for them.
        If grd.RowCount = 0 OrElse grd.CurrentRow.Cells("SubAccMap").Value.ToString = "" Then Exit Sub
        ' The default AccStatement instance is closed first, so the settings below go to a freshly
        ' shown form rather than one still showing an earlier account.
        AccStatement.Close()
        pFormName = "AccStatement"
        AccStatement.lblAccountName.Text = grd.CurrentRow.Cells("Name").Value.ToString.Trim
        AccStatement.txtAccMap.Text = grd.CurrentRow.Cells("SubAccMap").Value
        If rBtnFromDates.Checked Then
            AccStatement.rBtnFromDates.Checked = True
            AccStatement.DateTimePicker1.Value = DateTimePicker1.Value
            AccStatement.DateTimePicker2.Value = DateTimePicker2.Value
            AccStatement.pChangeDate = False
        ElseIf rbtnYear.Checked Then
            AccStatement.rbtnYear.Checked = True
            AccStatement.nupYear.Value = nupYear.Value
            AccStatement.pChangeDate = False
        End If
        AccStatement.MdiParent = MainMenu
        AccStatement.Show()
    End Sub

    ''' <summary>
    ''' Binding recreates the rows and their styles, so the colours are applied again here, as they
    ''' are after a sort.
    ''' </summary>
    Private Sub grd_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles grd.DataBindingComplete
        FillColors()
    End Sub

    Private Sub grd_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.Sorted
        FillColors()
    End Sub

    ''' <summary>
    ''' The colours FillProfitAndLoss gives, which a sort loses: the total line blue, sub-accounts
    ''' green, negative totals red and the others blue.
    ''' </summary>
    Private Sub FillColors()
        ' A grid bound to a table without IsSubAcc, such as the ledger layout from FillAccData, is
        ' left uncoloured.
        If Not grd.Columns.Contains("IsSubAcc") Then Exit Sub
        For i As Integer = 0 To grd.RowCount - 1
            If grd.Rows(i).Cells("Type").Value.ToString = "Total" Then
                grd.Rows(i).Cells("Type").Style.ForeColor = Color.Blue
                grd.Rows(i).Cells("Name").Style.ForeColor = Color.Blue
            Else
                ' The value is compared as text, so a Boolean True matches.
                If grd.Rows(i).Cells("IsSubAcc").Value.ToString = "True" Then grd.Rows(i).Cells("Name").Style.ForeColor = Color.Green
                ' A Total of -50 shows red, while zero or positive totals show blue.
                If grd.Rows(i).Cells("Total").Value < 0 Then
                    grd.Rows(i).Cells("Total").Style.ForeColor = Color.Red
                Else
                    grd.Rows(i).Cells("Total").Style.ForeColor = Color.Blue
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' One handler serves all three date options: the pickers and month buttons work only in
    ''' date-range mode, the year box only in year mode, and everything is disabled for all dates.
    ''' </summary>
    Private Sub rBtnAllDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnFromDates.CheckedChanged, rBtnAllDates.CheckedChanged, rbtnYear.CheckedChanged
        DateTimePicker1.Enabled = rBtnFromDates.Checked
        DateTimePicker2.Enabled = rBtnFromDates.Checked
        btnNextMonth.Enabled = rBtnFromDates.Checked
        btnPreviousMonth.Enabled = rBtnFromDates.Checked
        nupYear.Enabled = rbtnYear.Checked
    End Sub

    Private Sub rBtnCurrency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnCurrency.CheckedChanged
        cboCurrency.Enabled = rBtnCurrency.Checked
    End Sub

    Private Sub cboCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurr.SelectedValueChanged
        If FormFinishLoad Then txtRate.Text = SelectLastRate(cboCurr.SelectedValue).ToString("#,##0.00####")
    End Sub

    Private Sub btnPreviousMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousMonth.Click
        ' The step starts from DateTimePicker1, and the result is always a whole calendar month;
        ' for example, from 15 March it gives 1 February to 28 or 29 February.
        Dim DT1 As Date = DateAdd(DateInterval.Month, -1, DateTimePicker1.Value)
        DateTimePicker1.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & 1)
        DateTimePicker2.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & Date.DaysInMonth(DT1.Year, DT1.Month))
    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        ' DateAdd clamps the day, so from 31 January it lands in February, and the range becomes 1
        ' February to February's last day.
        Dim DT1 As Date = DateAdd(DateInterval.Month, 1, DateTimePicker1.Value)
        DateTimePicker1.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & 1)
        DateTimePicker2.Value = Convert.ToDateTime("" & DT1.Year & "," & DT1.Month & "," & Date.DaysInMonth(DT1.Year, DT1.Month))
    End Sub

End Class

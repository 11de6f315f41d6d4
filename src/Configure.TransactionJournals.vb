' Regenerates accounting journal entries for every kind of transaction dated within the range set
' by DateTimePicker1 and DateTimePicker2, and holds a few small button handlers.
' SaveAllTrsAsJournal runs only if CreateAllThirdParty succeeds. For each checked category it
' reads document keys from the database in year-then-number order and hands each key to that
' category's SaveInvAsJournal, updating lblSaveAllJournal as it goes. btnStopSaveAllJournal.Tag is
' the shared stop flag: processing needs it to be 0 on entry, and the stop button sets it to 1.
' Application.DoEvents inside each loop is what lets that click be handled mid-run.
Imports MultiLibrary.AlvetraClass

Partial Public Class Configure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Categories run in a fixed order: purchases, returns, payments, expenses, sales, receipts,
    ''' then bank. The method reads Tag but never sets it back to 0, so after one stop it stays at 1
    ''' until something else resets it.
    ''' </summary>
    Private Sub SaveAllTrsAsJournal()
        ' On failure the method returns at once, so no category is processed and no "Done" message
        ' appears.
        If CreateAllThirdParty() = False Then
            Exit Sub
        End If

        ' Every category block also checks Tag. A stop requested during one category therefore
        ' skips all the categories after it.
        If ckPurchasesJV.Checked = True And btnStopSaveAllJournal.Tag = 0 Then
            Dim SqlDvPurchases As New SqlClient.SqlDataAdapter
            Dim DtPurchases As New DataTable
            With SqlDvPurchases
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' Style 112 gives yyyymmdd, so the cast drops the time of day. A ComDate at
                    ' 17:30 on the end day becomes midnight of that day and still meets the <=
                    ' @Date2 test, which makes both ends of the range whole days.
                    .CommandText = "SELECT ComNo, ComYear FROM ComTitle " & _
                    "WHERE (CAST(CONVERT(char(8), ComDate, 112) AS DateTime) >= @Date1 " & _
                    "   AND  CAST(CONVERT(char(8), ComDate, 112) AS DateTime) <= @Date2) " & _
                    "ORDER BY ComYear, ComNo "
                    ' .Date removes the time from the pickers so both sides compare at midnight.
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
                ' If Fill raises a SqlException, the message is shown and the table stays empty.
                ' The loop then does nothing and the category adds no entries.
                Try
                    .Fill(DtPurchases)
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
            End With
            ' With zero rows the loop body never runs, so the percentage division by Rows.Count is
            ' never reached.
            For I = 0 To DtPurchases.Rows.Count - 1
                ' Keys are passed in the query's order. The same False flag is passed in every
                ' category's save call.
                Purchase.SaveInvAsJournal(DtPurchases.Rows(I).Item("ComNo"), DtPurchases.Rows(I).Item("ComYear"), False)
                ' Percent done is (I+1)*100/Count, rounded by CInt to the nearest even number on
                ' ties. For 3 rows it shows 33, 67, then 100.
                lblSaveAllJournal.Text = "Purchase 1/7 - " & CInt((I + 1) * 100 / DtPurchases.Rows.Count) & "/100"
                ' Lets the label repaint and lets the stop button's click handler run while this
                ' loop still holds the UI thread.
                Application.DoEvents()
                ' Checked after the save, so the current document is always finished before the
                ' loop stops.
                If btnStopSaveAllJournal.Tag = 1 Then
                    Exit For
                End If
            Next
        End If

        ' Returns follow the same pattern as purchases, using the RetTitle numbers and dates.
        If ckReturnsJV.Checked = True And btnStopSaveAllJournal.Tag = 0 Then
            Dim SqlDvReturns As New SqlClient.SqlDataAdapter
            Dim DtReturns As New DataTable
            With SqlDvReturns
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT RetNo, RetYear FROM RetTitle " & _
                    "WHERE (CAST(CONVERT(char(8), RetDate, 112) AS DateTime) >= @Date1 " & _
                    "   AND  CAST(CONVERT(char(8), RetDate, 112) AS DateTime) <= @Date2) " & _
                    "ORDER BY RetYear, RetNo "
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
                Try
                    .Fill(DtReturns)
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
            End With
            For I = 0 To DtReturns.Rows.Count - 1
                Returns.SaveInvAsJournal(DtReturns.Rows(I).Item("RetNo"), DtReturns.Rows(I).Item("RetYear"), False)
                lblSaveAllJournal.Text = "Return 2/7 - " & CInt((I + 1) * 100 / DtReturns.Rows.Count) & "/100"
                Application.DoEvents()
                If btnStopSaveAllJournal.Tag = 1 Then
                    Exit For
                End If
            Next
        End If

        ' Payments follow the same pattern, using the PayTitle numbers and dates.
        If ckPaymentsJV.Checked = True And btnStopSaveAllJournal.Tag = 0 Then
            Dim SqlDvPayments As New SqlClient.SqlDataAdapter
            Dim DtPayments As New DataTable
            With SqlDvPayments
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT PayNo, PayYear FROM PayTitle " & _
                    "WHERE (CAST(CONVERT(char(8), PayDate, 112) AS DateTime) >= @Date1 " & _
                    "   AND  CAST(CONVERT(char(8), PayDate, 112) AS DateTime) <= @Date2) " & _
                    "ORDER BY PayYear, PayNo "
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
                Try
                    .Fill(DtPayments)
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
            End With
            For I = 0 To DtPayments.Rows.Count - 1
                Payments.SaveInvAsJournal(DtPayments.Rows(I).Item("PayNo"), DtPayments.Rows(I).Item("PayYear"), False)
                lblSaveAllJournal.Text = "Payment 3/7 - " & CInt((I + 1) * 100 / DtPayments.Rows.Count) & "/100"
                Application.DoEvents()
                If btnStopSaveAllJournal.Tag = 1 Then
                    Exit For
                End If
            Next
        End If


        If ckExpensesJv.Checked = True And btnStopSaveAllJournal.Tag = 0 Then
            Dim SqlDvExpenses As New SqlClient.SqlDataAdapter
            Dim DtExpenses As New DataTable
            With SqlDvExpenses
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' Expenses also select CategNo because their save call takes it as a third key
                    ' value.
                    .CommandText = "SELECT ExpNo, ExpYear, CategNo FROM ExpTitle " & _
                    "WHERE (CAST(CONVERT(char(8), ExpDate, 112) AS DateTime) >= @Date1 " & _
                    "   AND  CAST(CONVERT(char(8), ExpDate, 112) AS DateTime) <= @Date2) " & _
                    "ORDER BY ExpYear, ExpNo "
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
                Try
                    .Fill(DtExpenses)
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
            End With
            For I = 0 To DtExpenses.Rows.Count - 1
                ' CategNo is passed straight from the row, alongside the number and year.
                Expenses.SaveInvAsJournal(DtExpenses.Rows(I).Item("ExpNo"), DtExpenses.Rows(I).Item("ExpYear"), DtExpenses.Rows(I).Item("CategNo"), False)
                lblSaveAllJournal.Text = "Expenses 4/7 - " & CInt((I + 1) * 100 / DtExpenses.Rows.Count) & "/100"
                Application.DoEvents()
                If btnStopSaveAllJournal.Tag = 1 Then
                    Exit For
                End If
            Next
        End If

        ' Sales are handed off as a whole date range, so this code shows no per-row progress and
        ' cannot stop them partway. The labels leave step 5/7 to them.
        If ckSalesJV.Checked = True And btnStopSaveAllJournal.Tag = 0 Then
            Sale.SaveAllSalesAsJournal(DateTimePicker1.Value.Date, DateTimePicker2.Value.Date)
        End If

        If ckReceiptsJV.Checked = True And btnStopSaveAllJournal.Tag = 0 Then
            ' Receipts follow the same pattern, using the RecTitle numbers and dates.
            Dim SqlDvReceipts As New SqlClient.SqlDataAdapter
            Dim DtReceipts As New DataTable
            With SqlDvReceipts
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT RecNo, RecYear FROM RecTitle " & _
                    "WHERE (CAST(CONVERT(char(8), RecDate, 112) AS DateTime) >= @Date1 " & _
                    "   AND  CAST(CONVERT(char(8), RecDate, 112) AS DateTime) <= @Date2) " & _
                    "ORDER BY RecYear, RecNo "
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
                Try
                    .Fill(DtReceipts)
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
            End With
            For I = 0 To DtReceipts.Rows.Count - 1
                Receipts.SaveInvAsJournal(DtReceipts.Rows(I).Item("RecNo"), DtReceipts.Rows(I).Item("RecYear"), False)
                lblSaveAllJournal.Text = "Receipt 6/7 - " & CInt((I + 1) * 100 / DtReceipts.Rows.Count) & "/100"
                Application.DoEvents()
                If btnStopSaveAllJournal.Tag = 1 Then
                    Exit For
                End If
            Next
        End If

        If ckBanksJv.Checked = True And btnStopSaveAllJournal.Tag = 0 Then
            Dim SqlDvBanks As New SqlClient.SqlDataAdapter
            Dim DtBanks As New DataTable
            With SqlDvBanks
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    ' Rows with a null or zero TrsNo or TrsYear are left out, and dates are taken
                    ' from CheckDateSent. DISTINCT covers all seven columns, but only TrsNo and
                    ' TrsYear are used. A transaction whose check rows differ in any other column
                    ' therefore appears more than once and is saved again.
                    .CommandText = "SELECT DISTINCT TrsNo, TrsYear, TrsRef, CheckDateSent, CheckDateValue, BankNo, AccNo FROM Checks " & _
                    "WHERE COALESCE(TrsNo,0) <> 0 AND COALESCE(TrsYear,0) <> 0 " & _
                    "  AND (CAST(CONVERT(char(8), CheckDateSent, 112) AS DateTime) >= @Date1 " & _
                    "   AND  CAST(CONVERT(char(8), CheckDateSent, 112) AS DateTime) <= @Date2) " & _
                    "ORDER BY TrsYear, TrsNo "
                    .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
                End With
                Try
                    .Fill(DtBanks)
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
            End With
            For I = 0 To DtBanks.Rows.Count - 1
                ' Only the transaction number and year are passed. The other selected columns take
                ' no part in the save.
                BankInOut.SaveInvAsJournal(DtBanks.Rows(I).Item("TrsNo"), DtBanks.Rows(I).Item("TrsYear"), False)
                lblSaveAllJournal.Text = "Bank 7/7 - " & CInt((I + 1) * 100 / DtBanks.Rows.Count) & "/100"
                Application.DoEvents()
                If btnStopSaveAllJournal.Tag = 1 Then
                    Exit For
                End If
            Next
        End If

        ' Shown whether the run finished or was stopped, and even when no category was checked.
        MsgBox("Done")
    End Sub

    Private Sub btnCopyConfigure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyConfigure.Click
        ' Passes the station name currently in the combo box, with True as the second argument.
        Form1.CopyPcConfiguration(cboStations.Text, True)
    End Sub
    Private Sub btnStopSaveAllJournal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopSaveAllJournal.Click
        ' Only raises the flag. Each loop reads it after its next DoEvents and exits.
        btnStopSaveAllJournal.Tag = 1
    End Sub

    Private Sub btnSystemLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSystemLogs.Click
        ' Select after Show brings the logs form forward and gives it focus, even if it was
        ' already open.
        Logs.Show()
        Logs.Select()
    End Sub

    Private Sub btnSetSalesProfitDisc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSalesProfitDisc.Click
        ' Opens modally, owned by this form. Disposing the default instance afterwards means the
        ' next open creates a fresh form instead of reusing this one.
        SalesProfitDisc.ShowDialog(Me)
        SalesProfitDisc.Dispose()
    End Sub
End Class

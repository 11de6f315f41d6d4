Imports System.Data.SqlClient

''' <summary>
''' The statement of one bank account over a period: the bank transactions BankInOut keeps in
''' Checks (rows with a transaction number), by deposit or withdrawal date, in the account's
''' currency. Deposits are debits, withdrawals and returned checks credits; the first row carries
''' the balance of everything before the period, and each row the running balance.
''' </summary>
Public Class BankStat
    ''' <summary>
    ''' Replaced by each View. DTBank lists only banks that have at least one account, because of
    ''' the inner join.
    ''' </summary>
    Dim DT As New DataTable
    Dim DTBank As New DataTable

    Private Sub BankStat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        ' The period starts as 1 January of the current year through today.
        DateTimePicker1.Value = New Date(Now.Year, 1, 1)
        DateTimePicker2.Value = Now
        ' COALESCE keeps a bank without a branch from getting a null label.
        Dim DA As New SqlDataAdapter("SELECT DISTINCT Banks.BankNo, Banks.BankName + ' ' + COALESCE(Banks.Branch, '') AS Bank " & _
                                     "FROM Banks INNER JOIN BankAcc ON Banks.BankNo = BankAcc.BankNo ORDER BY Bank ", objConn)
        Try
            DA.Fill(DTBank)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboBank
            .DataSource = DTBank
            .DisplayMember = "Bank"
            .ValueMember = "BankNo"
        End With
        ' Called here because the event raised during binding is skipped.
        FillAcc()
    End Sub

    Private Sub FillAcc()
        Dim DA As New SqlDataAdapter
        Dim DTAcc As New DataTable
        With DA
            .SelectCommand = New SqlCommand("SELECT a.AccNo, a.AccNumber + ' ' + b.CurrSymb AS AccNumber " & _
                                            "FROM BankAcc a INNER JOIN Currencys b ON a.AccCurrency = b.CurrNo WHERE a.BankNo = @BankNo ", objConn)
            ' A bank value that is not numeric sends 0.
            .SelectCommand.Parameters.AddWithValue("@BankNo", IIf(IsNumeric(cboBank.SelectedValue), cboBank.SelectedValue, 0))
            Try
                .Fill(DTAcc)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        With cboAccount
            .DataSource = DTAcc
            .DisplayMember = "AccNumber"
            .ValueMember = "AccNo"
        End With
    End Sub

    Private Sub cboBank_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBank.SelectedValueChanged
        ' Binding raises this with the row itself before the value member is set.
        If IsNumeric(cboBank.SelectedValue) Then FillAcc()
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        ' Nothing runs until an account with a numeric value is chosen.
        If Not IsNumeric(cboAccount.SelectedValue) Then Exit Sub
        ' Shared by both queries, this keeps only rows with a nonzero transaction number and year
        ' for the chosen bank and account.
        Dim strWhere As String = " FROM Checks WHERE COALESCE(TrsNo, 0) <> 0 AND COALESCE(TrsYear, 0) <> 0 AND BankNo = @BankNo AND AccNo = @AccNo "
        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Two result sets come back: totals before @Date1, then the period's rows.
                ' Converting to style 112 and back drops the time, so a row sent at 15:30 on
                ' @Date2 is included. Withdrawals and returns both fall in Credit. Balance is a
                ' 0.00 placeholder.
                .CommandText = "SELECT COALESCE(SUM(CASE WHEN InOut = 'In' THEN TrsAmount ELSE 0 END), 0) AS Debit, " & _
                               "       COALESCE(SUM(CASE WHEN InOut = 'In' THEN 0 ELSE TrsAmount END), 0) AS Credit " & strWhere & _
                               "   AND CAST(CONVERT(char(8), CheckDateSent, 112) AS DateTime) < @Date1; " & _
                               "SELECT (CASE WHEN InOut = 'In' THEN 'Deposit' ELSE CASE WHEN CheckReturn = 1 THEN 'Return' ELSE 'Withdrawal' END END) AS Type, " & _
                               "       CheckNo AS 'Check Nbr', CAST(CONVERT(char(8), CheckDateSent, 112) AS DateTime) AS Date, " & _
                               "       (CASE WHEN InOut = 'In' THEN TrsAmount ELSE 0 END) AS Debit, (CASE WHEN InOut = 'In' THEN 0 ELSE TrsAmount END) AS Credit, " & _
                               "       0.00 AS Balance " & strWhere & _
                               "   AND CAST(CONVERT(char(8), CheckDateSent, 112) AS DateTime) >= @Date1 " & _
                               "   AND CAST(CONVERT(char(8), CheckDateSent, 112) AS DateTime) <= @Date2 " & _
                               "ORDER BY Date, TrsYear, TrsNo, Id "
                .Parameters.AddWithValue("@BankNo", cboBank.SelectedValue)
                .Parameters.AddWithValue("@AccNo", cboAccount.SelectedValue)
                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
            End With
            Dim DS As New DataSet
            Try
                ' The two SELECTs fill Tables(0) and Tables(1).
                .Fill(DS)
            Catch ex As SqlException
                MsgBox(ex.Message)
                ' A failed query leaves the previous statement on screen.
                Exit Sub
            End Try
            DT = DS.Tables(1)
            ' The moves before the period come first, as one opening row on the side of their
            ' balance.
            Dim decOpening As Decimal = DS.Tables(0).Rows(0)("Debit") - DS.Tables(0).Rows(0)("Credit")
            Dim row As DataRow = DT.NewRow
            row("Type") = "Opening Balance"
            row("Date") = DateTimePicker1.Value.Date
            ' A zero opening balance puts 0 on both sides.
            row("Debit") = IIf(decOpening > 0, decOpening, 0)
            row("Credit") = IIf(decOpening < 0, -decOpening, 0)
            DT.Rows.InsertAt(row, 0)
        End With
        ' Receives the table and the three total boxes, after the opening row is in place.
        CalculateBalance(True, DT, txtTotDebit, txtTotCredit, txtTotBalance)
        With grdStatement
            .DataSource = DT
            .Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy"
            For Each strName As String In New String() {"Debit", "Credit", "Balance"}
                .Columns(strName).Width = 120
                .Columns(strName).DefaultCellStyle.Format = "n2"
                .Columns(strName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
        End With
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

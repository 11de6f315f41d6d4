' Builds a check statement screen: it loads banks with accounts into a combo box, loads that
' bank's accounts when the bank changes, and on View runs one parameterised SQL query whose WHERE
' clause is assembled from the checked filter radio buttons. The result table is wrapped in a
' DataView shared with the search box, which narrows the grid by prefix or exact amount without
' querying again. After every query or filter change the visible grid rows are summed into a count
' and total label, and Print is enabled only when at least one row shows.
Imports System.Data.SqlClient
Imports MultiLibrary

Public Class CheckStat

    ''' <summary>
    ''' Each adapter/table pair serves one query: DA/DT the statement, DA1/DT1 the bank list,
    ''' DA2/DT2 the accounts of the chosen bank.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DA1 As New SqlDataAdapter
    Dim DA2 As New SqlDataAdapter
    Dim DT As New DataTable
    Dim DT1 As New DataTable
    Dim DT2 As New DataTable
    ''' <summary>
    ''' Created in FillStatement and filtered by txtSearch_TextChanged, so searching only works on
    ''' the last loaded statement.
    ''' </summary>
    Dim DV As DataView

    Private Sub CheckStat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillBank()
        lbltot.Text = ""
    End Sub

    ''' <summary>
    ''' Appends one AND fragment per checked option; the return filter is always added, so unless
    ''' RBtnReturned is checked only checks with CheckReturn 0 or NULL are listed.
    ''' </summary>
    Private Sub FillStatement()
        Dim Clause As String = ""
        If RbtnRqstDate.Checked Then
            ' Style 112 converts to yyyymmdd text, dropping the time, so a check at 15:30 on the
            ' end date still passes the <= @Date2 test.
            Clause += " AND CAST(CONVERT(char(8), a.CheckDate, 112) AS DateTime) >= @Date1" & _
                      " AND CAST(CONVERT(char(8), a.CheckDate, 112) AS DateTime) <= @Date2 "
        End If
        If RBtnBank.Checked Then
            ' COALESCE prefers the bank and account on the check row itself and falls back to its
            ' matching transaction row.
            Clause += " AND (COALESCE(a.BankNo, b.BankNo) = @BankNo)" & _
                      " AND (COALESCE(a.AccNo, b.AccNo) = @AccNo) "
        End If
        If RBtnNotDeposit.Checked Then
            Clause += " AND (COALESCE(a.CheckDateSent, b.CheckDateSent) IS NULL) "
        End If
        If RBtnAlreadyAcc.Checked Then
            Clause += " AND COALESCE(a.BankNo, b.BankNo) IS NOT NULL" & _
                      " AND COALESCE(a.AccNo, b.AccNo) IS NOT NULL "
        End If
        If RBtnReturned.Checked Then
            Clause += " AND COALESCE(b.CheckReturn,0) = 1 "
        Else
            Clause += " AND COALESCE(b.CheckReturn,0) = 0 "
        End If

        ' Fill appends to existing rows, so clearing keeps earlier results out of the new
        ' statement.
        DT.Clear()

        With DA
            ' A new command each call keeps the parameter collection from gaining duplicate names
            ' on repeated views.
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' vAllChecks takes checks with no transaction, plus transaction rows only for
                ' CheckIds that have no such row, and vAccChecks is joined back on CheckId to
                ' supply transaction values such as the D/W date.
                .CommandText = "WITH vAccChecks AS (SELECT * FROM Checks WHERE CheckId <> 0 AND TrsNo IS NOT NULL AND TrsYear IS NOT NULL) " & _
                               " , vAllChecks AS (SELECT * " & _
                               "                  FROM Checks " & _
                               "                  WHERE CheckId <> 0 AND CheckNo IS NOT NULL AND TrsNo IS NULL AND TrsYear IS NULL " & _
                               "                   UNION ALL" & _
                               "                  SELECT * " & _
                               "                  FROM Checks " & _
                               "                  WHERE CheckId <> 0 " & _
                               "                    AND TrsNo IS NOT NULL " & _
                               "                    AND TrsYear IS NOT NULL" & _
                               "                    AND CheckId NOT IN (SELECT DISTINCT CheckId " & _
                               "                                        FROM Checks " & _
                               "                                        WHERE CheckId <> 0 " & _
                               "                                          AND CheckNo IS NOT NULL " & _
                               "                                          AND TrsNo IS NULL " & _
                               "                                          AND TrsYear IS NULL)) " & _
                               " SELECT DISTINCT (CASE WHEN a.InOut = 'In' THEN 'Received From' ELSE 'Paid To' END) AS Type, a.ToOrder AS Name, a.CheckNo AS 'Check Nbr', " & _
                               "       CAST(CONVERT(char(8), a.CheckDate, 112) AS DateTime) AS 'Check Date', a.Amount AS Amount, c.CurrSymb AS 'Curr', " & _
                               "       CAST(CONVERT(char(8), COALESCE(b.CheckDate, a.CheckDate), 112) AS DateTime) AS 'D/W Date', d.BankName AS 'Bank'" & _
                               " FROM   vAllChecks a LEFT OUTER JOIN vAccChecks b ON a.CheckId = b.CheckId " & _
                               "                    LEFT OUTER JOIN Currencys c ON a.Currency = c.CurrNo " & _
                               "                    LEFT OUTER JOIN Banks d ON COALESCE(a.BankNo, b.BankNo) = d.BankNo 			    	" & _
                               "     LEFT OUTER JOIN BankAcc e ON COALESCE(a.AccNo, b.AccNo) = e.AccNo" & _
                               " WHERE a.CheckId <> 0 AND a.CheckNo IS NOT NULL " & _
                               Clause & _
                               " ORDER BY 'Check Date' "
                ' All four parameters are added whatever options are checked, so any fragment in
                ' Clause can reference them.
                With .Parameters
                    .AddWithValue("@Date1", Me.DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", Me.DateTimePicker2.Value.Date)
                    .AddWithValue("@BankNo", If(cboBank.SelectedItem Is Nothing, DBNull.Value, cboBank.SelectedItem("BankNo")))
                    .AddWithValue("@AccNo", If(cboAccount.SelectedItem Is Nothing, DBNull.Value, cboAccount.SelectedItem("AccNo")))
                End With
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                ' On a query error the table has already been cleared, so the grid still bound to
                ' the old view shows no rows.
                Exit Sub
            End Try
            DV = New DataView(DT)

            With Me.grdStatement
                .DataSource = DV
                ' These column names must match the aliases in the SELECT, or the lookup fails.
                .Columns("Type").Width = 85
                .Columns("Name").Width = 90
                .Columns("Check Nbr").Width = 85
                With .Columns("Check Date")
                    .Width = 90
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                With .Columns("Amount")
                    .Width = 120
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                .Columns("Curr").Width = 45
                With .Columns("D/W Date")
                    .Width = 90
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                .Columns("Bank").Width = 70
            End With
        End With

    End Sub

    ''' <summary>
    ''' Totals are taken from the grid after the fill, so they cover exactly the rows shown.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnView.Click
        FillStatement()
        If grdStatement.RowCount <> 0 Then
            Me.btnPrint.Enabled = True
            Dim amnt As Double = 0
            Dim i As Integer
            For i = 0 To grdStatement.RowCount - 1
                ' Amounts are summed as Double and converted to Decimal only for formatting; rows
                ' 100, 250.5 and 49.5 give "3 Checks    Total: 400.00".
                amnt += Me.grdStatement.Rows(i).Cells("Amount").Value
            Next
            lbltot.Text = grdStatement.RowCount & " Checks    Total: " & CType(amnt, Decimal).ToString("n2")
        Else
            Me.btnPrint.Enabled = False
            lbltot.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Lists only banks that have at least one account, shown as name plus branch.
    ''' </summary>
    Private Sub FillBank()
        DT1.Clear()
        With DA1
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT DISTINCT Banks.BankNo, Banks.BankName + ' ' + Banks.Branch AS Bank " & _
                               "FROM Banks INNER JOIN BankAcc ON Banks.BankNo = BankAcc.BankNo " & _
                               "ORDER BY Bank "
            End With
            Try
                .Fill(DT1)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        ' With no banks the combo keeps no data source and the account list is hidden.
        If DT1.Rows.Count <> 0 Then
            With cboBank
                ' Binding the source selects the first bank, which raises SelectedValueChanged and
                ' loads its accounts.
                .DataSource = DT1
                .ValueMember = "BankNo"
                .DisplayMember = "Bank"
            End With
        Else
            cboAccount.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the account combo with the chosen bank's accounts, each labelled with its number and
    ''' currency symbol.
    ''' </summary>
    Private Sub FillAcc()
        DT2.Clear()
        With DA2
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT a.AccNo, a.AccNumber+' '+b.CurrSymb AS AccNumber " & _
                               "FROM   BankAcc a INNER JOIN Currencys b ON a.AccCurrency = b.CurrNo " & _
                               "WHERE  a.BankNo = @BankNo "
                ' Needs a selected bank row; the SelectedValueChanged handler only calls here once
                ' DT1 has rows.
                .Parameters.AddWithValue("@BankNo", cboBank.SelectedItem("BankNo"))
            End With
            Try
                .Fill(DT2)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
            With cboAccount
                .DataSource = DT2
                .ValueMember = "AccNo"
                .DisplayMember = "AccNumber"
            End With
        End With
    End Sub

    Private Sub cboBank_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBank.SelectedValueChanged
        ' The row check stops FillAcc from reading a bank that is not yet there.
        If DT1.Rows.Count <> 0 Then FillAcc()
    End Sub

    Private Sub RbtnAllDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnAllDate.CheckedChanged
        ' The date pickers are editable only when the all-dates option is off.
        If RbtnAllDate.Checked = False Then
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
        Else
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub RBtnBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtnBank.CheckedChanged
        ' The bank and account controls follow the bank option, because their values are used only
        ' when it is checked.
        If RBtnBank.Checked = False Then
            lblBank.Enabled = False
            lblAccount.Enabled = False
            cboAccount.Enabled = False
            cboBank.Enabled = False
        Else
            lblBank.Enabled = True
            lblAccount.Enabled = True
            cboAccount.Enabled = True
            cboBank.Enabled = True
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Single quotes are doubled first so the text stays inside the quoted RowFilter literal.
        Dim searchText As String = txtSearch.Text.Replace("'", "''")
        Dim likeText As String = EscapeLike(searchText)
        If DT.Rows.Count <> 0 Then
            If RbtnType.Checked Then
                ' The trailing * makes it a prefix match: typing "Re" gives Type LIKE 'Re*', which
                ' keeps "Received From" rows.
                DV.RowFilter = "Type LIKE '" & likeText & "*'"
            ElseIf RBtnName.Checked Then
                DV.RowFilter = "Name LIKE '" & likeText & "*'"
            ElseIf RBtnChkNo.Checked Then
                DV.RowFilter = "[Check Nbr] LIKE '" & likeText & "*'"
            ElseIf RBtnAmount.Checked Then
                Try
                    ' Amount uses equality rather than LIKE, and empty text removes the filter;
                    ' text that cannot be compared as an amount leaves the previous filter in
                    ' place.
                    If searchText = "" Then DV.RowFilter = "" Else DV.RowFilter = "Amount = '" & searchText & "'"
                Catch ex As Exception

                End Try
            ElseIf RBtnCurr.Checked Then
                DV.RowFilter = "Curr LIKE '" & likeText & "*'"
            End If
        End If
        ' Repeats the count and total over the rows the filter leaves visible.
        If grdStatement.RowCount <> 0 Then
            Me.btnPrint.Enabled = True
            Dim amnt As Double = 0
            Dim i As Integer
            For i = 0 To grdStatement.RowCount - 1
                amnt += Me.grdStatement.Rows(i).Cells("Amount").Value
            Next
            lbltot.Text = grdStatement.RowCount & " Checks     Total: " & CType(amnt, Decimal).ToString("n2")
        Else
            Me.btnPrint.Enabled = False
            lbltot.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Wraps each *, %, [ and ] in brackets so RowFilter LIKE reads them literally: "50%" becomes
    ''' "50[%]".
    ''' </summary>
    Private Function EscapeLike(ByVal s As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In s
            If c = "*"c OrElse c = "%"c OrElse c = "["c OrElse c = "]"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

    Private Sub btnViewAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAll.Click
        ' Clearing the text raises TextChanged, which resets the filter to match all rows and
        ' recomputes the total.
        txtSearch.Text = ""
    End Sub

    ''' <summary>
    ''' One handler for all five search-field options: it clears the old search so a pattern meant
    ''' for one column is not applied to another.
    ''' </summary>
    Private Sub RbtnType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnType.CheckedChanged, RBtnName.CheckedChanged, RBtnChkNo.CheckedChanged, RBtnAmount.CheckedChanged, RBtnCurr.CheckedChanged
        txtSearch.Text = ""
        txtSearch.Focus()
    End Sub

End Class

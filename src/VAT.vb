Imports System.Data.SqlClient

''' <summary>
''' The VAT summary of a period: every sale, credit note, purchase, purchase return and expense
''' dated in it, with its total, the part of it that carries VAT, the VAT and the part without VAT,
''' all in the base currency (each document's amounts times its rate); purchase returns count
''' against the purchases. The VAT collected on the sales less the VAT paid on the purchases and
''' expenses is the VAT due.
''' </summary>
Public Class VAT
    ''' <summary>
    ''' The table is replaced on each View and the grid is rebound to it, so it holds only the last
    ''' query's rows.
    ''' </summary>
    Dim DT As New DataTable

    Private Sub VAT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        ' The default period runs from the first of the current month to today.
        DateTimePicker1.Value = New Date(Now.Year, Now.Month, 1)
        DateTimePicker2.Value = Now
    End Sub

    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        ' String.Format puts the date column in place of {0}. CONVERT style 112 keeps only
        ' yyyymmdd, so a document dated 15 March at 14:30 compares as 15 March, and both ends of
        ' the range are inclusive.
        Dim strDate As String = " CAST(CONVERT(char(8), {0}, 112) AS DateTime) >= @Date1 AND CAST(CONVERT(char(8), {0}, 112) AS DateTime) <= @Date2 "
        Dim DA As New SqlDataAdapter
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' UNION ALL takes its column names from the first SELECT, so the later branches
                ' need no aliases, and ORDER BY sorts the whole union. Return rows are multiplied
                ' by -1, while credit notes keep the sign stored in BillTitle. The part without
                ' VAT is Total minus WithVat: BillTotal 1000, WithVat 600 at rate 1 gives 400. An
                ' expense with any VAT counts its whole ExpTotal as carrying VAT: ExpTotal 200
                ' with VAT 22 gives Total 222, 200 with VAT and 0 without.
                .CommandText = "SELECT 'Sale' AS Type, BillNo AS No, BillDate AS Date, BillTotalTtc * BillLowRate AS Total, " & _
                               "       BillTotalWithVat * BillLowRate AS 'Total with Vat', BillTotalVat * BillLowRate AS 'Total Vat', " & _
                               "       (BillTotal - BillTotalWithVat) * BillLowRate AS 'Total without Vat' " & _
                               "FROM BillTitle WHERE COALESCE(IsReturn, 0) = 0 AND " & String.Format(strDate, "BillDate") & _
                               "UNION ALL " & _
                               "SELECT 'Credit Note', BillNo, BillDate, BillTotalTtc * BillLowRate, BillTotalWithVat * BillLowRate, BillTotalVat * BillLowRate, " & _
                               "       (BillTotal - BillTotalWithVat) * BillLowRate " & _
                               "FROM BillTitle WHERE IsReturn = 1 AND " & String.Format(strDate, "BillDate") & _
                               "UNION ALL " & _
                               "SELECT 'Purchase', ComNo, ComDate, ComTotalTtc * ComLowRate, ComTotalWithVat * ComLowRate, ComTotalVat * ComLowRate, " & _
                               "       (ComTotal - ComTotalWithVat) * ComLowRate " & _
                               "FROM ComTitle WHERE " & String.Format(strDate, "ComDate") & _
                               "UNION ALL " & _
                               "SELECT 'Return', RetNo, RetDate, RetTotalTtc * RetLowRate * -1, RetTotalWithVat * RetLowRate * -1, RetTotalVat * RetLowRate * -1, " & _
                               "       (RetTotal - RetTotalWithVat) * RetLowRate * -1 " & _
                               "FROM RetTitle WHERE " & String.Format(strDate, "RetDate") & _
                               "UNION ALL " & _
                               "SELECT 'Expense', ExpNo, ExpDate, (ExpTotal + ExpTotalVat) * ExpLowRate, (CASE WHEN ExpTotalVat <> 0 THEN ExpTotal ELSE 0 END) * ExpLowRate, " & _
                               "       ExpTotalVat * ExpLowRate, (CASE WHEN ExpTotalVat = 0 THEN ExpTotal ELSE 0 END) * ExpLowRate " & _
                               "FROM ExpTitle WHERE " & String.Format(strDate, "ExpDate") & _
                               "ORDER BY Date "
                ' .Date drops the pickers' time of day, so the query compares whole days against
                ' the truncated document dates.
                .Parameters.AddWithValue("@Date1", DateTimePicker1.Value.Date)
                .Parameters.AddWithValue("@Date2", DateTimePicker2.Value.Date)
            End With
            Try
                ' A new table is created before Fill, so a failed query leaves no rows from the
                ' previous view.
                DT = New DataTable
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' These column names are the aliases from the first SELECT.
        With grdVat
            .DataSource = DT
            .Columns("No").Width = 60
            .Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy"
            For Each strName As String In New String() {"Total", "Total with Vat", "Total Vat", "Total without Vat"}
                .Columns(strName).Width = 110
                .Columns(strName).DefaultCellStyle.Format = "n2"
                .Columns(strName).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
        End With
        Dim decSalesVat As Decimal = 0, decPurchasesVat As Decimal = 0
        ' Rows whose VAT is NULL are skipped. Sale and Credit Note rows add to the sales VAT, and
        ' every other type adds to the purchases VAT, where the negated returns reduce it. For
        ' example, sales VAT 500, purchase VAT 300 and a return of -50 give 250 paid and 250 due.
        For Each row As DataRow In DT.Rows
            If IsDBNull(row("Total Vat")) Then Continue For
            If row("Type") = "Sale" Or row("Type") = "Credit Note" Then
                decSalesVat += row("Total Vat")
            Else
                decPurchasesVat += row("Total Vat")
            End If
        Next
        txtSalesVat.Text = decSalesVat.ToString("n2")
        txtPurchasesVat.Text = decPurchasesVat.ToString("n2")
        txtVatDue.Text = (decSalesVat - decPurchasesVat).ToString("n2")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

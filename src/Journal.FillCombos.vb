' Builds a fixed list of twelve voucher types, numbered 1 to 12, in an in-memory DataTable and
' binds it to the cboVoucherType combo box, so users pick a type by name while code reads its
' number. Each call of FillCboJVType creates a fresh table, so nothing carries over between calls.
Partial Public Class Journal
    Inherits System.Windows.Forms.Form

#Region " Fill Combos "

    Private Sub FillCboJVType()
        ' Create a new DataTable.
        Dim table As DataTable = New DataTable

        ' Declare DataRow variable.
        Dim row As DataRow

        ' Add the columns to the DataTable.
        With table
            If .Columns.Count = 0 Then
                ' The Int32 "No" column holds the voucher number that the combo box later returns
                ' as its value.
                .Columns.Add("No", System.Type.GetType("System.Int32"))

                ' Create second column.
                .Columns.Add("Type", System.Type.GetType("System.String"))

                ' Create twelve new DataRow objects and add 
                ' them to the DataTable
                If .Rows.Count = 0 Then
                    row = .NewRow
                    ' The column type converts the string "1" to the integer 1 when it is stored,
                    ' so each number here must parse as an Int32.
                    row(0) = "1"
                    row(1) = "General Journal"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "2"
                    row(1) = "Sales Receipts"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "3"
                    row(1) = "Invoice"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "4"
                    row(1) = "Credit Notes"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "5"
                    row(1) = "Receive Payments"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "6"
                    row(1) = "Bill"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "7"
                    row(1) = "Credit"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "8"
                    row(1) = "Pay Bills"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "9"
                    row(1) = "Expenses"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "10"
                    ' VB string literals have no escape sequences, so the backslash appears
                    ' exactly as written.
                    row(1) = "Bank D\W"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "11"
                    row(1) = "Opening"
                    .Rows.Add(row)
                    row = .NewRow
                    row(0) = "12"
                    row(1) = "Assets"
                    .Rows.Add(row)
                End If
            End If
        End With
        ' Bind the combobox

        With cboVoucherType
            ' Each call binds the combo box to the newly built table, replacing any earlier data
            ' source.
            .DataSource = table

            .DisplayMember = "Type"
            ' SelectedValue returns the row's integer "No", for example 3 when "Invoice" is
            ' chosen, while the list shows the "Type" text.
            .ValueMember = "No"
        End With

    End Sub


#End Region


End Class

' Drills down from the summary grid `grd` of a financial statement. Double-clicking a `grd` row
' does one of two things. If the row is a transaction, it opens that document in its own MDI form,
' such as a sale, expense, payment, receipt, destruction, purchase or return. If the row is a
' period summary, it calls `FillGrdDetails` for that row's day, month or year. `FillGrdDetails`
' binds `grdDetails`, hides `grd` and shows `btnBack`; `btnBack_Click` reverses this.
' `btnExport_Click` exports whichever grid is visible, so all three handlers depend on the two
' grids always being toggled as a pair.
Partial Public Class FinancialStatement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid to export is chosen only by `grd.Visible`, so this depends on `FillGrdDetails` and
    ''' `btnBack_Click` always switching the two grids together. Whenever `grd` is hidden, the
    ''' detail rows are exported.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If grd.Visible Then
            ExportDatagridToExcel(grd, 0, "", "")
        Else
            ExportDatagridToExcel(grdDetails, 0, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Only visibility changes here. `grdDetails` keeps its bound view until the next drill-down
    ''' rebinds it.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        grd.Visible = True
        grdDetails.Visible = False
        btnBack.Visible = False
    End Sub

    ''' <summary>
    ''' Rows holding `TrsNo`, `InvNo` and `InvYear` open their source document; any other row is
    ''' treated as a period total and expanded into `grdDetails`.
    ''' </summary>
    Private Sub grd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        With grd
            ' An empty grid has no current row to read, so the handler returns before touching any
            ' cell.
            If .Rows.Count = 0 Then Exit Sub

            ' All three columns together mark a transaction-level grid. Without any one of them,
            ' the rows are period summaries and the `Else` branch drills into details instead.
            If .Columns.Contains("TrsNo") And .Columns.Contains("InvNo") And .Columns.Contains("InvYear") Then
                ' The year is set before the form checks below, so those checks compare against
                ' the row's year. For example, a row dated 15/06/2023 sets `nupYears` to 2023, and
                ' an open `Sale` form showing 2024 is closed. While `nupYears` is disabled, the
                ' current selection is compared unchanged.
                If MainMenu.nupYears.Enabled = True Then
                    MainMenu.nupYears.Value = CDate(.CurrentRow.Cells("Date").Value).Year
                End If

                ' `CategoryId` picks the target form. In categories 2, 4, 5, 7, 8, 9 and 10, the
                ' start of the `Type` text picks between forms. Categories 1, 3 and 6 ignore
                ' `Type`. A category outside 1 to 10, or a `Type` with none of the tested
                ' prefixes, opens nothing.
                If .CurrentRow.Cells("CategoryId").Value = 1 Then
                    ' `Sale` is referenced as a default form instance, so after `Close` the next
                    ' reference creates a new instance. The invoice is then looked up in a form
                    ' that was started under the selected year.
                    If Sale.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Sale.Close() 'Opened Form with another date..close and reopen
                    If Sale.blnIsCreditNote Then Sale.Close() 'Close when is creadit Note
                    With Sale
                        ' The form is shown as a child of `MainMenu` before the lookup runs.
                        ' `FindSale` also takes the row's date, while the other `Find` methods
                        ' below take only number and year.
                        .MdiParent = MainMenu
                        .Show()
                        .FindSale(grd.CurrentRow.Cells("Date").Value, grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)

                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("CategoryId").Value = 2 Then
                    ' The prefix test is case-sensitive. Only `Type` text starting with `Exp` or
                    ' `Pay` opens a form in this category.
                    If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Exp") Then
                        If Expenses.txtExpYear.Text <> MainMenu.nupYears.Value.ToString Then Expenses.Close() 'Opened Form with another date..close and reopen
                        With Expenses
                            .MdiParent = MainMenu
                            .Show()
                            .FindExpenses(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Pay") Then
                        If Payments.txtPayYear.Text <> MainMenu.nupYears.Value.ToString Then Payments.Close() 'Opened Form with another date..close and reopen
                        With Payments
                            .MdiParent = MainMenu
                            .Show()
                            .FindPayment(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    End If

                ' Category 3 always goes to `Expenses` without reading `Type`, applying the same
                ' year check as the other branches.
                ElseIf .CurrentRow.Cells("CategoryId").Value = 3 Then
                    If Expenses.txtExpYear.Text <> MainMenu.nupYears.Value.ToString Then Expenses.Close() 'Opened Form with another date..close and reopen
                    With Expenses
                        .MdiParent = MainMenu
                        .Show()
                        .FindExpenses(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ' Category 4 mixes sales, receipts and destructions. Its sale path repeats the
                ' credit-note close used for category 1, so a `Sale` form left in credit-note mode
                ' is never reused.
                ElseIf .CurrentRow.Cells("CategoryId").Value = 4 Then
                    If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Sale") Then
                        If Sale.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Sale.Close() 'Opened Form with another date..close and reopen
                        If Sale.blnIsCreditNote Then Sale.Close() 'Close when is creadit Note
                        With Sale
                            .MdiParent = MainMenu
                            .Show()
                            .FindSale(grd.CurrentRow.Cells("Date").Value, grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Rec") Then
                        If Receipts.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Receipts.Close() 'Opened Form with another date..close and reopen
                        With Receipts
                            .MdiParent = MainMenu
                            .Show()
                            .FindReceipt(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Dest") Then
                        If Destruction.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Destruction.Close() 'Opened Form with another date..close and reopen
                        With Destruction
                            .MdiParent = MainMenu
                            .Show()
                            .FindDestruction(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    End If

                ElseIf .CurrentRow.Cells("CategoryId").Value = 5 Then
                    ' Purchases and returns share category 5 and are told apart only by the
                    ' leading word of `Type`.
                    If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Purchase") Then
                        If Purchase.txtComYear.Text <> MainMenu.nupYears.Value.ToString Then Purchase.Close() 'Opened Form with another date..close and reopen
                        With Purchase
                            .MdiParent = MainMenu
                            .Show()
                            .FindPurchase(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Return") Then
                        If Returns.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Returns.Close() 'Opened Form with another date..close and reopen
                        With Returns
                            .MdiParent = MainMenu
                            .Show()
                            .FindReturn(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    End If

                ' Category 6 always opens `Purchase`, whatever the `Type` text says.
                ElseIf .CurrentRow.Cells("CategoryId").Value = 6 Then
                    If Purchase.txtComYear.Text <> MainMenu.nupYears.Value.ToString Then Purchase.Close() 'Opened Form with another date..close and reopen
                    With Purchase
                        .MdiParent = MainMenu
                        .Show()
                        .FindPurchase(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ' Category 7 can be a sale, a receipt or a payment, so it needs three prefix
                ' tests.
                ElseIf .CurrentRow.Cells("CategoryId").Value = 7 Then
                    If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Sale") Then
                        If Sale.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Sale.Close() 'Opened Form with another date..close and reopen
                        If Sale.blnIsCreditNote Then Sale.Close() 'Close when is creadit Note
                        With Sale
                            .MdiParent = MainMenu
                            .Show()
                            .FindSale(grd.CurrentRow.Cells("Date").Value, grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Rec") Then
                        If Receipts.txtInvYear.Text <> MainMenu.nupYears.Value.ToString Then Receipts.Close() 'Opened Form with another date..close and reopen
                        With Receipts
                            .MdiParent = MainMenu
                            .Show()
                            .FindReceipt(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Pay") Then
                        If Payments.txtPayYear.Text <> MainMenu.nupYears.Value.ToString Then Payments.Close() 'Opened Form with another date..close and reopen
                        With Payments
                            .MdiParent = MainMenu
                            .Show()
                            .FindPayment(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    End If

                ' Category 8 routes exactly like category 2: `Exp` goes to `Expenses` and `Pay`
                ' goes to `Payments`.
                ElseIf .CurrentRow.Cells("CategoryId").Value = 8 Then
                    If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Exp") Then
                        If Expenses.txtExpYear.Text <> MainMenu.nupYears.Value.ToString Then Expenses.Close() 'Opened Form with another date..close and reopen
                        With Expenses
                            .MdiParent = MainMenu
                            .Show()
                            .FindExpenses(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Pay") Then
                        If Payments.txtPayYear.Text <> MainMenu.nupYears.Value.ToString Then Payments.Close() 'Opened Form with another date..close and reopen
                        With Payments
                            .MdiParent = MainMenu
                            .Show()
                            .FindPayment(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    End If

                ' Categories 9 and 10 share one branch with the same expense and payment routing.
                ElseIf .CurrentRow.Cells("CategoryId").Value = 9 Or .CurrentRow.Cells("CategoryId").Value = 10 Then
                    If .CurrentRow.Cells("Type").Value.ToString.StartsWith("Exp") Then
                        If Expenses.txtExpYear.Text <> MainMenu.nupYears.Value.ToString Then Expenses.Close() 'Opened Form with another date..close and reopen
                        With Expenses
                            .MdiParent = MainMenu
                            .Show()
                            .FindExpenses(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    ElseIf .CurrentRow.Cells("Type").Value.ToString.StartsWith("Pay") Then
                        If Payments.txtPayYear.Text <> MainMenu.nupYears.Value.ToString Then Payments.Close() 'Opened Form with another date..close and reopen
                        With Payments
                            .MdiParent = MainMenu
                            .Show()
                            .FindPayment(grd.CurrentRow.Cells("InvNo").Value, grd.CurrentRow.Cells("InvYear").Value)
                            .Select()
                        End With
                    End If
                End If

            Else
                ' The period columns in the summary grid set the drill-down span. `Date` is tested
                ' first, so a grid holding both `Date` and `Year` is expanded for a single day.
                If .Columns.Contains("Date") Then
                    ' The row's `CategoryId` is passed on, so the details cover only that category
                    ' for the clicked day.
                    FillGrdDetails(.CurrentRow.Cells("CategoryId").Value, True, , , grd.CurrentRow.Cells("Date").Value)

                ElseIf .Columns.Contains("Year") And .Columns.Contains("Month") Then
                    ' Both the month and year flags are passed. Month 3 and Year 2024 become the
                    ' date 1 March 2024, built directly from the numbers and passed as the
                    ' SelectedDate parameter.
                    FillGrdDetails(.CurrentRow.Cells("CategoryId").Value, , True, True, New Date(CInt(grd.CurrentRow.Cells("Year").Value), CInt(grd.CurrentRow.Cells("Month").Value), 1))

                ' A grid with a year but no month expands a whole year. For example, `Year` 2023
                ' becomes the string "1-1-2023", which is implicitly converted to the `Date`
                ' parameter, and only `IsOneYear` is set.
                ElseIf .Columns.Contains("Year") And Not .Columns.Contains("Month") Then
                    FillGrdDetails(.CurrentRow.Cells("CategoryId").Value, , , True, "1-1-" & grd.CurrentRow.Cells("Year").Value)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the transactions for one category and period, binds them to `grdDetails`, swaps which
    ''' grid is visible, sizes and formats the known columns, and colours each row by category.
    ''' Despite its name, `strCategoryId` is an `Integer`. When `SelectedDate` is omitted, it holds
    ''' the default `Date` value.
    ''' </summary>
    Private Sub FillGrdDetails(ByVal strCategoryId As Integer,
                               Optional ByVal IsOneDay As Boolean = False,
                               Optional ByVal IsOneMonth As Boolean = False,
                               Optional ByVal IsOneYear As Boolean = False,
                               Optional ByVal SelectedDate As Date = Nothing)

        ' The period flags and date pass straight through. The six trailing arguments after the
        ' category are the same for every drill-down from this form. The `DataView` is kept in
        ' `DVDetails` at form level.
        DVDetails = New DataView(FillDtTransactionDetails(IsOneDay, IsOneMonth, IsOneYear, SelectedDate, strCategoryId, True, True, True, False, False, False))

        ' These three settings must stay in step with `btnBack_Click`, because `btnExport_Click`
        ' decides what to export from `grd.Visible`.
        grdDetails.Visible = True
        grd.Visible = False
        btnBack.Visible = True

        With grdDetails
            ' Clearing the source first discards columns generated for the previous view, so the
            ' column set matches the new data.
            .DataSource = Nothing
            .DataSource = DVDetails

            ' This starts 20 pixels under the grid width and subtracts each fixed width applied
            ' below. For example, with all six sized columns on an 800-pixel grid: 780 − 80 − 60 −
            ' 80 − 80 − 100 − 50 = 330.
            Dim actualGridwidth As Integer = .Width - 20

            ' `CategoryId` is hidden from view but stays bound, because the colouring loop at the
            ' end reads it.
            .Columns("CategoryId").Visible = False

            ' Each sizing block is guarded, so a column absent from this particular view is simply
            ' skipped.
            If .Columns.Contains(.Columns("Type")) Then
                With .Columns("Type")
                    .Width = 80
                    actualGridwidth -= 80
                End With
            End If

            If .Columns.Contains(.Columns("TypeName")) Then
                With .Columns("TypeName")
                    .HeaderText = "Profile"
                    .Width = 60
                    actualGridwidth -= 60
                End With
            End If

            If .Columns.Contains(.Columns("TrsNo")) Then
                With .Columns("TrsNo")
                    .HeaderText = "Transaction"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Width = 80
                    actualGridwidth -= 80
                End With
            End If

            ' The document number and year are hidden but remain in the view, like `CategoryId`.
            If .Columns.Contains(.Columns("InvNo")) Then .Columns("InvNo").Visible = False
            If .Columns.Contains(.Columns("InvYear")) Then .Columns("InvYear").Visible = False

            If .Columns.Contains(.Columns("Date")) Then
                With .Columns("Date")
                    .Width = 80
                    actualGridwidth -= 80
                    ' The day-first format applies only when the cell holds a date value, and the
                    ' right alignment matches the other numeric columns.
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            End If

            If .Columns.Contains(.Columns("Total")) Then
                With .Columns("Total")
                    .HeaderText = "Total"
                    ' The `n2` format shows two decimals with group separators. For example,
                    ' 1234.5 shows as 1,234.50 in a culture using those separators.
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Width = 100
                    actualGridwidth -= 100
                End With
            End If

            If .Columns.Contains(.Columns("Currency")) Then
                With .Columns("Currency")
                    .Width = 50
                    actualGridwidth -= 50
                End With
            End If

            ' Only `BackColor` is set, so the alternating cyan background combines with the
            ' per-row text colour set below instead of replacing it.
            Dim AlternateStyle As New DataGridViewCellStyle
            AlternateStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = AlternateStyle

            'Color Rows
            For i As Integer = 0 To .RowCount - 1
                ' Text colour follows `CategoryId`: 1, 2, 7 and 9 are blue; 3, 4, 8 and 10 are
                ' red; 5 and 6 are green. Any other value keeps the default colour. This runs
                ' after binding, so every row already exists to be coloured.
                If .Rows(i).Cells("CategoryId").Value = 1 Or .Rows(i).Cells("CategoryId").Value = 2 Then
                    .Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                ElseIf .Rows(i).Cells("CategoryId").Value = 3 Or .Rows(i).Cells("CategoryId").Value = 4 Then
                    .Rows(i).DefaultCellStyle.ForeColor = Color.Red
                ElseIf .Rows(i).Cells("CategoryId").Value = 5 Or .Rows(i).Cells("CategoryId").Value = 6 Then
                    .Rows(i).DefaultCellStyle.ForeColor = Color.Green
                ElseIf .Rows(i).Cells("CategoryId").Value = 7 Then
                    .Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                ElseIf .Rows(i).Cells("CategoryId").Value = 8 Then
                    .Rows(i).DefaultCellStyle.ForeColor = Color.Red
                ElseIf .Rows(i).Cells("CategoryId").Value = 9 Then
                    .Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                ElseIf .Rows(i).Cells("CategoryId").Value = 10 Then
                    .Rows(i).DefaultCellStyle.ForeColor = Color.Red
                End If
            Next

        End With
    End Sub
End Class

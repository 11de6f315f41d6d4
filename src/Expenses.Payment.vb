' Handles paying an expense on the expenses form and renumbering every expense. The buttons and
' field-leave handlers build payment rows and keep txtAmount showing what is still owed, which
' RestAmountToPay works out from txtTotalTTC, the rates and the grdPayment rows.
' SaveExpensesPayment writes DTExpPayment to the database by deleting this expense's settlement
' rows and unsent cheques, then inserting them again row by row. Dialogs such as SuppliersList and
' Cheque share the globals pFormName, pStrCode and pStrName with this form. pFormName must be set
' before a dialog opens, and pStrCode/pStrName are read after it closes.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic.Compatibility
Imports System.Drawing.Printing
Imports MultiLibrary.AlvetraClass

Partial Public Class Expenses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Partner number stamped on a cash payment row. btnCash_Click resets it to 1 on each click
    ''' before the partner choice can change it.
    ''' </summary>
    Dim PartNo As Integer
    ''' <summary>
    ''' Caption text for the cash row, kept in step with PartNo: "Owner", a chosen partner's name or
    ''' "Petty Cash".
    ''' </summary>
    Dim PartName As String

    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalVat As System.Windows.Forms.TextBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtCompName As System.Windows.Forms.TextBox
    Friend WithEvents txtCompNo As System.Windows.Forms.TextBox

#Region " Private Methods Personaly Made "

    ''' <summary>
    ''' Replaces every stored settlement of the expense in txtExpNo/txtExpYear with the rows now in
    ''' DTExpPayment. Each statement opens and closes objConn on its own.
    ''' </summary>
    Private Sub SaveExpensesPayment()

        ' AcceptChanges drops rows marked Deleted from Rows. Without it, the loop below would
        ' reach deleted rows, and reading their fields throws.
        Me.DTExpPayment.AcceptChanges()

        Dim cmdDelete As New SqlCommand
        With cmdDelete
            .Connection = objConn
            ' Only cheques still unsent are removed: those linked through a Type 5 settlement with
            ' a nonzero CheckId and a null TrsNo/TrsYear. Cheques with TrsNo or TrsYear set stay
            ' in Checks. All settlement rows of the expense are then removed, whatever their type.
            .CommandText = "DELETE FROM Checks " & _
                               "FROM ExpSettl a " & _
                               "INNER JOIN Checks b ON a.CheckId = b.CheckId " & _
                               "WHERE b.CheckId <> 0 " & _
                               "AND b.TrsNo IS NULL " & _
                               "AND b.TrsYear IS NULL " & _
                               "AND a.ExpNo = @ExpNo " & _
                               "AND a.ExpYear = @ExpYear " & _
                               "AND a.Type = 5; " & _
                           " DELETE FROM ExpSettl " & _
                               "WHERE ExpNo = @ExpNo " & _
                               "AND ExpYear = @ExpYear; "
            .Parameters.AddWithValue("@ExpNo", Me.txtExpNo.Text)
            .Parameters.AddWithValue("@ExpYear", Me.txtExpYear.Text)
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' If the delete fails, the method stops before any insert, so the stored
                ' settlements are left as they were.
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
        End With

        Dim command As New SqlCommand
        With command
            .Connection = objConn
            Dim i As Integer
            Dim CheckId As Integer
            For i = 0 To (Me.DTExpPayment.Rows.Count - 1)
                ' Reset for each row. Non-cheque rows are saved with CheckId 0, which the cleanup
                ' above skips through its CheckId <> 0 test.
                CheckId = 0
                If Me.DTExpPayment.Rows(i)("Type").ToString = 5 Then '5 = Check
                    ' The cheque gets a new id from FillCheckAutoNbr before its insert. That same
                    ' id goes into the ExpSettl row so the two stay linked.
                    CheckId = FillCheckAutoNbr()
                    'Saving Cheque
                    .CommandText = "INSERT INTO Checks " & _
                                       "       (CheckId, InOut, AccNo, BankNo, ToOrder, BankName, CheckNo, CheckDate, " & _
                                       "CheckDateValue, CheckDateSent, Amount, Currency, CheckReturn, WareNo) " & _
                                       "VALUES " & _
                                       "(@CheckId, @InOut, @AccNo, @BankNo, @ToOrder, NULL, @CheckNo, @CheckDate, " & _
                                       "@CheckDateValue, @CheckDateValue, @Amount, @Currency, 0, @WareNo); "
                    With .Parameters
                        .Clear()
                        .AddWithValue("@CheckId", CheckId)
                        .AddWithValue("@InOut", "Out")
                        .AddWithValue("@AccNo", Me.DTExpPayment.Rows(i)("AccNo"))
                        .AddWithValue("@BankNo", Me.DTExpPayment.Rows(i)("BankNo"))
                        ' Type 5 rows whose TypeName is "Account" have no payee or cheque number,
                        ' so both are stored as NULL.
                        If Me.DTExpPayment.Rows(i)("TypeName") = "Account" Then
                            .AddWithValue("@ToOrder", DBNull.Value)
                            .AddWithValue("@CheckNo", DBNull.Value)
                        Else
                            .AddWithValue("@ToOrder", Me.DTExpPayment.Rows(i)("ToOrder"))
                            .AddWithValue("@CheckNo", Me.DTExpPayment.Rows(i)("CheckNo"))
                        End If
                        .AddWithValue("@CheckDate", Me.DTExpPayment.Rows(i)("CheckDate"))
                        ' The form's date, not the row's, is passed once and used for both
                        ' CheckDateValue and CheckDateSent in the SQL.
                        .AddWithValue("@CheckDateValue", Me.txtDate.Value.Date)
                        .AddWithValue("@Amount", Me.DTExpPayment.Rows(i)("Amount"))
                        .AddWithValue("@Currency", Me.DTExpPayment.Rows(i)("CurrNo"))
                        ' WareNo always comes from the first row of pDTConfig.
                        .AddWithValue("@WareNo", pDTConfig.Rows(0)("WareNo"))
                    End With
                    objConn.Open()
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show(ex.Message & "Error 3,1")
                        objConn.Close()
                        ' If the cheque insert fails, Continue For skips this row's ExpSettl
                        ' insert too, so no settlement points at a missing cheque.
                        Continue For
                    End Try
                    objConn.Close()
                End If

                'Saving Expense Payment
                .CommandText = "INSERT INTO ExpSettl " & _
                                   "       (ExpNo, ExpYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, FromCash, PartNo) " & _
                                   "VALUES " & _
                                   "(@ExpNo, @ExpYear, @Type, @Amount, @CurrNo, @Rate, @CheckId, @CardNo, @FromCash, @PartNo); "
                With .Parameters
                    .Clear()
                    .AddWithValue("@ExpNo", Me.txtExpNo.Text)
                    .AddWithValue("@ExpYear", Me.txtExpYear.Text)
                    .AddWithValue("@Type", Me.DTExpPayment.Rows(i)("Type"))
                    .AddWithValue("@Amount", Me.DTExpPayment.Rows(i)("Amount"))
                    .AddWithValue("@CurrNo", Me.DTExpPayment.Rows(i)("CurrNo"))
                    .AddWithValue("@Rate", Me.DTExpPayment.Rows(i)("Rate"))
                    .AddWithValue("@CheckId", CheckId)
                    .AddWithValue("@CardNo", Me.DTExpPayment.Rows(i)("CardNo"))
                    .AddWithValue("@FromCash", Me.DTExpPayment.Rows(i)("FromCash"))
                    .AddWithValue("@PartNo", Me.DTExpPayment.Rows(i)("PartNo"))
                End With
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    ' A failed settlement insert only shows a message, and the loop goes on with
                    ' the next row.
                    MessageBox.Show(ex.Message & "Error 3")
                End Try
                objConn.Close()
            Next
        End With

    End Sub
    ''' <summary>
    ''' Refreshes the three amount boxes from the grid. txtTotalTTC must be set before
    ''' RestAmountToPay runs, because that function reads it.
    ''' </summary>
    Private Sub CalculateTotals()
        Me.txtTotal.Text = CDec(Me.TotalGridExpenses).ToString("n2")
        Me.txtTotalTTC.Text = CDec(Me.TotalGridExpenses + CDec(Me.txtTotalVat.Text)).ToString("n2")

        Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")
    End Sub

    Private Sub btnCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCash.Click

        ' Every payment button does nothing once the remainder shown is zero.
        If CDbl(Me.txtAmount.Text) = 0 Then Exit Sub

        Me.PartNo = 1
        Me.PartName = "Owner"
        Dim petty As Integer = 0
        ' Character 89 of pCurrentConfig decides the flow. When it is 1, the user picks a partner
        ' from SuppliersList; otherwise the user is asked about petty cash, and a No answer leaves
        ' the owner defaults.
        If pCurrentConfig.Substring(88, 1) = 1 Then
            pFormName = "tbPartners"    'For fill PartNo and PartName
            SuppliersList.ShowDialog(Me)
            SuppliersList.Dispose()

            ' An empty pStrCode means the list was closed without a choice, so no row is added.
            If pStrCode = "" Then Exit Sub

            Me.PartNo = pStrCode
            Me.PartName = pStrName
        Else
            If MsgBox("Would you like to pay directly from petty cash?", MsgBoxStyle.YesNo, "Payment") = MsgBoxResult.Yes Then
                petty = 1
                Me.PartNo = 0
                Me.PartName = "Petty Cash"
            End If
        End If

        ' Adds a Type 1 row for the whole remaining amount. petty is 1 only when the petty cash
        ' answer was Yes.
        Me.ExpSettlAddRow("Cash from " & PartName, 1, CDec(Me.txtAmount.Text), Me.cboAmountCurr.Text, CInt(Me.cboAmountCurr.SelectedValue), CDec(Me.txtAmountRate.Text), CInt("0"), CInt("0"), petty, Nothing, Nothing, Nothing, 0, 0, PartNo)
        Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")

    End Sub
    Private Sub btnDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscount.Click

        If CDbl(Me.txtAmount.Text) = 0 Then Exit Sub

        ' Discount rows use Type 4 and a partner number of 0.
        Me.ExpSettlAddRow("Discount", 4, CDec(Me.txtAmount.Text), Me.cboAmountCurr.Text, CInt(Me.cboAmountCurr.SelectedValue), CDec(Me.txtAmountRate.Text), CInt("0"), CInt("0"), CInt("0"), Nothing, Nothing, Nothing, 0, 0, 0)
        Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")

    End Sub
    Private Sub btnUnpaid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnpaid.Click

        If CDbl(Me.txtAmount.Text) = 0 Then Exit Sub

        ' Unpaid rows use Type 11 and a partner number of 0.
        Me.ExpSettlAddRow("Unpaid", 11, CDec(Me.txtAmount.Text), Me.cboAmountCurr.Text, CInt(Me.cboAmountCurr.SelectedValue), CDec(Me.txtAmountRate.Text), CInt("0"), CInt("0"), CInt("0"), Nothing, Nothing, Nothing, 0, 0, 0)
        Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")

    End Sub
    Private Sub btnAccnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccnt.Click

        If CDbl(Me.txtAmount.Text) = 0 Then Exit Sub

        ' Sets up the shared Cheque dialog exactly as btnCheck_Click does. Only pFormName differs:
        ' "ExpAccount" here and "Expenses" there.
        pFormName = "ExpAccount"
        With Cheque
            .pCheckId = 0
            .pCheckAmount = CDbl(Me.txtAmount.Text)
            .pCheckCurrNo = CInt(Me.cboAmountCurr.SelectedValue)
            .pCheckRate = CDbl(Me.txtAmountRate.Text)
            .ShowDialog(Me)
            .Dispose()
            ' Recomputes the remainder after the dialog closes, so any rows added there are taken
            ' off.
            Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")
        End With

    End Sub
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click

        If CDbl(Me.txtAmount.Text) = 0 Then Exit Sub

        ' Passes the remaining amount, its currency and its rate to the Cheque dialog as the
        ' starting cheque values.
        pFormName = "Expenses"
        With Cheque
            .pCheckId = 0
            .pCheckAmount = CDbl(Me.txtAmount.Text)
            .pCheckCurrNo = CInt(Me.cboAmountCurr.SelectedValue)
            .pCheckRate = CDbl(Me.txtAmountRate.Text)
            .ShowDialog(Me)
            .Dispose()
            Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")
        End With

    End Sub

    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave

        Try
            ' Text that CDec cannot parse is replaced by "0.00" instead of raising an error.
            Me.txtAmount.Text = CDec(Me.txtAmount.Text).ToString("n2")
        Catch ex As Exception
            Me.txtAmount.Text = "0.00"
        End Try

    End Sub
    Private Sub txtAmountRate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmountRate.Leave

        Try
            ' Keeps from two to six decimals, so 3.1415926 becomes "3.141593". Unparsable text
            ' falls back to "1.00".
            Me.txtAmountRate.Text = CDec(Me.txtAmountRate.Text).ToString("#,##0.00####")
        Catch ex As Exception
            Me.txtAmountRate.Text = "1.00"
        End Try

        ' The remainder is divided by this rate, so it is shown again in the new currency units.
        Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")

    End Sub

    Private Sub txtTotal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotal.KeyPress

        ' Enter acts as Tab. Handled = True stops the key's default handling in the text box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If

    End Sub
    ''' <summary>
    ''' Cleans up the typed total, then rebuilds txtTotalTTC before the remainder, since
    ''' RestAmountToPay reads txtTotalTTC.
    ''' </summary>
    Private Sub txtTotal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotal.Leave

        Try
            Me.txtTotal.Text = CDec(txtTotal.Text).ToString("n2")
        Catch ex As Exception
            Me.txtTotal.Text = "0.00"
        End Try

        Try
            Me.txtTotalTTC.Text = (CDec(Me.txtTotal.Text) + CDec(txtTotalVat.Text)).ToString("n2")
        Catch ex As Exception
            Me.txtTotalTTC.Text = "0.00"
        End Try

        Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")

    End Sub
    ''' <summary>
    ''' Does the same as txtTotal_Leave, for the amount typed in txtTotalVat.
    ''' </summary>
    Private Sub txtTotalVat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalVat.Leave

        Try
            Me.txtTotalVat.Text = CDec(txtTotalVat.Text).ToString("n2")
        Catch ex As Exception
            Me.txtTotalVat.Text = "0.00"
        End Try

        Try
            Me.txtTotalTTC.Text = (CDec(Me.txtTotal.Text) + CDec(txtTotalVat.Text)).ToString("n2")
        Catch ex As Exception
            Me.txtTotalTTC.Text = "0.00"
        End Try

        Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")

    End Sub

    ''' <summary>
    ''' Returns what is still owed in txtAmountRate's units. Example: txtTotalTTC 100 at txtRate 2
    ''' gives 200. One grid row of 50 at rate 2 takes 100, leaving 100, and a txtAmountRate of 4
    ''' returns 25. If txtAmountRate is 0, the Double result is infinite and the callers' CDec
    ''' cannot convert it.
    ''' </summary>
    Private Function RestAmountToPay() As Double

        Dim i As Integer
        RestAmountToPay = 0
        With grdPayment
            For i = 0 To (.RowCount - 1)
                ' Each payment row is turned into the same base before it is summed: its Amount
                ' times its own Rate.
                RestAmountToPay += .Rows(i).Cells("Amount").Value * .Rows(i).Cells("Rate").Value
            Next
        End With
        RestAmountToPay = CDec(txtTotalTTC.Text) * CDec(txtRate.Text) - RestAmountToPay
        RestAmountToPay /= CDec(txtAmountRate.Text)

    End Function

    Private Sub lblTitle_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDoubleClick

        With Journal
            .MdiParent = MainMenu
            .Show()
            ' The journal reference is "209", then the last two digits of the year, then the
            ' number: year 2023, number 45 gives "2092345". The year text needs at least four
            ' characters. RenumberingExpNoYear builds JnvRef the same way.
            .FindJournal(CInt(Me.txtExpNo.Text), CInt(Me.txtExpYear.Text), "209" & Me.txtExpYear.Text.Substring(2, 2) & Me.txtExpNo.Text)
            .Select()
        End With

    End Sub

    Private Sub btnPayTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayTo.Click

        ' Total is editable by default. Only types 1 and 3 lock it, because their total comes from
        ' grdExpDetails.
        Me.txtTotal.ReadOnly = False
        ' Each cboType value sets editability, grid visibility and the pFormName that
        ' SuppliersList reads. For any other value, pFormName keeps whatever it held before.
        If Me.cboType.SelectedValue = 1 Then
            Me.txtCompName.ReadOnly = False
            Me.grdExpDetails.Visible = True
            pFormName = "Expenses"
            Me.txtTotal.ReadOnly = True
        ElseIf Me.cboType.SelectedValue = 3 Then
            Me.txtCompName.ReadOnly = True
            Me.grdExpDetails.Visible = True
            pFormName = "SuppliersActive"
            Me.txtTotal.ReadOnly = True
        ElseIf Me.cboType.SelectedValue = 4 Then
            Me.txtCompName.ReadOnly = True
            Me.grdExpDetails.Visible = False
            pFormName = "ClientsActive"
        ElseIf Me.cboType.SelectedValue = 5 Then
            Me.txtCompName.ReadOnly = False
            Me.grdExpDetails.Visible = False
            pFormName = "EmployeesActive"
        ElseIf Me.cboType.SelectedValue = 6 Then
            Me.txtCompName.ReadOnly = True
            Me.grdExpDetails.Visible = False
            pFormName = "tbPartners"
        End If

        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        ' A cancelled list leaves pStrCode empty and the current company unchanged.
        If pStrCode <> "" Then
            Me.txtCompNo.Text = pStrCode
            Me.txtCompName.Text = pStrName
        End If

    End Sub
    Private Sub cboCateg_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedValueChanged

        ' Acts only while a record is being added or edited, which is when btnNew or btnModify
        ' shows "&Save".
        If Me.btnNew.Text = "&Save" Or Me.btnModify.Text = "&Save" Then
            If (Me.cboType.SelectedValue = 1) Or (Me.cboType.SelectedValue = 3) Then
                Me.grdExpDetails.Visible = True
                Me.txtTotal.ReadOnly = True
                ' txtTotal is rewritten from the grid a few lines below. Zeroing the amount in
                ' txtTotalVat first makes txtTotalTTC equal the grid total alone.
                Me.txtTotal.Text = "0.00"
                Me.txtTotalVat.ReadOnly = True
                Me.txtTotalVat.Text = "0.00"
                Me.txtCompName.ReadOnly = False
                ' The company number is reset to "0" for grid-based types, but to "" in the branch
                ' below.
                Me.txtCompNo.Text = "0"
                Me.txtCompName.Text = ""
                Me.txtTotal.Text = CDec(Me.TotalGridExpenses).ToString("n2")
                Me.txtTotalTTC.Text = CDec(Me.TotalGridExpenses + CDec(Me.txtTotalVat.Text)).ToString("n2")

                Me.txtAmount.Text = CDec(Me.RestAmountToPay).ToString("n2")
            Else
                Me.grdExpDetails.Visible = False
                Me.txtTotal.ReadOnly = False
                Me.txtTotalVat.ReadOnly = False
                Me.txtCompName.ReadOnly = True
                Me.txtCompNo.Text = ""
                Me.txtCompName.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gives every expense a number from 1 up within the calendar year of its ExpDate, in date
    ''' order, and sets ExpYear to that year. Expenses with the same ExpDate are ordered by their
    ''' old year and number.
    ''' </summary>
    Private Sub RenumberingExpNoYear()

        ' Nothing changes unless the user confirms.
        If MessageBox.Show("Are you sure you want to Renumbering Expenses?", "Renumbering", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            Dim command As New SqlCommand
            With command
                .Connection = objConn
                ' XACT_ABORT ON rolls back the whole transaction on any error, so no table is left
                ' half renumbered. ExpTitle is updated last because each earlier statement maps
                ' old ExpNo/ExpYear to new values through ExpTitle; updating it first would break
                ' those joins. Only journal rows whose JnvRef starts with '209' are changed.
                ' Example: the third expense dated in 2023 gets NewNo 3 and JnvRef 209233.
                ' JnvReference becomes TWareNo-NewNo-NewYear.
                .CommandText = "SET XACT_ABORT ON; BEGIN TRANSACTION; " & _
                                   "UPDATE ExpDetails " & _
                                   "SET ExpNo = b.NewNo, " & _
                                   "ExpYear = b.NewYear " & _
                                   "FROM ExpDetails a " & _
                                   "INNER JOIN " & _
                                   "(" & _
                                   "SELECT " & _
                                   "ROW_NUMBER() OVER(PARTITION BY YEAR(ExpDate) ORDER BY ExpDate, ExpYear, ExpNo) AS NewNo, " & _
                                   "YEAR(ExpDate) AS NewYear, " & _
                                   "ExpNo, " & _
                                   "ExpYear " & _
                                   "FROM ExpTitle" & _
                                   ") b " & _
                                   "ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear; " & _
                               " UPDATE ExpSettl " & _
                                   "SET ExpNo = b.NewNo, " & _
                                   "ExpYear = b.NewYear " & _
                                   "FROM ExpSettl a " & _
                                   "INNER JOIN " & _
                                   "(" & _
                                   "SELECT " & _
                                   "ROW_NUMBER() OVER(PARTITION BY YEAR(ExpDate) ORDER BY ExpDate, ExpYear, ExpNo) AS NewNo, " & _
                                   "YEAR(ExpDate) AS NewYear, " & _
                                   "ExpNo, " & _
                                   "ExpYear " & _
                                   "FROM ExpTitle" & _
                                   ") b " & _
                                   "ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear; " & _
                               " UPDATE JnvTitle " & _
                                   "SET JnvNo = b.NewNo, " & _
                                   "JnvYear = b.NewYear, " & _
                                   "JnvRef = CONVERT(bigint, '209'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))), " & _
                                   "JnvReference = LTRIM(STR(b.TWareNo))+'-'+LTRIM(STR(b.NewNo))+'-'+LTRIM(STR(b.NewYear)) " & _
                                   "FROM JnvTitle a " & _
                                   "INNER JOIN " & _
                                   "(" & _
                                   "SELECT " & _
                                   "ROW_NUMBER() OVER(PARTITION BY YEAR(ExpDate) ORDER BY ExpDate, ExpYear, ExpNo) AS NewNo, " & _
                                   "YEAR(ExpDate) AS NewYear, " & _
                                   "ExpNo, " & _
                                   "ExpYear, " & _
                                   "TWareNo " & _
                                   "FROM ExpTitle" & _
                                   ") b " & _
                                   "ON a.JnvNo = b.ExpNo AND a.JnvYear = b.ExpYear " & _
                                   "WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '209'; " & _
                               " UPDATE JnvDetails " & _
                                   "SET JnvNo = b.NewNo, " & _
                                   "JnvYear = b.NewYear, " & _
                                   "JnvRef = CONVERT(bigint, '209'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " & _
                                   "FROM JnvDetails a " & _
                                   "INNER JOIN " & _
                                   "(" & _
                                   "SELECT " & _
                                   "ROW_NUMBER() OVER(PARTITION BY YEAR(ExpDate) ORDER BY ExpDate, ExpYear, ExpNo) AS NewNo, " & _
                                   "YEAR(ExpDate) AS NewYear, " & _
                                   "ExpNo, " & _
                                   "ExpYear " & _
                                   "FROM ExpTitle" & _
                                   ") b " & _
                                   "ON a.JnvNo = b.ExpNo AND a.JnvYear = b.ExpYear " & _
                                   "WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '209'; " & _
                               " UPDATE ExpTitle " & _
                                   "SET ExpNo = b.NewNo, " & _
                                   "ExpYear = b.NewYear " & _
                                   "FROM ExpTitle a " & _
                                   "INNER JOIN " & _
                                   "(" & _
                                   "SELECT " & _
                                   "ROW_NUMBER() OVER(PARTITION BY YEAR(ExpDate) ORDER BY ExpDate, ExpYear, ExpNo) AS NewNo, " & _
                                   "YEAR(ExpDate) AS NewYear, " & _
                                   "ExpNo, " & _
                                   "ExpYear " & _
                                   "FROM ExpTitle" & _
                                   ") b " & _
                                   "ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear; " & _
                               " COMMIT TRANSACTION; "

                objConn.Open()
                Try
                    .ExecuteNonQuery()
                    MsgBox("Renumbering Complete", MsgBoxStyle.Information, "Renumbering")
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
                objConn.Close()

                ' The form closes whether renumbering worked or not.
                Me.Close()

            End With

        End If

    End Sub

    ''' <summary>
    ''' The confirmation and all the work happen in RenumberingExpNoYear.
    ''' </summary>
    Private Sub btnRenumbering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenumbering.Click
        Me.RenumberingExpNoYear()
    End Sub
#End Region

End Class

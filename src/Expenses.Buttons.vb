' Drives the expense form's New/Save, Modify/Save, Delete, Cancel/Close, navigation and
' list-search buttons. The button captions ("&New" or "&Save", "&Modify" or "&Save", "&Close" or
' "&Cancel") record whether the form is idle, adding or editing, and the handlers test those
' captions to choose what to do. A save runs ValidateBeforeSave and recomputes the unpaid rest,
' letting the user book any difference as credit or discount. It then writes the ExpTitle header
' through a parameterised command on the shared objConn and hands off to SaveExpensesDetails,
' SaveExpensesPayment, SaveInvAsJournal and InsertLog. Each navigation handler moves
' objCurrencyManager and then calls ShowPosition.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient
Partial Public Class Expenses
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks, in order, that a party is filled in, the reference is not empty and the total is not
    ''' zero. It stops at the first failure, shows a message, moves the user to the field to fix and
    ''' returns False. bResult is never changed, so True is returned only when all three checks
    ''' pass.
    ''' </summary>
    Private Function ValidateBeforeSave() As Boolean
        Dim bResult As Boolean = True
        ' A new record sets txtCompNo to "0", whose length is 1, so on a fresh form this check
        ' fails through the empty txtCompName. When cboType's value is 1 the name is typed
        ' directly. For other types the party is picked through btnPayTo, whose click is
        ' simulated.
        If txtCompName.TextLength = 0 Or txtCompNo.TextLength = 0 Then
            If cboType.SelectedValue = 1 Then
                MessageBox.Show("You should enter name before saving", "Attention")
                txtCompName.Focus()
            Else
                MessageBox.Show("You should select " & cboType.Text & " before saving", "Attention")
                btnPayTo.PerformClick()
            End If
            Return False
        End If

        ' In Visual Basic, comparing a String to Nothing with = treats Nothing as an empty string,
        ' so this catches an empty reference box.
        If txtReference.Text = Nothing Then
            MessageBox.Show("Please Enter Reference ", "Attention")
            txtReference.Focus()
            Return False
        End If
        ' The text is converted to a number for this comparison, so the "0.00" that btnNew places
        ' in txtTotal counts as zero.
        If txtTotal.Text = 0 Then
            MessageBox.Show("You should add Amount before saving Expenses ", "Attention")
            ' When the detail grid is shown, the total comes from its rows, so the user is sent
            ' there. Otherwise the total is typed directly.
            If grdExpDetails.Visible Then
                grdExpDetails.Focus()
            Else
                txtTotal.SelectAll()
            End If
            Return False
        End If

        Return bResult

    End Function

#Region "Navigation"
    ''' <summary>
    ''' Works in two phases keyed on the caption. With "&amp;New" it resets the form to a blank
    ''' expense and switches the caption to "&amp;Save". The next click, with "&amp;Save", validates
    ''' the entry and inserts it. Nothing happens if CheckConnection fails.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click

        With Me
            If CheckConnection() = False Then Return
            If btnNew.Text = "&New" Then
                .txtDate.Value = Now
                .txtExpYear.Text = Now.Year
                ' The number proposed here uses the current year. It is computed again at save
                ' time from the year of the chosen date.
                .txtExpNo.Text = FillInvAutoNbr("ExpTitle", "ExpNo", "ExpYear", Now.Year, objConn, "")
                ' The format keeps two to six decimals, so 1500 shows as "1,500.00" and 0.1234567
                ' shows as "0.123457".
                .txtRate.Text = SelectLastRate(.cboCurrency.SelectedValue).ToString("#,##0.00####")
                .txtReference.Text = ""
                .txtExpNote.Text = ""
                .txtTotal.Text = "0.00"
                .txtTotalVat.Text = "0.00"
                .txtTotalTTC.Text = "0.00"
                btnNew.Image = My.Resources.Save
                ' btnClose_Click and FindExpenses read these captions to detect that a new record
                ' is in progress.
                btnNew.Text = "&Save"
                btnClose.Text = "&Cancel"
                btnModify.Enabled = False
                ' The default currency is read from the first row of pDTConfig, which must
                ' therefore hold at least one row.
                .cboCurrency.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
                .cboAmountCurr.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
                .cboPaymentCategory.SelectedValue = 0
                .txtAmount.Text = "0.00"
                .txtCompNo.Text = "0"
                .txtCompName.Text = ""
                EnableButtons()
                ' Both tables are emptied before AddNewGrdExpRow, so the grid starts with a single
                ' blank row.
                .DTExpDetails.Clear()
                .DTExpPayment.Clear()
                AddNewGrdExpRow()
                .grdExpDetails.ReadOnly = False
            Else
                ' Only the Date part is compared, so any time on the lock day itself is rejected,
                ' as is every earlier day.
                If .txtDate.Value.Date <= pLockDate Then
                    MsgBox("The selected date is locked, you can not use it! " & vbCrLf & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                    Exit Sub
                End If
                Dim dr As DataRow
                ' Check Required data without saving
                If ValidateBeforeSave() = False Then Exit Sub
                ' RestAmountToPay is called while cboAmountCurr's value is 1, and the user's
                ' choice is put back afterwards. The result is shown in txtAmount rounded to two
                ' decimals.
                Dim pCurrencyIndex As Integer = .cboAmountCurr.SelectedValue
                .cboAmountCurr.SelectedValue = 1
                .txtAmount.Text = CType(RestAmountToPay(), Decimal).ToString("n2")
                .cboAmountCurr.SelectedValue = pCurrencyIndex

                ' A non-zero rest must be settled before saving. With no payments, the user may
                ' put the whole rest on account as a "Credit" row. Declining stops the save. With
                ' payments present, Yes books the rest as credit, No opens the discount entry
                ' through btnDiscount, and Cancel aborts.
                If .txtAmount.Text <> 0 Then
                    If .grdPayment.RowCount = 0 Then
                        If MessageBox.Show("You did not pay any amount, would you like to put the amount of " & .txtAmount.Text & " " & .cboAmountCurr.Text & " on account?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ExpSettlAddRow("Credit", 9, CDec(.txtAmount.Text), .cboAmountCurr.Text, .cboAmountCurr.SelectedValue, CDec(.txtAmountRate.Text), "0", "0", 0, Nothing, Date.MinValue, Nothing, 0, 0, PartNo)
                            ' The grid is checked again because the save continues only if a
                            ' payment row now actually exists.
                            If .grdPayment.RowCount = 0 Then Exit Sub
                        Else : Exit Sub
                        End If
                    Else
                        Select Case Windows.Forms.MessageBox.Show("There is difference of " & .txtAmount.Text & " " & .cboAmountCurr.Text & vbCrLf & "Click Yes to consider it as Credit or No as Discount", "Attention", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                ExpSettlAddRow("Credit", 9, CDec(.txtAmount.Text), .cboAmountCurr.Text, .cboAmountCurr.SelectedValue, CDec(.txtAmountRate.Text), "0", "0", 0, Nothing, Date.MinValue, Nothing, 0, 0, PartNo)
                            Case Windows.Forms.DialogResult.No
                                btnDiscount.PerformClick()
                            Case Else
                                Exit Sub
                        End Select
                    End If
                End If
                ' Commits any cell still being edited, so SaveExpensesDetails sees the last value
                ' typed.
                .grdExpDetails.EndEdit()
                ' The number and year are taken from the document date's year, not from the
                ' current year used when the form was reset.
                .txtExpNo.Text = FillInvAutoNbr("ExpTitle", "ExpNo", "ExpYear", .txtDate.Value.Year, objConn, "")
                .txtExpYear.Text = .txtDate.Value.Year
                Dim objSqlCommand As New SqlCommand()
                With objSqlCommand
                    ' The connection is opened here and closed on both the error path and the
                    ' success path before the later save calls run.
                    .Connection = objConn
                    objConn.Open()
                    With .Parameters
                        .AddWithValue("@ExpNo", txtExpNo.Text)
                        .AddWithValue("@ExpYear", txtExpYear.Text)
                        .AddWithValue("@CategNo", cboType.SelectedValue)
                        .AddWithValue("@SelectNo", txtCompNo.Text)
                        .AddWithValue("@SelectName", txtCompName.Text)
                        .AddWithValue("@ExpDate", txtDate.Value)
                        .AddWithValue("@ExpReference", txtReference.Text)
                        .AddWithValue("@ExpLowRate", CDec(txtRate.Text))
                        .AddWithValue("@ExpCurrency", cboCurrency.SelectedValue)
                        .AddWithValue("@ExpTotal", CDec(txtTotal.Text))
                        .AddWithValue("@ExpTotalVat", CDec(txtTotalVat.Text))
                        .AddWithValue("@EmpNo", pCurrentUser)
                        .AddWithValue("@ExpNote", txtExpNote.Text)
                        ' The reference joins the warehouse number, the expense number and the
                        ' year. For example, WareNo 3 and number 15 give "3-15/" followed by the
                        ' year.
                        .AddWithValue("@ExpRef", pDTConfig.Rows(0)("WareNo") & "-" & txtExpNo.Text & "/" & txtExpYear.Text)
                        .AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
                        .AddWithValue("@ExpTypeNo", cboPaymentCategory.SelectedValue)
                    End With

                    .CommandText = "INSERT INTO ExpTitle (ExpNo, ExpYear, CategNo, SelectNo, SelectName, ExpDate, ExpReference, ExpCurrency, ExpLowRate, ExpTotal, ExpTotalVat, EmpNo, ExpNote, ExpRef, TWareNo, ExpTypeNo)               VALUES (@ExpNo, @ExpYear, @CategNo, @SelectNo, @SelectName, @ExpDate, @ExpReference, @ExpCurrency, @ExpLowRate, @ExpTotal, @ExpTotalVat, @EmpNo, @ExpNote, @ExpRef, @TWareNo, @ExpTypeNo); "
                    Try
                        ' An SqlException is shown and the save stops before the details,
                        ' payments, journal and log below.
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error C1/1 " & ex.Message)
                        objConn.Close()
                        Exit Sub
                    End Try

                    objConn.Close()
                End With
                ' These steps run only after the header insert succeeds: details, then payments,
                ' then the journal entry, then the log line.
                SaveExpensesDetails()
                SaveExpensesPayment()
                SaveInvAsJournal(.txtExpNo.Text, .txtExpYear.Text, .cboType.SelectedValue, False)
                ' Apostrophes are removed from the name before it goes into the log text.
                InsertLog(.Name, "New Expenses: " & .txtExpNo.Text & "/" & .txtExpYear.Text & " Date: " & .txtDate.Value.Date & " Name: " & .txtCompName.Text.Replace("'", "") & " Total: " & .txtTotal.Text & "  " & .cboCurrency.Text, False)
                btnNew.Image = My.Resources.NewFile
                btnNew.Text = "&New"
                btnClose.Text = "&Close"
                btnModify.Enabled = True
                DisableButtons()
                ' The new number and year are appended to DTNoYear, and objCurrencyManager moves
                ' to its last position so the form shows the new entry.
                dr = DTNoYear.NewRow
                dr(0) = .txtExpNo.Text
                dr(1) = .txtExpYear.Text
                DTNoYear.Rows.Add(dr)
                .objCurrencyManager.Position = .objCurrencyManager.Count - 1
                ShowPosition()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Follows the same two-phase pattern as btnNew. The first click loads the detail grid, unlocks
    ''' the fields and disables New and the currency. The second click validates the entry and
    ''' updates the existing ExpTitle row.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        If btnModify.Text = "&Modify" Then
            With Me
                FillGrdExpensesDetails()
                .btnModify.Text = "&Save"
                .btnModify.Image = My.Resources.Save
                .btnClose.Text = "&Cancel"
                .btnNew.Enabled = False
                EnableButtons()
                .cboCurrency.Enabled = False

                ' The record's currency is locked while editing, and the amount currency is
                ' aligned with it.
                .cboAmountCurr.SelectedValue = .cboCurrency.SelectedValue
                If .grdExpDetails.RowCount = 0 Then AddNewGrdExpRow()

                ' Without the grid, the totals are typed by hand, so their boxes are unlocked.
                If Not .grdExpDetails.Visible Then
                    .txtTotal.ReadOnly = False
                    .txtTotalVat.ReadOnly = False
                End If
            End With
        Else
            With Me
                If .txtDate.Value.Date <= pLockDate Then
                    MsgBox("The selected date is locked, you can not use it! " & vbCrLf & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                    Exit Sub
                End If
                ' Check Required data without saving
                If ValidateBeforeSave() = False Then Exit Sub
                Dim pCurrencyIndex As Integer = .cboAmountCurr.SelectedValue
                .cboAmountCurr.SelectedValue = 1
                .txtAmount.Text = CType(RestAmountToPay(), Decimal).ToString("n2")
                .cboAmountCurr.SelectedValue = pCurrencyIndex

                If .txtAmount.Text <> 0 Then
                    If .grdPayment.RowCount = 0 Then
                        If MessageBox.Show("You did not pay any amount, would you like to put the amount of " & .txtAmount.Text & " " & .cboAmountCurr.Text & " on account?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            ' In this path the on-account row takes the full TTC total in the
                            ' record's currency at txtRate, with 0 as the last argument.
                            ExpSettlAddRow("Credit", 9, CDec(.txtTotalTTC.Text), .cboCurrency.Text, .cboCurrency.SelectedValue, CDec(.txtRate.Text), "0", "0", 0, Nothing, Date.MinValue, Nothing, 0, 0, 0)
                            If .grdPayment.RowCount = 0 Then Exit Sub
                        Else : Exit Sub
                        End If
                    Else
                        Select Case Windows.Forms.MessageBox.Show("There is difference of " & .txtAmount.Text & " " & .cboAmountCurr.Text & vbCrLf & "Click Yes to consider it as Credit or No as Discount", "Attention", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            Case Windows.Forms.DialogResult.Yes
                                ExpSettlAddRow("Credit", 9, CDec(.txtAmount.Text), .cboAmountCurr.Text, .cboAmountCurr.SelectedValue, CDec(.txtAmountRate.Text), "0", "0", 0, Nothing, Date.MinValue, Nothing, 0, 0, PartNo)
                            Case Windows.Forms.DialogResult.No
                                btnDiscount.PerformClick()
                            Case Else
                                Exit Sub
                        End Select
                    End If
                End If
                .grdExpDetails.EndEdit()
                Dim objSqlCommand As New SqlCommand()
                With objSqlCommand
                    .Connection = objConn
                    objConn.Open()
                    With .Parameters
                        .AddWithValue("@ExpNo", txtExpNo.Text)
                        .AddWithValue("@ExpYear", txtExpYear.Text)
                        .AddWithValue("@CategNo", cboType.SelectedValue)
                        .AddWithValue("@SelectNo", txtCompNo.Text)
                        .AddWithValue("@SelectName", txtCompName.Text)
                        .AddWithValue("@ExpReference", txtReference.Text)
                        .AddWithValue("@ExpDate", txtDate.Value)
                        .AddWithValue("@ExpCurrency", cboCurrency.SelectedValue)
                        .AddWithValue("@ExpLowRate", CDec(txtRate.Text))
                        .AddWithValue("@ExpTotal", CDec(txtTotal.Text))
                        .AddWithValue("@ExpTotalVat", CDec(txtTotalVat.Text))
                        .AddWithValue("@EmpNo", pCurrentUser)
                        .AddWithValue("@ExpNote", txtExpNote.Text)
                        .AddWithValue("@ExpRef", pDTConfig.Rows(0)("WareNo") & "-" & txtExpNo.Text & "/" & txtExpYear.Text)
                        .AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
                        .AddWithValue("@ExpTypeNo", cboPaymentCategory.SelectedValue)
                    End With
                    ' ExpNo and ExpYear appear only in the WHERE clause, so an edit never
                    ' renumbers the record. If no row matches, zero rows are changed and no
                    ' message is shown.
                    .CommandText = "UPDATE ExpTitle SET CategNo = @CategNo, SelectNo = @SelectNo, SelectName = @SelectName, ExpReference = @ExpReference, ExpDate = @ExpDate, ExpCurrency = @ExpCurrency, ExpLowRate = @ExpLowRate,     ExpTotal = @ExpTotal, ExpTotalVat = @ExpTotalVat, EmpNo = @EmpNo, ExpNote = @ExpNote, ExpRef = @ExpRef, TWareNo = @TWareNo, ExpTypeNo = @ExpTypeNo WHERE ExpNo = @ExpNo AND ExpYear = @ExpYear "
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MessageBox.Show("Error C2/5 " & ex.Message)
                        objConn.Close()
                        Exit Sub
                    End Try
                    objConn.Close()
                End With

                ' Unlike the New path, the log line is written here before the details, payments
                ' and journal are saved.
                InsertLog(.Name, "Edit Expenses: " & .txtExpNo.Text & "/" & .txtExpYear.Text & " Date: " & .txtDate.Value.Date & " Name: " & .txtCompName.Text.Replace("'", "") & " Total: " & .txtTotal.Text & "  " & .cboCurrency.Text, False)
                SaveExpensesDetails()
                SaveExpensesPayment()
                SaveInvAsJournal(.txtExpNo.Text, .txtExpYear.Text, .cboType.SelectedValue, False)
                .btnNew.Enabled = True
                .btnModify.Text = "&Modify"
                .btnModify.Image = My.Resources.Modif
                .btnClose.Text = "&Close"
                DisableButtons()
                ShowPosition()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Calls SaveInvAsJournal with True before removing anything. It then runs one batch: the
    ''' header, the details with InvTypeNo 1, the checks linked to Type 5 settlement rows that have
    ''' no TrsNo or TrsYear, and finally the settlement rows. The checks must be deleted before
    ''' ExpSettl because that delete finds them by joining through ExpSettl.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If CheckConnection() = False Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            SaveInvAsJournal(txtExpNo.Text, txtExpYear.Text, cboType.SelectedValue, True)
            ' The position to show afterwards is one before the current record, clamped at 0.
            ' Deleting at position 4 lands on 3, and deleting at 0 stays at 0.
            Dim pPosition As Integer = Me.BindingContext(DV).Position - 1
            If pPosition < 0 Then pPosition = 0
            Dim objSqlCommand As New SqlCommand()
            With objSqlCommand
                .Connection = objConn
                .Parameters.AddWithValue("@ExpNo", txtExpNo.Text)
                .Parameters.AddWithValue("@ExpYear", txtExpYear.Text)
                .CommandText = "DELETE FROM ExpTitle   WHERE ExpNo = @ExpNo AND ExpYear = @ExpYear; " & _
                     "DELETE FROM ExpDetails WHERE ExpNo = @ExpNo AND ExpYear = @ExpYear AND InvTypeNo = 1; " & _
                     "DELETE FROM Checks FROM ExpSettl a INNER JOIN Checks b ON a.CheckId = b.CheckId        WHERE b.CheckId <> 0 AND b.TrsNo IS NULL AND b.TrsYear IS NULL AND a.ExpNo = @ExpNo AND a.ExpYear = @ExpYear AND a.Type = 5; " & _
                     "DELETE FROM ExpSettl   WHERE ExpNo = @ExpNo AND ExpYear = @ExpYear; "
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error C3/3 " & ex.Message)
                    objConn.Close()
                    ' If the delete fails, SaveInvAsJournal is called again with False, the flag
                    ' the save paths use, to write the journal for this record back.
                    SaveInvAsJournal(txtExpNo.Text, txtExpYear.Text, cboType.SelectedValue, False)
                    Exit Sub
                End Try
                objConn.Close()
            End With
            InsertLog(Me.Name, "Delete Expenses: " & txtExpNo.Text & "/" & txtExpYear.Text & " Date: " & txtDate.Value.Date & " Name: " & txtCompName.Text.Replace("'", "") & " Total: " & txtTotal.Text & "  " & cboCurrency.Text, False)

            ' The current view row is deleted, and AcceptChanges then commits DTNoYear's pending
            ' changes.
            DV.Delete(Me.BindingContext(DV).Position)
            DTNoYear.AcceptChanges()
            ' When no records remain, the form removes its status-strip entry and closes.
            If DV.Count = 0 Then
                MainMenu.StatusStrip1.Items.Remove(MainMenu.MExpenses)
                Me.Close()
                Exit Sub
            Else
                objCurrencyManager.Position = pPosition
                ShowPosition()
            End If
        End If
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' A CurrencyManager keeps Position within the list bounds, so pressing Previous on the
        ' first record leaves it unchanged.
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub
    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        ' The same bounds apply, so pressing Next on the last record stays there.
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub
    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        ' With an empty list, Count - 1 is -1.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub
    Private Sub btnViewList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewList.Click
        ' The form name and the current number/year are passed to SaleList through these shared
        ' variables.
        pFormName = "Expenses"
        pProdNumber = txtExpNo.Text & "/" & txtExpYear.Text
        SaleList.ShowDialog(Me)
        SaleList.Dispose()
        ' After the dialog closes, the form jumps to whatever pInvNo and pInvYear hold.
        FindExpenses(pInvNo, pInvYear)
    End Sub
    ''' <summary>
    ''' Three cases are decided by the captions: cancel a new record, cancel an edit, or simply
    ''' close the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" And btnNew.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnClose.Text = "&Close"
                btnNew.Image = My.Resources.NewFile
                btnNew.Text = "&New"
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()
                If DV.Count = 0 Then
                    MainMenu.StatusStrip1.Items.Remove(MainMenu.MExpenses)
                    Me.Close()
                Else
                    ' After a new record is abandoned, the last existing record is shown.
                    objCurrencyManager.Position = objCurrencyManager.Count - 1
                    ShowPosition()
                End If
            End If
        ElseIf btnClose.Text = "&Cancel" And btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnClose.Text = "&Close"
                btnNew.Text = "&New"
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnNew.Enabled = True
                btnModify.Enabled = True
                DisableButtons()
                ' The edit is dropped by redisplaying the current position, without writing
                ' anything.
                ShowPosition()
            End If
        Else
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MExpenses)
            Me.Close()
            ' objConn is closed after the form is closed.
            objConn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Works only while the form is idle, so it cannot move away from an unsaved new record or
    ''' edit. A zero number or year is ignored.
    ''' </summary>
    Public Sub FindExpenses(ByVal pPurchNo As Integer, ByVal pPurchYear As Integer)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pPurchNo = 0 Or pPurchYear = 0 Then Exit Sub
            ' The sort order must match the key order given to Find: year first, then number.
            ' DV.Find returns -1 when no row matches.
            DV.Sort = "ExpYear, ExpNo"
            Dim objFind(1) As Object
            objFind(0) = pPurchYear
            objFind(1) = pPurchNo
            objCurrencyManager.Position = DV.Find(objFind)
            ShowPosition()
        End If
    End Sub

#End Region


End Class

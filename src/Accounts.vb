' Maintains the bank accounts of one bank in the BankAcc table through a record form, with the
' bank number read from Currency.txtCurrNo. FillDataSetAndView loads the list into DT, wraps it in
' DV and walks it with a CurrencyManager. BindFields binds the text boxes to DV, and ShowPosition
' copies the currency and cheque choices from the current row into their combos by hand. New and
' Modify each use their button caption as a two-step mode switch: the first click unlocks the
' fields, and the second validates, writes with a parameterised command, calls
' SaveSupCliEmpAsAccount, logs and reloads. Each reload must be followed by BindFields and
' ShowPosition, because DV is replaced every time. Delete is refused while Checks rows refer to
' the account.
Imports System.Data.SqlClient
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass
Public Class Accounts

#Region " Declarations "

    ''' <summary>
    ''' DA and DT hold the current bank's account list. DA's select command is rebuilt on every
    ''' FillDataSetAndView, so its parameter list never grows across reloads.
    ''' </summary>
    Dim DA As New SqlDataAdapter, DT As New DataTable
    ''' <summary>
    ''' DA7 and DA8 keep fixed queries, so they can be refilled unchanged each time the combos are
    ''' bound.
    ''' </summary>
    Dim DA7 As New SqlDataAdapter("SELECT * FROM Currencys ORDER BY CurrNo; ", objConn)
    Dim DA8 As New SqlDataAdapter("SELECT * FROM AccType ORDER BY AccNo; ", objConn)
    ''' <summary>
    ''' DA1/DT1 serve the duplicate-number check and DA2/DT2 the currency symbol lookup. Each call
    ''' replaces the select command before filling.
    ''' </summary>
    Dim DA1 As New SqlDataAdapter, DA2 As New SqlDataAdapter
    Dim DT1 As New DataTable, DT2 As New DataTable, DT7 As New DataTable, DT8 As New DataTable

    ''' <summary>
    ''' Replaced on every reload, so a binding made to an earlier view is stale until BindFields
    ''' runs again.
    ''' </summary>
    Dim DV As DataView

    ''' <summary>
    ''' Position tracker for DV. It is taken again from BindingContext after each reload, because
    ''' the new DV gets its own manager.
    ''' </summary>
    Private objCurrencyManager As CurrencyManager

#End Region

#Region " Functions & Methods "

    ''' <summary>
    ''' Reloads the current bank's accounts ordered by AccNo and resets both the view and the
    ''' position manager. It only ever disables buttons, when the list is empty; turning them back
    ''' on is left to the callers.
    ''' </summary>
    Private Sub FillDataSetAndView()
        'Fill DataSet from Database using the DataAdapter
        DT.Clear()
        With DA
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "Select * From BankAcc WHERE BankNo = @BankNo Order By AccNo "
                ' The bank number is the text of Currency.txtCurrNo, passed as a parameter rather
                ' than joined into the SQL.
                .Parameters.AddWithValue("@BankNo", Currency.txtCurrNo.Text)
            End With
        End With
        DA.Fill(DT)

        DV = New DataView(DT)

        ' A new DV gets a new CurrencyManager, whose position starts at 0, or at -1 when the table
        ' is empty.
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)
        SelectFirstCurrency()

        ' With no accounts there is nothing to modify, delete, list or move through, so only New
        ' stays usable.
        If DT.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnList.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Binds cboCurrency to all currencies, showing the symbol and storing CurrNo. With no currency
    ''' defined the form can't save an account, so the currency screen is opened and this form is
    ''' closed.
    ''' </summary>
    Private Sub FillandBindCboCurrency()
        'Bind Controls to Data
        DT7.Clear()
        DA7.Fill(DT7)
        With cboCurrency
            .DataSource = DT7
            .DisplayMember = "CurrSymb"
            .ValueMember = "CurrNo"
        End With
        If DT7.Rows.Count = 0 Then
            MsgBox("You Have To Create Currency First")
            MainMenu.CurrencyToolStripMenuItem.PerformClick()
            ' Closed once Load is over: Mono's Show fails on an MDI child closed in its own Load.
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the currency combo. Account types are shown by name with their number as the
    ''' value, and with no type the type screen is opened and this form closes once its Load has
    ''' ended.
    ''' </summary>
    Private Sub FillandBindCboType()
        'Bind Controls to Data
        DT8.Clear()
        DA8.Fill(DT8)
        With cboType
            .DataSource = DT8
            .DisplayMember = "AccName"
            .ValueMember = "AccNo"
        End With
        If DT8.Rows.Count = 0 Then
            MsgBox("You Have To Create Account Type First")
            MainMenu.AccountsTypeToolStripMenuItem.PerformClick()
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub

    ''' <summary>
    ''' Builds an in-memory two-row table for cboCheck. The value is a .rpt file name and the text
    ''' is a display label, so the CheckName saved for an account is one of those file names.
    ''' </summary>
    Private Sub FillCboCheck()
        Dim DT9 As New DataTable, DR As DataRow : With DT9
            If .Columns.Count = 0 Then
                .Columns.Add("No") : .Columns.Add("Type", Type.GetType("System.String"))
                If .Rows.Count = 0 Then
                    DR = .NewRow : DR(0) = "CrCheque.rpt" : DR(1) = "BLOM Bank"
                    .Rows.Add(DR)
                    DR = .NewRow : DR(0) = "CrCheque2.rpt" : DR(1) = "Fransabank"
                    .Rows.Add(DR)
                End If
            End If
        End With
        With cboCheck
            .DataSource = DT9
            .DisplayMember = "Type"
            .ValueMember = "No"
        End With
    End Sub

    ''' <summary>
    ''' Puts the symbol of currency number 1 into lblCurr1. If that currency does not exist, the
    ''' label keeps its previous text.
    ''' </summary>
    Private Sub SelectFirstCurrency()
        'Select First Currency Symbol
        DT2.Clear()
        With DA2
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "Select CurrSymb From Currencys WHERE CurrNo = 1 "
            End With
            .Fill(DT2)
            If DT2.Rows.Count <> 0 Then
                lblCurr1.Text = DT2.Rows(0).Item("CurrSymb")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Fills DT1 with any account in the same bank that already uses the typed account number; an
    ''' empty DT1 means the number is free. The command is rebuilt on each call, so each parameter
    ''' is added once per query.
    ''' </summary>
    Private Sub CheckForDuplicateAccNumber()
        DT1.Clear()
        With DA1
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' This looks for another account of the same bank with the same account number.
                ' Excluding the current AccNo keeps an edited record from matching itself. Callers
                ' read the result from DT1.Rows.Count.
                .CommandText = "Select AccNumber From BankAcc WHERE  " & _
                               "BankNo = @BankNo AND AccNumber = @AccNumber AND AccNo <> @AccNo "
                .Parameters.AddWithValue("@BankNo", Currency.txtCurrNo.Text)
                .Parameters.AddWithValue("@AccNumber", txtAccNumber.Text)
                .Parameters.AddWithValue("@AccNo", txtAccNo.Text)
            End With
            .Fill(DT1)
        End With
    End Sub

    ''' <summary>
    ''' Returns how many Checks rows refer to this account of this bank. The CTE yields one row
    ''' holding the count and the outer SUM returns that count: 3 linked cheques give 3, none give
    ''' 0.
    ''' </summary>
    Private Function CheckForDelete() As Integer
        ' Starting at 1 means a SqlException leaves the result at 1. Callers then treat a failed
        ' query as linked records, which blocks the delete or the currency change.
        Dim Intnbr As Integer, cmd As New SqlCommand : Intnbr = 1
        With cmd
            .Connection = objConn
            .CommandText = "WITH vAllBankAcc AS ( Select COUNT(*) AS BankNo From Checks " _
            & " WHERE AccNo = @AccNo AND BankNo = @BankNo) " & _
            " SELECT SUM(BankNo) FROM vAllBankAcc "
            .Parameters.AddWithValue("@AccNo", txtAccNo.Text)
            .Parameters.AddWithValue("@BankNo", Currency.txtCurrNo.Text)
            objConn.Open()
            Try
                Intnbr = .ExecuteScalar()
            Catch sqlex As SqlException
                MsgBox(sqlex.Message)
            End Try
            objConn.Close()
        End With
        CheckForDelete = Intnbr
    End Function
    ''' <summary>
    ''' Refreshes both lookup combos, then rebinds the text boxes to the current DV. Clearing first
    ''' matters: adding a second binding to the same property throws, and the old bindings would
    ''' still point at the replaced view.
    ''' </summary>
    Private Sub BindFields()
        'Bind Controls to Data
        FillandBindCboCurrency() : FillandBindCboType()

        txtAccNo.DataBindings.Clear()
        txtAccNumber.DataBindings.Clear()
        txtDate.DataBindings.Clear()
        txtDesc.DataBindings.Clear()
        txtRemarks.DataBindings.Clear()

        ' txtDate is bound through Value, not Text, so the date column drives the picker directly.
        txtDate.DataBindings.Add("Value", DV, "AccDate")
        txtAccNo.DataBindings.Add("TEXT", DV, "AccNo")
        txtAccNumber.DataBindings.Add("TEXT", DV, "AccNumber")
        txtDesc.DataBindings.Add("TEXT", DV, "AccDescription")
        txtRemarks.DataBindings.Add("TEXT", DV, "AccNote")

    End Sub

    ''' <summary>
    ''' The currency and cheque combos are not data-bound, so this copies AccCurrency and CheckName
    ''' of the current DV row into them, and every move must call it afterwards. The caption reads
    ''' "3 of 10" for Position 2, and "0 of 0" for an empty list because Position is then -1.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            cboCurrency.SelectedValue = DV.Item(objCurrencyManager.Position).Item("AccCurrency")
            cboCheck.SelectedValue = DV.Item(objCurrencyManager.Position).Item("CheckName")
        End If
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
    End Sub

#End Region

#Region " Event Procedures "

    ''' <summary>
    ''' The caption is the mode flag: &amp;New unlocks an empty record, and &amp;Save validates and
    ''' inserts it. Navigation stays disabled until the insert succeeds.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            'Clear all textboxes
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnList.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False

            txtDate.Value = Now()
            cboCurrency.SelectedIndex = 0 : cboType.SelectedIndex = 0
            txtAccNumber.Text = "" : txtDesc.Text = "" : txtRemarks.Text = ""
            ' txtBalance is neither bound nor saved; it only shows 0.00 for the new account.
            txtBalance.Text = "0.00"

            txtDate.Enabled = True
            cboCurrency.Enabled = True : cboType.Enabled = True
            txtAccNumber.ReadOnly = False : txtDesc.ReadOnly = False : txtRemarks.ReadOnly = False
            cboCheck.Enabled = True
            txtAccNumber.Focus()

            ' Get new Record ID
            txtAccNo.Text = AlvetraClass.FillInvAutoNbr("BankAcc", "AccNo", "BankNo", Currency.txtCurrNo.Text, objConn, "")
        Else
            'Save record to database
            If txtAccNumber.TextLength = 0 Then
                ' An empty number is rejected before any database work, and the form stays in Save
                ' mode.
                MessageBox.Show("Account Number Can Not Be Empty")
                txtAccNumber.Focus()
            Else
                ' CheckForDuplicateAccNumber fills DT1, which is read right after, so the two must
                ' stay together.
                CheckForDuplicateAccNumber()
                If DT1.Rows.Count <> 0 Then
                    MessageBox.Show("Account Number Already Existing Select Other Account", "Attention!")
                Else
                    ' The number is issued again at save time, replacing the one shown since New
                    ' was clicked. This fresh value is both inserted and logged.
                    txtAccNo.Text = AlvetraClass.FillInvAutoNbr("BankAcc", "AccNo", "BankNo", Currency.txtCurrNo.Text, objConn, "")
                    'Save events
                    Dim InsertCommand As New SqlClient.SqlCommand
                    With InsertCommand
                        .Connection = objConn
                        .CommandText = "INSERT INTO BankAcc " & _
                                            "(BankNo, AccNo, AccNumber, AccDescription, AccDate, AccType, " & _
                                            "AccCurrency, AccNote, CheckName) " & _
                                            "VALUES (@BankNo, @AccNo, @AccNumber, @AccDescription, @AccDate, " & _
                                            "@AccType, @AccCurrency, @AccNote, @CheckName) "
                        With .Parameters
                            .AddWithValue("@BankNo", Currency.txtCurrNo.Text)
                            .AddWithValue("@AccNo", txtAccNo.Text)
                            .AddWithValue("@AccNumber", txtAccNumber.Text)
                            .AddWithValue("@AccDescription", txtDesc.Text)
                            ' Only the date part is stored, dropping the time that Now() put into
                            ' the picker.
                            .AddWithValue("@AccDate", txtDate.Value.Date)
                            ' Each SelectedValue follows its combo's ValueMember: the type number,
                            ' CurrNo, and the .rpt file name for CheckName.
                            .AddWithValue("@AccType", cboType.SelectedValue)
                            .AddWithValue("@AccCurrency", cboCurrency.SelectedValue)
                            .AddWithValue("@AccNote", txtRemarks.Text)
                            .AddWithValue("@CheckName", cboCheck.SelectedValue)
                        End With

                        ' On a SqlException the connection is closed and the sub exits, leaving
                        ' the form in Save mode with the typed values still in place.
                        objConn.Open()
                        Try
                            .ExecuteNonQuery()
                        Catch sqlex As SqlException
                            Windows.Forms.MessageBox.Show(sqlex.Message)
                            objConn.Close()
                            Exit Sub
                        End Try
                        objConn.Close()
                    End With

                    ' Called with False after a successful insert or update, and with True before
                    ' a delete.
                    ModuleConfigure.SaveSupCliEmpAsAccount("BankAcc", "AccNo", "AccNumber", 5, 18, _
                                            "DebitAccId", txtAccNo.Text, "", False, Currency.txtCurrNo.Text)

                    ' Single quotes are stripped from the account number in the log text.
                    AlvetraClass.InsertLog(Me.Name, "New Bank Account: " & txtAccNo.Text & " Date: " & _
                                             txtDate.Value.Date & " Number: " & _
                                             txtAccNumber.Text.Replace("'", "") & "  " & cboCurrency.Text, False)

                    'Fill DataSet and Bind Controls to Data
                    FillDataSetAndView() : BindFields()

                    'Move to newly Added Record
                    objCurrencyManager.Position = objCurrencyManager.Count - 1
                    ' Position was just set to the last row. Because the list is ordered by AccNo,
                    ' that row is the new account when its number is the highest, and ShowPosition
                    ' then syncs the combos to it.
                    ShowPosition()

                    ' Back to browse mode: buttons on again and fields locked.
                    btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
                    btnModify.Enabled = True
                    btnDelete.Enabled = True
                    btnList.Enabled = True
                    btnMoveFirst.Enabled = True
                    btnMoveLast.Enabled = True
                    btnMoveNext.Enabled = True
                    btnMovePrevious.Enabled = True
                    txtDate.Enabled = False
                    cboCurrency.Enabled = False : cboType.Enabled = False
                    txtAccNumber.ReadOnly = True : txtDesc.ReadOnly = True
                    txtRemarks.ReadOnly = True
                    cboCheck.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same two-step caption switch as New. Entering edit mode also runs CheckForDelete to decide
    ''' whether the currency may be changed.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then : btnNew.Enabled = False
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save : btnDelete.Enabled = False
            btnList.Enabled = False : btnMoveFirst.Enabled = False : btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False : btnMovePrevious.Enabled = False
            txtDate.Enabled = True : cboCurrency.Enabled = True : cboType.Enabled = True
            txtAccNumber.ReadOnly = False : txtDesc.ReadOnly = False
            txtRemarks.ReadOnly = False : cboCheck.Enabled = True

            ' A linked cheque, or a failed count (which returns 1), keeps the currency combo
            ' locked while editing.
            Dim Intnbr As Integer = CheckForDelete() : If Intnbr <> 0 Then cboCurrency.Enabled = False
        Else
            If txtAccNumber.TextLength = 0 Then
                MessageBox.Show("Account Number Can Not Be Empty")
                txtAccNumber.Focus()
                ' Exiting here keeps the form in edit mode so the number can be typed again.
                Exit Sub
            Else
                CheckForDuplicateAccNumber()
                If DT1.Rows.Count <> 0 Then
                    MessageBox.Show("Account Number Already Existing Select Other Account", "Attention!")
                Else
                    'Update Events
                    Dim UpdateCommand As New SqlClient.SqlCommand
                    ' The position is saved before the reload, because FillDataSetAndView creates
                    ' a new manager that starts at the first row.
                    Dim intPos As Integer = objCurrencyManager.Position

                    With UpdateCommand
                        .Connection = objConn
                        ' BankNo and AccNo only identify the row; the update never changes them.
                        .CommandText = "UPDATE BankAcc SET " & _
                                              "AccNumber = @AccNumber, AccDescription = @AccDescription, " & _
                                              "AccDate = @AccDate, AccType = @AccType, " & _
                                              "AccCurrency = @AccCurrency, AccNote = @AccNote, " & _
                                              "CheckName = @CheckName " & _
                                            "WHERE  BankNo = @BankNo AND AccNo = @AccNo "
                        With .Parameters
                            .AddWithValue("@BankNo", Currency.txtCurrNo.Text)
                            .AddWithValue("@AccNo", txtAccNo.Text)
                            .AddWithValue("@AccNumber", txtAccNumber.Text)
                            .AddWithValue("@AccDescription", txtDesc.Text)
                            .AddWithValue("@AccDate", txtDate.Value.Date)
                            .AddWithValue("@AccType", cboType.SelectedValue)
                            .AddWithValue("@AccCurrency", cboCurrency.SelectedValue)
                            .AddWithValue("@AccNote", txtRemarks.Text)
                            .AddWithValue("@CheckName", cboCheck.SelectedValue)
                        End With

                        ' Same failure path as the insert: the form stays in edit mode with the
                        ' user's changes.
                        objConn.Open()
                        Try
                            .ExecuteNonQuery()
                        Catch sqlex As SqlException
                            MessageBox.Show(sqlex.Message)
                            objConn.Close()
                            Exit Sub
                        End Try
                        objConn.Close()
                    End With

                    ModuleConfigure.SaveSupCliEmpAsAccount("BankAcc", "AccNo", "AccNumber", 5, 18, _
                                            "DebitAccId", txtAccNo.Text, "", False, Currency.txtCurrNo.Text)

                    AlvetraClass.InsertLog(Me.Name, "Edit Bank Account: " & txtAccNo.Text & " Date: " & _
                                             txtDate.Value.Date & " Number: " & _
                                             txtAccNumber.Text.Replace("'", "") & "  " & cboCurrency.Text, False)

                    'Fill DataSet and Bind Controls to Data
                    FillDataSetAndView() : BindFields()

                    'Move to previous position
                    objCurrencyManager.Position = intPos : ShowPosition()

                    ' Back to browse mode. cboCurrency is locked again whatever CheckForDelete
                    ' decided.
                    btnNew.Enabled = True : btnModify.Text = "&Modify"
                    btnModify.Image = My.Resources.Modif : btnDelete.Enabled = True
                    btnList.Enabled = True : btnMoveFirst.Enabled = True : btnMoveLast.Enabled = True
                    btnMoveNext.Enabled = True : btnMovePrevious.Enabled = True
                    txtDate.Enabled = False
                    cboCurrency.Enabled = False : cboType.Enabled = False
                    txtAccNumber.ReadOnly = True : txtDesc.ReadOnly = True
                    txtRemarks.ReadOnly = True : cboCheck.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refuses to delete an account that any cheque refers to, then asks for confirmation.
    ''' SaveSupCliEmpAsAccount runs with True before the DELETE.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim Intnbr As Integer = CheckForDelete()

        If Intnbr <> 0 Then
            ' n0 formats the count with group separators, so 1234 shows as 1,234 in an English
            ' culture.
            MsgBox("There is " & Intnbr.ToString("n0") & " Record linked to this Item! you can not delete", MsgBoxStyle.Critical, "Attention")
            Exit Sub
        End If
        If MessageBox.Show("Are You Sure You Want To Delete This Account?", "Delete", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            ModuleConfigure.SaveSupCliEmpAsAccount("BankAcc", "AccNo", "AccNumber", 5, 18, _
                                            "DebitAccId", txtAccNo.Text, "", True, Currency.txtCurrNo.Text)

            Dim DeleteCommand As New SqlClient.SqlCommand
            ' Targets the row before the deleted one: deleting at position 4 lands on 3, and
            ' deleting the first row clamps to 0.
            Dim intPos As Integer = Me.BindingContext(DV).Position - 1
            If intPos < 0 Then intPos = 0

            With DeleteCommand
                .Connection = objConn

                .CommandText = "DELETE FROM BankAcc " & _
                                        "WHERE BankNo = @BankNo AND AccNo = @AccNo "
                .Parameters.AddWithValue("@BankNo", Currency.txtCurrNo.Text)
                .Parameters.AddWithValue("@AccNo", txtAccNo.Text)

                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch sqlex As Exception
                    ' This catch takes any Exception, while the insert and update paths catch only
                    ' SqlException.
                    MsgBox(sqlex.Message)
                    objConn.Close()
                    ' The BankAcc row is still there, so its ledger mirror is saved again.
                    ModuleConfigure.SaveSupCliEmpAsAccount("BankAcc", "AccNo", "AccNumber", 5, 18, _
                                            "DebitAccId", txtAccNo.Text, "", False, Currency.txtCurrNo.Text)
                    Exit Sub
                End Try
                objConn.Close()
            End With
            ' Logged after the DELETE but before the reload, while the text boxes still show the
            ' deleted account's values.
            AlvetraClass.InsertLog(Me.Name, "Delete Bank Account: " & txtAccNo.Text & " Date: " & _
                                     txtDate.Value.Date & " Number: " & _
                                     txtAccNumber.Text.Replace("'", "") & "  " & cboCurrency.Text, False)

            'Fill DataSet and Bind Controls to Data
            FillDataSetAndView() : BindFields()

            'Move to previous position
            Me.BindingContext(DV).Position = intPos : ShowPosition()

        End If
    End Sub

    ''' <summary>
    ''' CurrencyManager clamps Position to the range 0 to Count-1, so Previous on the first row and
    ''' Next on the last row stay where they are.
    ''' </summary>
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        objCurrencyManager.Position -= 1 : ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1 : ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0 : ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1 : ShowPosition()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters here: DV must exist before BindFields, and cboCheck must be filled before
    ''' ShowPosition sets its value.
    ''' </summary>
    Private Sub Accounts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The bank name comes from Currency.txtCurrName, the same form that supplies the bank
        ' number.
        lblTitle.Text = "Accounts of Bank " & Currency.txtCurrName.Text

        ' Centres the title horizontally: an 800-wide form and a 200-wide label give x = 400 - 100
        ' = 300.
        lblTitle.Location = New System.Drawing.Point(Me.Size.Width / 2 - lblTitle.Size.Width / 2, 0)

        FillDataSetAndView() : FillCboCheck() : BindFields() : ShowPosition()

        ' The form opens on the last account. PerformClick does nothing before the form is shown,
        ' so the handler is called, and with no rows the button is disabled and it is not.
        If btnMoveLast.Enabled Then btnMoveLast_Click(btnMoveLast, EventArgs.Empty)
    End Sub

#End Region

End Class

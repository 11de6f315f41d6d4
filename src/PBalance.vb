' A form that lists, adds and deletes previous-balance amounts held in the PBalance table for
' clients, organizations and suppliers. The fill method joins each balance to the matching party
' name and currency symbol into DT, and binds the grid to a DataView DV over it. The same DT is
' then changed in place by adding, deleting, prefix search and filtering. Add and delete both
' refuse dates on or before pLockDate, and each opens and closes the shared objConn around its own
' commands. A further routine builds accounting journal rows from ComTitle.
Imports System.Data.SqlClient
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass
Public Class PBalance
    ''' <summary>
    ''' Holds the grid's rows for the whole life of the form. It is cleared and refilled by
    ''' FillGrdBalance, and btnAdd_Click appends rows to it directly.
    ''' </summary>
    Dim DT As New DataTable
    ''' <summary>
    ''' Stays Nothing until the first fill succeeds, which lets the Load handler detect a failed
    ''' query. The search box sets RowFilter on it.
    ''' </summary>
    Dim DV As DataView
    ''' <summary>
    ''' Stays False while Load fills the currency combo, so that cboCurrency_SelectedIndexChanged
    ''' does not look up rates before the form is ready.
    ''' </summary>
    Dim FormFinishLoad As Boolean = False

    ''' <summary>
    ''' Builds a WHERE clause from the party-type radio buttons. If none of the three is checked
    ''' (the All option), strWhere stays empty and every balance row is returned.
    ''' </summary>
    Private Sub FillGrdBalance()
        Dim strWhere As String = ""

        If rBtnClients.Checked = True Then
            strWhere = "WHERE a.SelectType = 1 "
            ' The @SelectNo filter and its parameter both depend on the same TextLength test, so
            ' the placeholder never appears without a value.
            If txtSelectNo.TextLength <> 0 Then
                strWhere &= " And a.SelectNo = @SelectNo"
            End If
        ElseIf rBtnOrg.Checked = True Then
            strWhere = "WHERE a.SelectType = 2 "
            If txtSelectNo.TextLength <> 0 Then
                strWhere &= " And a.SelectNo = @SelectNo"
            End If
        ElseIf rBtnSupp.Checked = True Then
            strWhere = "WHERE a.SelectType = 3 "
            If txtSelectNo.TextLength <> 0 Then
                strWhere &= " And a.SelectNo = @SelectNo"
            End If
        End If

        Dim DA As New SqlDataAdapter
        ' Clearing keeps the existing column schema, so a refill reuses the same columns and the
        ' grid bindings stay valid.
        DT.Clear()

        With DA
            .SelectCommand = New SqlClient.SqlCommand

            With .SelectCommand
                .Connection = objConn
                ' Each CTE maps one party table to a common shape (SelectNo, SelectName,
                ' SelectType, TypeName), with type codes 1, 2 and 3 matching the radio buttons.
                ' The LEFT join keeps balances whose party is missing, giving them a null Name.
                ' The inner join to Currencys drops rows with an unknown CurrNo. btnAdd_Click
                ' fills new rows by ordinal, so it depends on this column order.
                .CommandText = "WITH vCli " & _
                                       " AS " & _
                                       "( " & _
                                       "   SELECT ClientNo AS SelectNo, ClientName AS SelectName, 1 AS SelectType, 'Client' AS TypeName " & _
                                       "   FROM Clients), " & _
                               "vOrg " & _
                                    " AS " & _
                                    "( " & _
                                    "   SELECT OrgNo AS SelectNo, OrgName AS SelectName, 2 AS SelectType, 'Organization' AS TypeName " & _
                                    "   FROM Organizations), " & _
                               "vSupp AS " & _
                                    "( " & _
                                    "   SELECT SupNo AS SelectNo, SupName AS SelectName, 3 AS SelectType, 'Supplier' AS TypeName " & _
                                    "   FROM Suppliers),  " & _
                               "vAll " & _
                                    " AS " & _
                                    "( SELECT * FROM vCli UNION ALL SELECT * FROM vOrg UNION ALL SELECT * FROM vSupp) " & _
                               " SELECT b.TypeName AS 'Type', a.Date, b.SelectName AS Name, a.Amount, a.LowRate AS Rate, c.CurrSymb AS 'Curr.', " & _
                                    "       a.SelectNo, a.SelectType, a.Id" & _
                                    " FROM   PBalance a LEFT OUTER JOIN vAll b ON a.SelectType = b.SelectType AND a.SelectNo = b.SelectNo " & _
                                    "                   INNER JOIN Currencys c ON a.CurrNo = c.CurrNo " & _
                                     strWhere

                If txtSelectNo.TextLength <> 0 Then
                    .Parameters.AddWithValue("@SelectNo", txtSelectNo.Text)
                End If

            End With
            Try
                ' If the query fails, the method exits before DV is assigned. On the first load DV
                ' is then still Nothing, and the Load handler closes the form.
                .Fill(DT)
                DV = New DataView(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End With

        grd.DataSource = DV
        ' The Rate column is loaded so that added rows carry it, but it is kept out of view.
        grd.Columns("Rate").Visible = False


    End Sub
    Private Sub PBalance_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Adds this form's indicator to the main menu's status strip. Each path that closes the
        ' form removes it again.
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MPBal})
        MainMenu.MPBal.ForeColor = Color.Blue


        ' Runs while FormFinishLoad is still False, so any selection change fired by filling the
        ' combo is ignored.
        Call AlvetraClass.FillCboCurrency(cboCurrency, False)
        FillGrdBalance()
        If DV Is Nothing Then
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MPBal)
            Me.Close()
            Exit Sub
        End If

        ' The delete button column is unbound. grd_CellClick recognises it by the name
        ' grdBtnDelete.
        Dim pBtnDelete As New DataGridViewButtonColumn

        With pBtnDelete
            .Name = "grdBtnDelete"
            .DataPropertyName = "grdBtnDelete"
            .HeaderText = ""
            .Text = "x"
            .UseColumnTextForButtonValue = True
            .Width = 20

        End With

        Try
            ' Inserting at Columns.Count places the button after all the data columns.
            grd.Columns.Insert(Me.grd.Columns.Count, pBtnDelete)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Call ArrangeColumns()

        FormFinishLoad = True
    End Sub
    ''' <summary>
    ''' Gives fixed widths to Type, Date, Curr. and Amount and hands the rest to Name. For example,
    ''' with a grid 700 wide: 700 − 40 = 660, and 660 − 80 − 70 − 50 − 110 = 350 for Name.
    ''' </summary>
    Private Sub ArrangeColumns()
        With grd

            Dim pWidth As Integer = grd.Width - 40

            'Set columns settings
            '------------------------
            .Columns("Type").Width = 80
            pWidth = pWidth - 80

            .Columns("Type").ReadOnly = True

            .Columns("Date").Width = 70
            pWidth = pWidth - 70
            .Columns("Date").ReadOnly = True

            .Columns("Curr.").Width = 50
            pWidth = pWidth - 50
            .Columns("Curr.").ReadOnly = True

            .Columns("SelectNo").Visible = False
            .Columns("SelectNo").ReadOnly = True

            .Columns("SelectType").Visible = False
            .Columns("SelectType").ReadOnly = True

            .Columns("Id").Visible = False
            .Columns("Id").ReadOnly = True


            With .Columns("Amount")
                .ReadOnly = True
                .Width = 110
                pWidth = pWidth - 110
                ' Shows 0 for a null amount, and "n" formats the number with group separators.
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n"

            End With

            .Columns("Name").Width = pWidth
            .Columns("Name").ReadOnly = True


        End With
    End Sub
    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MPBal)

        Me.Close()
    End Sub

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click

        ' Balances dated on or before the lock date cannot be added. The same rule blocks deletion
        ' in grd_CellClick.
        If Me.txtDate.Value.Date <= pLockDate Then
            MsgBox("The selected date is locked, you can not add balance! " & vbCrLf & "Please select different date.", MsgBoxStyle.Information, "Attention!")
            Exit Sub
        End If

        ' Maps the checked radio button to the SelectType codes used in the fill query's CTEs.
        Dim selType As Integer = 0
        Dim strSelType As String = ""

        If rBtnClients.Checked = True Then
            selType = 1
            strSelType = "Client"
        ElseIf rBtnOrg.Checked = True Then
            selType = 2
            strSelType = "Organization"
        ElseIf rBtnSupp.Checked = True Then
            selType = 3
            strSelType = "Supplier"
        End If

        If txtSelectNo.TextLength = 0 Then
            MsgBox("Select name first")
            btnName.PerformClick()
            Exit Sub
        End If
        ' Stops when the amount text equals zero, so a zero balance is never inserted.
        If txtAmount.Text = 0 Then
            MsgBox("You should enter amount first")
            txtAmount.Focus()
            txtAmount.SelectAll()
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you want to add " & txtAmount.Text & " " & cboCurrency.SelectedItem("CurrSymb") & " to " & txtSelectName.Text & "'s account as previous balance?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

            Dim COMM As New SqlCommand


            Dim AutoID As Integer = 0
            With COMM
                .Connection = objConn
                ' The new Id is one more than the current maximum, or 1 when the table is empty.
                ' AutoID = 0 therefore means no usable value came back.
                .CommandText = "SELECT COALESCE(MAX(Id),0)+1 AS AutoId FROM PBalance; "
                Try
                    ' The connection opened here stays open for the INSERT below, which reuses the
                    ' same command object with new text and parameters.
                    objConn.Open()
                    AutoID = .ExecuteScalar

                Catch ex As Exception
                    objConn.Close()
                    MessageBox.Show(ex.Message & "Error 1")
                    Exit Sub
                End Try
                If AutoID = 0 Then
                    objConn.Close()
                    Exit Sub
                End If

                ' The party number comes from txtSelectNo, which is filled by the picker in
                ' btnName_Click.
                .CommandText = "INSERT INTO PBalance (SelectType, SelectNo, Date, Amount, CurrNo, Id, LowRate) " & _
                              "VALUES (@SelectType, @SelectNo, @Date, @Amount, @CurrNo, @Id, @LowRate); "
                With .Parameters
                    .AddWithValue("@SelectType", selType)
                    .AddWithValue("@SelectNo", txtSelectNo.Text)
                    .AddWithValue("@Date", txtDate.Value.Date)
                    .AddWithValue("@Amount", CDec(txtAmount.Text))
                    .AddWithValue("@CurrNo", cboCurrency.SelectedValue)
                    .AddWithValue("@Id", AutoID)
                    ' LowRate comes from txtRate, which cboCurrency_SelectedIndexChanged fills
                    ' with the last known rate.
                    .AddWithValue("@LowRate", CDec(txtRate.Text))

                End With
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    objConn.Close()
                    MessageBox.Show(ex.Message & "Error 2")
                    Exit Sub
                End Try
                objConn.Close()
            End With

            'Add balance to grid fill
            '-------------------------------
            Dim newRow As DataRow
            ' Appends the saved row to DT so the grid shows it without another query. The item
            ' indexes 0 to 8 follow the column order of the fill SELECT: Type, Date, Name, Amount,
            ' Rate, Curr., SelectNo, SelectType, Id.
            newRow = DT.NewRow()
            newRow.Item(0) = strSelType
            newRow.Item(1) = txtDate.Value.Date
            newRow.Item(2) = txtSelectName.Text
            newRow.Item(3) = CDec(txtAmount.Text)
            newRow.Item(4) = CDec(txtRate.Text)
            newRow.Item(5) = cboCurrency.SelectedItem("CurrSymb")
            newRow.Item(6) = txtSelectNo.Text
            newRow.Item(7) = selType
            newRow.Item(8) = AutoID

            Try
                DT.Rows.Add(newRow)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' Resets the amount, so pressing Add again without new input stops at the zero check.
            txtAmount.Text = "0.00"


        Else
            Exit Sub
        End If


    End Sub

    Private Sub grd_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick

        ' With no rows there is no CurrentCell to inspect.
        If grd.RowCount = 0 Then
            Exit Sub
        End If

        With grd

            ' Responds only to clicks on the x button column. Clicks on other cells do nothing.
            If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDelete" Then

                If .CurrentRow.Cells("Date").Value.Date <= pLockDate Then
                    MsgBox("The selected date is locked, you can not delete balance! " & vbCrLf & "Please select different date.", MsgBoxStyle.Information, "Attention!")
                    Exit Sub
                End If

                If MessageBox.Show("Are you sure you want to delete amount " & CDec(.CurrentRow.Cells("Amount").Value).ToString("n2") & " " & _
                                   .CurrentRow.Cells("Curr.").Value & " from " & .CurrentRow.Cells("Name").Value & "'s previous balance?", _
                                   "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    Dim COMM As New SqlCommand

                    With COMM
                        .Connection = objConn
                        ' Deletes one balance by its party type, party number and Id. All three
                        ' values come from hidden columns of the current row.
                        .CommandText = "DELETE FROM PBalance WHERE SelectType = @SelectType AND SelectNo = @SelectNo AND Id = @Id "
                        With .Parameters
                            .AddWithValue("@SelectType", grd.CurrentRow.Cells("SelectType").Value)
                            .AddWithValue("@SelectNo", grd.CurrentRow.Cells("SelectNo").Value)
                            .AddWithValue("@Id", grd.CurrentRow.Cells("Id").Value)

                        End With
                        Try
                            objConn.Open()
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            objConn.Close()
                            MessageBox.Show(ex.Message & "Error 2")
                            Exit Sub
                        End Try
                        objConn.Close()
                    End With

                    ' Runs only after the delete has succeeded, because a SqlException exits
                    ' before this point.
                    RemoveRowInGrd(grd.CurrentRow)

                Else
                    Exit Sub

                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Handling this event with an empty body stops DataGridView from showing its default error
    ''' dialog for cell data errors.
    ''' </summary>
    Private Sub grd_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grd.DataError

    End Sub

    Private Sub btnViewDetails_Click(sender As System.Object, e As System.EventArgs) Handles btnViewDetails.Click
        ' Re-queries using the current radio button and txtSelectNo.
        FillGrdBalance()
    End Sub

    ''' <summary>
    ''' Tells the shared picker form which list to show (through pFormName) and which number is
    ''' current (through pProdNumber). The picker's choice comes back in pStrCode and pStrName.
    ''' </summary>
    Private Sub btnName_Click(sender As System.Object, e As System.EventArgs) Handles btnName.Click
        If rBtnClients.Checked = True Then
            pFormName = "ClientsActive"
        ElseIf rBtnOrg.Checked = True Then
            pFormName = "OrganizationsActive"
        ElseIf rBtnSupp.Checked = True Then
            pFormName = "SuppliersActive"
        Else
            Exit Sub
        End If

        pProdNumber = txtSelectNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()



        ' An empty pStrCode leaves the current selection unchanged.
        If pStrCode <> "" Then
            txtSelectNo.Text = pStrCode
            txtSelectName.Text = pStrName
        End If

    End Sub

    ''' <summary>
    ''' Reformats valid input with two decimals; for example, 1234.5 becomes 1,234.50 under a
    ''' culture that groups by thousands. Any input that cannot convert becomes 0.00.
    ''' </summary>
    Private Sub txtAmount_Leave(sender As System.Object, e As System.EventArgs) Handles txtAmount.Leave
        Try
            txtAmount.Text = CDec(txtAmount.Text).ToString("n2")
        Catch ex As Exception
            txtAmount.Text = "0.00"
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Handles all four type buttons. Both branches clear the selected party, so a number chosen
    ''' for one type is never carried over to another. Adding is disabled while All is checked.
    ''' </summary>
    Private Sub rBtnAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rBtnAll.CheckedChanged, rBtnClients.CheckedChanged, rBtnOrg.CheckedChanged, rBtnSupp.CheckedChanged
        If rBtnAll.Checked = True Then
            PanelAdd.Enabled = False
            txtSelectName.Text = ""
            txtSelectNo.Text = ""
            txtSearch.Text = ""
        Else
            PanelAdd.Enabled = True
            txtSelectName.Text = ""
            txtSelectNo.Text = ""
            txtSearch.Text = ""
        End If
    End Sub
    Private Sub txtSearch_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grd.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Search mode moves the current cell to the first Name that starts with the typed text. If
    ''' nothing matches, strIndex stays 0 and the first row is selected. Filter mode hides rows
    ''' instead.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.TextChanged
        If DT.Rows.Count = 0 Then
            Return
        End If

        If RbtnSearch.Checked = True Then
            Dim strIndex As Integer = 0
            Try
            For i As Integer = 0 To grd.RowCount - 1

                ' VB Like treats characters such as [ in the typed text as pattern syntax. A
                ' malformed pattern raises ArgumentException, which the handler catches and
                ' returns on.
                If grd.Rows(i).Cells("Name").Value.ToString().ToLower() Like txtSearch.Text.ToLower() & "*" Then
                    strIndex = i
                    Exit For
                End If
            Next
            Catch ex As ArgumentException
                Exit Sub
            End Try
            grd.Focus()
            grd.CurrentCell = grd.Rows(strIndex).Cells("Name")
        ElseIf rBtnFilter.Checked = True Then
            Try
                ' Doubling single quotes keeps the typed text inside the filter's string literal.
                ' Empty text gives LIKE '%', which matches every non-null name.
                DV.RowFilter = "Name LIKE '" & txtSearch.Text.Replace("'", "''") & "%' "
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sends keystrokes typed in the grid to the search box. The caret is moved to the end first,
    ''' so the forwarded Backspace deletes the last character.
    ''' </summary>
    Private Sub grdDetails_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles grd.KeyPress
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then
            SendKeys.Send("{BACKSPACE}")
        Else
            txtSearch.Text &= e.KeyChar
        End If

        txtSearch.SelectionStart = txtSearch.TextLength

    End Sub
    Private Sub rBtnFilter_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rBtnFilter.CheckedChanged
        ' Switching search mode removes any active filter and clears the search text.
        If DV IsNot Nothing Then DV.RowFilter = ""
        txtSearch.Text = ""
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Fills txtRate with the latest rate for the chosen currency. The format keeps at least two
    ''' and at most six decimals, so 3.5 shows as 3.50 and 1.234567 stays 1.234567.
    ''' </summary>
    Private Sub cboCurrency_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCurrency.SelectedIndexChanged
        If FormFinishLoad = False Then Exit Sub
        'Current currency rate selection
        txtRate.Text = SelectLastRate(CInt(cboCurrency.SelectedValue)).ToString("#,##0.00####")


    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click

    End Sub
    ''' <summary>
    ''' Writes a journal for one ComTitle row: a header in JnvTitle and up to three lines in
    ''' JnvDetails. Journals with the same JnvRef are deleted first, so running it again replaces
    ''' the entry. When pDeleteJnv is True, the INSERT prefixes become blanks. The SELECTs then only
    ''' return rows, and only the deletions take effect.
    ''' </summary>
    Private Sub SaveInvAsJournal(Optional pDeleteJnv As Boolean = False)
        Dim COMM As New SqlCommand
        ' Proceeds only when the character at index 91 of pCurrentConfig converts to 1.
        If CDbl(pCurrentConfig.Substring(91, 1)) <> 1 Then Exit Sub

        With COMM
            .Connection = objConn

            ' JnvRef joins the digits of 2, @JnvType (11), the third and fourth digits of ComYear,
            ' and ComNo. For example, a year ending in 24 with ComNo 57 gives 2112457. When
            ' AccConfig's AccDetails flag is TRUE, the credit account becomes the chart account
            ' whose AccRef is 1 followed by the SupNo. The detail lines put ComTotal on the debit
            ' account, ComTotalVat on the tax account and their sum on the credit account. A
            ' negative value flips TypeNo and x − 2x turns it positive; for example, a ComTotal of
            ' −100 gives TypeNo 2 and Amount 100. Lines with a zero amount or a null account are
            ' skipped, and the Id values are numbered in TypeNo order.
            .CommandText = "DECLARE @JnvRef bigint " & _
                            "DECLARE @JnvType int " & _
                            "DECLARE @DebitAccId int " & _
                            "DECLARE @CreditAccId int " & _
                            "DECLARE @TaxAccId int " & _
                            "DECLARE @AccDetails bit " & _
                            " " & _
                            "SET @JnvType = 11 " & _
                            "SELECT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) FROM ComTitle WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            "SELECT @DebitAccId = DebitAccId, @CreditAccId = CreditAccId, @AccDetails = AccDetails FROM AccConfig WHERE TrsNo = 1 " & _
                            "SELECT @TaxAccId = DebitAccId FROM AccConfig WHERE TrsNo = 10 " & _
                            "IF @AccDetails = 'TRUE' " & _
                            "SELECT @CreditAccId = AccId FROM ChartAcc WHERE AccRef = (SELECT CONVERT(bigint,LTRIM(STR(1))+LTRIM(STR(SupNo))) AS AccRef FROM ComTitle WHERE ComNo = @ComNo AND ComYear = @ComYear) " & _
                            " " & _
                            "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) " & _
                            "BEGIN " & _
                            "DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
                            "END; " & _
                            " " & _
                            IIf(pDeleteJnv = False, "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) ", " ") & _
                            "SELECT ComNo AS JnvNo, ComYear AS JnvYear, MONTH(ComDate) AS JnvMonth, ComDate AS JnvDate, @JnvType AS JnvType, ComRef AS JnvReference, " & _
                            "       NULL AS JnvRemark, ComCurrency AS JnvCurrNo, ComLowRate AS JnvRate, 1 AS Posted, " & _
                            "       CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                            "FROM ComTitle " & _
                            "WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            " " & _
                            "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef) " & _
                            "BEGIN " & _
                            "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef " & _
                            "END; " & _
                            " " & _
                            "WITH vDetails AS ( " & _
                            "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, @DebitAccId AS AccId, (CASE WHEN ComTotal < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                            "          '' AS AccDesc, (CASE WHEN ComTotal < 0 THEN (ComTotal-(ComTotal*2)) ELSE ComTotal END) AS Amount, " & _
                            "          ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & _
                            "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                            "   FROM ComTitle " & _
                            "   WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            " UNION ALL " & _
                            "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, @TaxAccId AS AccId, (CASE WHEN ComTotalVat < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                            "          '' AS AccDesc, (CASE WHEN ComTotalVat < 0 THEN (ComTotalVat-(ComTotalVat*2)) ELSE ComTotalVat END) AS Amount, " & _
                            "          ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & _
                            "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                            "   FROM ComTitle " & _
                            "   WHERE ComNo = @ComNo AND ComYear = @ComYear " & _
                            " UNION ALL " & _
                            "   SELECT ComNo AS JnvNo, ComYear AS JnvYear, @CreditAccId AS AccId, (CASE WHEN (ComTotal+ComTotalVat) < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                            "          '' AS AccDesc, (CASE WHEN (ComTotal+ComTotalVat) < 0 THEN ((ComTotal+ComTotalVat)-((ComTotal+ComTotalVat)*2)) ELSE (ComTotal+ComTotalVat) END) AS Amount, " & _
                            "          ComCurrency AS AmountCurr, ComLowRate AS AmountRate, " & _
                            "          CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(ComYear)),3,2)+LTRIM(STR(ComNo))) AS JnvRef " & _
                            "   FROM ComTitle " & _
                            "   WHERE ComNo = @ComNo AND ComYear = @ComYear) " & _
                            " " & _
                            IIf(pDeleteJnv = False, "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef) ", " ") & _
                            "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef " & _
                            "FROM vDetails " & _
                            "WHERE Amount <> 0 AND AccId IS NOT NULL "


            With .Parameters

            End With

            objConn.Open()

            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

            objConn.Close()

        End With

    End Sub

End Class

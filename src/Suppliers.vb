Imports System.Data.SqlClient

''' <summary>
''' File of suppliers, workers and contractors (Suppliers rows of TypeNo 0, 1 and 2) or of
''' organizations (the Organizations table), chosen by pFormName when the form loads; callers
''' close the form first to change the mode. DT holds the active or the inactive rows as chosen by
''' the radio buttons, with the key and name read as No and Name, and every move goes through the
''' CurrencyManager on DV.
''' </summary>
Public Class Suppliers
    Dim DA As SqlDataAdapter
    ''' <summary>
    ''' One table is reused for every load and cleared before each fill. ShowPosition reads DT.Rows
    ''' at the CurrencyManager position, so the view must keep DT's row order. The query orders by
    ''' the number column, and FindSupp sorts DV on No.
    ''' </summary>
    Dim DT As New DataTable
    Dim DV As DataView
    ''' <summary>
    ''' Taken afresh from BindingContext(DV) after every FillTitle, because each fill builds a new
    ''' DataView. Its Position drives navigation and the record shown.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' Stays False until Load has set the mode and filled DT, so that a radio change fired during
    ''' load does not trigger a refill.
    ''' </summary>
    Dim pFormFinishLoading As Boolean = False

    ''' <summary>
    ''' True switches the form to the Organizations table, which has Coverage and Discount in place
    ''' of FinancialNo, Drugstore, IsOrder and TypeNo.
    ''' </summary>
    Dim blnOrg As Boolean = False
    ''' <summary>
    ''' Suppliers.TypeNo of the mode: 0 suppliers, 1 workers, 2 contractors.
    ''' </summary>
    Dim intTypeNo As Integer = 0
    ''' <summary>
    ''' The table and key column names are spliced into every SQL text built here; Load changes them
    ''' to Organizations, OrgNo and OrgName.
    ''' </summary>
    Dim strTable As String = "Suppliers"
    Dim strNoCol As String = "SupNo"
    Dim strNameCol As String = "SupName"
    ''' <summary>
    ''' First of the three security positions for New, Modify and Delete.
    ''' </summary>
    Dim intSecurity As Integer = 62
    ''' <summary>
    ''' A status item owned by MainMenu. It is added to MainMenu's status strip on load and removed
    ''' again on close.
    ''' </summary>
    Dim MStatus As ToolStripMenuItem

#Region "Private Functions"

    ''' <summary>
    ''' The columns written besides the number and the name; each has a parameter of its name.
    ''' </summary>
    Private Function ColumnNames() As String()
        ' Suppliers get 16 names and organizations 14. SaveRecord turns each name into a parameter
        ' "@" plus the name, so every name here needs a matching AddWithValue in SaveRecord.
        Return ("Address,Phone1,Phone2,Phone3,Fax1,Fax2,Contact,Occupation,Remarks,MaxLimit,Days,IsInactive," & _
                IIf(blnOrg, "Coverage,Discount", "FinancialNo,Drugstore,IsOrder,TypeNo")).Split(",")
    End Function

    ''' <summary>
    ''' Reloads DT with the active or the inactive rows, rebinds the view and CurrencyManager, and
    ''' enables the row-dependent buttons by whether any row came back.
    ''' </summary>
    Private Sub FillTitle(ByVal blnIsActive As Boolean)
        ' COALESCE turns nulls into 0, so ShowPosition can assign the values to up-downs and check
        ' boxes. Aliasing the key and name to No and Name lets the rest of the form use one set of
        ' column names in both modes.
        DA = New SqlDataAdapter("SELECT " & strNoCol & " AS No, " & strNameCol & " AS Name, Address, Phone1, Phone2, Phone3, Fax1, Fax2, " & _
            "       Contact, Occupation, Remarks, COALESCE(MaxLimit,0) AS MaxLimit, COALESCE(Days,0) AS Days, " & _
            IIf(blnOrg, "COALESCE(Coverage,0) AS Coverage, COALESCE(Discount,0) AS Discount ", _
                        "FinancialNo, COALESCE(Drugstore,0) AS Drugstore, COALESCE(IsOrder,0) AS IsOrder ") & _
            "FROM " & strTable & " WHERE COALESCE(IsInactive,0) = @IsInactive " & _
            IIf(blnOrg, "", "AND COALESCE(TypeNo,0) = @TypeNo ") & "ORDER BY " & strNoCol, objConn)
        ' The active radio passes False, so active rows are those whose IsInactive is 0 or null.
        ' @TypeNo is always added, but only the supplier-table query names it.
        DA.SelectCommand.Parameters.AddWithValue("@IsInactive", Not blnIsActive)
        DA.SelectCommand.Parameters.AddWithValue("@TypeNo", intTypeNo)
        Try
            DT.Clear()
            ' If Fill raises a SqlException, its message is shown and the method goes on binding
            ' whatever DT holds.
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        DV = New DataView(DT)
        ' A new view gets a new CurrencyManager starting at the first row, or at -1 when empty.
        ' Callers that must keep a place save and restore Position around this call.
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        ' btnNew is left alone so a first record can be added to an empty list. Permission limits
        ' are applied afterwards by ShowPosition.
        Dim blnHasRows As Boolean = DT.Rows.Count <> 0
        btnModify.Enabled = blnHasRows
        btnDelete.Enabled = blnHasRows
        btnList.Enabled = blnHasRows
        btnMoveFirst.Enabled = blnHasRows
        btnMoveLast.Enabled = blnHasRows
        btnMoveNext.Enabled = blnHasRows
        btnMovePrevious.Enabled = blnHasRows
        btnContacts.Enabled = blnHasRows
        btnRemarks.Enabled = blnHasRows
    End Sub

    Private Sub Suppliers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any other form name keeps the supplier defaults: TypeNo 0, the Suppliers table and
        ' security position 62.
        Select Case pFormName
            Case "Organizations"
                blnOrg = True
                strTable = "Organizations" : strNoCol = "OrgNo" : strNameCol = "OrgName"
                intSecurity = 70
                lblTitle.Text = "Organizations"
            Case "Workers"
                intTypeNo = 1
                lblTitle.Text = "Workers"
            Case "Contractors"
                intTypeNo = 2
                lblTitle.Text = "Contractors"
        End Select
        Me.Text = lblTitle.Text
        ' Organizations and the three supplier-table modes show different MainMenu items in the
        ' status strip.
        MStatus = IIf(blnOrg, MainMenu.MOrg, MainMenu.MSup)
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MStatus})
        MStatus.ForeColor = Color.Blue

        ' Only the controls of the current mode are shown; SaveRecord still sends every control's
        ' value as a parameter.
        lblFinancialNo.Visible = Not blnOrg
        txtFinancialNo.Visible = Not blnOrg
        ckDrugstore.Visible = Not blnOrg
        ckIsOrder.Visible = Not blnOrg
        btnContacts.Visible = Not blnOrg
        lblCoverage.Visible = blnOrg
        nupCoverage.Visible = blnOrg
        lblCoveragePercent.Visible = blnOrg
        lblDiscount.Visible = blnOrg
        nupDiscount.Visible = blnOrg
        lblDiscountPercent.Visible = blnOrg

        ' FillTitle must run before ShowPosition, which needs the CurrencyManager. The load flag
        ' is set last so CheckedChanged refills only after this point.
        FillTitle(rbtnActive.Checked)
        ShowPosition()
        pFormFinishLoading = True
    End Sub

    Private Sub Suppliers_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainMenu.StatusStrip1.Items.Remove(MStatus)
    End Sub

    ''' <summary>
    ''' Returns True, after telling the user, when any other user table has a column named like the
    ''' key (SupNo or OrgNo) holding the current number.
    ''' </summary>
    Private Function CheckBeforeDelete(ByVal strTabName As String, ByVal strColName As String) As Boolean
        ' Lists every user table, other than strTabName, that has a column with exactly the key's
        ' name. Example: if two such tables, A and B, have SupNo, the batch sums COUNT(*) from A
        ' and from B; counts 3 and 2 give 5, and the message reports 5 linked records.
        Dim DA As New SqlDataAdapter("SELECT object_Name(object_id) as 'TableName', name AS 'ColName' " & _
                                     "FROM sys.columns " & _
                                     "WHERE object_Name(object_id) <> '" & strTabName & "' AND OBJECTPROPERTY(object_id, 'IsUserTable') = 1 " & _
                                     "AND Name IN ('" & strColName & "') ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
            ' A failing lookup returns True, so the delete is blocked rather than run unchecked.
            Return True
        End Try
        ' No other table has the key column, so nothing can reference the record.
        If DT.Rows.Count = 0 Then Return False

        ' The CTE collects one count per table with UNION ALL, and the outer SELECT adds them up.
        ' SuppliersContacts links by SuppNo, so it is not matched here; btnDelete removes those
        ' rows itself.
        Dim strSQL As String = "WITH v1 AS (SELECT COUNT(*) AS CountNo FROM " & DT.Rows(0)("TableName") & " WHERE " & DT.Rows(0)("ColName") & " = @No "
        For I As Integer = 1 To DT.Rows.Count - 1
            strSQL = strSQL & "UNION ALL SELECT COUNT(*) AS CountNo FROM " & DT.Rows(I)("TableName") & " WHERE " & DT.Rows(I)("ColName") & " = @No "
        Next
        strSQL = strSQL & ") SELECT SUM(CountNo) AS CountNo FROM v1 "

        Dim cmd As New SqlCommand(strSQL, objConn)
        Dim intCount As Integer = 0
        cmd.Parameters.AddWithValue("@No", txtNo.Text)
        ' objConn is shared, so it is opened only around the command and closed on both the error
        ' path and the normal path.
        objConn.Open()
        Try
            intCount = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
            objConn.Close()
            Return True
        End Try
        objConn.Close()

        If intCount = 0 Then Return False
        MsgBox("You Can Not Delete This Record There is: " & intCount.ToString("n0") & " Record Linked", MsgBoxStyle.Information, "Attention!")
        Return True
    End Function

    Private Function CheckForDuplicateName() As Boolean
        ' Excluding the current number lets a record being modified keep its own name. For a new
        ' record, txtNo holds a number not yet saved, so every existing row counts.
        Dim cmd As New SqlCommand("SELECT COUNT(" & strNoCol & ") AS No FROM " & strTable & " WHERE " & strNameCol & " = @Name AND " & strNoCol & " <> @No ", objConn)
        Dim intCount As Integer = 0
        cmd.Parameters.AddWithValue("@Name", txtName.Text)
        cmd.Parameters.AddWithValue("@No", txtNo.Text)
        objConn.Open()
        Try
            intCount = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        If intCount = 0 Then Return False
        MsgBox("Name Already Existing ", MsgBoxStyle.Information, "Attention!")
        txtName.Focus()
        Return True
    End Function

    ''' <summary>
    ''' Copies the current row into the controls, shows the position text and then applies the
    ''' user's permissions. With an empty list the controls keep their previous values and the text
    ''' reads "0 of 0", since Position is -1.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            With DT.Rows(objCurrencyManager.Position)
                txtNo.Text = .Item("No")
                txtName.Text = .Item("Name").ToString
                txtAddress.Text = .Item("Address").ToString
                txtPhone1.Text = .Item("Phone1").ToString
                txtPhone2.Text = .Item("Phone2").ToString
                txtPhone3.Text = .Item("Phone3").ToString
                txtFax1.Text = .Item("Fax1").ToString
                txtFax2.Text = .Item("Fax2").ToString
                txtContact.Text = .Item("Contact").ToString
                txtOccupation.Text = .Item("Occupation").ToString
                txtRemarks.Text = .Item("Remarks").ToString
                ' Formats with two decimals and grouping, e.g. 1500 becomes "1,500.00" under a
                ' culture that uses commas.
                txtMaxLimit.Text = CDec(.Item("MaxLimit")).ToString("n2")
                ' NumericUpDown.Value throws if the stored number is outside the control's Minimum
                ' and Maximum.
                nupDays.Value = .Item("Days")
                If blnOrg Then
                    nupCoverage.Value = .Item("Coverage")
                    nupDiscount.Value = .Item("Discount")
                Else
                    txtFinancialNo.Text = .Item("FinancialNo").ToString
                    ckDrugstore.Checked = .Item("Drugstore")
                    ckIsOrder.Checked = .Item("IsOrder")
                End If
                ' The query does not return IsInactive, so the box mirrors which list is shown
                ' rather than the row itself.
                ckInactive.Checked = rbtnInactive.Checked
            End With
        End If
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
        'User Security
        If CDbl(pCurrentSecurity.Substring(intSecurity, 1)) = 0 Then
            btnNew.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(intSecurity + 1, 1)) = 0 Then
            btnModify.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(intSecurity + 2, 1)) = 0 Then
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Switches between browsing (False) and editing (True). Contacts stay on while editing, since
    ''' SuppliersContacts then edits them.
    ''' </summary>
    Private Sub EnableItems(ByVal blnEdit As Boolean)
        btnDelete.Enabled = Not blnEdit
        btnList.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnRemarks.Enabled = Not blnEdit
        btnContacts.Enabled = True
        ' Locking the radio buttons while editing stops a refill of DT from replacing the row
        ' under the edit.
        GroupBoxActiveInactive.Enabled = Not blnEdit

        ' txtNo is not in the list and stays read-only; its value always comes from
        ' FillInvAutoNbr.
        For Each txt As TextBox In New TextBox() {txtName, txtAddress, txtPhone1, txtPhone2, txtPhone3, txtFax1, txtFax2, _
                                                  txtContact, txtOccupation, txtRemarks, txtMaxLimit, txtFinancialNo}
            txt.ReadOnly = Not blnEdit
        Next
        nupDays.Enabled = blnEdit
        nupCoverage.Enabled = blnEdit
        nupDiscount.Enabled = blnEdit
        ckDrugstore.Enabled = blnEdit
        ckIsOrder.Enabled = blnEdit
        ckInactive.Enabled = blnEdit
        If blnEdit Then txtName.Focus()
    End Sub

    Private Sub SaveRecord(ByVal blnNew As Boolean)
        Dim strCols() As String = ColumnNames()
        Dim strSQL As String
        If blnNew Then
            strSQL = "INSERT INTO " & strTable & " (" & strNoCol & ", " & strNameCol & ", " & String.Join(", ", strCols) & ") " & _
                     "VALUES (@No, @Name, @" & String.Join(", @", strCols) & ") "
        Else
            strSQL = "UPDATE " & strTable & " SET " & strNameCol & " = @Name"
            For Each strCol As String In strCols
                strSQL = strSQL & ", " & strCol & " = @" & strCol
            Next
            strSQL = strSQL & " WHERE " & strNoCol & " = @No "
        End If

        Dim cmd As New SqlCommand(strSQL, objConn)
        ' All parameters of both modes are added; the statement uses only those it names.
        With cmd.Parameters
            .AddWithValue("@No", txtNo.Text)
            .AddWithValue("@Name", txtName.Text)
            .AddWithValue("@Address", txtAddress.Text)
            .AddWithValue("@Phone1", txtPhone1.Text)
            .AddWithValue("@Phone2", txtPhone2.Text)
            .AddWithValue("@Phone3", txtPhone3.Text)
            .AddWithValue("@Fax1", txtFax1.Text)
            .AddWithValue("@Fax2", txtFax2.Text)
            .AddWithValue("@Contact", txtContact.Text)
            .AddWithValue("@Occupation", txtOccupation.Text)
            .AddWithValue("@Remarks", txtRemarks.Text)
            ' Convert.ToDecimal throws on text that is not a number. txtMaxLimit_Leave normally
            ' leaves either a number or "0.00" in the box.
            .AddWithValue("@MaxLimit", Convert.ToDecimal(txtMaxLimit.Text))
            .AddWithValue("@Days", CInt(nupDays.Value))
            .AddWithValue("@IsInactive", ckInactive.Checked)
            .AddWithValue("@Coverage", nupCoverage.Value)
            .AddWithValue("@Discount", nupDiscount.Value)
            .AddWithValue("@FinancialNo", txtFinancialNo.Text)
            .AddWithValue("@Drugstore", ckDrugstore.Checked)
            .AddWithValue("@IsOrder", ckIsOrder.Checked)
            .AddWithValue("@TypeNo", intTypeNo)
        End With
        ' A SqlException is shown and swallowed, so the account step below and the caller's
        ' logging and reload still run.
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try
        objConn.Close()
        ' Only the supplier-table modes (every TypeNo) are passed to SaveSupCliEmpAsAccount, and
        ' only after the row has been written.
        If Not blnOrg Then
            SaveSupCliEmpAsAccount("Suppliers", "SupNo", "SupName", 1, 1, "CreditAccId", txtNo.Text, txtFinancialNo.Text)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when an error was found. A blank or whitespace-only name fails. Passing True
    ''' only clears the error mark, which the cancel path uses.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        Dim blnIsErrorFound As Boolean = False
        If txtName.Text.Trim.Length = 0 And Not blnRemoveAll Then
            ErrorProvider1.SetError(txtName, "Name is required.")
            blnIsErrorFound = True
        Else
            ErrorProvider1.SetError(txtName, "")
        End If
        Return blnIsErrorFound
    End Function

    ''' <summary>
    ''' Puts both two-state buttons back to their browse captions, and enables them regardless of
    ''' permissions or row count. Callers follow with FillTitle and ShowPosition, which narrow them
    ''' again.
    ''' </summary>
    Private Sub ResetButtons()
        btnNew.Text = "&New"
        btnNew.Enabled = True
        btnNew.Image = My.Resources.NewFile
        btnModify.Text = "&Modify"
        btnModify.Enabled = True
        btnModify.Image = My.Resources.Modif
        btnClose.Text = "&Close"
        EnableItems(False)
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager clamps Position to the list, so Previous on the first row or Next on the
        ' last row stays put.
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' The caption carries the state: "&amp;New" starts a record, "&amp;Save" stores it. FindSupp
    ''' and btnContacts test these captions too.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            txtNo.Text = FillInvAutoNbr(strTable, strNoCol, "0", 0, objConn, "")
            For Each txt As TextBox In New TextBox() {txtName, txtAddress, txtPhone1, txtPhone2, txtPhone3, txtFax1, txtFax2, _
                                                      txtContact, txtOccupation, txtRemarks, txtFinancialNo}
                txt.Text = ""
            Next
            txtMaxLimit.Text = "0.00"
            nupDays.Value = 0
            nupCoverage.Value = 0
            nupDiscount.Value = 0
            ckDrugstore.Checked = False
            ckIsOrder.Checked = False
            ckInactive.Checked = False
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnModify.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems(True)
        Else
            If ValidateControls() Then Exit Sub
            ' A failed check leaves the form in edit mode so the user can correct the input.
            If CheckForDuplicateName() Then Exit Sub

            ' The number is taken again just before the insert, so rows saved meanwhile count.
            txtNo.Text = FillInvAutoNbr(strTable, strNoCol, "0", 0, objConn, "")
            SaveRecord(True)
            InsertLog(Me.Name, "New " & lblTitle.Text & ": " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            ' FindSupp does nothing while a caption reads "&Save", so ResetButtons has to run
            ' before it, and FillTitle has to run so the new row is in DT.
            Dim strNo As String = txtNo.Text
            ResetButtons()
            FillTitle(rbtnActive.Checked)
            ' If the record was saved with Inactive checked while the active list is shown,
            ' FindSupp switches the list to find it.
            FindSupp(strNo)
        End If
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            btnModify.Image = My.Resources.Save
            btnModify.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            EnableItems(True)
        Else
            If ValidateControls() Then Exit Sub
            If CheckForDuplicateName() Then Exit Sub

            SaveRecord(False)
            InsertLog(Me.Name, "Edit " & lblTitle.Text & ": " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            Dim strNo As String = txtNo.Text
            ResetButtons()
            FillTitle(rbtnActive.Checked)
            ' Checking or clearing Inactive moves the row to the other list, which FindSupp then
            ' switches to.
            FindSupp(strNo)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If CheckBeforeDelete(strTable, strNoCol) Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' The list reopens one row earlier: deleting the fifth row (Position 4) shows the
            ' fourth row, and deleting the first row stays at 0.
            Dim intRowPosition As Integer = Me.BindingContext(DV).Position - 1
            If intRowPosition < 0 Then intRowPosition = 0

            If Not blnOrg Then
                ' The account is removed while the row still exists, since the routine reads it.
                SaveSupCliEmpAsAccount("Suppliers", "SupNo", "SupName", 1, 1, "CreditAccId", txtNo.Text, txtFinancialNo.Text, True)
            End If
            ' Both deletes go in one batch; in the supplier-table modes the contact rows keyed by
            ' SuppNo go too.
            Dim cmd As New SqlCommand("DELETE FROM " & strTable & " WHERE " & strNoCol & " = @No; " & _
                                      IIf(blnOrg, "", "DELETE FROM SuppliersContacts WHERE SuppNo = @No; "), objConn)
            cmd.Parameters.AddWithValue("@No", txtNo.Text)
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()

            ' The controls still show the deleted record here, because they are refreshed only by
            ' the ShowPosition below.
            InsertLog(Me.Name, "Delete " & lblTitle.Text & ": " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            FillTitle(rbtnActive.Checked)
            ' If the reloaded list is shorter, CurrencyManager clamps the restored position.
            Me.BindingContext(DV).Position = intRowPosition
            ShowPosition()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ResetButtons()
                ValidateControls(True)
                ' Reloading from the database throws away the edited values; restoring Position
                ' brings back the row that was shown before editing.
                Dim intRowPosition As Integer = Me.BindingContext(DV).Position
                FillTitle(rbtnActive.Checked)
                Me.BindingContext(DV).Position = intRowPosition
                ShowPosition()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        ' SuppliersList knows Workers and Contractors only as active lists.
        If intTypeNo = 0 Then
            pFormName = IIf(blnOrg, "Organizations", "Suppliers") & IIf(rbtnActive.Checked, "Active", "Inactive")
        Else
            pFormName = lblTitle.Text
        End If
        ' The current number goes out through pProdNumber; a non-empty pStrCode after the dialog
        ' closes is the number to show.
        pProdNumber = txtNo.Text
        SuppliersList.ShowDialog(Me)
        ' After Dispose, the next use of the default form instance creates a fresh dialog.
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            FindSupp(pStrCode)
        End If
    End Sub

    ''' <summary>
    ''' Shows record intNo of the mode's table. Ignored while a New or Modify is in progress. A
    ''' record that is not in the list shown (active or inactive) is looked for in the other list.
    ''' </summary>
    Public Sub FindSupp(ByVal intNo As String)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" And intNo <> "" Then
            ' DataView.Find needs Sort to be set, and it searches by the sort key.
            DV.Sort = "No"
            If DV.Find(intNo) = -1 Then
                ' Flipping the radios fires rbtnActive_CheckedChanged, which refills DT and builds
                ' a new DV, so the sort has to be set again on the new view.
                If rbtnActive.Checked Then rbtnInactive.Checked = True Else rbtnActive.Checked = True
                DV.Sort = "No"
            End If
            ' A number found in neither list gives -1, which the CurrencyManager clamps to the
            ' first row.
            objCurrencyManager.Position = DV.Find(intNo)
            ShowPosition()
        End If
    End Sub

    Private Sub btnContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContacts.Click
        With SuppliersContacts
            .intSuppNo = txtNo.Text
            ' The contacts dialog opens in save mode whenever either button is in its "&Save"
            ' state.
            .blnSaveMode = btnNew.Text = "&Save" Or btnModify.Text = "&Save"
        End With
        SuppliersContacts.ShowDialog(Me)
        SuppliersContacts.Dispose()
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        ' Only blnOrg changes the select type; suppliers, workers and contractors share one.
        With Remarks
            .intSelectTypeNo = IIf(blnOrg, 6, 7)
            .intSelectNo = txtNo.Text
            .intInvTypeNo = 0
            .intInvNo = 0
            .intInvYear = 0
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub
#End Region

#Region "Text Box"
    ''' <summary>
    ''' Enter acts as Tab in these boxes. txtAddress and txtRemarks are not handled here, so Enter
    ''' keeps its normal effect there.
    ''' </summary>
    Private Sub AllTxt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown, txtContact.KeyDown, _
        txtOccupation.KeyDown, txtPhone1.KeyDown, txtPhone2.KeyDown, txtPhone3.KeyDown, txtFax1.KeyDown, txtFax2.KeyDown, txtMaxLimit.KeyDown, txtFinancialNo.KeyDown
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtMaxLimit_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaxLimit.Leave
        Try
            ' "1500" becomes "1,500.00", and any text CDec rejects becomes "0.00". This keeps
            ' SaveRecord's decimal conversion on valid text.
            txtMaxLimit.Text = CDec(txtMaxLimit.Text).ToString("n2")
        Catch ex As Exception
            txtMaxLimit.Text = "0.00"
        End Try
    End Sub

    ''' <summary>
    ''' Checking either radio changes rbtnActive.Checked, so this one handler covers both radio
    ''' buttons.
    ''' </summary>
    Private Sub rbtnActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnActive.CheckedChanged
        If pFormFinishLoading Then
            FillTitle(rbtnActive.Checked)
            ShowPosition()
        End If
    End Sub
#End Region

End Class

Imports System.Data.SqlClient

''' <summary>
''' Form over the Clients table (patients in BelbeNor). DT holds the active or the inactive clients
''' as chosen by the radio buttons, and every move goes through the CurrencyManager on DV.
''' ClientInfo reads txtClientNo and the button captions, and hands the history back in txtHistory.
''' With OpenNewClient set (Sale's Add Client) the form opens in New, and on leaving hands the new
''' number back in pStrCode, or "" when cancelled.
''' </summary>
Public Class Clients
    Public OpenNewClient As Boolean = False

    ''' <summary>
    ''' DA is replaced on each FillTitle. DT is one instance that is cleared and refilled, so it
    ''' lasts across reloads.
    ''' </summary>
    Dim DA As SqlDataAdapter
    Dim DT As New DataTable
    ''' <summary>
    ''' DV is rebuilt on every FillTitle, so objCurrencyManager must be fetched again each time.
    ''' ShowPosition reads DT.Rows at the manager's position. That matches only while DV keeps DT's
    ''' order: either unsorted, or sorted on ClientNo, which the query already orders by.
    ''' </summary>
    Dim DV As DataView
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' Stays False until Load has built DV and the combos, so the radio handler cannot reload too
    ''' early.
    ''' </summary>
    Dim pFormFinishLoading As Boolean = False

#Region "Private Functions"

    ''' <summary>
    ''' Reloads the shared DT with either the active or the inactive clients, then builds a new DV
    ''' and takes its CurrencyManager. It turns the browsing buttons on or off by whether any row
    ''' came back. It enables Modify and Delete without looking at security, so every caller must
    ''' follow it with ShowPosition, directly or through FindClient, to apply the security rules
    ''' again.
    ''' </summary>
    Private Sub FillTitle(ByVal blnIsActive As Boolean)
        ' COALESCE turns null numbers and codes into 0, so ShowPosition can assign them without
        ' DBNull checks. DOB and the text columns stay nullable and are handled there instead.
        DA = New SqlDataAdapter("SELECT ClientNo, ClientName, ClientLName, Title, COALESCE(OrgNo,0) AS OrgNo, COALESCE(ClientTypeNo,0) AS ClientTypeNo, DOB, " & _
            "       COALESCE(Discount,0) AS Discount, COALESCE(MaxLimit,0) AS MaxLimit, COALESCE(Days,0) AS Days, Address, Ph1, Ph2, Ph3, Email, " & _
            "       FinancialNo, LCard, COALESCE(Points,0) AS Points, Remarks " & _
            "FROM Clients WHERE COALESCE(IsInactive,0) = @IsInactive ORDER BY ClientNo ", objConn)
        ' Active means @IsInactive = False. A NULL IsInactive counts as active through the
        ' COALESCE.
        DA.SelectCommand.Parameters.AddWithValue("@IsInactive", Not blnIsActive)
        Try
            ' Clear keeps the columns but drops the old rows; without it the fill would add the
            ' other list onto the old one.
            DT.Clear()
            DA.Fill(DT)
        Catch ex As SqlException
            ' After an error DT stays empty and the form carries on with zero rows and the buttons
            ' off.
            MsgBox(ex.Message)
        End Try

        DV = New DataView(DT)
        ' A new DV gets its own manager. It starts at position 0, or at -1 when DT is empty.
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        ' btnNew is not in this group, so a client can still be added to an empty list.
        Dim blnHasRows As Boolean = DT.Rows.Count <> 0
        btnModify.Enabled = blnHasRows
        btnDelete.Enabled = blnHasRows
        btnList.Enabled = blnHasRows
        btnMoveFirst.Enabled = blnHasRows
        btnMoveLast.Enabled = blnHasRows
        btnMoveNext.Enabled = blnHasRows
        btnMovePrevious.Enabled = blnHasRows
        btnInfo.Enabled = blnHasRows
        btnRemarks.Enabled = blnHasRows
    End Sub

    ''' <summary>
    ''' Binds cbo to the code and name columns of strSQL, with a blank entry of code 0 for none.
    ''' </summary>
    Private Sub FillCbo(ByVal cbo As ComboBox, ByVal strSQL As String, ByVal strValue As String, ByVal strDisplay As String)
        ' These locals hide the form's DA and DT, so filling a combo leaves the client list alone.
        Dim DA As New SqlDataAdapter(strSQL, objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' The blank row goes in after the fill, at index 0. Its value 0 matches the COALESCE(…,0)
        ' in FillTitle, so a client with no organization or type shows the blank entry.
        Dim drNewRow As DataRow = DT.NewRow()
        drNewRow(strValue) = 0
        drNewRow(strDisplay) = ""
        DT.Rows.InsertAt(drNewRow, 0)
        With cbo
            .DataSource = DT
            .DisplayMember = strDisplay
            .ValueMember = strValue
        End With
    End Sub

    Private Sub Clients_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MCli})
        MainMenu.MCli.ForeColor = Color.Blue
        If pBelbeNor Then
            lblTitle.Text = "Patients"
            lblFinancialNo.Text = "SAP No.:"
        End If
        ' Starts empty, so a caller using OpenNewClient still reads "" if the window is closed any
        ' way other than Save.
        pStrCode = ""

        ' The list loads before the combos, but ShowPosition waits until the combos have data
        ' sources, so SelectedValue can find its entries.
        FillTitle(rbtnActive.Checked)
        FillCbo(cboTitle, "SELECT TitNo, TitName FROM CTitle ", "TitNo", "TitName")
        FillCbo(cboOrg, "SELECT OrgNo, OrgName FROM Organizations WHERE COALESCE(IsInactive,0) = 0 ORDER BY OrgName ", "OrgNo", "OrgName")
        FillCbo(cboClientType, "SELECT ClientTypeNo, ClientTypeName FROM ClientType ORDER BY ClientTypeNo ", "ClientTypeNo", "ClientTypeName")
        ShowPosition()
        pFormFinishLoading = True

        If OpenNewClient Then
            ' PerformClick does nothing before the form is shown, so the handler is called.
            btnNew_Click(btnNew, EventArgs.Empty)
        End If
    End Sub

    Private Sub Clients_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Takes back the status item that Load added.
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MCli)
    End Sub

    ''' <summary>
    ''' Returns True, after telling the user, when any other user table has a ClientNo column
    ''' holding the current number (bills, receipts, diseases, ...).
    ''' </summary>
    Private Function CheckBeforeDelete(ByVal strTabName As String, ByVal strColName As String) As Boolean
        ' Lists every user table other than strTabName that has a column named strColName.
        Dim DA As New SqlDataAdapter("SELECT object_Name(object_id) as 'TableName', name AS 'ColName' " & _
                                     "FROM sys.columns " & _
                                     "WHERE object_Name(object_id) <> '" & strTabName & "' AND OBJECTPROPERTY(object_id, 'IsUserTable') = 1 " & _
                                     "AND Name IN ('" & strColName & "') ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
            ' When the check itself fails, deletion is blocked rather than allowed.
            Return True
        End Try
        If DT.Rows.Count = 0 Then Return False

        ' Builds one CTE that sums the per-table counts. For tables T1 and T2 the query is: WITH
        ' v1 AS (SELECT COUNT(*) … FROM T1 WHERE ClientNo = @No UNION ALL SELECT COUNT(*) … FROM
        ' T2 …) SELECT SUM(CountNo). With 3 and 2 linked rows this yields 5.
        Dim strSQL As String = "WITH v1 AS (SELECT COUNT(*) AS CountNo FROM " & DT.Rows(0)("TableName") & " WHERE " & DT.Rows(0)("ColName") & " = @No "
        For I As Integer = 1 To DT.Rows.Count - 1
            strSQL = strSQL & "UNION ALL SELECT COUNT(*) AS CountNo FROM " & DT.Rows(I)("TableName") & " WHERE " & DT.Rows(I)("ColName") & " = @No "
        Next
        strSQL = strSQL & ") SELECT SUM(CountNo) AS CountNo FROM v1 "

        Dim cmd As New SqlCommand(strSQL, objConn)
        Dim intCount As Integer = 0
        cmd.Parameters.AddWithValue("@No", txtClientNo.Text)
        ' The shared connection is opened only for this scalar and closed on both the success and
        ' the error path.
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

    ''' <summary>
    ''' Copies the current row into the controls when there is one. On an empty list it still
    ''' updates the position text and the security rules.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            With DT.Rows(objCurrencyManager.Position)
                txtClientNo.Text = .Item("ClientNo")
                txtName.Text = .Item("ClientName").ToString
                txtLName.Text = .Item("ClientLName").ToString
                ' Title is stored as text. A value missing from CTitle gives -1 from
                ' FindStringExact, which Max turns into the blank entry at index 0.
                cboTitle.SelectedIndex = Math.Max(cboTitle.FindStringExact(.Item("Title").ToString), 0)
                cboOrg.SelectedValue = .Item("OrgNo")
                cboClientType.SelectedValue = .Item("ClientTypeNo")
                ' A NULL DOB leaves the picker unchecked and keeps its old Value.
                dtpDOB.Checked = Not IsDBNull(.Item("DOB"))
                If dtpDOB.Checked Then dtpDOB.Value = .Item("DOB")
                nupDiscount.Value = .Item("Discount")
                txtMaxLimit.Text = CDec(.Item("MaxLimit")).ToString("n2")
                nupDays.Value = .Item("Days")
                txtAddress.Text = .Item("Address").ToString
                txtPhone1.Text = .Item("Ph1").ToString
                txtPhone2.Text = .Item("Ph2").ToString
                txtPhone3.Text = .Item("Ph3").ToString
                txtEmail.Text = .Item("Email").ToString
                txtFinancialNo.Text = .Item("FinancialNo").ToString
                txtLCard.Text = .Item("LCard").ToString
                txtPoints.Text = .Item("Points")
                txtHistory.Text = .Item("Remarks").ToString
                ' IsInactive is not selected, so the box simply follows whichever list is shown.
                ckInactive.Checked = rbtnInactive.Checked
            End With
        End If
        ' Position 0 of 5 rows shows "1 of 5". An empty list has position -1 and shows "0 of 0".
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
        'User Security
        If CDbl(pCurrentSecurity.Substring(66, 1)) = 0 Then
            btnNew.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(67, 1)) = 0 Then
            btnModify.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(68, 1)) = 0 Then
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Switches between browsing (False) and editing (True). Info stays on while editing, since
    ''' ClientInfo then edits the diseases and the history.
    ''' </summary>
    Private Sub EnableItems(ByVal blnEdit As Boolean)
        ' btnNew and btnModify are left to the callers, because one of them is the Save button
        ' during an edit.
        btnDelete.Enabled = Not blnEdit
        btnList.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnLCard.Enabled = Not blnEdit
        btnRemarks.Enabled = Not blnEdit
        btnInfo.Enabled = True
        GroupBoxActiveInactive.Enabled = Not blnEdit

        cboTitle.Enabled = blnEdit
        cboOrg.Enabled = blnEdit
        cboClientType.Enabled = blnEdit
        dtpDOB.Enabled = blnEdit
        nupDiscount.Enabled = blnEdit
        nupDays.Enabled = blnEdit
        ckInactive.Enabled = blnEdit
        txtName.ReadOnly = Not blnEdit
        txtLName.ReadOnly = Not blnEdit
        txtMaxLimit.ReadOnly = Not blnEdit
        txtAddress.ReadOnly = Not blnEdit
        txtPhone1.ReadOnly = Not blnEdit
        txtPhone2.ReadOnly = Not blnEdit
        txtPhone3.ReadOnly = Not blnEdit
        txtEmail.ReadOnly = Not blnEdit
        txtFinancialNo.ReadOnly = Not blnEdit
        txtLCard.ReadOnly = Not blnEdit
        txtHistory.ReadOnly = Not blnEdit
        If blnEdit Then txtName.Focus()
    End Sub

    Private Sub SaveClient(ByVal strSQL As String)
        Dim cmd As New SqlCommand(strSQL, objConn)
        With cmd.Parameters
            .AddWithValue("@No", txtClientNo.Text)
            .AddWithValue("@Name", txtName.Text)
            .AddWithValue("@LName", txtLName.Text)
            .AddWithValue("@Title", cboTitle.Text)
            ' A combo with no selection saves 0, the same as the blank entry.
            .AddWithValue("@OrgNo", IIf(cboOrg.SelectedValue Is Nothing, 0, cboOrg.SelectedValue))
            .AddWithValue("@ClientTypeNo", IIf(cboClientType.SelectedValue Is Nothing, 0, cboClientType.SelectedValue))
            ' An unchecked picker stores NULL. .Date drops the time part.
            .AddWithValue("@DOB", IIf(dtpDOB.Checked, dtpDOB.Value.Date, DBNull.Value))
            .AddWithValue("@Discount", nupDiscount.Value)
            ' txtMaxLimit_Leave has already normalised this text. For example "1,250.00" parses
            ' back to 1250 under the current culture.
            .AddWithValue("@MaxLimit", Convert.ToDecimal(txtMaxLimit.Text))
            .AddWithValue("@Days", CInt(nupDays.Value))
            .AddWithValue("@Address", txtAddress.Text)
            .AddWithValue("@Ph1", txtPhone1.Text)
            .AddWithValue("@Ph2", txtPhone2.Text)
            .AddWithValue("@Ph3", txtPhone3.Text)
            .AddWithValue("@Email", txtEmail.Text)
            .AddWithValue("@FinancialNo", txtFinancialNo.Text)
            .AddWithValue("@LCard", txtLCard.Text)
            .AddWithValue("@Remarks", txtHistory.Text)
            .AddWithValue("@IsInactive", ckInactive.Checked)
            .AddWithValue("@StationId", PcName)
        End With
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try
        objConn.Close()
        ' Runs after the row is written, passing the client number and financial number. Delete
        ' calls the same routine with an extra True.
        SaveSupCliEmpAsAccount("Clients", "ClientNo", "ClientName", 2, 6, "DebitAccId", txtClientNo.Text, txtFinancialNo.Text)
    End Sub

    ''' <summary>
    ''' Returns True when an error is found, so callers exit on True. blnRemoveAll only clears the
    ''' mark, which is how Cancel uses it.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        Dim blnIsErrorFound As Boolean = False
        ' A name made only of spaces counts as empty.
        If txtName.Text.Trim.Length = 0 And Not blnRemoveAll Then
            ErrorProvider1.SetError(txtName, "Name is required.")
            blnIsErrorFound = True
        Else
            ErrorProvider1.SetError(txtName, "")
        End If
        Return blnIsErrorFound
    End Function

    ''' <summary>
    ''' The captions act as the form's state. btnNew_Click, btnModify_Click, btnClose_Click,
    ''' FindClient and txtName_Leave all test them, so the texts must match those checks exactly.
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
        ' CurrencyManager keeps Position within range, so Previous on the first row stays at 0.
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
    ''' The caption decides whether this click starts a new client or saves it.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            txtClientNo.Text = FillInvAutoNbr("Clients", "ClientNo", "0", 0, objConn, "")
            txtName.Text = ""
            txtLName.Text = ""
            cboTitle.SelectedIndex = 0
            cboOrg.SelectedValue = 0
            cboClientType.SelectedValue = 0
            ' Value is set before Checked goes False, so ticking the box shows today's date.
            dtpDOB.Value = Now.Date
            dtpDOB.Checked = False
            nupDiscount.Value = 0
            txtMaxLimit.Text = "0.00"
            nupDays.Value = 0
            txtAddress.Text = ""
            txtPhone1.Text = ""
            txtPhone2.Text = ""
            txtPhone3.Text = ""
            txtEmail.Text = ""
            txtFinancialNo.Text = ""
            txtLCard.Text = ""
            txtPoints.Text = "0"
            txtHistory.Text = ""
            ckInactive.Checked = False
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            ' Modify is turned off so only one edit can be open at a time.
            btnModify.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems(True)
        Else
            If ValidateControls() Then Exit Sub

            ' The number is taken again just before the insert, so rows saved meanwhile count.
            txtClientNo.Text = FillInvAutoNbr("Clients", "ClientNo", "0", 0, objConn, "")
            SaveClient("INSERT INTO Clients (ClientNo, ClientName, ClientLName, Title, OrgNo, ClientTypeNo, DOB, Discount, MaxLimit, Days, " & _
                       "       Address, Ph1, Ph2, Ph3, Email, FinancialNo, LCard, Points, Remarks, IsInactive, StationId) " & _
                       "VALUES (@No, @Name, @LName, @Title, @OrgNo, @ClientTypeNo, @DOB, @Discount, @MaxLimit, @Days, " & _
                       "       @Address, @Ph1, @Ph2, @Ph3, @Email, @FinancialNo, @LCard, 0, @Remarks, @IsInactive, @StationId) ")
            InsertLog(Me.Name, "New Client: " & txtClientNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            ' ResetButtons must run before FindClient, because FindClient does nothing while a
            ' caption still reads &Save.
            Dim strNo As String = txtClientNo.Text
            ResetButtons()
            If OpenNewClient Then
                pStrCode = strNo
                Me.Close()
                Exit Sub
            End If
            ' A client saved as inactive is not in the active list. FindClient then switches to
            ' the other list.
            FillTitle(rbtnActive.Checked)
            FindClient(strNo)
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
            ' txtClientNo is never made editable, so the WHERE key is the number that was loaded.
            If ValidateControls() Then Exit Sub

            ' Points and StationId are left unchanged by a modify.
            SaveClient("UPDATE Clients SET ClientName = @Name, ClientLName = @LName, Title = @Title, OrgNo = @OrgNo, ClientTypeNo = @ClientTypeNo, " & _
                       "    DOB = @DOB, Discount = @Discount, MaxLimit = @MaxLimit, Days = @Days, Address = @Address, Ph1 = @Ph1, Ph2 = @Ph2, Ph3 = @Ph3, " & _
                       "    Email = @Email, FinancialNo = @FinancialNo, LCard = @LCard, Remarks = @Remarks, IsInactive = @IsInactive " & _
                       "WHERE ClientNo = @No ")
            InsertLog(Me.Name, "Edit Client: " & txtClientNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            Dim strNo As String = txtClientNo.Text
            ResetButtons()
            FillTitle(rbtnActive.Checked)
            FindClient(strNo)
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The link check runs before the confirmation, so a linked client never gets the Yes/No
        ' prompt.
        If CheckBeforeDelete("Clients", "ClientNo") Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Aims at the row before the one deleted. Index 3 leads to 2, and index 0 stays 0.
            Dim intRowPosition As Integer = Me.BindingContext(DV).Position - 1
            If intRowPosition < 0 Then intRowPosition = 0

            ' The account is removed while the row still exists, since the routine reads it.
            SaveSupCliEmpAsAccount("Clients", "ClientNo", "ClientName", 2, 6, "DebitAccId", txtClientNo.Text, txtFinancialNo.Text, True)
            Dim cmd As New SqlCommand("DELETE FROM Clients WHERE ClientNo = @No; ", objConn)
            cmd.Parameters.AddWithValue("@No", txtClientNo.Text)
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()

            ' txtClientNo still holds the deleted number, because ShowPosition has not run yet.
            InsertLog(Me.Name, "Delete Client: " & txtClientNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            FillTitle(rbtnActive.Checked)
            ' After FillTitle this is the manager of the new DV.
            Me.BindingContext(DV).Position = intRowPosition
            ShowPosition()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The &Cancel caption means a New or Modify is in progress.
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ResetButtons()
                ValidateControls(True)
                If OpenNewClient Then
                    pStrCode = ""
                    Me.Close()
                    Exit Sub
                End If
                ' The list is read again from the database, which throws away the unsaved edits,
                ' and the old position is restored. After a cancelled New this is the row shown
                ' before New.
                Dim intRowPosition As Integer = Me.BindingContext(DV).Position
                FillTitle(rbtnActive.Checked)
                Me.BindingContext(DV).Position = intRowPosition
                ShowPosition()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' pFormName and pProdNumber are set before SuppliersList opens. Afterwards a non-empty
    ''' pStrCode is looked up as a client number.
    ''' </summary>
    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        If rbtnActive.Checked Then
            pFormName = "ClientsActive"
        Else
            pFormName = "ClientsInactive"
        End If
        pProdNumber = txtClientNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            FindClient(pStrCode)
        End If
    End Sub

    ''' <summary>
    ''' Shows client intNo. Ignored while a New or Modify is in progress. A client that is not in
    ''' the list shown (active or inactive) is looked for in the other list.
    ''' </summary>
    Public Sub FindClient(ByVal intNo As String)
        ' The caption test blocks jumps while an edit is open. An empty number is ignored.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" And intNo <> "" Then
            ' Find needs a sort. Sorting on ClientNo keeps DV in DT's order, so the found index is
            ' also right for DT.Rows in ShowPosition.
            DV.Sort = "ClientNo"
            If DV.Find(intNo) = -1 Then
                ' Toggling the radios fires rbtnActive_CheckedChanged, which builds a new DV. That
                ' is why the sort is set again on the new view.
                If rbtnActive.Checked Then rbtnInactive.Checked = True Else rbtnActive.Checked = True
                DV.Sort = "ClientNo"
            End If
            objCurrencyManager.Position = DV.Find(intNo)
            ShowPosition()
        End If
    End Sub

    Private Sub btnLCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLCard.Click
        ' CardSwipe leaves the read card in pStrLCard; an empty value skips the search.
        CardSwipe.ShowDialog(Me)
        CardSwipe.Dispose()
        If pStrLCard <> "" Then
            ' ExecuteScalar gives Nothing when no client has this card, and Result also stays
            ' Nothing after an error. Both cases report an invalid card.
            Dim cmd As New SqlCommand("SELECT ClientNo FROM Clients WHERE LCard = @LCard", objConn)
            cmd.Parameters.AddWithValue("@LCard", pStrLCard)
            Dim Result As Object = Nothing
            objConn.Open()
            Try
                Result = cmd.ExecuteScalar()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
            If Result Is Nothing Then
                MsgBox("Invalid Card", MsgBoxStyle.Critical, "Attention")
            Else
                FindClient(Result.ToString)
            End If
        End If
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        ' Disposing the default instance makes the next Info open as a new form.
        ClientInfo.ShowDialog(Me)
        ClientInfo.Dispose()
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        ' The select fields are set before showing: the client type constant and the client
        ' number. The invoice fields are zeroed.
        With Remarks
            .intSelectTypeNo = pConstClient
            .intSelectNo = txtClientNo.Text
            .intInvTypeNo = 0
            .intInvNo = 0
            .intInvYear = 0
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub
#End Region

#Region "Text Box"
    Private Sub AllTxt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown, txtLName.KeyDown, _
        txtMaxLimit.KeyDown, txtPhone1.KeyDown, txtPhone2.KeyDown, txtPhone3.KeyDown, txtEmail.KeyDown, txtFinancialNo.KeyDown, txtLCard.KeyDown
        ' Enter moves on like Tab. txtAddress and txtHistory are not in the Handles list, so Enter
        ' keeps its normal effect there.
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Leave, txtLName.Leave
        ' Casing is rewritten only while New or Modify is saving. The sender is the name or
        ' last-name box, reached late bound.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            sender.Text = ChangeTextToUpperLowerCase(sender.Text)
        End If
    End Sub

    Private Sub txtMaxLimit_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaxLimit.Leave
        ' Normalises the text with the current culture, so 1250 becomes "1,250.00". Text that is
        ' not a number becomes "0.00", which keeps SaveClient's Convert.ToDecimal workable.
        Try
            txtMaxLimit.Text = CDec(txtMaxLimit.Text).ToString("n2")
        Catch ex As Exception
            txtMaxLimit.Text = "0.00"
        End Try
    End Sub

    Private Sub rbtnActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnActive.CheckedChanged
        ' Both radios toggle together, so this one handler fires on every switch. Before loading
        ' finishes it does nothing.
        If pFormFinishLoading Then
            FillTitle(rbtnActive.Checked)
            ShowPosition()
        End If
    End Sub
#End Region

End Class

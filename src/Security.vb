Imports System.Data.SqlClient

''' <summary>
''' Users and their permissions: one Security row per employee with the user name, the MD5 of the
''' password (as ResetUserSecurity and ChangePassword check it), the discount limit and the
''' permission string, one character per position that ResetUserSecurity and the forms read
''' ("1" allowed, "0" denied). Position N is item N of clbSecurity.
''' </summary>
Public Class Security
    ''' <summary>
    ''' Permissions of a new user, and the tail that ResetUserSecurity adds to a shorter stored
    ''' string (and to the administrator's 60 positions): every position allowed.
    ''' </summary>
    Public strDefaultSecurity As String = "1111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111"

    ''' <summary>
    ''' Adapter and table of the listed users, one row per Security entry joined to its employee. DV
    ''' and objCurrencyManager give the current row.
    ''' </summary>
    Dim DA As SqlDataAdapter
    Dim DT As New DataTable
    Dim DV As DataView
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' True while ShowSecurity sets the boxes, which clbSecurity_ItemCheck must let through.
    ''' </summary>
    Dim blnFillingSecurity As Boolean = False

#Region "Private Functions"

    Private Sub FillTitle()
        ' The inner join leaves out a Security row whose EmpNo has no employee. A null Discount or
        ' Limit reads as 0, so ShowPosition can put it into the numeric box and the check box.
        DA = New SqlDataAdapter("SELECT a.EmpNo, b.EmpName, a.UserName, COALESCE(a.Discount,0) AS Discount, COALESCE(a.Limit,0) AS Limit, " & _
            "       a.Security, a.PasswordDate " & _
            "FROM Security a INNER JOIN Employees b ON a.EmpNo = b.EmpNo ORDER BY a.EmpNo ", objConn)
        Try
            DT.Clear()
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        ' Each reload makes a new view and manager, so callers set the position again afterwards.
        DV = New DataView(DT)
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        ' With no users, only New stays usable.
        Dim blnHasRows As Boolean = DT.Rows.Count <> 0
        btnModify.Enabled = blnHasRows
        btnDelete.Enabled = blnHasRows
        btnList.Enabled = blnHasRows
        btnMoveFirst.Enabled = blnHasRows
        btnMoveLast.Enabled = blnHasRows
        btnMoveNext.Enabled = blnHasRows
        btnMovePrevious.Enabled = blnHasRows
    End Sub

    Private Sub FillCboEmployee()
        Dim DA As New SqlDataAdapter("SELECT EmpNo, EmpName FROM Employees ORDER BY EmpName ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboEmployee
            .DataSource = DT
            .DisplayMember = "EmpName"
            .ValueMember = "EmpNo"
        End With
    End Sub

    Private Sub Security_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The MSecur item appears on the main menu's status strip while this form is open;
        ' FormClosed removes it.
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MSecur})
        MainMenu.MSecur.ForeColor = Color.Blue

        ' FillCboEmployee runs first so ShowPosition can select the user's employee by EmpNo.
        FillCboEmployee()
        FillTitle()
        ShowPosition()
    End Sub

    Private Sub Security_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MSecur)
    End Sub

    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            ' Rows are read from DT by the manager's position. DT is ordered by EmpNo and FindUser
            ' sorts DV by EmpNo, so both give the same row.
            With DT.Rows(objCurrencyManager.Position)
                cboEmployee.SelectedValue = .Item("EmpNo")
                txtUserName.Text = .Item("UserName").ToString
                nupDiscount.Value = .Item("Discount")
                ckLimit.Checked = .Item("Limit")
                If IsDBNull(.Item("PasswordDate")) Then
                    txtPasswordDate.Text = ""
                Else
                    txtPasswordDate.Text = CDate(.Item("PasswordDate")).ToString("dd/MMM/yyyy")
                End If
                ShowSecurity(.Item("Security").ToString)
            End With
        End If
        ' The stored password is a hash, so the boxes only ever take a new one.
        txtPassword.Text = ""
        txtConfirmPassword.Text = ""
        ' Position is zero-based: the first of four users reads 1 of 4, and an empty list reads 0
        ' of 0.
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
    End Sub

    ''' <summary>
    ''' Ticks the box of every "1" position. A string shorter than strDefaultSecurity gets the
    ''' default's tail, as ResetUserSecurity does at login.
    ''' </summary>
    Private Sub ShowSecurity(ByVal strSecurity As String)
        ' For example, a stored string of 3 characters gets the default from position 3 on, so
        ' every later box is ticked. The string must be at least as long as clbSecurity has items.
        If strDefaultSecurity.Length > strSecurity.Length Then
            strSecurity = strSecurity & strDefaultSecurity.Substring(strSecurity.Length)
        End If
        ' Set so clbSecurity_ItemCheck lets these changes through while browsing.
        blnFillingSecurity = True
        For I As Integer = 0 To clbSecurity.Items.Count - 1
            clbSecurity.SetItemChecked(I, strSecurity.Substring(I, 1) = "1")
        Next
        blnFillingSecurity = False
    End Sub

    Private Function GetSecurity() As String
        ' Builds one character per item in list order, the reverse of ShowSecurity. With three
        ' items ticked, unticked and ticked, it returns 101.
        Dim strSecurity As String = ""
        For I As Integer = 0 To clbSecurity.Items.Count - 1
            strSecurity = strSecurity & IIf(clbSecurity.GetItemChecked(I), "1", "0")
        Next
        Return strSecurity
    End Function

    ''' <summary>
    ''' The employee can only be chosen for a new user; a user keeps his EmpNo.
    ''' </summary>
    Private Sub EnableItems(ByVal blnEdit As Boolean, ByVal blnNew As Boolean)
        btnDelete.Enabled = Not blnEdit
        btnList.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit

        cboEmployee.Enabled = blnNew
        txtUserName.ReadOnly = Not blnEdit
        txtPassword.ReadOnly = Not blnEdit
        txtConfirmPassword.ReadOnly = Not blnEdit
        nupDiscount.Enabled = blnEdit
        ckLimit.Enabled = blnEdit
        ' Focus goes to the first field that can be typed in: the employee for New, the user name
        ' for Modify.
        If blnNew Then
            cboEmployee.Focus()
        ElseIf blnEdit Then
            txtUserName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when any check fails. A new user needs an employee without a user and a
    ''' password; on Modify an empty password keeps the stored one.
    ''' </summary>
    Private Function ValidateControls(ByVal blnNew As Boolean, Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        Dim blnIsErrorFound As Boolean = False
        ' Every call first clears the four error marks. With blnRemoveAll that is all it does, as
        ' Cancel uses it.
        ErrorProvider1.SetError(cboEmployee, "")
        ErrorProvider1.SetError(txtUserName, "")
        ErrorProvider1.SetError(txtPassword, "")
        ErrorProvider1.SetError(txtConfirmPassword, "")
        If blnRemoveAll Then Return False

        If blnNew Then
            If cboEmployee.SelectedValue Is Nothing Then
                ErrorProvider1.SetError(cboEmployee, "Employee is required.")
                blnIsErrorFound = True
            ElseIf CountRows("SELECT COUNT(EmpNo) FROM Security WHERE EmpNo = @EmpNo ") <> 0 Then
                ErrorProvider1.SetError(cboEmployee, "This employee already has a user.")
                blnIsErrorFound = True
            End If
            If txtPassword.Text.Length = 0 Then
                ErrorProvider1.SetError(txtPassword, "Password is required.")
                blnIsErrorFound = True
            End If
        End If
        ' The name check leaves out the user's own EmpNo, so saving a user under the name it
        ' already has passes.
        If txtUserName.Text.Trim.Length = 0 Then
            ErrorProvider1.SetError(txtUserName, "User name is required.")
            blnIsErrorFound = True
        ElseIf CountRows("SELECT COUNT(EmpNo) FROM Security WHERE UserName = @UserName AND EmpNo <> @EmpNo ") <> 0 Then
            ErrorProvider1.SetError(txtUserName, "User Name Already Existing.")
            blnIsErrorFound = True
        End If
        ' Both boxes empty pass, which on Modify keeps the stored password.
        If txtPassword.Text <> txtConfirmPassword.Text Then
            ErrorProvider1.SetError(txtConfirmPassword, "The passwords do not match.")
            blnIsErrorFound = True
        End If
        Return blnIsErrorFound
    End Function

    Private Function CountRows(ByVal strSQL As String) As Integer
        ' Runs a COUNT query with both @EmpNo and @UserName set from the form, and each query uses
        ' the ones it names. With no employee chosen, EmpNo 0 is sent.
        Dim cmd As New SqlCommand(strSQL, objConn)
        Dim intCount As Integer = 0
        cmd.Parameters.AddWithValue("@EmpNo", IIf(cboEmployee.SelectedValue Is Nothing, 0, cboEmployee.SelectedValue))
        cmd.Parameters.AddWithValue("@UserName", txtUserName.Text.Trim)
        objConn.Open()
        Try
            intCount = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        Return intCount
    End Function

    Private Sub SaveUser(ByVal strSQL As String)
        ' Takes the INSERT or UPDATE text and fills the same seven parameters from the form. The
        ' UPDATE without a new password does not refer to @Password or @PasswordDate.
        Dim cmd As New SqlCommand(strSQL, objConn)
        With cmd.Parameters
            .AddWithValue("@EmpNo", cboEmployee.SelectedValue)
            .AddWithValue("@UserName", txtUserName.Text.Trim)
            ' The password is stored as ConvertStringToMD5 of the typed text.
            .AddWithValue("@Password", ConvertStringToMD5(txtPassword.Text))
            ' Now.Date keeps only the date part.
            .AddWithValue("@PasswordDate", Now.Date)
            .AddWithValue("@Discount", nupDiscount.Value)
            .AddWithValue("@Limit", ckLimit.Checked)
            .AddWithValue("@Security", GetSecurity())
        End With
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try
        objConn.Close()
    End Sub

    Private Sub FindUser(ByVal intNo As String)
        ' Moves to a user by EmpNo only while neither New nor Modify is in progress.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" And intNo <> "" Then
            DV.Sort = "EmpNo"
            objCurrencyManager.Position = DV.Find(intNo)
            ShowPosition()
        End If
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' The currency manager keeps the position between 0 and Count - 1, so Previous on the
        ' first user stays there.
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

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            ' SelectedIndex -1 leaves no employee chosen, which ValidateControls reports if it is
            ' still unset at save.
            cboEmployee.SelectedIndex = -1
            txtUserName.Text = ""
            txtPassword.Text = ""
            txtConfirmPassword.Text = ""
            txtPasswordDate.Text = ""
            nupDiscount.Value = 0
            ckLimit.Checked = False
            ' A new user starts with every permission ticked.
            ShowSecurity(strDefaultSecurity)
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnModify.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems(True, True)
        Else
            If ValidateControls(True) Then Exit Sub

            SaveUser("INSERT INTO Security (EmpNo, UserName, Password, PasswordDate, Discount, Limit, Security) " & _
                     "VALUES (@EmpNo, @UserName, @Password, @PasswordDate, @Discount, @Limit, @Security) ")
            InsertLog(Me.Name, "New User: " & cboEmployee.SelectedValue & " Date: " & Now.Date & " Name: " & txtUserName.Text.Replace("'", ""), False)

            ' EmpNo is kept so FindUser can return to the new user after the reload.
            Dim strNo As String = cboEmployee.SelectedValue.ToString
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            btnClose.Text = "&Close"
            ' The buttons read &New and &Modify again before FindUser runs, because it does
            ' nothing otherwise.
            EnableItems(False, False)
            FillTitle()
            FindUser(strNo)
        End If
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            btnModify.Image = My.Resources.Save
            btnModify.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            EnableItems(True, False)
        Else
            If ValidateControls(False) Then Exit Sub

            ' The position is kept because an update neither adds nor removes rows, and the rows
            ' stay ordered by EmpNo, so it still points at this user.
            Dim Result As Integer = objCurrencyManager.Position
            ' A new password also restarts the password age that CheckPasswordPolicy reads.
            SaveUser("UPDATE Security SET UserName = @UserName, Discount = @Discount, Limit = @Limit, Security = @Security " & _
                     IIf(txtPassword.Text.Length = 0, "", ", Password = @Password, PasswordDate = @PasswordDate ") & _
                     "WHERE EmpNo = @EmpNo ")
            InsertLog(Me.Name, "Edit User: " & cboEmployee.SelectedValue & " Date: " & Now.Date & " Name: " & txtUserName.Text.Replace("'", ""), False)

            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"
            EnableItems(False, False)
            FillTitle()
            objCurrencyManager.Position = Result
            ShowPosition()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Shows the previous user after the delete: deleting the third user (position 2) shows
            ' position 1, and deleting the first stays at 0.
            Dim intRowPosition As Integer = Me.BindingContext(DV).Position - 1
            If intRowPosition < 0 Then intRowPosition = 0

            Dim cmd As New SqlCommand("DELETE FROM Security WHERE EmpNo = @EmpNo; ", objConn)
            ' The user is found by the EmpNo shown in cboEmployee, which ShowPosition set from the
            ' current row.
            cmd.Parameters.AddWithValue("@EmpNo", cboEmployee.SelectedValue)
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()

            InsertLog(Me.Name, "Delete User: " & cboEmployee.SelectedValue & " Date: " & Now.Date & " Name: " & txtUserName.Text.Replace("'", ""), False)

            FillTitle()
            Me.BindingContext(DV).Position = intRowPosition
            ShowPosition()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Text = "&New"
                btnNew.Enabled = True
                btnNew.Image = My.Resources.NewFile
                btnModify.Text = "&Modify"
                btnModify.Enabled = True
                btnModify.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                EnableItems(False, False)
                ' Clears the error marks left by a failed save.
                ValidateControls(False, True)
                ' The position is kept across the reload, so the same user is shown again with its
                ' stored values.
                Dim intRowPosition As Integer = Me.BindingContext(DV).Position
                FillTitle()
                Me.BindingContext(DV).Position = intRowPosition
                ShowPosition()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        ' pFormName and pProdNumber are set for SuppliersList before it opens. A non-empty
        ' pStrCode afterwards is taken as the EmpNo to move to.
        pFormName = "EmployeesSecurity"
        pProdNumber = cboEmployee.SelectedValue.ToString
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            FindUser(pStrCode)
        End If
    End Sub
#End Region

    Private Sub clbSecurity_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clbSecurity.ItemCheck
        ' While browsing the boxes only show the permissions.
        If Not blnFillingSecurity AndAlso btnNew.Text = "&New" AndAlso btnModify.Text = "&Modify" Then
            ' Setting NewValue back to CurrentValue cancels the click, so the box keeps its state.
            e.NewValue = e.CurrentValue
        End If
    End Sub

End Class

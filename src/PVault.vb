Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' The administrators' password vault (PVault: No, Name, UserName, Password, Notes). Passwords
''' are kept encrypted with the program's own 3DES routine and shown only on request. The List
''' button searches the entries through SuppliersList's PVault mode.
''' </summary>
Public Class PVault
    Dim DA As SqlDataAdapter
    Dim DT As New DataTable
    Dim DV As DataView
    Dim objCurrencyManager As CurrencyManager

    ''' <summary>
    ''' Reloads every entry ordered by No into the same DataTable and binds a fresh view. That
    ''' resets the current position, so callers that must stay on a record save Position first and
    ''' restore it afterwards. An SQL error is shown in a box and is not rethrown.
    ''' </summary>
    Private Sub FillDataSetAndView()
        DA = New SqlDataAdapter("SELECT No, Name, UserName, Password, Notes FROM PVault ORDER BY No", objConn)
        DT.Clear()
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        DV = New DataView(DT)
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        ' With no rows there is nothing to modify, delete, list or step through, so those buttons
        ' are disabled, while New stays available.
        Dim blnHasRows As Boolean = (DT.Rows.Count <> 0)
        btnModify.Enabled = blnHasRows
        btnDelete.Enabled = blnHasRows
        btnList.Enabled = blnHasRows
        btnMoveFirst.Enabled = blnHasRows
        btnMoveLast.Enabled = blnHasRows
        btnMoveNext.Enabled = blnHasRows
        btnMovePrevious.Enabled = blnHasRows
    End Sub

    ''' <summary>
    ''' Copies the row at the manager's Position from DV into the text boxes. Every handler that
    ''' moves or reloads the data calls this afterwards to refresh what is shown.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            Dim DR As DataRowView = DV(objCurrencyManager.Position)
            txtNo.Text = DR("No").ToString
            txtName.Text = DR("Name").ToString
            txtUserName.Text = DR("UserName").ToString
            ' A NULL password shows as an empty box, and any other value is decrypted only for
            ' display.
            txtPassword.Text = IIf(IsDBNull(DR("Password")), "", DecryptString(pEncryptPassPhrase, DR("Password").ToString))
            txtNotes.Text = DR("Notes").ToString
        Else
            txtNo.Text = "" : txtName.Text = "" : txtUserName.Text = "" : txtPassword.Text = "" : txtNotes.Text = ""
        End If
        ' Position is zero-based, so the third of five rows reads "3 of 5", and an empty view,
        ' whose Position is -1, reads "0 of 0".
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
    End Sub

    ''' <summary>
    ''' True locks navigation, Delete and List and unlocks the editable fields while a record is
    ''' being typed. txtNo is not unlocked here, because its value comes from FillInvAutoNbr.
    ''' </summary>
    Private Sub EnableItems(ByVal blnEdit As Boolean)
        btnDelete.Enabled = Not blnEdit
        btnList.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit

        txtName.ReadOnly = Not blnEdit
        txtUserName.ReadOnly = Not blnEdit
        txtPassword.ReadOnly = Not blnEdit
        txtNotes.ReadOnly = Not blnEdit
        If blnEdit Then txtName.Focus()
    End Sub

    ''' <summary>
    ''' blnNew chooses INSERT or UPDATE, and both send the same five parameters, with the update
    ''' finding the row by No. Only Name is trimmed. The Password column receives EncryptString's
    ''' result rather than the typed text.
    ''' </summary>
    Private Sub SaveRecord(ByVal blnNew As Boolean)
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            If blnNew Then
                .CommandText = "INSERT INTO PVault (No, Name, UserName, Password, Notes) VALUES (@No, @Name, @UserName, @Password, @Notes) "
            Else
                .CommandText = "UPDATE PVault SET Name = @Name, UserName = @UserName, Password = @Password, Notes = @Notes WHERE No = @No "
            End If
            .Parameters.AddWithValue("@No", txtNo.Text)
            .Parameters.AddWithValue("@Name", txtName.Text.Trim)
            .Parameters.AddWithValue("@UserName", txtUserName.Text)
            .Parameters.AddWithValue("@Password", EncryptString(pEncryptPassPhrase, txtPassword.Text))
            .Parameters.AddWithValue("@Notes", txtNotes.Text)
        End With
        ' The shared connection is opened only for this command. An SQL error is shown and the
        ' method returns normally, so callers still go on to log and reload.
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try
        objConn.Close()
    End Sub

    Private Sub PVault_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Location = New System.Drawing.Point(Panel1.Width / 2 - lblTitle.Width / 2, 0)
        FillDataSetAndView()
        ShowPosition()
    End Sub

    Private Sub ckShowPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckShowPassword.CheckedChanged
        txtPassword.PasswordChar = IIf(ckShowPassword.Checked, ChrW(0), "*"c)
    End Sub

    ''' <summary>
    ''' The button's caption decides the step. The first click clears the fields, proposes a number
    ''' and enters edit mode, and the second click, captioned Save, validates and inserts.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            txtNo.Text = FillInvAutoNbr("PVault", "No", "0", 0, objConn, "")
            txtName.Text = "" : txtUserName.Text = "" : txtPassword.Text = "" : txtNotes.Text = ""
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems(True)
        Else
            If txtName.Text.Trim.Length = 0 Then
                MessageBox.Show(" Name Can Not Be Empty ", "Attention!")
                txtName.Focus()
                Exit Sub
            End If
            ' The number is fetched again just before the insert, so the stored No is whatever
            ' FillInvAutoNbr returns at save time, not necessarily the one shown while typing.
            txtNo.Text = FillInvAutoNbr("PVault", "No", "0", 0, objConn, "")
            SaveRecord(True)
            InsertLog(Me.Name, "New Password Entry: " & txtNo.Text & " Name: " & txtName.Text.Replace("'", ""), False)

            btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            btnClose.Text = "&Close"
            EnableItems(False)
            FillDataSetAndView()
            ' The reload resets the position, so it is moved to the last row, where the entry with
            ' the highest No sorts.
            objCurrencyManager.Position = objCurrencyManager.Count - 1
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' The same caption toggle as btnNew. No stays fixed during editing because the UPDATE locates
    ''' the row by it.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems(True)
        Else
            If txtName.Text.Trim.Length = 0 Then
                MessageBox.Show(" Name Can Not Be Empty ", "Attention!")
                txtName.Focus()
                Exit Sub
            End If
            ' Kept because FillDataSetAndView rebinds the view and loses the current position.
            Dim intPos As Integer = objCurrencyManager.Position
            SaveRecord(False)
            InsertLog(Me.Name, "Edit Password Entry: " & txtNo.Text & " Name: " & txtName.Text.Replace("'", ""), False)

            btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
            btnNew.Enabled = True
            btnClose.Text = "&Close"
            EnableItems(False)
            FillDataSetAndView()
            objCurrencyManager.Position = intPos
            ShowPosition()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' After deleting, the form shows the previous row, e.g. deleting row 4 of 6 shows row
            ' 3 of 5. Deleting the first row gives -1, which is raised to 0.
            Dim intPos As Integer = objCurrencyManager.Position - 1
            If intPos < 0 Then intPos = 0
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "DELETE FROM PVault WHERE No = @No "
                .Parameters.AddWithValue("@No", txtNo.Text)
            End With
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
            InsertLog(Me.Name, "Delete Password Entry: " & txtNo.Text & " Name: " & txtName.Text.Replace("'", ""), False)

            FillDataSetAndView()
            objCurrencyManager.Position = intPos
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' pFormName and pProdNumber are set before SuppliersList opens. After it closes, a non-empty
    ''' pStrCode is looked up as a No in DV.
    ''' </summary>
    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnList.Click
        pFormName = "PVault"
        pProdNumber = txtNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            ' DataView.Find searches only the sort column, so the view must be sorted on No first.
            DV.Sort = "No"
            objCurrencyManager.Position = DV.Find(pStrCode)
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' While editing, the caption reads Cancel. Confirming restores the buttons and reloads from
    ''' the table, which drops the unsaved typed values. Otherwise the button closes the form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile : btnNew.Enabled = True
                btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif : btnModify.Enabled = True
                btnClose.Text = "&Close"
                EnableItems(False)
                ' The position is saved and restored around the reload so the same record is shown
                ' again.
                Dim intPos As Integer = objCurrencyManager.Position
                FillDataSetAndView()
                objCurrencyManager.Position = intPos
                ShowPosition()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' CurrencyManager keeps Position within 0 to Count-1, so stepping past either end stays on the
    ''' first or last row.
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

End Class

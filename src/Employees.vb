Imports System.Data.SqlClient

''' <summary>
''' Form over the Employees table, the users of the program (Security rows, cash, attendance and
''' tasks all point at EmpNo). DT holds either the active rows (no TermDate) or the terminated
''' rows, as chosen by the radio buttons, and every move goes through the CurrencyManager on DV.
''' </summary>
Public Class Employees
    ''' <summary>
    ''' Rebuilt by every FillTitle call with the query for the list currently chosen, so it always
    ''' matches the Active/Inactive filter.
    ''' </summary>
    Dim DA As SqlDataAdapter
    ''' <summary>
    ''' The one table for both lists; FillTitle clears it before filling, so rows of the list shown
    ''' earlier never stay behind.
    ''' </summary>
    Dim DT As New DataTable
    ''' <summary>
    ''' Replaced by a new view on each FillTitle, so every later use of BindingContext(DV) reaches
    ''' the manager of the newest view.
    ''' </summary>
    Dim DV As DataView
    ''' <summary>
    ''' Comes from BindingContext for the current DV, and a new view gets a manager that starts at
    ''' position 0. Callers that want to stay on a record therefore save Position before FillTitle
    ''' and set it again afterwards.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager
    ''' <summary>
    ''' Picture bytes written by the next New or Modify save; set by FillPicture and the picture
    ''' buttons.
    ''' </summary>
    Dim ImageByte() As Byte
    ''' <summary>
    ''' Set only at the end of Employees_Load, so a change of the radio buttons before the form has
    ''' loaded does not refill the list.
    ''' </summary>
    Dim pFormFinishLoading As Boolean = False

#Region "Private Functions"

    ''' <summary>
    ''' COALESCE gives every nullable number a 0 and both dates today, so ShowPosition can assign
    ''' them to the controls without null checks. Terminated is worked out from TermDate: a row with
    ''' a NULL TermDate reads Terminated 0 and a TermDate of today, which stays hidden because the
    ''' check box is off.
    ''' </summary>
    Private Sub FillTitle(ByVal blnIsActive As Boolean)
        DA = New SqlDataAdapter("SELECT EmpNo, EmpName, COALESCE(TitNo,0) AS TitNo, Birth, Address, Ph1, Ph2, Notes, CardNo, " & _
            "       COALESCE(Salary,0.00) AS Salary, CurrNo, COALESCE(Commission,0) AS Commission, COALESCE(EmpTypeNo,0) AS EmpTypeNo, Email, " & _
            "       COALESCE(WorkingHours,0) AS WorkingHours, COALESCE(HiredDate,GETDATE()) AS HiredDate, COALESCE(TermDate,GETDATE()) AS TermDate, " & _
            "       CONVERT(bit,(CASE WHEN TermDate IS NULL THEN 0 ELSE 1 END)) AS Terminated, EmpPicture " & _
            "FROM Employees WHERE " & IIf(blnIsActive, "TermDate IS NULL ", "TermDate IS NOT NULL ") & _
            "ORDER BY EmpNo ", objConn)
        ' DT is cleared before the fill, so a failed query leaves an empty list and the buttons
        ' below are turned off.
        Try
            DT.Clear()
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        DV = New DataView(DT)
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        ' With no rows, every button that reads the current row is off, so nothing indexes DT at
        ' position -1. New is not in this list.
        Dim blnHasRows As Boolean = DT.Rows.Count <> 0
        btnModify.Enabled = blnHasRows
        btnDelete.Enabled = blnHasRows
        btnList.Enabled = blnHasRows
        btnMoveFirst.Enabled = blnHasRows
        btnMoveLast.Enabled = blnHasRows
        btnMoveNext.Enabled = blnHasRows
        btnMovePrevious.Enabled = blnHasRows
        btnRemarks.Enabled = blnHasRows
    End Sub

    Private Sub FillCboTitle()
        Dim daTitle As New SqlDataAdapter("SELECT TitNo, TitName FROM CTitle ", objConn)
        Dim dtTitle As New DataTable
        Try
            daTitle.Fill(dtTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' The blank entry with code 0 stands for no title.
        Dim drNewRow As DataRow = dtTitle.NewRow()
        ' Code 0 matches the COALESCE(TitNo,0) of FillTitle, so an employee with no title selects
        ' this blank entry.
        drNewRow(0) = "0"
        drNewRow(1) = ""
        dtTitle.Rows.Add(drNewRow)
        With cboTitle
            .DataSource = dtTitle
            .DisplayMember = "TitName"
            .ValueMember = "TitNo"
        End With
    End Sub

    Private Sub FillCboEmpType()
        ' This list gets no blank entry, so an EmpTypeNo that COALESCE turned into 0 selects
        ' nothing unless EmpType has a TypeNo of 0.
        Dim DA As New SqlDataAdapter("SELECT TypeName, TypeNo FROM EmpType ORDER BY TypeNo ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboTypeNo
            .DataSource = DT
            .DisplayMember = "TypeName"
            .ValueMember = "TypeNo"
        End With
    End Sub

    ''' <summary>
    ''' The status item added here is removed again in Employees_FormClosed.
    ''' </summary>
    Private Sub Employees_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MEmp})
        MainMenu.MEmp.ForeColor = Color.Blue

        ' FillTitle runs first because ShowPosition needs the CurrencyManager it creates. The
        ' combo boxes are filled before ShowPosition so its SelectedValue assignments find their
        ' items.
        FillTitle(rbtnActive.Checked)
        Call FillCboCurrency(cboCurrency, False)
        Call FillCboTitle()
        Call FillCboEmpType()
        ShowPosition()
        pFormFinishLoading = True
    End Sub

    Private Sub Employees_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MEmp)
    End Sub

    ''' <summary>
    ''' Returns True, after telling the user, when any other user table has an EmpNo column holding
    ''' the current number (a Security row, cash movements, bills, ...).
    ''' </summary>
    Private Function CheckBeforeDelete(ByVal strTabName As String, ByVal strColName As String) As Boolean
        ' Lists every user table except strTabName that has a column named strColName, using the
        ' catalog view sys.columns.
        Dim DA As New SqlDataAdapter("SELECT object_Name(object_id) as 'TableName', name AS 'ColName' " & _
                                     "FROM sys.columns " & _
                                     "WHERE object_Name(object_id) <> '" & strTabName & "' AND OBJECTPROPERTY(object_id, 'IsUserTable') = 1 " & _
                                     "AND Name IN ('" & strColName & "') ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
            ' A failed lookup returns True, so the delete does not go ahead.
            Return True
        End Try
        ' When no other table has the column, nothing can point at the record.
        If DT.Rows.Count = 0 Then Return False

        ' Builds one COUNT per table found, joined by UNION ALL, and sums them in the outer
        ' SELECT. Say two tables hold 1 and 3 rows with this number: the sum is 4 and the message
        ' reads "4 Record Linked".
        Dim strSQL As String = "WITH v1 AS (SELECT COUNT(*) AS CountNo FROM " & DT.Rows(0)("TableName") & " WHERE " & DT.Rows(0)("ColName") & " = @No "
        For I As Integer = 1 To DT.Rows.Count - 1
            strSQL = strSQL & "UNION ALL SELECT COUNT(*) AS CountNo FROM " & DT.Rows(I)("TableName") & " WHERE " & DT.Rows(I)("ColName") & " = @No "
        Next
        strSQL = strSQL & ") SELECT SUM(CountNo) AS CountNo FROM v1 "

        Dim cmd As New SqlCommand(strSQL, objConn)
        Dim intCount As Integer = 0
        cmd.Parameters.AddWithValue("@No", txtNo.Text)
        objConn.Open()
        Try
            intCount = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
            objConn.Close()
            ' A failed count also blocks the delete. The connection is closed on both paths
            ' because it was opened by hand.
            Return True
        End Try
        objConn.Close()

        If intCount = 0 Then Return False
        MsgBox("You Can Not Delete This Record There is: " & intCount.ToString("n0") & " Record Linked", MsgBoxStyle.Information, "Attention!")
        Return True
    End Function

    Private Function CheckForDuplicateName() As Boolean
        ' Leaving out the current EmpNo lets a Modify keep its own name without counting itself as
        ' a duplicate.
        Dim cmd As New SqlCommand("SELECT COUNT(EmpNo) AS No FROM Employees WHERE EmpName = @Name AND EmpNo <> @No ", objConn)
        Dim intCount As Integer = 0
        cmd.Parameters.AddWithValue("@Name", txtName.Text)
        cmd.Parameters.AddWithValue("@No", txtNo.Text)
        objConn.Open()
        Try
            ' A failed query leaves intCount at 0, so the save goes on as if the name were free.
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
    ''' Rows are read from DT by the view's position; DV keeps DT's order (ORDER BY EmpNo, and the
    ''' Sort on EmpNo used by FindEmp).
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count <> 0 Then
            With DT.Rows(objCurrencyManager.Position)
                ' Each field is copied from the DT row at the manager's position. The picture goes
                ' through FillPicture, which also sets ImageByte, so a later Modify writes the
                ' shown picture back unchanged.
                txtNo.Text = .Item("EmpNo")
                txtName.Text = .Item("EmpName").ToString
                ' Birth is the one date FillTitle leaves nullable. Value is only set when the row
                ' has a date, because DBNull cannot be assigned to a DateTime.
                dtpBirth.Checked = Not IsDBNull(.Item("Birth"))
                If dtpBirth.Checked Then dtpBirth.Value = .Item("Birth")
                nupCommission.Value = .Item("Commission")
                txtSalary.Text = CDec(.Item("Salary")).ToString("n2")
                txtAddress.Text = .Item("Address").ToString
                txtPhone1.Text = .Item("Ph1").ToString
                txtPhone2.Text = .Item("Ph2").ToString
                txtEmail.Text = .Item("Email").ToString
                txtNotes.Text = .Item("Notes").ToString
                txtCardNo.Text = .Item("CardNo").ToString
                nupWorkingHours.Value = .Item("WorkingHours")
                cboCurrency.SelectedValue = .Item("CurrNo")
                cboTitle.SelectedValue = .Item("TitNo")
                cboTypeNo.SelectedValue = .Item("EmpTypeNo")
                ckTerminationDate.Checked = .Item("Terminated")
                dtpHiredDate.Value = .Item("HiredDate")
                dtpTermDate.Value = .Item("TermDate")
                FillPicture(EmpPicture, .Item("EmpPicture"))
            End With
            ' The termination date is only shown for a terminated employee.
            dtpTermDate.Visible = ckTerminationDate.Checked
        End If
        ' The position is shown counting from 1. On an empty list the manager's Position is -1, so
        ' this reads "0 of 0".
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
        'User Security
        If CDbl(pCurrentSecurity.Substring(78, 1)) = 0 Then
            ' A "0" at offsets 78, 79 and 80 of pCurrentSecurity turns off New, Modify and Delete.
            ' These checks only ever disable, and they run after the row-count enabling in
            ' FillTitle, so the user's rights always win.
            btnNew.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(79, 1)) = 0 Then
            btnModify.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(80, 1)) = 0 Then
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Switches between browsing (False) and editing (True). Card lookup, the list and the
    ''' Active/Inactive switch are off while editing, so nothing moves the record mid-edit.
    ''' </summary>
    Private Sub EnableItems(ByVal blnEdit As Boolean)
        ' Leaving edit mode turns these buttons on whatever the row count or rights are. Every
        ' caller that passes False follows it with FillTitle and ShowPosition, which apply those
        ' rules again. btnNew and btnModify are left to the callers.
        btnDelete.Enabled = Not blnEdit
        btnList.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnCardNo.Enabled = Not blnEdit
        btnRemarks.Enabled = Not blnEdit
        GroupBoxActiveInactive.Enabled = Not blnEdit

        cboTitle.Enabled = blnEdit
        cboTypeNo.Enabled = blnEdit
        cboCurrency.Enabled = blnEdit
        nupCommission.Enabled = blnEdit
        nupWorkingHours.Enabled = blnEdit
        dtpHiredDate.Enabled = blnEdit
        ckTerminationDate.Enabled = blnEdit
        dtpTermDate.Enabled = blnEdit
        txtName.ReadOnly = Not blnEdit
        dtpBirth.Enabled = blnEdit
        txtSalary.ReadOnly = Not blnEdit
        txtAddress.ReadOnly = Not blnEdit
        txtPhone1.ReadOnly = Not blnEdit
        txtPhone2.ReadOnly = Not blnEdit
        txtEmail.ReadOnly = Not blnEdit
        txtCardNo.ReadOnly = Not blnEdit
        txtNotes.ReadOnly = Not blnEdit
        btnAddPicture.Visible = blnEdit
        btnDelPicture.Visible = blnEdit
        If blnEdit Then txtName.Focus()
    End Sub

    ''' <summary>
    ''' The parameters shared by the insert and the update.
    ''' </summary>
    Private Sub AddParameters(ByVal cmd As SqlCommand)
        ' @No is the key in the UPDATE's WHERE and the number written by the INSERT. The other
        ' names match both statements.
        With cmd.Parameters
            .AddWithValue("@No", txtNo.Text)
            .AddWithValue("@Name", txtName.Text)
            ' A combo box with nothing selected sends 0 for title and type and 1 for currency.
            .AddWithValue("@TitNo", IIf(cboTitle.SelectedValue Is Nothing, 0, cboTitle.SelectedValue))
            .AddWithValue("@Birth", IIf(dtpBirth.Checked, dtpBirth.Value.Date, DBNull.Value))
            .AddWithValue("@Address", txtAddress.Text)
            .AddWithValue("@Ph1", txtPhone1.Text)
            .AddWithValue("@Ph2", txtPhone2.Text)
            .AddWithValue("@Email", txtEmail.Text)
            .AddWithValue("@Notes", txtNotes.Text)
            ' A blank card number is stored as NULL, not as an empty string.
            .AddWithValue("@CardNo", IIf(txtCardNo.Text = "", DBNull.Value, txtCardNo.Text))
            ' txtSalary_Leave keeps this text a formatted number such as "1,250.00", which
            ' Convert.ToDecimal reads back as 1250.
            .AddWithValue("@Salary", Convert.ToDecimal(txtSalary.Text))
            .AddWithValue("@CurrNo", IIf(cboCurrency.SelectedValue Is Nothing, 1, cboCurrency.SelectedValue))
            .AddWithValue("@Commission", nupCommission.Value)
            .AddWithValue("@EmpTypeNo", IIf(cboTypeNo.SelectedValue Is Nothing, 0, cboTypeNo.SelectedValue))
            ' The numeric box holds a Decimal and CInt rounds to even: 7.5 becomes 8 and 6.5
            ' becomes 6.
            .AddWithValue("@WorkingHours", CInt(nupWorkingHours.Value))
            .AddWithValue("@HiredDate", dtpHiredDate.Value.Date)
            ' A NULL TermDate is what makes the employee active.
            .AddWithValue("@TermDate", IIf(ckTerminationDate.Checked, dtpTermDate.Value.Date, DBNull.Value))
            ' A SqlBytes made without arguments is a null value, so an employee with no picture
            ' stores NULL.
            Dim pSqlBytes As New SqlTypes.SqlBytes
            .AddWithValue("@EmpPicture", IIf(ImageByte Is Nothing, pSqlBytes, ImageByte))
        End With
    End Sub

    Private Sub ExecuteCommand(ByVal cmd As SqlCommand)
        ' Callers build their commands without a connection. An error is only shown, and the
        ' caller then goes on with its log and refresh.
        cmd.Connection = objConn
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MessageBox.Show(ex.Message)
        End Try
        objConn.Close()
    End Sub
#End Region

#Region "Buttons"
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager keeps Position within 0 to Count-1, so Previous on the first row and
        ' Next on the last stay where they are.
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
        ' One button does two jobs, chosen by its caption: "&New" clears the form for input, and
        ' "&Save" inserts the row.
        If btnNew.Text = "&New" Then
            ' Only a number to show while typing. The save takes a fresh one.
            txtNo.Text = FillInvAutoNbr("Employees", "EmpNo", "0", 0, objConn, "")
            txtName.Text = ""
            dtpBirth.Value = Now.Date
            dtpBirth.Checked = False
            txtSalary.Text = "0.00"
            txtAddress.Text = ""
            txtPhone1.Text = ""
            txtPhone2.Text = ""
            txtEmail.Text = ""
            txtNotes.Text = ""
            txtCardNo.Text = ""
            nupCommission.Value = 0
            nupWorkingHours.Value = 0
            cboTitle.SelectedValue = 0
            ckTerminationDate.Checked = False
            dtpHiredDate.Value = Now.Date
            dtpTermDate.Value = Now.Date
            ' Clearing ImageByte keeps the previous employee's picture out of the new row.
            ImageByte = Nothing
            EmpPicture.Image = Nothing
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnModify.Enabled = False
            btnClose.Text = "&Cancel"
            EnableItems(True)
        Else
            ' Both checks keep the form in edit mode when they fail.
            If ValidateControls() Then Exit Sub
            If CheckForDuplicateName() Then Exit Sub

            ' The number is taken again just before the insert, so rows saved meanwhile count.
            txtNo.Text = FillInvAutoNbr("Employees", "EmpNo", "0", 0, objConn, "")
            ' The column list pairs one to one with the parameters from AddParameters.
            Dim cmd As New SqlCommand("INSERT INTO Employees " & _
                " (EmpNo, EmpName, TitNo, Birth, Address, Ph1, Ph2, Email, Notes, CardNo, Salary, CurrNo, Commission, EmpTypeNo, WorkingHours, HiredDate, TermDate, EmpPicture) " & _
                "VALUES (@No, @Name, @TitNo, @Birth, @Address, @Ph1, @Ph2, @Email, @Notes, @CardNo, @Salary, @CurrNo, @Commission, @EmpTypeNo, @WorkingHours, @HiredDate, @TermDate, @EmpPicture) ")
            AddParameters(cmd)
            ExecuteCommand(cmd)
            SaveSupCliEmpAsAccount("Employees", "EmpNo", "EmpName", 3, 12, "DebitAccId", txtNo.Text, "")

            InsertLog(Me.Name, "New Employee: " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            ' The captions are reset before FindEmp, which does nothing while either button reads
            ' "&Save". If the new employee is saved terminated while the Active list is shown,
            ' FindEmp switches to the Inactive list to find it.
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnModify.Enabled = True
            btnClose.Text = "&Close"
            EnableItems(False)
            ' The number is kept before the refill, because switching lists inside FindEmp runs
            ' ShowPosition, which rewrites txtNo.
            Dim strNo As String = txtNo.Text
            FillTitle(rbtnActive.Checked)
            FindEmp(strNo)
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

            ' FillTitle starts the new view at 0, so the position is saved here and set again
            ' after the refresh. If the edit moved the employee into the other list, the same
            ' position now shows another row, clamped to the last one.
            Dim Result As Integer = objCurrencyManager.Position
            ' EmpNo is not in the SET list and is only used to find the row, so a Modify never
            ' renumbers.
            Dim cmd As New SqlCommand("UPDATE Employees SET EmpName = @Name, TitNo = @TitNo, Birth = @Birth, Address = @Address, Ph1 = @Ph1, Ph2 = @Ph2, " & _
                "    Email = @Email, Notes = @Notes, CardNo = @CardNo, Salary = @Salary, CurrNo = @CurrNo, Commission = @Commission, " & _
                "    EmpTypeNo = @EmpTypeNo, WorkingHours = @WorkingHours, HiredDate = @HiredDate, TermDate = @TermDate, EmpPicture = @EmpPicture " & _
                "WHERE EmpNo = @No ")
            AddParameters(cmd)
            ExecuteCommand(cmd)
            SaveSupCliEmpAsAccount("Employees", "EmpNo", "EmpName", 3, 12, "DebitAccId", txtNo.Text, "")

            InsertLog(Me.Name, "Edit Employee: " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"
            EnableItems(False)
            FillTitle(rbtnActive.Checked)
            objCurrencyManager.Position = Result
            ShowPosition()
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The link check runs before the user is asked to confirm.
        If CheckBeforeDelete("Employees", "EmpNo") Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Aims at the row before the deleted one; 0 stays 0. Deleting the row at position 3
            ' shows position 2 after the refresh, and deleting the first row shows the new first
            ' row.
            Dim intRowPosition As Integer = Me.BindingContext(DV).Position - 1
            If intRowPosition < 0 Then intRowPosition = 0

            ' The account is removed while the row still exists, since the routine reads it.
            SaveSupCliEmpAsAccount("Employees", "EmpNo", "EmpName", 3, 12, "DebitAccId", txtNo.Text, "", True)
            Dim cmd As New SqlCommand("DELETE FROM Employees WHERE EmpNo = @No; ")
            cmd.Parameters.AddWithValue("@No", txtNo.Text)
            ExecuteCommand(cmd)

            InsertLog(Me.Name, "Delete Employee: " & txtNo.Text & " Date: " & Now.Date & " Name: " & txtName.Text.Replace("'", ""), False)

            FillTitle(rbtnActive.Checked)
            ' FillTitle has replaced DV, so this sets the manager of the new view.
            Me.BindingContext(DV).Position = intRowPosition
            ShowPosition()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Cancel throws the edits away by reloading the list from the database.
        ' ValidateControls(True) clears the error icon left by a failed save.
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Text = "&New"
                btnNew.Enabled = True
                btnNew.Image = My.Resources.NewFile
                btnModify.Text = "&Modify"
                btnModify.Enabled = True
                btnModify.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                EnableItems(False)
                ValidateControls(True)
                ' After a cancelled New this is the row shown before New was pressed.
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
        If rbtnActive.Checked Then
            ' SuppliersList is shown as a modal dialog, and pStrCode is read after it closes; an
            ' empty value means nothing was picked.
            pFormName = "EmployeesActive"
        Else
            pFormName = "EmployeesInactive"
        End If
        pProdNumber = txtNo.Text
        SuppliersList.ShowDialog(Me)
        ' Disposing the default instance makes the next ShowDialog use a fresh form.
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            FindEmp(pStrCode)
        End If
    End Sub

    ''' <summary>
    ''' Shows employee intNo. Ignored while a New or Modify is in progress. An employee that is not
    ''' in the list shown (active or terminated) is looked for in the other list.
    ''' </summary>
    Public Sub FindEmp(ByVal intNo As String)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" And intNo <> "" Then
            ' DataView.Find needs the view sorted on the key. Sorting on EmpNo keeps the ORDER BY
            ' of FillTitle, so positions do not move.
            DV.Sort = "EmpNo"
            If DV.Find(intNo) = -1 Then
                ' Changing the radio buttons fires rbtnActive_CheckedChanged, which runs FillTitle
                ' and so builds a new DV. That is why the sort is set again on the new view.
                If rbtnActive.Checked Then rbtnInactive.Checked = True Else rbtnActive.Checked = True
                DV.Sort = "EmpNo"
            End If
            ' A number in neither list gives -1, which the manager clamps to 0, so the first row
            ' is shown.
            objCurrencyManager.Position = DV.Find(intNo)
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when an error was found. A name of only spaces fails, because it is trimmed
    ''' before the length test.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        Dim blnIsErrorFound As Boolean = False
        If txtName.Text.Trim.Length = 0 Then
            ErrorProvider1.SetError(txtName, "Name is required.")
            blnIsErrorFound = True
        Else
            ErrorProvider1.SetError(txtName, "")
        End If
        If blnRemoveAll Then
            ErrorProvider1.SetError(txtName, "")
        End If
        Return blnIsErrorFound
    End Function

    Private Sub btnCardNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardNo.Click
        ' CardSwipe leaves the read card in pStrLCard; an empty value skips the search.
        CardSwipe.ShowDialog(Me)
        CardSwipe.Dispose()
        If pStrLCard <> "" Then
            Dim cmd As New SqlCommand("SELECT EmpNo FROM Employees WHERE CardNo = @CardNo", objConn)
            cmd.Parameters.AddWithValue("@CardNo", pStrLCard)
            Dim Result As Object = Nothing
            objConn.Open()
            Try
                Result = cmd.ExecuteScalar()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
            ' ExecuteScalar returns Nothing when no row has the card. A failed query also leaves
            ' Nothing and shows the same message. With several matches, the first row returned is
            ' used.
            If Result Is Nothing Then
                MsgBox("Invalid Card Number!", MsgBoxStyle.Critical, "Swipe Card")
            Else
                FindEmp(Result.ToString)
            End If
        End If
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            ' The remarks are keyed to this employee, and the document fields are zero.
            .intSelectTypeNo = pConstEmployee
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
    Private Sub AllTxt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown, txtCardNo.KeyDown, _
        txtPhone1.KeyDown, txtPhone2.KeyDown, txtEmail.KeyDown, txtSalary.KeyDown
        ' Enter moves to the next control by sending a Tab keystroke.
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Leave
        ' The name's case is only changed while a New or Modify is in progress.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtName.Text = ChangeTextToUpperLowerCase(txtName.Text)
        End If
    End Sub

    Private Sub txtSalary_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalary.Leave
        Try
            ' Rewrites the text with two decimals: "1250.5" becomes "1,250.50", and text that is
            ' not a number, such as "abc", makes CDec throw and becomes "0.00".
            txtSalary.Text = CDec(txtSalary.Text).ToString("n2")
        Catch ex As Exception
            txtSalary.Text = "0.00"
        End Try
    End Sub

    Private Sub ckTerminationDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckTerminationDate.CheckedChanged
        dtpTermDate.Visible = ckTerminationDate.Checked
    End Sub

    ''' <summary>
    ''' Only one handler is needed, because any switch between the two buttons changes
    ''' rbtnActive.Checked.
    ''' </summary>
    Private Sub rbtnActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnActive.CheckedChanged
        If pFormFinishLoading Then
            FillTitle(rbtnActive.Checked)
            ShowPosition()
        End If
    End Sub
#End Region

#Region "Picture"
    ''' <summary>
    ''' A NULL or unreadable picture clears both the picture box and ImageByte.
    ''' </summary>
    Private Sub FillPicture(ByVal pPictureBox As PictureBox, ByVal pByte As Object)
        Try
            ImageByte = pByte
            ' The stream is left open, because an image made by Image.FromStream reads from its
            ' stream for as long as the image is used.
            Dim MS As New System.IO.MemoryStream(ImageByte)
            pPictureBox.Image = Image.FromStream(MS)
        Catch ex As Exception
            ImageByte = Nothing
            pPictureBox.Image = Nothing
        End Try
    End Sub

    Private Sub btnAddPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPicture.Click
        Dim pOpenFileDialog As New OpenFileDialog
        With pOpenFileDialog
            .Filter = "Picture files (*.jpg)|*.jpg| (*.jpeg)|*.jpeg| (*.gif)|*.gif| (*.bmp)|*.bmp| (*.png)|*.png| All files (*.*)|*.*"
            .ShowDialog()
            .Dispose()
        End With
        ' A cancelled dialog leaves FileName empty, and VB compares an empty string as equal to
        ' Nothing.
        If pOpenFileDialog.FileName = Nothing Then Exit Sub
        Dim pImgView As Image
        Try
            pImgView = Image.FromFile(pOpenFileDialog.FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' Only pictures larger than the box are shrunk. The original is disposed only when
        ' ResizeImage returned a different image.
        If pImgView.Size.Height > EmpPicture.Size.Height Or pImgView.Size.Width > EmpPicture.Size.Width Then
            Dim pOriginalImg As Image = pImgView
            pImgView = ResizeImage(pImgView, EmpPicture.Size, True)
            If pOriginalImg IsNot pImgView Then pOriginalImg.Dispose()
        End If
        Try
            ' If the conversion fails, ImageByte is cleared and the box is left as it was, so the
            ' next save stores no picture.
            ImageByte = ConvertImageToByte(pImgView)
            EmpPicture.Image = pImgView
        Catch ex As Exception
            ImageByte = Nothing
        End Try
    End Sub

    Private Sub btnDelPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelPicture.Click
        ' The picture is removed in the database only on the next New or Modify save.
        ImageByte = Nothing
        EmpPicture.Image = Nothing
    End Sub
#End Region

End Class

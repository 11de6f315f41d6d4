Imports System.Data.SqlClient

''' <summary>
''' Requests for quotation (RequestQuotes, one row per request with its identity Id): who asked
''' (name, company, phone), the project type and the source the request came from, its status
''' (1 New, 2 In Progress, 3 Sent, 4 Canceled, 5 Accepted, 6 Rejected), when the quotation was
''' sent and is due, its price and details, and the employee in charge. The follow-ups are Remarks
''' of type pConstRFQ on the request's Id; the follow-up list opens this form through FillDetails.
''' </summary>
Public Class RequestQuotes
    ''' <summary>
    ''' Holds every RequestQuotes row loaded by FillTitles. Clear empties this same table before
    ''' each refill, so a reload replaces the rows instead of appending duplicates.
    ''' </summary>
    Dim DTTitle As New DataTable
    ''' <summary>
    ''' Rebuilt by each FillTitles call. FillDetails sorts it by Id, and the currency manager's
    ''' positions index into this view.
    ''' </summary>
    Dim DV As DataView
    ''' <summary>
    ''' Its Position is the record that ShowPosition displays. The navigation buttons only change
    ''' Position and then call ShowPosition.
    ''' </summary>
    Dim objCurrencyManager As CurrencyManager

    ''' <summary>
    ''' The combos are filled before FillTitles so that ShowPosition can select their values for the
    ''' first record shown.
    ''' </summary>
    Private Sub RequestQuotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        FillCombo(cboEmp, "SELECT EmpNo, EmpName FROM Employees ORDER BY EmpName ", "EmpNo", "EmpName")
        FillCombo(cboType, "SELECT TypeNo, TypeName FROM tbProjType ORDER BY TypeName ", "TypeNo", "TypeName")
        FillCombo(cboSource, "SELECT SourceNo, SourceName FROM SourceType ORDER BY SourceName ", "SourceNo", "SourceName")
        Dim DTStatus As New DataTable
        DTStatus.Columns.Add("StatusId", GetType(Integer))
        DTStatus.Columns.Add("StatusName", GetType(String))
        ' Ids come from Rows.Count + 1, so "New" gets 1 and "Rejected" gets 6. This order must
        ' match the StatusId values stored in the table and tested in AddParameters (3, 5, 6).
        For Each strStatus As String In New String() {"New", "In Progress", "Sent", "Canceled", "Accepted", "Rejected"}
            DTStatus.Rows.Add(DTStatus.Rows.Count + 1, strStatus)
        Next
        With cboStatus
            .DataSource = DTStatus
            .DisplayMember = "StatusName"
            .ValueMember = "StatusId"
        End With
        FillTitles()
        ' Opens on the last row, which has the highest Id because FillTitles orders by Id.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' On a SQL error the message is shown and the combo is bound to an empty table, so the form
    ''' still loads.
    ''' </summary>
    Private Sub FillCombo(ByVal cbo As ComboBox, ByVal strSql As String, ByVal strValue As String, ByVal strDisplay As String)
        Dim DA As New SqlDataAdapter(strSql, objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cbo
            .DataSource = DT
            .DisplayMember = strDisplay
            .ValueMember = strValue
        End With
    End Sub

    Private Sub FillTitles()
        ' COALESCE fills nulls so ShowPosition can assign the values straight to text boxes and
        ' pickers. A missing status becomes 1 (New) and a missing due date becomes the request
        ' date. DateSent, ProjectTypeNo, SourceNo and EmpNo can still come back null.
        Dim DA As New SqlDataAdapter("SELECT Id, Date, COALESCE(Name, '') AS Name, COALESCE(Company, '') AS Company, COALESCE(Phone, '') AS Phone, " & _
                                     "       COALESCE(StatusId, 1) AS StatusId, DateSent, COALESCE(DueDate, Date) AS DueDate, COALESCE(Price, 0) AS Price, " & _
                                     "       ProjectTypeNo, COALESCE(ProjectDetails, '') AS ProjectDetails, SourceNo, EmpNo " & _
                                     "FROM RequestQuotes ORDER BY Id ", objConn)
        Try
            DTTitle.Clear() : DA.Fill(DTTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' A new view and currency manager are made on every reload, so callers must set Position
        ' and call ShowPosition afterwards.
        DV = New DataView(DTTitle)
        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)
        ' Modify, Delete and Remarks need a current record, so they are off when the table is
        ' empty.
        btnModify.Enabled = DTTitle.Rows.Count <> 0
        btnDelete.Enabled = DTTitle.Rows.Count <> 0
        btnRemarks.Enabled = DTTitle.Rows.Count <> 0
    End Sub

    Private Sub ShowPosition()
        ' When there are no records, only the text boxes are cleared. The date pickers and combos
        ' keep whatever they showed before.
        If objCurrencyManager.Count <> 0 Then
            With DV(objCurrencyManager.Position)
                txtId.Text = .Item("Id")
                txtDate.Value = CDate(.Item("Date"))
                txtName.Text = .Item("Name")
                txtCompany.Text = .Item("Company")
                txtPhone.Text = .Item("Phone")
                cboStatus.SelectedValue = .Item("StatusId")
                ' A null DateSent is shown as the request date.
                txtDateSent.Value = CDate(IIf(IsDBNull(.Item("DateSent")), .Item("Date"), .Item("DateSent")))
                txtDueDate.Value = CDate(.Item("DueDate"))
                ' Shown with group separators, so 1500 appears as "1,500.00". AddParameters
                ' removes the commas again before saving.
                txtPrice.Text = CDec(.Item("Price")).ToString("n2")
                cboType.SelectedValue = .Item("ProjectTypeNo")
                txtDetails.Text = .Item("ProjectDetails")
                cboSource.SelectedValue = .Item("SourceNo")
                cboEmp.SelectedValue = .Item("EmpNo")
            End With
        Else
            txtId.Text = "" : txtName.Text = "" : txtCompany.Text = "" : txtPhone.Text = "" : txtPrice.Text = "" : txtDetails.Text = ""
        End If
        ' Position is zero-based, so position 2 of 5 reads "3 of 5".
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
    End Sub

    ''' <summary>
    ''' Shows the request Id.
    ''' </summary>
    Public Sub FillDetails(ByVal Id As Integer)
        ' DataView.Find needs the view sorted on the searched column. The index it returns is a
        ' position in the sorted view, which the currency manager follows.
        DV.Sort = "Id"
        Dim intRow As Integer = DV.Find(Id)
        ' An Id that is not found, such as 0 from an empty txtId, leaves the current record as it
        ' is.
        If intRow = -1 Then Exit Sub
        objCurrencyManager.Position = intRow
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager keeps Position within range, so pressing Previous on the first record
        ' stays on it.
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' True switches to edit mode: fields become editable, navigation, delete and remarks go off,
    ''' and Close turns into Cancel. New and Modify are left to the callers.
    ''' </summary>
    Private Sub EnableButtons(ByVal blnEdit As Boolean)
        For Each txt As TextBox In New TextBox() {txtName, txtCompany, txtPhone, txtPrice, txtDetails}
            txt.ReadOnly = Not blnEdit
        Next
        For Each ctl As Control In New Control() {txtDate, cboStatus, txtDateSent, txtDueDate, cboType, cboSource, cboEmp}
            ctl.Enabled = blnEdit
        Next
        btnDelete.Enabled = Not blnEdit
        btnRemarks.Enabled = Not blnEdit
        btnMoveFirst.Enabled = Not blnEdit
        btnMovePrevious.Enabled = Not blnEdit
        btnMoveNext.Enabled = Not blnEdit
        btnMoveLast.Enabled = Not blnEdit
        ' The Close caption doubles as the mode flag that btnClose_Click reads.
        btnClose.Text = IIf(blnEdit, "&Cancel", "&Close")
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        ' The button works in two steps: the "&New" caption clears the form for entry, and the
        ' "&Save" caption validates and inserts.
        If btnNew.Text = "&New" Then
            txtId.Text = "" : txtName.Text = "" : txtCompany.Text = "" : txtPhone.Text = "" : txtDetails.Text = ""
            txtPrice.Text = "0.00"
            txtDate.Value = Now : txtDateSent.Value = Now : txtDueDate.Value = Now
            cboStatus.SelectedValue = 1
            ' Preselects the employee whose number matches the current user. Val returns 0 for a
            ' non-numeric value.
            cboEmp.SelectedValue = Val(pCurrentUser)
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            EnableButtons(True)
            txtName.Focus()
            Exit Sub
        End If
        If ValidateRequest() = False Then Exit Sub
        ' SCOPE_IDENTITY returns the Id created by this INSERT as a decimal. CInt converts it for
        ' txtId.
        Dim cmd As New SqlCommand("INSERT INTO RequestQuotes (Date, Name, Company, Phone, StatusId, DateSent, DueDate, Price, ProjectTypeNo, ProjectDetails, SourceNo, EmpNo) " & _
                                  "VALUES (@Date, @Name, @Company, @Phone, @StatusId, @DateSent, @DueDate, @Price, @ProjectTypeNo, @ProjectDetails, @SourceNo, @EmpNo); " & _
                                  "SELECT SCOPE_IDENTITY() ", objConn)
        AddParameters(cmd)
        objConn.Open()
        Try
            ' If the insert fails, txtId stays empty, so in EndEdit Val gives 0 and FillDetails
            ' leaves the last record showing.
            txtId.Text = CInt(cmd.ExecuteScalar)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        ' Apostrophes are stripped from the name and company before they go into the log text.
        InsertLog(Me.Name, "New RFQ: " & txtId.Text & " Date: " & txtDate.Value.Date & " Name: " & txtName.Text.Replace("'", "") & " Company: " & txtCompany.Text.Replace("'", ""), False)
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        EndEdit()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        ' Same two-step caption toggle as New: the first click unlocks the fields and the second
        ' click saves.
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            EnableButtons(True)
            Exit Sub
        End If
        If ValidateRequest() = False Then Exit Sub
        Dim cmd As New SqlCommand("UPDATE RequestQuotes SET Date = @Date, Name = @Name, Company = @Company, Phone = @Phone, StatusId = @StatusId, DateSent = @DateSent, " & _
                                  "       DueDate = @DueDate, Price = @Price, ProjectTypeNo = @ProjectTypeNo, ProjectDetails = @ProjectDetails, SourceNo = @SourceNo, EmpNo = @EmpNo " & _
                                  "WHERE Id = @Id ", objConn)
        AddParameters(cmd)
        ' @Id is added after AddParameters. SqlClient matches parameters by name, so their order
        ' does not matter.
        cmd.Parameters.AddWithValue("@Id", CInt(txtId.Text))
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        InsertLog(Me.Name, "Modify RFQ: " & txtId.Text & " Date: " & txtDate.Value.Date & " Name: " & txtName.Text.Replace("'", "") & " Company: " & txtCompany.Text.Replace("'", ""), False)
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    ''' <summary>
    ''' The sending date is kept once the quotation has gone out (Sent, Accepted or Rejected).
    ''' </summary>
    Private Sub AddParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .AddWithValue("@Date", txtDate.Value)
            .AddWithValue("@Name", txtName.Text)
            .AddWithValue("@Company", txtCompany.Text)
            .AddWithValue("@Phone", txtPhone.Text)
            .AddWithValue("@StatusId", cboStatus.SelectedValue)
            ' For any other status DateSent is stored as null, and ShowPosition then shows the
            ' request date in its place.
            .AddWithValue("@DateSent", IIf(cboStatus.SelectedValue = 3 Or cboStatus.SelectedValue = 5 Or cboStatus.SelectedValue = 6, txtDateSent.Value, DBNull.Value))
            .AddWithValue("@DueDate", txtDueDate.Value)
            ' Commas are removed because Val stops at the first comma. Without this, "1,500.00"
            ' would be saved as 1.
            .AddWithValue("@Price", CDec(Val(txtPrice.Text.Replace(",", ""))))
            ' A combo with no items has a SelectedValue of Nothing, which is stored as NULL.
            .AddWithValue("@ProjectTypeNo", IIf(cboType.SelectedValue Is Nothing, DBNull.Value, cboType.SelectedValue))
            .AddWithValue("@ProjectDetails", txtDetails.Text)
            .AddWithValue("@SourceNo", IIf(cboSource.SelectedValue Is Nothing, DBNull.Value, cboSource.SelectedValue))
            .AddWithValue("@EmpNo", IIf(cboEmp.SelectedValue Is Nothing, DBNull.Value, cboEmp.SelectedValue))
        End With
    End Sub

    Private Function ValidateRequest() As Boolean
        ' Either a name or a company is enough. Save is blocked only when both are blank or
        ' contain only spaces.
        If txtName.Text.Trim = "" And txtCompany.Text.Trim = "" Then
            MsgBox("You need to enter a Name or a Company!", MsgBoxStyle.Information, "RFQ")
            txtName.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' With no records there is no Id to delete.
        If objCurrencyManager.Count = 0 Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim cmd As New SqlCommand("DELETE FROM RequestQuotes WHERE Id = @Id ", objConn)
        cmd.Parameters.AddWithValue("@Id", CInt(txtId.Text))
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        InsertLog(Me.Name, "Delete RFQ: " & txtId.Text & " Name: " & txtName.Text.Replace("'", "") & " Company: " & txtCompany.Text.Replace("'", ""), False)
        ' After a reload the deleted row is gone, so the form moves to the last remaining request.
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The "&Close" caption means view mode. Any other caption means Cancel: both buttons are
        ' reset and EndEdit reloads, discarding unsaved edits.
        If btnClose.Text = "&Close" Then
            Me.Close()
            Exit Sub
        End If
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub EndEdit()
        ' The Id is read before FillTitles and ShowPosition overwrite txtId. FillDetails then
        ' returns to that request, or stays on the last one after a canceled New, where the Id is
        ' empty.
        Dim intId As Integer = Val(txtId.Text)
        btnNew.Enabled = True
        EnableButtons(False)
        FillTitles()
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails(intId)
    End Sub

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            ' The dialog is set to this request's Id with the invoice fields at 0. These values
            ' must be set before ShowDialog opens it.
            .intSelectTypeNo = pConstRFQ
            .intSelectNo = txtId.Text
            .intInvTypeNo = 0
            .intInvNo = 0
            .intInvYear = 0
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

End Class

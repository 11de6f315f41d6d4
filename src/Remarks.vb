' Lists, shows, creates, edits, deletes and prints rows of the Remarks table, filtered by the
' public key fields that the caller sets before the form loads. Load fills the status list, then
' the grid through FillGrd, then the detail controls through FillDetails. After the first
' Activated event, each row change reloads the details. New and Modify each switch between an edit
' mode and a save step that calls InsertModifyRemark and then refreshes the grid and details, and
' Close acts as Cancel while editing. The status dates that FillDetails loads are kept in fields
' and reused by the next update.
Imports System.Data.SqlClient
Imports MultiLibrary
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class Remarks
    ''' <summary>
    ''' Each of these five fields, when nonzero, adds an equality filter in FillGrd and is written
    ''' into new remarks; zero means no filter and is stored as zero.
    ''' </summary>
    Public intSelectTypeNo As Integer = 0
    Public intSelectNo As Integer = 0
    Public intInvTypeNo As Integer = 0
    Public intInvNo As Integer = 0
    Public intInvYear As Integer = 0
    ''' <summary>
    ''' When nonzero, Load shows this remark's details instead of the one for the grid's selected
    ''' row.
    ''' </summary>
    Public intRemarkId As Integer = 0

    ''' <summary>
    ''' Stays False until the form is first activated, so grd_RowEnter ignores the row events raised
    ''' while Load binds the grid.
    ''' </summary>
    Private FormFinishLoading As Boolean = False
    ''' <summary>
    ''' Creator's name from the last FillDetails; btnPrint_Click prints it as the report's user
    ''' name.
    ''' </summary>
    Private strCreatedByUserName As String = ""
    ''' <summary>
    ''' Status dates of the last loaded remark, or Nothing (DateTime.MinValue) when the column is
    ''' NULL; an update reuses them so that an unchanged status keeps its original date.
    ''' </summary>
    Private pDateWorkingOn As DateTime
    Private pDateDone As DateTime
    ''' <summary>
    ''' Order matters: the combo must hold its values before FillDetails sets SelectedValue, and the
    ''' grid must be bound before a row Id can be read from it.
    ''' </summary>
    Private Sub Remarks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillCboStatus()
        FillGrd(grd)
        If grd.RowCount > 0 Then
            Dim tmpId As Integer = 0
            Try
                ' Reads the Id of the row that holds the first selected cell; any exception, such
                ' as an empty selection, falls back to 0.
                tmpId = CInt(grd.Rows.Item(grd.SelectedCells(0).RowIndex).Cells("Id").Value)
            Catch ex As Exception
                tmpId = 0
            End Try
            ' A preset intRemarkId takes priority over the selected row.
            If intRemarkId = 0 Then
                FillDetails(tmpId)
            Else
                FillDetails(intRemarkId)
            End If
        End If

        ' When this flag is set, the follow-up controls and View All are hidden and Print is
        ' shown.
        If pBelbeNor Then
            ckFollowupDate.Visible = False
            txtFollowupDate.Visible = False
            btnEmp.Visible = False
            lblFollowupUser.Visible = False
            txtEmpName.Visible = False
            txtEmpNo.Visible = False
            btnViewAll.Visible = False
            btnPrint.Visible = True

            ' The client panel is shown only for these two type numbers; FillClientInfo chooses
            ' its query by whether intInvNo is zero.
            If intInvTypeNo = 10 Or intSelectTypeNo = 5 Then
                PanelClientInfo.Visible = True
                Call FillClientInfo(intInvNo, intInvYear, intSelectNo)
            End If
        End If

        ' Permissions are single digits read from fixed positions of pCurrentSecurity: position 99
        ' lets the user view, 100 new, 101 modify and 102 delete, and "0" denies. This check runs
        ' after the grid and details have already been filled.
        If CDbl(pCurrentSecurity.Substring(99, 1)) = 0 Then
            MsgBox("You do not have permission to view the Remarks!.", MsgBoxStyle.Information, "Attention")
            Me.Close()
            Exit Sub
        End If

        If CDbl(pCurrentSecurity.Substring(100, 1)) = 0 Then
            btnNew.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(101, 1)) = 0 Then
            btnModify.Enabled = False
        End If
        If CDbl(pCurrentSecurity.Substring(102, 1)) = 0 Then
            btnDelete.Enabled = False
        End If

        ' Attached at the end of Load so the flag flips only once loading is complete; the handler
        ' stays attached and simply sets True again on later activations.
        AddHandler Activated, AddressOf Form_FinishLoading
    End Sub
    Private Sub Form_FinishLoading()
        FormFinishLoading = True
    End Sub

    ''' <summary>
    ''' Builds an in-memory list whose StatusNo values 1, 2 and 3 match the StatusId values used by
    ''' the grid's CASE expression and by InsertModifyRemark.
    ''' </summary>
    Private Sub FillCboStatus()
        Dim tblStatus As New DataTable
        With tblStatus
            If .Columns.Count = 0 Then
                .Columns.Add("StatusNo", GetType(Integer))
                .Columns.Add("StatusName", Type.GetType("System.String"))

                If .Rows.Count = 0 Then
                    Dim tmpRow As DataRow
                    tmpRow = .NewRow
                    ' The string "1" is converted to Integer by the column's type.
                    tmpRow.Item(0) = "1"
                    tmpRow.Item(1) = "New"
                    .Rows.Add(tmpRow)

                    tmpRow = .NewRow
                    tmpRow.Item(0) = "2"
                    tmpRow.Item(1) = "Working on"
                    .Rows.Add(tmpRow)

                    tmpRow = .NewRow
                    tmpRow.Item(0) = "3"
                    tmpRow.Item(1) = "Done"
                    .Rows.Add(tmpRow)
                End If
            End If
        End With
        With cboStatus
            .DataSource = tblStatus
            .DisplayMember = "StatusName"
            .ValueMember = "StatusNo"
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from a WHERE clause assembled from the form fields and the optional
    ''' arguments. blnViewAll with blnFollowup switches to a follow-up list chosen by intTypeNo, and
    ''' FollowupDate at its default value means no date limit. The method also resets the Modify,
    ''' Delete and Print buttons.
    ''' </summary>
    Public Sub FillGrd(ByVal grd As DataGridView, Optional ByVal intEmpNo As Integer = 0, Optional ByVal blnViewAll As Boolean = False, Optional ByVal blnFollowup As Boolean = False, Optional ByVal FollowupDate As DateTime = #12:00:00 AM#, Optional ByVal intTypeNo As Integer = 0, Optional ByVal blnAlreadyDone As Boolean = False)
        ' When intSelectTypeNo is 1, the employee filter is forced to the current user and
        ' overrides any intEmpNo passed in.
        If intSelectTypeNo = 1 Then intEmpNo = CInt(pCurrentUser)

        Dim da As SqlDataAdapter
        Dim dt As DataTable
        Dim strCondition As String = ""

        Dim strAllEmpNo As String = ""
        Dim strAllEmpNoMng As String = ""
        ' The two lists filled here are spliced into IN clauses only by follow-up modes 1 and 2
        ' below.
        GetEmpManaging(intEmpNo, strAllEmpNo, strAllEmpNoMng)

        ' Every parameter is added unconditionally further down, so clauses can be added or
        ' dropped here without changing the parameter list.
        If intSelectTypeNo <> 0 Then
            strCondition += " AND a.SelectTypeNo = @SelectTypeNo "
        End If
        If intSelectNo <> 0 Then
            strCondition += " AND a.SelectNo = @SelectNo "
        End If
        If intInvTypeNo <> 0 Then
            strCondition += " AND a.InvTypeNo = @InvTypeNo "
        End If
        If intInvNo <> 0 Then
            strCondition += " AND a.InvNo = @InvNo "
        End If
        If intInvYear <> 0 Then
            strCondition += " AND a.InvYear = @InvYear "
        End If

        If intEmpNo <> 0 Then
            strCondition += " AND a.EmpNo = @EmpNo "
        End If

        ' This value is bound to @EmpNo. It is the current user unless intTypeNo is 0 and a
        ' different employee was passed. For example, with intEmpNo 0 and intTypeNo 0, @EmpNo
        ' becomes 0.
        Dim tmpEmpNo As Integer = CInt(pCurrentUser)
        If intTypeNo = 0 And intEmpNo <> pCurrentUser Then
            tmpEmpNo = intEmpNo
        End If

        ' In follow-up view, all earlier filters are discarded and only the follow-up employee,
        ' date and status rules apply; a plain view-all with no employee drops every filter.
        If blnViewAll = True Then
            If blnFollowup = True Then
                strCondition = ""
                If intTypeNo = 0 Then
                    strCondition += " AND a.FollowUpEmpNo = @EmpNo "
                ElseIf intTypeNo = 1 Then
                    strCondition += " AND a.FollowUpEmpNo IN (" & strAllEmpNoMng & ") "
                ElseIf intTypeNo = 2 Then
                    strCondition += " AND a.FollowUpEmpNo IN (" & strAllEmpNo & ") "
                End If
                strCondition += " AND a.FollowUpDate IS NOT NULL "
                ' The CAST strips the time, so a follow-up at 16:30 on the chosen day still
                ' matches. blnAlreadyDone selects status 3 (Done); otherwise statuses 1 and 2 are
                ' selected.
                If FollowupDate <> #12:00:00 AM# Then
                    strCondition += " AND CAST(CONVERT(char(8), a.FollowUpDate, 112) AS DateTime) <= @FollowUpDate" & _
                                    " AND a.StatusId IN (" & IIf(blnAlreadyDone, "3", "1,2") & ") "
                End If
            Else
                If intEmpNo = 0 Then strCondition = ""
            End If
        End If

        da = New SqlDataAdapter
        With da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Days counts the day boundaries from the follow-up date to now, so it is positive
                ' once the date has passed. TransNo joins the numbers as text; for example, InvNo
                ' 25 becomes "25/" followed by the year number.
                .CommandText = "SELECT a.Id, a.Date, COALESCE(d.SelectTypeName,'') AS Type, COALESCE(d.SelectName, '') AS Name, " & _
                                " LTRIM(STR(a.InvNo))+'/'+ LTRIM(STR(a.InvYear)) AS 'TransNo', a.Details, b.EmpName, " & _
                                " a.FollowUpDate, DATEDIFF(DAY, a.FollowUpDate, GETDATE()) AS Days, COALESCE(c.EmpName,'') AS FollowUpEmpName, " & _
                                " a.FollowUpEmpNo, a.StatusId, " & _
                                " (CASE WHEN a.StatusId = 1 THEN 'New' WHEN a.StatusId = 2 THEN 'Working on' WHEN a.StatusId = 3 THEN 'Done' END) AS Status, " & _
                                " a.EmpNo, a.SelectTypeNo, a.SelectNo, a.InvTypeNo, a.InvNo, a.InvYear" & _
                                " FROM Remarks a LEFT OUTER JOIN Employees b ON a.EmpNo = b.EmpNo " & _
                                "                LEFT OUTER JOIN Employees c ON a.FollowUpEmpNo = c.EmpNo " & _
                                "                LEFT OUTER JOIN (" & SQLQuerySelectAllType() & ") d ON a.SelectTypeNo = d.SelectTypeNo AND a.SelectNo = d.SelectNo" & _
                                " WHERE 1=1 " & strCondition & _
                                "ORDER BY a.Date DESC "
                With .Parameters
                    .AddWithValue("@SelectTypeNo", intSelectTypeNo)
                    .AddWithValue("@SelectNo", intSelectNo)
                    .AddWithValue("@InvTypeNo", intInvTypeNo)
                    .AddWithValue("@InvNo", intInvNo)
                    .AddWithValue("@InvYear", intInvYear)
                    .AddWithValue("@EmpNo", tmpEmpNo)
                    If FollowupDate <> #12:00:00 AM# Then
                        .AddWithValue("@FollowUpDate", FollowupDate.Date)
                    End If
                End With
            End With

            dt = New DataTable
            Try
                ' On a query error, the message is shown and the method returns, leaving the grid
                ' and buttons as they were.
                .Fill(dt)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Return
            End Try
        End With

        With grd
            ' The column settings below look columns up by name, so the SELECT aliases must keep
            ' exactly these names.
            .DataSource = dt

            .Columns("Id").Width = 40

            With .Columns("Date")
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
            End With
            With .Columns("Type")
                .Width = 70
                .HeaderText = "Type"
            End With
            With .Columns("Name")
                .Width = 120
                .HeaderText = "Name"
            End With
            With .Columns("TransNo")
                If pBelbeNor Then
                    .Visible = True
                    .Width = 60
                Else
                    .Visible = False
                End If
                .HeaderText = "Trans. No"
            End With
            With .Columns("Details")
                .Width = 230
                .HeaderText = "Remark"
            End With
            With .Columns("EmpName")
                .Width = 100
                .HeaderText = "User"
            End With
            With .Columns("FollowUpDate")
                .HeaderText = "Follow up on"
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
            End With
            With .Columns("Days")
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns("FollowUpEmpName")
                .HeaderText = "Follow up by"
                .Width = 100
            End With
            With .Columns("Status")
                .Width = 50
            End With

            ' Hidden columns stay bound, so their values remain readable from the rows.
            .Columns("FollowUpEmpNo").Visible = False
            .Columns("StatusId").Visible = False
            .Columns("EmpNo").Visible = False
            .Columns("SelectTypeNo").Visible = False
            .Columns("SelectNo").Visible = False
            .Columns("InvTypeNo").Visible = False
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False

            'Alternate back color
            Dim cellStyle As New DataGridViewCellStyle
            cellStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = cellStyle

            If pBelbeNor Then
                .Columns("FollowUpDate").Visible = False
                .Columns("FollowUpEmpName").Visible = False
                .Columns("Days").Visible = False
            End If
        End With

        ' With rows present, Modify and Delete are re-derived from positions 101 and 102, so a
        ' refresh after a save never enables a button the user lacks.
        If dt.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnPrint.Enabled = False
        Else
            btnModify.Enabled = CDbl(pCurrentSecurity.Substring(101, 1)) <> 0
            btnDelete.Enabled = CDbl(pCurrentSecurity.Substring(102, 1)) <> 0
            btnPrint.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Loads one remark by Id into the detail controls and the status-date fields; an Id with no
    ''' row, such as 0, leaves every control unchanged.
    ''' </summary>
    Public Sub FillDetails(ByVal intId As Integer)
        Dim da As SqlDataAdapter
        Dim dt As DataTable

        da = New SqlDataAdapter
        With da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.Id, a.Date, a.FollowUpDate, a.FollowUpEmpNo, a.StatusId, a.Details, a.EmpNo, a.SelectTypeNo, " & _
                                "       a.SelectNo, a.InvTypeNo, a.InvNo, a.InvYear, COALESCE(b.EmpName,'') AS EmpName, COALESCE(c.EmpName,'') AS FollowUpEmpName, " & _
                                "       a.DateWorkingOn, a.DateDone" & _
                                " FROM Remarks a LEFT OUTER JOIN Employees b ON a.EmpNo = b.EmpNo " & _
                                "                LEFT OUTER JOIN Employees c ON a.FollowUpEmpNo = c.EmpNo" & _
                                " WHERE a.Id = @Id "
                .Parameters.AddWithValue("@Id", intId)
            End With

            dt = New DataTable
            Try
                .Fill(dt)
            Catch ex As SqlException
                ' The error is only shown; the empty table then skips the whole update block
                ' below.
                MsgBox(ex.Message)
            End Try
        End With

        With dt
            If .Rows.Count > 0 Then
                txtId.Text = .Rows(0).Item("Id")
                txtDate.Value = .Rows(0).Item("Date")
                ' Matches against the combo's ValueMember, StatusNo.
                cboStatus.SelectedValue = .Rows(0).Item("StatusId")
                lblUser.Text = "User: " & .Rows(0).Item("EmpName")
                txtRemark.Text = .Rows(0).Item("Details")
                strCreatedByUserName = .Rows(0).Item("EmpName")

                ' With no follow-up, the box is cleared, the picker is set to now and the employee
                ' to 0, so a save without ticking the box stores no follow-up.
                If .Rows(0).Item("FollowUpDate") Is DBNull.Value Then
                    ckFollowupDate.Checked = False
                    txtFollowupDate.Value = Now
                    txtEmpNo.Text = 0
                    txtEmpName.Text = ""
                Else
                    ckFollowupDate.Checked = True
                    txtFollowupDate.Value = .Rows(0).Item("FollowUpDate")
                    txtEmpNo.Text = .Rows(0).Item("FollowUpEmpNo")
                    txtEmpName.Text = .Rows(0).Item("FollowUpEmpName")
                End If

                If .Rows(0).Item("DateWorkingOn") Is DBNull.Value Then
                    ' Nothing for a DateTime is DateTime.MinValue, which the "= Nothing" tests
                    ' below and in InsertModifyRemark detect.
                    pDateWorkingOn = Nothing
                Else
                    pDateWorkingOn = .Rows(0).Item("DateWorkingOn")
                End If

                If .Rows(0).Item("DateDone") Is DBNull.Value Then
                    pDateDone = Nothing
                Else
                    pDateDone = .Rows(0).Item("DateDone")
                End If

                ' The label shows the date that belongs to the current status: none for New, the
                ' working-on date for 2 and the done date for 3.
                If .Rows(0).Item("StatusId") = 1 Then
                    lblStatusDate.Text = ""
                ElseIf .Rows(0).Item("StatusId") = 2 Then
                    If pDateWorkingOn = Nothing Then
                        lblStatusDate.Text = ""
                    Else
                        lblStatusDate.Text = "On: " & pDateWorkingOn.ToString("dd/MM/yyyy")
                    End If
                ElseIf .Rows(0).Item("StatusId") = 3 Then
                    If pDateDone = Nothing Then
                        lblStatusDate.Text = ""
                    Else
                        lblStatusDate.Text = "On: " & pDateDone.ToString("dd/MM/yyyy")
                    End If
                End If

                If pBelbeNor Then
                    ' Uses the loaded remark's own invoice and select numbers, unlike Load, which
                    ' uses the form fields.
                    Call FillClientInfo(.Rows(0).Item("InvNo"), .Rows(0).Item("InvYear"), .Rows(0).Item("SelectNo"))
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handling this event with an empty body stops the DataGridView from showing its default
    ''' data-error dialog.
    ''' </summary>
    Private Sub grd_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grd.DataError

    End Sub

    Private Sub grd_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.RowEnter
        ' Row events raised during the first load are ignored until Activated has fired.
        If FormFinishLoading = False Then Exit Sub
        If grd.RowCount > 0 Then
            Dim tmpId As Integer = 0
            Try
                tmpId = CInt(grd.Rows.Item(grd.SelectedCells(0).RowIndex).Cells("Id").Value)
                FillDetails(tmpId)
            Catch ex As Exception
                tmpId = 0
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The caption works as the state: "&amp;New" starts editing a blank remark and "&amp;Save"
    ''' validates and inserts it.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            btnNew.Text = "&Save"
            btnNew.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnPrint.Enabled = False
            cboStatus.Enabled = True
            txtRemark.ReadOnly = False
            txtDate.Enabled = True
            ckFollowupDate.Enabled = True
            txtFollowupDate.Enabled = True
            btnEmp.Enabled = True

            ' Resets the status to New and clears the follow-up controls for a fresh entry.
            cboStatus.SelectedValue = 1
            txtRemark.Text = ""
            txtEmpNo.Text = "0"
            txtEmpName.Text = ""
            txtDate.Value = Now
            txtFollowupDate.Value = Now
            ckFollowupDate.Checked = False
            txtFollowupDate.Visible = False
            lblFollowupUser.Visible = False
            txtEmpName.Visible = False
            txtEmpNo.Visible = False
            btnEmp.Visible = False

            ' Disabling the grid stops row changes from reloading the details in the middle of an
            ' edit.
            grd.Enabled = False

            ' Clears the previous remark's status dates so they cannot appear in the label for the
            ' new one.
            pDateWorkingOn = Nothing
            pDateDone = Nothing
            lblStatusDate.Text = ""
            lblUser.Text = "User: " & pCurrentUserName

            txtRemark.Focus()
        Else
            If txtRemark.TextLength = 0 Then
                MsgBox("You need to enter text first!", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            ' A follow-up needs an employee; the picker opens and the form stays in edit mode.
            If ckFollowupDate.Checked = True And (txtEmpNo.Text = "" Or txtEmpNo.Text = "0") Then
                MsgBox("You need to select user first!", MsgBoxStyle.Information, "Attention!")
                Call btnEmp.PerformClick()
                Exit Sub
            End If
            Dim tmpId As Integer = 0
            ' pId 0 selects the insert path, and tmpId receives the new Id by reference;
            ' txtEmpNo.Text is converted implicitly to the Integer parameter.
            InsertModifyRemark(tmpId, 0, txtDate.Value, ckFollowupDate.Checked, txtFollowupDate.Value, _
                               txtEmpNo.Text, cboStatus.SelectedValue, txtRemark.Text, pCurrentUser, _
                               intSelectTypeNo, intSelectNo, intInvTypeNo, intInvNo, intInvYear)

            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnClose.Text = "&Close"
            btnModify.Enabled = True
            btnDelete.Enabled = True
            btnPrint.Enabled = True
            cboStatus.Enabled = False
            txtRemark.ReadOnly = True
            txtDate.Enabled = False
            ckFollowupDate.Enabled = False
            txtFollowupDate.Enabled = False
            btnEmp.Enabled = False
            grd.Enabled = True

            ' Shows the new record after the refresh; if the insert failed, tmpId is still 0 and
            ' FillDetails finds no row.
            FillGrd(grd)
            FillDetails(tmpId)
        End If
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' Same two-state caption pattern as btnNew, but it edits the remark currently shown.
        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            btnDelete.Enabled = False
            btnPrint.Enabled = False
            cboStatus.Enabled = True
            txtRemark.ReadOnly = False
            txtDate.Enabled = True
            ckFollowupDate.Enabled = True
            txtFollowupDate.Enabled = True
            btnEmp.Enabled = True

            grd.Enabled = False
        Else
            If txtRemark.TextLength = 0 Then
                MsgBox("You need to enter text first!", MsgBoxStyle.Information, "Attention!")
                Exit Sub
            End If
            If ckFollowupDate.Checked = True And (txtEmpNo.Text = "" Or txtEmpNo.Text = "0") Then
                MsgBox("You need to select user first!", MsgBoxStyle.Information, "Attention!")
                Call btnEmp.PerformClick()
                Exit Sub
            End If

            ' A nonzero Id from txtId selects the UPDATE path; the literal 0 passed by reference
            ' receives the returned Id, which is then discarded.
            InsertModifyRemark(0, txtId.Text, txtDate.Value, ckFollowupDate.Checked, txtFollowupDate.Value, _
                               txtEmpNo.Text, cboStatus.SelectedValue, txtRemark.Text, pCurrentUser, _
                               intSelectTypeNo, intSelectNo, intInvTypeNo, intInvNo, intInvYear)

            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"
            ' Buttons come back according to the security digits rather than simply being enabled.
            btnNew.Enabled = CDbl(pCurrentSecurity.Substring(100, 1)) <> 0
            btnDelete.Enabled = CDbl(pCurrentSecurity.Substring(102, 1)) <> 0
            btnPrint.Enabled = True
            cboStatus.Enabled = False
            txtRemark.ReadOnly = True
            txtDate.Enabled = False
            ckFollowupDate.Enabled = False
            txtFollowupDate.Enabled = False
            btnEmp.Enabled = False
            grd.Enabled = True

            FillGrd(grd)
            FillDetails(txtId.Text)
        End If
    End Sub

    ''' <summary>
    ''' "&amp;Close" closes the form; any other caption means an edit is in progress, and the user
    ''' is asked before it is discarded.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Close" Then
            Me.Close()
        Else
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnNew.Text = "&New"
                btnNew.Image = My.Resources.NewFile
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                btnNew.Enabled = CDbl(pCurrentSecurity.Substring(100, 1)) <> 0
                btnModify.Enabled = CDbl(pCurrentSecurity.Substring(101, 1)) <> 0
                btnDelete.Enabled = CDbl(pCurrentSecurity.Substring(102, 1)) <> 0
                btnPrint.Enabled = True
                cboStatus.Enabled = False
                txtRemark.ReadOnly = True
                txtDate.Enabled = False
                ckFollowupDate.Enabled = False
                txtFollowupDate.Enabled = False
                btnEmp.Enabled = False
                grd.Enabled = True

                ' Unsaved edits are thrown away by reloading the first grid row; FillDetails(0)
                ' finds nothing and leaves the controls as they are.
                FillGrd(grd)
                If grd.RowCount > 0 Then
                    FillDetails(grd.Rows.Item(0).Cells("Id").Value)
                Else
                    FillDetails(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts when pId is 0 and otherwise updates that Id, returning the Id through NewIdentityId.
    ''' It derives the working-on and done dates from the status and writes a log entry only when
    ''' the command succeeds.
    ''' </summary>
    Public Sub InsertModifyRemark(ByRef NewIdentityId As Integer, ByVal pId As Integer, ByVal pDate As DateTime, ByVal pNeedFollowUp As Boolean, ByVal pFollowUpDate As DateTime, ByVal pFollowEmpNo As Integer, ByVal pStatusId As Integer, ByVal pDetails As String, ByVal pEmpNo As Integer, ByVal pSelectTypeNo As Integer, ByVal pSelectNo As Integer, ByVal pInvTypeNo As Integer, ByVal pInvNo As Integer, ByVal pInvYear As Integer)
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            If pId = 0 Then
                .CommandText = "INSERT INTO Remarks " & _
                                "       (Date, FollowUpDate, FollowUpEmpNo, StatusId, Details, EmpNo, SelectTypeNo, SelectNo, InvTypeNo, InvNo, InvYear, DateWorkingOn, DateDone) " & _
                                "VALUES (@Date, @FollowUpDate, @FollowUpEmpNo, @StatusId, @Details, @EmpNo, @SelectTypeNo, @SelectNo, @InvTypeNo, @InvNo, @InvYear, @DateWorkingOn, @DateDone) " & _
                                "SELECT @@IDENTITY AS 'Identity'; "
            Else
                ' An update leaves EmpNo and the select and invoice columns unchanged, even though
                ' their parameters are still added below.
                .CommandText = "UPDATE Remarks SET " & _
                                "Date = @Date, FollowUpDate = @FollowUpDate, FollowUpEmpNo = @FollowUpEmpNo, " & _
                                "    StatusId = @StatusId, Details = @Details, DateWorkingOn = @DateWorkingOn, DateDone = @DateDone " & _
                                "    WHERE Id = @Id " & _
                                "SELECT @Id AS 'Identity'; "
            End If
            With .Parameters
                .AddWithValue("@Id", pId)
                .AddWithValue("@Date", pDate)
                ' IIf evaluates both branches and returns Object; without a follow-up, the date is
                ' stored as NULL and the employee as 0.
                .AddWithValue("@FollowUpDate", IIf(pNeedFollowUp, pFollowUpDate, DBNull.Value))
                .AddWithValue("@FollowUpEmpNo", IIf(pNeedFollowUp, pFollowEmpNo, 0))
                .AddWithValue("@StatusId", pStatusId)
                .AddWithValue("@Details", pDetails)
                .AddWithValue("@EmpNo", pEmpNo)

                .AddWithValue("@SelectTypeNo", pSelectTypeNo)
                .AddWithValue("@SelectNo", pSelectNo)
                .AddWithValue("@InvTypeNo", pInvTypeNo)
                .AddWithValue("@InvNo", pInvNo)
                .AddWithValue("@InvYear", pInvYear)

                ' On insert, both status dates come from the remark date; for example, a new
                ' remark saved as Done gets that date for both working-on and done.
                If pId = 0 Then
                    If pStatusId = 1 Then
                        .AddWithValue("@DateWorkingOn", DBNull.Value)
                        .AddWithValue("@DateDone", DBNull.Value)
                    ElseIf pStatusId = 2 Then
                        .AddWithValue("@DateWorkingOn", pDate)
                        .AddWithValue("@DateDone", DBNull.Value)
                    ElseIf pStatusId = 3 Then
                        .AddWithValue("@DateWorkingOn", pDate)
                        .AddWithValue("@DateDone", pDate)
                    End If
                Else
                    ' On update, the loaded dates are kept and missing ones become today. For
                    ' example, a remark loaded as status 2 and saved as 3 keeps its working-on
                    ' date and gets today as the done date, and going back to 1 clears both.
                    If pStatusId = 1 Then
                        .AddWithValue("@DateWorkingOn", DBNull.Value)
                        .AddWithValue("@DateDone", DBNull.Value)
                    ElseIf pStatusId = 2 Then
                        ' This relies on FillDetails having loaded this same record, which is the
                        ' record the Modify path edits.
                        If pDateWorkingOn = Nothing Then
                            .AddWithValue("@DateWorkingOn", Now.Date)
                        Else
                            .AddWithValue("@DateWorkingOn", pDateWorkingOn)
                        End If

                        .AddWithValue("@DateDone", DBNull.Value)
                    ElseIf pStatusId = 3 Then
                        If pDateWorkingOn = Nothing Then
                            .AddWithValue("@DateWorkingOn", Now.Date)
                        Else
                            .AddWithValue("@DateWorkingOn", pDateWorkingOn)
                        End If
                        If pDateDone = Nothing Then
                            .AddWithValue("@DateDone", Now.Date)
                        Else
                            .AddWithValue("@DateDone", pDateDone)
                        End If
                    End If
                End If
            End With
        End With

        ' Set only after ExecuteScalar returns, so the log below is written only for a successful
        ' command.
        Dim blnUpdate As Boolean = False
        Try
            objConn.Open()
            NewIdentityId = CInt(cmd.ExecuteScalar)
            blnUpdate = True
        Catch ex As SqlException
            ' Closing again after the Catch has no effect, because closing an already closed
            ' SqlConnection does nothing.
            objConn.Close()
            MsgBox(ex.Message)
        End Try
        objConn.Close()

        If blnUpdate = True Then
            If pId = 0 Then
                ' Single quotes are stripped from the name before it goes into the log text.
                InsertLog(Me.Name, "New Remark: " & NewIdentityId & " Date: " & Now.Date & " Name: " & GetSelectName(pSelectNo, pSelectTypeNo).Replace("'", ""), False)
            Else
                ' The edit log takes its name from the form's select fields rather than from the
                ' parameters passed in.
                InsertLog(Me.Name, "Edit Remark: " & pId & " Date: " & Now.Date & " Name: " & GetSelectName(intSelectNo, intSelectTypeNo).Replace("'", ""), False)
            End If
        End If

        cmd = Nothing
    End Sub

    ''' <summary>
    ''' Opens the shared list dialog in the mode named by pFormName and reads the selection back
    ''' from pStrCode and pStrName; an empty code keeps the current employee.
    ''' </summary>
    Private Sub btnEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmp.Click
        pFormName = "CurrentEmployees"
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If pStrCode <> "" Then
            txtEmpNo.Text = pStrCode
            txtEmpName.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' The follow-up date and employee controls are visible only while the box is ticked.
    ''' </summary>
    Private Sub ckFollowupDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckFollowupDate.CheckedChanged
        If ckFollowupDate.Checked = True Then
            txtFollowupDate.Visible = True
            lblFollowupUser.Visible = True
            txtEmpName.Visible = True
            txtEmpNo.Visible = True
            btnEmp.Visible = True
        Else
            txtFollowupDate.Visible = False
            lblFollowupUser.Visible = False
            txtEmpName.Visible = False
            txtEmpNo.Visible = False
            btnEmp.Visible = False
        End If
    End Sub

    Private Sub btnViewAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewAll.Click
        ' With employee 0, every filter is dropped, except when intSelectTypeNo is 1: the first
        ' line of FillGrd then sets the current user, so the filters stay in place.
        FillGrd(grd, 0, True)
    End Sub
    ''' <summary>
    ''' Returns "TypeName: Name" for one select pair, or "" when no row matches or the query fails.
    ''' </summary>
    Private Function GetSelectName(ByVal pSelectNo As Integer, ByVal pSelectTypeNo As Integer) As String
        Dim cmd As New SqlCommand
        Dim tmpName As String = ""

        With cmd
            .Connection = objConn
            .CommandText = "SELECT COALESCE(a.SelectTypeName,'') +': ' + COALESCE(a.SelectName,'') AS Name " & _
                            "FROM (" & SQLQuerySelectAllType() & ") a" & _
                            " WHERE SelectTypeNo = @SelectTypeNo AND SelectNo = @SelectNo "
            .Parameters.AddWithValue("@SelectTypeNo", pSelectTypeNo)
            .Parameters.AddWithValue("@SelectNo", pSelectNo)

            objConn.Open()
            Try
                ' When there is no row, ExecuteScalar returns Nothing, and the check below turns
                ' that into "", because VB treats Nothing and "" as equal in this comparison.
                tmpName = .ExecuteScalar
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        If tmpName = vbNullString Then tmpName = ""

        Return tmpName
    End Function

    ''' <summary>
    ''' Deletes the shown remark, logs it and refreshes the grid, closing the form when no remarks
    ''' are left.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are you sure you want to delete this Remark?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim cmd As New SqlCommand

            With cmd
                .Connection = objConn

                .Parameters.AddWithValue("@Id", txtId.Text)
                .CommandText = "DELETE FROM Remarks WHERE Id = @Id; "

                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show("Error D1/ " & ex.Message)
                    objConn.Close()
                    Exit Sub
                End Try

                objConn.Close()
            End With

            cmd = Nothing

            ' txtId still holds the deleted Id at this point, so the log records the correct
            ' remark.
            InsertLog(Me.Name, "Delete Remark: " & txtId.Text & " Date: " & Now.Date & " Name: " & GetSelectName(intSelectNo, intSelectTypeNo).Replace("'", ""), False)
            FillGrd(grd)
            If grd.RowCount > 0 Then
                FillDetails(grd.Rows.Item(0).Cells("Id").Value)
            Else
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills the client panel. Invoice number 0 looks up the client alone with a blank salesman;
    ''' otherwise the client, bill and salesman are joined. Every parameter is always added.
    ''' </summary>
    Private Sub FillClientInfo(ByVal pintInvNo As Integer, ByVal pintInvYear As Integer, ByVal pintSelectNo As Integer)
        Dim da As SqlDataAdapter
        Dim dt As DataTable

        da = New SqlDataAdapter
        With da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                If pintInvNo = 0 Then
                    .CommandText = "SELECT ClientNo, ClientName+' '+COALESCE(ClientLName,'') AS ClientName, FinancialNo, '' AS ManName FROM Clients" & _
                                    "  WHERE ClientNo = @ClientNo "
                Else
                    ' The WHERE conditions on the bill columns mean that a client with no matching
                    ' bill returns no row, which clears the panel below.
                    .CommandText = "SELECT a.BillNo, a.BillYear, a.ClientNo, b.ClientName+' '+COALESCE(b.ClientLName,'') AS ClientName, b.FinancialNo, a.ManNo, c.ManName" & _
                                    " FROM Clients b LEFT OUTER JOIN BillTitle a ON a.ClientNo = b.ClientNo " & _
                                    "                LEFT OUTER JOIN Salesmen c ON a.ManNo = c.ManNo" & _
                                    " WHERE a.BillNo = @BillNo AND a.BillYear = @BillYear AND b.ClientNo = @ClientNo "
                End If
                With .Parameters
                    .AddWithValue("@BillNo", pintInvNo)
                    .AddWithValue("@BillYear", pintInvYear)
                    .AddWithValue("@ClientNo", pintSelectNo)
                End With
            End With

            dt = New DataTable
            Try
                .Fill(dt)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Return
            End Try
        End With

        If dt.Rows.Count > 0 Then
            txtClientName.Text = dt.Rows(0).Item("ClientName")
            ' ToString turns a NULL salesman from the left join into an empty string.
            txtSalesmanName.Text = dt.Rows(0).Item("ManName").ToString()
            txtFinancialNo.Text = dt.Rows(0).Item("FinancialNo")
        Else
            txtClientName.Text = ""
            txtSalesmanName.Text = ""
            txtFinancialNo.Text = ""
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' A report file in the Rep folder takes priority over the compiled-in report class.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrRemarksBelbeNor.rpt") Then
            pReport = New ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrRemarksBelbeNor.rpt")
        Else
            pReport = New CrRemarksBelbeNor
        End If

        Dim da As SqlDataAdapter
        Dim dt As DataTable

        da = New SqlDataAdapter
        With da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The query supplies only the Id, Date and Details; the header values are written
                ' into the report's text objects below.
                .CommandText = "SELECT Id, Date,  N'' AS ClientName, N'' AS Salesman, N'' AS FinancialNo, N'' AS EmpName, Details" & _
                                " FROM Remarks WHERE Id = @Id "
                .Parameters.AddWithValue("@Id", txtId.Text)
            End With

            dt = New DataTable
            Try
                .Fill(dt)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Return
            End Try
        End With

        ' The report must contain text objects with these exact names. Their values come from the
        ' detail controls, so the printout shows whatever FillDetails and FillClientInfo loaded
        ' last.
        Dim strIdName As TextObject = pReport.ReportDefinition.ReportObjects.Item("strId")
        Dim strDate As TextObject = pReport.ReportDefinition.ReportObjects.Item("strDate")
        Dim strPatientName As TextObject = pReport.ReportDefinition.ReportObjects.Item("strPatientName")
        Dim strDoctorName As TextObject = pReport.ReportDefinition.ReportObjects.Item("strDoctorName")
        Dim strSAPNo As TextObject = pReport.ReportDefinition.ReportObjects.Item("strSAPNo")
        Dim strUsername As TextObject = pReport.ReportDefinition.ReportObjects.Item("strUsername")

        ' For example, Id 42 prints as "42/" followed by the remark date's year.
        strIdName.Text = txtId.Text & "/" & txtDate.Value.Year
        strDate.Text = txtDate.Value.Date.ToString("dd/MMMM/yyyy")
        strPatientName.Text = txtClientName.Text
        strDoctorName.Text = txtSalesmanName.Text
        strSAPNo.Text = txtFinancialNo.Text
        strUsername.Text = strCreatedByUserName

        ' The printer name is taken from the LaserPrinter column of the first config row.
        FillReportData(pReport, dt, pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, "")
    End Sub

End Class

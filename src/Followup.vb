' Shows a follow-up screen inside the main MDI window with two grids: remarks (tasks) for the
' current user, their subordinates or their superordinates, and quote requests with their latest
' remark. On load the combo boxes are bound first and both grids are queried; the radio-button
' handlers stay idle until the first activation sets FormFinishLoading, while the combo handlers
' are held off by disabling each combo during binding. Every remarks refresh goes through
' FillGrdRemarks, which builds a WHERE clause from the chosen view, employee and status, binds the
' result and then re-applies column layout and row colours. The request grid is bound through the
' shared DataView DVRFQ so the name and company boxes can filter it without a new query, and
' double-clicking either grid opens the form for the linked record.
Imports MultiLibrary.AlvetraClass
Public Class Followup

    ''' <summary>
    ''' View over the most recent request query; FillGrdRFQ replaces it on each load and the two
    ''' search boxes set its RowFilter, so searching never goes back to the database.
    ''' </summary>
    Private DVRFQ As DataView
    ''' <summary>
    ''' Stays False until the form is first activated; the radio-button handlers test it so that
    ''' CheckedChanged events raised while the form is built and loaded do not run queries against
    ''' combo boxes that are not bound yet.
    ''' </summary>
    Private FormFinishLoading As Boolean = False

    ''' <summary>
    ''' Runs on every activation, so the form is resized to follow the current size of the main
    ''' window each time it is brought forward.
    ''' </summary>
    Private Sub Followup_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ResizeForm()
    End Sub

    Private Sub Followup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes back the status-strip item that Load added, so the main window's strip does not
        ' keep a marker for a closed form.
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MFollowup)
    End Sub

    Private Sub Followup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Adds the shared MFollowup item to the main window's status strip and colours it;
        ' FormClosing removes it again.
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MFollowup})
        MainMenu.MFollowup.ForeColor = Color.Blue

        ' The combo boxes are bound before any grid query; each Fill routine disables its combo
        ' while binding, so the SelectedValueChanged handlers ignore the selection changes that
        ' binding raises.
        Call FillCboStatus()
        Call FillCboAssignedToSubordinate()
        Call FillCboAssignedToSuperordinate()
        Call FillCboAssignedBy()
        ' The first load asks for no employee filter (0, 0) and status 1, which is also the first
        ' row of cboStatus, so the initial list matches what the combo shows.
        Call FillGrdRemarks(grdRemarks, 0, 0, DateTimePicker1.Value.Date, 1)
        Call FillGrdRFQ()

        ' Hooked here rather than with Handles so Form_FinishLoading first runs on the activation
        ' that follows Load; the handler is never removed, so it also runs on every later
        ' activation.
        AddHandler Activated, AddressOf Form_FinishLoading
    End Sub

    ''' <summary>
    ''' Makes the form 100 pixels narrower and 100 pixels shorter than the main window (a 1300 x 800
    ''' main window gives 1200 x 700), then lays out the remark columns for the current detail mode.
    ''' </summary>
    Public Sub ResizeForm(Optional ByVal blnShowMoreDetails As Boolean = False)
        Me.Width = MainMenu.Size.Width - 100
        Me.Height = MainMenu.Size.Height - 100
        ' The remark column widths are derived from Me.Width, so the grid layout has to be redone
        ' after every size change.
        Call ResizeGridColumns(rbtnMoreDetails.Checked)
    End Sub

    ''' <summary>
    ''' Gives the remark grid fixed widths for the short columns and splits what is left between
    ''' Name and Remark, hides the key columns that FillGrdRemarks selects for double-click
    ''' navigation, and switches wrapping and row auto-sizing for the more-details mode.
    ''' </summary>
    Private Sub ResizeGridColumns(ByVal blnShowMoreDetails As Boolean)

        ' Before the first bind the grid has no columns, so none of the lookups by column name
        ' below would find anything.
        If grdRemarks.Columns.Count = 0 Then Exit Sub
        blnShowMoreDetails = rbtnMoreDetails.Checked

        With grdRemarks

            ' Starts from the form width less a 40-pixel margin; each fixed-width column below
            ' then subtracts its own width.
            Dim WidthLeft As Integer = Me.Width - 40

            .Columns("Id").Width = 40
            WidthLeft = WidthLeft - 40

            With .Columns("Date")
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
                WidthLeft = WidthLeft - 80
            End With

            With .Columns("Type")
                .Width = 70
                WidthLeft = WidthLeft - 70
                .HeaderText = "Type"
            End With

            ' TransNo is shown at width 60 only when pBelbeNor is True, and its width is not taken
            ' out of WidthLeft.
            With .Columns("TransNo")
                If pBelbeNor = True Then
                    .Visible = True
                    .Width = 60
                Else
                    .Visible = False
                End If
                .HeaderText = "Trans. No"
            End With

            With .Columns("EmpName")
                .Width = 100
                WidthLeft = WidthLeft - 100
                .HeaderText = "Assigned By"
            End With

            With .Columns("FollowUpDate")
                .HeaderText = "Follow up"
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
                WidthLeft = WidthLeft - 80
            End With

            With .Columns("Days")
                .Width = 40
                WidthLeft = WidthLeft - 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With

            With .Columns("FollowUpEmpName")
                .HeaderText = "Assigned To"
                .Width = 100
                WidthLeft = WidthLeft - 100
            End With
            With .Columns("Status")
                .Width = 50
                WidthLeft = WidthLeft - 50
            End With

            ' The fixed columns counted above take 560 pixels, and the rest is split 20/80. With
            ' Me.Width 1203, WidthLeft is 1163 - 560 = 603, so Name gets 120.6, stored as 121, and
            ' Remark gets 482.4, stored as 482.
            With .Columns("Name")
                .Width = (20 * WidthLeft) / 100
                .HeaderText = "Name"
            End With
            With .Columns("Details")
                .Width = (80 * WidthLeft) / 100
                .HeaderText = "Remark"
                ' In more-details mode the remark text wraps inside its cell; the row height then
                ' follows from the AllCells auto-size set further down.
                If blnShowMoreDetails = True Then
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                Else
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.False
                End If
            End With

            ' These columns must stay in the data even though hidden: grdRemarks_DoubleClick reads
            ' SelectTypeNo, SelectNo, InvTypeNo, InvNo and InvYear from the current row to decide
            ' which form to open.
            .Columns("FollowUpEmpNo").Visible = False
            .Columns("StatusId").Visible = False
            .Columns("EmpNo").Visible = False
            .Columns("SelectTypeNo").Visible = False
            .Columns("SelectNo").Visible = False
            .Columns("InvTypeNo").Visible = False
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False


            ' Only the back colour is set on the new style, so alternating rows keep every other
            ' default of the grid.
            Dim RowsStyle As New DataGridViewCellStyle
            RowsStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = RowsStyle

            ' AllCells grows each row to its tallest cell, which together with wrapping lets long
            ' remarks show in full; None keeps rows at their standard height.
            If blnShowMoreDetails = True Then
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            Else
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            End If

            ' With pBelbeNor True the follow-up date, days and assignee columns are hidden; this
            ' runs last, so it overrides whatever visibility those columns had.
            If pBelbeNor = True Then
                .Columns("FollowUpDate").Visible = False
                .Columns("FollowUpEmpName").Visible = False
                .Columns("Days").Visible = False
            End If
        End With


    End Sub

    ''' <summary>
    ''' Queries the Remarks table for the selected view and binds the result to grd. intEmpNoFrom
    ''' filters by who assigned the task and is read only in the Me view; intEmpNoTo filters by an
    ''' employee on either side of the task and is read only in the subordinate and superordinate
    ''' views; intStatusNo picks both the status and which date column is compared with
    ''' FollowupDate. A zero in any of them adds no filter.
    ''' </summary>
    Public Sub FillGrdRemarks(ByVal grd As DataGridView, _
                              ByVal intEmpNoFrom As Integer, _
                              ByVal intEmpNoTo As Integer, _
                              ByVal FollowupDate As Date, _
                              ByVal intStatusNo As Integer)

        ' The radio buttons choose the view: 0 for the user's own tasks, 1 for subordinates, 2 for
        ' superordinates; with none checked it stays 0.
        Dim ShowMeSubordinates As Integer = 0
        If rbtnMe.Checked = True Then
            ShowMeSubordinates = 0
        ElseIf rbtnSubordinate.Checked = True Then
            ShowMeSubordinates = 1
        ElseIf rbtnSuperordinate.Checked = True Then
            ShowMeSubordinates = 2
        End If
        Dim Subordinates As String = ""
        Dim Superordinates As String = ""
        Dim sqlWhere As String = ""

        ' In the Me view only tasks whose follow-up person is pCurrentUser are listed. Comparing
        ' an Integer with Nothing compares it with 0, so the 'All Users' entry (EmpNo 0) adds no
        ' EmpNo clause.
        If ShowMeSubordinates = 0 Then
            sqlWhere &= " AND a.FollowUpEmpNo = " & pCurrentUser & " "
            If intEmpNoFrom <> Nothing Then
                sqlWhere &= " AND a.EmpNo = " & intEmpNoFrom & " "
            End If

        ElseIf ShowMeSubordinates = 1 Then
            ' GetEmpManaging supplies the subordinate list for pCurrentUser, which is pasted as it
            ' is into the IN (...) clause.
            GetEmpManaging(pCurrentUser, Subordinates, Superordinates)
            sqlWhere &= " AND a.FollowUpEmpNo IN (" & Subordinates & ") "
            ' Picking employee 12 adds (FollowUpEmpNo = 12 OR EmpNo = 12), narrowing the list to
            ' tasks employee 12 follows up, plus tasks employee 12 assigned to someone in the
            ' list.
            If intEmpNoTo <> Nothing Then
                sqlWhere &= " AND (a.FollowUpEmpNo = " & intEmpNoTo & " OR a.EmpNo = " & intEmpNoTo & ") "
            End If
        ElseIf ShowMeSubordinates = 2 Then
            GetEmpManaging(pCurrentUser, Subordinates, Superordinates)
            ' Same as the subordinate view, but the IN list is the superordinate list from
            ' GetEmpManaging.
            sqlWhere &= " AND a.FollowUpEmpNo IN (" & Superordinates & ") "
            If intEmpNoTo <> Nothing Then
                sqlWhere &= " AND (a.FollowUpEmpNo = " & intEmpNoTo & " OR a.EmpNo = " & intEmpNoTo & ") "
            End If
        End If

        ' From the combo handlers the status arrives as cboStatus's string value and is converted
        ' to Integer by the call; 0 skips both the status clause and the date clause below.
        If intStatusNo <> Nothing Then
            sqlWhere &= " AND a.StatusId = " & intStatusNo & " "
        End If

        ' CONVERT with style 112 gives the date as yyyymmdd text, and casting it back to DateTime
        ' drops the time of day, so only calendar days are compared. New tasks show when their
        ' follow-up day is on or before the chosen day, working tasks use DateWorkingOn when set,
        ' and done tasks show only on the exact day they were done. With the picker on day 10, a
        ' task done on day 9 is hidden while a new task due on day 9 still shows.
        If intStatusNo = 1 Then
            sqlWhere &= " AND CAST(CONVERT(char(8), a.FollowUpDate, 112) AS DateTime) <= @FollowUpDate "
        ElseIf intStatusNo = 2 Then
            sqlWhere &= " AND CAST(CONVERT(char(8), COALESCE(a.DateWorkingOn,a.FollowUpDate), 112) AS DateTime) <= @FollowUpDate "
        ElseIf intStatusNo = 3 Then
            sqlWhere &= " AND CAST(CONVERT(char(8), COALESCE(a.DateDone,a.FollowUpDate), 112) AS DateTime) = @FollowUpDate "
        End If

        ' The SELECT returns the display columns first and the navigation keys last;
        ' ResizeGridColumns and the double-click handler find columns by these alias names, so
        ' renaming an alias here means changing it there as well.
        Dim adp As New SqlClient.SqlDataAdapter
        Dim dt As New DataTable
        With adp
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Days counts from the follow-up date to today, so a task due three days ago shows
                ' 3 and one due tomorrow shows -1. Status turns StatusId 1 to 3 into text, and any
                ' other id gives NULL. The type-and-name subquery from SQLQuerySelectAllType is
                ' matched on both SelectTypeNo and SelectNo, and COALESCE turns missing matches
                ' into empty strings.
                .CommandText = "" & _
                "SELECT a.Id, a.Date, COALESCE(d.SelectTypeName,'') AS Type, COALESCE(d.SelectName, '') AS Name, " & _
                "       LTRIM(STR(a.InvNo))+'/'+ LTRIM(STR(a.InvYear)) AS 'TransNo', a.Details, b.EmpName, " & _
                "       a.FollowUpDate, DATEDIFF(DAY, a.FollowUpDate, GETDATE()) AS Days, COALESCE(c.EmpName,'') AS FollowUpEmpName, " & _
                "       a.FollowUpEmpNo, a.StatusId, " & _
                "       (CASE WHEN a.StatusId = 1 THEN 'New' WHEN a.StatusId = 2 THEN 'Working On' WHEN a.StatusId = 3 THEN 'Done' END) AS Status, " & _
                "       a.EmpNo, a.SelectTypeNo, a.SelectNo, a.InvTypeNo, a.InvNo, a.InvYear" & _
                " FROM Remarks a LEFT OUTER JOIN Employees b ON a.EmpNo = b.EmpNo " & _
                "               LEFT OUTER JOIN Employees c ON a.FollowUpEmpNo = c.EmpNo " & _
                "               LEFT OUTER JOIN (" & SQLQuerySelectAllType() & ") d ON a.SelectTypeNo = d.SelectTypeNo AND a.SelectNo = d.SelectNo" & _
                " WHERE 1=1 " & sqlWhere & "ORDER BY a.Date DESC "
                With .Parameters
                    ' Only the status-dependent date clauses above read @FollowUpDate; its time
                    ' part is removed so it lines up with the day-only comparison.
                    .AddWithValue("@FollowUpDate", FollowupDate.Date)
                End With
            End With
            ' On a database error the message is shown and the method returns before rebinding, so
            ' the grid keeps its previous rows and layout.
            Try
                .Fill(dt)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With


        ' Binding a new table regenerates the columns, which is why column layout and row colours
        ' are applied again straight after.
        grd.DataSource = dt

        Call ResizeGridColumns(rbtnMoreDetails.Checked)
        Call FillGrdsColors()

        ' The caption counts the rows of grdRemarks, formatted by n0 with group separators and no
        ' decimals.
        GroupBoxAssigned.Text = CDec(grdRemarks.RowCount).ToString("n0") & " Tasks Assinged To"

    End Sub

    ''' <summary>
    ''' Loads quote requests with their latest remark into grdRFQ through DVRFQ. intStatusNo 0, the
    ''' default, lists statuses 1, 2 and 3; any other value lists that status alone.
    ''' </summary>
    Public Sub FillGrdRFQ(Optional ByVal intStatusNo As Integer = 0)

        Dim sqlWhere As String = ""
        If intStatusNo = 0 Then
            sqlWhere &= " AND a.StatusId IN (1,2,3) "
        Else
            sqlWhere &= " AND a.StatusId = " & intStatusNo & " "
        End If

        Dim adp As New SqlClient.SqlDataAdapter
        Dim dt As New DataTable
        With adp
            .SelectCommand = New SqlClient.SqlCommand
            ' Days counts from the sent date, or the request date if not yet sent, to today. Due
            ' counts the days left to the due date (the request date if none) and is clipped at 0,
            ' so a request due in 3 days shows 3 and one 2 days overdue shows 0. LastFollowup is
            ' days since the latest remark, and FollowUpIn is days until the latest follow-up
            ' date, negative once that date has passed.
            With .SelectCommand
                .Connection = objConn
                ' v1 collapses the remarks with SelectTypeNo 29 to one row per SelectNo, which is
                ' joined to the request's Id. Each MAX is taken separately, so LastDate and
                ' FollowUpDate are the latest values across all of a request's remarks, and
                ' LastRemark is the Details of the remark with the highest Id. Requests without
                ' such remarks get NULL in those columns.
                .CommandText = "" & _
                "WITH v1 AS ( SELECT MAX(Id) AS Id, SelectNo, MAX(Date) AS LastDate, MAX(FollowUpDate) AS FollowUpDate FROM Remarks WHERE SelectTypeNo = 29 GROUP BY SelectNo)  " & _
                "SELECT a.Id, a.Date, a.Name, a.Company, /*a.Phone,*/ " & _
                "       (CASE WHEN a.StatusId = 1 THEN 'New' WHEN a.StatusId = 2 THEN 'In Progress' WHEN a.StatusId = 3 THEN 'Sent' " & _
                "             WHEN a.StatusId = 4 THEN 'Canceled' WHEN a.StatusId = 5 THEN 'Accepted' WHEN a.StatusId = 6 THEN 'Rejected' END) AS Status, " & _
                "       DATEDIFF(DAY, COALESCE(a.DateSent, a.Date), GETDATE()) AS Days, a.DateSent AS 'On Date', " & _
                "       (CASE WHEN DATEDIFF(DAY, GETDATE(), COALESCE(a.DueDate, a.Date)) >= 0 THEN DATEDIFF(DAY, GETDATE(), COALESCE(a.DueDate, a.Date)) ELSE 0 END) AS Due, " & _
                "       DATEDIFF(DAY,e.LastDate, GETDATE()) AS LastFollowup, " & _
                "       DATEDIFF(DAY, GETDATE(),e.FollowUpDate) AS FollowUpIn, " & _
                "       a.Price, c.TypeName AS 'Project Type', " & _
                "       a.ProjectDetails AS Details, f.Details AS LastRemark /*, d.SourceName, b.EmpName*/" & _
                " FROM RequestQuotes a LEFT OUTER JOIN Employees b ON a.EmpNo = b.EmpNo " & _
                "                      LEFT OUTER JOIN tbProjType c ON a.ProjectTypeNo = c.TypeNo " & _
                "                      LEFT OUTER JOIN SourceType d ON a.SourceNo = d.SourceNo " & _
                "                      LEFT OUTER JOIN v1 e ON a.Id = e.SelectNo " & _
                "                      LEFT OUTER JOIN Remarks f ON e.Id = f.Id" & _
                " WHERE 1=1 " & sqlWhere & "ORDER BY a.Date DESC "
                With .Parameters

                End With
            End With
            ' If the query fails, the message is shown and DVRFQ keeps the view from the previous
            ' load, which is bound again below.
            Try
                .Fill(dt)
                ' A new DataView replaces the old one, so a filter typed earlier in a search box
                ' is not carried over until that box's text changes again.
                DVRFQ = New DataView(dt)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With

        With grdRFQ
            .DataSource = Nothing
            .DataSource = DVRFQ
            ' The request columns get fixed widths rather than the proportional split used for the
            ' remark grid; each name used here must match an alias in the query above.
            .Columns("Id").Width = 40
            With .Columns("Date")
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 75
            End With
            With .Columns("Details")
                .Width = 200
                .HeaderText = "Details"
            End With
            With .Columns("LastRemark")
                .HeaderText = "Last Remark"
                .Width = 400
            End With
            With .Columns("Days")
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns("Due")
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns("LastFollowup")
                .Width = 40
                .HeaderText = "Last Flw.up"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns("FollowUpIn")
                .Width = 40
                .HeaderText = "Flw.up In"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns("Price")
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
            End With
            With .Columns("On Date")
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
            End With
            With .Columns("Status")
                .Width = 50

            End With

            Dim RowsStyle As New DataGridViewCellStyle
            RowsStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = RowsStyle
        End With

        ' RowCount counts the rows the view currently lets through.
        lblRFQ.Text = "R.F.Q - (" & grdRFQ.RowCount & ")"

        ' Both grids are recoloured, because freshly bound rows come without the per-row colours.
        Call FillGrdsColors()

    End Sub

    ''' <summary>
    ''' Loads rows of EstProjTtile with statuses 1 to 3 into grdRFQ. The table is bound directly
    ''' rather than through DVRFQ, so the search boxes do not filter this result.
    ''' </summary>
    Public Sub FillGrdTasks()


        Dim sqlWhere As String = ""
        sqlWhere &= " AND a.StatusId IN (1,2,3) "

        Dim adp As New SqlClient.SqlDataAdapter
        Dim dt As New DataTable
        With adp
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "" & _
                "SELECT a.Id, a.Date, a.Name, a.Company, a.Phone, " & _
                "       (CASE WHEN a.StatusId = 1 THEN 'New' WHEN a.StatusId = 2 THEN 'In Progress' WHEN a.StatusId = 3 THEN 'Sent' " & _
                "             WHEN a.StatusId = 4 THEN 'Canceled' WHEN a.StatusId = 5 THEN 'Accepted' WHEN a.StatusId = 6 THEN 'Rejected' END) AS Status, " & _
                "       DATEDIFF(DAY, COALESCE(a.DateSent, a.Date), GETDATE()) AS Days, a.DateSent AS 'On Date', " & _
                "       (CASE WHEN DATEDIFF(DAY, GETDATE(), COALESCE(a.DueDate, a.Date)) >= 0 THEN DATEDIFF(DAY, GETDATE(), COALESCE(a.DueDate, a.Date)) ELSE 0 END) AS Due, " & _
                "       a.Price, c.TypeName AS 'Project Type', " & _
                "       a.ProjectDetails AS Details, d.SourceName, b.EmpName" & _
                " FROM EstProjTtile a LEFT OUTER JOIN Employees b ON a.EmpNo = b.EmpNo " & _
                "                    LEFT OUTER JOIN tbProjType c ON a.ProjectTypeNo = c.TypeNo " & _
                "                    LEFT OUTER JOIN SourceType d ON a.SourceNo = d.SourceNo" & _
                " WHERE 1=1 " & sqlWhere & "ORDER BY a.Date DESC "
                With .Parameters

                End With
            End With
            Try
                .Fill(dt)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With

        With grdRFQ
            .DataSource = dt
            .Columns("Id").Width = 50
            With .Columns("Date")
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
            End With
            With .Columns("Details")
                .Width = 400
                .HeaderText = "Details"
            End With
            With .Columns("SourceName")
                .Width = 100
                .HeaderText = "Source"
            End With
            With .Columns("EmpName")
                .Width = 100
                .HeaderText = "User"
            End With
            With .Columns("Days")
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns("Due")
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            With .Columns("Price")
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
            End With
            With .Columns("On Date")
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Width = 80
            End With
            With .Columns("Status")
                .Width = 50

            End With

            Dim RowsStyle As New DataGridViewCellStyle
            RowsStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = RowsStyle
        End With

        ' The current grdRemarks row count goes into the caption of whichever view button is
        ' checked; the other two captions are reset to plain text.
        If rbtnMe.Checked = True Then
            rbtnMe.Text = "Me (" & grdRemarks.RowCount & ")"
            rbtnSubordinate.Text = "Subordinate"
            rbtnSuperordinate.Text = "Superordinate"
        ElseIf rbtnSubordinate.Checked = True Then
            rbtnMe.Text = "Me"
            rbtnSubordinate.Text = "Subordinate (" & grdRemarks.RowCount & ")"
            rbtnSuperordinate.Text = "Superordinate"
        ElseIf rbtnSuperordinate.Checked = True Then
            rbtnMe.Text = "Me"
            rbtnSubordinate.Text = "Subordinate"
            rbtnSuperordinate.Text = "Superordinate (" & grdRemarks.RowCount & ")"
        End If

        lblRFQ.Text = "R.F.Q - (" & grdRFQ.RowCount & ")"

    End Sub

    ''' <summary>
    ''' Binds cboAssingedToSubordinate to an 'All Users' row followed by the current user's
    ''' subordinates that have no TermDate. The 'All Users' row has EmpNo 0, which FillGrdRemarks
    ''' treats as no filter, and its OrderNo of 1 keeps it on top while the employees sort by name.
    ''' </summary>
    Private Sub FillCboAssignedToSubordinate()
        Dim Subordinates As String = ""
        Dim Superordinates As String = ""
        GetEmpManaging(pCurrentUser, Subordinates, Superordinates)
        Dim dt As New DataTable
        Dim adp As New SqlClient.SqlDataAdapter("SELECT 1 AS OrderNo, 0 AS EmpNo, 'All Users' AS EmpName  " & _
                                                " UNION ALL SELECT 2 AS OrderNo, EmpNo, EmpName" & _
                                                " FROM Employees WHERE TermDate IS NULL AND EmpNo IN (" & Subordinates & ")" & _
                                                " ORDER BY OrderNo, EmpName;", objConn)
        Try
            adp.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        ' Disabled while DataSource and members are set, because binding raises
        ' SelectedValueChanged and the handler only queries when the combo is enabled.
        With cboAssingedToSubordinate
            .Enabled = False
            .DataSource = dt
            .DisplayMember = "EmpName"
            .ValueMember = "EmpNo"
            .Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Same as FillCboAssignedToSubordinate, but lists the superordinates.
    ''' </summary>
    Private Sub FillCboAssignedToSuperordinate()
        Dim Subordinates As String = ""
        Dim Superordinates As String = ""
        GetEmpManaging(pCurrentUser, Subordinates, Superordinates)
        Dim dt As New DataTable
        Dim adp As New SqlClient.SqlDataAdapter("SELECT 1 AS OrderNo, 0 AS EmpNo, 'All Users' AS EmpName  " & _
                                                " UNION ALL SELECT 2 AS OrderNo, EmpNo, EmpName" & _
                                                " FROM Employees WHERE TermDate IS NULL AND EmpNo IN (" & Superordinates & ")" & _
                                                " ORDER BY OrderNo, EmpName;", objConn)
        Try
            adp.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        With cboAssingedToSuperordinate
            .Enabled = False
            .DataSource = dt
            .DisplayMember = "EmpName"
            .ValueMember = "EmpNo"
            .Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Lists every employee without a TermDate for filtering by who assigned the task; the leading
    ''' 'All Users' row (EmpNo 0) means no filter.
    ''' </summary>
    Private Sub FillCboAssignedBy()
        Dim dt As New DataTable
        Dim adp As New SqlClient.SqlDataAdapter("SELECT 1 AS OrderNo, 0 AS EmpNo, 'All Users' AS EmpName  " & _
                                                " UNION ALL SELECT 2 AS OrderNo, EmpNo, EmpName" & _
                                                " FROM Employees WHERE TermDate IS NULL ORDER BY OrderNo, EmpName;", objConn)
        Try
            adp.Fill(dt)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        With cboAssingedBy
            .Enabled = False
            .DataSource = dt
            .DisplayMember = "EmpName"
            .ValueMember = "EmpNo"
            .Enabled = True
        End With
    End Sub

    ''' <summary>
    ''' Builds the three status choices in memory. StatusNo is added without a type, so it is a
    ''' String column and SelectedValue is "1", "2" or "3", which reaches FillGrdRemarks converted
    ''' to Integer. There is no 'all' row; after binding, the first row, New, is selected.
    ''' </summary>
    Private Sub FillCboStatus()
        Dim dt As New DataTable
        With dt
            If .Columns.Count = 0 Then
                .Columns.Add("StatusNo")
                .Columns.Add("StatusName", Type.GetType("System.String"))
                If .Rows.Count = 0 Then
                    Dim dr As DataRow
                    dr = .NewRow
                    dr(0) = "1"
                    dr(1) = "New"
                    .Rows.Add(dr)
                    dr = .NewRow
                    dr(0) = "2"
                    dr(1) = "Working on"
                    .Rows.Add(dr)
                    dr = .NewRow
                    dr(0) = "3"
                    dr(1) = "Done"
                    .Rows.Add(dr)
                End If
            End If
        End With

        With cboStatus
            .Enabled = False
            .DataSource = dt
            .DisplayMember = "StatusName"
            .ValueMember = "StatusNo"
            .Enabled = True
        End With
    End Sub


    ''' <summary>
    ''' Runs on every activation after Load. Setting FormFinishLoading lets the radio-button
    ''' handlers query from now on, and layout and colours are reapplied once the form is shown at
    ''' its resized size.
    ''' </summary>
    Private Sub Form_FinishLoading()

        FormFinishLoading = True

        Call ResizeGridColumns(False)
        FillGrdsColors()

    End Sub

    ''' <summary>
    ''' Each button moves the picker one day from midnight of its current value; the change goes
    ''' through DateTimePicker1_ValueChanged, which reloads the remarks.
    ''' </summary>
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        DateTimePicker1.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value.Date)
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        DateTimePicker1.Value = DateAdd(DateInterval.Day, 1, DateTimePicker1.Value.Date)
    End Sub

    ''' <summary>
    ''' Unlike the radio handlers this one is not gated by FormFinishLoading. The assigned-to value
    ''' passed depends on the view, and after the reload the form is resized for the current detail
    ''' mode.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If rbtnMe.Checked = True Then
            FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, 0, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
        ElseIf rbtnSubordinate.Checked = True Then
            FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSubordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
        ElseIf rbtnSuperordinate.Checked = True Then
            FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSuperordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
        End If

        If rbtnLessDetails.Checked = True Then
            ResizeForm()
        ElseIf rbtnMoreDetails.Checked = True Then
            ResizeForm(True)
        End If
    End Sub

    ''' <summary>
    ''' Opens the record the double-clicked remark is attached to. InvTypeNo 0 means a record chosen
    ''' by SelectTypeNo and SelectNo; any other InvTypeNo means a transaction found by InvNo and
    ''' InvYear. Codes not matched below open nothing.
    ''' </summary>
    Private Sub grdRemarks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRemarks.DoubleClick

        With grdRemarks
            If .Rows.Count = 0 Then Exit Sub

            'Exit no pages opening
            If .CurrentRow.Cells("SelectTypeNo").Value = 0 And .CurrentRow.Cells("InvTypeNo").Value = 0 Then
                Exit Sub
            End If

            If .CurrentRow.Cells("InvTypeNo").Value = 0 Then

                ' Each branch attaches the form to the main window, shows it, then looks the
                ' record up; the lookup comes after Show, so the form's own load code has already
                ' run.
                If .CurrentRow.Cells("SelectTypeNo").Value = pConstSupplier Then

                    With Suppliers
                        .MdiParent = MainMenu
                        .Show()
                        .FindSupp(grdRemarks.CurrentRow.Cells("SelectNo").Value)
                        .Select()
                    End With

                ' Organizations reuse the Suppliers form and its FindSupp lookup; only pFormName
                ' differs from the supplier branch.
                ElseIf .CurrentRow.Cells("SelectTypeNo").Value = pConstOrganization Then
                    With Suppliers
                        pFormName = "Organizations"
                        .MdiParent = MainMenu
                        .Show()
                        .FindSupp(grdRemarks.CurrentRow.Cells("SelectNo").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("SelectTypeNo").Value = pConstEmployee Then
                    With Employees
                        .MdiParent = MainMenu
                        .Show()
                        .FindEmp(grdRemarks.CurrentRow.Cells("SelectNo").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("SelectTypeNo").Value = pConstClient Then
                    With Clients
                        .MdiParent = MainMenu
                        .Show()
                        .FindClient(grdRemarks.CurrentRow.Cells("SelectNo").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("SelectTypeNo").Value = pConstRFQ Then
                    With RequestQuotes
                        .MdiParent = MainMenu
                        .Show()
                        .FillDetails(grdRemarks.CurrentRow.Cells("SelectNo").Value)
                        .Select()
                    End With
                ' A remark of the 'other' kind has no record to open, so the Remarks form is shown
                ' as a modal dialog with all its keys set to zero, then disposed so the next use
                ' of Remarks starts from a new instance.
                ElseIf .CurrentRow.Cells("SelectTypeNo").Value = pConstOther Then
                    With Remarks
                        .intSelectTypeNo = pConstOther
                        .intSelectNo = 0
                        .intInvTypeNo = 0
                        .intInvNo = 0
                        .intInvYear = 0
                    End With
                    Remarks.ShowDialog(Me)
                    Remarks.Dispose()
                End If

            Else

                ' When the Sale form is in credit-note mode it is closed first, so the reference
                ' below gets a new Sale form for the invoice.
                If .CurrentRow.Cells("InvTypeNo").Value = pConstSale Then

                    If Sale.blnIsCreditNote = True Then
                        Sale.Close()
                    End If
                    With Sale
                        .MdiParent = MainMenu
                        .Show()
                        .FindSale(Nothing, grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstReceipt Then
                    With Receipts
                        .MdiParent = MainMenu
                        .Show()
                        .FindReceipt(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstPurchase Then
                    With Purchase
                        .MdiParent = MainMenu
                        .Show()
                        .FindPurchase(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstReturn Then
                    With Returns
                        .MdiParent = MainMenu
                        .Show()
                        .FindReturn(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstPayment Then
                    With Payments
                        .MdiParent = MainMenu
                        .Show()
                        .FindPayment(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstExpense Then
                    With Expenses
                        .MdiParent = MainMenu
                        .Show()
                        .FindExpenses(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstWarehouseTransfer Then
                    With WTransfer
                        .MdiParent = MainMenu
                        .Show()
                        .FindTransfer(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstInventory Then
                    With Inventory
                        .MdiParent = MainMenu
                        .Show()
                        .FindInventory(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstProduction Then
                    With Productions
                        .MdiParent = MainMenu
                        .Show()
                        .FindProduction(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstDelivery Then
                    With Delivery
                        .MdiParent = MainMenu
                        .Show()
                        .FindDelivery(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With

                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstProforma Then
                    With Proforma
                        .MdiParent = MainMenu
                        .Show()
                        .FindSaleProforma(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstBankInOut Then
                    With BankInOut
                        .MdiParent = MainMenu
                        .Show()
                        .FindBankTransaction(grdRemarks.CurrentRow.Cells("InvNo").Value, grdRemarks.CurrentRow.Cells("InvYear").Value)
                        .Select()
                    End With
                ' InvTypeNo 30 is matched as a literal and opens RecurServices by InvNo alone.
                ElseIf .CurrentRow.Cells("InvTypeNo").Value = 30 Then
                    With RecurServices
                        .MdiParent = MainMenu
                        .Show()
                        .FindService(grdRemarks.CurrentRow.Cells("InvNo").Value)
                        .Select()
                    End With
                ' A journal opens nothing, the same as any code not listed here.
                ElseIf .CurrentRow.Cells("InvTypeNo").Value = pConstJournal Then
                    GoTo GoNext
                End If

            End If
        End With
GoNext:
    End Sub

    ''' <summary>
    ''' Opens RequestQuotes for the clicked request. The request is loaded only when the form's
    ''' buttons show the '&amp;New' and '&amp;Modify' captions; otherwise the form is just brought
    ''' forward with its content left as it is.
    ''' </summary>
    Private Sub grdRFQ_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRFQ.DoubleClick

        With grdRFQ
            If .Rows.Count = 0 Then Exit Sub
            With RequestQuotes
                .MdiParent = MainMenu
                .Show()
                If .btnNew.Text = "&New" And .btnModify.Text = "&Modify" Then
                    .FillDetails(grdRFQ.CurrentRow.Cells("Id").Value)
                End If
                .Select()
            End With
        End With


    End Sub

    ''' <summary>
    ''' Shared by the three view buttons and ckDone. A view switch shows or hides the assigned-to
    ''' group and the matching combo, reloads the remarks, resets the request filter to all, redoes
    ''' the layout and reloads the requests. A radio switch raises CheckedChanged on both the button
    ''' being cleared and the one being set, so this body runs once for each.
    ''' </summary>
    Private Sub rbtnMe_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnSubordinate.CheckedChanged, rbtnSuperordinate.CheckedChanged, ckDone.CheckedChanged, rbtnMe.CheckedChanged
        If FormFinishLoading = True Then
            If rbtnMe.Checked = True Then
                GroupBoxAssignedTo.Visible = False
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, 0, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            ElseIf rbtnSubordinate.Checked = True Then
                GroupBoxAssignedTo.Visible = True
                cboAssingedToSubordinate.Visible = True
                cboAssingedToSuperordinate.Visible = False
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSubordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            ElseIf rbtnSuperordinate.Checked = True Then
                GroupBoxAssignedTo.Visible = True
                cboAssingedToSubordinate.Visible = False
                cboAssingedToSuperordinate.Visible = True
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSuperordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            End If

            ' Setting rbtnRFQAll can trigger a request reload through its own handler before the
            ' FillGrdRFQ call below runs.
            rbtnRFQAll.Checked = True
            If rbtnLessDetails.Checked = True Then
                ResizeForm()
            ElseIf rbtnMoreDetails.Checked = True Then
                ResizeForm(True)
            End If
            FillGrdRFQ()
        End If

    End Sub

    ''' <summary>
    ''' Each request button's Tag is converted to the status number passed to FillGrdRFQ; a Tag of
    ''' Nothing converts to 0, which lists statuses 1 to 3.
    ''' </summary>
    Private Sub rbtnRFQAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnRFQAll.CheckedChanged, rbtnRFQNew.CheckedChanged, rbtnRFQInProgress.CheckedChanged, rbtnRFQSent.CheckedChanged
        If FormFinishLoading = True Then
            FillGrdRFQ(CType(CType(sender, RadioButton).Tag, Integer))
        End If
    End Sub

    ''' <summary>
    ''' Recolours rows by date. In the remark grid a follow-up date of today is blue, one to three
    ''' days ago green, four or more days ago red, and a future date keeps the default; with today
    ''' on day 10, days 10, 8, 6 and 12 give blue, green, red and default. Empty follow-up cells
    ''' (DBNull gives an empty string) are skipped.
    ''' </summary>
    Private Sub FillGrdsColors()
        With grdRemarks
            For i As Integer = 0 To .RowCount - 1
                Dim FollowupDate As Date
                If .Rows(i).Cells("FollowUpDate").Value.ToString <> "" Then
                    FollowupDate = .Rows(i).Cells("FollowUpDate").Value
                    If FollowupDate.Date = Now.Date Then
                        .Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                    ElseIf FollowupDate.Date = DateAdd(DateInterval.Day, -1, Now.Date) _
                            Or FollowupDate.Date = DateAdd(DateInterval.Day, -2, Now.Date) _
                            Or FollowupDate.Date = DateAdd(DateInterval.Day, -3, Now.Date) Then
                        .Rows(i).DefaultCellStyle.ForeColor = Color.Green
                    ElseIf FollowupDate.Date <= DateAdd(DateInterval.Day, -4, Now.Date) Then
                        .Rows(i).DefaultCellStyle.ForeColor = Color.Red
                    End If
                End If
            Next i
        End With
        With grdRFQ
            For i As Integer = 0 To .RowCount - 1
                ' A New request whose Due is 0, meaning due today or overdue, turns red; Due is
                ' read as text and converted back to a number for the comparison with 0.
                If .Rows(i).Cells("Status").Value.ToString = "New" And .Rows(i).Cells("Due").Value.ToString = 0 Then
                    .Rows(i).DefaultCellStyle.ForeColor = Color.Red
                End If
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Sorting a bound grid rebuilds its rows and drops the per-row colours, so both grids are
    ''' recoloured after either one is sorted.
    ''' </summary>
    Private Sub grdRemarks_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRemarks.Sorted, grdRFQ.Sorted
        Call FillGrdsColors()
    End Sub

    ''' <summary>
    ''' Filters the request view by a Name substring. Single quotes are doubled because RowFilter
    ''' expressions quote strings with them; text that still forms an invalid expression is reported
    ''' in a message box. This filter replaces any company filter, and emptying the box clears every
    ''' filter on the view.
    ''' </summary>
    Private Sub txtSearchName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchName.TextChanged

        If grdRFQ.ColumnCount > 0 Then
            If txtSearchName.TextLength > 0 Then
                'filter data grid
                Try
                    DVRFQ.RowFilter = "Name LIKE '%" & txtSearchName.Text.Replace("'", "''") & "%' "
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                Exit Sub
            Else
                'clear filter
                DVRFQ.RowFilter = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as the name search, but on Company; the two searches replace each other rather than
    ''' combine.
    ''' </summary>
    Private Sub txtSearchCompany_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchCompany.TextChanged

        If grdRFQ.ColumnCount > 0 Then
            If txtSearchCompany.TextLength > 0 Then
                'filter data grid
                Try
                    DVRFQ.RowFilter = "Company LIKE '%" & txtSearchCompany.Text.Replace("'", "''") & "%' "
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
                Exit Sub
            Else
                'clear filter
                DVRFQ.RowFilter = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' In the Me view the subordinate combo's value is passed, but FillGrdRemarks does not read
    ''' intEmpNoTo in that view, so it has no effect there. The Enabled test skips the change raised
    ''' while FillCboStatus binds.
    ''' </summary>
    Private Sub cboStatus_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedValueChanged
        If cboStatus.Enabled = True Then
            FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, If(rbtnSuperordinate.Checked, cboAssingedToSuperordinate.SelectedValue, cboAssingedToSubordinate.SelectedValue), DateTimePicker1.Value.Date, cboStatus.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' The assigned-by value reaches the query only in the Me view, where FillGrdRemarks reads
    ''' intEmpNoFrom.
    ''' </summary>
    Private Sub cboAssingedBy_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAssingedBy.SelectedValueChanged
        If cboAssingedBy.Enabled Then
            If rbtnMe.Checked = True Then
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, 0, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            ElseIf rbtnSubordinate.Checked = True Then
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSubordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            ElseIf rbtnSuperordinate.Checked = True Then
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSuperordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the remarks for the current view when a subordinate is picked; the Enabled test
    ''' skips changes raised during binding.
    ''' </summary>
    Private Sub cboAssingedToSubordinate_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAssingedToSubordinate.SelectedValueChanged
        If cboAssingedToSubordinate.Enabled = True Then
            If rbtnMe.Checked = True Then
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, 0, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            ElseIf rbtnSubordinate.Checked = True Then
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSubordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            ElseIf rbtnSuperordinate.Checked = True Then
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSuperordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the subordinate handler for the superordinate combo.
    ''' </summary>
    Private Sub cboAssingedToSuperordinate_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAssingedToSuperordinate.SelectedValueChanged
        If cboAssingedToSuperordinate.Enabled = True Then
            If rbtnMe.Checked = True Then
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, 0, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            ElseIf rbtnSubordinate.Checked = True Then
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSubordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            ElseIf rbtnSuperordinate.Checked = True Then
                FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSuperordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The detail mode only changes wrapping and row sizing, so the form is laid out again without
    ''' a new query.
    ''' </summary>
    Private Sub rbtnLessDetails_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnMoreDetails.CheckedChanged, rbtnLessDetails.CheckedChanged
        If FormFinishLoading = True Then
            If rbtnLessDetails.Checked = True Then
                ResizeForm()
            ElseIf rbtnMoreDetails.Checked = True Then
                ResizeForm(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads both grids for the current view and settings in the same order as a view switch, but
    ''' leaves control visibility alone and is not gated by FormFinishLoading.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If rbtnMe.Checked = True Then
            FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, 0, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
        ElseIf rbtnSubordinate.Checked = True Then
            FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSubordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)
        ElseIf rbtnSuperordinate.Checked = True Then
            FillGrdRemarks(grdRemarks, cboAssingedBy.SelectedValue, cboAssingedToSuperordinate.SelectedValue, DateTimePicker1.Value.Date, cboStatus.SelectedValue)

        End If
        rbtnRFQAll.Checked = True
        If rbtnLessDetails.Checked = True Then
            ResizeForm()
        ElseIf rbtnMoreDetails.Checked = True Then
            ResizeForm(True)
        End If
        FillGrdRFQ()
    End Sub

End Class

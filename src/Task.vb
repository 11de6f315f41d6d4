' Windows form for browsing, creating, editing and deleting rows of the Tasks table, and for
' recording start and stop events in TaskStartEnd. On load it fills the lookup combos. FillTitle
' then loads the matching task keys into DTTitle, wraps them in DVTitle and clicks MoveLast. Every
' move goes through ShowPosition, which copies the current keys into the key boxes and calls
' FillDetails to load the full record into the controls. The caption of btnNew and btnModify
' ("&Save" versus "&New" or "&Modify") is the shared edit-mode flag: EnableDisableControls sets
' it, and the scroll, combo, date and close handlers test it before acting. All SQL uses the
' shared objConn; commands run directly are opened and closed around each call, while data adapter
' fills open the connection themselves.
Imports MultiLibrary.AlvetraClass
Imports MultiLibrary
Imports System.Data.SqlClient
Public Class Task
    ''' <summary>
    ''' This field and the ones below are set by the caller before the form is shown. A nonzero
    ''' project, invoice number or invoice year narrows the task list in FillTitle, and btnNew
    ''' copies these values and the target employee into a new task.
    ''' </summary>
    Public pintProjNo As Integer = 0
    Public pstrProjName As String = ""
    Public pintInvNo As Integer = 0
    Public pintInvYear As Integer = 0
    Public pintFromEmpNo As Integer = 0
    Public pintToEmpNo As Integer = 0
    Public pstrToEmpName As String = ""
    ''' <summary>
    ''' View over DTTitle that the move buttons walk through. FillTitle replaces it on every reload,
    ''' so the CurrencyManager must be fetched again each time.
    ''' </summary>
    Dim DVTitle As DataView
    Private DTTitle As New DataTable
    Private DTDetails As New DataTable
    ''' <summary>
    ''' Holds the position of the shown task in DVTitle. The CurrencyManager keeps assigned
    ''' positions within 0 to Count - 1, so the move buttons cannot run past either end.
    ''' </summary>
    Private objCurrencyManager As CurrencyManager

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Escape is sent to btnClose. In edit mode it asks whether to cancel the changes, and
    ''' otherwise it closes the form; all other keys keep their normal dialog handling.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            btnClose.PerformClick()
            Return True
        Else
            Return MyBase.ProcessDialogKey(keyData)
        End If
    End Function
#End Region

    Private Sub Task_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos are filled before FillTitle because loading the first task sets their
        ' SelectedValue, which needs their lists in place.
        FillCboCurrency(cboInvCurrency, False)
        FillCboVolume()
        ' The filters come from the public fields, so the caller must set them before the form
        ' loads.
        FillTitle(pintProjNo, pintInvNo, pintInvYear)
    End Sub

    ''' <summary>
    ''' Loads only TaskNo and TaskYear of the matching tasks; FillDetails reads the full record
    ''' later, one row at a time.
    ''' </summary>
    Private Sub FillTitle(intProjNo As Integer, intInvNo As Integer, intInvYear As Integer)
        Dim dapTitle As SqlDataAdapter
        Dim strWhere As String = ""

        ' A zero argument adds no condition, so with all three at zero every task is listed. For
        ' example, project 12 and invoice 5 give " AND ProjNo = 12  AND InvNo = 5 ".
        If intProjNo <> 0 Then
            strWhere = strWhere & " AND ProjNo = " & intProjNo & " "
        End If
        If intInvNo <> 0 Then
            strWhere = strWhere & " AND InvNo = " & intInvNo & " "
        End If
        If intInvYear <> 0 Then
            strWhere = strWhere & " AND InvYear = " & intInvYear & " "
        End If
        ' WHERE 1=1 lets every optional condition start with AND. Sorting by year and then number
        ' fixes the order the move buttons follow, and MoveLast reaches the highest year.
        dapTitle = New SqlDataAdapter("SELECT TaskNo, TaskYear FROM Tasks " & _
                                        "WHERE 1=1 " & strWhere & " " & _
                                       "ORDER BY TaskYear, TaskNo ", objConn)

        Try
            ' Clearing first keeps a reload from appending duplicate rows. If the query fails the
            ' table stays empty and the form shows no task.
            DTTitle.Clear()
            dapTitle.Fill(DTTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        DVTitle = New DataView(DTTitle)
        ' The CurrencyManager is taken from the form's BindingContext for this exact view, the
        ' same one ShowPosition reads Position from, so both agree.
        objCurrencyManager = CType(Me.BindingContext(DVTitle), CurrencyManager)
        ' Clicking MoveLast runs ShowPosition, which displays the last row and loads its details.
        btnMoveLast.PerformClick()
    End Sub

    ''' <summary>
    ''' Reads one task by key, with its project name and both employee names, and copies it into the
    ''' controls. When no row matches it disables editing and navigation instead.
    ''' </summary>
    Private Sub FillDetails(intTaskNo As Integer, intTaskYear As Integer)
        Dim dapDetails As New SqlDataAdapter
        Dim dtDetails As New DataTable
        Dim intStartEndTaskStatus, intFinalDateEndMinutes, intFinalDateStartMinutes As Integer

        With dapDetails
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.TaskNo, a.TaskYear, a.TaskDate, a.TaskTitle, a.TaskDetails, a.ProjNo, a.FromEmpNo, a.ToEmpNo, " & _
                               "       a.StartDate, a.DueDate, a.InvNo, a.InvYear, a.Quantity, a.VolNo, a.VolValue, a.CostPerHour, " & _
                               "       a.CurrNo, a.LowRate, a.VolumeNo, c.ProjName, d.EmpName AS FromEmpName, e.EmpName AS ToEmpName " & _
                               "FROM Tasks a LEFT OUTER JOIN tbProjects c ON a.ProjNo = c.ProjNo " & _
                               "             LEFT OUTER JOIN Employees d ON a.FromEmpNo = d.EmpNo " & _
                               "             LEFT OUTER JOIN Employees e ON a.ToEmpNo = e.EmpNo " & _
                               " WHERE a.TaskNo = @TaskNo AND a.TaskYear = @TaskYear "
                ' Parameters keep the key values out of the SQL text. The left joins keep the task
                ' even when its project or an employee row is missing; those names then come back
                ' empty.
                .Parameters.AddWithValue("@TaskNo", intTaskNo)
                .Parameters.AddWithValue("@TaskYear", intTaskYear)
            End With
        End With
        Try
            ' Fill opens and closes the shared connection itself. On a SqlException the table
            ' stays empty and the Else branch below runs.
            dapDetails.Fill(dtDetails)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        If dtDetails.Rows.Count <> 0 Then
            ' Only the first row is used, since the key identifies a single task.
            With dtDetails.Rows(0)
                lblUser.Text = "Created by: " & .Item("FromEmpName").ToString
                txtTaskTitle.Text = .Item("TaskTitle").ToString
                txtProjNo.Text = .Item("ProjNo").ToString
                txtProjName.Text = .Item("ProjName").ToString
                txtInvNo.Text = .Item("InvNo").ToString
                txtInvYear.Text = .Item("InvYear").ToString
                txtToEmpName.Text = .Item("ToEmpName").ToString
                txtToEmpNo.Text = .Item("ToEmpNo").ToString
                ' SelectedValue picks the combo entry whose value member matches. The volume lists
                ' contain a blank entry with value 0.
                cboVolume.SelectedValue = .Item("VolumeNo").ToString
                txtCostPerHour.Text = CDec(.Item("CostPerHour")).ToString("n2")
                txtDate.Value = CDate(.Item("TaskDate").ToString)
                cboInvCurrency.SelectedValue = .Item("CurrNo").ToString
                txtRate.Text = CDec(.Item("LowRate")).ToString("n2")
                ' Setting the pickers raises their ValueChanged handler, but outside edit mode
                ' that handler does nothing, so the sliders are set explicitly below.
                txtDateTimeStart.Value = CDate(.Item("StartDate").ToString)
                txtDateTimeEnd.Value = CDate(.Item("DueDate").ToString)
                txtQuantity.Text = CDec(.Item("Quantity")).ToString("n2")
                cboVolumeQty.SelectedValue = .Item("VolNo").ToString
                txtVolValue.Text = .Item("VolValue")
                txtTaskDetails.Text = .Item("TaskDetails").ToString
            End With

            ' The time of day in minutes, e.g. 09:45 gives 585. TrackBar only accepts 360 to 1439,
            ' so a stored time before 06:00 puts the slider at 06:00.
            intFinalDateStartMinutes = TimeSpan.Parse(txtDateTimeStart.Value.ToString("HH:mm")).TotalMinutes
            TrackBarTimeStart.Value = Math.Max(TrackBarTimeStart.Minimum, intFinalDateStartMinutes)
            intFinalDateEndMinutes = TimeSpan.Parse(txtDateTimeEnd.Value.ToString("HH:mm")).TotalMinutes
            TrackBarTimeEnd.Value = Math.Max(TrackBarTimeEnd.Minimum, intFinalDateEndMinutes)
            ' The label shows the span from start to end. For example, 08:00 to 10:30 on one day
            ' gives "2 Hours 30 Minutes ".
            lblNumberOfHours.Text = Minutes2Duration(DateDiff(DateInterval.Minute, txtDateTimeStart.Value, txtDateTimeEnd.Value))
            ' The status is read for the assigned employee in txtToEmpNo, not for the current
            ' user. A value of 1 means the last event was a start, so the button offers Stop; 0
            ' (no events) and 2 (stopped) offer Play.
            intStartEndTaskStatus = GetStartEndTaskStatus(txtTaskNo.Text, txtTaskYear.Text, txtToEmpNo.Text)
            If intStartEndTaskStatus = 0 Then
                btnStart.Image = My.Resources.Play
            ElseIf intStartEndTaskStatus = 1 Then
                btnStart.Image = My.Resources._Stop
            ElseIf intStartEndTaskStatus = 2 Then
                btnStart.Image = My.Resources.Play
            End If
            ' An empty result from FillDtTaskTime leaves only the label prefix.
            lblTotalTime.Text = "Total Time to Date: " & FillDtTaskTime(txtInvNo.Text, txtInvYear.Text, 0)
        Else
            ' With no task found only New and Close stay usable, so the user can still create the
            ' first task.
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            lblTotalTime.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Copies the current task's keys into the key boxes, updates the "n of m" counter and reloads
    ''' the details. Every move, save and cancel ends here.
    ''' </summary>
    Private Sub ShowPosition()
        'show the position and the value on the form
        ' Check if the DataView Bound to the CurrencyManager Contains a Value
        If DVTitle.Count = 0 Then
            ' Show 0 in the Numeric TextBox
            txtTaskNo.Text = "0"
            ' With an empty list these placeholder keys make FillDetails find no row, which
            ' disables navigation. The counter then shows "0 of 0" because Position is -1.
            txtTaskYear.Text = "2000"
        Else
            ' Show the Value in the Numeric TextBox
            txtTaskNo.Text = DVTitle.Item(Me.BindingContext(DVTitle).Position).Row.Item("TaskNo")
            txtTaskYear.Text = DVTitle.Item(Me.BindingContext(DVTitle).Position).Row.Item("TaskYear")
        End If
        ' Show the Record Count
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count

        ' The key boxes are converted to the Integer parameters, so they must hold whole numbers.
        FillDetails(txtTaskNo.Text, txtTaskYear.Text)
    End Sub

    ''' <summary>
    ''' Runs only in edit mode, and only when the user moves the slider, because setting a
    ''' TrackBar's Value in code does not raise Scroll.
    ''' </summary>
    Private Sub TrackBarTimeStart_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarTimeStart.Scroll
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Dim localFinalTime As Integer = TrackBarTimeStart.Value  ' minutes since midnight
            Dim localFinalDate As DateTime

            ' `/` divides as floating point and the result is rounded on assignment to Integer, so
            ' the value snaps to the nearest quarter hour. For example, 487 gives 480 and 488
            ' gives 495. Values of 1433 and above, which would round to 1440, are kept at the last
            ' quarter hour of the day.
            localFinalTime /= 15        ' convert to 15 minutes
            localFinalTime *= 15
            If localFinalTime > TrackBarTimeStart.Maximum Then localFinalTime -= 15
            Dim time As New TimeSpan(0, localFinalTime, 0)  ' convert minutes to timespan
            ' The snapped time is joined to the picker's current date and parsed back, so only the
            ' time of day changes. For example, 495 gives 8:15 on the same day.
            localFinalDate = CDate(String.Format(txtDateTimeStart.Value.Date & " {0}:{1}", time.Hours, time.Minutes))
            ' Assigning the picker raises its ValueChanged handler, which in edit mode sets both
            ' sliders from the pickers. TrackBarTimeStart therefore now holds the snapped value.
            txtDateTimeStart.Value = localFinalDate
            ' On a single day the end may not come before the start. If the start reaches or
            ' passes the end, the end slider and picker are moved to the start, giving a zero
            ' span. On different days the end is left alone.
            If TrackBarTimeStart.Value >= TrackBarTimeEnd.Value Then
                If txtDateTimeStart.Value.Date = txtDateTimeEnd.Value.Date Then
                    TrackBarTimeEnd.Value = TrackBarTimeStart.Value
                    txtDateTimeEnd.Value = CDate(String.Format(txtDateTimeEnd.Value.Date & " {0}:{1}", localFinalDate.Hour, localFinalDate.Minute))
                End If
            End If
            lblNumberOfHours.Text = Minutes2Duration(DateDiff(DateInterval.Minute, txtDateTimeStart.Value, txtDateTimeEnd.Value))
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the start handler: the end is snapped to a quarter hour, and on a single day a start
    ''' later than the end is pulled back to the end.
    ''' </summary>
    Private Sub TrackBarTimeEnd_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBarTimeEnd.Scroll
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Dim localFinalTime As Integer = TrackBarTimeEnd.Value  ' minutes since midnight
            Dim localFinalDate As DateTime

            localFinalTime /= 15        ' convert to 15 minutes
            localFinalTime *= 15
            If localFinalTime > TrackBarTimeEnd.Maximum Then localFinalTime -= 15
            Dim time As New TimeSpan(0, localFinalTime, 0)  ' convert minutes to timespan
            localFinalDate = CDate(String.Format(txtDateTimeEnd.Value.Date & " {0}:{1}", time.Hours, time.Minutes))
            txtDateTimeEnd.Value = localFinalDate
            ' Here the start is moved down rather than the end moved up, so the slider the user is
            ' holding always keeps its value.
            If TrackBarTimeEnd.Value <= TrackBarTimeStart.Value Then
                If txtDateTimeStart.Value.Date = txtDateTimeEnd.Value.Date Then
                    TrackBarTimeStart.Value = TrackBarTimeEnd.Value
                    txtDateTimeStart.Value = CDate(String.Format(txtDateTimeStart.Value.Date & " {0}:{1}", localFinalDate.Hour, localFinalDate.Minute))
                End If
            End If
            lblNumberOfHours.Text = Minutes2Duration(DateDiff(DateInterval.Minute, txtDateTimeStart.Value, txtDateTimeEnd.Value))
        End If
    End Sub

    ''' <summary>
    ''' Splits a minute count into days, hours and minutes with integer division and joins the
    ''' nonzero parts, each followed by a space. For example, 1565 gives 1 day with 125 minutes
    ''' left, then 2 hours and 5 minutes: "1 Day 2 Hours 5 Minutes ". Zero gives an empty string,
    ''' and so does a negative span, because every part then comes out zero or below.
    ''' </summary>
    Function Minutes2Duration(ByVal minutes As Long) As String
        Dim days As Integer = minutes \ (24 * 60)
        minutes = minutes - (days * 24 * 60)
        Dim hours As Integer = minutes \ 60
        Dim mins As Integer = minutes Mod 60
        Dim res As String = ""

        If days > 0 Then
            If days = 1 Then
                res += days & " Day "
            Else
                res += days & " Days "
            End If
        End If
        If hours > 0 Then
            If hours = 1 Then
                res += hours & " Hour "
            Else
                res += hours & " Hours "
            End If
        End If
        If mins > 0 Then
            If mins = 1 Then
                res += mins & " Minute "
            Else
                res += mins & " Minutes "
            End If
        End If

        Return res
    End Function

    ''' <summary>
    ''' Both volume combos show the WeightVol list, but each gets its own table. Two combos bound to
    ''' one table share a CurrencyManager, so choosing in one would move the other.
    ''' </summary>
    Private Sub FillCboVolume()
        Dim str As String = "SELECT VolNo, VolName FROM WeightVol "
        Dim dapDetails As SqlDataAdapter
        Dim dtdetails, dtDetails2 As DataTable
        Dim drDetail, drDetail2 As DataRow

        dapDetails = New SqlDataAdapter(str, objConn)
        dtdetails = New DataTable
        dtDetails2 = New DataTable
        Try
            dapDetails.Fill(dtdetails)
            dapDetails.Fill(dtDetails2)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        ' Add an Empty Row to the DataTable
        drDetail = dtdetails.NewRow
        ' The blank entry has value 0, so GetEmpCostPerHour can select it when an employee has no
        ' volume. It sits at the end of the list.
        drDetail(0) = "0"
        drDetail(1) = ""
        dtdetails.Rows.Add(drDetail)

        ' Fill Control with DataTable Info and Set Values for Header and Details
        With cboVolume
            .DataSource = dtdetails
            .DisplayMember = "VolName"
            .ValueMember = "VolNo"
        End With

        drDetail2 = dtDetails2.NewRow
        drDetail2(0) = "0"
        drDetail2(1) = ""
        dtDetails2.Rows.Add(drDetail2)

        With cboVolumeQty
            .DataSource = dtDetails2
            .DisplayMember = "VolName"
            .ValueMember = "VolNo"
        End With

    End Sub

    ''' <summary>
    ''' Switches the form between edit mode ("New" or "Modify") and view mode ("Save"); any other
    ''' string changes nothing. The "&amp;Save" caption set here is the flag the other handlers
    ''' test, so their checks must use the same text.
    ''' </summary>
    Private Sub EnableDisableControls(ByVal strMode As String)
        If strMode = "New" Or strMode = "Modify" Then
            If strMode = "New" Then
                btnNew.Text = "&Save"
                btnNew.Image = My.Resources.Save
                btnModify.Enabled = False
            ElseIf strMode = "Modify" Then
                btnModify.Image = My.Resources.Save
                btnModify.Text = "&Save"
                btnNew.Enabled = False
            End If
            btnDelete.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            ' While editing, btnClose acts as Cancel; see btnClose_Click.
            btnClose.Text = "&Cancel"

            btnProject.Enabled = True
            txtTaskTitle.ReadOnly = False
            btnEmpList.Enabled = True
            txtDate.Enabled = True
            cboVolume.Enabled = False
            txtCostPerHour.ReadOnly = False
            cboInvCurrency.Enabled = True
            txtDateTimeStart.Enabled = True
            txtDateTimeEnd.Enabled = True
            TrackBarTimeStart.Enabled = True
            TrackBarTimeEnd.Enabled = True
            txtQuantity.ReadOnly = False
            cboVolumeQty.Enabled = True
            txtTaskDetails.ReadOnly = False
            ' Start/stop is off while editing, so time can only be recorded against a task that is
            ' already saved.
            btnStart.Enabled = False
        ElseIf strMode = "Save" Then
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnNew.Enabled = True
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnModify.Enabled = True

            btnDelete.Enabled = True
            btnMoveFirst.Enabled = True
            btnMoveLast.Enabled = True
            btnMoveNext.Enabled = True
            btnMovePrevious.Enabled = True
            btnClose.Text = "&Close"

            btnProject.Enabled = False
            txtTaskTitle.ReadOnly = True
            btnEmpList.Enabled = False
            txtDate.Enabled = False
            cboVolume.Enabled = True
            txtCostPerHour.ReadOnly = True
            cboInvCurrency.Enabled = False
            txtDateTimeStart.Enabled = False
            txtDateTimeEnd.Enabled = False
            TrackBarTimeStart.Enabled = False
            TrackBarTimeEnd.Enabled = False
            txtQuantity.ReadOnly = True
            cboVolumeQty.Enabled = False
            txtTaskDetails.ReadOnly = True
            btnStart.Enabled = True
        End If
    End Sub

#Region "Move and CRUD (New, Modify, Delete) Buttons"
    'Move Previous
    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' The CurrencyManager bounds the position, so at the first row it stays at 0 and
        ' ShowPosition shows the same row again.
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub
    'Move Next
    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        ' Past the last row the position stays at Count - 1.
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub
    'Move First
    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub
    'Move Last
    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    'New Button
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Works in two steps. With the caption "&New" it fills in defaults and enters edit mode;
        ' with "&Save" it inserts the task and returns to view mode.
        Dim cmdInsert As SqlCommand

        If btnNew.Text = "&New" Then
            lblUser.Text = "Created by: " & pCurrentUserName
            txtTaskYear.Text = Now.Year
            ' The number shown for the new task comes from FillInvAutoNbr, given the table, its
            ' number and year columns, and the current year.
            txtTaskNo.Text = FillInvAutoNbr("Tasks", "TaskNo", "TaskYear", CInt(txtTaskYear.Text), objConn, "")

            txtTaskTitle.Text = ""

            txtProjNo.Text = ""
            txtProjName.Text = ""
            txtToEmpNo.Text = ""
            txtToEmpName.Text = ""
            txtCostPerHour.Text = "0.00"
            txtDate.Value = Now
            ' The form is not yet in edit mode, so the currency handler does not run and the rate
            ' is looked up explicitly on the next line. The same holds for the volume value and
            ' the sliders below.
            cboInvCurrency.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
            txtRate.Text = SelectLastRate(cboInvCurrency.SelectedValue).ToString("n2")
            txtDateTimeStart.Value = CDate(Now.Date & " 08:00:00")
            txtDateTimeEnd.Value = CDate(Now.Date & " 08:00:00")
            ' 480 minutes is 08:00, matching the start and end times set above.
            TrackBarTimeStart.Value = 480
            TrackBarTimeEnd.Value = 480
            txtQuantity.Text = "0.00"
            cboVolumeQty.SelectedValue = 1
            txtVolValue.Text = GetVolumeValue(cboVolumeQty.SelectedValue)
            txtTaskDetails.Text = ""
            lblNumberOfHours.Text = ""
            ' Edit mode is entered first, and the caller's values copied in next replace the
            ' blanks set above.
            EnableDisableControls("New")
            txtProjNo.Text = pintProjNo
            txtProjName.Text = pstrProjName
            txtInvNo.Text = pintInvNo
            txtInvYear.Text = pintInvYear
            txtToEmpNo.Text = pintToEmpNo
            txtToEmpName.Text = pstrToEmpName
            ' Fills cost per hour, volume and currency from the preset employee. With employee 0
            ' and no matching row, the defaults are used.
            GetEmpCostPerHour(txtToEmpNo.Text)
            txtTaskTitle.Focus()
        Else
            ' The number is requested again just before the insert. The saved number is the one
            ' current at save time, which may differ from the one shown when New was pressed.
            txtTaskNo.Text = FillInvAutoNbr("Tasks", "TaskNo", "TaskYear", CInt(txtTaskYear.Text), objConn, "")
            cmdInsert = New SqlCommand
            With cmdInsert
                .Connection = objConn
                .CommandText = "INSERT INTO Tasks (TaskNo, TaskYear, TaskDate, TaskTitle, TaskDetails, ProjNo, FromEmpNo, ToEmpNo, " & _
                               "                   StartDate, DueDate, InvNo, InvYear, Quantity, VolNo, VolValue, CostPerHour, CurrNo, LowRate, VolumeNo) " & _
                               "           VALUES(@TaskNo, @TaskYear, @TaskDate, @TaskTitle, @TaskDetails, @ProjNo, @FromEmpNo, @ToEmpNo, " & _
                               "                  @StartDate, @DueDate, @InvNo, @InvYear, @Quantity, @VolNo, @VolValue, @CostPerHour, @CurrNo, @LowRate, @VolumeNo) "
                With .Parameters
                    .AddWithValue("@TaskNo", txtTaskNo.Text)
                    .AddWithValue("@TaskYear", txtTaskYear.Text)
                    .AddWithValue("@TaskDate", txtDate.Value)
                    .AddWithValue("@TaskTitle", txtTaskTitle.Text)
                    .AddWithValue("@TaskDetails", txtTaskDetails.Text)
                    .AddWithValue("@ProjNo", txtProjNo.Text)
                    ' The creator is the signed-in user held in pCurrentUser, not the assigned
                    ' employee.
                    .AddWithValue("@FromEmpNo", pCurrentUser)
                    .AddWithValue("@ToEmpNo", txtToEmpNo.Text)
                    .AddWithValue("@StartDate", txtDateTimeStart.Value)
                    .AddWithValue("@DueDate", txtDateTimeEnd.Value)
                    .AddWithValue("@InvNo", txtInvNo.Text)
                    .AddWithValue("@InvYear", txtInvYear.Text)
                    ' CDec throws on text that is not a number, before the connection is opened.
                    .AddWithValue("@Quantity", CDec(txtQuantity.Text))
                    .AddWithValue("@VolNo", cboVolumeQty.SelectedValue)
                    .AddWithValue("@VolValue", txtVolValue.Text)
                    .AddWithValue("@CostPerHour", CDec(txtCostPerHour.Text))
                    .AddWithValue("@CurrNo", cboInvCurrency.SelectedValue)
                    .AddWithValue("@LowRate", CDec(txtRate.Text))
                    .AddWithValue("@VolumeNo", cboVolume.SelectedValue)
                End With
            End With
            ' Running a command directly needs an open connection, unlike adapter fills. Both the
            ' success path and the error path below close it again.
            objConn.Open()
            Try
                cmdInsert.ExecuteNonQuery()
            Catch ex As SqlException
                ' A failed insert is shown to the user, and the form stays in edit mode so the
                ' entered values are kept.
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()

            cmdInsert = Nothing

            ' Back in view mode, the list is reloaded so the new key appears, and the form then
            ' moves to the last row.
            EnableDisableControls("Save")
            FillTitle(pintProjNo, pintInvNo, pintInvYear)
            btnMoveLast.PerformClick()
        End If
    End Sub
    'Modify Button
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Dim cmdUpdate As SqlCommand

        ' Uses the same two-step scheme as New: the first click enters edit mode and the second
        ' click saves.
        If btnModify.Text = "&Modify" Then
            EnableDisableControls("Modify")
        ElseIf btnModify.Text = "&Save" Then
            cmdUpdate = New SqlCommand
            With cmdUpdate
                .Connection = objConn
                ' FromEmpNo is left out of the SET list, so the creator never changes. The key
                ' columns only select the row.
                .CommandText = "UPDATE Tasks " &
                               "SET TaskDate = @TaskDate, TaskTitle = @TaskTitle, TaskDetails = @TaskDetails, ProjNo = @ProjNo, " &
                               "    /*FromEmpNo = @FromEmpNo,*/ ToEmpNo = @ToEmpNo, StartDate = @StartDate, DueDate = @DueDate, InvNo = @InvNo, InvYear = @InvYear, " &
                               "    Quantity = @Quantity, VolNo = @VolNo, VolValue = @VolValue, CostPerHour = @CostPerHour, CurrNo = @CurrNo, LowRate = @LowRate, " & _
                               "    VolumeNo = @VolumeNo " & _
                               "WHERE TaskNo = @TaskNo AND TaskYear = @TaskYear "
                With .Parameters
                    .AddWithValue("@TaskNo", txtTaskNo.Text)
                    .AddWithValue("@TaskYear", txtTaskYear.Text)
                    .AddWithValue("@TaskDate", txtDate.Value)
                    .AddWithValue("@TaskTitle", txtTaskTitle.Text)
                    .AddWithValue("@TaskDetails", txtTaskDetails.Text)
                    .AddWithValue("@ProjNo", txtProjNo.Text)
                    .AddWithValue("@ToEmpNo", txtToEmpNo.Text)
                    .AddWithValue("@StartDate", txtDateTimeStart.Value)
                    .AddWithValue("@DueDate", txtDateTimeEnd.Value)
                    .AddWithValue("@InvNo", txtInvNo.Text)
                    .AddWithValue("@InvYear", txtInvYear.Text)
                    .AddWithValue("@Quantity", CDec(txtQuantity.Text))
                    .AddWithValue("@VolNo", cboVolumeQty.SelectedValue)
                    .AddWithValue("@VolValue", txtVolValue.Text)
                    .AddWithValue("@CostPerHour", CDec(txtCostPerHour.Text))
                    .AddWithValue("@CurrNo", cboInvCurrency.SelectedValue)
                    .AddWithValue("@LowRate", CDec(txtRate.Text))
                    .AddWithValue("@VolumeNo", cboVolume.SelectedValue)
                End With
            End With
            objConn.Open()
            Try
                cmdUpdate.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
            cmdUpdate = Nothing

            ' ShowPosition reads the row back, so the form shows what was stored, formatted as on
            ' load. DTTitle needs no reload because the keys do not change.
            EnableDisableControls("Save")
            ShowPosition()
        End If

    End Sub
    'Delete Button
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' After a delete the form shows the row before the deleted one, or the new first row when
        ' the first was deleted. For example, deleting the row at index 3 shows the row at index
        ' 2.
        Dim intPosition As Integer
        Dim cmdDelete As SqlCommand
        Dim errsql As SqlException

        If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Save Current Position
            intPosition = Me.BindingContext(DVTitle).Position - 1
            If intPosition < 0 Then intPosition = 0

            cmdDelete = New SqlCommand
            With cmdDelete
                .Connection = objConn
                .Parameters.AddWithValue("@TaskNo", txtTaskNo.Text)
                .Parameters.AddWithValue("@TaskYear", txtTaskYear.Text)
                .CommandText = "DELETE FROM Tasks " &
                               "WHERE TaskNo = @TaskNo AND TaskYear = @TaskYear; "
            End With
            objConn.Open()
            Try
                cmdDelete.ExecuteNonQuery()
            Catch errsql
                MessageBox.Show("Error B1/ " & errsql.Message)
                objConn.Close()
                Exit Sub ' Quit
            End Try
            objConn.Close()
            cmdDelete = Nothing
            If DVTitle.Count <> 0 Then
                ' The view has no sort or filter, so its position is also the row index in
                ' DTTitle. AcceptChanges then removes the deleted row from the table, so table
                ' rows and view positions line up again.
                DTTitle.Rows(Me.BindingContext(DVTitle).Position).Delete()  ' delete the row from the DataTable
                DTTitle.AcceptChanges()
            End If

            ' When no task is left the form closes instead of showing an empty record.
            If DVTitle.Count = 0 Then
                Me.Close()
                Exit Sub
            End If
            objCurrencyManager.Position = intPosition
            ShowPosition()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The lookup dialog exchanges data through shared variables. pFormName and pProdNumber are set
    ''' before SuppliersList is shown modally, and pStrCode and pStrName are read after it closes.
    ''' Here the result is copied even when pStrCode is empty.
    ''' </summary>
    Private Sub btnProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnProject.Click
        pFormName = "tbProjects"
        pProdNumber = txtProjNo.Text
        Call SuppliersList.ShowDialog(Me)
        ' Disposing the default form instance means the next access creates a fresh one.
        Call SuppliersList.Dispose()
        txtProjNo.Text = pStrCode
        txtProjName.Text = pStrName
    End Sub

    Private Sub btnEmpList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmpList.Click
        pFormName = "EmployeesActive"
        pProdNumber = txtToEmpNo.Text
        Call SuppliersList.ShowDialog(Me)
        Call SuppliersList.Dispose()
        ' An empty code leaves the current employee in place. A chosen employee also refreshes
        ' cost, volume and currency.
        If pStrCode <> "" Then
            txtToEmpNo.Text = pStrCode
            txtToEmpName.Text = pStrName
            GetEmpCostPerHour(txtToEmpNo.Text)
        End If
    End Sub

    ''' <summary>
    ''' Cost per hour is Salary divided by WorkingHours, rounded to two decimals. NULLIF turns zero
    ''' hours into NULL and COALESCE turns that into 0. For example, a salary of 3000 over 160 hours
    ''' gives 18.75.
    ''' </summary>
    Private Sub GetEmpCostPerHour(ByVal intEmpNo As Integer)
        Dim dapEmp As New SqlDataAdapter
        Dim dtEmp As New DataTable

        With dapEmp
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT CONVERT(decimal(18,2), COALESCE((Salary/NULLIF(WorkingHours,0)),0)) AS CostPerHour, VolumeNo, CurrNo " & _
                               "FROM Employees " & _
                               "WHERE EmpNo = @EmpNo "
                .Parameters.AddWithValue("@EmpNo", intEmpNo)
            End With
        End With
        Try
            dapEmp.Fill(dtEmp)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        dapEmp = Nothing

        If dtEmp.Rows.Count > 0 Then
            cboVolume.SelectedValue = dtEmp.Rows(0).Item("VolumeNo")
            txtCostPerHour.Text = dtEmp.Rows(0).Item("CostPerHour").ToString
            ' In edit mode this currency change also triggers a rate lookup through
            ' cboInvCurrency_SelectedValueChanged.
            cboInvCurrency.SelectedValue = dtEmp.Rows(0).Item("CurrNo")
        Else
            ' With no employee row, the volume falls on the blank entry (value 0) and currency 1
            ' is selected.
            cboVolume.SelectedValue = 0
            txtCostPerHour.Text = "0.00"
            cboInvCurrency.SelectedValue = 1
        End If
    End Sub

    ''' <summary>
    ''' Returns the VolValue of one WeightVol row. With no matching row ExecuteScalar returns
    ''' Nothing, which becomes 0 when assigned to the Double. The connection is opened inside Try,
    ''' so a connection error is also shown.
    ''' </summary>
    Private Function GetVolumeValue(ByVal intVolumeNo As Object)
        Dim cmdVolNo As New SqlCommand
        Dim dblVolValue As Double = 0
        Dim errSql As SqlException

        With cmdVolNo
            .Connection = objConn
            .CommandText = "SELECT VolValue " & _
                           "FROM WeightVol " & _
                           "WHERE VolNo = @VolNo "
            .Parameters.AddWithValue("@VolNo", intVolumeNo)
        End With
        Try
            objConn.Open()
            dblVolValue = cmdVolNo.ExecuteScalar
        Catch errSql
            MsgBox(errSql.Message)
            dblVolValue = 0
        End Try
        objConn.Close()
        cmdVolNo = Nothing
        Return dblVolValue
    End Function

    ''' <summary>
    ''' Runs only in edit mode, so binding the list and loading a task do not overwrite the stored
    ''' VolValue.
    ''' </summary>
    Private Sub cboVolumeQty_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVolumeQty.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtVolValue.Text = GetVolumeValue(cboVolumeQty.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same edit-mode guard: the rate follows the currency only while the user is editing.
    ''' </summary>
    Private Sub cboInvCurrency_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInvCurrency.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtRate.Text = SelectLastRate(cboInvCurrency.SelectedValue).ToString("n2")
        End If
    End Sub

    'Close Form Button
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' In edit mode this is Cancel. After confirmation, ShowPosition reloads the stored record
        ' and discards the edits; if there were no tasks at all (New pressed on an empty list),
        ' the form closes.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                EnableDisableControls("Save")
                ShowPosition()
                If DTTitle.Rows.Count = 0 Then Me.Close()
            End If
        Else
            Me.Close()
            objConn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handles both pickers. Whenever either one changes in edit mode, both sliders are reset from
    ''' the pickers' times, clamped as in FillDetails, and the duration is recomputed.
    ''' </summary>
    Private Sub txtDateTimeStart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateTimeStart.ValueChanged, txtDateTimeEnd.ValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Dim intFinalDateStartMinutes As Integer = TimeSpan.Parse(txtDateTimeStart.Value.ToString("HH:mm")).TotalMinutes
            TrackBarTimeStart.Value = Math.Max(TrackBarTimeStart.Minimum, intFinalDateStartMinutes)
            Dim intFinalDateEndMinutes As Integer = TimeSpan.Parse(txtDateTimeEnd.Value.ToString("HH:mm")).TotalMinutes
            TrackBarTimeEnd.Value = Math.Max(TrackBarTimeEnd.Minimum, intFinalDateEndMinutes)
            lblNumberOfHours.Text = Minutes2Duration(DateDiff(DateInterval.Minute, txtDateTimeStart.Value, txtDateTimeEnd.Value))
        End If
    End Sub

    ''' <summary>
    ''' Cycles the recorded status for the assigned employee: none or stopped becomes started (1),
    ''' and started becomes stopped (2). A new TaskStartEnd row is added with the current time, and
    ''' the icon changes only when that insert succeeds.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim intTypeNo As Integer
        intTypeNo = GetStartEndTaskStatus(txtTaskNo.Text, txtTaskYear.Text, txtToEmpNo.Text)
        If intTypeNo = 0 Then
            intTypeNo = 1
        ElseIf intTypeNo = 1 Then
            intTypeNo = 2
        ElseIf intTypeNo = 2 Then
            intTypeNo = 1
        End If
        If StartEndTask(0, txtTaskNo.Text, txtTaskYear.Text, intTypeNo, txtToEmpNo.Text, Now) = True Then
            If intTypeNo = 1 Then
                'Start
                btnStart.Image = My.Resources._Stop
            ElseIf intTypeNo = 2 Then
                'Stop
                btnStart.Image = My.Resources.Play
            End If
        End If
    End Sub

    ''' <summary>
    ''' One batch picks the TypeNo of the newest TaskStartEnd row for this task and employee, and
    ''' COALESCE returns 0 when there is none. A database error also yields 0, which the callers
    ''' treat as not started.
    ''' </summary>
    Private Function GetStartEndTaskStatus(ByVal intTaskNo As Integer, ByVal intTaskYear As Integer, ByVal intEmpNo As Integer) As Integer
        Dim cmdTaskStartedBy As New SqlCommand
        Dim intTypeNo As Integer = 0
        Dim errSql As SqlException

        With cmdTaskStartedBy
            .Connection = objConn
            .CommandText = "DECLARE @intTypeNo int " & _
                           " SELECT TOP 1 @intTypeNo = TypeNo FROM TaskStartEnd " & _
                           "WHERE TaskNo = @TaskNo AND TaskYear = @TaskYear AND EmpNo = @EmpNo " & _
                           "ORDER BY TaskDate DESC " & _
                           " SELECT COALESCE(@intTypeNo,0) AS intTypeNo "
            With .Parameters
                .AddWithValue("@TaskNo", intTaskNo)
                .AddWithValue("@TaskYear", intTaskYear)
                .AddWithValue("@EmpNo", intEmpNo)
            End With
        End With
        Try
            objConn.Open()
            intTypeNo = cmdTaskStartedBy.ExecuteScalar
        Catch errSql
            MsgBox(errSql.Message)
            objConn.Close()
            intTypeNo = 0
        End Try
        objConn.Close()
        cmdTaskStartedBy = Nothing
        Return intTypeNo
    End Function

    ''' <summary>
    ''' Appends one start or stop event. Returns True only when the insert ran without a
    ''' SqlException.
    ''' </summary>
    Private Function StartEndTask(ByVal intId As Integer, ByVal intTaskNo As Integer, ByVal intTaskYear As Integer, ByVal intTypeNo As Integer, ByVal intEmpNo As Integer, ByVal pTaskDate As DateTime) As Boolean
        Dim bol As Boolean = False
        Dim cmdStartEnd As New SqlCommand
        Dim errsql As SqlException

        With cmdStartEnd
            .Connection = objConn
            .CommandText = "INSERT INTO TaskStartEnd (TaskNo, TaskYear, TaskDate, TypeNo, EmpNo) " & _
                           "          VALUES(@TaskNo, @TaskYear, @TaskDate, @TypeNo, @EmpNo) "
            With .Parameters
                .AddWithValue("@Id", intId)
                .AddWithValue("@TaskNo", intTaskNo)
                .AddWithValue("@TaskYear", intTaskYear)
                .AddWithValue("@TaskDate", pTaskDate)
                .AddWithValue("@TypeNo", intTypeNo)
                .AddWithValue("@EmpNo", intEmpNo)
            End With
        End With
        Try
            objConn.Open()
            cmdStartEnd.ExecuteNonQuery()
            bol = True
        Catch errsql
            MsgBox(errsql.Message)
            objConn.Close()
            bol = False
        End Try
        objConn.Close()
        cmdStartEnd = Nothing
        Return bol
    End Function

    ''' <summary>
    ''' The batch begins with the SQL from SQLQuerySelectTaskTime, then sums Minutes from vDetails
    ''' for one task and passes the sum through dbo.fnCalculateTotalVolumeQty as Total. No row gives
    ''' an empty string; with the 0 passed from FillDetails, one row gives its Total.
    ''' </summary>
    Private Function FillDtTaskTime(ByVal invTaskNo As Integer, ByVal intTaskYear As Integer, ByVal intEmpNo As Integer)
        Dim cmdTaskTime As New SqlClient.SqlDataAdapter
        Dim dtTaskTime As New DataTable
        Dim errSql As SqlException
        With cmdTaskTime
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = SQLQuerySelectTaskTime() & _
                               " SELECT TaskNo, TaskYear, SUM(Minutes) AS Minutes, dbo.fnCalculateTotalVolumeQty(SUM(Minutes),4) AS Total " & _
                               "FROM vDetails " & _
                               "WHERE TaskNo = @TaskNo AND TaskYear = @TaskYear " & _
                               "GROUP BY TaskNo, TaskYear "
                With .Parameters
                    .AddWithValue("@TaskNo", invTaskNo)
                    .AddWithValue("@TaskYear", intTaskYear)
                End With
            End With
        End With
        Try
            cmdTaskTime.Fill(dtTaskTime)
        Catch errSql
            MsgBox(errSql.Message)
        End Try
        cmdTaskTime = Nothing
        If dtTaskTime.Rows.Count = 0 Then
            Return ""
        Else
            If dtTaskTime.Rows.Count = 1 Then
                Return dtTaskTime.Rows(intEmpNo).Item("Total")
            Else
                Return dtTaskTime
            End If
        End If


    End Function
    ''' <summary>
    ''' Cost is the total minutes times CostPerHour divided by VolValue, taken from the EstProjTitle
    ''' row matched on InvNo and InvYear. For example, 120 minutes at CostPerHour 30 with VolValue
    ''' 60 gives 60.00. A missing VolValue becomes 0, SQL Server reports the division by zero, the
    ''' message is shown and the empty table yields an empty string.
    ''' </summary>
    Private Function CalculateDtCostTask(ByVal invTaskNo As Integer, ByVal intTaskYear As Integer, ByVal intEmpNo As Integer)
        Dim cmdTaskTime As New SqlClient.SqlDataAdapter
        Dim dtTaskTime As New DataTable
        Dim errSql As SqlException
        With cmdTaskTime
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = SQLQuerySelectTaskTime() & _
                               " SELECT a.TaskNo, a.TaskYear, SUM(a.Minutes)*(COALESCE(b.CostPerHour,0)/COALESCE(c.VolValue,0)) AS TotalCost, COALESCE(e.CurrSymb,'') AS Currency " & _
                               "FROM vDetails a LEFT OUTER JOIN EstProjTitle b ON a.TaskNo = b.InvNo AND a.TaskYear = b.InvYear " & _
                               "                LEFT OUTER JOIN WeightVol c ON b.VolumeNo = c.VolNo " & _
                               "                LEFT OUTER JOIN Employees d ON b.EmpNo = d.EmpNo " & _
                               "                LEFT OUTER JOIN Currencys e ON d.CurrNo = e.CurrNo " & _
                               "WHERE a.TaskNo = @TaskNo AND a.TaskYear = @TaskYear " & _
                               "GROUP BY a.TaskNo, a.TaskYear, b.CostPerHour, c.VolValue, e.CurrSymb "
                With .Parameters
                    .AddWithValue("@TaskNo", invTaskNo)
                    .AddWithValue("@TaskYear", intTaskYear)
                End With
            End With
        End With
        Try
            cmdTaskTime.Fill(dtTaskTime)
        Catch errSql
            MsgBox(errSql.Message)
        End Try
        cmdTaskTime = Nothing
        If dtTaskTime.Rows.Count = 0 Then
            Return ""
        Else
            If dtTaskTime.Rows.Count = 1 Then
                ' One row is formatted to two decimals and followed by the currency symbol of the
                ' employee on the EstProjTitle row, or by nothing. More than one joined row
                ' returns the DataTable itself.
                Return CDec(dtTaskTime.Rows(0).Item("TotalCost")).ToString("n2") & " " & dtTaskTime.Rows(0).Item("Currency")
            Else
                Return dtTaskTime
            End If
        End If


    End Function
End Class

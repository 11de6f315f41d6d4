' Browses employees one at a time and shows three grids for the employee and month currently
' selected: raw clock entries from EmpTime, the weekly schedule from WorkTime, and per-day worked
' minutes compared against the scheduled hours. A CurrencyManager over a DataView of Employees
' drives navigation, and txtNo is bound to EmpNo. Each move calls ShowPosition, which refills
' every grid using txtNo.Text as the employee key. The Modify button toggles an edit mode after a
' password dialog, and its text ("&Modify" or "&Save") is the mode flag that the cell handlers
' check. Saving pushes grid edits back through the adapters built by the most recent FillgrdTime
' and FillGrdWork calls, so those fills must have run for the same employee first.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass

Public Class TimeManage

#Region "Variables Declaration"
    ''' <summary>
    ''' The adapter captures objConn when the form is constructed. Its rows in DT feed the DataView
    ''' that every other query keys on through EmpNo.
    ''' </summary>
    Dim DA As SqlDataAdapter = New SqlDataAdapter _
    ("SELECT * FROM Employees ORDER BY EmpNo; ", objConn)
    Dim DA1 As SqlDataAdapter = New SqlDataAdapter
    Dim DA3 As SqlDataAdapter = New SqlDataAdapter
    ''' <summary>
    ''' DT3 is reused across refreshes and is cleared before each fill so that rows from earlier
    ''' months or employees do not pile up.
    ''' </summary>
    Dim DT As DataTable = New DataTable
    Dim DT1 As DataTable = New DataTable
    Dim DT3 As DataTable = New DataTable
#End Region

    Dim DV As DataView
    Dim DS2, DS1 As DataSet
    Dim DA2 As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Repeats the Type colouring from FillgrdTimeGroup each time the form becomes active: blue for
    ''' Overtime and red for Shortage.
    ''' </summary>
    Private Sub TimeManage_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        For H As Integer = 0 To grdTimeDetails.RowCount - 1
            If grdTimeDetails.Rows(H).Cells("Type").Value = "Overtime" Then
                grdTimeDetails.Rows(H).Cells("Type").Style.ForeColor = Color.Blue
            ElseIf grdTimeDetails.Rows(H).Cells("Type").Value = "Shortage" Then
                grdTimeDetails.Rows(H).Cells("Type").Style.ForeColor = Color.Red
            End If
        Next
    End Sub

    Private Sub TimeManage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loads every employee in EmpNo order. Position 0 is the first record shown.
        DA.Fill(DT)
        DV = New DataView(DT)

        ' The CurrencyManager for DV is shared by every control bound to DV, so moving its
        ' Position updates txtNo, txtName and txtCardNo together.
        objCurrencyManager = CType(Me.BindingContext.Item(DV), CurrencyManager)

        txtNo.DataBindings.Clear()
        txtName.DataBindings.Clear()
        txtNo.DataBindings.Add("TEXT", DV, "EmpNo")
        txtName.DataBindings.Add("TEXT", DV, "EmpName")

        txtCardNo.Visible = True
        txtCardNo.DataBindings.Clear()
        txtCardNo.DataBindings.Add("TEXT", DV, "CardNo")
        txtCardNo.Visible = False
        ' Fills the grids for the first employee right away.
        ShowPosition()
    End Sub
    Private objCurrencyManager As CurrencyManager
    Dim objCurrencyMonth As CurrencyManager

    Private Sub ShowPosition()
        ' Position is zero-based, and + binds tighter than &, so the third of ten records displays
        ' as "3 of 10".
        txtRecordPosition.Text = objCurrencyManager.Position + 1 & " of " & objCurrencyManager.Count
        FillgrdTime()
        FillGrdWork()
        FillgrdTimeGroup()
        ' The Try absorbs the error if grdEmpTime has fewer than seven columns, for example when
        ' the fill produced no schema.
        Try
            grdEmpTime.Columns(6).Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the per-day summary for the selected employee and month, then totals it into the two
    ''' labels.
    ''' </summary>
    Private Sub FillgrdTimeGroup()
        With DA3
            ' A new SqlCommand on each call keeps the three parameters below from accumulating
            ' across refreshes.
            .SelectCommand = New SqlCommand()
            .SelectCommand.Connection = objConn
            ' ViewTime gives each clock entry's length in minutes, with 0 when EndTime is null.
            ' ViewTime2 sums those minutes per calendar day. The outer query joins each day to the
            ' WorkTime row whose Day text equals the weekday name. Only days with a matching
            ' WorkTime row for this employee pass the WHERE. Example with NbrHours 9 (540 minutes)
            ' and 600 minutes worked: H/M is 600/60 = 10 and right("140", 2) = "40", giving
            ' "10:00"; 540-600 = -60, so Type is Overtime and Difference is "1:00". TotDiffMin is
            ' positive for a shortage and negative for overtime.
            .SelectCommand.CommandText = _
            "WITH ViewTime AS " & _
            "(Select StartTime, COALESCE(DATEDIFF(MINUTE, StartTime, EndTime), 0) AS Hours " & _
            "                  FROM EmpTime Where EmpNo = @EmpNo), " & _
                "ViewTime2 AS " & _
            "(SELECT CAST(CONVERT(char(8), StartTime, 112) AS DateTime) AS Day, " & _
            "CAST(CONVERT(char(8), StartTime, 112) AS DateTime) Date, " & _
            "SUM(Hours) AS Hours " & _
            "              FROM ViewTime GROUP BY CAST(CONVERT(char(8), StartTime, 112) AS DateTime), " & _
            "CAST(CONVERT(char(8), StartTime, 112) AS DateTime)) " & _
                    "                     Select ViewTime2.Day, ViewTime2.Date, " & _
                   "convert(varchar, ViewTime2.Hours / 60) + ':' + " & _
                   "right(convert(char(3), 100 + ViewTime2.Hours % 60), 2) AS 'H/M', " & _
                   "       convert(varchar, " & _
                   "ABS((convert(int,(WorkTime.NbrHours * 60)) - ViewTime2.Hours)) / 60) + ':' + " & _
                   "right(convert(char(3), 100 + ABS((convert(int,(WorkTime.NbrHours * 60)) - ViewTime2.Hours)) % 60), 2) AS Difference, " & _
                   "       (SELECT CASE WHEN ((WorkTime.NbrHours * 60) - ViewTime2.Hours) < 0 THEN 'Overtime' ElSE 'Shortage' END) AS Type, " & _
                   "       ViewTime2.Hours AS TotWorkedMin, ((WorkTime.NbrHours * 60) - ViewTime2.Hours) AS TotDiffMin " & _
                "FROM   ViewTime2 LEFT OUTER JOIN WorkTime ON " & _
                "DATENAME(DW, ViewTime2.Day) = WorkTime.Day " & _
                "WHERE  WorkTime.EmpNo = @EmpNo AND MONTH(ViewTime2.Date) = @Month AND YEAR(ViewTime2.Date) = @Year "

            .SelectCommand.Parameters.AddWithValue("@EmpNo", txtNo.Text)
            .SelectCommand.Parameters.AddWithValue("@Month", DateTimePicker2.Value.Month)
            .SelectCommand.Parameters.AddWithValue("@Year", DateTimePicker2.Value.Year)
            DT3.Clear()
            Try

                ' A SQL error is shown and DT3 stays empty, so the grid and labels below show zero
                ' totals.
                .Fill(DT3)

            Catch pError As SqlException
                MsgBox(pError.Message)
            End Try

            Try
                ' The column order follows the SELECT list: Day, Date, H/M, Difference, Type,
                ' TotWorkedMin and TotDiffMin. Indexes 5 and 6 are the raw minute columns, which
                ' stay hidden but are still summed below.
                With Me.grdTimeDetails
                    .DataSource = DT3
                    .Columns(0).DefaultCellStyle.Format = "dddd"
                    .Columns(0).Width = 70
                    .Columns(1).DefaultCellStyle.Format = "dd/MM/yyyy"
                    .Columns(1).Width = 70
                    .Columns(2).DefaultCellStyle.Format = "n2"
                    .Columns(2).Width = 40
                    .Columns(3).DefaultCellStyle.Format = "n2"
                    .Columns(3).Width = 40
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False
                End With

                Dim totWorked As Double = 0
                Dim totDiffTime As Double = 0
                Dim Index As Integer

                ' Sums the hidden minute columns across all rows. For example, rows of -60 and +30
                ' give totDiffTime = -30, which shows as overtime of 0.50 hours.
                For Index = 0 To grdTimeDetails.RowCount - 1
                    totWorked = totWorked + grdTimeDetails.Rows(Index).Cells("TotWorkedMin").Value
                    totDiffTime = totDiffTime + grdTimeDetails.Rows(Index).Cells("TotDiffMin").Value
                    If grdTimeDetails.Rows(Index).Cells("Type").Value = "Overtime" Then
                        grdTimeDetails.Rows(Index).Cells("Type").Style.ForeColor = Color.Blue
                    ElseIf grdTimeDetails.Rows(Index).Cells("Type").Value = "Shortage" Then
                        grdTimeDetails.Rows(Index).Cells("Type").Style.ForeColor = Color.Red
                    End If
                Next


                lblTotWorked.Text = "Total Worked Hours: " & CDec(totWorked / 60).ToString("n2")
                ' A positive net difference means scheduled minutes exceed worked minutes. A net
                ' of zero falls into the overtime branch and shows 0.00.
                If totDiffTime > 0 Then
                    lbltotalDiff.Text = "Total Shortage Hours: " & CDec(totDiffTime / 60).ToString("n2")
                    lbltotalDiff.ForeColor = Color.Red
                Else
                    lbltotalDiff.Text = "Total Overtime Hours: " & CDec((totDiffTime * -1) / 60).ToString("n2")
                    lbltotalDiff.ForeColor = Color.Blue
                End If
            Catch ex As Exception
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Loads the raw clock entries of the selected month into grdEmpTime. Day and Date are both
    ''' StartTime, shown with different formats.
    ''' </summary>
    Private Sub FillgrdTime()
        ' DS1 and DA1 are replaced on each call, so a later Save writes through whatever this call
        ' last loaded, and unsaved edits are dropped by a refill.
        DS1 = New DataSet
        DA1 = New SqlDataAdapter("Select StartTime AS 'Day', StartTime AS 'Date', * FROM EmpTime Where EmpNo = @EmpNo AND MONTH(StartTime) = " & DateTimePicker2.Value.Month & " AND YEAR(StartTime) = " & DateTimePicker2.Value.Year & " ", objConn)
        DA1.SelectCommand.Parameters.AddWithValue("@EmpNo", txtNo.Text)
        ' The command builder derives update, insert and delete commands from DA1's SELECT.
        ' AddWithKey loads the primary key those commands depend on.
        Dim cb As SqlCommandBuilder = New SqlCommandBuilder(DA1)

        DA1.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DA1.Fill(DS1, "Time")
        With grdEmpTime
            .DataSource = DS1.Tables("Time")
            With .Columns(0)
                .DefaultCellStyle.Format = "dddd"
                .Width = 65
                .ReadOnly = True
            End With
            With .Columns(1)
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .Width = 70
                .ReadOnly = True
            End With
            ' Columns 0 and 1 are the aliased Day and Date. Columns 2 onward come from EmpTime
            ' itself, and 4 and 5 are shown as times of day.
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            With .Columns(4)
                .DefaultCellStyle.Format = "hh:mm tt"
                .Width = 70
            End With
            With .Columns(5)
                .DefaultCellStyle.Format = "hh:mm tt"
                .Width = 70
            End With
            .Columns(7).Width = 200
        End With

    End Sub

    ''' <summary>
    ''' Makes sure the employee has a weekly schedule, then loads it into grdWorkTime and totals its
    ''' hours.
    ''' </summary>
    Private Sub FillGrdWork()
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            ' Seeds seven rows, one per weekday, each from 08:00 to 17:00 with NbrHours 9, but
            ' only when the employee has no WorkTime rows at all. An existing partial schedule is
            ' left as it is.
            .CommandText = "IF NOT EXISTS (SELECT EmpNo FROM WorkTime WHERE EmpNo = @EmpNo) BEGIN " & _
            "INSERT INTO WorkTime (EmpNo, Day, FromTime, ToTime, NbrHours) VALUES (@EmpNo, 'Monday', @FromTime, @ToTime, 9) " & _
            "INSERT INTO WorkTime (EmpNo, Day, FromTime, ToTime, NbrHours) VALUES (@EmpNo, 'Tuesday', @FromTime, @ToTime, 9) " & _
            "INSERT INTO WorkTime (EmpNo, Day, FromTime, ToTime, NbrHours) VALUES (@EmpNo, 'Wednesday', @FromTime, @ToTime, 9) " & _
            "INSERT INTO WorkTime (EmpNo, Day, FromTime, ToTime, NbrHours) VALUES (@EmpNo, 'Thursday', @FromTime, @ToTime, 9) " & _
            "INSERT INTO WorkTime (EmpNo, Day, FromTime, ToTime, NbrHours) VALUES (@EmpNo, 'Friday', @FromTime, @ToTime, 9) " & _
            "INSERT INTO WorkTime (EmpNo, Day, FromTime, ToTime, NbrHours) VALUES (@EmpNo, 'Saturday', @FromTime, @ToTime, 9) " & _
            "INSERT INTO WorkTime (EmpNo, Day, FromTime, ToTime, NbrHours) VALUES (@EmpNo, 'Sunday', @FromTime, @ToTime, 9) " & _
            "END "
            .Parameters.AddWithValue("@EmpNo", txtNo.Text)
            .Parameters.AddWithValue("@FromTime", Now.Date.AddHours(8))
            .Parameters.AddWithValue("@ToTime", Now.Date.AddHours(17))
            Try
                ' ExecuteNonQuery needs an open connection, whereas the adapter Fill calls below
                ' open and close it themselves.
                objConn.Open()
                .ExecuteNonQuery()
            Catch pError As SqlException
                MsgBox(pError.Message)
            End Try
            objConn.Close()
        End With
        DS2 = New DataSet
        DA2 = New SqlDataAdapter("select * from WorkTime WHERE EmpNo = @EmpNo ", objConn)
        DA2.SelectCommand.Parameters.AddWithValue("@EmpNo", txtNo.Text)
        ' As in FillgrdTime, the builder lets DA2.Update write grid edits back to WorkTime. DS2
        ' and DA2 are recreated on each call.
        Dim cb As SqlCommandBuilder = New SqlCommandBuilder(DA2)
        DA2.MissingSchemaAction = MissingSchemaAction.AddWithKey
        DA2.Fill(DS2, "WorkTime")

        grdWorkTime.DataSource = DS2.Tables("WorkTime")
        Try
            With Me.grdWorkTime
                'Days as column can't changed
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).ReadOnly = True
                With .Columns("FromTime")
                    .HeaderText = "From"
                    .DefaultCellStyle.Format = "hh:mm tt"
                    .Width = 70
                End With
                With .Columns("ToTime")
                    .HeaderText = "To"
                    .DefaultCellStyle.Format = "hh:mm tt"
                    .Width = 70
                End With
                With .Columns("NbrHours")
                    .HeaderText = "Hours %"
                    .DefaultCellStyle.Format = "n2"
                    .Width = 70
                    'Don't availability change value
                    .ReadOnly = True
                End With
                Dim totHours As Double = 0
                Dim Index As Integer

                ' With the default seed this gives 7 × 9 = 63 hours per week.
                For Index = 0 To grdWorkTime.RowCount - 1
                    totHours = totHours + grdWorkTime.Rows(Index).Cells("NbrHours").Value
                Next
                lblTotWorkHours.Text = "Total Hours Per Week: " & totHours
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enters edit mode on "&amp;Modify" and saves on "&amp;Save". The button text itself records
    ''' which mode the form is in.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            pFormName = "TimeManage"
            ' Edit mode starts only if pUserAdmin is true once the password dialog has closed.
            UserPassword.ShowDialog(Me)
            UserPassword.Dispose()
            If pUserAdmin Then
                btnModify.Image = My.Resources.Save
                btnModify.Text = "&Save"
                ' Navigation and the month controls are disabled so that the employee and month
                ' behind DA1 and DA2 stay fixed until Save.
                btnMoveNext.Enabled = False
                btnMovePrevious.Enabled = False
                btnMoveFirst.Enabled = False
                btnMoveLast.Enabled = False
                DateTimePicker2.Enabled = False
                btnPreviousMonth.Enabled = False
                btnNextMonth.Enabled = False
                grdWorkTime.ReadOnly = False
                grdEmpTime.SelectionMode = DataGridViewSelectionMode.CellSelect
                grdEmpTime.ReadOnly = False
                txtCardNo.Visible = True
                txtCardNo.ReadOnly = False
                lblCardNo.Visible = True
                ' Refills the grids so that they are freshly bound before editing starts.
                FillGrdWork()
                FillgrdTime()
            End If
        Else
            Try

                ' Schedule and card number are saved only if the EmpTime update succeeds. Any
                ' exception skips the remaining saves, and the form still returns to browse mode
                ' below.
                DA1.Update(DS1, "Time")
                DA2.Update(DS2, "WorkTime")

                Dim SqlCmd As New SqlCommand
                With SqlCmd
                    .Connection = objConn
                    .CommandText = "UPDATE Employees SET CardNo = @CardNo WHERE EmpNo = @EmpNo "
                    .Parameters.AddWithValue("@CardNo", txtCardNo.Text)
                    .Parameters.AddWithValue("@EmpNo", txtNo.Text)
                    Try
                        objConn.Open()
                        .ExecuteNonQuery()
                    Catch pError As SqlException
                        MsgBox(pError.Message)
                    End Try
                    objConn.Close()
                End With
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' Restores browse mode and refills the grids from the database, so anything left
            ' unsaved is discarded.
            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnMoveNext.Enabled = True
            btnMovePrevious.Enabled = True
            btnMoveFirst.Enabled = True
            btnMoveLast.Enabled = True
            DateTimePicker2.Enabled = True
            btnPreviousMonth.Enabled = True
            btnNextMonth.Enabled = True
            grdWorkTime.ReadOnly = True
            grdEmpTime.ReadOnly = True
            grdEmpTime.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            txtCardNo.Visible = False
            txtCardNo.ReadOnly = True
            lblCardNo.Visible = False
            FillGrdWork()
            FillgrdTime()
        End If
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager clamps Position to the valid range, so pressing Previous on the first
        ' record leaves it on the first record.
        objCurrencyManager.Position() -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position() += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position() = 0
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        ' With an empty Employees table this sets -1, which the CurrencyManager clamps.
        objCurrencyManager.Position() = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' In edit mode, double-clicking column 3 or 4 writes the time set in DateTimePicker1 into the
    ''' cell. That edit then fires grdWorkTime_CellValueChanged. The text is the date, a space and
    ''' hour:minute without zero padding, for example 8:05 becomes "8:5".
    ''' </summary>
    Private Sub grdWorkTime_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdWorkTime.CellDoubleClick
        If btnModify.Text = "&Save" Then
            If e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
                Dim CurrentCell As DataGridViewCell
                CurrentCell = grdWorkTime.CurrentCell
                CurrentCell.Value = DateTimePicker1.Value.Date & " " & DateTimePicker1.Value.Hour & ":" & DateTimePicker1.Value.Minute
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as above for column 5 of grdEmpTime, which fires grdEmpTime_CellValueChanged.
    ''' </summary>
    Private Sub grdEmpTime_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEmpTime.CellDoubleClick
        If btnModify.Text = "&Save" Then
            If e.ColumnIndex = 5 Then
                Dim CurrentCell As DataGridViewCell
                CurrentCell = grdEmpTime.CurrentCell
                CurrentCell.Value = DateTimePicker1.Value.Date & " " & DateTimePicker1.Value.Hour & ":" & DateTimePicker1.Value.Minute
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes NbrHours from the current row's FromTime and ToTime. For example, 08:00 to 17:30
    ''' gives 570 / 60 = 9.5. If either value cannot be read as a Date, NbrHours is set to 0.
    ''' </summary>
    Private Sub grdWorkTime_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdWorkTime.CellValueChanged
        If btnModify.Text = "&Save" Then
            If e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
                Try
                    Dim fromTime As Date = grdWorkTime.CurrentRow.Cells("FromTime").Value
                    Dim ToTime As Date = grdWorkTime.CurrentRow.Cells("ToTime").Value
                    grdWorkTime.CurrentRow.Cells("NbrHours").Value = DateDiff(DateInterval.Minute, fromTime, ToTime) / 60
                Catch ex As Exception
                    grdWorkTime.CurrentRow.Cells("NbrHours").Value = 0
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up the schedule row whose Day equals EndTime's weekday name. For example, an EndTime
    ''' on a Tuesday matches "Tuesday", and that row's NbrHours is copied into WHours. Without a
    ''' match WHours is left unchanged. The loop stops early only after a failure.
    ''' </summary>
    Private Sub grdEmpTime_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdEmpTime.CellValueChanged
        If btnModify.Text = "&Save" Then
            If e.ColumnIndex = 5 Then
                For i As Integer = 0 To grdWorkTime.RowCount - 1
                    Dim dtpEndTime As Date = grdEmpTime.CurrentRow.Cells("EndTime").Value
                    If grdWorkTime.Rows(i).Cells("Day").Value = dtpEndTime.DayOfWeek.ToString Then
                        Try
                            grdEmpTime.CurrentRow.Cells("WHours").Value = grdWorkTime.Rows(i).Cells("NbrHours").Value
                        Catch ex As Exception
                            grdEmpTime.CurrentRow.Cells("WHours").Value = 0
                            Exit For
                        End Try
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' The empty handler suppresses the grid's default data-error dialog, for example when a typed
    ''' time does not parse.
    ''' </summary>
    Private Sub grd_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdWorkTime.DataError

    End Sub

    ''' <summary>
    ''' Changing the month refreshes the clock entries and the summary. The schedule does not depend
    ''' on the month, so it is not reloaded.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        FillgrdTime()
        FillgrdTimeGroup()
    End Sub

    Private Sub btnPreviousMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviousMonth.Click
        ' Setting Value raises ValueChanged, which performs the refresh. DateAdd clamps the day,
        ' so March 31 becomes February 28 or 29.
        DateTimePicker2.Value = DateAdd(DateInterval.Month, -1, DateTimePicker2.Value.Date)
    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        DateTimePicker2.Value = DateAdd(DateInterval.Month, 1, DateTimePicker2.Value.Date)
    End Sub

    Private Sub grdTimeDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdTimeDetails.DataError

    End Sub

    Private Sub grdEmpTime_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdEmpTime.DataError

    End Sub

    ''' <summary>
    ''' Escape is withheld from the base dialog-key processing. Every other key passes through
    ''' unchanged.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If keyData <> Keys.Escape Then
            Return MyBase.ProcessDialogKey(keyData)
        End If
        Return False
    End Function

End Class

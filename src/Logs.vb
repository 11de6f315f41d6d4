' Shows log entries in a grid, filtered by date range, user, detail text and workstation, and
' prints the current result as a report. On load the user combo is filled first, with an added
' "All Users" row of value 0, because FillLogs reads its selected value while building the query;
' the view button then reruns FillLogs with the two text boxes. Each FillLogs call replaces the
' shared DT field, which the print handler passes to the report. The previous and next buttons
' move both date pickers together to a single day.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Public Class Logs
    ''' <summary>
    ''' Table from the most recent FillLogs call, replaced on every call and read by btnPrint_Click.
    ''' </summary>
    Private DT As DataTable

    Private Sub Logs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Populate Users
        Call FillCboUsers()

        ' Populate Logs
        Call FillLogs("", "")
    End Sub

    Private Sub FillLogs(ByVal strSearch As String, ByVal strStationId As String)
        Dim SDA As New SqlDataAdapter

        DT = New DataTable
        Dim Err As SqlException

        ' Converting LogDate with style 112 (yyyymmdd) and back drops the time, so both bounds are
        ' inclusive whole days: with both pickers on the same day, every entry of that day
        ' matches. The user and workstation clauses are added only when the selected user is not 0
        ' or the workstation text is non-empty. The search text is wrapped in %, so empty text
        ' matches any non-null detail.
        Dim strSQL As String = "SELECT a.LogId AS Id, a.LogDate AS Date, a.LogDetails AS Details, b.EmpName AS Employee, a.StationId AS 'Workstation' FROM Logs a LEFT OUTER JOIN Employees b ON a.UserId = b.EmpNo WHERE (CAST(CONVERT(char, LogDate, 112) AS DateTime) >= @Date1)  " & _
                               " AND (CAST(CONVERT(char, LogDate, 112) AS DateTime) <= @Date2)  " & _
                               " AND a.LogDetails LIKE '%'+@strSearch+'%' " & _
                               IIf(cboUser.SelectedValue = 0, "", "  AND a.UserId = @UserId ") & _
                               "" & _
                               "" & _
                               IIf(strStationId.Length = 0, "", "  AND a.StationId = @StationId ") & _
                               "" & _
                               "ORDER BY a.LogId DESC "

        With SDA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = strSQL

                ' pass parameters
                With .Parameters
                    .AddWithValue("@Date1", DateTimePicker1.Value.Date)
                    .AddWithValue("@Date2", DateTimePicker2.Value.Date)
                    .AddWithValue("@strSearch", strSearch)
                    ' Both optional parameters are added even when their clause is left out; SQL
                    ' Server ignores parameters the query does not use.
                    .AddWithValue("@UserId", cboUser.SelectedValue)
                    .AddWithValue("@StationId", strStationId)
                End With
            End With

            Try
                .Fill(DT)

            Catch Err
                MsgBox(Err.Message)
                DataGridView1.DataSource = Nothing
                btnPrint.Enabled = False
                lblCount.Text = "Count: 0"
                Exit Sub
            End Try

        End With

        With DataGridView1
            ' Unbinding first makes the grid rebuild its columns from the new table.
            .DataSource = Nothing
            .DataSource = DT

            ' These column names are the aliases in the SELECT, so renaming an alias breaks these
            ' lookups.
            .Columns("Id").Width = 50

            With .Columns("Date")
                .Width = 120
                .DefaultCellStyle.Format = "dd/MM/yyyy hh:mm tt"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Details").Width = 540

            .Columns("Employee").Width = 100
            .Columns("Employee").HeaderText = "User"

            .Columns("Workstation").Width = 100

            If .RowCount = 0 Then
                btnPrint.Enabled = False
            Else
                btnPrint.Enabled = True
            End If

        End With

        ' The n0 format adds group separators, e.g. 1234 rows shows as "Count: 1,234" in an
        ' English culture.
        lblCount.Text = "Count: " & DataGridView1.RowCount.ToString("n0")

    End Sub

    Private Sub FillCboUsers()
        '' here fill cboUsers
        Dim sql As String = "SELECT EmpNo, EmpName FROM Employees ORDER BY EmpName; "
        Dim SDA As SqlDataAdapter
        SDA = New SqlDataAdapter(sql, objConn)

        Dim DT As New DataTable
        Dim DR As DataRow

        Try
            SDA.Fill(DT)
            ' The placeholder row is added after the fill, so it sits last in the list. Its EmpNo
            ' of 0 is what FillLogs treats as no user filter.
            DR = DT.NewRow
            DR(0) = "0"
            DR(1) = "All Users"
            DT.Rows.Add(DR)

            With cboUser
                .DataSource = DT
                .DisplayMember = "EmpName"
                .ValueMember = "EmpNo"

                .SelectedValue = 0
            End With

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        Call FillLogs(txtSearch.Text, txtWorkstation.Text)
    End Sub

    ''' <summary>
    ''' Left empty so grid formatting errors are swallowed instead of showing the default error
    ''' dialog.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

    End Sub

    Private Sub btnPreviousMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousMonth.Click
        Dim dtMonth As Date
        ' Steps one day back from the start picker and sets both pickers to that day, e.g. a range
        ' of 10–20 March becomes 9–9 March. The grid is not refreshed until View is clicked.
        dtMonth = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value)

        DateTimePicker1.Value = dtMonth
        DateTimePicker2.Value = dtMonth

    End Sub

    Private Sub btnNextMonth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextMonth.Click
        Dim dtMonth As Date
        dtMonth = DateAdd(DateInterval.Day, 1, DateTimePicker1.Value)

        DateTimePicker1.Value = dtMonth
        DateTimePicker2.Value = dtMonth

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' A report file in the Rep folder takes precedence; otherwise the built-in CrLogs report
        ' is used.
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Rep\CrLogs.rpt") Then
            pReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            pReport.Load(My.Application.Info.DirectoryPath & "\Rep\CrLogs.rpt")
        Else
            pReport = New CrLogs
        End If

        '' pass old parameters
        Dim RtxtFromDate As CrystalDecisions.CrystalReports.Engine.TextObject = pReport.ReportDefinition.ReportObjects("RtxtFromDate")
        Dim RtxtToDate As CrystalDecisions.CrystalReports.Engine.TextObject = pReport.ReportDefinition.ReportObjects("RtxtToDate")
        Dim RtxtUserName As CrystalDecisions.CrystalReports.Engine.TextObject = pReport.ReportDefinition.ReportObjects("RtxtUserName")

        RtxtFromDate.Text = DateTimePicker1.Value.Date.ToString("dd/MMMM/yyyy")
        RtxtToDate.Text = DateTimePicker2.Value.Date.ToString("dd/MMMM/yyyy")
        RtxtUserName.Text = cboUser.Text

        ' Prints the grid's current table on the printer named in the first configuration row.
        Call FillReportData(pReport, DT, pDTConfig.Rows(0).Item("LaserPrinter"), 0, 0, True, True, False, "")

    End Sub
End Class

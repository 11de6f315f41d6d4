' Shows a timeline of every task. The grid is filled with one row per task, plus one empty column
' for each time-of-day slot from 07:00 to midnight. AddTime builds the slot columns as extra
' SELECT aliases. ChangeGrdCellColor then paints blue each slot that falls between a task's
' StartDate and DueDate. Colouring runs right after each fill and again whenever the form is
' activated.
Imports System.Data.SqlClient
Imports MultiLibrary

Public Class Dashboard
    Dim FormFinishLoading As Boolean = False
    Private Sub Dashboard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FillGrdTasks(15)
        ' The handler stays attached, so the grid is recoloured on every activation, not only the
        ' first.
        AddHandler Me.Activated, AddressOf Form_FinishLoading
    End Sub

#Region " Private Methods "

    Private Sub Form_FinishLoading()
        FormFinishLoading = True
        ChangeGrdCellColor(grdTasks)
    End Sub

    Private Sub FillGrdTasks(ByRef intMinutes As Integer)
        Dim sqlData As SqlClient.SqlDataAdapter
        Dim dataData As DataTable
        ' With 15 minutes this gives 69 aliases, 07:00 through 23:45 plus 00:00. Each alias starts
        ' with a comma, so the text can follow the Complete column directly.
        Dim strTime As String = AddTime("07:00", intMinutes)

        dataData = New DataTable
        sqlData = New SqlDataAdapter("SELECT a.Id, a.ToEmpNo, f.ProjName, e.EmpName, LTRIM(STR(a.TaskNo))+'/'+LTRIM(STR(a.TaskYear)) AS TaskNo, a.TaskTitle, " & _
                                       "       DATEDIFF(Minute, a.StartDate, DueDate) AS Minutes, " & _
                                       "       a.StartDate, a.DueDate, dbo.fnCalculateTotalVolumeQty(DATEDIFF(Minute, a.StartDate, DueDate),c.VolCat) AS Duration, 0.00 AS Complete " & strTime & _
                                       "FROM Tasks a LEFT OUTER JOIN WeightVol c ON a.VolNo = c.VolNo " & vbTab & vbTab & _
                                       "      LEFT OUTER JOIN VolumeCategory d ON c.VolCat = d.CatNo " & vbTab & vbTab & _
                                       "      LEFT OUTER JOIN Employees e ON a.ToEmpNo = e.EmpNo " & vbTab & vbTab & _
                                       "      LEFT OUTER JOIN tbProjects f ON a.ProjNo = f.ProjNo " & _
                                       " ORDER BY e.EmpName, a.StartDate ", AlvetraClass.objConn)

        Try
            ' On a SqlException only the message is shown and the grid keeps whatever it displayed
            ' before.
            sqlData.Fill(dataData)
        Catch SqlExcept As SqlClient.SqlException
            MsgBox(SqlExcept.Message)
            Exit Sub
        End Try

        With grdTasks
            ' Unbinding first drops the previous table's columns before the new table is bound.
            .DataSource = Nothing
            .DataSource = dataData
            .Columns("Id").Visible = False
            .Columns("ToEmpNo").Visible = False
            .Columns("Minutes").Visible = False
            .Columns("DueDate").Visible = False
            .Columns("Id").Visible = False
        End With

        ChangeGrdCellColor(grdTasks)
    End Sub

    Private Function AddTime(ByVal strStartTime As String, ByVal intMinutes As Integer) As String
        Dim dteStart As Date
        Dim strText As String
        Dim intCtr As Integer = 0

        ' The fixed date only anchors the clock so the loop can detect reaching the next midnight.
        dteStart = CDate("2000-01-01 " & strStartTime & "")
        strText = ""

        Do
            strText = strText & ", '' AS '" & dteStart.Hour.ToString("00") & ":" & dteStart.Minute.ToString("00") & "' "
            dteStart = DateAdd(DateInterval.Minute, intMinutes, dteStart)
            ' Only an exact hit on midnight ends the loop. A step that does not divide the 1020
            ' minutes after 07:00 skips past midnight, and then only the counter stops it, after
            ' 10,001 columns.
            If dteStart = CDate("2000-01-02") Then
                strText = strText & ", '' AS '" & dteStart.Hour.ToString("00") & ":" & dteStart.Minute.ToString("00") & "' "
                Exit Do
            End If
            intCtr = intCtr + 1
            If intCtr > 10000 Then Exit Do
        Loop

        Return strText

    End Function

    Private Sub ChangeGrdCellColor(ByRef grd As DataGridView)
        Dim GrdRowCtr As Integer
        Dim dteDueDate, dteStartDate As Date
        Dim intCol As Integer

        ' StartDate and DueDate are read from the grid cells, so these columns must stay in the
        ' grid even when hidden.
        For GrdRowCtr = 0 To grd.RowCount - 1
            dteStartDate = CDate(grd.Rows(GrdRowCtr).Cells("StartDate").Value)
            dteDueDate = CDate(grd.Rows(GrdRowCtr).Cells("DueDate").Value)

            For intCol = 0 To grd.ColumnCount - 1
                Try
                    Dim dteTempTimeMinus As Date
                    ' Each column name is joined to the task's start day as a time. Names that are
                    ' not times throw, and the empty Catch skips them, so only slot columns are
                    ' resized and coloured.
                    dteTempTimeMinus = CDate(CStr(dteStartDate.Date) & " " & grd.Columns(intCol).Name)
                    '//// Set Column Width
                    grd.Columns(intCol).Width = 40
                    ' A slot is painted when StartDate <= slot < DueDate. For example, a start of
                    ' 08:10 and a due time of 09:00 paint 08:15, 08:30 and 08:45, but not 08:00 or
                    ' 09:00.
                    If dteTempTimeMinus >= dteStartDate And dteTempTimeMinus < dteDueDate Then
                        grd.Rows(GrdRowCtr).Cells(intCol).Style.BackColor = Color.Blue
                    End If

                Catch ex As Exception

                End Try
            Next
        Next
    End Sub

#End Region

End Class

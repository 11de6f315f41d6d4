Imports System.Data.SqlClient
Imports Alvetra

''' <summary>
''' The main menu on the fresh database of the shared fixture: its items open their forms, the
''' log-off leaves no permission until the next login, and the working year decides what the
''' delivery notes list shows. Needs a display.
''' </summary>
<Collection("Database")>
Public Class MenuTests
    Implements IDisposable

    Private ReadOnly Fx As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        Fx = fixture
        Fx.ConfigureStation(New String("0"c, 120))
        Module1.pCurrentSecurity = Forms.Security.strDefaultSecurity
        Module1.pCurrentUser = "1"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Fx.RemoveStation()
    End Sub

    Private Shared ReadOnly Property Forms As Alvetra.My.MyProject.MyForms
        Get
            Return Alvetra.My.MyProject.Forms
        End Get
    End Property

    Private Shared Function Run(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    <Fact>
    Public Sub LogOffLeavesNoPermissionUntilTheNextLogin()
        Dim menu = Forms.MainMenu
        Assert.True(menu.ResetUserSecurity("", "", True))
        Assert.Equal(New String("0"c, Forms.Security.strDefaultSecurity.Length), Module1.pCurrentSecurity)
        Assert.False(Module1.pUserAdmin)
        Assert.False(menu.PreviousBalanceToolStripMenuItem.Enabled)
        Assert.False(menu.AccountingToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub WorkingYearDecidesTheDeliveryNotesListed()
        For Each n In {New Object() {2029, "Nadim", "2029-03-01"}, New Object() {2030, "Rania", "2030-05-01"}}
            Run("INSERT INTO DeliveryNoteTitle (DeliveryNoteNo, DeliveryNoteYear, ClientName, ClientNo, DeliveryNoteCurrency, DeliveryNoteDate, " &
                "DeliveryNoteGlobalDisc, DeliveryNoteLowRate, DeliveryNoteTotalTtc, DeliveryNoteTotalVat, EmpNo) VALUES (1, @p0, @p1, 1, 1, @p2, 0, 1, 10, 0, 1)",
                n(0), n(1), CDate(n(2)))
        Next
        Dim menu = Forms.MainMenu
        Dim year = menu.nupYears.Value
        For Each y In {New Object() {2029, "Nadim"}, New Object() {2030, "Rania"}}
            menu.nupYears.Value = y(0)
            Dim dn = Forms.DeliveryNote
            dn.Show()
            Assert.Equal(y(1), dn.txtClientName.Text)
            Assert.Equal(CStr(y(0)), dn.txtDeliveryNoteYear.Text)
            dn.Close()
        Next
        menu.nupYears.Value = year
    End Sub

    ''' <summary>
    ''' Attendance > Time Report shows the first employee's punches of this month: the day, the
    ''' date, the start and end times, the hidden key, employee and hours, and the note column.
    ''' </summary>
    <Fact>
    Public Sub TimeReportShowsTheMonthsPunches()
        Dim emp = Run("SELECT MIN(EmpNo) FROM Employees").Rows(0)(0)
        If IsDBNull(emp) Then
            emp = 9701
            Run("INSERT INTO Employees (EmpNo, EmpName) VALUES (9701, N'Time Card')")
        End If
        Dim start = Date.Today.AddHours(8)
        Run("INSERT INTO EmpTime (EmpNo, StartTime, EndTime) VALUES (@p0, @p1, @p2)", emp, start, start.AddHours(9))
        Try
            Forms.MainMenu.Show()
            Forms.MainMenu.TimeReportToolStripMenuItem.PerformClick()
            Dim grd = Forms.TimeManage.grdEmpTime
            Assert.Equal(8, grd.Columns.Count)
            Assert.Contains(grd.Rows.Cast(Of DataGridViewRow)(), Function(r) CDate(r.Cells("StartTime").Value) = start)
            Assert.False(grd.Columns("EmpNo").Visible)
            Forms.TimeManage.Close()
        Finally
            Run("DELETE FROM EmpTime WHERE EmpNo = @p0 AND StartTime = @p1", emp, start)
        End Try
    End Sub

    ''' <summary>
    ''' Projects from its side button shows the last project with the priority and country it was
    ''' saved with.
    ''' </summary>
    <Fact>
    Public Sub ProjectShowsItsPriorityAndCountry()
        Run("INSERT INTO ProjectPriority (PriorityNo, PriorityName) VALUES (9801, N'Urgent 9801')")
        Run("INSERT INTO Countries (CountNo, CountName, CurrNo) VALUES (9801, N'Country 9801', 1)")
        Run("INSERT INTO tbProjects (ProjNo, ProjName, Address, TypeNo, ClassNo, SpaceM2, nbrUnits, nbrFloors, nbrBlocks, nbrBasement, nbrStore, nbrPark, " &
            "StartDate, FinishDate, DeadLineDate, PriorityNo, CountryNo) VALUES (9801, N'Tower 9801', N'Main St', 0, 0, 100, 1, 1, 1, 0, 0, 0, @p0, @p0, @p0, 9801, 9801)", Date.Today)
        Try
            Forms.MainMenu.Show()
            Forms.MainMenu.ToolStripBtnProject.PerformClick()
            Dim p = Forms.Projects
            Assert.Equal("Tower 9801", p.txtProjectName.Text)
            Assert.Equal("Urgent 9801", p.cboPriority.Text)
            Assert.Equal("Country 9801", p.cboCountry.Text)
            p.Close()
        Finally
            Run("DELETE FROM tbProjects WHERE ProjNo = 9801; DELETE FROM Countries WHERE CountNo = 9801; DELETE FROM ProjectPriority WHERE PriorityNo = 9801")
        End Try
    End Sub

End Class

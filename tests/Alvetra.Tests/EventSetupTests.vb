Imports System.Data.SqlClient
Imports System.Reflection
Imports Alvetra

''' <summary>
''' Event Setup on the fresh database of the shared fixture: an event made with New, given its rows
''' of seats on Create Tickets, listed by Reservations, which lays the seats out from those rows,
''' then deleted with them. Message boxes are answered by a timer as the user would answer them. Needs a display.
''' </summary>
<Collection("Database")>
Public Class EventSetupTests
    Implements IDisposable

    Private ReadOnly Seen As New List(Of String)
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Private ReadOnly Watch As New Windows.Forms.Timer With {.Interval = 50}
    Private ReadOnly Shown As New List(Of Form)
    Private ReadOnly Fx As SqlServerFixture

    Public Sub New(fixture As SqlServerFixture)
        Fx = fixture
        Fx.ConfigureStation(New String("0"c, 200))
        Module1.pCurrentSecurity = New String("1"c, 200)
        Module1.pCurrentUser = "1"
        AddHandler Watch.Tick, AddressOf AnswerMessageBoxes
        Watch.Start()
        AddHandler Application.ThreadException, AddressOf Thrown
    End Sub

    Private Sub Thrown(sender As Object, e As Threading.ThreadExceptionEventArgs)
        Seen.Add("Exception: " & e.Exception.ToString())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For i As Integer = 1 To 5
            Answers.Enqueue(DialogResult.Yes)
        Next
        For Each f In Shown
            If Not f.IsDisposed Then f.Close()
            If Not f.IsDisposed Then f.Dispose()
        Next
        Watch.Stop()
        Watch.Dispose()
        RemoveHandler Application.ThreadException, AddressOf Thrown
        Fx.RemoveStation()
    End Sub

    Private Shared Function Table(sql As String, ParamArray values() As Object) As DataTable
        Dim cmd As New SqlCommand(sql, Module1.objConn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Dim dt As New DataTable
        Using da As New SqlDataAdapter(cmd)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim dt = Table(sql, values)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    Private Shared Sub Exec(sql As String, ParamArray values() As Object)
        Table(sql, values)
    End Sub

    Private Function Open(Of T As Form)(f As T) As T
        Shown.Add(f)
        f.StartPosition = FormStartPosition.Manual
        f.Location = New Point(0, 0)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>A click on a label, as the user gives it.</summary>
    Private Shared Sub Click(lbl As Label)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lbl, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Every message box is recorded and answered with the next queued answer (Cancel when none is
    ''' queued). Mono runs the timer while a form is being shown too: only a box in its own modal
    ''' loop is answered.
    ''' </summary>
    Private Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.Modal AndAlso Not Loading() AndAlso f.DialogResult = DialogResult.None Then
                Dim text = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic) _
                    .Where(Function(fi) fi.FieldType Is GetType(String) AndAlso fi.Name.ToLower().Contains("text")) _
                    .Select(Function(fi) CStr(fi.GetValue(f))).FirstOrDefault()
                Seen.Add(f.Text & ": " & text)
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.Cancel)
            End If
        Next
    End Sub

    Private Shared Function Loading() As Boolean
        For Each fr In New StackTrace().GetFrames()
            Select Case fr.GetMethod().Name
                Case "RunLoop" : Return False
                Case "SetVisibleCore", "OnLoad" : Return True
            End Select
        Next
        Return False
    End Function

    <Fact>
    Public Sub EventCreatedIsListedAndItsSeatsLaidOutInReservations()
        If CInt(Scalar("SELECT COUNT(*) FROM [Type] WHERE TypeNo = 60")) = 0 Then Exec("INSERT INTO [Type] (TypeNo, TypeName) VALUES (60, N'Spring Gala')")
        If CInt(Scalar("SELECT COUNT(*) FROM Brands WHERE BrandNo = 2")) = 0 Then Exec("INSERT INTO Brands (BrandNo, BrandName) VALUES (2, N'Balcony')")
        Dim f = Open(New EventSetup)

        ' The gala in ten days at 21:00, reserved seats, 40 tickets numbered from 101.
        f.btnNew.PerformClick()
        Assert.Equal("&Cancel", f.btnClose.Text)
        f.cboEvents.SelectedValue = 60
        f.txtEventName.Text = "Opening night"
        f.txtEventDate.Value = Date.Today.AddDays(10)
        f.txtEventTime.Value = Date.Today.AddHours(21)
        f.ckBxUseNumbering.Checked = True
        f.txtStartNumber.Text = "101"
        f.txtTotalTickets.Text = "40"
        Click(f.lblCalculateNumbering)
        Assert.Equal("140", f.txtEndNumber.Text)
        f.btnNew.PerformClick()
        Assert.Equal("&New", f.btnNew.Text)
        Assert.Equal("&Close", f.btnClose.Text)

        Dim id = CInt(f.txtId.Text)
        Dim ev = Table("SELECT EventNo, EventName, EventDateTime, ReservedType, StartNumber, EndNumber, TotalTickets FROM EventsSetup WHERE EventId = @p0", id).Rows(0)
        Assert.Equal(60, CInt(ev("EventNo")))
        Assert.Equal("Opening night", CStr(ev("EventName")))
        Assert.Equal(Date.Today.AddDays(10).AddHours(21), CDate(ev("EventDateTime")))
        Assert.Equal({0, 101, 140, 40}, {CInt(ev("ReservedType")), CInt(ev("StartNumber")), CInt(ev("EndNumber")), CInt(ev("TotalTickets"))})
        Assert.Equal(id, CInt(f.grdNewEventsInfo.CurrentRow.Cells("Id").Value))
        Assert.Equal("Spring Gala", CStr(f.grdNewEventsInfo.CurrentRow.Cells("Event").Value))

        ' Two rows of the balcony, four and three seats.
        f.TabControlCreateEvents.SelectedTab = f.TabPageCreateTickets
        f.cboNewEvent.SelectedValue = id
        f.btnModify.PerformClick()
        Dim rows = CType(f.grdSeats.DataSource, DataTable)
        For Each r In {New Object() {"B", 4}, New Object() {"C", 3}}
            Dim dr = rows.NewRow()
            dr("CategNo") = 2 : dr("Row") = r(0) : dr("SeatCount") = r(1)
            rows.Rows.Add(dr)
        Next
        f.btnModify.PerformClick()
        Assert.Equal("&Modify", f.btnModify.Text)
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Seats WHERE EventId = @p0", id)))
        Assert.Equal(7, CInt(Scalar("SELECT SUM(SeatCount) FROM Seats WHERE EventId = @p0 AND CategNo = 2 AND SectorNo = 0 AND WareNo = 1", id)))

        ' Reservations lists the event and draws its seats from those rows; saved, each has its place.
        Module1.pServerConn.ConnectionString = Fx.ConnectionString()
        Dim res = Open(New Reservations)
        res.cboEvents.SelectedValue = id
        Assert.Equal(id, CInt(res.cboEvents.SelectedValue))
        Assert.Equal(2, CInt(res.cboCategory.SelectedValue))
        res.btnView.PerformClick()
        res.btnModify.PerformClick()
        Answers.Enqueue(DialogResult.Yes) ' draw the seats again?
        res.btnCreateSeats.PerformClick()
        Dim seats = res.PanelAllMap.Controls.OfType(Of Button)().Where(Function(b) b.Name <> "STAGE").Select(Function(b) b.Text).OrderBy(Function(s) s)
        Assert.Equal({"B1", "B2", "B3", "B4", "C1", "C2", "C3"}, seats)
        res.btnModify.PerformClick()
        Assert.Equal(8, CInt(Scalar("SELECT COUNT(*) FROM SeatLocation WHERE EventId = @p0 AND CategNo = 2", id))) ' the stage too

        ' Deleted, the event goes with its rows and places (the next event may get its number).
        f.TabControlCreateEvents.SelectedTab = f.TabPageCreateEvents
        Answers.Enqueue(DialogResult.Yes) ' delete this event?
        f.btnDelete.PerformClick()
        Assert.Equal(0, CInt(Scalar("SELECT (SELECT COUNT(*) FROM EventsSetup WHERE EventId = @p0) + (SELECT COUNT(*) FROM Seats WHERE EventId = @p0) + (SELECT COUNT(*) FROM SeatLocation WHERE EventId = @p0)", id)))
        Assert.DoesNotContain(f.grdNewEventsInfo.Rows.Cast(Of DataGridViewRow)(), Function(r) CInt(r.Cells("Id").Value) = id)
        Assert.Equal(2, Seen.Count)
    End Sub

End Class

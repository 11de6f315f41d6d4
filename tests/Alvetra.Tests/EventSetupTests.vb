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
        Exec("DELETE FROM Seats WHERE EventId >= 9600; DELETE FROM SeatLocation WHERE EventId >= 9600; DELETE FROM Reserved WHERE EventId >= 9600; " &
             "DELETE FROM TicketInfo WHERE EventId >= 9600; DELETE FROM EventsSetup WHERE EventId >= 9600")
        Fx.RemoveStation()
    End Sub

    ''' <summary>
    ''' Event 9600 + n of the gala in ten days, with its rows of seats (category, row, seats) and,
    ''' when placed, each seat at its place on the map; the balcony (2) and stalls (3) categories.
    ''' </summary>
    Private Shared Function NewEvent(n As Integer, placed As Boolean, ParamArray rows() As Object) As Integer
        If CInt(Scalar("SELECT COUNT(*) FROM [Type] WHERE TypeNo = 60")) = 0 Then Exec("INSERT INTO [Type] (TypeNo, TypeName) VALUES (60, N'Spring Gala')")
        If CInt(Scalar("SELECT COUNT(*) FROM Brands WHERE BrandNo = 2")) = 0 Then Exec("INSERT INTO Brands (BrandNo, BrandName) VALUES (2, N'Balcony')")
        If CInt(Scalar("SELECT COUNT(*) FROM Brands WHERE BrandNo = 3")) = 0 Then Exec("INSERT INTO Brands (BrandNo, BrandName) VALUES (3, N'Stalls')")
        Dim id = 9600 + n
        Exec("INSERT INTO EventsSetup (EventId, EventNo, EventDateTime, ReservedType) VALUES (@p0, 60, @p1, 0)", id, Date.Today.AddDays(10).AddHours(21))
        For i As Integer = 0 To rows.Length - 1 Step 3
            Exec("INSERT INTO Seats (EventId, CategNo, SectorNo, [Row], SeatCount, WareNo) VALUES (@p0, @p1, 0, @p2, @p3, 1)", id, rows(i), rows(i + 1), rows(i + 2))
            For s As Integer = 1 To If(placed, CInt(rows(i + 2)), 0)
                Exec("INSERT INTO SeatLocation (Seat, LocatX, LocatY, CategNo, EventId, WareNo, SectorNo) VALUES (@p0, @p1, @p2, @p3, @p4, 1, 0)", rows(i + 1) & s, s * 40, 150 + i * 15, rows(i), id)
            Next
        Next
        Return id
    End Function

    ''' <summary>A ticket item in stock in warehouse 1.</summary>
    Private Shared Sub Ticket(no As Integer, name As String)
        If CInt(Scalar("SELECT COUNT(*) FROM Stock WHERE ProdNumber = @p0", no)) <> 0 Then Return
        Exec("INSERT INTO Stock (ProdNumber, ProdName, Sale, SaleCurr, Vat, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount, CDiscount, ProdIsDisc, QtyMin, Production) " &
             "VALUES (@p0, @p1, 25, 1, 0, 0, 1, 0, 1, 0, 0, 0, 0, 0)", no, name)
        Exec("INSERT INTO Items (IteNo, IteQty, IteWare, IteSiz, IteCol, PriceId) VALUES (@p0, 100, 1, 1, 1, 0)", no)
    End Sub

    ''' <summary>An event of a control raised as the user gives it (OnLeave, OnKeyDown, OnCellClick...).</summary>
    Private Shared Sub Raise(ctl As Control, name As String, e As EventArgs)
        ctl.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(ctl, {e})
    End Sub

    ''' <summary>EventSetup with the event's rows of seats, in Save mode.</summary>
    Private Function SeatRows(id As Integer) As EventSetup
        Dim f = Open(New EventSetup)
        f.TabControlCreateEvents.SelectedTab = f.TabPageCreateTickets
        f.cboNewEvent.SelectedValue = id
        f.btnModify.PerformClick()
        Return f
    End Function

    ''' <summary>EventSetup on the Tickets tab with the event's line, in Save mode, its blank line given category 2.</summary>
    Private Function TicketLines(id As Integer) As EventSetup
        Dim f = Open(New EventSetup)
        f.TabControlCreateEvents.SelectedTab = f.TabPageTickets
        f.grdTickets.CurrentCell = f.grdTickets.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Id").Value) = id).Cells("Event")
        f.grdTickets.Refresh()
        Assert.Equal(CStr(id), f.txtEventNo.Text)
        f.btnModify.PerformClick()
        CType(f.grdTicketInfo.DataSource, DataTable).Rows(0)("CategNo") = 2
        f.grdTicketInfo.CurrentCell = f.grdTicketInfo.Rows(0).Cells("Ticket")
        Return f
    End Function

    Private Shared Function Seats(r As Reservations) As Dictionary(Of String, Button)
        Return r.PanelAllMap.Controls.OfType(Of Button)().Where(Function(b) b.Name <> "STAGE").ToDictionary(Function(b) b.Text)
    End Function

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

    <Fact>
    Public Sub EventNameLeftWithCapitals()
        Dim f = Open(New EventSetup)
        f.btnNew.PerformClick()
        f.txtEventName.Text = "opening   NIGHT"
        Raise(f.txtEventName, "OnLeave", EventArgs.Empty)
        Assert.Equal("Opening Night", f.txtEventName.Text)
    End Sub

    <Fact>
    Public Sub SeatRowCellClickedDropsTheCategories()
        Dim id = NewEvent(1, False, 2, "A", 4)
        Dim f = SeatRows(id)
        Dim cell = f.grdSeats.Rows(0).Cells("CategNo")
        f.grdSeats.CurrentCell = cell
        Raise(f.grdSeats, "OnCellClick", New DataGridViewCellEventArgs(cell.ColumnIndex, cell.RowIndex))
        Assert.True(CType(f.grdSeats.EditingControl, ComboBox).DroppedDown)
    End Sub

    <Fact>
    Public Sub EnterOnTheLastRowOfSeatsStartsTheNextAtItsCategory()
        Dim id = NewEvent(2, False, 2, "A", 4)
        Dim f = SeatRows(id)
        f.grdSeats.CurrentCell = f.grdSeats.Rows(0).Cells("Row")
        Raise(f.grdSeats, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.NotEqual(0, f.grdSeats.CurrentCell.RowIndex)
        Assert.Equal("CategNo", f.grdSeats.Columns(f.grdSeats.CurrentCell.ColumnIndex).Name)
    End Sub

    <Fact>
    Public Sub TicketChosenWithEnterFromTheStockList()
        Ticket(9601, "Gala Ticket") : Ticket(9602, "Balcony Ticket")
        Dim id = NewEvent(3, False, 2, "A", 4)
        Dim f = TicketLines(id)
        WhenShown(Of StockList)(Sub(s)
                                    s.grdStockList.CurrentCell = s.grdStockList.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("Code").Value) = 9602).Cells("Description")
                                    Module1.pProdNumber = "9602" : Module1.pProdName = "Balcony Ticket"
                                    s.btnOk.PerformClick()
                                End Sub)
        Raise(f.grdTicketInfo, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Balcony Ticket", f.txtTicketName.Text)
        f.btnModify.PerformClick()
        Assert.Equal(9602, CInt(Scalar("SELECT ProdNumber FROM TicketInfo WHERE EventId = @p0 AND CategNo = 2", id)))
    End Sub

    <Fact>
    Public Sub TicketTypedByItsNameGoesOnTheLine()
        Ticket(9601, "Gala Ticket")
        Dim id = NewEvent(4, False, 2, "A", 4)
        Dim f = TicketLines(id)
        f.txtTicketName.Text = "Gala Ticket"
        Raise(f.txtTicketName, "OnLeave", EventArgs.Empty)
        f.btnModify.PerformClick()
        Assert.Equal(9601, CInt(Scalar("SELECT ProdNumber FROM TicketInfo WHERE EventId = @p0 AND CategNo = 2", id)))
        Assert.Empty(Seen)
    End Sub

    <Fact>
    Public Sub RefreshReadsTheStatusesInTheBackground()
        Dim id = NewEvent(5, True, 2, "A", 3)
        Module1.pServerConn.ConnectionString = Fx.ConnectionString()
        Dim r = Open(New Reservations)
        r.cboEvents.SelectedValue = id
        r.btnView.PerformClick()
        ' Another station reserves A2; A1 is confirmed for another event.
        Exec("INSERT INTO Reserved (Seat, Status, CategNo, EventId, WareNo, SectorNo) VALUES ('A2', 2, 2, @p0, 1, 0), ('A1', 1, 2, @p1, 1, 0)", id, id + 1)
        r.btnRefresh.PerformClick()
        Assert.True(r.ProgressBar1.Visible)
        Dim until = Date.Now.AddSeconds(20)
        While r.ProgressBar1.Visible AndAlso Date.Now < until
            Application.DoEvents()
        End While
        Assert.Equal(Color.Blue, Seats(r)("A2").BackColor)
        Assert.Equal("1 Reserved", r.lblReserverdAll.Text)
        Assert.Equal("0 Confirmed", r.lblConfirmedAll.Text)
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' Full Map of the maximized map in the main window, as the side button opens it: under Mono the
    ''' form sized itself to its panels against the maximized size, without end.
    ''' </summary>
    <Fact>
    Public Sub FullMapOpensAndTheSeatsAreReservedAfter()
        Dim id = NewEvent(6, True, 2, "A", 3)
        Module1.pServerConn.ConnectionString = Fx.ConnectionString()
        Dim c = New String("0"c, 200).ToCharArray()
        c(52) = "1"c
        Fx.ConfigureStation(New String(c))
        Dim menu = Alvetra.My.MyProject.Forms.MainMenu
        menu.Show()
        menu.ToolStripBtnReservations.PerformClick()
        Dim r = Alvetra.My.MyProject.Forms.Reservations
        Shown.Add(r)
        r.cboEvents.SelectedValue = id
        r.btnView.PerformClick()
        Application.DoEvents()
        ' The map opened and shown again before the events are let in: a form that sizes itself
        ' without end has begun to by then (and a test that let it go on would not end).
        Dim resized = 0
        AddHandler r.SizeChanged, Sub() resized += 1
        r.btnFullMap.PerformClick()
        Dim opened = r.PanelMapImage.Visible And resized < 3
        r.btnFullMap.PerformClick()
        Application.DoEvents()
        Assert.True(opened)
        Seats(r)("A1").PerformClick()
        r.btnReserve.PerformClick()
        Assert.Equal(2, CInt(Scalar("SELECT Status FROM Reserved WHERE Seat = 'A1' AND EventId = @p0 AND CategNo = 2", id)))
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' The seats saved in place at zoom 125% under a locale that writes a decimal comma: a place the
    ''' zoom puts between two pixels (Y 150 drawn at 188, which is 150.4 unzoomed) is saved as the others.
    ''' </summary>
    <Fact>
    Public Sub SeatPlacesSavedAtAZoomUnderADecimalComma()
        Dim id = NewEvent(13, True, 2, "D", 2)
        Module1.pServerConn.ConnectionString = Fx.ConnectionString()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Try
            Dim r = Open(New Reservations)
            r.cboEvents.SelectedValue = id
            r.btnView.PerformClick()
            r.cboZoomInOut.SelectedValue = 25
            r.btnModify.PerformClick()
            r.btnModify.PerformClick()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Empty(Seen)
        Dim places = Table("SELECT Seat, LocatX, LocatY FROM SeatLocation WHERE EventId = @p0 AND Seat LIKE 'D%' ORDER BY Seat", id).Rows.Cast(Of DataRow)()
        Assert.Equal({"D1 40 150", "D2 80 150"}, places.Select(Function(dr) dr(0) & " " & CInt(dr(1)) & " " & CInt(dr(2))))
    End Sub

#Region "Seats cancelled with their invoice"

    ''' <summary>
    ''' A confirmed (sold) seat and a reserved one cancelled together, the seats invoiced
    ''' (configuration 54): the sale takes back the sold seat alone (the reserved one got -1 too), its
    ''' line named category-sector-seat with the sector empty (the whole name was lost).
    ''' </summary>
    <Fact>
    Public Sub CancelledSeatsGiveBackOnlyTheSoldTicket()
        Ticket(9603, "Balcony Seat")
        Dim id = NewEvent(9, True, 2, "A", 3)
        Exec("INSERT INTO TicketInfo (EventId, CategNo, SectorNo, ProdNumber, TextInfo) VALUES (@p0, 2, 0, 9603, N'Gala'); " &
             "INSERT INTO Reserved (Seat, Status, CategNo, EventId, WareNo, SectorNo) VALUES ('A1', 1, 2, @p0, 1, 0), ('A2', 2, 2, @p0, 1, 0)", id)
        Dim c = New String("0"c, 200).ToCharArray()
        c(54) = "1"c
        Fx.ConfigureStation(New String(c))
        Module1.pServerConn.ConnectionString = Fx.ConnectionString()
        Alvetra.My.MyProject.Forms.MainMenu.Show()
        Dim r = Open(New Reservations)
        r.cboEvents.SelectedValue = id
        r.btnView.PerformClick()
        Seats(r)("A1").PerformClick() ' confirmed: to cancel
        Seats(r)("A2").PerformClick() : Seats(r)("A2").PerformClick() ' reserved: to confirm, to cancel
        r.btnCancel.PerformClick()
        Shown.Add(Alvetra.My.MyProject.Forms.Sale)
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Reserved WHERE EventId = @p0 AND Status <> 0", id)))
        Assert.Equal({"-1.00 Balcony--A1 Gala"}, Table("SELECT Quantity, Treatment FROM BillDetailsTemp WHERE StationId = @p0", Module1.PcName & "Sale").Rows.Cast(Of DataRow)().Select(Function(dr) CDec(dr(0)) & " " & dr(1).ToString()))
        Assert.Empty(Seen)
    End Sub

    ''' <summary>
    ''' A seat of a category without sectors confirmed and its invoice saved (configuration 54), with a
    ''' text on the event's ticket, which the sale line carries after the seat: Unsold Seats marks only
    ''' the seat confirmed without one (the empty sector found none and the seat was read with its text).
    ''' </summary>
    <Fact>
    Public Sub InvoicedSeatWithTicketTextIsNotShownUnsold()
        Ticket(9603, "Balcony Seat")
        Dim id = NewEvent(12, True, 2, "B", 2)
        Exec("INSERT INTO TicketInfo (EventId, CategNo, SectorNo, ProdNumber, TextInfo) VALUES (@p0, 2, 0, 9603, N'Gala'); " &
             "INSERT INTO Reserved (Seat, Status, CategNo, EventId, WareNo, SectorNo) VALUES ('B2', 1, 2, @p0, 1, 0)", id)
        Dim c = New String("0"c, 200).ToCharArray()
        c(54) = "1"c
        Fx.ConfigureStation(New String(c))
        Module1.pServerConn.ConnectionString = Fx.ConnectionString()
        Alvetra.My.MyProject.Forms.MainMenu.Show()
        Dim r = Open(New Reservations)
        r.cboEvents.SelectedValue = id
        r.btnView.PerformClick()
        Seats(r)("B1").PerformClick() : Seats(r)("B1").PerformClick()
        r.btnConfirm.PerformClick()
        Dim s = Alvetra.My.MyProject.Forms.Sale
        Shown.Add(s)
        s.btnNew.PerformClick()
        Assert.Equal("&New", s.btnNew.Text)
        r.Show()
        r.btnUnsoldSeats.PerformClick()
        Assert.Equal({False, True}, {Seats(r)("B1").BackColor = Color.Cyan, Seats(r)("B2").BackColor = Color.Cyan})
        Assert.Empty(Seen)
    End Sub

#End Region

    ''' <summary>
    ''' Two rows of seats typed with real keys, each category chosen in the drop-down list (Mono's
    ''' combo cell hands the name chosen to the number column, which refused it; the grid's own new
    ''' row lost the second row) and shown by its name.
    ''' </summary>
    <Fact>
    Public Sub SeatRowOfACategoryChosenFromTheListSaved()
        Dim id = NewEvent(7, False)
        Dim f = SeatRows(id)
        For Each r In {New String() {"S", "B"}, New String() {"B", "C"}}
            Dim i = f.grdSeats.RowCount - 1
            TypeInto(f.grdSeats.Rows(i).Cells("CategNo"), r(0) & " {Return}")
            TypeInto(f.grdSeats.Rows(i).Cells("Row"), r(1) & " {Tab} 6 {Return}")
        Next
        Assert.Equal("Stalls", f.grdSeats.Rows(0).Cells("CategNo").FormattedValue)
        f.btnModify.PerformClick()
        Dim rows = Table("SELECT CategNo, [Row], SeatCount FROM Seats WHERE EventId = @p0 ORDER BY Id", id).Rows.Cast(Of DataRow)()
        Assert.Equal({"3|B|6", "2|C|6"}, rows.Select(Function(dr) String.Join("|", dr.ItemArray)))
    End Sub

    ''' <summary>Rows typed with keys only, each with Return: each takes a line of its own.</summary>
    <Fact>
    Public Sub RowsTypedWithReturnEachTakeALine()
        Dim id = NewEvent(8, False)
        Dim f = SeatRows(id)
        TypeInto(f.grdSeats.Rows(0).Cells("Row"), "A {Return} B {Return} C {Return}")
        Assert.Equal({"A", "B", "C", ""}, f.grdSeats.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Row").Value & ""))
    End Sub

End Class

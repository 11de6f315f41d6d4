Imports System.Data.SqlClient

''' <summary>
''' The events of the box office. Each EventsSetup row is an event name (a Type, as Reservations
''' and the client report read it) on a date and time, with its seating (ReservedType 0 reserved
''' seats, 1 general admission, 2 both), its ticket numbering, its total of tickets and an image.
''' Create Tickets holds the rows of seats of an event (Seats, from which Reservations draws the
''' seat map), Tickets the ticket item sold for each category and sector of an event (TicketInfo,
''' which Reservations turns into sale lines). New and Delete work on the events, Modify on the
''' tab shown; while one is in Save mode the other tabs wait.
''' </summary>
Partial Public Class EventSetup
    Inherits System.Windows.Forms.Form

    Private DTEventsInfo As New DataTable
    Private intEditTab As Integer = 0
    Private blnFillingLists As Boolean = False

#Region " Form "

    Private Sub EventSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        FillCboEvents()
        FillGrdNewEventsInfo()
        FindEvent(0)
        EnableControls(False)
        SetButtons()
    End Sub

    Private Sub TabControlCreateEvents_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlCreateEvents.SelectedIndexChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If TabControlCreateEvents.SelectedIndex <> intEditTab Then TabControlCreateEvents.SelectedIndex = intEditTab
            Exit Sub
        End If
        If TabControlCreateEvents.SelectedTab Is TabPageTickets Then FillGrdTickets()
        If TabControlCreateEvents.SelectedTab Is TabPageCreateTickets Then FillCboNewEvent()
        SetButtons()
    End Sub

    Private Sub SetButtons()
        Dim tab As TabPage = TabControlCreateEvents.SelectedTab
        btnNew.Enabled = (tab Is TabPageCreateEvents)
        btnDelete.Enabled = (tab Is TabPageCreateEvents And txtId.Text <> "")
        btnModify.Enabled = (tab Is TabPageCreateEvents And txtId.Text <> "") Or _
                            (tab Is TabPageCreateTickets And SelectedNo(cboNewEvent) <> 0) Or _
                            (tab Is TabPageTickets And txtEventNo.Text <> "")
    End Sub

    Private Function SelectedNo(ByVal cbo As ComboBox) As Integer
        If cbo.SelectedValue Is Nothing OrElse TypeOf cbo.SelectedValue Is DataRowView OrElse IsDBNull(cbo.SelectedValue) Then Return 0
        Return CInt(cbo.SelectedValue)
    End Function

    ''' <summary>
    ''' A list read for a grid or a combo; an error is shown and leaves it empty.
    ''' </summary>
    Private Function FillDT(ByVal strSql As String) As DataTable
        Dim DT As New DataTable
        Dim DA As New SqlDataAdapter(strSql, objConn)
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        Return DT
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Close" Then
            Me.Close()
            Exit Sub
        End If
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    Private Sub StartEdit()
        intEditTab = TabControlCreateEvents.SelectedIndex
        btnDelete.Enabled = False
        btnClose.Text = "&Cancel"
    End Sub

    Private Sub EndEdit()
        btnNew.Enabled = True
        btnClose.Text = "&Close"
        If TabControlCreateEvents.SelectedTab Is TabPageCreateTickets Then
            EditGrid(grdSeats, False)
            cboNewEvent.Enabled = True
            FillGrdSeats()
        ElseIf TabControlCreateEvents.SelectedTab Is TabPageTickets Then
            EditGrid(grdTicketInfo, False)
            txtTicketName.ReadOnly = True
            grdTickets.Enabled = True
            FillGrdTicketInfo()
        Else
            ' The grid may repaint (and follow its old current row) as soon as it is enabled again.
            Dim intEventId As Integer = Val(txtId.Text)
            FillGrdNewEventsInfo()
            FindEvent(intEventId)
            EnableControls(False)
        End If
        SetButtons()
    End Sub

    Private Sub EditGrid(ByVal grd As DataGridView, ByVal blnEdit As Boolean)
        grd.ReadOnly = Not blnEdit
        grd.AllowUserToDeleteRows = blnEdit
        ' Rows are typed on a blank line of the form's own, not on the grid's new row: on a bound
        ' grid Mono adds two rows for it and loses what is chosen on the second.
        If blnEdit Then AddGrdDataRowNew(grd)
    End Sub

    ''' <summary>
    ''' A blank line at the end of the grid's table, where the next row is typed.
    ''' </summary>
    Private Sub AddGrdDataRowNew(ByVal grd As DataGridView)
        With CType(grd.DataSource, DataTable)
            .Rows.Add(.NewRow)
        End With
    End Sub

    ''' <summary>
    ''' The last line filled, the next is typed on a new blank line, where a typed cell left with
    ''' Return goes on; a combo cell is left as it is, since Mono moves from it neither on Return
    ''' nor on Tab.
    ''' </summary>
    Private Sub grdSeats_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSeats.CellValueChanged, grdTicketInfo.CellValueChanged
        Dim grd As DataGridView = sender
        If btnModify.Text = "&Save" And e.RowIndex = grd.RowCount - 1 Then
            AddGrdDataRowNew(grd)
            If Not TypeOf grd.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then GoToNewLineAfterCommit(grd.Rows(e.RowIndex).Cells(e.ColumnIndex), grd.Columns(e.ColumnIndex).Name)
        End If
    End Sub

    ''' <summary>
    ''' Mono's combo cell shows the number it holds ("2"), not its name in the list ("Balcony"):
    ''' the name is looked up here.
    ''' </summary>
    Private Sub grdSeats_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles grdSeats.CellFormatting, grdTicketInfo.CellFormatting
        Dim cboColumn As DataGridViewComboBoxColumn = TryCast(CType(sender, DataGridView).Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
        If cboColumn Is Nothing OrElse Not IsNumeric(e.Value) Then Exit Sub
        For Each dr As DataRow In CType(cboColumn.DataSource, DataTable).Select(cboColumn.ValueMember & " = " & CInt(e.Value))
            e.Value = dr(cboColumn.DisplayMember) : e.FormattingApplied = True
        Next
    End Sub

#End Region

#Region " Events "

    Private Sub FillCboEvents()
        cboEvents.DataSource = FillDT("SELECT TypeNo, TypeName FROM [Type] ORDER BY TypeName ")
        cboEvents.DisplayMember = "TypeName"
        cboEvents.ValueMember = "TypeNo"
    End Sub

    Private Sub FillGrdNewEventsInfo()
        DTEventsInfo = FillDT("SELECT a.EventId AS Id, COALESCE(b.TypeName,'') AS Event, COALESCE(a.EventName,'') AS Name, a.EventDateTime AS 'Date', " & _
                              "(CASE COALESCE(a.ReservedType,0) WHEN 1 THEN 'General Admission' WHEN 2 THEN 'Both' ELSE 'Reserved' END) AS Seats, " & _
                              "COALESCE(a.StartNumber,0) AS 'Start No', COALESCE(a.EndNumber,0) AS 'End No', COALESCE(a.TotalTickets,0) AS 'Total Tickets', " & _
                              "COALESCE(a.ImagePath,'') AS Image, a.EventNo, COALESCE(a.ReservedType,0) AS ReservedType, COALESCE(a.UseNumbering,0) AS UseNumbering " & _
                              "FROM EventsSetup a LEFT OUTER JOIN [Type] b ON a.EventNo = b.TypeNo " & _
                              "ORDER BY a.EventDateTime DESC, a.EventId DESC")
        With grdNewEventsInfo
            .DataSource = DTEventsInfo
            .Columns("EventNo").Visible = False
            .Columns("ReservedType").Visible = False
            .Columns("UseNumbering").Visible = False
            .Columns("Id").Width = 50
            .Columns("Date").DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
            .Columns("Date").Width = 110
            .Columns("Seats").Width = 120
            .Columns("Image").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        lblTotEvents.Text = DTEventsInfo.Rows.Count & " Events"
    End Sub

    ''' <summary>
    ''' Selects the event's row (the first row when it is not listed) and shows it.
    ''' </summary>
    Private Sub FindEvent(ByVal intEventId As Integer)
        For Each row As DataGridViewRow In grdNewEventsInfo.Rows
            If row.Cells("Id").Value = intEventId Then
                grdNewEventsInfo.CurrentCell = row.Cells("Event")
                Exit For
            End If
        Next
        ShowPosition()
    End Sub

    Private Sub ShowPosition()
        If grdNewEventsInfo.CurrentRow Is Nothing Then
            txtId.Text = "" : txtEventName.Text = "" : txtImagePath.Text = ""
            cboEvents.SelectedIndex = -1
            cboEventLayout.DataSource = Nothing
            cboEventLayout.Enabled = False
            btnCreateLayout.Enabled = False
            Exit Sub
        End If
        With grdNewEventsInfo.CurrentRow
            txtId.Text = .Cells("Id").Value
            If IsDBNull(.Cells("EventNo").Value) Then cboEvents.SelectedIndex = -1 Else cboEvents.SelectedValue = .Cells("EventNo").Value
            txtEventName.Text = .Cells("Name").Value
            If Not IsDBNull(.Cells("Date").Value) Then
                txtEventDate.Value = CDate(.Cells("Date").Value)
                txtEventTime.Value = CDate(.Cells("Date").Value)
            End If
            Select Case CInt(.Cells("ReservedType").Value)
                Case 1 : RbtnGA.Checked = True
                Case 2 : RbtnBoth.Checked = True
                Case Else : RbtnReserved.Checked = True
            End Select
            ckBxUseNumbering.Checked = CBool(.Cells("UseNumbering").Value)
            txtStartNumber.Text = .Cells("Start No").Value
            txtEndNumber.Text = .Cells("End No").Value
            txtTotalTickets.Text = .Cells("Total Tickets").Value
            txtImagePath.Text = .Cells("Image").Value
        End With
        ChekForExistLayout(CInt(txtId.Text))
    End Sub

    Private Sub grdNewEventsInfo_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdNewEventsInfo.RowPrePaint
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then Exit Sub
        If grdNewEventsInfo.CurrentRow Is Nothing Then Exit Sub
        ' Painting follows the selection: the event is read again only when the current row changed.
        If CStr(grdNewEventsInfo.CurrentRow.Cells("Id").Value) <> txtId.Text Then
            ShowPosition()
            SetButtons()
        End If
    End Sub

    ''' <summary>
    ''' The Series grid and the grid beside the rows of seats: nothing in the form fills them, so
    ''' there is no selection of theirs to follow, as the form's other grids follow theirs.
    ''' </summary>
    Private Sub grdEvents_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdEvents.RowPrePaint, grdNewTickets.RowPrePaint

    End Sub

    Private Sub EnableControls(ByVal blnEdit As Boolean)
        cboEvents.Enabled = blnEdit
        txtEventName.ReadOnly = Not blnEdit
        txtEventDate.Enabled = blnEdit
        txtEventTime.Enabled = blnEdit
        GroupBoxReserved.Enabled = blnEdit
        GroupBoxTicket.Enabled = blnEdit
        lblSaveImage.Enabled = blnEdit
        grdNewEventsInfo.Enabled = Not blnEdit
        If blnEdit Then
            cboEventLayout.Enabled = False
            btnCreateLayout.Enabled = False
        End If
    End Sub

    Private Function EventDateTime() As Date
        Return txtEventDate.Value.Date.AddHours(txtEventTime.Value.Hour).AddMinutes(txtEventTime.Value.Minute)
    End Function

    Private Function ValidateEvent() As Boolean
        If SelectedNo(cboEvents) = 0 Then
            MsgBox("Select The Event Name", MsgBoxStyle.Information, "Attention")
            cboEvents.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub AddEventParameters(ByVal cmd As SqlCommand)
        With cmd.Parameters
            .AddWithValue("@EventNo", SelectedNo(cboEvents))
            .AddWithValue("@EventName", txtEventName.Text)
            .AddWithValue("@EventDateTime", EventDateTime())
            .AddWithValue("@ReservedType", IIf(RbtnGA.Checked, 1, IIf(RbtnBoth.Checked, 2, 0)))
            .AddWithValue("@UseNumbering", ckBxUseNumbering.Checked)
            .AddWithValue("@StartNumber", CInt(Val(txtStartNumber.Text)))
            .AddWithValue("@EndNumber", CInt(Val(txtEndNumber.Text)))
            .AddWithValue("@TotalTickets", CInt(Val(txtTotalTickets.Text)))
            .AddWithValue("@ImagePath", txtImagePath.Text)
        End With
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then Exit Sub
        If btnNew.Text = "&New" Then
            StartEdit()
            txtId.Text = ""
            cboEvents.SelectedIndex = -1
            txtEventName.Text = ""
            txtEventDate.Value = Today
            txtEventTime.Value = Today.AddHours(20)
            RbtnReserved.Checked = True
            ckBxUseNumbering.Checked = False
            txtStartNumber.Text = "0" : txtEndNumber.Text = "0" : txtTotalTickets.Text = "0"
            txtImagePath.Text = ""
            btnNew.Text = "&Save" : btnNew.Image = My.Resources.Save
            btnModify.Enabled = False
            EnableControls(True)
            cboEvents.Focus()
            Exit Sub
        End If
        If ValidateEvent() = False Then Exit Sub
        Dim cmd As New SqlCommand("DECLARE @EventId int; SELECT @EventId = COALESCE(MAX(EventId),0) + 1 FROM EventsSetup; " & _
                                  "INSERT INTO EventsSetup (EventId, EventNo, EventName, EventDateTime, ReservedType, UseNumbering, StartNumber, EndNumber, TotalTickets, ImagePath) " & _
                                  "VALUES (@EventId, @EventNo, @EventName, @EventDateTime, @ReservedType, @UseNumbering, @StartNumber, @EndNumber, @TotalTickets, @ImagePath); " & _
                                  "SELECT @EventId ", objConn)
        AddEventParameters(cmd)
        objConn.Open()
        Try
            txtId.Text = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
            objConn.Close()
            Exit Sub
        End Try
        objConn.Close()
        InsertLog(Me.Name, "New Event: " & txtId.Text & " " & cboEvents.Text & " " & EventDateTime().ToString("dd/MM/yyyy HH:mm"), False)
        btnNew.Text = "&New" : btnNew.Image = My.Resources.NewFile
        EndEdit()
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If CheckConnection() = False Then Exit Sub
        If btnModify.Text = "&Modify" Then
            StartEdit()
            btnModify.Text = "&Save" : btnModify.Image = My.Resources.Save
            btnNew.Enabled = False
            If TabControlCreateEvents.SelectedTab Is TabPageCreateTickets Then
                cboNewEvent.Enabled = False
                EditGrid(grdSeats, True)
            ElseIf TabControlCreateEvents.SelectedTab Is TabPageTickets Then
                grdTickets.Enabled = False
                EditGrid(grdTicketInfo, True)
                ' The ticket is chosen from the stock list by a click on it, or typed by its name in
                ' the ticket box above the lines, not in the lines.
                grdTicketInfo.Columns("Ticket No").ReadOnly = True
                grdTicketInfo.Columns("Ticket").ReadOnly = True
                txtTicketName.ReadOnly = False
            Else
                EnableControls(True)
            End If
            Exit Sub
        End If

        If TabControlCreateEvents.SelectedTab Is TabPageCreateTickets Then
            If SaveSeats() = False Then Exit Sub
        ElseIf TabControlCreateEvents.SelectedTab Is TabPageTickets Then
            If SaveTicketInfo() = False Then Exit Sub
        Else
            If ValidateEvent() = False Then Exit Sub
            Dim cmd As New SqlCommand("UPDATE EventsSetup SET EventNo = @EventNo, EventName = @EventName, EventDateTime = @EventDateTime, ReservedType = @ReservedType, " & _
                                      "UseNumbering = @UseNumbering, StartNumber = @StartNumber, EndNumber = @EndNumber, TotalTickets = @TotalTickets, ImagePath = @ImagePath " & _
                                      "WHERE EventId = @EventId ", objConn)
            AddEventParameters(cmd)
            cmd.Parameters.AddWithValue("@EventId", CInt(txtId.Text))
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
            InsertLog(Me.Name, "Modify Event: " & txtId.Text & " " & cboEvents.Text & " " & EventDateTime().ToString("dd/MM/yyyy HH:mm"), False)
        End If
        btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
        EndEdit()
    End Sub

    ''' <summary>
    ''' The event goes with its seat map (rows, seat places and pictures), its tickets and its
    ''' bookings, so that a later event given the same number starts empty.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If txtId.Text = "" Then Exit Sub
        If CheckConnection() = False Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Event?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim cmd As New SqlCommand("DELETE FROM Seats WHERE EventId = @EventId; DELETE FROM SeatLocation WHERE EventId = @EventId; " & _
                                  "DELETE FROM PicLocation WHERE EventId = @EventId; DELETE FROM TicketInfo WHERE EventId = @EventId; " & _
                                  "DELETE FROM Reserved WHERE EventId = @EventId; DELETE FROM EventsSetup WHERE EventId = @EventId; ", objConn)
        cmd.Parameters.AddWithValue("@EventId", CInt(txtId.Text))
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        InsertLog(Me.Name, "Delete Event: " & txtId.Text & " " & cboEvents.Text & " " & EventDateTime().ToString("dd/MM/yyyy HH:mm"), False)
        FillGrdNewEventsInfo()
        FindEvent(0)
        SetButtons()
    End Sub

    Private Sub ckBxUseNumbering_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxUseNumbering.CheckedChanged
        txtStartNumber.Enabled = ckBxUseNumbering.Checked
        txtEndNumber.Enabled = ckBxUseNumbering.Checked
        lblCalculateNumbering.Enabled = ckBxUseNumbering.Checked
    End Sub

    ''' <summary>
    ''' The last number from the first and the total: 100 tickets from 1 end at 100.
    ''' </summary>
    Private Sub lblCalculateNumbering_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCalculateNumbering.Click
        If Val(txtTotalTickets.Text) <= 0 Then Exit Sub
        txtEndNumber.Text = CInt(Val(txtStartNumber.Text)) + CInt(Val(txtTotalTickets.Text)) - 1
    End Sub

    ''' <summary>
    ''' The total from the numbering when the tickets are numbered, else the seats of the event's rows.
    ''' </summary>
    Private Sub lblCalculateTotalTickets_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblCalculateTotalTickets.Click
        If ckBxUseNumbering.Checked Then
            txtTotalTickets.Text = CInt(Val(txtEndNumber.Text)) - CInt(Val(txtStartNumber.Text)) + 1
            Exit Sub
        End If
        Dim cmd As New SqlCommand("SELECT COALESCE(SUM(SeatCount),0) FROM Seats WHERE EventId = @EventId ", objConn)
        cmd.Parameters.AddWithValue("@EventId", CInt(Val(txtId.Text)))
        objConn.Open()
        Try
            txtTotalTickets.Text = CInt(cmd.ExecuteScalar)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
    End Sub

    Private Sub txtEventName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEventName.Leave
        ' Only in edit mode, so browsing never rewrites the shown name.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then txtEventName.Text = ChangeTextToUpperLowerCase(txtEventName.Text)
    End Sub

    Private Sub txtNumber_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStartNumber.Leave, txtEndNumber.Leave, txtTotalTickets.Leave
        Dim txt As TextBox = CType(sender, TextBox)
        Try
            txt.Text = CInt(txt.Text)
        Catch ex As Exception
            txt.Text = 0
        End Try
    End Sub

    Private Sub lblSaveImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSaveImage.Click
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then txtImagePath.Text = OpenFileDialog1.FileName
    End Sub

#End Region

#Region " Create Tickets: the rows of seats "

    Private Sub FillCboNewEvent()
        blnFillingLists = True
        cboNewEvent.DisplayMember = "Event"
        cboNewEvent.ValueMember = "EventId"
        cboNewEvent.DataSource = FillDT("SELECT a.EventId, COALESCE(b.TypeName,'') + '    ' + CONVERT(char,(a.EventDateTime)) AS 'Event' " & _
                                        "FROM EventsSetup a LEFT OUTER JOIN [Type] b ON a.EventNo = b.TypeNo " & _
                                        "ORDER BY a.EventDateTime DESC, a.EventId DESC")
        blnFillingLists = False
        FillGrdSeats()
    End Sub

    Private Sub cboNewEvent_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNewEvent.SelectedValueChanged
        If blnFillingLists Or cboNewEvent.DisplayMember = "" Then Exit Sub
        FillGrdSeats()
        SetButtons()
    End Sub

    ''' <summary>
    ''' The rows of seats of the chosen event, each with its category, sector, row name and number
    ''' of seats; DASeats writes the rows added, changed and deleted back to Seats.
    ''' </summary>
    Private Sub FillGrdSeats()
        DASeats = New SqlDataAdapter
        With DASeats
            .SelectCommand = New SqlCommand("SELECT Id, EventId, CategNo, COALESCE(SectorNo,0) AS SectorNo, [Row], SeatCount, WareNo FROM Seats WHERE EventId = @EventId ORDER BY Id ", objConn)
            .SelectCommand.Parameters.AddWithValue("@EventId", SelectedNo(cboNewEvent))
            .InsertCommand = New SqlCommand("INSERT INTO Seats (EventId, CategNo, SectorNo, [Row], SeatCount, WareNo) VALUES (@EventId, @CategNo, @SectorNo, @Row, @SeatCount, @WareNo) ", objConn)
            .UpdateCommand = New SqlCommand("UPDATE Seats SET CategNo = @CategNo, SectorNo = @SectorNo, [Row] = @Row, SeatCount = @SeatCount, WareNo = @WareNo WHERE Id = @Id ", objConn)
            .DeleteCommand = New SqlCommand("DELETE FROM Seats WHERE Id = @Id ", objConn)
            For Each cmd As SqlCommand In New SqlCommand() {.InsertCommand, .UpdateCommand}
                cmd.Parameters.Add("@EventId", SqlDbType.Int, 0, "EventId")
                cmd.Parameters.Add("@CategNo", SqlDbType.Int, 0, "CategNo")
                cmd.Parameters.Add("@SectorNo", SqlDbType.Int, 0, "SectorNo")
                cmd.Parameters.Add("@Row", SqlDbType.NVarChar, 100, "Row")
                cmd.Parameters.Add("@SeatCount", SqlDbType.Int, 0, "SeatCount")
                cmd.Parameters.Add("@WareNo", SqlDbType.Int, 0, "WareNo")
            Next
            .UpdateCommand.Parameters.Add("@Id", SqlDbType.Int, 0, "Id")
            .DeleteCommand.Parameters.Add("@Id", SqlDbType.Int, 0, "Id")
        End With
        DTSeats = New DataTable
        Try
            DASeats.Fill(DTSeats)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        DTSeats.Columns("EventId").DefaultValue = SelectedNo(cboNewEvent)
        DTSeats.Columns("SectorNo").DefaultValue = 0
        DTSeats.Columns("WareNo").DefaultValue = CInt(Val(pDTConfig.Rows(0)("WareNo") & ""))
        With grdSeats
            .DataSource = Nothing
            .Columns.Clear()
            .DataSource = DTSeats
            .Columns("Id").Visible = False
            .Columns("EventId").Visible = False
            .Columns("WareNo").Visible = False
            .Columns("SeatCount").HeaderText = "Seats"
        End With
        ' The categories (Brands) and sectors (Form; 0 is a category without sectors), as
        ' Reservations lists them.
        AddComboBoxColumns(grdSeats, 2, "CategNo", "Category", FillDT("SELECT BrandNo, BrandName FROM Brands ORDER BY BrandNo "), "BrandNo", "BrandName", 150)
        AddComboBoxColumns(grdSeats, 3, "SectorNo", "Sector", FillDT("SELECT 0 AS FormNo, '' AS FormName UNION ALL SELECT FormNo, FormName FROM Form ORDER BY FormNo "), "FormNo", "FormName", 150)
    End Sub

    Private Function SaveSeats() As Boolean
        grdSeats.EndEdit()
        CType(Me.BindingContext(DTSeats), CurrencyManager).EndCurrentEdit()
        ' The blank line where the next row is typed is left out of the save.
        For Each dr As DataRow In DTSeats.Select("[Row] IS NULL AND SeatCount IS NULL")
            dr.AcceptChanges()
        Next
        Try
            DASeats.Update(DTSeats)
        Catch ex As SqlException
            MsgBox(ex.Message)
            Return False
        End Try
        InsertLog(Me.Name, "Seats of Event: " & cboNewEvent.Text, False)
        Return True
    End Function

    ''' <summary>
    ''' Mono's combo cell hands its display text ("Balcony") to the number column, which refuses
    ''' it: the value chosen goes into the row instead and the edit ends (the ticket lines too).
    ''' </summary>
    Private Sub grdSeats_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdSeats.DataError, grdTicketInfo.DataError
        Dim grd As DataGridView = sender
        If (e.Context And DataGridViewDataErrorContexts.Commit) <> 0 AndAlso TypeOf grd.EditingControl Is ComboBox Then
            Dim objValue As Object = CType(grd.EditingControl, ComboBox).SelectedValue
            grd.CancelEdit()
            If objValue IsNot Nothing Then grd.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = objValue
        End If
    End Sub

    ''' <summary>
    ''' Mono's combo cell opens its list at the last name chosen in the column, not at the row's
    ''' own, and leaving it put that name in the row: the list starts at the row's name. A name
    ''' clicked in the list is committed at once, so that the next click moves the cell.
    ''' </summary>
    Private Sub grdSeats_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdSeats.EditingControlShowing, grdTicketInfo.EditingControlShowing
        If Not TypeOf e.Control Is ComboBox Then Exit Sub
        Dim cbo As ComboBox = e.Control
        cbo.SelectedIndex = cbo.FindStringExact(CType(sender, DataGridView).CurrentCell.FormattedValue)
        RemoveHandler cbo.SelectionChangeCommitted, AddressOf cboGrid_SelectionChangeCommitted
        AddHandler cbo.SelectionChangeCommitted, AddressOf cboGrid_SelectionChangeCommitted
    End Sub

    Private Sub cboGrid_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, DataGridViewComboBoxEditingControl).EditingControlDataGridView.EndEdit()
    End Sub

    ''' <summary>
    ''' While the rows are modified a click edits the cell at once; the category and sector lists
    ''' drop down.
    ''' </summary>
    Private Sub grdSeats_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSeats.CellClick
        If btnModify.Text <> "&Save" Or e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        grdSeats.BeginEdit(True)
        If TypeOf grdSeats.EditingControl Is ComboBox Then CType(grdSeats.EditingControl, ComboBox).DroppedDown = True
    End Sub

    ''' <summary>
    ''' Enter or Down on the last row, once it has its row name, goes on to the blank line at its
    ''' category, where the next row starts (the grid itself moves down from the category).
    ''' </summary>
    Private Sub grdSeats_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSeats.KeyDown
        If btnModify.Text <> "&Save" Or grdSeats.CurrentRow Is Nothing Then Exit Sub
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            With grdSeats
                If .CurrentRow.Index = .RowCount - 2 AndAlso .CurrentRow.Cells("Row").Value & "" <> "" Then
                    .CurrentCell = .CurrentRow.Cells("CategNo")
                End If
            End With
        End If
    End Sub

#End Region

#Region " Tickets: the ticket of each category and sector "

    Private Sub FillGrdTickets()
        With grdTickets
            .DataSource = FillDT("SELECT a.EventId AS Id, COALESCE(b.TypeName,'') + '    ' + CONVERT(char,(a.EventDateTime)) AS 'Event' " & _
                                 "FROM EventsSetup a LEFT OUTER JOIN [Type] b ON a.EventNo = b.TypeNo " & _
                                 "ORDER BY a.EventDateTime DESC, a.EventId DESC")
            .Columns("Id").Visible = False
            .Columns("Event").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        txtEventNo.Text = ""
        If grdTickets.CurrentRow IsNot Nothing Then txtEventNo.Text = grdTickets.CurrentRow.Cells("Id").Value
        FillGrdTicketInfo()
    End Sub

    Private Sub grdTickets_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdTickets.RowPrePaint
        If btnModify.Text = "&Save" Then Exit Sub
        If grdTickets.CurrentRow Is Nothing Then Exit Sub
        If CStr(grdTickets.CurrentRow.Cells("Id").Value) <> txtEventNo.Text Then
            txtEventNo.Text = grdTickets.CurrentRow.Cells("Id").Value
            FillGrdTicketInfo()
            SetButtons()
        End If
    End Sub

    Private Sub FillGrdTicketInfo()
        Dim DA As New SqlDataAdapter
        DA.SelectCommand = New SqlCommand("SELECT a.CategNo, COALESCE(a.SectorNo,0) AS SectorNo, a.ProdNumber AS 'Ticket No', COALESCE(b.ProdName,'') AS Ticket, COALESCE(a.TextInfo,'') AS TextInfo " & _
                                          "FROM TicketInfo a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                                          "WHERE a.EventId = @EventId ORDER BY a.CategNo, a.SectorNo ", objConn)
        DA.SelectCommand.Parameters.AddWithValue("@EventId", CInt(Val(txtEventNo.Text)))
        DTTickets = New DataTable
        Try
            DA.Fill(DTTickets)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        DTTickets.Columns("SectorNo").DefaultValue = 0
        DTTickets.Columns("TextInfo").DefaultValue = ""
        txtTicketNo.Text = "" : txtTicketName.Text = ""
        With grdTicketInfo
            .DataSource = Nothing
            .Columns.Clear()
            .DataSource = DTTickets
            .Columns("TextInfo").HeaderText = "Text"
            .Columns("TextInfo").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        AddComboBoxColumns(grdTicketInfo, 0, "CategNo", "Category", FillDT("SELECT BrandNo, BrandName FROM Brands ORDER BY BrandNo "), "BrandNo", "BrandName", 130)
        AddComboBoxColumns(grdTicketInfo, 1, "SectorNo", "Sector", FillDT("SELECT 0 AS FormNo, '' AS FormName UNION ALL SELECT FormNo, FormName FROM Form ORDER BY FormNo "), "FormNo", "FormName", 130)
    End Sub

    ''' <summary>
    ''' A click on the ticket of a line opens the stock list: the item chosen is the ticket sold
    ''' for that category and sector.
    ''' </summary>
    Private Sub grdTicketInfo_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdTicketInfo.CellClick
        If btnModify.Text <> "&Save" Or e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        If grdTicketInfo.Columns(e.ColumnIndex).Name <> "Ticket" And grdTicketInfo.Columns(e.ColumnIndex).Name <> "Ticket No" Then Exit Sub
        ' A ticket goes on a line once its category is chosen (the blank line is not one yet).
        If IsDBNull(grdTicketInfo.Rows(e.RowIndex).Cells("CategNo").Value) Then Exit Sub
        pProdNumber = grdTicketInfo.Rows(e.RowIndex).Cells("Ticket No").Value & ""
        pWareNo = CStr(pDTConfig.Rows(0)("WareNo"))
        With StockList
            .ShowDialog(Me)
            .Dispose()
        End With
        If pProdNumber <> "" Then
            txtTicketNo.Text = pProdNumber
            txtTicketName.Text = pProdName
            grdTicketInfo.Rows(e.RowIndex).Cells("Ticket No").Value = CInt(pProdNumber)
            grdTicketInfo.Rows(e.RowIndex).Cells("Ticket").Value = pProdName
        End If
    End Sub

    ''' <summary>
    ''' Enter on the ticket of a line chooses it from the stock list, as a click does.
    ''' </summary>
    Private Sub grdTicketInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdTicketInfo.KeyDown
        If e.KeyCode <> Keys.Enter Or grdTicketInfo.CurrentCell Is Nothing Then Exit Sub
        Dim intColumn As Integer = grdTicketInfo.CurrentCell.ColumnIndex
        If grdTicketInfo.Columns(intColumn).Name <> "Ticket" And grdTicketInfo.Columns(intColumn).Name <> "Ticket No" Then Exit Sub
        e.Handled = True
        grdTicketInfo_CellClick(sender, New DataGridViewCellEventArgs(intColumn, grdTicketInfo.CurrentCell.RowIndex))
    End Sub

    ''' <summary>
    ''' While the tickets are modified a ticket may be typed by its name: the item of that name
    ''' goes on the current line.
    ''' </summary>
    Private Sub txtTicketName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTicketName.Leave
        If txtTicketName.ReadOnly Or grdTicketInfo.CurrentRow Is Nothing Then Exit Sub
        If IsDBNull(grdTicketInfo.CurrentRow.Cells("CategNo").Value) Or txtTicketName.Text = grdTicketInfo.CurrentRow.Cells("Ticket").Value & "" Then Exit Sub
        Dim cmd As New SqlCommand("SELECT ProdNumber FROM Stock WHERE ProdName = @ProdName ", objConn)
        cmd.Parameters.AddWithValue("@ProdName", txtTicketName.Text)
        objConn.Open()
        Try
            txtTicketNo.Text = cmd.ExecuteScalar & ""
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        If txtTicketNo.Text = "" Then
            MsgBox("Ticket Not Found", MsgBoxStyle.Information, "Attention")
            txtTicketName.Text = grdTicketInfo.CurrentRow.Cells("Ticket").Value & ""
            Exit Sub
        End If
        grdTicketInfo.CurrentRow.Cells("Ticket No").Value = CInt(txtTicketNo.Text)
        grdTicketInfo.CurrentRow.Cells("Ticket").Value = txtTicketName.Text
    End Sub

    Private Function SaveTicketInfo() As Boolean
        grdTicketInfo.EndEdit()
        CType(Me.BindingContext(DTTickets), CurrencyManager).EndCurrentEdit()
        Dim cmd As New SqlCommand("DELETE FROM TicketInfo WHERE EventId = @EventId ", objConn)
        cmd.Parameters.AddWithValue("@EventId", CInt(txtEventNo.Text))
        Dim cmdInsert As New SqlCommand("INSERT INTO TicketInfo (EventId, CategNo, SectorNo, ProdNumber, TextInfo) VALUES (@EventId, @CategNo, @SectorNo, @ProdNumber, @TextInfo) ", objConn)
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
            For Each dr As DataRow In DTTickets.Rows
                If dr.RowState = DataRowState.Deleted Then Continue For
                If IsDBNull(dr("CategNo")) And IsDBNull(dr("Ticket No")) Then Continue For
                cmdInsert.Parameters.Clear()
                cmdInsert.Parameters.AddWithValue("@EventId", CInt(txtEventNo.Text))
                cmdInsert.Parameters.AddWithValue("@CategNo", dr("CategNo"))
                cmdInsert.Parameters.AddWithValue("@SectorNo", dr("SectorNo"))
                cmdInsert.Parameters.AddWithValue("@ProdNumber", dr("Ticket No"))
                cmdInsert.Parameters.AddWithValue("@TextInfo", dr("TextInfo"))
                cmdInsert.ExecuteNonQuery()
            Next
        Catch ex As SqlException
            MsgBox(ex.Message)
            objConn.Close()
            Return False
        End Try
        objConn.Close()
        InsertLog(Me.Name, "Tickets of Event: " & txtEventNo.Text, False)
        Return True
    End Function

#End Region

End Class

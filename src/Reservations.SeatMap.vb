Imports System.Data.SqlClient

''' <summary>
''' The seat map of an event: opening and closing, the event, category, sector and zoom lists, the
''' seat buttons (reserve/confirm/cancel marks, selection while the layout is modified or seats are
''' hidden, dragging), the selection handles of a picture or the stage, and the reading and writing
''' of the seats' colours, places and pictures.
''' Seat Tag values: 0 free, 1 confirmed, 2 reserved, 3 marked to reserve, 4 marked to confirm,
''' 5 confirmed seat marked to cancel, 6 reserved seat marked to cancel, 7 hidden, 8 unmarked and
''' 9 selected (layout or hide mode). SaveReservations, SaveBtnLocations and btnHide read them.
''' </summary>
Partial Public Class Reservations
    Inherits System.Windows.Forms.Form

    ' Start of the rubber band drawn on the map in layout mode, in the map's coordinates.
    Private SelectStart As Point
    Private blnSelecting As Boolean = False
    ' A seat dragged with the mouse in layout mode carries the selected seats with it.
    Private blnDragSeats As Boolean = False
    ' The stored status (0, 1 or 2) of each seat marked since the map was drawn, by seat name:
    ' a seat marked "confirm" goes on to "cancel" only if it was reserved.
    Private dicStoredStatus As New Dictionary(Of String, Integer)
    Private blnFillingLists As Boolean = False

#Region " Form "

    Private Sub Reservations_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The status item tells Sale to bring the map back once a ticket sale is closed.
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MReservations})
        MainMenu.MReservations.ForeColor = Color.Blue

        FillCboZoom()
        FillCboEvents()

        ' Laying out the map, hiding seats and the sold / unsold checks are for the users who may
        ' change quantities and cash (security 94), as ViewAllBtns lets them open past events.
        Dim blnAdmin As Boolean = (pCurrentSecurity.Substring(94, 1) = 1)
        btnModify.Visible = blnAdmin
        btnHide.Visible = blnAdmin
        btnSoldSeats.Visible = blnAdmin
        btnUnsoldSeats.Visible = blnAdmin
        PanelModify.Visible = False
        SetVisible(False)

        btnReserve.Enabled = False
        btnConfirm.Enabled = False
        btnCancel.Enabled = False
        btnModify.Enabled = False
        btnRefresh.Enabled = False
        btnFullMap.Enabled = False
        btnHide.Enabled = False
    End Sub

    Private Sub Reservations_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If btnModify.Text = "&Save" Or btnHide.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' A seat map still being drawn stops at its next seat.
        btnStop.Visible = False
        MainMenu.StatusStrip1.Items.Remove(MainMenu.MReservations)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnModify.Text = "&Save" Or btnHide.Text = "&Save" Then
            ' Cancel: the map is drawn again from the database and the buttons come back.
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            btnModify.Text = "&Modify" : btnModify.Image = My.Resources.Modif
            btnHide.Text = "&Hide" : btnHide.Image = My.Resources.Hide
            btnClose.Text = "&Close"
            PanelModify.Visible = False
            PanelTitle.Enabled = True
            btnPrevious.Visible = True
            btnNext.Visible = True
            btnCreateSeats.Visible = False
            btnView.PerformClick()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The drawing loops (ViewAllBtns, CreateAllButtons) stop when btnStop is hidden.
    ''' </summary>
    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        btnStop.Visible = False
    End Sub

#End Region

#Region " Lists "

    ''' <summary>
    ''' The zoom list: the value is the percentage added to the saved size (0 = as saved), as
    ''' ViewAllBtns and SaveBtnLocations use it (factor = value / 100 + 1).
    ''' </summary>
    Private Sub FillCboZoom()
        Dim DTZoom As New DataTable
        DTZoom.Columns.Add("ZoomValue", GetType(Integer))
        DTZoom.Columns.Add("ZoomName", GetType(String))
        For Each intZoom As Integer In New Integer() {-50, -25, 0, 25, 50, 100}
            DTZoom.Rows.Add(intZoom, (100 + intZoom).ToString & "%")
        Next
        RemoveHandler cboZoomInOut.SelectedValueChanged, AddressOf cboZoomInOut_SelectedValueChanged
        cboZoomInOut.DataSource = DTZoom
        cboZoomInOut.DisplayMember = "ZoomName"
        cboZoomInOut.ValueMember = "ZoomValue"
        cboZoomInOut.SelectedValue = 0
        AddHandler cboZoomInOut.SelectedValueChanged, AddressOf cboZoomInOut_SelectedValueChanged
    End Sub

    ''' <summary>
    ''' The events from today on; users with security 94 get the past ones too, as ViewAllBtns
    ''' lets them open them.
    ''' </summary>
    Private Sub FillCboEvents()
        Dim DAEvents As New SqlDataAdapter
        Dim DTEvents As New DataTable
        With DAEvents
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT a.EventId, COALESCE(b.TypeName,'') + '    ' + CONVERT(char,(a.EventDateTime)) AS 'Event' " & _
                                         "FROM EventsSetup a LEFT OUTER JOIN Type b ON a.EventNo = b.TypeNo " & _
                                         "WHERE @AllEvents = 1 OR CAST(CONVERT(char, a.EventDateTime, 112) AS DateTime) >= CAST(CONVERT(char, GETDATE(), 112) AS DateTime) " & _
                                         "ORDER BY a.EventDateTime, a.EventId"
            .SelectCommand.Parameters.AddWithValue("@AllEvents", IIf(pCurrentSecurity.Substring(94, 1) = 1, 1, 0))
            Try
                .Fill(DTEvents)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' The lists below follow once the binding is done (the change events are not raised
        ' alike by every runtime while a list is bound).
        blnFillingLists = True
        cboEvents.DisplayMember = "Event"
        cboEvents.ValueMember = "EventId"
        cboEvents.DataSource = DTEvents
        blnFillingLists = False
        FillCboCategory()
    End Sub

    ''' <summary>
    ''' The categories (Brands) that have seats or seat places in the chosen event.
    ''' </summary>
    Private Sub FillCboCategory()
        Dim DTCateg As New DataTable
        Dim DACateg As New SqlDataAdapter
        With DACateg
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT a.CategNo, COALESCE(b.BrandName,'') AS CategName " & _
                                         "FROM (SELECT CategNo FROM Seats WHERE EventId = @EventId " & _
                                         "      UNION SELECT CategNo FROM SeatLocation WHERE EventId = @EventId) a " & _
                                         "     LEFT OUTER JOIN Brands b ON a.CategNo = b.BrandNo " & _
                                         "WHERE a.CategNo IS NOT NULL ORDER BY a.CategNo"
            .SelectCommand.Parameters.AddWithValue("@EventId", SelectedNo(cboEvents))
            Try
                .Fill(DTCateg)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        blnFillingLists = True
        cboCategory.DisplayMember = "CategName"
        cboCategory.ValueMember = "CategNo"
        cboCategory.DataSource = DTCateg
        blnFillingLists = False
        FillCboSector()
    End Sub

    ''' <summary>
    ''' The sectors (Form) of the chosen event and category; 0 is a category without sectors.
    ''' </summary>
    Private Sub FillCboSector()
        Dim DTSector As New DataTable
        Dim DASector As New SqlDataAdapter
        With DASector
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT a.SectorNo, COALESCE(b.FormName,'') AS SectorName " & _
                                         "FROM (SELECT COALESCE(SectorNo,0) AS SectorNo FROM Seats WHERE EventId = @EventId AND CategNo = @CategNo " & _
                                         "      UNION SELECT COALESCE(SectorNo,0) FROM SeatLocation WHERE EventId = @EventId AND CategNo = @CategNo) a " & _
                                         "     LEFT OUTER JOIN Form b ON a.SectorNo = b.FormNo " & _
                                         "ORDER BY a.SectorNo"
            .SelectCommand.Parameters.AddWithValue("@EventId", SelectedNo(cboEvents))
            .SelectCommand.Parameters.AddWithValue("@CategNo", SelectedNo(cboCategory))
            Try
                .Fill(DTSector)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        cboSector.DisplayMember = "SectorName"
        cboSector.ValueMember = "SectorNo"
        cboSector.DataSource = DTSector
    End Sub

    Private Function SelectedNo(ByVal cbo As ComboBox) As Integer
        If cbo.SelectedValue Is Nothing OrElse TypeOf cbo.SelectedValue Is DataRowView OrElse IsDBNull(cbo.SelectedValue) Then Return 0
        Return CInt(cbo.SelectedValue)
    End Function

    Private Sub cboEvents_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEvents.SelectedValueChanged
        If blnFillingLists Or cboEvents.DisplayMember = "" Then Exit Sub
        FillCboCategory()
    End Sub

    Private Sub cboCategory_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedValueChanged
        If blnFillingLists Or cboCategory.DisplayMember = "" Then Exit Sub
        FillCboSector()
    End Sub

    ''' <summary>
    ''' A map on screen is drawn again at the new size (not while it is being laid out).
    ''' </summary>
    Private Sub cboZoomInOut_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If btnModify.Text = "&Save" Or btnHide.Text = "&Save" Then Exit Sub
        If PanelAllMap.Controls.Count <> 0 Then btnView.PerformClick()
    End Sub

#End Region

#Region " Map "

    ''' <summary>
    ''' Draws the chosen event, category and sector: its seats with their colours and its pictures.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click
        If cboEvents.SelectedValue Is Nothing Then Exit Sub
        ClearMap(PanelAllMap)
        ViewAllBtns(PanelAllMap, SelectedNo(cboEvents), SelectedNo(cboCategory), SelectedNo(cboSector))
    End Sub

    Private Sub ClearMap(ByVal pnl As Panel)
        SetVisible(False)
        SelControl = Nothing
        SelectedButtonToMove.Clear()
        For i As Integer = pnl.Controls.Count - 1 To 0 Step -1
            Dim ctl As Control = pnl.Controls(i)
            If TypeOf ctl Is Button OrElse TypeOf ctl Is PictureBox Then
                pnl.Controls.RemoveAt(i)
                ctl.Dispose()
            End If
        Next
        pnl.AutoScrollPosition = New Point(0, 0)
    End Sub

    ''' <summary>
    ''' Layout mode: the seats are drawn from the event's rows of seats (Seats) in place of their
    ''' saved places, to be arranged and saved.
    ''' </summary>
    Private Sub btnCreateSeats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateSeats.Click
        If MessageBox.Show("Draw the seats again from the rows of the event? Unsaved places are lost.", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ClearMap(PanelAllMap)
        CreateAllButtons(PanelAllMap, SelectedNo(cboEvents), SelectedNo(cboCategory), SelectedNo(cboSector))
        ' In layout mode every seat is written by the Location save.
        For Each ctl As Control In PanelAllMap.Controls
            If TypeOf ctl Is Button Then ctl.Tag = 0
        Next
    End Sub

    ''' <summary>
    ''' Layout mode: the selected seats leave the map and their saved places.
    ''' </summary>
    Private Sub btnDeleteSeats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSeats.Click
        If SelectedButtonToMove.Count = 0 Then Exit Sub
        If MessageBox.Show("Delete the " & SelectedButtonToMove.Count & " selected seat(s)?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "DELETE FROM SeatLocation WHERE Seat = @Seat AND EventId = @EventId AND CategNo = @CategNo AND COALESCE(SectorNo,0) = @SectorNo "
            .Parameters.Add("@Seat", SqlDbType.NVarChar)
            .Parameters.AddWithValue("@EventId", SelectedNo(cboEvents))
            .Parameters.AddWithValue("@CategNo", SelectedNo(cboCategory))
            .Parameters.AddWithValue("@SectorNo", SelectedNo(cboSector))
            objConn.Open()
            Try
                For Each btn As Button In SelectedButtonToMove
                    .Parameters("@Seat").Value = btn.Text
                    .ExecuteNonQuery()
                Next
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
        For Each btn As Button In SelectedButtonToMove
            PanelAllMap.Controls.Remove(btn)
            btn.Dispose()
        Next
        SelectedButtonToMove.Clear()
    End Sub

    Private Sub btnBringToFront_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBringToFront.Click
        If SelControl IsNot Nothing Then CType(SelControl, Control).BringToFront() : SetActive(SelControl)
        For Each btn As Button In SelectedButtonToMove
            btn.BringToFront()
        Next
    End Sub

    Private Sub btnSendToBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendToBack.Click
        If SelControl IsNot Nothing Then CType(SelControl, Control).SendToBack()
        For Each btn As Button In SelectedButtonToMove
            btn.SendToBack()
        Next
    End Sub

    Private Sub btnReserve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReserve.Click
        SaveMarkedSeats("Reserve")
    End Sub

    Private Sub btnConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirm.Click
        SaveMarkedSeats("Confirm")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        SaveMarkedSeats("Cancel")
    End Sub

    ''' <summary>
    ''' Writes the marked seats (SaveReservations) and shows the map again as stored.
    ''' </summary>
    Private Sub SaveMarkedSeats(ByVal strType As String)
        setMyCursor(Me, True)
        SaveReservations(PanelAllMap, SelectedNo(cboCategory), strType, SelectedNo(cboEvents), pDTConfig.Rows(0)("WareNo"), SelectedNo(cboSector))
        FillColors(PanelAllMap, SelectedNo(cboEvents), SelectedNo(cboCategory), SelectedNo(cboSector))
        setMyCursor(Me, False)
    End Sub

    ''' <summary>
    ''' The seat statuses (Reserved) of the event, category and sector (0 = any), read on conn.
    ''' </summary>
    Private Function ReadStatus(ByVal conn As SqlConnection, ByVal intEventId As Integer, ByVal intCategNo As Integer, ByVal intSectorNo As Integer) As DataTable
        Dim DAStatus As New SqlDataAdapter
        Dim DTStatus As New DataTable
        With DAStatus
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = conn
            .SelectCommand.CommandTimeout = 400
            .SelectCommand.CommandText = "SELECT Seat, COALESCE(Status,0) AS Status FROM Reserved " & _
                                         "WHERE (@EventId = 0 OR EventId = @EventId) AND (@CategNo = 0 OR CategNo = @CategNo) AND (@SectorNo = 0 OR SectorNo = @SectorNo) "
            .SelectCommand.Parameters.AddWithValue("@EventId", intEventId)
            .SelectCommand.Parameters.AddWithValue("@CategNo", intCategNo)
            .SelectCommand.Parameters.AddWithValue("@SectorNo", intSectorNo)
            .Fill(DTStatus)
        End With
        Return DTStatus
    End Function

    ''' <summary>
    ''' Refresh of the map (RefreshData): the seat statuses are read here, away from the screen,
    ''' on a connection of their own, while ProgressBar1 runs...
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim intArgs() As Integer = e.Argument
        Using conn As SqlConnection = CType(pServerConn, ICloneable).Clone
            e.Result = ReadStatus(conn, intArgs(0), intArgs(1), intArgs(2))
        End Using
    End Sub

    ''' <summary>
    ''' ...and the map is coloured with them once they are read.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ProgressBar1.Visible = False
        If e.Error IsNot Nothing Then
            MsgBox(e.Error.Message)
        Else
            FillColors(PanelAllMap, 0, 0, 0, e.Result)
        End If
    End Sub

    ''' <summary>
    ''' Colours the seats of pnl from Reserved for the event, category and sector (0 = any), or
    ''' from the statuses already read (DTStatus), keeps each status in the seat's Tag, hides the
    ''' hidden ones and writes the totals.
    ''' </summary>
    Private Sub FillColors(ByVal pnl As Panel, ByVal intEventId As Integer, ByVal intCategNo As Integer, ByVal intSectorNo As Integer, Optional ByVal DTStatus As DataTable = Nothing)
        If DTStatus Is Nothing Then
            Try
                DTStatus = ReadStatus(pServerConn, intEventId, intCategNo, intSectorNo)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End If

        Dim dicStatus As New Dictionary(Of String, Integer)
        For Each dr As DataRow In DTStatus.Rows
            dicStatus(CStr(dr("Seat"))) = CInt(dr("Status"))
        Next

        Dim intReserved, intConfirmed, intAvailable, intAll As Integer
        For Each ctl As Control In pnl.Controls
            If Not TypeOf ctl Is Button OrElse ctl.Name = "STAGE" Then Continue For
            Dim intStatus As Integer = 0
            If dicStatus.ContainsKey(ctl.Text) Then intStatus = dicStatus(ctl.Text)
            ctl.Tag = intStatus
            ctl.Visible = (intStatus <> 7)
            Select Case intStatus
                Case 1
                    ctl.BackColor = Color.Red
                    intConfirmed += 1
                Case 2
                    ctl.BackColor = Color.Blue
                    intReserved += 1
                Case 7
                    Continue For
                Case Else
                    ctl.BackColor = SystemColors.Control
                    intAvailable += 1
            End Select
            intAll += 1
        Next

        ' Each panel has its own labels: the map and the four category pages.
        Dim lblRes, lblConf, lblRest, lblTot As Label
        If pnl Is PanelRegular Then
            lblRes = lblReservedRegular : lblConf = lblConfirmedRegular : lblRest = lblRestRegular : lblTot = lblTotSeatsRegular
        ElseIf pnl Is PanelVIP Then
            lblRes = lblReservedVIP : lblConf = lblConfirmedVIP : lblRest = lblRestVIP : lblTot = lblTotalSeatsVIP
        ElseIf pnl Is PanelVVIP Then
            lblRes = lblReservedVVIP : lblConf = lblConfirmedVVIP : lblRest = lblRestVVIP : lblTot = lblTotalSeatsVVIP
        ElseIf pnl Is PanelInvitations Then
            lblRes = lblReservedInvitations : lblConf = lblConfirmInvitations : lblRest = lblRestInvitations : lblTot = lblTotalSeatsInvitations
        Else
            lblRes = lblReserverdAll : lblConf = lblConfirmedAll : lblRest = lblAvailableAll : lblTot = lblTotalSeatsAll
        End If
        lblRes.Text = CDec(intReserved).ToString("n0") & " Reserved"
        lblConf.Text = CDec(intConfirmed).ToString("n0") & " Confirmed"
        lblRest.Text = CDec(intAvailable).ToString("n0") & " Available"
        lblTot.Text = "Total Seats: " & CDec(intAll).ToString("n0")
    End Sub

    ''' <summary>
    ''' Puts the seats of pnl at their saved places (SeatLocation, unzoomed, as SaveBtnLocations
    ''' keeps them) at the current zoom; intX moves every seat that many pixels across (the
    ''' category pages pass -1 so that their seats keep the one-pixel overlap of CreateAllButtons).
    ''' Seats without a saved place stay where they are.
    ''' </summary>
    Private Sub SetLocations(ByVal pnl As Panel, ByVal intEventId As Integer, ByVal intCategNo As Integer, ByVal intSectorNo As Integer, ByVal intX As Integer)
        Dim DALocation As New SqlDataAdapter
        Dim DTLocation As New DataTable
        With DALocation
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = pServerConn
            .SelectCommand.CommandTimeout = 400
            .SelectCommand.CommandText = "SELECT Seat, COALESCE(LocatX,0) AS LocatX, COALESCE(LocatY,0) AS LocatY FROM SeatLocation " & _
                                         "WHERE (@EventId = 0 OR EventId = @EventId) AND (@CategNo = 0 OR CategNo = @CategNo) AND (@SectorNo = 0 OR SectorNo = @SectorNo) "
            .SelectCommand.Parameters.AddWithValue("@EventId", intEventId)
            .SelectCommand.Parameters.AddWithValue("@CategNo", intCategNo)
            .SelectCommand.Parameters.AddWithValue("@SectorNo", intSectorNo)
            Try
                .Fill(DTLocation)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        Dim decZoom As Decimal = CDec(SelectedNo(cboZoomInOut)) / 100 + 1
        Dim dicLocation As New Dictionary(Of String, Point)
        For Each dr As DataRow In DTLocation.Rows
            dicLocation(CStr(dr("Seat"))) = New Point(CInt(dr("LocatX")), CInt(dr("LocatY")))
        Next

        Dim ptScroll As Point = pnl.AutoScrollPosition
        pnl.AutoScrollPosition = New Point(0, 0)
        pnl.SuspendLayout()
        For Each ctl As Control In pnl.Controls
            If TypeOf ctl Is Button AndAlso dicLocation.ContainsKey(ctl.Text) Then
                Dim pt As Point = dicLocation(ctl.Text)
                ctl.Location = New Point(CInt((pt.X + intX) * decZoom), CInt(pt.Y * decZoom))
            End If
        Next
        pnl.ResumeLayout()
        pnl.AutoScrollPosition = New Point(-ptScroll.X, -ptScroll.Y)
    End Sub

    ''' <summary>
    ''' Replaces the pictures of the event, category and sector in PicLocation with those on pnl
    ''' (Tag = PicId), their place and size as shown and their size mode in ViewAllBtns' numbering.
    ''' </summary>
    Private Sub SavePicsLocations(ByVal pnl As Panel, ByVal intCategNo As Integer, ByVal intEventId As Integer, ByVal intWareNo As Integer, ByVal intSectorNo As Integer)
        pnl.AutoScrollPosition = New Point(0, 0)
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "DELETE FROM PicLocation WHERE EventId = @EventId AND CategNo = @CategNo AND SectorNo = @SectorNo "
            .Parameters.AddWithValue("@EventId", intEventId)
            .Parameters.AddWithValue("@CategNo", intCategNo)
            .Parameters.AddWithValue("@SectorNo", intSectorNo)
            .Parameters.AddWithValue("@WareNo", intWareNo)
            .Parameters.Add("@PicId", SqlDbType.Int)
            .Parameters.Add("@PicTop", SqlDbType.Int)
            .Parameters.Add("@PicLeft", SqlDbType.Int)
            .Parameters.Add("@PicHeight", SqlDbType.Int)
            .Parameters.Add("@PicWidth", SqlDbType.Int)
            .Parameters.Add("@PicSizeMode", SqlDbType.Int)
            objConn.Open()
            Try
                .ExecuteNonQuery()
                .CommandText = "INSERT INTO PicLocation (PicId, PicTop, PicLeft, PicHeight, PicWidth, PicSizeMode, EventId, CategNo, SectorNo, WareNo) " & _
                               "VALUES (@PicId, @PicTop, @PicLeft, @PicHeight, @PicWidth, @PicSizeMode, @EventId, @CategNo, @SectorNo, @WareNo) "
                For Each ctl As Control In pnl.Controls
                    If TypeOf ctl Is PictureBox AndAlso IsNumeric(ctl.Tag) Then
                        Dim pic As PictureBox = CType(ctl, PictureBox)
                        .Parameters("@PicId").Value = CInt(pic.Tag)
                        .Parameters("@PicTop").Value = pic.Top
                        .Parameters("@PicLeft").Value = pic.Left
                        .Parameters("@PicHeight").Value = pic.Height
                        .Parameters("@PicWidth").Value = pic.Width
                        Select Case pic.SizeMode
                            Case PictureBoxSizeMode.AutoSize : .Parameters("@PicSizeMode").Value = 1
                            Case PictureBoxSizeMode.CenterImage : .Parameters("@PicSizeMode").Value = 2
                            Case PictureBoxSizeMode.StretchImage : .Parameters("@PicSizeMode").Value = 4
                            Case PictureBoxSizeMode.Zoom : .Parameters("@PicSizeMode").Value = 5
                            Case Else : .Parameters("@PicSizeMode").Value = 3
                        End Select
                        .ExecuteNonQuery()
                    End If
                Next
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

#End Region

#Region " Seats "

    Private Function SeatStatusName(ByVal intStatus As Integer) As String
        Select Case intStatus
            Case 1 : Return "Confirmed"
            Case 2 : Return "Reserved"
            Case 3 : Return "To reserve"
            Case 4 : Return "To confirm"
            Case 5, 6 : Return "To cancel"
            Case 7 : Return "Hidden"
            Case 9 : Return "Selected"
            Case Else : Return "Available"
        End Select
    End Function

    ''' <summary>
    ''' Selecting a seat (layout or hide mode): pink with Tag 9, or back to Tag 8.
    ''' </summary>
    Private Sub ToggleSelected(ByVal btn As Button)
        If CInt(btn.Tag) = 9 OrElse CInt(btn.Tag) = 7 Then
            btn.Tag = 8
            btn.BackColor = SystemColors.Control
            SelectedButtonToMove.Remove(btn)
        Else
            btn.Tag = 9
            btn.BackColor = Color.Pink
            If Not SelectedButtonToMove.Contains(btn) Then SelectedButtonToMove.Add(btn)
        End If
    End Sub

    ''' <summary>
    ''' A click marks a seat for the next Reserve, Confirm or Cancel: a free seat goes to "reserve",
    ''' then "confirm", then back; a reserved one to "confirm", then "cancel", then back; a
    ''' confirmed one to "cancel" and back. In layout and hide mode it selects the seat.
    ''' </summary>
    Private Sub objButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button = CType(sender, Button)
        If btnModify.Text = "&Save" Or btnHide.Text = "&Save" Then
            ToggleSelected(btn)
            Exit Sub
        End If
        If btn.Name = "STAGE" Then Exit Sub
        If CInt(btn.Tag) <= 2 Then dicStoredStatus(btn.Text) = CInt(btn.Tag)
        Select Case CInt(btn.Tag)
            Case 0
                btn.Tag = 3 : btn.BackColor = Color.LightBlue
            Case 3
                btn.Tag = 4 : btn.BackColor = Color.LightCoral
            Case 4
                ' A reserved seat marked to confirm goes on to "cancel"; a free one back to free.
                If dicStoredStatus.ContainsKey(btn.Text) AndAlso dicStoredStatus(btn.Text) = 2 Then
                    btn.Tag = 6 : btn.BackColor = Color.Yellow
                Else
                    btn.Tag = 0 : btn.BackColor = SystemColors.Control
                End If
            Case 2
                btn.Tag = 4 : btn.BackColor = Color.LightCoral
            Case 6
                btn.Tag = 2 : btn.BackColor = Color.Blue
            Case 1
                btn.Tag = 5 : btn.BackColor = Color.Yellow
            Case 5
                btn.Tag = 1 : btn.BackColor = Color.Red
        End Select
        ToolTip1.SetToolTip(btn, btn.Text & ": " & SeatStatusName(CInt(btn.Tag)))
    End Sub

    Private Sub objButton_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button = CType(sender, Button)
        ToolTip1.SetToolTip(btn, btn.Text & ": " & SeatStatusName(CInt(btn.Tag)))
    End Sub

    ''' <summary>
    ''' Layout mode: a selected seat pressed with the left button is dragged with the other selected
    ''' seats (MouseMove), until the button is released.
    ''' </summary>
    Private Sub objButton_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If btnModify.Text <> "&Save" OrElse e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If Not SelectedButtonToMove.Contains(CType(sender, Button)) Then Exit Sub
        MouseXPosition = e.X
        MouseYPosition = e.Y
        blnDragSeats = True
    End Sub

    Private Sub objButton_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Not blnDragSeats Then Exit Sub
        Dim intDX As Integer = e.X - MouseXPosition
        Dim intDY As Integer = e.Y - MouseYPosition
        If intDX = 0 And intDY = 0 Then Exit Sub
        For Each btn As Button In SelectedButtonToMove
            btn.Location = New Point(btn.Location.X + intDX, btn.Location.Y + intDY)
        Next
    End Sub

    Private Sub objButton_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        blnDragSeats = False
    End Sub

    ''' <summary>
    ''' The stage drawn by CreateAllButtons: selected with the seats in layout mode.
    ''' </summary>
    Private Sub btnStage_Click(ByVal sender As Object, ByVal e As EventArgs)
        If btnModify.Text = "&Save" Then ToggleSelected(CType(sender, Button))
    End Sub

    ''' <summary>
    ''' Layout mode: a picture is chosen for moving and resizing with the handles.
    ''' </summary>
    Private Sub cbDesignTime_Click(ByVal sender As Object, ByVal e As EventArgs)
        If btnModify.Text <> "&Save" Then Exit Sub
        SetActive(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' Puts the four corner handles and the mover (4 x 4 labels) around ctl, on its panel: a
    ''' corner handle sits just outside each corner (the control's edge 4 pixels inside it, as the
    ''' handles' drag code keeps it) and the mover at the centre.
    ''' </summary>
    Private Sub SetActive(ByVal ctl As Control)
        If ctl Is Nothing Then Exit Sub
        SelControl = ctl
        For Each lbl As Label In New Label() {H_Top_Left, H_Top_Right, H_Bottom_Right, H_Bottom_Left, Mover}
            If lbl.Parent IsNot ctl.Parent Then lbl.Parent = ctl.Parent
        Next
        H_Top_Left.Location = New Point(ctl.Left - 4, ctl.Top - 4)
        H_Top_Right.Location = New Point(ctl.Right, ctl.Top - 4)
        H_Bottom_Right.Location = New Point(ctl.Right, ctl.Bottom)
        H_Bottom_Left.Location = New Point(ctl.Left - 4, ctl.Bottom)
        Mover.Location = New Point(ctl.Left + ctl.Width \ 2 - 4, ctl.Top + ctl.Height \ 2 - 4)
        SetVisible(True)
        For Each lbl As Label In New Label() {H_Top_Left, H_Top_Right, H_Bottom_Right, H_Bottom_Left, Mover}
            lbl.BringToFront()
        Next
    End Sub

#End Region

#Region " Rubber band "

    Private Sub PanelAllMap_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelAllMap.MouseDown
        If btnModify.Text <> "&Save" OrElse e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        blnSelecting = True
        SelectStart = e.Location
        SelectRect = New Rectangle(e.X + PanelAllMap.Location.X + 2, e.Y + PanelAllMap.Location.Y + 2, 0, 0)
    End Sub

    ''' <summary>
    ''' Draws the band on the panel under the mouse (the map, or a category page's panel);
    ''' PanelAllMap_MouseUp takes SelectRect in the form's coordinates (it subtracts the panel's
    ''' place and border) and selects the seats inside.
    ''' </summary>
    Private Sub PanelAllMap_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelAllMap.MouseMove, PanelRegular.MouseMove, PanelVIP.MouseMove, PanelVVIP.MouseMove, PanelInvitations.MouseMove, PanelMap.MouseMove
        If Not blnSelecting OrElse e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim pnl As Panel = CType(sender, Panel)
        Dim rect As New Rectangle(Math.Min(SelectStart.X, e.X), Math.Min(SelectStart.Y, e.Y), Math.Abs(e.X - SelectStart.X), Math.Abs(e.Y - SelectStart.Y))
        Using g As Graphics = pnl.CreateGraphics
            g.Clear(pnl.BackColor)
            Using pen As New Pen(Color.Gray)
                pen.DashStyle = Drawing2D.DashStyle.Dash
                g.DrawRectangle(pen, rect)
            End Using
        End Using
        SelectRect = New Rectangle(rect.X + pnl.Location.X + 2, rect.Y + pnl.Location.Y + 2, rect.Width, rect.Height)
    End Sub

    ''' <summary>
    ''' A click on the empty map (or on a category page's panel) lets go of the picture or stage
    ''' held by the handles.
    ''' </summary>
    Private Sub PanelAllMap_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelAllMap.MouseClick, PanelRegular.MouseClick, PanelVIP.MouseClick, PanelVVIP.MouseClick, PanelInvitations.MouseClick, PanelMap.MouseClick
        blnSelecting = False
        If SelControl IsNot Nothing Then
            SelControl = Nothing
            SetVisible(False)
        End If
    End Sub

#End Region

End Class

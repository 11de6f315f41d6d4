' Draws a theatre seat map as buttons on a panel, in one of two ways. ViewAllBtns reads saved seat
' positions with their booking status, colours and counts each seat, updates the summary labels,
' and then adds the stored pictures. CreateAllButtons builds a default layout from per-row seat
' counts in Seats, with a STAGE button above the rows. Both disable panel scrolling while they
' build and show btnStop. Between rows they pump window messages, and hiding btnStop ends the loop
' early.
#Region " Imports "

Imports MultiLibrary.AlvetraClass
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO

#End Region

Partial Public Class Reservations
    Inherits System.Windows.Forms.Form

#Region " Declaration "

    ''' <summary>
    ''' Base edge, in pixels, of a seat button. Both builders copy it into NewButtonSizeH and
    ''' NewButtonSizeV before they place any seat.
    ''' </summary>
    Private Const ButtonSize As Integer = 30


#End Region
#Region "Create Buttons - Grade Cat Grid"
    ''' <summary>
    ''' Builds the saved map for one event, category and sector. A zero argument drops that filter.
    ''' Each seat button's Tag holds its status.
    ''' </summary>
    Private Sub ViewAllBtns(ByRef pPanel As Panel, ByVal pParaEventId As Integer, _
                            ByVal pParaCatNo As Integer, ByVal pParaSectorNo As Integer)

        setMyCursor(Me, True)
        ' The action buttons stay disabled until the event check further down decides whether they
        ' are re-enabled.
        Me.btnReserve.Enabled = False
        Me.btnConfirm.Enabled = False
        Me.btnCancel.Enabled = False
        Me.btnModify.Enabled = False
        Me.btnRefresh.Enabled = False
        Me.btnFullMap.Enabled = False
        Me.btnHide.Enabled = False

        '###############################################################################################
        NewButtonSizeH = ButtonSize
        NewButtonSizeV = ButtonSize

        ' Scrolling is off while controls are added. DoEvents lets btnStop paint before the long
        ' loop begins.
        pPanel.AutoScroll = False
        Me.btnStop.Visible = True
        System.Windows.Forms.Application.DoEvents()
        '###############################################################################################
        Dim blnStop As Boolean
        ' Nothing here sets blnStop to False, so the AutoScroll restore near the end always runs.
        blnStop = True

        Dim ParaEventId, ParaCatNo, ParaSectorNo As String

        ' Each clause is appended only for a non-zero argument. All three parameters are still
        ' added to the commands; a clause left out simply does not reference its parameter.
        ParaEventId = "" : If pParaEventId <> 0 Then ParaEventId = " AND a.EventId = @EventId "
        ParaCatNo = "" : If pParaCatNo <> 0 Then ParaCatNo = " AND a.CategNo = @CategNo "
        ParaSectorNo = "" : If pParaSectorNo <> 0 Then ParaSectorNo = " AND a.SectorNo = @SectorNo "

        Dim DAbtnPosition As New SqlDataAdapter
        Dim DTbtnPosition As New DataTable
        With DAbtnPosition
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .CommandTimeout = 400
                .Connection = pServerConn
                ' Seats with no matching Reserved row get status 0 through the outer join. Blank
                ' seat names are skipped, and rows keep their saved Id order.
                .CommandText = "SELECT a.Seat, a.LocatX, a.LocatY, " & _
                                "COALESCE(b.Status,0) AS Status FROM SeatLocation a LEFT OUTER JOIN Reserved b ON a.Seat = b.Seat" & _
                                "      AND a.EventId = b.EventId AND a.CategNo = b.CategNo AND a.SectorNo = b.SectorNo" & _
                                " WHERE LEN(a.Seat) <> 0 " & _
                                ParaEventId & " " & ParaCatNo & "  " & ParaSectorNo & "ORDER BY a.Id "

                .Parameters.AddWithValue("@EventId", pParaEventId)
                .Parameters.AddWithValue("@CategNo", pParaCatNo)
                .Parameters.AddWithValue("@SectorNo", pParaSectorNo)
            End With
            Try
                .Fill(DTbtnPosition)
                ' DVbtnPositions keeps a view over this result on the form, so other members can
                ' read the seat list after this method returns.
                DVbtnPositions = New DataView(DTbtnPosition)
            Catch ex As SqlException
                ' On a query failure the UI is restored (cursor, btnStop, Refresh, scrolling) and
                ' nothing is drawn. The other action buttons stay disabled.
                MsgBox(ex.Message)
                setMyCursor(Me, False)
                Me.btnStop.Visible = False
                Me.btnRefresh.Enabled = True
                pPanel.AutoScroll = True
                Exit Sub
            End Try
        End With

        Dim objButton, objbtn As Button
        Dim ColCount As Integer
        Dim ArrButtons() As Button
        Dim intReserved As Integer
        Dim intConfirmed As Integer
        Dim intAvailable As Integer
        Dim intAll As Integer
        intReserved = 0 : intConfirmed = 0 : intAvailable = 0 : intAll = 0

        ' ArrButtons has one slot per result row. It is filled in row order but is not read again
        ' in this method.
        ReDim ArrButtons(DTbtnPosition.Rows.Count - 1)
        For ColCount = 0 To DTbtnPosition.Rows.Count - 1

            objButton = New Button

            With objButton
                .Name = CStr(DTbtnPosition.Rows(ColCount)("Seat"))
                .Parent = pPanel
                .Text = CStr(DTbtnPosition.Rows(ColCount)("Seat"))
                .Tag = DTbtnPosition.Rows(ColCount)("Status")
                ' The STAGE row is sized four seats square, drawn turquoise and left out of every
                ' count.
                If DTbtnPosition.Rows(ColCount)("Seat") = "STAGE" Then
                    ' The scale is zoom/100 + 1. For a zoom value of 50 the factor is 1.5, so
                    ' LocatX 100 becomes 150 and a seat becomes 45×45.
                    .Location = New Point(DTbtnPosition.Rows(ColCount)("LocatX") * (Me.cboZoomInOut.SelectedValue / 100 + 1), _
                                          DTbtnPosition.Rows(ColCount)("LocatY") * (Me.cboZoomInOut.SelectedValue / 100 + 1))
                    .Size = New Point(NewButtonSizeH * (Me.cboZoomInOut.SelectedValue / 100 + 1) * 4, _
                                      NewButtonSizeV * (Me.cboZoomInOut.SelectedValue / 100 + 1) * 4)
                    .Font = New Font("Arial", CSng(12 * (Me.cboZoomInOut.SelectedValue / 100 + 1)), FontStyle.Bold)
                    .BackColor = Color.Turquoise
                Else
                    .Location = New Point(DTbtnPosition.Rows(ColCount)("LocatX") * (Me.cboZoomInOut.SelectedValue / 100 + 1), _
                                          DTbtnPosition.Rows(ColCount)("LocatY") * (Me.cboZoomInOut.SelectedValue / 100 + 1))
                    .Size = New Point(NewButtonSizeH * (Me.cboZoomInOut.SelectedValue / 100 + 1), _
                                      NewButtonSizeV * (Me.cboZoomInOut.SelectedValue / 100 + 1))
                    ' The seat font stays at 5 points unless the zoom is positive. At zoom 50 it
                    ' is 7.5 points.
                    .Font = New Font("Arial", CSng(IIf(Me.cboZoomInOut.SelectedValue > 0, 5 * (Me.cboZoomInOut.SelectedValue / 100 + 1), 5)), FontStyle.Regular)
                    ' Status 1 shows red and counts as Confirmed. Status 2 shows blue and counts
                    ' as Reserved. Any other status except 7 counts as Available.
                    If DTbtnPosition.Rows(ColCount)("Status") = 1 Then
                        .BackColor = Color.Red
                        intConfirmed = intConfirmed + 1
                    ElseIf DTbtnPosition.Rows(ColCount)("Status") = 2 Then
                        .BackColor = Color.Blue
                        intReserved = intReserved + 1
                    ElseIf DTbtnPosition.Rows(ColCount)("Status") = 7 Then
                        .Visible = False
                        intAll = intAll - 1
                    Else
                        .BackColor = System.Drawing.SystemColors.Control
                        intAvailable = intAvailable + 1
                    End If
                    intAll = intAll + 1
                End If
            End With

            AddHandler objButton.Click, AddressOf Me.objButton_Click
            AddHandler objButton.MouseEnter, AddressOf Me.objButton_MouseEnter
            AddHandler objButton.MouseDown, AddressOf Me.objButton_MouseDown
            AddHandler objButton.MouseUp, AddressOf Me.objButton_MouseUp
            AddHandler objButton.MouseMove, AddressOf Me.objButton_MouseMove

            objbtn = objButton
            ArrButtons(ColCount) = objbtn

            ' Window messages are pumped after each seat. If btnStop has been hidden meanwhile,
            ' the remaining rows are not drawn.
            Application.DoEvents()
            If Me.btnStop.Visible = False Then Exit For
        Next

        ' The check is on PanelAllMap rather than pPanel. When that panel is empty, btnStop is
        ' hidden, which is later read as a signal to disable the actions.
        If Me.PanelAllMap.Controls.Count = 0 Then
            Me.btnStop.Visible = False
        End If

        '''''''''
        If CDbl(pCurrentSecurity.Substring(94, 1)) = False Then 'Dont check Event 

            ' This runs only when the character at index 94 of pCurrentSecurity converts to zero.
            ' It then asks whether a current or future event exists that also has rows in Seats.
            Dim objCmd As New SqlCommand
            Dim intCount As Integer = 0
            With objCmd
                .Connection = objConn

                ' Style 112 turns the dates into yyyymmdd text, so the comparison ignores the time
                ' of day. An event later today still qualifies.
                .CommandText = "SELECT DISTINCT a.EventId, b.TypeName + '    ' + CONVERT(char,(a.EventDateTime)) AS 'Event' " & _
                 "FROM EventsSetup a INNER JOIN Type b ON a.EventNo = b.TypeNo " & _
                "                   INNER JOIN Seats c ON a.EventId = c.EventId " & _
                "WHERE CAST(CONVERT(char, a.EventDateTime, 112) AS DateTime) " & _
                        ">= CAST(CONVERT(char, GETDATE(), 112) AS DateTime) " & ParaEventId & _
                        "ORDER BY a.EventId"
                .Parameters.AddWithValue("@EventId", pParaEventId)

                Try
                    objConn.Open()
                    ' ExecuteScalar returns the EventId of the first row. With no rows it returns
                    ' Nothing, which becomes 0 in the Integer. A query error also leaves 0.
                    intCount = .ExecuteScalar
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try

                objConn.Close()
                ' btnStop's visibility is reused as a flag. It is visible only if a qualifying
                ' event was found.
                If intCount = 0 Then
                    Me.btnStop.Visible = False
                Else
                    Me.btnStop.Visible = True
                End If

            End With
        End If
        '''''''''

        If Me.btnStop.Visible = False Then
            ' Visibility of btnStop switches all seven action buttons together, either all off or
            ' all on.
            Me.btnReserve.Enabled = False
            Me.btnConfirm.Enabled = False
            Me.btnCancel.Enabled = False
            Me.btnModify.Enabled = False
            Me.btnRefresh.Enabled = False
            Me.btnFullMap.Enabled = False
            Me.btnHide.Enabled = False

        Else
            Me.btnReserve.Enabled = True
            Me.btnConfirm.Enabled = True
            Me.btnCancel.Enabled = True
            Me.btnModify.Enabled = True
            Me.btnRefresh.Enabled = True
            Me.btnFullMap.Enabled = True
            Me.btnHide.Enabled = True
        End If

        ' With no saved seat positions, Modify stays usable so a layout can still be set up.
        If DTbtnPosition.Rows.Count = 0 Then
            Me.btnModify.Enabled = True
        End If

        ' Each count is shown with thousands separators, e.g. 1234 becomes "1,234 Reserved".
        Me.lblReserverdAll.Text = CDec(intReserved).ToString("n0") & " Reserved"
        Me.lblConfirmedAll.Text = CDec(intConfirmed).ToString("n0") & " Confirmed"
        Me.lblAvailableAll.Text = CDec(intAvailable).ToString("n0") & " Available"
        Me.lblTotalSeatsAll.Text = "Total Seats: " & CDec(intAll).ToString("n0")

        If blnStop = True Then pPanel.AutoScroll = True


        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim DAbtnPosition1 As New SqlDataAdapter
        ' Pictures come next. They are placed after the seats and use the same optional filters.
        Dim DTbtnPosition1 As New DataTable

        With DAbtnPosition1
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.PicId, b.PicName, b.PicData, " & _
                                "a.PicTop, a.PicLeft, " & _
                                "a.PicHeight, a.PicWidth, " & _
                                "a.PicSizeMode " & _
                                "FROM PicLocation a INNER JOIN Pics b ON a.PicId = b.PicId " & _
                                "WHERE a.PicId <> 0 " & ParaEventId & " " & ParaCatNo & "  " & ParaSectorNo & "ORDER BY a.Id "

                .Parameters.AddWithValue("@EventId", pParaEventId)
                .Parameters.AddWithValue("@CategNo", pParaCatNo)
                .Parameters.AddWithValue("@SectorNo", pParaSectorNo)
            End With
            ' A failed picture query is reported, and the loop then runs over an empty table, so
            ' no pictures are added.
            Try
                .Fill(DTbtnPosition1)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        Dim ColCount1 As Integer

        For ColCount1 = 0 To DTbtnPosition1.Rows.Count - 1

            Dim objPicture As New PictureBox()

            With objPicture

                Dim bytes1() As Byte
                ' A missing or unreadable PicData leaves the PictureBox without an image. The box
                ' is still created and positioned.
                Try
                    bytes1 = DTbtnPosition1.Rows(ColCount1)("PicData")
                    Dim memstream1 As New MemoryStream(bytes1)
                    .Image = Image.FromStream(memstream1)
                Catch ex As Exception
                    bytes1 = Nothing
                End Try

                .Name = CStr(DTbtnPosition1.Rows(ColCount1)("PicName"))
                .Tag = DTbtnPosition1.Rows(ColCount1)("PicId")
                ' Picture position and size come straight from the stored values; the zoom factor
                ' is not applied to them.
                .Top = DTbtnPosition1.Rows(ColCount1)("PicTop")
                .Left = DTbtnPosition1.Rows(ColCount1)("PicLeft")
                .Height = DTbtnPosition1.Rows(ColCount1)("PicHeight")
                .Width = DTbtnPosition1.Rows(ColCount1)("PicWidth")
                ' Codes 1 to 5 map to size modes. Any other value leaves the PictureBox default.
                Select Case DTbtnPosition1.Rows(ColCount1)("PicSizeMode")
                    Case 1
                        .SizeMode = PictureBoxSizeMode.AutoSize
                    Case 2
                        .SizeMode = PictureBoxSizeMode.CenterImage
                    Case 3
                        .SizeMode = PictureBoxSizeMode.Normal
                    Case 4
                        .SizeMode = PictureBoxSizeMode.StretchImage
                    Case 5
                        .SizeMode = PictureBoxSizeMode.Zoom
                End Select

            End With
            ' Pictures always go into PanelAllMap, whichever panel was passed in.
            Me.PanelAllMap.Controls.Add(objPicture)

            ' Handle the mouse events for the new PictureBox.
            AddHandler objPicture.Click, AddressOf Me.cbDesignTime_Click
            AddHandler objPicture.MouseDoubleClick, AddressOf Me.PBox_MouseDoubleClick
            AddHandler objPicture.MouseDown, AddressOf Me.PBox_MouseDown
            AddHandler objPicture.MouseUp, AddressOf Me.PBox_MouseUp
            AddHandler objPicture.MouseMove, AddressOf Me.PBox_MouseMove

        Next

        ' The cursor is restored and btnStop hidden whichever path was taken. Only the early
        ' SqlException exit returns before this point.
        setMyCursor(Me, False)
        Me.btnStop.Visible = False

    End Sub
#End Region


#Region "Create Buttons - Seat Count"
    ''' <summary>
    ''' Builds a default grid of one button row per Seats row, with seat counts from the database.
    ''' Every button's Tag is 0.
    ''' </summary>
    Private Sub CreateAllButtons(ByRef pPanel As Panel, ByVal pParaEventId As Integer, _
                                    ByVal pParaCatNo As Integer, ByVal pParaSectorNo As Integer)

        setMyCursor(Me, True)
        '###############################################################################################

        NewButtonSizeH = ButtonSize
        NewButtonSizeV = ButtonSize

        pPanel.AutoScroll = False
        Me.btnStop.Visible = True
        System.Windows.Forms.Application.DoEvents()
        '###############################################################################################
        Dim blnStop As Boolean
        blnStop = True

        Dim ParaEventId, ParaCatNo, ParaSectorNo As String

        ' These clauses are unqualified because both queries below read only the Seats table.
        ParaEventId = "" : If pParaEventId <> 0 Then ParaEventId = " AND EventId = @EventId "
        ParaCatNo = "" : If pParaCatNo <> 0 Then ParaCatNo = " AND CategNo = @CategNo "
        ParaSectorNo = "" : If pParaSectorNo <> 0 Then ParaSectorNo = " AND SectorNo = @SectorNo "


        Dim DAbtnPosition As New SqlDataAdapter
        Dim DTbtnPosition As New DataTable
        With DAbtnPosition
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Rows with a zero or null SeatCount are excluded, so each remaining row has at
                ' least one seat.
                .CommandText = "SELECT Row, COALESCE(SeatCount,0) AS SeatCount FROM Seats " & _
                                "WHERE COALESCE(SeatCount,0) <> 0 " & _
                                ParaEventId & " " & ParaCatNo & "  " & ParaSectorNo & "ORDER BY Id "

                .Parameters.AddWithValue("@EventId", pParaEventId)
                .Parameters.AddWithValue("@CategNo", pParaCatNo)
                .Parameters.AddWithValue("@SectorNo", pParaSectorNo)
            End With
            Try
                .Fill(DTbtnPosition)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        Dim objCmd As New SqlCommand
        Dim intMaxSeats As Integer = 0
        With objCmd
            .Connection = objConn

            ' The largest row width is read only to position the STAGE button. After a query error
            ' it stays 0.
            .CommandText = "SELECT COALESCE(Max(SeatCount),0) AS MaxSeats " & _
                 "FROM Seats " & _
                 "WHERE COALESCE(SeatCount,0) <> 0 " & ParaEventId & " " & ParaCatNo & " " & ParaSectorNo

            .Parameters.AddWithValue("@EventId", pParaEventId)
            .Parameters.AddWithValue("@CategNo", pParaCatNo)
            .Parameters.AddWithValue("@SectorNo", pParaSectorNo)

            Try
                objConn.Open()
                intMaxSeats = .ExecuteScalar
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        ' TotalRowSeats sets the upper bound of ArrButtons, which is always at least the highest
        ' seat number.
        Dim ColSeatAttribute As Integer
        Dim TotalRowSeats As Integer = 0
        For ColSeatAttribute = 0 To DTbtnPosition.Rows.Count - 1
            TotalRowSeats = TotalRowSeats + DTbtnPosition.Rows(ColSeatAttribute)("SeatCount")
        Next

        Dim DefaultRowLeft As Integer = 0
        Dim RowLbl As Integer
        Dim myNewRow As DataRow
        Dim firstTimeHere As Boolean

        firstTimeHere = True

        Dim objStage As New Button

        With objStage

            .Name = "STAGE"
            .Parent = pPanel

            ' The stage sits one quarter of the widest row across. For 20 seats, 20×30/4 puts it
            ' at x = 150.
            .Location = New Point(CInt(intMaxSeats * ButtonSize / 4), 0)
            .Size = New Point(120, 120)
            .Text = "STAGE"
            .BackColor = Color.Turquoise
            .Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)

        End With

        AddHandler objStage.Click, AddressOf Me.btnStage_Click

        Dim DefaultColumnLeft As Integer = DefaultRowLeft

        ' The first seat row starts below the 120-pixel stage plus one button height less a pixel:
        ' 0 + 120 + 30 − 1 = 149.
        Dim DefaultColumnTop As Integer = CInt((DefaultRowLeft + objStage.Size.Height) + NewButtonSizeV - 1)
        Dim ColumnCount As Integer
        Dim ColCount As Integer
        Dim ArrButtons(TotalRowSeats) As Button
        Dim objButton As Button
        Dim objbtn As Button
        Dim intSeat As Integer
        For RowLbl = 0 To DTbtnPosition.Rows.Count - 1

            ColumnCount = DTbtnPosition.Rows(RowLbl)("SeatCount")

            'create Column Label-------------------------------------
            Dim NewColumnDataTable As DataTable
            NewColumnDataTable = New DataTable
            NewColumnDataTable.Columns.Add("SeatNo")

            'Column Label------------------------------------
            Dim Seat As Integer
            ' Seat numbers run odd numbers descending, then even numbers ascending. Six seats give
            ' 5,3,1,2,4,6, and five seats give 5,3,1,2,4.
            For Seat = IIf(ColumnCount Mod 2 = 0, ColumnCount - 1, ColumnCount) To 1 Step -2
                myNewRow = NewColumnDataTable.NewRow
                myNewRow(0) = Seat
                NewColumnDataTable.Rows.Add(myNewRow)
            Next

            For Seat = 2 To ColumnCount Step 2
                myNewRow = NewColumnDataTable.NewRow
                myNewRow(0) = Seat
                NewColumnDataTable.Rows.Add(myNewRow)
            Next

            For ColCount = 0 To DTbtnPosition.Rows(RowLbl)("SeatCount") - 1

                ' Each position takes its seat number from that ordered list, so the button label
                ' follows the odd/even order, not the column index.
                intSeat = NewColumnDataTable.Rows(ColCount)(0)
                objButton = New Button

                With objButton
                    ' Name and text join the row label and seat number, e.g. row "A", seat 3 gives
                    ' "A3".
                    .Name = DTbtnPosition.Rows(RowLbl)("Row") & intSeat
                    .Parent = pPanel

                    .Location = New Point(DefaultColumnLeft, DefaultColumnTop)
                    .Size = New System.Drawing.Point(CInt(NewButtonSizeH), CInt(NewButtonSizeV))
                    .Text = DTbtnPosition.Rows(RowLbl)("Row") & intSeat
                    .Tag = 0
                    .Visible = True
                    .Enabled = True


                End With

                AddHandler objButton.Click, AddressOf Me.objButton_Click
                AddHandler objButton.MouseEnter, AddressOf Me.objButton_MouseEnter

                objbtn = objButton
                ' The array is indexed by seat number, so each row overwrites the previous row's
                ' entries. Only the last row's buttons remain in it.
                ArrButtons(intSeat) = objbtn

                ' Buttons advance 29 pixels on 30-pixel buttons, so neighbours share a one-pixel
                ' border.
                DefaultColumnLeft = CInt(DefaultColumnLeft + (NewButtonSizeH - 1))

            Next

            DefaultColumnLeft = DefaultRowLeft
            ' Each row drops 29 + 14.5 pixels. CInt rounds halves to even, so from 149 the tops
            ' become 192 and then 236.
            DefaultColumnTop = CInt(DefaultColumnTop + (NewButtonSizeV - 1 + ((NewButtonSizeV - 1) / 2)))

            ' As in ViewAllBtns, hiding btnStop between rows stops the build. Rows already drawn
            ' stay on the panel.
            Application.DoEvents()

            If Me.btnStop.Visible = False Then Exit For

        Next

        If blnStop = True Then pPanel.AutoScroll = True

        Me.btnStop.Visible = False
        '_______________________________________________________________________
        If Me.PanelAllMap.Controls.Count = 0 Then
            Me.btnModify.Enabled = False
        Else
            Me.btnModify.Enabled = True
        End If

        setMyCursor(Me, False)

    End Sub

#End Region


End Class

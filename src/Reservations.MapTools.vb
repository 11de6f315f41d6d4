' Handles editing and viewing of the reservation seat map on the Reservations form. In modify mode
' a drag selection on PanelAllMap, or Select All, turns seat buttons pink, sets their Tag to 9 and
' collects them in SelectedButtonToMove. The arrow buttons then shift every button in that list,
' and Deselect empties the list again. RefreshData and the tab handlers pass the panel of the
' chosen category (numbers 1 to 4) to FillColors, while the all-map view is handed to
' BackgroundWorker1. SaveBtnLocations2 writes the button positions back to SeatLocation in one SQL
' batch, and CreateAllTest, TestButton_Click and DeleteAllSeats build, mark and remove a test
' grid.
Imports System.Drawing.Image
Imports MultiLibrary
Partial Public Class Reservations
    Inherits System.Windows.Forms.Form

    'Below the selection handles and the seat needs to be handled by a permantent buttomand must be equal size to the regular buttons size
    'so that regular seats dont move when the perm one is selected to move or resize and what ever is possible.


    Private Sub PanelAllMap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelAllMap.MouseUp

        Dim ctrl As Control

        ' Selection only happens while btnModify reads "&Save". The rectangle is first shifted by
        ' the panel's Location plus 2 pixels so it can be compared with the Location of child
        ' buttons, which is relative to the panel. For example, a panel at (10,50) and a rectangle
        ' at X=110 give X=98.
        If btnModify.Text = "&Save" Then
            SelectRect.X = SelectRect.X - (PanelAllMap.Location.X + 2)
            SelectRect.Y = SelectRect.Y - (PanelAllMap.Location.Y + 2)

            ' Whatever was drawn straight onto the panel surface is wiped to white, because
            ' drawing done through CreateGraphics is not kept by the control.
            Using g As Graphics = PanelAllMap.CreateGraphics
                g.Clear(Color.White)
            End Using

            'One way to do the selection
            For Each ctrl In PanelAllMap.Controls
                ' Only a button's top-left corner is tested, with strict comparisons. A corner
                ' lying exactly on an edge is not selected, and neither is a button whose corner
                ' is outside but whose body overlaps the rectangle.
                If TypeOf ctrl Is Button AndAlso _
                   ctrl.Location.X > SelectRect.X And ctrl.Location.X < (SelectRect.X + SelectRect.Width) Then
                    If ctrl.Location.Y > SelectRect.Y And ctrl.Location.Y < (SelectRect.Y + SelectRect.Height) Then
                        ' Tag 9 marks a selected seat and btnDeselect sets Tag 8.
                        ' SaveBtnLocations2 saves any button whose Tag is not 0, so seats in both
                        ' states are saved.
                        ctrl.Tag = 9
                        ctrl.BackColor = Color.Pink
                        SelectedButtonToMove.Add(ctrl)

                    End If
                End If
            Next


        End If


    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Dim btn As Control
        ' The list is cleared before refilling it, so each button is added to it once.
        SelectedButtonToMove.Clear()
        For Each btn In PanelAllMap.Controls
            If TypeOf btn Is Button Then
                btn.Tag = 9
                btn.BackColor = Color.Pink
                SelectedButtonToMove.Add(btn)
            End If
        Next
    End Sub

    Private Sub btnDeselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeselect.Click
        Dim ctrl As Control

        For Each ctrl In PanelAllMap.Controls
            If TypeOf ctrl Is Button Then
                ' Tag 8 keeps a deselected seat non-zero, so it is still included when locations
                ' are saved.
                ctrl.Tag = 8
                ctrl.BackColor = SystemColors.Control
            End If
        Next

        SelectedButtonToMove.Clear()
        ' The four H_ controls and Mover are hidden along with the selection.
        H_Top_Left.Visible = False
        H_Top_Right.Visible = False
        H_Bottom_Right.Visible = False
        H_Bottom_Left.Visible = False
        Mover.Visible = False

    End Sub

    Private Sub RefreshData()

        ' With the tab control shown, only the panel of the selected tab is refilled, with
        ' category number 1 to 4. Otherwise the all-map path runs asynchronously and is skipped
        ' while the worker is still busy, because RunWorkerAsync throws InvalidOperationException
        ' on a busy worker.
        If tabControlReservation.Visible = True Then
            Select Case tabControlReservation.SelectedTab.Name
                Case "TabPageRegular"
                    FillColors(PanelRegular, cboEvents.SelectedValue, 1, 0)
                Case "TabPageVIP"
                    FillColors(PanelVIP, cboEvents.SelectedValue, 2, 0)
                Case "TabPageVVIP"
                    FillColors(PanelVVIP, cboEvents.SelectedValue, 3, 0)
                Case "TabPageInvitations"
                    FillColors(PanelInvitations, cboEvents.SelectedValue, 4, 0)
            End Select
        ElseIf Not BackgroundWorker1.IsBusy Then
            ' The statuses are read in the background and the map coloured when they are read.
            ProgressBar1.Style = ProgressBarStyle.Marquee : ProgressBar1.Visible = True
            ' The worker receives the event, category and sector numbers in that order, as one
            ' Integer array.
            BackgroundWorker1.RunWorkerAsync(New Integer() {SelectedNo(cboEvents), SelectedNo(cboCategory), SelectedNo(cboSector)})
        End If

    End Sub

    ''' <summary>
    ''' Removes every tab page except the selected one, so the user cannot switch to another
    ''' category until EnableAllTabPages puts the pages back. When pFillcolor is True, the remaining
    ''' panel is also refilled.
    ''' </summary>
    Private Sub DisableAllTabPages(ByVal pFillcolor As Boolean)

        Select Case tabControlReservation.SelectedTab.Name
            Case "TabPageRegular"
                If tabControlReservation.Contains(TabPageVIP) Then tabControlReservation.TabPages.Remove(TabPageVIP)
                If tabControlReservation.Contains(TabPageVVIP) Then tabControlReservation.TabPages.Remove(TabPageVVIP)
                If tabControlReservation.Contains(TabPageInvitations) Then tabControlReservation.TabPages.Remove(TabPageInvitations)

                If pFillcolor = True Then FillColors(PanelRegular, cboEvents.SelectedValue, 1, 0)
            Case "TabPageVIP"
                If tabControlReservation.Contains(TabPageRegular) Then tabControlReservation.TabPages.Remove(TabPageRegular)
                If tabControlReservation.Contains(TabPageVVIP) Then tabControlReservation.TabPages.Remove(TabPageVVIP)
                If tabControlReservation.Contains(TabPageInvitations) Then tabControlReservation.TabPages.Remove(TabPageInvitations)

                If pFillcolor = True Then FillColors(PanelVIP, cboEvents.SelectedValue, 2, 0)
            Case "TabPageVVIP"
                If tabControlReservation.Contains(TabPageRegular) Then tabControlReservation.TabPages.Remove(TabPageRegular)
                If tabControlReservation.Contains(TabPageVIP) Then tabControlReservation.TabPages.Remove(TabPageVIP)
                If tabControlReservation.Contains(TabPageInvitations) Then tabControlReservation.TabPages.Remove(TabPageInvitations)

                If pFillcolor = True Then FillColors(PanelVVIP, cboEvents.SelectedValue, 3, 0)
            Case "TabPageInvitations"
                If tabControlReservation.Contains(TabPageRegular) Then tabControlReservation.TabPages.Remove(TabPageRegular)
                If tabControlReservation.Contains(TabPageVIP) Then tabControlReservation.TabPages.Remove(TabPageVIP)
                If tabControlReservation.Contains(TabPageVVIP) Then tabControlReservation.TabPages.Remove(TabPageVVIP)

                If pFillcolor = True Then FillColors(PanelInvitations, cboEvents.SelectedValue, 4, 0)
        End Select
    End Sub

    Private Sub EnableAllTabPages()
        Dim tempTab As TabPage
        ' The selection is saved first because adding pages and reassigning positions can change
        ' which tab is selected.
        tempTab = tabControlReservation.SelectedTab
        ' Missing pages are appended at the end. The index assignments below then restore the
        ' fixed order Regular, VIP, VVIP, Invitations.
        If tabControlReservation.Contains(TabPageRegular) = False Then tabControlReservation.TabPages.Add(TabPageRegular)
        If tabControlReservation.Contains(TabPageVIP) = False Then tabControlReservation.TabPages.Add(TabPageVIP)
        If tabControlReservation.Contains(TabPageVVIP) = False Then tabControlReservation.TabPages.Add(TabPageVVIP)
        If tabControlReservation.Contains(TabPageInvitations) = False Then tabControlReservation.TabPages.Add(TabPageInvitations)
        tabControlReservation.TabPages(0) = TabPageRegular
        tabControlReservation.TabPages(1) = TabPageVIP
        tabControlReservation.TabPages(2) = TabPageVVIP
        tabControlReservation.TabPages(3) = TabPageInvitations
        tabControlReservation.SelectedTab = tempTab

    End Sub

    Private Sub tabControlReservation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControlReservation.SelectedIndexChanged
        ' A category panel is built only the first time its tab is shown, that is while its
        ' Controls.Count is 0. The order is create buttons, then fill colours, then set locations,
        ' and later visits reuse the existing buttons.
        If btnReserve.Visible = True Then
            Select Case tabControlReservation.SelectedTab.Name
                Case "TabPageRegular"
                    If PanelRegular.Controls.Count = 0 Then
                        CreateAllButtons(PanelRegular, cboEvents.SelectedValue, 1, 0)
                        FillColors(PanelRegular, cboEvents.SelectedValue, 1, 0)
                        SetLocations(PanelRegular, cboEvents.SelectedValue, 1, 0, -1)
                    End If
                Case "TabPageVIP"
                    If PanelVIP.Controls.Count = 0 Then
                        CreateAllButtons(PanelVIP, cboEvents.SelectedValue, 2, 0)
                        FillColors(PanelVIP, cboEvents.SelectedValue, 2, 0)
                        SetLocations(PanelVIP, cboEvents.SelectedValue, 2, 0, -1)
                    End If
                Case "TabPageVVIP"
                    If PanelVVIP.Controls.Count = 0 Then
                        CreateAllButtons(PanelVVIP, cboEvents.SelectedValue, 3, 0)
                        FillColors(PanelVVIP, cboEvents.SelectedValue, 3, 0)
                        SetLocations(PanelVVIP, cboEvents.SelectedValue, 3, 0, -1)
                    End If
                Case "TabPageInvitations"
                    If PanelInvitations.Controls.Count = 0 Then
                        CreateAllButtons(PanelInvitations, cboEvents.SelectedValue, 4, 0)
                        FillColors(PanelInvitations, cboEvents.SelectedValue, 4, 0)
                        SetLocations(PanelInvitations, cboEvents.SelectedValue, 4, 0, -1)
                    End If
            End Select

        End If


    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        ' When RefreshData takes the background-worker path it returns at once, so the wait cursor
        ' is reset before the map is coloured.
        AlvetraClass.setMyCursor(Me, True)
        RefreshData()
        AlvetraClass.setMyCursor(Me, False)


    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim X, Y As Single
        Dim H As Single

        'Based on the Clock tick
        H = Environment.TickCount / 1000

        X = CSng(Math.Sin(H))
        Y = CSng(Math.Cos(H))

        Dim z, Cx, Cy As Single

        z = 100
        Cx = 200
        Cy = 200

        X = (X * z) + Cx
        Y = (Y * z) + Cy
    End Sub

    Private Sub CreateAllTest(ByVal AreaSizeX As Decimal, ByVal AreaSizeY As Decimal, ByVal SeatSizeX As Decimal, ByVal SeatSizeY As Decimal)
        Dim N As Integer
        Dim MaxH As Integer
        Dim MaxV As Integer

        Dim DX As Integer
        Dim DY As Integer
        Dim btn As Button

        btnStop.Visible = True
        ' Seats per row and per column come from the area size divided by the seat size. A
        ' SeatSizeX or SeatSizeY of 0 throws DivideByZeroException.
        MaxH = CInt(AreaSizeX / SeatSizeX)
        MaxV = CInt(AreaSizeY / SeatSizeY)

        ' Button size is the panel size less one pixel per seat, shared among the seats and capped
        ' at 40. For example, AreaSizeX 1000 and SeatSizeX 50 give MaxH=20, and a panel width of
        ' 820 gives (820-20)/20=40. A MaxH of 0 makes CInt throw OverflowException.
        NewButtonSizeH = CInt((PanelTest.Size.Width - MaxH) / MaxH)
        NewButtonSizeV = CInt((PanelTest.Size.Height - MaxV) / MaxV)
        If NewButtonSizeH > 40 Then NewButtonSizeH = 40
        If NewButtonSizeV > 40 Then NewButtonSizeV = 40

        DX = 0
        DY = 0

        ' The grid is always up to 101 rows of 100 buttons, whatever MaxH and MaxV are.
        For N = 0 To 100
            For M As Integer = 1 To 100
                btn = New Button

                With btn

                    ' DoEvents keeps the form responsive during the build and lets a btnStop click
                    ' hide that button; the loop only checks for this after each full row.
                    System.Windows.Forms.Application.DoEvents()

                    .Parent = PanelTest
                    .Location = New Point(DX, DY)
                    .Size = New Point(NewButtonSizeH, NewButtonSizeV)

                    .Text = ""

                    .Tag = 0
                    .Visible = True
                    .Enabled = True
                    AddHandler btn.Click, AddressOf TestButton_Click
                End With

                ' Each step is one pixel less than the button size, so neighbouring buttons
                ' overlap by one pixel.
                DX += NewButtonSizeH - 1

            Next

            DX = 0
            DY += NewButtonSizeV - 1
            System.Windows.Forms.Application.DoEvents()
            If btnStop.Visible = False Then Exit For

        Next

        btnStop.Visible = False
        ' The count shown includes any controls PanelTest already held before this run.
        MsgBox(PanelTest.Controls.Count)

    End Sub

    Private Sub TestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clicking a button toggles it between blue and the default colour. DeleteAllSeats removes
        ' the blue ones.
        If CType(sender, Button).BackColor = Color.Blue Then
            CType(sender, Button).BackColor = SystemColors.Control
        Else
            CType(sender, Button).BackColor = Color.Blue

        End If
    End Sub

    Private Sub DeleteAllSeats(ByRef pPanel As Panel)
        Dim btn As Button
        ' The loop runs backwards so that removing a control does not shift the indices still to
        ' be visited. CType throws InvalidCastException if the panel holds any control that is not
        ' a Button.
        For i As Integer = pPanel.Controls.Count - 1 To 0 Step -1
            btn = CType(pPanel.Controls(i), Button)
            If btn.BackColor = Color.Blue Then
                pPanel.Controls.Remove(btn)
            End If
        Next

    End Sub

    Private Sub SaveBtnLocations2(ByRef pPanel As Panel, ByVal pParaCatNo As Integer, ByVal pParaSectorNo As Integer)
        Dim strSql As String
        Dim btn As Button
        Dim comm As SqlClient.SqlCommand
        Dim SeatLocClear As String
        ' Scrolling is reset to the origin first so each button's Location is its unscrolled
        ' position in the panel. Otherwise the saved coordinates would include the scroll offset.
        pPanel.AutoScrollPosition = New Point(0, 0)
        pPanel.Cursor = Cursors.Default

        SeatLocClear = ""

        ' Every button whose Tag is not 0 becomes one row of the table variable, with single
        ' quotes in the seat text doubled. For example, seat A1 at (30,45) in category 2, sector 5
        ' gives "INSERT INTO @SeatLocationTemp VALUES('A1',30,45,2,5); ".
        For Each btn In pPanel.Controls
            If btn.Tag <> 0 Then

                SeatLocClear = SeatLocClear & "INSERT INTO @SeatLocationTemp " & _
                    "VALUES('" & btn.Text.Replace("'", "''") & "'," & _
                    btn.Location.X.ToString & "," & _
                    btn.Location.Y.ToString & "," & _
                    CStr(pParaCatNo) & "," & CStr(pParaSectorNo) & "); "


            End If
        Next

        comm = New SqlClient.SqlCommand
        With comm
            .Connection = AlvetraClass.objConn


            ' In a single batch, seats that already have a SeatLocation row with the same Seat,
            ' CategNo and SectorNo get new coordinates, and the rest are inserted. If no button
            ' qualifies, both statements affect no rows.
            .CommandText = "DECLARE @SeatLocationTemp TABLE (Seat varchar(max), LocatX int, LocatY int, CategNo int, SectorNo int) " & _
            SeatLocClear & _
            " UPDATE SeatLocation SET LocatX = a.LocatX, LocatY = a.LocatY " & _
            "FROM @SeatLocationTemp a " & _
            "INNER JOIN SeatLocation b" & _
            "      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.SectorNo = b.SectorNo " & _
            " INSERT INTO SeatLocation (Seat, LocatX, LocatY, CategNo, SectorNo) " & _
            "SELECT a.Seat, a.LocatX, a.LocatY, a.CategNo, a.SectorNo " & _
            "FROM @SeatLocationTemp a " & _
            "LEFT OUTER JOIN SeatLocation b" & _
            "      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.SectorNo = b.SectorNo " & _
            "WHERE b.Seat IS NULL "

            ' Only a SqlException is caught, and its message is shown. Close runs after the Try
            ' both on success and after that exception.
            Try
                AlvetraClass.objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
            AlvetraClass.objConn.Close()


        End With


    End Sub

    Private Sub btnMoveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLeft.Click
        Dim btn As Button
        For Each btn In SelectedButtonToMove

            ' The step is ButtonSize multiplied by (zoom percent / 100 + 1). For example,
            ' ButtonSize 20 at zoom 50 moves a button 30 pixels. BringToFront draws each moved
            ' button over any it now overlaps.
            btn.Location = New Point(btn.Location.X - (ButtonSize * ((cboZoomInOut.SelectedValue / 100) + 1)), btn.Location.Y)
            btn.BringToFront()

        Next
    End Sub

    Private Sub btnMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveRight.Click
        Dim btn As Button
        For Each btn In SelectedButtonToMove

            ' Same zoom-scaled step as the left move, added to X instead of subtracted.
            btn.Location = New Point(btn.Location.X + (ButtonSize * ((cboZoomInOut.SelectedValue / 100) + 1)), btn.Location.Y)
            btn.BringToFront()

        Next
    End Sub


    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        Dim btn As Button
        For Each btn In SelectedButtonToMove

            ' Same zoom-scaled step, subtracted from Y so the selected buttons move up.
            btn.Location = New Point(btn.Location.X, btn.Location.Y - (ButtonSize * ((cboZoomInOut.SelectedValue / 100) + 1)))
            btn.BringToFront()

        Next
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        Dim btn As Button
        For Each btn In SelectedButtonToMove

            ' Same zoom-scaled step, added to Y so the selected buttons move down.
            btn.Location = New Point(btn.Location.X, btn.Location.Y + (ButtonSize * ((cboZoomInOut.SelectedValue / 100) + 1)))
            btn.BringToFront()

        Next
    End Sub

    Private Sub btnFullMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullMap.Click
        ' Switches between the map image and the seat view. While the image is shown, the seat
        ' actions are disabled and the button caption offers the way back.
        If PanelMapImage.Visible = False Then
            PanelMapImage.Visible = True
            PanelAllMap.Visible = False
            PanelTit.Visible = False
            PanelTitle.Visible = False
            btnReserve.Enabled = False
            btnConfirm.Enabled = False
            btnCancel.Enabled = False
            btnModify.Enabled = False
            btnRefresh.Enabled = False
            btnHide.Enabled = False
            btnFullMap.Text = "Seats"
        Else
            PanelMapImage.Visible = False
            PanelAllMap.Visible = True
            PanelTitle.Visible = True
            PanelTit.Visible = True
            btnReserve.Enabled = True
            btnConfirm.Enabled = True
            btnCancel.Enabled = True
            btnModify.Enabled = True
            btnRefresh.Enabled = True
            btnHide.Enabled = True
            btnFullMap.Text = "Full Map"
        End If
    End Sub

    Private Sub cboSector_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSector.SelectedIndexChanged
        ' A sector change disables every action button, including btnFullMap. btnFullMap_Click
        ' re-enables the others but never itself.
        btnReserve.Enabled = False
        btnConfirm.Enabled = False
        btnCancel.Enabled = False
        btnModify.Enabled = False
        btnRefresh.Enabled = False
        btnFullMap.Enabled = False
        btnHide.Enabled = False
    End Sub

    Private Sub btnUnsoldSeats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnsoldSeats.Click
        ' Passes PanelAllMap, the selected event, category and sector values, and True to
        ' SeatsNotSold.
        SeatsNotSold(PanelAllMap, cboEvents.SelectedValue, cboCategory.SelectedValue, cboSector.SelectedValue, True)
    End Sub


End Class

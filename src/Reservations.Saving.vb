' Saves the seat map of the Reservations form back to SQL Server. btnModify_Click switches the map
' between viewing and editing. On save it calls SaveBtnLocations, then SavePicsLocations,
' FillColors and SetLocations with the same panel and selections. SaveBtnLocations and
' SaveReservations read each seat button's status code from its Tag and turn the chosen buttons
' into INSERT lines for a table variable. Each then sends one batch that updates matching rows and
' inserts the rest. SaveReservations can send that batch to a second connection first, and it can
' open the Sale form with invoice lines for the seats it counted.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Reservations
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Save BtnLocations"
    ''' <summary>
    ''' Works as a two-state switch keyed on the button's own caption: "&amp;Modify" enters edit
    ''' mode, and any other caption ("&amp;Save") writes the map and leaves it. The button is
    ''' disabled at the start so a second click cannot start while one is running, and each branch
    ''' ends by re-enabling it.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnModify.Click
        btnModify.Enabled = False
        Try
            ' Opening and closing at once only tests that the server answers; nothing is read. A
            ' SqlException here returns before any caption or control changes.
            objConn.Open() : objConn.Close()
        Catch ex As SqlException
            MsgBox("There is no connection with the Server ")
            objConn.Close()
            btnModify.Enabled = True
            Exit Sub
        End Try

        If btnModify.Text = "&Modify" Then
            btnModify.Text = "&Save" : btnClose.Text = "&Cancel" : btnModify.Image = My.Resources.Save
            btnReserve.Enabled = False : btnConfirm.Enabled = False : btnCancel.Enabled = False : btnRefresh.Enabled = False : PanelTitle.Enabled = False : PanelModify.Visible = True
            btnFullMap.Enabled = False : btnHide.Enabled = False

            btnPrevious.Visible = False
            btnNext.Visible = False
            btnCreateSeats.Visible = True

            Dim localPanelAllMap As New Panel

            localPanelAllMap = Me.PanelAllMap
            ' Edit mode starts with no selection. The list of buttons picked to move is emptied,
            ' and each seat button gets Tag 0 and the default face. Tag 0 is not among the codes
            ' SaveReservations or a "Hide" save act on.
            Me.SelectedButtonToMove.Clear()
            For Each MapControl As Control In localPanelAllMap.Controls
                Dim MapButton As Button
                If TypeOf MapControl Is Button Then
                    MapButton = CType(MapControl, Button)
                    MapButton.Tag = 0
                    MapButton.BackColor = SystemColors.Control
                End If
            Next
            btnModify.Enabled = True
        Else
            ' The positions and pictures are written before FillColors and SetLocations run.
            ' Rows(0) requires pDTConfig to hold at least one row, since its WareNo is passed to
            ' both writes.
            Me.SaveBtnLocations("Location", Me.PanelAllMap, Me.cboCategory.SelectedValue, Me.cboEvents.SelectedValue, pDTConfig.Rows(0)("WareNo"), Me.cboSector.SelectedValue)
            Me.SavePicsLocations(Me.PanelAllMap, Me.cboCategory.SelectedValue, Me.cboEvents.SelectedValue, pDTConfig.Rows(0)("WareNo"), Me.cboSector.SelectedValue)
            Me.FillColors(Me.PanelAllMap, Me.cboEvents.SelectedValue, Me.cboCategory.SelectedValue, Me.cboSector.SelectedValue)
            Me.SetLocations(Me.PanelAllMap, Me.cboEvents.SelectedValue, Me.cboCategory.SelectedValue, Me.cboSector.SelectedValue, 0)
            btnModify.Text = "&Modify"
            btnClose.Text = "&Close"
            btnModify.Image = My.Resources.Modif
            btnReserve.Enabled = True
            btnConfirm.Enabled = True
            btnCancel.Enabled = True
            btnRefresh.Enabled = True
            btnModify.Enabled = True
            PanelTitle.Enabled = True
            PanelModify.Visible = False
            btnFullMap.Enabled = True

            btnHide.Enabled = True

            btnPrevious.Visible = True
            btnNext.Visible = True
            btnCreateSeats.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' strType picks the batch. "Location" upserts the position of every button into SeatLocation.
    ''' "Hide" upserts Reserved statuses only for buttons tagged 9 (written as 7) or 8 (written as
    ''' 0); buttons with any other Tag are left out.
    ''' </summary>
    Private Sub SaveBtnLocations(ByVal strType As String, ByRef pPanel As Panel, ByVal pParaCatNo As Integer, ByVal pEventId As Integer, ByVal pRWareNo As Integer, ByVal pSectorNo As Integer)
        Dim objCommand As SqlCommand
        Dim strSql As String
        Dim SeatStatus As Integer

        ' Child locations in a scrolled panel are relative to the visible area. Scrolling back to
        ' the origin makes each Location the button's offset from the panel's start, and that
        ' offset is what gets stored.
        pPanel.AutoScrollPosition = New Point(0, 0)
        pPanel.Cursor = Cursors.Default
        ' Every INSERT is appended to one string, so the whole panel goes to the server in a
        ' single batch. With no matching buttons the batch still runs and changes no rows.
        strSql = ""
        For Each MapControl As Control In pPanel.Controls
            If TypeOf MapControl Is Button Then
                SeatStatus = CInt(MapControl.Tag)
                If strType = "Location" Then
                    ' Positions are stored unzoomed: at zoom 50 the factor is 50/100 + 1 = 1.5, so
                    ' a button at X = 300 is saved as 200. InvariantCulture writes a fraction with
                    ' a dot, which a comma would split into two values.
                    strSql &= "INSERT INTO @SeatLocationTemp VALUES('" & Replace(MapControl.Text, "'", "''") & "'," & CDbl(MapControl.Location.X / (cboZoomInOut.SelectedValue / 100 + 1)).ToString(Globalization.CultureInfo.InvariantCulture) & "," & CDbl(MapControl.Location.Y / (cboZoomInOut.SelectedValue / 100 + 1)).ToString(Globalization.CultureInfo.InvariantCulture) & "," & pParaCatNo & ", " & pEventId & ", " & pRWareNo & ", " & pSectorNo & "); "
                ElseIf strType = "Hide" Then
                    If SeatStatus = 9 Then
                        SeatStatus = 7
                        strSql &= "INSERT INTO @ReservedTemp VALUES('" & Replace(MapControl.Text, "'", "''") & "'," & SeatStatus & "," & pParaCatNo & "," & pEventId & "," & pRWareNo & "," & pSectorNo & "); "
                    ElseIf SeatStatus = 8 Then
                        SeatStatus = 0
                        strSql &= "INSERT INTO @ReservedTemp VALUES('" & Replace(MapControl.Text, "'", "''") & "'," & SeatStatus & "," & pParaCatNo & "," & pEventId & "," & pRWareNo & "," & pSectorNo & "); "
                    End If
                End If
            End If
        Next

        objCommand = New SqlCommand
        With objCommand
            .Connection = objConn
            .CommandTimeout = 400
            If strType = "Location" Then
                ' The table variable is declared and filled by the INSERT lines. Rows already in
                ' SeatLocation with the same Seat, CategNo, EventId and SectorNo then get the new
                ' coordinates, and the remaining ones are inserted. WareNo is written on insert
                ' but is not part of the match, so an existing seat keeps its stored WareNo.
                .CommandText = "DECLARE @SeatLocationTemp TABLE (Seat varchar(max), LocatX int, LocatY int, CategNo int, EventId int, WareNo int, SectorNo int) " & strSql & " UPDATE SeatLocation SET LocatX = a.LocatX, LocatY = a.LocatY FROM @SeatLocationTemp a INNER JOIN SeatLocation b      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.EventId = b.EventId AND a.SectorNo = b.SectorNo  INSERT INTO SeatLocation (Seat, LocatX, LocatY, CategNo, EventId, WareNo, SectorNo) SELECT a.Seat, a.LocatX, a.LocatY, a.CategNo, a.EventId, a.WareNo, a.SectorNo FROM @SeatLocationTemp a LEFT OUTER JOIN SeatLocation b      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.EventId = b.EventId AND a.SectorNo = b.SectorNo WHERE b.Seat IS NULL "
            ElseIf strType = "Hide" Then
                ' Same update-then-insert pattern against Reserved, keyed the same way, with only
                ' Status changed on rows that already exist.
                .CommandText = "DECLARE @ReservedTemp TABLE (Seat varchar(max), Status int, CategNo int, EventId int, WareNo int, SectorNo int) " & strSql & " UPDATE Reserved SET Status = a.Status FROM @ReservedTemp a INNER JOIN Reserved b      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.EventId = b.EventId AND a.SectorNo = b.SectorNo  INSERT INTO Reserved (Seat, Status, CategNo, EventId, WareNo, SectorNo) SELECT a.Seat, a.Status, a.CategNo, a.EventId, a.WareNo, a.SectorNo FROM @ReservedTemp a LEFT OUTER JOIN Reserved b      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.EventId = b.EventId AND a.SectorNo = b.SectorNo WHERE b.Seat IS NULL; "
            End If
            Try
                ' Server errors are shown and not rethrown, so btnModify_Click still redraws and
                ' leaves edit mode when nothing was saved. The connection is closed on both paths.
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub
#End Region

#Region "Save Reservations"
    ''' <summary>
    ''' Turns the statuses picked on the map into Reserved rows for one action, "Reserve", "Confirm"
    ''' or "Cancel". Tags map as follows: Reserve 3→2 and 4→1, Confirm 4→1, Cancel 5→0 and 6→0;
    ''' every other Tag is skipped. Only the 4→1 and 5→0 seats are counted, and they are kept apart
    ''' in strSaleSql for the invoice.
    ''' </summary>
    Private Sub SaveReservations(ByRef pPanel As Panel, ByVal pParaCatNo As Integer, ByVal strType As String, ByVal pEventId As Integer, ByVal pRWareNo As Integer, ByVal pSectorNo As Integer)
        Dim SeatsCount As Integer
        Dim objCommand As SqlCommand
        Dim strSql As String = ""
        ' The lines of the seats counted in SeatsCount, the only ones the invoice takes.
        Dim strSaleSql As String = ""
        SeatsCount = 0
        Dim SeatStatus As Integer
        Dim objServerCommand As SqlCommand
        Dim Quantity, StatusFilter As Integer
        Dim objSaleCommand As SqlCommand

        For Each MapControl As Control In pPanel.Controls
            If TypeOf MapControl Is Button Then
                SeatStatus = CInt(MapControl.Tag)
                If strType = "Reserve" Then
                    If SeatStatus = 3 Then
                        SeatStatus = 2
                        strSql &= "INSERT INTO @ReservedTemp VALUES('" & Replace(MapControl.Text, "'", "''") & "'," & SeatStatus & "," & pParaCatNo & "," & pEventId & "," & pRWareNo & "," & pSectorNo & "); "
                    ElseIf SeatStatus = 4 Then
                        SeatStatus = 1
                        ' Example: under "Reserve", two seats tagged 4 and one tagged 3 leave
                        ' SeatsCount at 2 and put two lines, both with status 1, in strSaleSql.
                        SeatsCount += 1
                        strSaleSql &= "INSERT INTO @ReservedTemp VALUES('" & Replace(MapControl.Text, "'", "''") & "'," & SeatStatus & "," & pParaCatNo & "," & pEventId & "," & pRWareNo & "," & pSectorNo & "); "
                    End If
                ElseIf strType = "Confirm" Then
                    If SeatStatus = 4 Then
                        SeatStatus = 1
                        SeatsCount += 1
                        strSaleSql &= "INSERT INTO @ReservedTemp VALUES('" & Replace(MapControl.Text, "'", "''") & "'," & SeatStatus & "," & pParaCatNo & "," & pEventId & "," & pRWareNo & "," & pSectorNo & "); "
                    End If
                ElseIf strType = "Cancel" Then
                    If SeatStatus = 5 Then
                        SeatStatus = 0
                        strSaleSql &= "INSERT INTO @ReservedTemp VALUES('" & Replace(MapControl.Text, "'", "''") & "'," & SeatStatus & "," & pParaCatNo & "," & pEventId & "," & pRWareNo & "," & pSectorNo & "); "
                        SeatsCount += 1
                    ElseIf SeatStatus = 6 Then
                        SeatStatus = 0
                        strSql &= "INSERT INTO @ReservedTemp VALUES('" & Replace(MapControl.Text, "'", "''") & "'," & SeatStatus & "," & pParaCatNo & "," & pEventId & "," & pRWareNo & "," & pSectorNo & "); "
                    End If
                End If
            End If
        Next
        ' Counted seats are appended after the others so the Reserved writes below cover every
        ' changed seat. strSaleSql stays separate for the invoice batch.
        strSql &= strSaleSql

        ' The character at zero-based index 53 of pCurrentConfig turns on a write to pServerConn
        ' before the local one. A SQL error there closes that connection and leaves the method, so
        ' the local Reserved table is not changed and no invoice starts.
        If pCurrentConfig.Substring(53, 1) <> 0 Then
            objServerCommand = New SqlCommand
            With objServerCommand
                .Connection = pServerConn
                .CommandTimeout = 300
                ' Same update-then-insert batch as "Hide" in SaveBtnLocations: rows matched on
                ' Seat, CategNo, EventId and SectorNo get the new Status, and the rest are
                ' inserted.
                .CommandText = "DECLARE @ReservedTemp TABLE (Seat varchar(max), Status int, CategNo int, EventId int, WareNo int, SectorNo int) " & strSql & " UPDATE Reserved SET Status = a.Status FROM @ReservedTemp a INNER JOIN Reserved b      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.EventId = b.EventId AND a.SectorNo = b.SectorNo  INSERT INTO Reserved (Seat, Status, CategNo, EventId, WareNo, SectorNo) SELECT a.Seat, a.Status, a.CategNo, a.EventId, a.WareNo, a.SectorNo FROM @ReservedTemp a LEFT OUTER JOIN Reserved b      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.EventId = b.EventId AND a.SectorNo = b.SectorNo WHERE b.Seat IS NULL; "
                Try
                    pServerConn.Open()
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MsgBox(ex.Message)
                    pServerConn.Close()
                    Exit Sub
                End Try
                pServerConn.Close()
            End With
        End If

        ' A failure here shows its message and ends the save before the invoice step; what the
        ' central server took above stays there.
        objCommand = New SqlCommand
        With objCommand
            .Connection = objConn
            .CommandTimeout = 300
            ' The identical text goes to objConn, so when the first write succeeded both databases
            ' receive the same statuses.
            .CommandText = "DECLARE @ReservedTemp TABLE (Seat varchar(max), Status int, CategNo int, EventId int, WareNo int, SectorNo int) " & strSql & " UPDATE Reserved SET Status = a.Status FROM @ReservedTemp a INNER JOIN Reserved b      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.EventId = b.EventId AND a.SectorNo = b.SectorNo  INSERT INTO Reserved (Seat, Status, CategNo, EventId, WareNo, SectorNo) SELECT a.Seat, a.Status, a.CategNo, a.EventId, a.WareNo, a.SectorNo FROM @ReservedTemp a LEFT OUTER JOIN Reserved b      ON a.Seat = b.Seat AND a.CategNo = b.CategNo AND a.EventId = b.EventId AND a.SectorNo = b.SectorNo WHERE b.Seat IS NULL; "
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
                objConn.Close()
                Exit Sub
            End Try
            objConn.Close()
        End With

        ' Invoicing runs only when the character at index 54 is 1. A Cancel books quantity -1 and
        ' filters on status 0, and any other action books quantity 1 and filters on status 1.
        ' Those are exactly the statuses written for counted seats, so the filter matches every
        ' line in strSaleSql.
        If pCurrentConfig.Substring(54, 1) = 1 Then
            ' Quantity and StatusFilter are Integers, so these string literals are converted on
            ' assignment and then concatenated into the SQL as numbers.
            Quantity = "1"
            StatusFilter = "1"
            If strType = "Cancel" Then
                Quantity = "-1"
                StatusFilter = "0"
            End If
            ' With no counted seats, for example a Reserve of only Tag 3 seats, no invoice is
            ' opened.
            If SeatsCount <> 0 Then
                Me.Hide()
                WindowState = FormWindowState.Minimized
                ' This form is hidden and minimized, then Sale is closed and shown again as an MDI
                ' child of MainMenu. Its New button is clicked before txtInvNo and txtInvYear are
                ' read below, and its Close button is disabled.
                My.Forms.Sale.Close()
                My.Forms.Sale.MdiParent = My.Forms.MainMenu
                My.Forms.Sale.Show()
                My.Forms.Sale.btnNew.PerformClick()
                My.Forms.Sale.btnClose.Enabled = False

                objSaleCommand = New SqlCommand
                ' Each line's Id comes from ROW_NUMBER ordered by seat, so seats A1 and A2 become
                ' Ids 1 and 2. Treatment reads brand, form and seat, then TextInfo. A sector with
                ' no Form row leaves the middle empty, giving for example "Gold--A1 " followed by
                ' TextInfo.
                With objSaleCommand
                    .Connection = objConn
                    .CommandTimeout = 300
                    ' A table variable lives for one batch only, so the INSERT lines of the
                    ' counted seats (strSaleSql) are replayed here. Earlier BillDetailsTemp rows
                    ' for this station are deleted first. Inner joins mean a seat gets a line only
                    ' if TicketInfo, Stock, Items and Brands all match.
                    .CommandText = "DECLARE @ReservedTemp TABLE (Seat varchar(max), Status int, CategNo int, EventId int, WareNo int, SectorNo int) " & strSaleSql & " DELETE FROM BillDetailsTemp WHERE StationId = @StationId; INSERT INTO BillDetailsTemp (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Treatment, PriceId, IsReturn) SELECT @BillNo AS BillNo, @BillYear AS BillYear, 'Sale' AS BillType, b.ProdNumber, " & Quantity & " AS Quantity, IteExpDate AS ExpDate,        0 AS Discount, c.AvgCost AS Cost, c.Sale AS Sale, c.Vat, IteWare AS WareNo, ROW_NUMBER() OVER (ORDER BY a.Seat) AS Id,        @StationId AS StationId, IteSiz AS Siz, IteCol AS Col, e.BrandName+ '-' +COALESCE(f.FormName, '') + '-' + a.Seat + ' ' + TextInfo AS Treatment, d.PriceId, 0 AS IsReturn FROM @ReservedTemp a INNER JOIN TicketInfo b ON a.EventId = b.EventId AND a.CategNo = b.CategNo AND a.SectorNo = b.SectorNo                      INNER JOIN Stock c ON b.ProdNumber = c.ProdNumber                      INNER JOIN Items d ON b.ProdNumber = d.IteNo                      INNER JOIN Brands e ON a.CategNo = e.BrandNo                      LEFT OUTER JOIN Form f ON a.SectorNo = f.FormNo WHERE a.Status = " & StatusFilter & " AND a.EventId = @EventId AND a.CategNo = @CategNo AND a.SectorNo = @SectorNo "
                    ' The bill number, year and station go in as parameters. StationId is the
                    ' machine name plus "Sale", which limits the DELETE to this station. The
                    ' event, category and sector filters use the combo selections rather than the
                    ' method's arguments, so a line is built only where both agree.
                    With .Parameters
                        .AddWithValue("@BillNo", My.Forms.Sale.txtInvNo.Text)
                        .AddWithValue("@BillYear", My.Forms.Sale.txtInvYear.Text)
                        .AddWithValue("@StationId", PcName & "Sale")
                        .AddWithValue("@EventId", cboEvents.SelectedValue)
                        .AddWithValue("@CategNo", cboCategory.SelectedValue)
                        .AddWithValue("@SectorNo", cboSector.SelectedValue)
                    End With
                    Try
                        ' An error is shown, but the Sale form stays open and its grid is still
                        ' loaded from BillDetailsTemp below.
                        objConn.Open()
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                    End Try
                    objConn.Close()
                End With

                ' Sale reloads its grid from BillDetailsTemp, recalculates its totals and ticks
                ' its treatment box.
                My.Forms.Sale.FillgrdDetails("BillDetailsTemp", False)
                My.Forms.Sale.CalculateTotals(False)
                My.Forms.Sale.ckBxTreatment.Checked = True
            End If
        End If
    End Sub
#End Region

End Class

' Manages the seat map panel of the reservations form. It colours seat buttons by sale status from
' a query that splits bill detail text into category, section and seat, and it adds pictures and
' rows of new seat buttons to the map. It also switches a mode that reveals hidden seats until
' they are saved, steps through events, and resizes or moves a selected control with four corner
' handles and a centre mover. Each handle shares a drag flag with its handlers: MouseDown sets it,
' MouseMove acts only while it is set, and MouseUp clears it. SetVisible hides all handles during
' a drag and shows them again afterwards. Query rows reach seat buttons only through the button
' Name, so a button is coloured only when its Name equals a returned seat text.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Partial Public Class Reservations
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has two modes. With pNotSold True, it finds reserved seats with Status 1 that no bill line
    ''' matches and colours them cyan. With pNotSold False, it finds seats with Status 0 that a bill
    ''' line does match and colours them orange. A zero event, category or sector argument turns
    ''' that filter off.
    ''' </summary>
    Private Sub SeatsNotSold(ByRef pPanel As Panel, ByVal pParaEventId As Integer, _
                        ByVal pParaCatNo As Integer, ByVal pParaSectorNo As Integer, ByVal pNotSold As Boolean)
        Dim SqlWhereEventId As String = ""
        ' The Else belongs to the inner If, so a nonzero id filters on alias a in not-sold mode
        ' and on b otherwise. In not-sold mode the outer join leaves b's columns null for
        ' unmatched seats, so a filter on b would drop exactly the rows being looked for.
        If pParaEventId <> 0 Then If pNotSold Then SqlWhereEventId = " AND a.EventId = @EventId " Else SqlWhereEventId = " AND b.EventId = @EventId "
        Dim SqlWhereCategNo As String = ""
        If pParaCatNo <> 0 Then If pNotSold Then SqlWhereCategNo = " AND a.CategNo = @CategNo " Else SqlWhereCategNo = " AND b.CategNo = @CategNo "
        Dim SqlWhereSectorNo As String = ""
        If pParaSectorNo <> 0 Then If pNotSold Then SqlWhereSectorNo = " AND a.SectorNo = @SectorNo " Else SqlWhereSectorNo = " AND b.SectorNo = @SectorNo "
        Dim SqlJoin As String = " LEFT OUTER "
        Dim NotSold As String = " a.Status = 1 AND b.Seat IS NULL "
        ' The inner join keeps only reserved rows that some bill line matches, which is why this
        ' mode needs no IS NULL test.
        If pNotSold = False Then SqlJoin = " INNER " : NotSold = " a.Status = 0 "

        Dim objAdapter As New SqlDataAdapter
        Dim objTable As New DataTable
        With objAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                ' Treatment is read as Category-Section-...-Seat, with Seat taken after the last
                ' dash. For "A-B-12": Category "A", Section "B", Seat "12"; for "A--12" (a category
                ' without sectors) the empty Section finds no sector and is taken as 0. The seat
                ' may be followed by a space and the ticket's text ("12 Gala"). VDetails stamps
                ' every bill row with @EventId, so that parameter is always referenced even when
                ' the event filter is off.
                .Connection = objConn : .CommandText = "WITH VTreat AS ( " & _
                    "     SELECT BillNo, BillYear, " & _
                    "            SUBSTRING(Treatment, 0, Charindex('-',Treatment)) AS Category, " & _
                    "            SUBSTRING(Treatment, Charindex('-',Treatment)+1, Charindex('-',Treatment, Charindex('-',Treatment)+1) - Charindex('-',Treatment)-1) AS Section,   " & vbTab & "         SUBSTRING(Treatment, (LEN(Treatment)+2) - Charindex('-',LTRIM(reverse(Treatment))), LEN(Treatment)) AS Seat " & _
                    "     FROM BillDetails " & _
                    "     WHERE Treatment IS NOT NULL AND Charindex('-',Treatment) <> 0), " & _
                    "VDetails AS ( " & _
                    "     SELECT BillNo, BillYear, @EventId AS EventId, BrandNo AS CategNo, COALESCE(FormNo, 0) AS SectorNo, Seat " & _
                    "     FROM VTreat LEFT OUTER JOIN Brands ON Category = BrandName " & vbTab & "              LEFT OUTER JOIN Form ON Section = FormName) " & _
                    "                                                             SELECT a.Seat FROM Reserved a " & SqlJoin & " JOIN VDetails b ON a.EventId = b.EventId AND (a.Seat = b.Seat OR b.Seat LIKE a.Seat + ' %') AND a.CategNo = b.CategNo AND a.SectorNo = b.SectorNo WHERE " & NotSold & " " & SqlWhereEventId & " " & SqlWhereCategNo & " " & SqlWhereSectorNo
                ' All three parameters are added every time, so the command text can refer to any
                ' of them whichever filters were switched on.
                .Parameters.AddWithValue("@EventId", pParaEventId)
                .Parameters.AddWithValue("@CategNo", pParaCatNo)
                .Parameters.AddWithValue("@SectorNo", pParaSectorNo)
            End With
            ' If the query fails, the message is shown and the table stays empty, so the loop
            ' below recolours nothing.
            Try
                .Fill(objTable)
            Catch SQLexc As SqlException
                MsgBox(SQLexc.Message)
            End Try
        End With
        ' Each returned seat is matched against the panel's buttons by Name, and only the first
        ' button with that Name is coloured. A seat with no such button is skipped, and buttons
        ' that match no row keep their current colour.
        For i As Integer = 0 To objTable.Rows.Count - 1
            For Each B As Control In pPanel.Controls
                If TypeOf B Is Button AndAlso B.Name = objTable.Rows(i)("Seat") Then
                    If pNotSold Then B.BackColor = Color.Cyan Else B.BackColor = Color.Orange
                    Exit For
                End If
            Next
        Next
    End Sub

    Private Sub btnSoldSeats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoldSeats.Click
        SeatsNotSold(PanelAllMap, cboEvents.SelectedValue, cboCategory.SelectedValue, cboSector.SelectedValue, False)
    End Sub

    ''' <summary>
    ''' Works as a two-state toggle keyed on the button caption. The first click reveals every
    ''' hidden seat button in pink with Tag 7 and locks the other actions. The second click saves
    ''' the button locations under "Hide", repaints through FillColors and restores the buttons.
    ''' </summary>
    Private Sub btnHide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHide.Click
        If btnHide.Text = "&Hide" Then
            btnHide.Text = "&Save" : btnClose.Text = "&Cancel"
            btnHide.Image = My.Resources.Save
            btnReserve.Enabled = False : btnConfirm.Enabled = False
            btnCancel.Enabled = False : btnRefresh.Enabled = False : btnModify.Enabled = False
            PanelTitle.Enabled = False
            For Each SeatButton As Control In PanelAllMap.Controls
                ' Only buttons that are hidden at that moment get Tag 7, which marks the seats
                ' revealed by this click.
                If TypeOf SeatButton Is Button AndAlso SeatButton.Visible = False Then
                    SeatButton.Visible = True : SeatButton.Tag = 7 : SeatButton.BackColor = Color.Pink
                End If
            Next
            Exit Sub
        Else
            SaveBtnLocations("Hide", PanelAllMap, cboCategory.SelectedValue, cboEvents.SelectedValue, pDTConfig.Rows(0)("WareNo"), cboSector.SelectedValue)
            FillColors(PanelAllMap, cboEvents.SelectedValue, cboCategory.SelectedValue, cboSector.SelectedValue)
            btnHide.Text = "&Hide" : btnClose.Text = "&Close"
            btnHide.Image = My.Resources.Hide
            btnReserve.Enabled = True : btnConfirm.Enabled = True
            btnCancel.Enabled = True : btnRefresh.Enabled = True : btnModify.Enabled = True
            btnFullMap.Enabled = True : PanelTitle.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' pFormName tells the shared list dialog to act as a picture picker, and the picked code is
    ''' read from pStrCode after the dialog closes. An empty code means nothing was picked, so no
    ''' picture is added.
    ''' </summary>
    Private Sub AddImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddImage.Click
        pFormName = "Pictures" : SuppliersList.ShowDialog(Me) : SuppliersList.Dispose()
        If Not pStrCode = "" Then AddPicture(pStrCode)
    End Sub

    ''' <summary>
    ''' Loads one Pics row by id. If there is no row, nothing is added. Otherwise a picture box is
    ''' placed at 100,100 on top of the map, named after the picture and tagged with its id.
    ''' </summary>
    Private Sub AddPicture(ByVal IntPicId As Integer)
        Dim objAdapter As New SqlDataAdapter
        Dim objTable As New DataTable
        With objAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn : .CommandText = "SELECT PicId, PicName, PicData FROM Pics WHERE PicId = @PicId "
                .Parameters.AddWithValue("@PicId", IntPicId)
            End With
            Try
                .Fill(objTable)
            Catch SQLexc As SqlException
                MsgBox(SQLexc.Message)
            End Try
        End With
        If Not objTable.Rows.Count = 0 Then
            Dim objPicBox As New PictureBox
            With objPicBox
                Try
                    Dim byteBLOBData() As Byte = objTable.Rows(0)("PicData")
                    ' The stream is left open because Image.FromStream needs its stream for as
                    ' long as the image is used.
                    Dim stmBLOBData As New System.IO.MemoryStream(byteBLOBData)
                    .Image = System.Drawing.Image.FromStream(stmBLOBData)
                Catch objEx As Exception
                    Dim byteBLOBData() As Byte = Nothing
                End Try
                .Name = objTable.Rows(0)("PicName")
                .Tag = objTable.Rows(0)("PicId")
                .SizeMode = PictureBoxSizeMode.Normal : .Location = New Point(100, 100) : .BringToFront()
            End With
            PanelAllMap.Controls.Add(objPicBox) : objPicBox.BringToFront()
            AddHandler objPicBox.Click, AddressOf cbDesignTime_Click
            ' A double-click removes the box from the map. The MouseDown, MouseUp and MouseMove
            ' handlers do nothing.
            AddHandler objPicBox.MouseDoubleClick, AddressOf PBox_MouseDoubleClick
            AddHandler objPicBox.MouseDown, AddressOf PBox_MouseDown
            AddHandler objPicBox.MouseUp, AddressOf PBox_MouseUp
            AddHandler objPicBox.MouseMove, AddressOf PBox_MouseMove
        End If
    End Sub

    Private Sub AddImageOld_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ofd As New OpenFileDialog
        ofd.ShowDialog() : ofd.Dispose()
        ' When the dialog is cancelled, FileName is empty, and in VB an empty string equals
        ' Nothing, so the method returns there.
        If ofd.FileName = Nothing Then Exit Sub
        PBox(1) = New PictureBox
        With PBox(1)
            .Image = System.Drawing.Image.FromFile(ofd.FileName) : .Name = ofd.FileName
            .Tag = 1 : .SizeMode = PictureBoxSizeMode.AutoSize : .Location = New Point(100, 100)
        End With
        ' AutoSize first sizes the box to the image. Switching to Zoom afterwards keeps that size
        ' and scales the image if the box is resized later.
        PanelAllMap.Controls.Add(PBox(1)) : PBox(1).SizeMode = PictureBoxSizeMode.Zoom
        AddHandler PBox(1).MouseDoubleClick, AddressOf PBox_MouseDoubleClick
        AddHandler PBox(1).MouseDown, AddressOf PBox_MouseDown
        AddHandler PBox(1).MouseUp, AddressOf PBox_MouseUp
        AddHandler PBox(1).MouseMove, AddressOf PBox_MouseMove
    End Sub

    Private Sub PBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub PBox_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub PBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub

    Private Sub PBox_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only the control that raised the event is removed from the panel.
        PanelAllMap.Controls.Remove(sender)
    End Sub

    ''' <summary>
    ''' Lays out txtSeatNbr buttons named and captioned "&lt;seat text&gt; &lt;n&gt;" from the
    ''' panel's top-left corner, left to right. A new row starts when the next button would pass the
    ''' panel's width.
    ''' </summary>
    Private Sub btnAddSeats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSeats.Click
        If txtSeatCateg.TextLength = 0 Then MsgBox("Enter Seat Name") : Exit Sub
        Dim IntTop As Integer = 0 : Dim IntLeft As Integer = 0
        Dim iRow As Integer = 0 : Dim CountDistance As Integer = 0
        For i As Integer = 1 To CInt(txtSeatNbr.Text)
            ' Each button is placed one pixel less than its size from the previous one, so
            ' neighbouring borders overlap. Example with width 40 on a 200-pixel panel: lefts 0,
            ' 39, 78, 117, 156. The next left is 195, and 195+40 > 200, so the sixth button starts
            ' a new row.
            If IntLeft + NewButtonSizeH > PanelAllMap.Width Then
                IntLeft = 0 : IntTop = IntTop + NewButtonSizeV - 1
                If CountDistance = 0 Then CountDistance = 1 Else CountDistance = 0
                iRow = CountDistance
            End If
            Dim NewButton As New Button
            With NewButton
                ' The Name is the value SeatsNotSold compares with the query's seat text.
                .Name = txtSeatCateg.Text & " " & i : .Parent = PanelAllMap
                .Location = New Point(IntLeft, IntTop)
                .Size = New Point(NewButtonSizeH, NewButtonSizeV) : .Text = txtSeatCateg.Text & " " & i
                .Tag = 0 : .Visible = True : .Enabled = True
                AddHandler NewButton.Click, AddressOf objButton_Click
                AddHandler NewButton.MouseEnter, AddressOf objButton_MouseEnter
            End With
            IntLeft = IntLeft + NewButtonSizeH - 1
        Next
    End Sub

    ''' <summary>
    ''' Normalises the count used by btnAddSeats. Text that is not numeric becomes "1", a decimal is
    ''' rounded by CInt ("2.6" becomes "3"), and "0" becomes "1".
    ''' </summary>
    Private Sub txtSeatNbr_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtSeatNbr.Leave
        Try
            txtSeatNbr.Text = CInt(txtSeatNbr.Text)
        Catch ex As Exception
            txtSeatNbr.Text = "1"
        End Try
        If txtSeatNbr.Text = "0" Then txtSeatNbr.Text = "1"
    End Sub

    ''' <summary>
    ''' Does nothing on an empty list or at the first event. Otherwise it selects the previous event
    ''' and reloads the map by clicking btnView.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrevious.Click
        If cboEvents.Items.Count = 0 OrElse cboEvents.SelectedIndex = 0 Then Exit Sub
        cboEvents.SelectedIndex -= 1
        btnView.PerformClick()
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        ' Mirrors btnPrevious_Click and stops at the last event.
        If cboEvents.Items.Count = 0 OrElse cboEvents.SelectedIndex = cboEvents.Items.Count - 1 Then Exit Sub
        cboEvents.SelectedIndex += 1
        btnView.PerformClick()
    End Sub

    ''' <summary>
    ''' MouseMove coordinates are relative to the handle, so e.X and e.Y are the drag offset. The
    ''' handle moves by that offset and the control grows by the opposite amount, which keeps its
    ''' bottom-right corner fixed. Example: e.X = -10 moves the handle 10 left and widens the
    ''' control by 10. The control is then set 4 pixels inside the handle.
    ''' </summary>
    Private Sub H_Top_Left_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Top_Left.MouseMove
        If Drag1 = False Then Exit Sub
        H_Top_Left.Left += e.X : H_Top_Left.Top += e.Y
        SelControl.Width += -e.X : SelControl.Height += -e.Y
        SelControl.Top = H_Top_Left.Top + 4 : SelControl.Left = H_Top_Left.Left + 4
        SetActive(SelControl)
    End Sub

    Private Sub H_Top_Right_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Top_Right.MouseMove
        ' Width follows e.X and height follows the opposite of e.Y. Top follows the handle and
        ' Left is left alone, so the bottom-left corner stays fixed.
        If Drag2 = False Then Exit Sub
        H_Top_Right.Left += e.X : H_Top_Right.Top += e.Y
        SelControl.Width += e.X : SelControl.Height += -e.Y
        SelControl.Top = H_Top_Right.Top + 4
        SetActive(SelControl)
    End Sub

    Private Sub H_Bottom_Right_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Bottom_Right.MouseMove
        ' Width and height both follow the drag, so the top-left corner stays fixed.
        If Drag3 = False Then Exit Sub
        H_Bottom_Right.Left += e.X : H_Bottom_Right.Top += e.Y
        SelControl.Width += e.X : SelControl.Height += e.Y
        SetActive(SelControl)
    End Sub

    Private Sub H_Bottom_Left_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Bottom_Left.MouseMove
        ' Width follows the opposite of e.X and height follows e.Y. Left follows the handle, so
        ' the top-right corner stays fixed.
        If Drag4 = False Then Exit Sub
        H_Bottom_Left.Left += e.X : H_Bottom_Left.Top += e.Y
        SelControl.Width += -e.X : SelControl.Height += e.Y
        SelControl.Left = H_Bottom_Left.Left + 4
        SetActive(SelControl)
    End Sub

    ''' <summary>
    ''' Centres the control on the mover's point 4 pixels in, since ((T+4)*2 - H)/2 equals T+4 -
    ''' H/2. Example: Mover.Top 100 and height 30 give a top of 89. With height 31 the result is
    ''' 88.5, which becomes 88 when rounded to Integer.
    ''' </summary>
    Private Sub Mover_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Mover.MouseMove
        If isMoving = False Then Exit Sub
        Mover.Left += e.X : Mover.Top += e.Y
        SelControl.Top = ((Mover.Top + 4) * 2 - SelControl.Height) / 2
        SelControl.Left = ((Mover.Left + 4) * 2 - SelControl.Width) / 2
        SetActive(SelControl)
    End Sub

    Private Sub H_Top_Left_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Top_Left.MouseDown
        ' The flag allows the matching MouseMove handler to act. The handles stay hidden until
        ' MouseUp clears the flag and shows them again.
        Drag1 = True : SetVisible(False)
    End Sub

    Private Sub H_Top_Right_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Top_Right.MouseDown
        Drag2 = True : SetVisible(False)
    End Sub

    Private Sub H_Bottom_Right_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Bottom_Right.MouseDown
        Drag3 = True : SetVisible(False)
    End Sub

    Private Sub H_Bottom_Left_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Bottom_Left.MouseDown
        Drag4 = True : SetVisible(False)
    End Sub

    Private Sub Mover_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Mover.MouseDown
        isMoving = True : SetVisible(False)
    End Sub

    Private Sub H_Top_Left_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Top_Left.MouseUp
        Drag1 = False : SetVisible(True)
    End Sub

    Private Sub H_Top_Right_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Top_Right.MouseUp
        Drag2 = False : SetVisible(True)
    End Sub

    Private Sub H_Bottom_Right_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Bottom_Right.MouseUp
        Drag3 = False : SetVisible(True)
    End Sub

    Private Sub H_Bottom_Left_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles H_Bottom_Left.MouseUp
        Drag4 = False : SetVisible(True)
    End Sub

    Private Sub Mover_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Mover.MouseUp
        isMoving = False : SetVisible(True)
    End Sub

    ''' <summary>
    ''' Shows or hides all five handles together without moving them.
    ''' </summary>
    Public Sub SetVisible(ByVal Visibility As Boolean)
        H_Top_Right.Visible = Visibility : H_Top_Left.Visible = Visibility
        H_Bottom_Right.Visible = Visibility : H_Bottom_Left.Visible = Visibility
        Mover.Visible = Visibility
    End Sub

End Class

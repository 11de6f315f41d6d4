' Handles loyalty-point and gift-card payments for the sale form against the SQL Server database
' reached through the shared AlvetraClass.objConn connection. The two click handlers read the card
' number in AlvetraClass.pStrLCard after the CardSwipe dialog closes. They check the balance left
' on that card against what the settlement grid already holds for it, then add a settlement row of
' type 7 (points) or type 8 (gift card). The shared AddPoint and GiftCard routines work from the
' settlement grid passed to them. AddPoint either credits points earned on the sale total, and may
' set a discount tier from current-year spending, or debits the points paid with; GiftCard adds
' each gift-card payment to that card's used amount.
Imports System.Data.SqlClient

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Updates the client's Points column, and possibly Discount, for one sale; client number 1 is
    ''' skipped. Current-year spending comes from three queries. If any of them fails, blnTotalsOk
    ''' turns false and the discount part is dropped, while the points update still runs.
    ''' </summary>
    Friend Shared Sub AddPoint(ByVal txtClientNo As TextBox, ByVal txtTotalTTC As TextBox, ByVal grdSettlment As DataGridView)
        Dim objConn As New SqlClient.SqlConnection
        Dim intEscape As Decimal = 0

        If intEscape = 0 Then
            objConn = AlvetraClass.objConn

            If txtClientNo.Text <> 1 Then
                Dim TotSales As Double = 0
                Dim PointsSetl As Double = 0
                Dim PointsSettlPrv As Double = 0
                Dim blnTotalsOk As Boolean = True

                Dim objDAClientSales As New SqlClient.SqlDataAdapter
                Dim objDAClientSetl As New SqlClient.SqlDataAdapter
                Dim objDAClientSetlPrv As New SqlClient.SqlDataAdapter
                Dim objDTClientSales As New DataTable
                Dim objDTClientSetl As New DataTable
                Dim objDTClientSetlPrv As New DataTable

                ' Sums BillTotalTtc * BillLowRate over the client's bills dated in the current
                ' calendar year. Client and year are both fixed in HAVING, so the grouping yields
                ' at most one row and Rows(0) holds the whole total.
                objDTClientSales.Clear()
                With objDAClientSales
                    .SelectCommand = New SqlClient.SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        .CommandText = _
                        "SELECT   SUM(BillTotalTtc * BillLowRate) AS Total " & _
                        "FROM     BillTitle " & _
                        "GROUP BY ClientNo, STR(YEAR(BillDate), 4) " & _
                        "HAVING   (STR(YEAR(BillDate), 4) = '" & Now.Year & "') AND (ClientNo = @ClientNo) "
                        .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)

                    End With
                    Try
                        .Fill(objDTClientSales)
                    Catch objException As SqlClient.SqlException
                        MsgBox(objException.Message)
                        blnTotalsOk = False
                    End Try
                End With
                ' With no bills this year the table is empty and TotSales stays 0.
                If objDTClientSales.Rows.Count Then
                    TotSales = objDTClientSales.Rows(0).Item("Total")
                End If

                ' Sums type 7 (points) settlements on this year's bills for the client, so
                ' spending paid with points does not count toward the discount tier.
                objDTClientSetl.Clear()
                With objDAClientSetl
                    .SelectCommand = New SqlClient.SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        .CommandText = _
                            "SELECT   BillSettl.Type, SUM(BillSettl.Amount) AS Amount, BillTitle.ClientNo " & _
                            "FROM     BillSettl INNER JOIN " & _
                            "BillTitle ON BillSettl.BillNo = BillTitle.BillNo AND " & _
                            "BillSettl.BillYear = BillTitle.BillYear " & _
                            "GROUP BY BillSettl.Type, BillTitle.ClientNo, STR(YEAR(BillTitle.BillDate), 4) " & _
                            "HAVING   (STR(YEAR(BillTitle.BillDate), 4) = '" & Now.Year & "') AND (BillTitle.ClientNo = @ClientNo) AND (BillSettl.Type = 7)"
                        .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)


                    End With
                    Try
                        .Fill(objDTClientSetl)
                    Catch objException As SqlClient.SqlException
                        MsgBox(objException.Message)
                        blnTotalsOk = False
                    End Try
                End With
                If objDTClientSetl.Rows.Count Then
                    PointsSetl = objDTClientSetl.Rows(0).Item("Amount")
                End If

                ' Same sum for type 7 settlements recorded on receipts (RecSettl joined to
                ' RecTitle) in the current year.
                objDTClientSetlPrv.Clear()
                With objDAClientSetlPrv
                    .SelectCommand = New SqlClient.SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        .CommandText = _
                            "SELECT   RecSettl.Type, SUM(RecSettl.Amount) AS Amount, RecTitle.ClientNo " & _
                            "FROM     RecSettl INNER JOIN " & _
                            "RecTitle ON RecSettl.RecNo = RecTitle.RecNo AND " & _
                            "RecSettl.RecYear = RecTitle.RecYear " & _
                            "GROUP BY RecSettl.Type, RecTitle.ClientNo, STR(YEAR(RecTitle.RecDate), 4) " & _
                            "HAVING   (STR(YEAR(RecTitle.RecDate), 4) = '" & Now.Year & "') AND (RecTitle.ClientNo = @ClientNo) AND (RecSettl.Type = 7)"
                        .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)

                    End With
                    Try
                        .Fill(objDTClientSetlPrv)
                    Catch objException As SqlClient.SqlException
                        MsgBox(objException.Message)
                        blnTotalsOk = False
                    End Try
                End With
                If objDTClientSetlPrv.Rows.Count Then
                    PointsSettlPrv = objDTClientSetlPrv.Rows(0).Item("Amount")
                End If

                ' Net spending, for example 8,000,000 of bills less 500,000 paid by points on
                ' bills and 300,000 on receipts gives TotSales = 7,200,000.
                TotSales = TotSales - (PointsSetl + PointsSettlPrv)

                Dim objDaPointDisc As New SqlClient.SqlDataAdapter
                Dim objDtPointDisc As New DataTable

                objDtPointDisc.Clear()
                With objDaPointDisc
                    .SelectCommand = New SqlClient.SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        ' Only the first LCard row is read; it supplies the tier thresholds
                        ' PointDisc1 to 3, Discount1 to 3, and the SaleAmount, PointCount and
                        ' PointValue used below. A failure here does not change blnTotalsOk.
                        .CommandText = "SELECT * FROM LCard"
                    End With
                    Try
                        .Fill(objDtPointDisc)
                    Catch objException As SqlClient.SqlException
                        MsgBox(objException.Message)
                    End Try
                End With
                With objDtPointDisc
                    If .Rows.Count Then
                        Dim TextDisc As Object = ""
                        ' Tiers are half-open ranges. With thresholds 1,000,000 / 5,000,000 /
                        ' 10,000,000, TotSales of 6,000,000 matches the second and appends ",
                        ' Discount = " with Discount2. Below PointDisc1 TextDisc stays empty and
                        ' Discount is left unchanged.
                        If TotSales >= .Rows(0).Item("PointDisc1") And TotSales < .Rows(0).Item("PointDisc2") Then
                            TextDisc = ", Discount = " & .Rows(0).Item("Discount1")
                        ElseIf TotSales >= .Rows(0).Item("PointDisc2") And TotSales < .Rows(0).Item("PointDisc3") Then
                            TextDisc = ", Discount = " & .Rows(0).Item("Discount2")
                        ElseIf TotSales >= .Rows(0).Item("PointDisc3") Then
                            TextDisc = ", Discount = " & .Rows(0).Item("Discount3")
                        End If
                        ' A failed total query would understate spending, so no discount is
                        ' written in that case.
                        If Not blnTotalsOk Then
                            TextDisc = ""
                        End If

                        Dim PointSet As Double = 0
                        ' Points earned = sale total rounded to two decimals × PointCount /
                        ' SaleAmount; a zero SaleAmount skips the division and earns nothing.
                        ' Example: total 150.00, PointCount 1, SaleAmount 10 gives 15 points.
                        If .Rows(0).Item("SaleAmount") <> 0 Then
                            Dim TotalPoints As New Decimal
                            TotalPoints = txtTotalTTC.Text
                            PointSet = (TotalPoints.ToString("n2") * .Rows(0).Item("PointCount")) / .Rows(0).Item("SaleAmount")
                        End If

                        Dim PointsUsed As Double = 0
                        Dim PayByAmount As Boolean = True
                        ' Any type 7 row marks the sale as paid with points. Its amount divided by
                        ' PointValue converts money back to points, e.g. 20,000 / 1,000 = 20
                        ' points. A zero PointValue still sets PayByAmount to False but adds no
                        ' points.
                        For I As Integer = 0 To grdSettlment.RowCount - 1
                            If grdSettlment.Rows(I).Cells("Type").Value = 7 Then
                                If .Rows(0).Item("PointValue") <> 0 Then
                                    PointsUsed = PointsUsed + (grdSettlment.Rows(I).Cells("Amount").Value / .Rows(0).Item("PointValue"))
                                End If
                                PayByAmount = False
                            End If
                        Next

                        Dim objCMDUpdatePoinst As New SqlCommand
                        With objCMDUpdatePoinst
                            .Connection = objConn
                            ' A sale either earns points or spends them, not both. When points
                            ' were used, PointSet and any discount are not applied, and only
                            ' PointsUsed is subtracted. COALESCE treats a NULL balance as 0.
                            If PayByAmount = True Then
                                .CommandText = "UPDATE Clients SET Points = COALESCE(Points, 0) +  " & PointSet & _
                                               TextDisc & " " & _
                                               "WHERE  ClientNo = @ClientNo"

                            ElseIf PayByAmount = False Then
                                .CommandText = "UPDATE Clients SET Points = COALESCE(Points, 0) -  " & PointsUsed & _
                                               " WHERE  ClientNo = @ClientNo"

                            End If
                            .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)
                            ' ExecuteNonQuery needs the connection open, whereas the adapters'
                            ' Fill calls above open and close a closed connection themselves.
                            ' Close follows the Try, so a SqlException still leaves the connection
                            ' closed.
                            objConn.Open()
                            Try
                                .ExecuteNonQuery()
                            Catch ex As SqlException
                                MessageBox.Show(ex.Message & " Error Points")
                            End Try
                            objConn.Close()
                        End With

                    End If
                End With
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds each type 8 (gift card) payment in the grid to the PayAmount of the GCard row with the
    ''' same card number. It runs one UPDATE per row and opens and closes the shared connection
    ''' around each. A SqlException shows its message and the loop carries on with the next row.
    ''' </summary>
    Friend Shared Sub GiftCard(ByVal grdSettlment As DataGridView)
        Dim objConn As New SqlClient.SqlConnection
        Dim intEscape As Decimal = 0

        If intEscape = 0 Then
            objConn = AlvetraClass.objConn

            For I As Integer = 0 To grdSettlment.RowCount - 1
                If grdSettlment.Rows(I).Cells("Type").Value = 8 Then
                    Dim objCMDUpdatePoinst As New SqlCommand
                    With objCMDUpdatePoinst
                        .Connection = objConn
                        ' A CardNo with no GCard row updates nothing and raises no error.
                        .CommandText = "UPDATE GCard SET PayAmount = COALESCE(PayAmount, 0) +  @Amount WHERE  CardNo = @CardNo "
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Amount", Convert.ToDecimal(grdSettlment.Rows(I).Cells("Amount").Value))
                        .Parameters.AddWithValue("@CardNo", grdSettlment.Rows(I).Cells("CardNo").Value)
                        objConn.Open()
                        Try
                            .ExecuteNonQuery()
                        Catch ex As SqlException
                            MessageBox.Show(ex.Message)
                        End Try
                        objConn.Close()
                    End With
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Pays part of the sale with loyalty points from a swiped card. The check is done in money,
    ''' not points: the client's points times PointValue, less the type 7 rows already in the grid
    ''' for the same card.
    ''' </summary>
    Private Sub btnPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayPoints.Click
        Dim objConn As New SqlClient.SqlConnection
        Dim intEscape As Decimal = 0

        CardSwipe.ShowDialog(Me)
        CardSwipe.Dispose()

        ' An empty card number after the dialog leaves the handler with nothing to do.
        If AlvetraClass.pStrLCard <> "" Then

            If intEscape = 0 Then

                objConn = AlvetraClass.objConn

                Dim objDA_Client As New SqlClient.SqlDataAdapter
                Dim objDT_Client As New DataTable

                objDT_Client.Clear()
                With objDA_Client
                    .SelectCommand = New SqlClient.SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        ' Finds the client that owns the card; a NULL Points value reads as 0.
                        .CommandText = "SELECT ClientNo, CLientName, COALESCE(Points,0) AS Points " & _
                                       "FROM Clients WHERE LCard = @Lcard"
                        .Parameters.AddWithValue("@LCard", AlvetraClass.pStrLCard)
                    End With
                    .Fill(objDT_Client)
                End With
                If objDT_Client.Rows.Count Then
                    ' The balance is kept in the form's TotPoints for the check below.
                    TotPoints = objDT_Client.Rows(0).Item("Points")
                    ' Switching to the card's client reloads organisation info and, except for
                    ' client 1, the client balance; the same client keeps the current screen.
                    If txtClientNo.Text <> objDT_Client.Rows(0).Item("ClientNo") Then
                        txtClientNo.Text = objDT_Client.Rows(0).Item("ClientNo")
                        txtClientName.ReadOnly = True

                        lblTotalRest.Text = Nothing

                        If txtClientNo.Text <> 1 Then
                            GetClientBalance(txtClientNo.Text, txtOrgNo.Text, True)
                        End If

                        GetClientOrgInfo()
                    End If

                    Dim objDaPointDisc As New SqlClient.SqlDataAdapter
                    Dim objDtPointDisc As New DataTable

                    objDtPointDisc.Clear()
                    With objDaPointDisc
                        .SelectCommand = New SqlClient.SqlCommand
                        With .SelectCommand
                            .Connection = objConn
                            .CommandText = "SELECT * FROM LCard"
                        End With
                        Try
                            .Fill(objDtPointDisc)
                        Catch objException As SqlClient.SqlException
                            MsgBox(objException.Message)
                        End Try
                    End With
                    With objDtPointDisc
                        If .Rows.Count Then
                            ' An amount of 0 defaults to the whole sale total converted by
                            ' txtRate, e.g. 100.00 × 1,500 = 150,000.00.
                            If txtSettLL.Text = 0 Then
                                txtSettLL.Text = CDec(CDbl(txtTotalTTC.Text) * CDbl(txtRate.Text)).ToString("n2")
                            End If

                            Dim PointsUsed As Double = 0
                            For I As Integer = 0 To grdSettlment.RowCount - 1
                                ' Only rows for this same card count, so pressing the button again
                                ' cannot spend the same points twice. Amounts here stay in money,
                                ' unlike AddPoint, which divides by PointValue.
                                If grdSettlment.Rows(I).Cells("Type").Value = 7 AndAlso grdSettlment.Rows(I).Cells("CardNo").Value = AlvetraClass.pStrLCard Then
                                    PointsUsed = PointsUsed + (grdSettlment.Rows(I).Cells("Amount").Value)
                                End If
                            Next

                            Dim TotalPoints As Double
                            TotalPoints = TotPoints * .Rows(0).Item("PointValue")

                            ' Example: 50 points at PointValue 1,000 are worth 50,000. With 20,000
                            ' already in the grid, 30,000 remains, so a request of 45,000 shows
                            ' "Have Only 30 Points, Need More Than 45 Points". The amount box is
                            ' then capped at 30,000.00 for another press.
                            If TotalPoints - PointsUsed < CDbl(txtSettLL.Text) Then
                                MsgBox(txtClientName.Text & " Have Only " & CInt((TotalPoints - PointsUsed) / .Rows(0).Item("PointValue")) & _
                                        " Points, Need More Than " & CInt(txtSettLL.Text / .Rows(0).Item("PointValue")) & " Points To Paid By Card", _
                                        MsgBoxStyle.Information, "Attention")
                                txtSettLL.Text = CDec(TotalPoints - PointsUsed).ToString("n2")
                                txtSettLL.Focus()
                                txtSettLL.SelectAll()
                            Else
                                ' Adds the points payment as a type 7 row tagged with the card
                                ' number; AddPoint converts this row back to points. The entry and
                                ' change boxes are then cleared and focus moves to whichever
                                ' button is in save mode.
                                SettlAddRow("Points", 7, CDec(txtSettLL.Text).ToString("n2"), "L.L.", "1", "1", "0", AlvetraClass.pStrLCard, Nothing, Date.MinValue, Nothing, Nothing)
                                txtSettLL.Text = "0.00"
                                txtSettUS.Text = "0.00"
                                txtRetLL.Text = "0.00"
                                txtRetUS.Text = "0.00"

                                If btnNew.Text = "&Save" Then
                                    btnNew.Focus()
                                ElseIf btnModify.Text = "&Save" Then
                                    btnModify.Focus()
                                End If
                            End If

                        End If
                    End With


                Else
                    ' No client owns this card number.
                    MsgBox("Invalid Card", MsgBoxStyle.Critical, "Attention")
                End If
            Else
                MsgBox("No Connection With Server", MsgBoxStyle.Critical, "Attention")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the points button, for a gift card. The remaining balance is Amount less
    ''' PayAmount from GCard, less the type 8 rows already in the grid for the same card. An unknown
    ''' card shows Invalid Card.
    ''' </summary>
    Private Sub btnPayGift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayGift.Click
        Dim objConn As New SqlClient.SqlConnection
        Dim intEscape As Decimal = 0

        CardSwipe.ShowDialog(Me)
        CardSwipe.Dispose()

        If AlvetraClass.pStrLCard <> "" Then

            If intEscape = 0 Then

                objConn = AlvetraClass.objConn

                Dim objDaGiftCard As New SqlClient.SqlDataAdapter
                Dim objDtGiftCard As New DataTable

                With objDaGiftCard
                    .SelectCommand = New SqlClient.SqlCommand
                    With .SelectCommand
                        .Connection = objConn
                        .CommandText = "SELECT (Amount - COALESCE(PayAmount, 0)) AS Rest " & _
                                       "FROM GCard WHERE CardNo = @CardNo"
                        .Parameters.AddWithValue("@CardNo", AlvetraClass.pStrLCard)
                    End With
                    .Fill(objDtGiftCard)
                End With
                With objDtGiftCard
                    If .Rows.Count Then
                        ' An amount of 0 defaults to the full sale total times txtRate, as in the
                        ' points handler.
                        If txtSettLL.Text = 0 Then
                            txtSettLL.Text = CDec(CDbl(txtTotalTTC.Text) * CDbl(txtRate.Text)).ToString("n2")
                        End If
                        Dim PointsUsed As Double = 0
                        For I As Integer = 0 To grdSettlment.RowCount - 1
                            If grdSettlment.Rows(I).Cells("Type").Value = 8 AndAlso grdSettlment.Rows(I).Cells("CardNo").Value = AlvetraClass.pStrLCard Then
                                PointsUsed = PointsUsed + (grdSettlment.Rows(I).Cells("Amount").Value)
                            End If
                        Next
                        ' Example: a Rest of 50,000 with 20,000 already in the grid leaves 30,000,
                        ' so a 40,000 request is refused and the box is set to 30,000.00.
                        If .Rows(0).Item("Rest") - PointsUsed < txtSettLL.Text Then
                            MsgBox("Operation Can Not Complete!, Card Balance is " & CDec(.Rows(0).Item("Rest") - PointsUsed).ToString("n2"), MsgBoxStyle.Information, "Attention")
                            txtSettLL.Text = CDec(.Rows(0).Item("Rest") - PointsUsed).ToString("n2")
                            txtSettLL.Focus()
                            txtSettLL.SelectAll()
                        Else
                            ' The type 8 row carries the card number in CardNo, which GiftCard
                            ' reads to raise that card's PayAmount.
                            SettlAddRow("Gift Card", 8, CDec(txtSettLL.Text).ToString("n2"), "L.L.", "1", "1", "0", AlvetraClass.pStrLCard, Nothing, Date.MinValue, Nothing, Nothing)
                            txtSettLL.Text = "0.00"
                            txtSettUS.Text = "0.00"
                            txtRetLL.Text = "0.00"
                            txtRetUS.Text = "0.00"

                            If btnNew.Text = "&Save" Then
                                btnNew.Focus()
                            ElseIf btnModify.Text = "&Save" Then
                                btnModify.Focus()
                            End If
                        End If
                    Else
                        MsgBox("Invalid Card", MsgBoxStyle.Critical, "Attention")
                    End If
                End With
            Else
                MsgBox("No Connection With Server", MsgBoxStyle.Critical, "Attention")
            End If
        End If

    End Sub

End Class

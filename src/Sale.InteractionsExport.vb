' Checks the lines of the bill in grdDetails against the database and reacts on the form: it
' colors rows whose products interact with, or can replace, other products on the same bill, warns
' about the client's diseases and the product's contraindications, and shows the stock left
' against its minimum. It also exports a saved bill to the database reached through objConn2 and
' the pSvrDbo prefix, and builds settlement rows in DTSaleSettl. Several checks are switched on or
' off by single characters of pCurrentConfig, at positions 39, 41, 42 and 65. UpdateDataGridView
' is set False while rows are restyled by code. Export runs as separate commands, each committed
' on its own, so stopping midway keeps the steps already done.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Sale
    Inherits System.Windows.Forms.Form

    Private Sub FillInteraction()
        ' An empty grid has no rows to mark, so no query is run.
        If grdDetails.RowCount = 0 Then Exit Sub

        Dim strTable As String = "BillDetails"
        Dim strWhere As String = "WHERE e.BillNo = @InvNo AND e.BillYear = @InvYear "

        ' While a bill is being entered or changed, a button caption reads "&Save", and its lines
        ' are still in BillDetailsTemp under this station's id. Otherwise the saved BillDetails
        ' rows are read by bill number and year.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            strTable = "BillDetailsTemp"
            strWhere = "WHERE e.StationId = @StationId "
        End If

        Dim SqlDaInter As New SqlDataAdapter
        Dim DtInter As New DataTable
        With SqlDaInter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Altern collects the generic groups of every product on the bill. The main select
                ' keeps the bill products whose generic appears as InterNo in InterGen against one
                ' of those groups. It keeps the highest level per product and appends it to the
                ' name, so level 3 gives "Name  (Interaction Level: 3)".
                .CommandText = _
                             "WITH Altern AS    (Select a.PhgNo     " & _
                             "FROM Generic a INNER JOIN ProdGen b ON a.PhgNo = b.GenerNo " & _
                             "                    INNER JOIN " & strTable & " e ON e.ProdNumber = b.ProdNumber " & strWhere & ")  " & _
                             "SELECT a.ProdNumber AS Code, a.ProdName + '  (Interaction Level: ' + LTRIM(STR(MAX(c.LevelNo)))+')' AS Description, MAX(c.LevelNo) AS LevelNo " & _
                             "FROM  Stock a INNER JOIN ProdGen b ON a.ProdNumber = b.ProdNumber " & _
                             "      INNER JOIN InterGen c ON c.InterNo = b.GenerNo " & _
                             "      INNER JOIN Altern d ON c.GenerNo = d.PhgNo " & _
                             "      INNER JOIN " & strTable & " e ON e.ProdNumber = b.ProdNumber " & strWhere & _
                             " GROUP BY a.ProdNumber, a.ProdName "
                ' All three parameters are added whichever WHERE text was chosen; only the ones
                ' named in that text take part.
                With .Parameters
                    .AddWithValue("@InvNo", txtInvNo.Text)
                    .AddWithValue("@InvYear", txtInvYear.Text)
                    .AddWithValue("@StationId", PcName & "Sale")
                End With
            End With
            ' On a SQL error the message is shown and DtInter stays empty, so the loops below
            ' change nothing.
            Try
                .Fill(DtInter)
            Catch SqlExc As SqlException
                MsgBox(SqlExc.Message)
            End Try
        End With
        ' Stays False after this method in view mode; it is set back to True only in Save mode
        ' below.
        UpdateDataGridView = False

        Dim intInterLevelNo As Integer
        ' Every grid row whose Code matches a result row is styled by level: 1 green on light
        ' blue, 2 blue on pink, 3 red on yellow, 4 red on pink. Any other level leaves the colors
        ' as they are, but the Description is still replaced.
        For intInter As Integer = 0 To DtInter.Rows.Count - 1
            intInterLevelNo = CInt(DtInter.Rows(intInter)("LevelNo"))
            With grdDetails
                For intRowIndex As Integer = 0 To .RowCount - 1
                    If DtInter.Rows(intInter)("Code") = .Rows(intRowIndex).Cells("Code").Value Then
                        If intInterLevelNo = 1 Then
                            .Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Green
                            .Rows(intRowIndex).DefaultCellStyle.BackColor = Color.LightBlue
                        ElseIf intInterLevelNo = 2 Then
                            .Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Blue
                            .Rows(intRowIndex).DefaultCellStyle.BackColor = Color.Pink
                        ElseIf intInterLevelNo = 3 Then
                            .Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
                            .Rows(intRowIndex).DefaultCellStyle.BackColor = Color.Yellow
                        ElseIf intInterLevelNo = 4 Then
                            .Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
                            .Rows(intRowIndex).DefaultCellStyle.BackColor = Color.Pink
                        End If
                        .Rows(intRowIndex).Cells("Description").Value = DtInter.Rows(intInter)("Description")
                    End If
                Next intRowIndex
            End With
        Next intInter

        ' Save mode is tested with the same captions as above, so the flag comes back on only
        ' while editing.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            UpdateDataGridView = True
        End If
    End Sub

    Private Sub Alternative()
        ' No rows means nothing to compare, so DA24 and DT24 are left untouched.
        If grdDetails.RowCount = 0 Then Exit Sub

        ' DT24 and DA24 are form fields reused for each grid row; the table is cleared again
        ' before every Fill so results do not pile up.
        DT24.Clear()

        With DA24
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            For Row As Integer = 0 To grdDetails.RowCount - 1
                ' The grid's blank entry row has no product, so it is not looked up. It is still
                ' scanned by the inner loop below.
                If grdDetails.Rows(Row).IsNewRow Then Continue For
                ' Returns the other products that share a generic group with this row's product,
                ' excluding the product itself.
                .SelectCommand.CommandText = _
                              "WITH Altern AS (Select Generic.PhgNo " & _
                              "FROM Generic INNER JOIN ProdGen ON Generic.PhgNo = ProdGen.GenerNo  " & _
                              "WHERE ProdGen.ProdNumber = @ProdNumber) " & _
                              "SELECT DISTINCT Stock.ProdNumber, Stock.ProdName " & _
                              "FROM   ProdGen INNER JOIN Stock ON ProdGen.ProdNumber = Stock.ProdNumber INNER JOIN " & _
                              "       Altern ON ProdGen.GenerNo = Altern.PhgNo " & _
                              "WHERE  Stock.ProdNumber <> @ProdNumber" & _
                              " ORDER BY Stock.ProdName "
                .SelectCommand.Parameters.Clear()
                ' A row with no Code sends NULL, which equals nothing in SQL, so that row finds no
                ' alternatives.
                .SelectCommand.Parameters.AddWithValue("@ProdNumber", If(grdDetails.Rows(Row).Cells("Code").Value, DBNull.Value))

                DT24.Clear()
                .Fill(DT24)
                ' Every grid row holding one of the alternatives is colored brown on aquamarine.
                ' Two bill lines that can replace each other therefore both get colored.
                For Row2 As Integer = 0 To DT24.Rows.Count - 1
                    For Row1 As Integer = 0 To grdDetails.RowCount - 1
                        If DT24.Rows(Row2)("ProdNumber") = grdDetails.Rows(Row1).Cells("Code").Value Then
                            grdDetails.Rows(Row1).DefaultCellStyle.ForeColor = Color.Brown
                            grdDetails.Rows(Row1).DefaultCellStyle.BackColor = Color.Aquamarine
                        End If
                    Next Row1
                Next Row2
            Next Row
        End With
    End Sub

    Private Sub CheckDiseasesInteract(ByVal intRowIndex As Integer)
        ' A "0" at position 41 of pCurrentConfig turns the disease check off. The character is
        ' compared with the number 0.
        If pCurrentConfig.Substring(41, 1) = 0 Then Exit Sub

        If grdDetails.RowCount = 0 Then Exit Sub

        Dim DaCheckDiseases As New SqlDataAdapter
        Dim DtCheckDiseases As New DataTable
        With DaCheckDiseases
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = _
                    "SELECT ProdGen.ProdNumber, Stock.ProdName, InterDisGen.DiseaseNo, Diseases.DiseaseName, DisCli.ClientNo " & _
                    "FROM   InterDisGen INNER JOIN ProdGen ON InterDisGen.GenerNo = ProdGen.GenerNo " & _
                    "INNER JOIN        DisCli ON InterDisGen.DiseaseNo = DisCli.DiseaseNo INNER JOIN " & _
                    "       Diseases ON DisCli.DiseaseNo = Diseases.DiseaseNo INNER JOIN " & _
                    "       Stock ON ProdGen.ProdNumber = Stock.ProdNumber " & _
                    "WHERE  ProdGen.ProdNumber = @ProdNo AND DisCli.ClientNo = @ClientNo "

                ' The product comes from the first six characters of pProdNumber, not from the
                ' grid row, so pProdNumber must be at least six characters long. intRowIndex only
                ' picks the row to color.
                .Parameters.AddWithValue("@ProdNo", pProdNumber.Substring(0, 6))
                .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)
            End With
            Try
                ' A failure here is reported to the user, and the check stops without marking the line.
                .Fill(DtCheckDiseases)
            Catch Exc As Exception
                MsgBox(Exc.Message, MsgBoxStyle.Critical, "Attention")
                Exit Sub
            End Try
        End With

        ' Rows are returned only when the product's generic is linked in InterDisGen to a disease
        ' that DisCli records for this client.
        If DtCheckDiseases.Rows.Count = 0 Then Exit Sub

        ' Only the first matching disease and product are named, even when several rows are
        ' returned.
        UpdateDataGridView = False
        MsgBox("Attention Client " & txtClientName.Text & " has " & DtCheckDiseases.Rows(0)("DiseaseName") & " Disease! " & vbCrLf & _
            "You can not give him " & DtCheckDiseases.Rows(0)("ProdName"), MsgBoxStyle.Critical, "Attention")
        grdDetails.Rows(intRowIndex).DefaultCellStyle.ForeColor = Color.Red
        grdDetails.Rows(intRowIndex).DefaultCellStyle.BackColor = Color.Yellow
        UpdateDataGridView = True
    End Sub

    Private Sub CheckContraIndications()
        ' Both switches, at positions 65 and 42, must be non-zero for the check to run.
        If pCurrentConfig.Substring(65, 1) = 0 Then Exit Sub

        If pCurrentConfig.Substring(42, 1) = 0 Then Exit Sub

        If grdDetails.RowCount = 0 Then Exit Sub

        Dim DaCheckContra As New SqlDataAdapter
        Dim DtCheckContra As New DataTable
        With DaCheckContra
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT Contra, ContraName FROM Stock WHERE ProdNumber = @ProdNumber "

                .Parameters.AddWithValue("@ProdNumber", pProdNumber)
            End With
            Try
                ' After a SQL error the table is empty, so the method ends at the row-count test
                ' below.
                .Fill(DtCheckContra)
            Catch SqlExc As SqlException
                MsgBox(SqlExc.Message)
            End Try
        End With

        If DtCheckContra.Rows.Count = 0 Then Exit Sub

        If DtCheckContra.Rows(0)("Contra") Is DBNull.Value Then Exit Sub

        ' Contra is read as a string of flags, one character each. Each character is compared
        ' numerically with 1, so every character must be a digit.
        Dim strCheck As String = DtCheckContra.Rows(0)("Contra")
        Dim blCheck As Boolean = False
        ' Any "1" in the string raises the warning; for example "0010" sets blCheck.
        For intContra As Integer = 0 To strCheck.Length - 1
            If strCheck.Substring(intContra, 1) = 1 Then
                blCheck = True
            End If
        Next intContra

        If blCheck Then
            ' The text from MedicalContra for the flag string is followed by ContraName and shown
            ' in lblMessage, together with a beep.
            lblMessage.Text = "Warning: " & MedicalContra(DtCheckContra.Rows(0)("Contra")) & DtCheckContra.Rows(0)("ContraName")
            MessageBeep(1)
        End If
    End Sub

    Private Sub CalculateTotQtyStock(ByVal intProdNumber As Integer)
        ' The warning label is cleared first, so it is also empty when the query fails and the
        ' method leaves early.
        lblContra.Text = ""

        Dim DaQtyStock As SqlDataAdapter
        Dim DtQtyStock As DataTable
        Dim intQty As Double = 0
        Dim intQtyMin As Double = 0

        DaQtyStock = New SqlDataAdapter
        DtQtyStock = New DataTable

        With DaQtyStock
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' The stock figure is the sum of IteQty over all Items rows of the product, minus
                ' SumQty from ViewSumQtyBillDTemp, the bills still being entered. For example, 20
                ' in Items and 3 on open bills gives 17. Missing sides count as 0 through the LEFT
                ' JOINs and COALESCE.
                .CommandText = _
                "WITH ExstQty AS (" & _
                "       SELECT IteNo AS ProdNumber, SUM(COALESCE(IteQty, 0)) AS Qty " & _
                "       FROM Items " & _
                "       WHERE IteNo = @Code " & _
                "       GROUP BY IteNo) " & _
                "     ,SaleQty AS (" & _
                "       SELECT ProdNumber, SUM(COALESCE(SumQty, 0)) AS Qty " & _
                "       FROM ViewSumQtyBillDTemp" & _
                "       WHERE ProdNumber = @Code " & _
                "       GROUP BY ProdNumber) " & _
                " " & _
                "SELECT (COALESCE(b.Qty,0.00) - COALESCE(c.Qty,0.00)) AS Qty, a.QtyMin " & _
                "FROM    Stock a LEFT OUTER JOIN ExstQty b ON a.ProdNumber = b.ProdNumber " & _
                "                LEFT OUTER JOIN SaleQty c ON a.ProdNumber = c.ProdNumber " & _
                "WHERE   a.ProdNumber = @Code "

                .Parameters.AddWithValue("@Code", intProdNumber)
            End With
            Try
                .Fill(DtQtyStock)
            Catch SqlExc As SqlException
                ' On a SQL error txtQtyStock keeps its previous value.
                Exit Sub
            End Try
        End With

        ' A product missing from Stock returns no row, so both quantity and minimum stay 0.
        If DtQtyStock.Rows.Count > 0 Then
            intQty = DtQtyStock.Rows(0)("Qty")
            intQtyMin = DtQtyStock.Rows(0)("QtyMin")
        End If
        txtQtyStock.Text = intQty
        lblContra.Text = ""

        ' With switch 39 on, reaching the minimum warns too: 5 left with a minimum of 5 shows the
        ' warning.
        If pCurrentConfig.Substring(39, 1) = 1 Then
            If intQty <= intQtyMin Then
                lblContra.Text = "Warning: The minimum quantity for this item has been reached! "
                MessageBeep(1)
            End If
        End If


    End Sub

    Private Sub ExportData()
        Dim SqlDaAN As SqlDataAdapter
        Dim DtAN As DataTable
        Dim AutoNumberExport As Integer

        ' Export runs only when pLocType is 1; otherwise the method does nothing.
        If pLocType = 1 Then
            Dim blExport As Boolean = True
            ' The new bill number is read through objConn2: the highest BillNo of the year plus 1,
            ' or 1 when that year has no bills. For example, a highest number of 41 gives 42.
            SqlDaAN = New SqlDataAdapter( _
                      "SELECT COALESCE(MAX(BillNo), 0)+1 AS AutoNumber " & _
                      "From BillTitle WHERE BillYear = @BillYear", objConn2)
            SqlDaAN.SelectCommand.Parameters.AddWithValue("@BillYear", txtInvYear.Text)
            DtAN = New DataTable

            Try
                DtAN.Clear()
                SqlDaAN.Fill(DtAN)
                AutoNumberExport = DtAN.Rows(0)("AutoNumber")
            Catch Exc As Exception
                ' Any failure here, including an unreachable server, stops the export before
                ' anything is written.
                blExport = False
                MsgBox("No Connection")
            End Try

            If blExport Then
                PrgsBar.Minimum = 0
                PrgsBar.Maximum = 4
                PrgsBar.Value = 0
                PrgsBar.Step = 1
                PrgsBar.Visible = True

                Dim komentCommand As SqlCommand
                komentCommand = New SqlCommand
                With komentCommand
                    .Connection = objConn
                    ' ExecuteNonQuery needs an open connection, unlike Fill, so objConn is opened
                    ' by hand and must be closed when this runs.
                    objConn.Open()

                    ' These parameters stay on the command for every statement below, which each
                    ' change only CommandText.
                    With .Parameters
                        .AddWithValue("@BillNo", txtInvNo.Text)
                        .AddWithValue("@BillYear", txtInvYear.Text)
                    End With

                    ' Copies the local bill title into the pSvrDbo BillTitle under the new number,
                    ' keeping BillYear and writing Sent as 1. The number is written into the SQL
                    ' text.
                    .CommandText = _
                          "INSERT INTO " & pSvrDbo & ".BillTitle " & _
                          "      (BillNo, BillYear, ClientNo, EmpNo, BillDate, BillCurrency, BillLowRate, BillTotalTtc, BillTotalVat, BillTotal, BillTotalWithVat, BillGlobalDisc, BillProfit, BillRealTotal, ClientName, Credit, OrgNo, BillRef, TWareNo, Sent) " & _
                          "SELECT " & AutoNumberExport & " AS AutoNumber, " & _
                          "      BillYear, ClientNo, EmpNo, BillDate, BillCurrency, BillLowRate, BillTotalTtc, BillTotalVat, BillTotal, BillTotalWithVat, BillGlobalDisc, BillProfit, BillRealTotal, ClientName, Credit, OrgNo, BillRef, TWareNo, 1 AS sent " & _
                          " FROM   BillTitle WHERE BillNo = @BillNo AND BillYear = @BillYear; "

                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch komentExc As SqlException
                        ' On failure the connection is closed and export stops; nothing has been
                        ' written by this command.
                        MessageBox.Show("Error IN Export TX/1 " & komentExc.Message)
                        objConn.Close()
                        Exit Sub
                    End Try

                    ' Copies the detail lines under the same new number. If this fails, the title
                    ' copied above stays in place.
                    .CommandText = _
                          "INSERT INTO " & pSvrDbo & ".BillDetails " & _
                          "       (BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col) " & _
                          "SELECT " & AutoNumberExport & " AS AutoNumber, BillYear, BillType, ProdNumber, Quantity, ExpDate, Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col " & _
                          "FROM   BillDetails WHERE BillNo = @BillNo AND BillYear = @BillYear; "
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch komentExc As SqlException
                        MessageBox.Show("Error TX/2 " & komentExc.Message)
                        objConn.Close()
                        Exit Sub
                    End Try

                    ' Copies the settlement lines under the same new number.
                    .CommandText = _
                        "INSERT INTO " & pSvrDbo & ".BillSettl (BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo) " & _
                        "SELECT " & AutoNumberExport & " AS BillNo, BillYear, Type, Amount, CurrNo, Rate, CheckId, CardNo " & _
                        "FROM   BillSettl WHERE  BillNo = @BillNo AND BillYear = @BillYear; "

                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch komentExc As SqlException
                        MessageBox.Show("Error TX/3 " & komentExc.Message)
                        objConn.Close()
                        Exit Sub
                    End Try

                    objConn.Close()

                    '*** Update IteKom<---IteCom-Quantity
                    .Connection = objConn2
                    objConn2.Open()
                    ' Runs through objConn2 and lowers each Items batch by the summed quantity
                    ' that ViewSumQtyBillD holds for the new bill number. The match key joins
                    ' product, expiry month and year, warehouse, size and color on both sides. A
                    ' missing expiry becomes "0" and a missing size or color "00" on each side, so
                    ' only the same batch is reduced.
                    .CommandText = _
                        "UPDATE Items " & _
                        "SET Items.IteQty = Items.IteQty - ViewSumQtyBillD.SumQuantity " & _
                        "FROM Items INNER JOIN ViewSumQtyBillD " & _
                        "ON Items.IteNo = ViewSumQtyBillD.ProdNumber " & _
                        "WHERE ViewSumQtyBillD.BillNo = " & AutoNumberExport & " " & _
                        "AND ViewSumQtyBillD.BillYear = @BillYear " & _
                        "AND LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR(WareNo)) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00')) =   LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')); "
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch komentExc As SqlException
                        MessageBox.Show("Error TX/3 " & komentExc.Message)
                        objConn2.Close()
                        Exit Sub
                    End Try

                    '********* Update Send = 1
                    objConn2.Close()
                    .Connection = objConn
                    objConn.Open()
                    ' The local bill is marked as sent only after all the steps above have
                    ' succeeded.
                    .CommandText = "UPDATE BillTitle SET Sent = 1 WHERE BillNo = @BillNo AND BillYear = @BillYear "
                    Try
                        .ExecuteNonQuery()
                        PrgsBar.PerformStep()
                    Catch komentExc As SqlException
                        MessageBox.Show("Error TX/4 " & komentExc.Message)
                        objConn.Close()
                        Exit Sub
                    End Try

                    objConn.Close()
                    PrgsBar.Visible = False
                End With
            End If
        End If
    End Sub

    Public Sub SettlAddRow(ByVal sType As String, _
                       ByVal sTypeNo As Integer, _
                       ByVal sAmount As Decimal, _
                       ByVal sCurrSymb As String, _
                       ByVal sCurrNo As Integer, _
                       ByVal sRate As Decimal, _
                       ByVal sCheckId As Integer, _
                       ByVal sCardNo As Integer, _
                       ByVal sCheckNo As String, _
                       ByVal sCheckDate As DateTime, _
                       ByVal sToOrder As String, _
                       ByVal sBankName As String _
                       )
        Dim dRow As DataRow
        ' Values are placed by column position 0 to 11, so the order must follow the column order
        ' of DTSaleSettl.
        dRow = DTSaleSettl.NewRow

        dRow(0) = sType
        dRow(1) = sTypeNo
        ' Amount and rate are stored as "n2" text: two decimals with the current culture's group
        ' separators, so 1234.5 becomes "1,234.50" under an English culture.
        dRow(2) = sAmount.ToString("n2")
        dRow(3) = sCurrSymb
        dRow(4) = sCurrNo
        dRow(5) = sRate.ToString("n2")
        dRow(6) = sCheckId
        dRow(7) = sCardNo
        dRow(8) = sCheckNo
        dRow(9) = sCheckDate
        dRow(10) = sToOrder
        dRow(11) = sBankName

        DTSaleSettl.Rows.Add(dRow)


    End Sub


End Class

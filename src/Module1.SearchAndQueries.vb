Imports System.Data.SqlClient

Partial Module Module1

#Region "Stock Search"
    ''' <summary>
    ''' Finds the stock row for what was typed or picked in a Description cell and leaves it in
    ''' pDTStockItems (no row when nothing fits). strSearch is tried as a barcode (Stock.ProdBarcode,
    ''' then Barcode), as a 12-digit barcode that carries the product in its first 6 digits and the
    ''' expiry month/year (config 65) or the size/colour in the next 4, as a product number, and
    ''' otherwise as a name in frmStockList. The stock rows come from Items, less what the
    ''' temporary lines of every station hold; with pQtyOut only rows with quantity left, with
    ''' pWareNo only that warehouse. Several rows go through frmItems unless config 6 takes the
    ''' first one (the earliest expiry). Prices are given in the document's rate decRate.
    ''' </summary>
    Public Sub pSearchForStockValues(ByVal frmCaller As Form, ByVal strType As String, ByVal grd As DataGridView, ByVal decRate As Decimal, ByVal strSearch As String, ByVal blnWSale As Boolean, ByVal txtSearch As TextBox, ByVal frmSale As Sale, ByVal frmItems As Items, ByVal frmStockList As StockList)
        pDTStockItems = New DataTable
        strSearch = strSearch.Trim
        If strSearch = "" Then Exit Sub
        If decRate = 0 Then decRate = 1

        Dim intProdNumber As Integer = 0
        Dim strExtraWhere As String = ""
        Dim lsParams As New List(Of SqlParameter)

        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .Parameters.AddWithValue("@Barcode", strSearch)
            .CommandText = "SELECT ProdNumber FROM Stock WHERE ProdBarcode = @Barcode "
            Try
                objConn.Open()
                intProdNumber = CInt(.ExecuteScalar)
                If intProdNumber = 0 Then
                    .CommandText = "SELECT ProdNumber FROM Barcode WHERE Barcode = @Barcode "
                    intProdNumber = CInt(.ExecuteScalar)
                End If
            Catch ex As SqlException
                MsgBox(ex.Message)
            Finally
                objConn.Close()
            End Try
        End With

        If intProdNumber = 0 And IsNumeric(strSearch) And strSearch.Length = 12 Then
            ' A label barcode repeats its first digit before the check digit.
            If strSearch.Substring(10, 1) = strSearch.Substring(0, 1) Then
                intProdNumber = CInt(strSearch.Substring(0, 6))
                If pCurrentConfig.Substring(65, 1) = 1 Then
                    strExtraWhere = " AND MONTH(i.IteExpdate) = @Part1 AND YEAR(i.IteExpdate) % 100 = @Part2 "
                Else
                    strExtraWhere = " AND i.IteSiz = @Part1 AND i.IteCol = @Part2 "
                End If
                lsParams.Add(New SqlParameter("@Part1", CInt(strSearch.Substring(6, 2))))
                lsParams.Add(New SqlParameter("@Part2", CInt(strSearch.Substring(8, 2))))
            End If
        End If

        If intProdNumber = 0 And IsNumeric(strSearch) And strSearch.Length < 10 Then intProdNumber = CInt(strSearch)

        If intProdNumber = 0 Then
            ' A name: the stock list searches it and gives back the product chosen.
            pProdNumber = ""
            txtSearch.Text = strSearch
            frmStockList.ShowDialog(frmCaller)
            frmStockList.Dispose()
            If pProdNumber = Nothing Then Exit Sub
            intProdNumber = CInt(pProdNumber)
        End If

        pDTStockItems = SelectStockItems(intProdNumber, decRate, blnWSale, strExtraWhere, lsParams)

        If pDTStockItems.Rows.Count = 0 Then
            MsgBox("Item Does Not Exist or Qty is Out of Stock", MsgBoxStyle.Information, "Attention")
        ElseIf pDTStockItems.Rows.Count > 1 Then
            If pCurrentConfig.Substring(6, 1) = 0 Then
                pProdNumber = intProdNumber
                frmItems.ShowDialog(frmCaller)
                frmItems.Dispose()
                If pProdNumber = Nothing Then
                    pDTStockItems.Clear()
                    Exit Sub
                End If
                ' Items leaves the chosen row in pWareNo, pExpDate, pIteSize, pIteColor and pItePriceId.
                For i As Integer = pDTStockItems.Rows.Count - 1 To 0 Step -1
                    With pDTStockItems.Rows(i)
                        If .Item("IteWare") <> Val(pWareNo) Or .Item("IteSiz") <> Val(pIteSize) Or .Item("IteCol") <> Val(pIteColor) _
                           Or .Item("PriceId") <> Val(pItePriceId) Or IIf(IsDBNull(.Item("ExpDate")), Nothing, .Item("ExpDate")) <> pExpDate Then
                            pDTStockItems.Rows.RemoveAt(i)
                        End If
                    End With
                Next
            End If
            While pDTStockItems.Rows.Count > 1
                pDTStockItems.Rows.RemoveAt(pDTStockItems.Rows.Count - 1)
            End While
        End If
        pDTStockItems.AcceptChanges()
        pProdNumber = intProdNumber
    End Sub

    Private Function SelectStockItems(ByVal intProdNumber As Integer, ByVal decRate As Decimal, ByVal blnWSale As Boolean, ByVal strExtraWhere As String, ByVal lsParams As List(Of SqlParameter)) As DataTable
        Dim strWhere As String = strExtraWhere
        If pQtyOut Then strWhere &= " AND (COALESCE(i.IteQty, 0) - COALESCE(t.SumQty, 0)) > 0 "
        If Val(pWareNo) <> 0 Then strWhere &= " AND i.IteWare = @WareNo "

        ' Incoming lines may also take a product that has no stock row yet.
        Dim strNoStock As String = ""
        If Not pQtyOut And strExtraWhere = "" Then
            strNoStock = " UNION ALL " & _
                         "SELECT s.ProdNumber, s.ProdName, NULL AS ExpDate, @WareNo AS IteWare, 1 AS IteSiz, 1 AS IteCol, 0 AS PriceId, 0.00 AS Qty, " & _
                         "       s.Sale * COALESCE(rs.LowRate, 1) / @Rate AS Sale, s.Sale * COALESCE(rs.LowRate, 1) / @Rate AS Price, " & _
                         "       s.LastCost * COALESCE(rl.LowRate, 1) / @Rate AS LastCost, s.AvgCost * COALESCE(ra.LowRate, 1) / @Rate AS AvgCost, " & _
                         "       COALESCE(s.Discount, 0) AS Discount, COALESCE(s.CDiscount, 0) AS CDiscount, COALESCE(s.Vat, 0) AS VAT, '' AS SizCol " & _
                         "FROM Stock s LEFT OUTER JOIN ViewLastDateRate rs ON s.SaleCurr = rs.CurrNo " & _
                         "             LEFT OUTER JOIN ViewLastDateRate rl ON s.LastCostCurr = rl.CurrNo " & _
                         "             LEFT OUTER JOIN ViewLastDateRate ra ON s.AvgCostCurr = ra.CurrNo " & _
                         "WHERE s.ProdNumber = @ProdNumber " & _
                         "  AND NOT EXISTS (SELECT IteNo FROM Items WHERE IteNo = @ProdNumber " & IIf(Val(pWareNo) <> 0, " AND IteWare = @WareNo", "") & ") "
        End If

        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT s.ProdNumber, s.ProdName, i.IteExpdate AS ExpDate, i.IteWare, i.IteSiz, i.IteCol, i.PriceId, " & _
                               "       (COALESCE(i.IteQty, 0) - COALESCE(t.SumQty, 0)) AS Qty, " & _
                               "       (CASE WHEN @WSale = 1 AND COALESCE(s.WSale, 0) <> 0 THEN s.WSale * COALESCE(rw.LowRate, 1) ELSE s.Sale * COALESCE(rs.LowRate, 1) END) / @Rate AS Sale, " & _
                               "       COALESCE(i.PriceNew, i.Price, s.Sale) * COALESCE(rs.LowRate, 1) / @Rate AS Price, " & _
                               "       s.LastCost * COALESCE(rl.LowRate, 1) / @Rate AS LastCost, s.AvgCost * COALESCE(ra.LowRate, 1) / @Rate AS AvgCost, " & _
                               "       COALESCE(s.Discount, 0) AS Discount, COALESCE(s.CDiscount, 0) AS CDiscount, COALESCE(s.Vat, 0) AS VAT, " & _
                               "       COALESCE(z.SzName, '') + '\' + COALESCE(c.ColName, '') AS SizCol " & _
                               "FROM Stock s INNER JOIN Items i ON s.ProdNumber = i.IteNo " & _
                               "             LEFT OUTER JOIN ViewSumQtyBillDTemp t ON t.ProdNumber = i.IteNo AND t.WareNo = i.IteWare " & _
                               "                  AND COALESCE(t.ExpDate, 0) = COALESCE(i.IteExpdate, 0) AND t.Siz = i.IteSiz AND t.Col = i.IteCol AND t.PriceId = i.PriceId " & _
                               "             LEFT OUTER JOIN ViewLastDateRate rs ON s.SaleCurr = rs.CurrNo " & _
                               "             LEFT OUTER JOIN ViewLastDateRate rw ON s.WSaleCurr = rw.CurrNo " & _
                               "             LEFT OUTER JOIN ViewLastDateRate rl ON s.LastCostCurr = rl.CurrNo " & _
                               "             LEFT OUTER JOIN ViewLastDateRate ra ON s.AvgCostCurr = ra.CurrNo " & _
                               "             LEFT OUTER JOIN Sizes z ON i.IteSiz = z.SzNo " & _
                               "             LEFT OUTER JOIN Colors c ON i.IteCol = c.ColNo " & _
                               "WHERE s.ProdNumber = @ProdNumber " & strWhere & strNoStock & _
                               " ORDER BY ExpDate, Price "
                With .Parameters
                    .AddWithValue("@ProdNumber", intProdNumber)
                    .AddWithValue("@Rate", decRate)
                    .AddWithValue("@WSale", IIf(blnWSale, 1, 0))
                    .AddWithValue("@WareNo", CInt(Val(pWareNo)))
                    For Each prm As SqlParameter In lsParams
                        .Add(prm)
                    Next
                End With
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        Return DT
    End Function

    ''' <summary>
    ''' Stock rows of the same product, expiry, warehouse, size and colour are one lot (and, with
    ''' the multi-price switch 36 on, of the same price): rows repeated under another PriceId are
    ''' merged into the one with the smallest PriceId, at the lowest price (without the switch, the
    ''' 0 of the lots that purchases, transfers and counts make).
    ''' </summary>
    Public Sub FixItemsPriceId()
        Dim strPrice As String = IIf(pCurrentConfig.Substring(36, 1) = 1, ", Price", "")
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "SELECT IteNo, IteExpdate, IteWare, IteSiz, IteCol, MIN(Price) AS Price, MIN(PriceId) AS PriceId, SUM(IteQty) AS IteQty, MAX(PriceNew) AS PriceNew " & _
                           "INTO #ItemsLots FROM Items " & _
                           "GROUP BY IteNo, IteExpdate, IteWare, IteSiz, IteCol" & strPrice & " HAVING COUNT(*) > 1; " & _
                           "DELETE FROM Items FROM Items a INNER JOIN #ItemsLots b " & _
                           "     ON a.IteNo = b.IteNo AND COALESCE(a.IteExpdate, 0) = COALESCE(b.IteExpdate, 0) AND a.IteWare = b.IteWare " & _
                           "     AND a.IteSiz = b.IteSiz AND a.IteCol = b.IteCol" & IIf(strPrice = "", "", " AND COALESCE(a.Price, 0) = COALESCE(b.Price, 0)") & "; " & _
                           "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) " & _
                           "SELECT IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew FROM #ItemsLots; " & _
                           "DROP TABLE #ItemsLots; "
            Try
                objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub
#End Region

#Region "Queries"
    ''' <summary>
    ''' Every party a remark or a follow-up can point at, as (SelectTypeNo, SelectTypeName,
    ''' SelectNo, SelectName), numbered with the pConst* types.
    ''' </summary>
    Public Function SQLQuerySelectAllType() As String
        Return "SELECT " & pConstOther & " AS SelectTypeNo, 'Other' AS SelectTypeName, 0 AS SelectNo, '' AS SelectName " & _
               " UNION ALL SELECT " & pConstPartner & ", 'Partner', PartNo, PartName FROM tbPartners " & _
               " UNION ALL SELECT " & pConstEmployee & ", 'Employee', EmpNo, EmpName FROM Employees " & _
               " UNION ALL SELECT " & pConstSalesman & ", '" & IIf(pBelbeNor, "Doctor", "Salesman") & "', ManNo, ManName FROM SalesMen " & _
               " UNION ALL SELECT " & pConstClient & ", '" & IIf(pBelbeNor, "Patient", "Client") & "', ClientNo, ClientName + ' ' + COALESCE(ClientLName, '') FROM Clients " & _
               " UNION ALL SELECT " & pConstOrganization & ", 'Organization', OrgNo, OrgName FROM Organizations " & _
               " UNION ALL SELECT " & pConstSupplier & ", 'Supplier', SupNo, SupName FROM Suppliers " & _
               " UNION ALL SELECT " & pConstItem & ", 'Item', ProdNumber, ProdName FROM Stock " & _
               " UNION ALL SELECT " & pConstProject & ", 'Project', ProjNo, ProjName FROM tbProjects " & _
               " UNION ALL SELECT " & pConstRFQ & ", 'R.F.Q', Id, Name FROM RequestQuotes "
    End Function

    ''' <summary>
    ''' The CTE vDetails: one row per start (TaskStartEnd TypeNo 1) of a task by an employee, with
    ''' the minutes until the matching stop (TypeNo 2), or until now while it runs.
    ''' </summary>
    Public Function SQLQuerySelectTaskTime() As String
        Return "WITH vStart AS (SELECT TaskNo, TaskYear, EmpNo, TaskDate, ROW_NUMBER() OVER (PARTITION BY TaskNo, TaskYear, EmpNo ORDER BY TaskDate) AS StepNo " & _
               "                FROM TaskStartEnd WHERE TypeNo = 1), " & _
               " vEnd AS (SELECT TaskNo, TaskYear, EmpNo, TaskDate, ROW_NUMBER() OVER (PARTITION BY TaskNo, TaskYear, EmpNo ORDER BY TaskDate) AS StepNo " & _
               "          FROM TaskStartEnd WHERE TypeNo = 2), " & _
               " vDetails AS (SELECT a.TaskNo, a.TaskYear, a.EmpNo, a.TaskDate AS StartDate, b.TaskDate AS EndDate, " & _
               "                     DATEDIFF(MINUTE, a.TaskDate, COALESCE(b.TaskDate, GETDATE())) AS Minutes " & _
               "              FROM vStart a LEFT OUTER JOIN vEnd b ON a.TaskNo = b.TaskNo AND a.TaskYear = b.TaskYear AND a.EmpNo = b.EmpNo AND a.StepNo = b.StepNo) "
    End Function

    ''' <summary>
    ''' The columns of strTable in their order, as "strTable.Col", with TsForeign taking the
    ''' source's TsPrimary (the key a synchronised copy keeps).
    ''' </summary>
    Public Function GetColumnsTable(ByVal strTable As String) As String
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT b.name FROM sys.tables a INNER JOIN sys.columns b ON a.object_id = b.object_id WHERE a.name = @TableName ORDER BY b.column_id "
            .SelectCommand.Parameters.AddWithValue("@TableName", strTable)
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        Dim lsColumns As New List(Of String)
        For Each dr As DataRow In DT.Rows
            If dr.Item("name").ToString.ToLower = "tsforeign" Then
                lsColumns.Add(strTable & ".TsPrimary AS TsForeign")
            Else
                lsColumns.Add(strTable & ".[" & dr.Item("name") & "]")
            End If
        Next
        Return String.Join(", ", lsColumns.ToArray)
    End Function

    ''' <summary>
    ''' The employee lists for "IN (...)": the employees intEmpNo manages and those who manage him.
    ''' The database holds no line of management between employees, so both hold the employee
    ''' himself and are never empty.
    ''' </summary>
    Public Sub GetEmpManaging(ByVal intEmpNo As Integer, ByRef strSubordinates As String, ByRef strSuperordinates As String)
        strSubordinates = CStr(intEmpNo)
        strSuperordinates = CStr(intEmpNo)
    End Sub

    ''' <summary>
    ''' Shows the chart-of-accounts picker modally, then looks up pStrCode and returns the id,
    ''' '*AccNo:AccName' and SubAccMap through the ByRef arguments. When pStrCode is empty the
    ''' arguments keep what was passed in. A code with no matching row sets them all to empty
    ''' strings. The return value is always an empty string.
    ''' </summary>
    Public Function SelectAccountList(ByRef pAccId As String, ByRef pAccName As String, ByRef pAccMap As String)
        Dim pChartOfAcc As ChartOfAccList = ChartOfAccList
        pChartOfAcc.grd.Focus()
        pChartOfAcc.ShowDialog()
        pChartOfAcc.Dispose()

        If Not pStrCode = "" Then
            Dim DA As New SqlClient.SqlDataAdapter
            Dim DT As New DataTable
            With DA
                .SelectCommand = New SqlClient.SqlCommand
                With .SelectCommand
                    .Connection = objConn
                    .CommandText = "SELECT AccId, '*'+AccNo+':'+AccName AS AccName, SubAccMap " _
                                 & "FROM ChartAcc WHERE AccId = @AccId "
                    .Parameters.AddWithValue("@AccId", pStrCode)
                End With
            End With
            Try
                DA.Fill(DT)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
            DA = Nothing

            If Not DT.Rows.Count = 0 Then
                pAccName = DT.Rows(0)("AccName")
                pAccMap = DT.Rows(0)("SubAccMap")
                pAccId = DT.Rows(0)("AccId")
            Else
                pAccName = ""
                pAccMap = ""
                pAccId = ""
            End If
        End If
        pChartOfAcc = Nothing

        Return ""
    End Function
#End Region

#Region "Amount in Words"
    Private ReadOnly strOnes() As String = {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine", "Ten", _
                                            "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
    Private ReadOnly strTens() As String = {"", "", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}

    ''' <summary>
    ''' The amount in words with the currency's name and the cents as a fraction, for the "sum of"
    ''' line of a cheque: 1250.5 in Dollar gives "One Thousand Two Hundred Fifty Dollar and 50/100".
    ''' </summary>
    Public Function NToEnglish(ByVal decAmount As Decimal, ByVal intCurrNo As Integer) As String
        Dim strCurrName As String = ""
        Dim sqlCmd As New SqlCommand("SELECT CurrName FROM Currencys WHERE CurrNo = @CurrNo", objConn)
        sqlCmd.Parameters.AddWithValue("@CurrNo", intCurrNo)
        Try
            objConn.Open()
            strCurrName = sqlCmd.ExecuteScalar & ""
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()

        decAmount = Math.Round(Math.Abs(decAmount), 2)
        Dim lngWhole As Long = Math.Floor(decAmount)
        Dim intCents As Integer = CInt((decAmount - lngWhole) * 100)

        NToEnglish = IIf(lngWhole = 0, "Zero", WholeToEnglish(lngWhole))
        If strCurrName <> "" Then NToEnglish &= " " & strCurrName
        If intCents <> 0 Then NToEnglish &= " and " & intCents.ToString("00") & "/100"
    End Function

    Private Function WholeToEnglish(ByVal lngNumber As Long) As String
        Dim strScales() As String = {"", " Thousand", " Million", " Billion", " Trillion"}
        Dim strResult As String = ""
        Dim intScale As Integer = 0
        While lngNumber > 0
            Dim intGroup As Integer = lngNumber Mod 1000
            If intGroup <> 0 Then
                strResult = (HundredsToEnglish(intGroup) & strScales(intScale) & " " & strResult).Trim
            End If
            lngNumber \= 1000
            intScale += 1
        End While
        Return strResult
    End Function

    Private Function HundredsToEnglish(ByVal intNumber As Integer) As String
        Dim strResult As String = ""
        If intNumber >= 100 Then
            strResult = strOnes(intNumber \ 100) & " Hundred"
            intNumber = intNumber Mod 100
        End If
        If intNumber >= 20 Then
            strResult &= " " & strTens(intNumber \ 10)
            intNumber = intNumber Mod 10
        End If
        If intNumber > 0 Then strResult &= " " & strOnes(intNumber)
        Return strResult.Trim
    End Function
#End Region

End Module

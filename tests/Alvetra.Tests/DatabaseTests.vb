Imports System.Data.SqlClient

''' <summary>
''' The database src/Database creates (through the shared fixture): its objects and first rows,
''' and one statement per view and per user function, checked against what their callers expect.
''' Each test writes its own rows under numbers (9xxx) no other test uses.
''' </summary>
<Collection("Database")>
Public Class DatabaseTests

    ''' <summary>
    ''' xUnit supplies the shared fixture to this constructor, so the database exists before any
    ''' test runs. The instance is not kept, because every query here goes through Module1.objConn.
    ''' </summary>
    Public Sub New(fixture As SqlServerFixture)
    End Sub

    Private Shared Function Run(sql As String, ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                ' One value may be named more than once in the SQL: the document-line test passes
                ' the id as @p0 and uses it for both Id and Quantity.
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Gives the first column of the first row, or Nothing when no row comes back. A SQL NULL
    ''' arrives as DBNull, not Nothing, and the object check below relies on that.
    ''' </summary>
    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim dt = Run(sql, values)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    <Fact>
    Public Sub CreatesObjectsAndFirstRows()
        ' The table count is a lower bound, so adding tables to the schema does not break this
        ' check.
        Assert.True(CInt(Scalar("SELECT COUNT(*) FROM sys.tables")) >= 161)
        For Each name In {"ViewCurrToCurrRate", "ViewLastDateRate", "ViewAvgCost", "ViewAvgCostRet", "ViewAvgSaleRet",
                          "ViewSumQtyBillD", "ViewSumQtyBillDTemp", "ViewSumQtyComD", "ViewSumQtyConsD", "ViewSumQtyItems",
                          "ViewSumQtyRetD", "ViewSumQtyTrsD", "ViewPosSales", "ViewPosTransfer", "fnGetAccNoTreeMap", "fnGetAccIdTreeMap", "fnGetStockProdName",
                          "fnGetWarehouseName", "fnGetMissingPriceId", "fnCalculateTotalVolumeQty", "fnGetQtyExpdateWare",
                          "fnCopyFromToTable", "GetPercentageOfTwoStringMatching"}
            ' OBJECT_ID returns NULL for a name that does not resolve, which arrives here as
            ' DBNull. The name is passed as the assertion message, so a failure says which view or
            ' function is missing.
            Assert.False(IsDBNull(Scalar("SELECT OBJECT_ID(@p0)", "dbo." & name)), name)
        Next
        ' What the start and the first jobs read: base currency at rate 1, warehouse 1, the cash
        ' client, the settlement types, the posting rows and the single configuration rows.
        Assert.Equal(1D, CDec(Scalar("SELECT CurrRate FROM Currencys WHERE CurrNo = 1")))
        Assert.Equal("Main", Scalar("SELECT WareName FROM Warehouse WHERE WareNo = 1"))
        Assert.Equal("Cash", Scalar("SELECT ClientName FROM Clients WHERE ClientNo = 1"))
        ' Each count pins the seeded rows exactly, so adding or removing a seed row must change
        ' these numbers too.
        Assert.Equal(10, CInt(Scalar("SELECT COUNT(*) FROM SettlType")))
        Assert.Equal(22, CInt(Scalar("SELECT COUNT(*) FROM AccConfig")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM PasswordConfig")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM ProductionConfig")))
        ' Purchase > New takes the second purchase type and the first limit.
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM ComPay")))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM ComLimit")))
    End Sub

    ' Stock.Contra holds the Contra form's 13 flags as digits; the sale reads them one by one.
    <Fact>
    Public Sub StockContraKeepsTheThirteenFlags()
        ' The flags go in as a 13-character parameter and must come back unchanged, including the
        ' leading zeros.
        Run("INSERT INTO Stock (ProdNumber, ProdName, Contra) VALUES (9504, 'Contra Test', @p0)", "0010000000001")
        Assert.Equal("0010000000001", Scalar("SELECT Contra FROM Stock WHERE ProdNumber = 9504"))
    End Sub

    <Fact>
    Public Sub ViewCurrToCurrRateConvertsBothWays()
        ' Currency 91 gets a single rate of 1500. The two checks below read it in both directions.
        Run("INSERT INTO Currencys (CurrNo, CurrName, CurrSymb, CurrActive) VALUES (91, 'Test', 'T$', 1); " &
            "INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (91, '2020-01-01', 1500, 1500)")
        ' Shown in currency 1: an amount in 91 is multiplied by 1500. Shown in 91: an amount in
        ' currency 1 is divided by 1500.
        Assert.Equal(1500D, CDec(Scalar("SELECT CurrRate2 FROM ViewCurrToCurrRate WHERE CurrNo = 1 AND CurrNo2 = 91")))
        ' The view gives the same 1500 for either order of the pair. Whether a caller multiplies
        ' or divides depends on which currency is being shown.
        Assert.Equal(1500D, CDec(Scalar("SELECT CurrRate2 FROM ViewCurrToCurrRate WHERE CurrNo = 91 AND CurrNo2 = 1")))
        ' The symbol on the row whose CurrNo is 91 is currency 91's own symbol.
        Assert.Equal("T$", Scalar("SELECT CurrSymb FROM ViewCurrToCurrRate WHERE CurrNo = 91 AND CurrNo2 = 1"))
    End Sub

    <Fact>
    Public Sub ViewLastDateRateTakesTheNewestRate()
        ' The newer rate is inserted first. The view therefore has to pick by DateRate and not by
        ' insertion order: 2021-06-01 with 12 beats 2020-01-01 with 10.
        Run("INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (92, '2021-06-01', 12, 12); " &
            "INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (92, '2020-01-01', 10, 10)")
        Assert.Equal(12D, CDec(Scalar("SELECT LowRate FROM ViewLastDateRate WHERE CurrNo = 92")))
    End Sub

    ' ImportExport writes a base rate with four values and no column list; CurrRate follows LowRate.
    <Fact>
    Public Sub RatesTakesTheFourValuesOfTheImport()
        ' With no column list, the four values fill CurrNo, DateRate, LowRate and HighRate in that
        ' order. The date is spliced into the text rather than bound as a parameter.
        Run("INSERT INTO Rates VALUES(93,'" & New Date(2022, 5, 1) & "',7,8)")
        Dim row = Run("SELECT DateRate, LowRate, HighRate, CurrRate FROM Rates WHERE CurrNo = 93").Rows(0)
        Assert.Equal(New Date(2022, 5, 1), row("DateRate"))
        Assert.Equal(8D, CDec(row("HighRate")))
        ' CurrRate is not in the insert, yet it comes back as the low rate 7 and not the high rate
        ' 8.
        Assert.Equal(7D, CDec(row("CurrRate")))
    End Sub

    <Fact>
    Public Sub ViewSumQtyItemsIsStockOnHand()
        ' There are two lots of the same product in warehouse 1: 3 with no expiry date and 4
        ' expiring in 2030.
        Run("INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (9301, 3, NULL, 1, 1, 1, 5, 0, 5); " &
            "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (9301, 4, '2030-01-01', 1, 1, 1, 5, 0, 5)")
        ' The view adds up across expiry dates: 3 + 4 = 7.
        Assert.Equal(7D, CDec(Scalar("SELECT QtyTot FROM ViewSumQtyItems WHERE IteNo = 9301")))
    End Sub

    <Fact>
    Public Sub ViewSumQtyBillDTempIsWhatOpenLinesHold()
        ' The table needs an explicit Id, so each insert takes MAX(Id) + 1, or 1 on an empty
        ' table. The two open lines hold 2 and 5.
        For Each qty In {2, 5}
            Run("INSERT INTO BillDetailsTemp (Id, BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, WareNo, Siz, Col, PriceId, StationId, IsReturn) " &
                "VALUES ((SELECT COALESCE(MAX(Id), 0) + 1 FROM BillDetailsTemp), 1, 2024, 'Sale', 9302, @p0, NULL, 1, 1, 1, 0, 'TESTSale', 0)", qty)
        Next
        ' The two lines share product, warehouse and PriceId, so they fold into one sum of 7.
        Assert.Equal(7D, CDec(Scalar("SELECT SumQty FROM ViewSumQtyBillDTemp WHERE ProdNumber = 9302 AND WareNo = 1 AND PriceId = 0")))
    End Sub

    ''' <summary>The per-document quantity views sum a document's lines of one stock lot.</summary>
    <Theory>
    <InlineData("BillDetails", "Bill", "ViewSumQtyBillD")>
    <InlineData("ComDetails", "Com", "ViewSumQtyComD")>
    <InlineData("ConsDetails", "Cons", "ViewSumQtyConsD")>
    <InlineData("RetDetails", "Ret", "ViewSumQtyRetD")>
    <InlineData("TrsDetails", "Trs", "ViewSumQtyTrsD")>
    Public Sub ViewSumQtyOfADocumentSumsItsLines(table As String, prefix As String, view As String)
        ' Ids 1 and 2 double as quantities, so the expected sum is 1 + 2 = 3. Returns also need a
        ' RetType, here 'In'. The Com and Cons detail inserts leave out PriceId and its value 0.
        For id As Integer = 1 To 2
            Run("INSERT INTO " & table & " (" & prefix & "No, " & prefix & "Year, Id, ProdNumber, Quantity, ExpDate, WareNo, Siz, Col, Sale" &
                If(prefix = "Ret", ", RetType", "") & If(prefix = "Com" OrElse prefix = "Cons", "", ", PriceId") & ") " &
                "VALUES (9303, 2024, @p0, 9303, @p0, '2030-01-01', 1, 1, 1, 4" & If(prefix = "Ret", ", 'In'", "") & If(prefix = "Com" OrElse prefix = "Cons", "", ", 0") & ")", id)
        Next
        Assert.Equal(3D, CDec(Scalar("SELECT SumQuantity FROM " & view & " WHERE " & prefix & "No = 9303 AND " & prefix & "Year = 2024 AND ProdNumber = 9303")))
    End Sub

    <Fact>
    Public Sub ViewAvgCostGivesAPurchaseInCurrencyOne()
        Run("INSERT INTO ComTitle (ComNo, ComYear, ComCurrency, ComLowRate) VALUES (9305, 2024, 91, 2); " &
            "INSERT INTO ComDetails (ComNo, ComYear, Id, ProdNumber, Quantity, Cost, Discount, Sale) VALUES (9305, 2024, 1, 9305, 4, 10, 50, 15)")
        ' The purchase is in currency 91 at a low rate of 2. The view converts it to currency 1
        ' with that rate.
        Dim row = Run("SELECT SumQty, SumTotCost, SumTotSale, ComLowRate FROM ViewAvgCost WHERE ComNo = 9305 AND ComYear = 2024 AND ProdNumber = 9305").Rows(0)
        ' 4 at 10 less 50% is 20, at rate 2 gives 40; the sale value 4 x 15 x 2 is 120.
        Assert.Equal(4D, CDec(row("SumQty")))
        Assert.Equal(40D, CDec(row("SumTotCost")))
        Assert.Equal(120D, CDec(row("SumTotSale")))
        Assert.Equal(2D, CDec(row("ComLowRate")))
    End Sub

    <Fact>
    Public Sub ViewAvgCostRetAndSaleRetCountTheGoodsThatComeBack()
        Run("INSERT INTO RetTitle (RetNo, RetYear, RetCurrency, RetLowRate) VALUES (9306, 2024, 1, 1); " &
            "INSERT INTO RetDetails (RetNo, RetYear, Id, ProdNumber, Quantity, Cost, Discount, Sale, RetType) VALUES (9306, 2024, 1, 9306, -3, 10, 0, 20, 'In'); " &
            "INSERT INTO RetDetails (RetNo, RetYear, Id, ProdNumber, Quantity, Cost, Discount, Sale, RetType) VALUES (9306, 2024, 2, 9306, 5, 10, 0, 20, 'Out')")
        ' One return holds an 'In' line of -3 and an 'Out' line of 5. The cost view yields one
        ' row.
        Dim cost = Run("SELECT SumQty, SumTotCost FROM ViewAvgCostRet WHERE RetNo = 9306 AND RetYear = 2024 AND ProdNumber = 9306")
        Assert.Equal(1, cost.Rows.Count)
        ' The expected figures are 3, then 3 x 10 = 30, then 3 x 20 = 60. They match the 'In' line
        ' alone with its sign turned. The 'Out' line's 5 shows up in none of the sums.
        Assert.Equal(3D, CDec(cost.Rows(0)("SumQty")))
        Assert.Equal(30D, CDec(cost.Rows(0)("SumTotCost")))
        Assert.Equal(60D, CDec(Scalar("SELECT SumTotSale FROM ViewAvgSaleRet WHERE RetNo = 9306 AND RetYear = 2024 AND ProdNumber = 9306")))
    End Sub

    <Fact>
    Public Sub AccountTreeMapsListTheAncestors()
        ' SubAccNo points to the parent's AccId, which builds the chain 9401 > 9402 > 9403.
        Run("INSERT INTO ChartAcc (AccId, AccNo, AccName, SubAccNo) VALUES (9401, '4', 'Income', NULL); " &
            "INSERT INTO ChartAcc (AccId, AccNo, AccName, SubAccNo) VALUES (9402, '41', 'Sales', 9401); " &
            "INSERT INTO ChartAcc (AccId, AccNo, AccName, SubAccNo) VALUES (9403, '4101', 'Sales Shop', 9402)")
        ' The map starts at the root and ends at the given account. Every entry, the last
        ' included, is followed by a colon.
        Assert.Equal("9401:9402:9403:", Scalar("SELECT dbo.fnGetAccIdTreeMap(9403)"))
        Assert.Equal("4:41:4101:", Scalar("SELECT dbo.fnGetAccNoTreeMap(9403)"))
    End Sub

    <Fact>
    Public Sub NameLookupsGiveTheNames()
        Run("INSERT INTO Stock (ProdNumber, ProdName) VALUES (9501, 'Test Product')")
        Assert.Equal("Test Product", Scalar("SELECT dbo.fnGetStockProdName(9501)"))
        Assert.Equal("Main", Scalar("SELECT dbo.fnGetWarehouseName(1)"))
    End Sub

    <Fact>
    Public Sub FnGetMissingPriceIdSkipsTheIdsInUse()
        ' The same lot of product 9502 is stored under PriceIds 0, 1 and 3, which leaves 2 free.
        For Each id In {0, 1, 3}
            Run("INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew) VALUES (9502, 1, NULL, 1, 1, 1, @p0, @p0, @p0)", id)
        Next
        ' The last argument picks which free id comes back. The first free id is 2. The second
        ' lies past the highest used id 3, so it is 4.
        Assert.Equal(2, CInt(Scalar("SELECT dbo.fnGetMissingPriceId(9502, NULL, 1, 1, 1, 1)")))
        Assert.Equal(4, CInt(Scalar("SELECT dbo.fnGetMissingPriceId(9502, NULL, 1, 1, 1, 2)")))
    End Sub

    <Fact>
    Public Sub FnCalculateTotalVolumeQtyWritesTheDuration()
        ' The expected text, 1 day, 1 hour and 30 minutes, equals 1530 minutes: 1440 + 60 + 30.
        ' The text ends with a trailing space.
        Assert.Equal("1 Day 1 Hour 30 Minutes ", Scalar("SELECT dbo.fnCalculateTotalVolumeQty(1530, 4)"))
    End Sub

    <Fact>
    Public Sub FnGetQtyExpdateWareListsTheLotsTheOrderNeeds()
        ' Warehouse 2 holds 5 expiring 06/2025, 3 expiring 03/2025 and 4 with no expiry date.
        ' Warehouse 1 holds 9 expiring 01/2025.
        Run("INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, PriceId) VALUES (9503, 5, '2025-06-01', 2, 1, 1, 0); " &
            "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, PriceId) VALUES (9503, 3, '2025-03-01', 2, 1, 1, 0); " &
            "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, PriceId) VALUES (9503, 4, NULL, 2, 1, 1, 0); " &
            "INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, PriceId) VALUES (9503, 9, '2025-01-01', 1, 1, 1, 0)")
        ' For 6 units, lots are taken from the earliest expiry date onward until they cover the
        ' order: 3 + 5 = 8 reaches 6. The undated lot is left out, and the warehouse-1 lot does
        ' not appear. Quantities show two decimals and the date shows as month and year.
        Assert.Equal("3.00 (03/2025), 5.00 (06/2025)", Scalar("SELECT dbo.fnGetQtyExpdateWare(9503, 6, 1, 2)"))
        ' The lot without an expiry date comes last.
        Assert.Equal("3.00 (03/2025), 5.00 (06/2025), 4.00 (-)", Scalar("SELECT dbo.fnGetQtyExpdateWare(9503, 10, 1, 2)"))
    End Sub

    <Fact>
    Public Sub GetPercentageOfTwoStringMatchingCountsTheWordsFound()
        ' Of the second string's two words, PANADOL is found in the first string and 250 is not,
        ' which gives 1 of 2 = 50.
        Assert.Equal(50D, CDec(Scalar("SELECT dbo.GetPercentageOfTwoStringMatching('PANADOL 500 MG TAB', 'PANADOL 250')")))
        Assert.Equal(0D, CDec(Scalar("SELECT dbo.GetPercentageOfTwoStringMatching('ASPIRIN', 'PANADOL')")))
    End Sub

    <Fact>
    Public Sub FnCopyFromToTableCopiesAYearIntoTheArchive()
        ' The function returns SQL text instead of copying anything. The checks look at that text:
        ' the target table in Data2020, the join to BillTitle on number and year, and the filter
        ' on the year of BillDate.
        Dim stat As String = Scalar("SELECT dbo.fnCopyFromToTable('BillDetails', 'Data2020', 'Bill', 'TRUE', '2020', 'BillTitle', 'TRUE', 'TRUE')")
        Assert.Contains("INSERT INTO [Data2020].dbo.[BillDetails] (", stat)
        Assert.Contains("INNER JOIN dbo.[BillTitle] b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE YEAR(b.BillDate) = 2020", stat)
    End Sub

    ' SyncAll imports a POS station's sales and transfers with "INSERT INTO ImportSalesTemp SELECT
    ' AutoNbr, H.* FROM <station>.dbo.ViewPosSales AS H ..." (no column list); here the fixture's
    ' own database is the station. A sale of one line and one settlement gives one row.
    <Fact>
    Public Sub ViewPosSalesAndTransferFillTheImportTables()
        ' The Finally block deletes every row this test adds, the import tables included, so a
        ' later run starts without them even after a failure.
        Try
            Run("INSERT INTO BillTitle (BillNo, BillYear, BillDate, ClientNo, BillRef, BillTotal) VALUES (9601, 2001, '2001-02-01', 1, 'POS9601', 10); " &
                "INSERT INTO BillDetails (BillNo, BillYear, Id, BillType, ProdNumber, Quantity, Sale, WareNo, StationId) VALUES (9601, 2001, 1, 'Sale', 9601, 2, 5, 1, 'POS1'); " &
                "INSERT INTO BillSettl (BillNo, BillYear, [Type], Amount, CurrNo, Rate) VALUES (9601, 2001, 1, 10, 1, 1); " &
                "INSERT INTO TrsTitle (TrsNo, TrsYear, TrsDate, WareNo1, WareNo2, Sent) VALUES (9601, 2001, '2001-02-01', 1, 2, 1); " &
                "INSERT INTO TrsDetails (TrsNo, TrsYear, Id, TrsType, ProdNumber, Quantity, WareNo) VALUES (9601, 2001, 1, 'Out', 9601, 3, 1)")
            ' With no column list, @p0 (7) fills AutoNbr and the view's columns fill the rest by
            ' position. The view's column order must therefore match each import table's.
            Run("INSERT INTO ImportSalesTemp SELECT @p0, H.* FROM dbo.ViewPosSales AS H WHERE H.BillNo = @p1 AND H.BillYear = 2001; " &
                "INSERT INTO ImportTrsTemp SELECT @p0, H.* FROM dbo.ViewPosTransfer AS H WHERE H.TrsNo = @p1 AND H.TrsYear = 2001", 7, 9601)
            ' The import row is joined back to its BillTitle. Both stamps are converted to bigint
            ' so they can be compared as numbers.
            Dim sale = Run("SELECT a.AutoNbr, a.BillRef, a.ProdNumber, a.Quantity, a.StationId, a.[Type], a.Amount, CONVERT(bigint, a.BillTitleTs) AS TsPos, CONVERT(bigint, b.Ts) AS Ts " &
                           "FROM ImportSalesTemp a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE a.BillNo = 9601")
            ' One line joined to one settlement gives exactly one row.
            Assert.Equal(1, sale.Rows.Count)
            Assert.Equal(7, CInt(sale.Rows(0)("AutoNbr")))
            Assert.Equal("POS9601", sale.Rows(0)("BillRef"))
            Assert.Equal(9601, CInt(sale.Rows(0)("ProdNumber")))
            Assert.Equal(2D, CDec(sale.Rows(0)("Quantity")))
            Assert.Equal("POS1", sale.Rows(0)("StationId"))
            Assert.Equal(1, CInt(sale.Rows(0)("Type")))
            Assert.Equal(10D, CDec(sale.Rows(0)("Amount")))
            Assert.Equal(CLng(sale.Rows(0)("Ts")), CLng(sale.Rows(0)("TsPos")))
            Dim trs = Run("SELECT AutoNbr, WareNo2, TrsType, Quantity, CONVERT(bigint, Ts_D) AS Ts_D FROM ImportTrsTemp WHERE TrsNo = 9601").Rows
            Assert.Equal(1, trs.Count)
            Assert.Equal(2, CInt(trs(0)("WareNo2")))
            Assert.Equal("Out", trs(0)("TrsType"))
            Assert.Equal(3D, CDec(trs(0)("Quantity")))
            ' The imported transfer row carries the line's own Ts from TrsDetails.
            Assert.Equal(CLng(Scalar("SELECT CONVERT(bigint, Ts) FROM TrsDetails WHERE TrsNo = 9601 AND TrsYear = 2001")), CLng(trs(0)("Ts_D")))
        Finally
            Run("DELETE FROM ImportSalesTemp WHERE BillNo = 9601; DELETE FROM ImportTrsTemp WHERE TrsNo = 9601; " &
                "DELETE FROM BillTitle WHERE BillNo = 9601 AND BillYear = 2001; DELETE FROM BillDetails WHERE BillNo = 9601 AND BillYear = 2001; " &
                "DELETE FROM BillSettl WHERE BillNo = 9601 AND BillYear = 2001; DELETE FROM TrsTitle WHERE TrsNo = 9601 AND TrsYear = 2001; " &
                "DELETE FROM TrsDetails WHERE TrsNo = 9601 AND TrsYear = 2001")
        End Try
    End Sub

#Region "SyncAll renumbering"

    ' A synchronised sale line waits at BillNo 0 until its title is there and numbered; each pass
    ' of the renumbering (SyncAll's, and Form1's twin on objConn) takes its quantity from stock
    ' once, when it gets its number.
    <Theory>
    <InlineData(GetType(SyncAll))>
    <InlineData(GetType(Form1))>
    Public Sub SyncTakesALineFromStockOnceWhenItGetsItsNumber(form As Type)
        ' The Finally block removes the item, the line and the title, so the renumbering finds
        ' none of them on a later run.
        Try
            ' There is stock of 10. The sale line waits at BillNo 0 and points to its title
            ' through TInvNo 9611, TInvYear 2001 and TWareNo 5.
            Run("INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, PriceId) VALUES (9611, 10, NULL, 1, 1, 1, 0); " &
                "INSERT INTO BillDetails (BillNo, BillYear, Id, BillType, ProdNumber, Quantity, WareNo, Siz, Col, PriceId, TInvNo, TInvYear, TWareNo) " &
                "VALUES (0, 2001, 1, 'Sale', 9611, 2, 1, 1, 1, 0, 9611, 2001, 5)")
            ' The theory's type is constructed as a form. Its non-public RenumberingInvoices is
            ' then called through reflection with the table to renumber.
            Using f = CType(Activator.CreateInstance(form), Form)
                Dim renumber = Sub()
                                   ' objConn is opened for the call and closed even if the call
                                   ' throws, so Run's later Fill calls find it closed as before.
                                   Module1.objConn.Open()
                                   Try
                                       form.GetMethod("RenumberingInvoices", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {"BillDetails"})
                                   Finally
                                       Module1.objConn.Close()
                                   End Try
                               End Sub
                ' The title does not exist yet, so the line has to stay at 0 and the stock stays
                ' at 10.
                renumber()
                Run("INSERT INTO BillTitle (BillNo, BillYear, BillDate, TInvNo, TInvYear, TWareNo) VALUES (9611, 2001, '2001-03-01', 9611, 2001, 5)")
                ' Only this pass finds the title and gives the line its number. The next pass
                ' finds no line at 0 and must take nothing.
                renumber()
                renumber()
            End Using
            Assert.Equal(9611, CInt(Scalar("SELECT BillNo FROM BillDetails WHERE TInvNo = 9611 AND TInvYear = 2001")))
            ' 10 - 2 = 8. A result of 6 would mean the quantity was taken twice, and 10 would mean
            ' it was never taken.
            Assert.Equal(8D, CDec(Scalar("SELECT IteQty FROM Items WHERE IteNo = 9611")))
        Finally
            Run("DELETE FROM Items WHERE IteNo = 9611; DELETE FROM BillDetails WHERE TInvNo = 9611 AND TInvYear = 2001; " &
                "DELETE FROM BillTitle WHERE BillNo = 9611 AND BillYear = 2001")
        End Try
    End Sub

#End Region

End Class

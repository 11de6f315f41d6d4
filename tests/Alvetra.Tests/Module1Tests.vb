Imports System.Data.SqlClient
Imports System.Reflection

''' <summary>
''' The rules Module1's shared routines carry for the jobs that call them: document numbers per
''' year and kind, the log row, the rate, the checks that stop a modify, the rounding, the amount
''' in words, the running balance and the registration code. Rows use numbers (9xxx) and years
''' (209x) no other test uses. The checks answer with a message box, which MessageBoxes closes and
''' records (they need a display).
''' </summary>
<Collection("Database")>
Public Class Module1Tests

    Public Sub New(fixture As SqlServerFixture)
    End Sub

    Private Shared Sub Exec(sql As String, ParamArray values() As Object)
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Module1.objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                Module1.objConn.Close()
            End Try
        End Using
    End Sub

    Private Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim dt As New DataTable
        Using cmd As New SqlCommand(sql, Module1.objConn)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    <Fact>
    Public Sub NumbersRunPerYearAndPerKind()
        Exec("INSERT INTO BillTitle (BillNo, BillYear, IsReturn) VALUES (1, 2091, 0); " &
             "INSERT INTO BillTitle (BillNo, BillYear, IsReturn) VALUES (2, 2091, 0); " &
             "INSERT INTO BillTitle (BillNo, BillYear, IsReturn) VALUES (7, 2091, 1); " &
             "INSERT INTO BillTitle (BillNo, BillYear, IsReturn) VALUES (5, 2092, 0)")
        ' The filters Sale passes for an invoice and for a credit note (Sale.TotalsButtons.vb:395).
        Assert.Equal(3, Module1.FillInvAutoNbr("BillTitle", "BillNo", "BillYear", 2091, Module1.objConn, " AND COALESCE(IsReturn,0) = 0 "))
        Assert.Equal(8, Module1.FillInvAutoNbr("BillTitle", "BillNo", "BillYear", 2091, Module1.objConn, " AND IsReturn = 1 "))
        Assert.Equal(6, Module1.FillInvAutoNbr("BillTitle", "BillNo", "BillYear", 2092, Module1.objConn, " AND COALESCE(IsReturn,0) = 0 "))
        Assert.Equal(1, Module1.FillInvAutoNbr("BillTitle", "BillNo", "BillYear", 2093, Module1.objConn, " AND IsReturn = 1 "))
        ' Sales without a date are taken away again: Sale's list of months has no place for them.
        Exec("DELETE FROM BillTitle WHERE BillYear IN (2091, 2092)")
        ' A table numbered without years (SalesMen.vb:419) passes ("0", 0).
        Exec("INSERT INTO SalesMen (ManNo, ManName) VALUES (9041, 'Test')")
        Assert.Equal(CInt(Scalar("SELECT MAX(ManNo) + 1 FROM SalesMen")), Module1.FillInvAutoNbr("SalesMen", "ManNo", "0", 0, Module1.objConn, ""))
        Assert.Equal(ConnectionState.Closed, Module1.objConn.State)
    End Sub

    <Fact>
    Public Sub LogRowIsWrittenForUserAndWorkstation()
        Module1.pCurrentUser = "9051"
        Module1.InsertLog("Sale", "New Sales Invoice: 9051/2091 Client: Test", False)
        Dim dt As New DataTable
        Using da As New SqlDataAdapter("SELECT UserId, StationId, LogDate FROM Logs WHERE LogDetails = 'New Sales Invoice: 9051/2091 Client: Test'", Module1.objConn)
            da.Fill(dt)
        End Using
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(9051, CInt(dt.Rows(0)("UserId")))
        Assert.Equal(Module1.PcName, dt.Rows(0)("StationId"))
        Assert.Equal(Now.Date, CDate(dt.Rows(0)("LogDate")).Date)
    End Sub

    <Fact>
    Public Sub RateIsTheLatestOneElseOne()
        Exec("INSERT INTO Currencys (CurrNo, CurrName, CurrSymb, CurrActive) VALUES (9061, 'Test Dollar', 'T$', 1); " &
             "INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (9061, '2021-06-01', 1500, 1500); " &
             "INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (9061, '2020-01-01', 1400, 1400)")
        Assert.Equal(1500D, Module1.SelectLastRate(9061))
        Assert.Equal(1D, Module1.SelectLastRate(9062))
    End Sub

    <Fact>
    Public Sub ModifyStopsWhileOpenOnAnotherWorkstationOfTheSameScreen()
        ' Sale 9101 is open on another PC; sale 9102 only here; another PC has return 9103 open.
        Exec("INSERT INTO BillDetailsTemp (Id, BillNo, BillYear, ProdNumber, Quantity, StationId, IsReturn) VALUES (9101, 9101, 2091, 1, 1, 'OTHERPCSale', 0); " &
             "INSERT INTO BillDetailsTemp (Id, BillNo, BillYear, ProdNumber, Quantity, StationId, IsReturn) VALUES (9102, 9102, 2091, 1, 1, @p0, 0); " &
             "INSERT INTO BillDetailsTemp (Id, BillNo, BillYear, ProdNumber, Quantity, StationId, IsReturn) VALUES (9103, 9103, 2091, 1, 1, 'OTHERPCReturn', 0)",
             Module1.PcName & "Sale")
        Using boxes As New MessageBoxes
            Assert.Equal(1, Module1.CheckInvoiceNetwork("Sale", "BillDetailsTemp", "BillNo", 9101, "BillYear", 2091, " AND IsReturn = 0 "))
            Assert.Equal(0, Module1.CheckInvoiceNetwork("Sale", "BillDetailsTemp", "BillNo", 9102, "BillYear", 2091, " AND IsReturn = 0 "))
            Assert.Equal(0, Module1.CheckInvoiceNetwork("Sale", "BillDetailsTemp", "BillNo", 9103, "BillYear", 2091, " AND IsReturn = 0 "))
            Assert.Equal(1, boxes.Messages.Count)
            Assert.Contains("OTHERPCSale", boxes.Messages(0))
        End Using
    End Sub

    <Fact>
    Public Sub ModifyStopsWhenThePurchaseIsPaid()
        ' Purchase 9111 is settled by a payment; return 9111 of the same year is not (InvType).
        Exec("INSERT INTO PayDetails (PayNo, PayYear, InvNo, InvYear, InvType, InvPaid) VALUES (9111, 2091, 9111, 2091, 'PR', 1)")
        Using boxes As New MessageBoxes
            Assert.Equal(0, Module1.CheckInvoiceIfPaid("Modify", "Pay", "Inv", 9111, 2091, "PR", ""))
            Assert.NotEqual(0, Module1.CheckInvoiceIfPaid("Modify", "Pay", "Inv", 9111, 2091, "RT", ""))
            Assert.Equal(1, boxes.Messages.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AmountsRoundToTheStep()
        Module1.pCurrentConfig = New String("0"c, 38) & "1" & New String("0"c, 100)
        Dim dt As New DataTable
        dt.Columns.Add("RoundValue", GetType(Decimal))
        dt.Columns.Add("RoundUpPer", GetType(Decimal))
        dt.Columns.Add("RoundDownPer", GetType(Decimal))
        dt.Rows.Add(250D, 30D, 70D)
        Module1.pDTConfig = dt
        ' Up when at most 30 % of a step is missing, down when at most 70 % is over.
        Assert.Equal(10250D, Module1.RoundAmountUpDown(10190D, False))
        Assert.Equal(10000D, Module1.RoundAmountUpDown(10160D, False))
        Assert.Equal(10250D, Module1.RoundAmountUpDown(10250D, False))
        ' Purchase's sale prices: nearest step, half up.
        Assert.Equal(1250D, Module1.RoundAmountValueUpDown(1125D, "250", 50.0))
        Assert.Equal(1000D, Module1.RoundAmountValueUpDown(1120D, "250", 50.0))
        Assert.Equal(1120D, Module1.RoundAmountValueUpDown(1120D, "0", 50.0))
        Module1.pCurrentConfig = New String("0"c, 140)
        Assert.Equal(10190D, Module1.RoundAmountUpDown(10190D, False))
    End Sub

    <Fact>
    Public Sub ChequeAmountInWords()
        Assert.Equal("One Million Two Hundred Thousand Fifteen Lebanese Pound and 05/100", Module1.NToEnglish(1200015.05D, 1))
        Assert.Equal("Nine Hundred Ninety Nine Lebanese Pound", Module1.NToEnglish(999D, 1))
    End Sub

    <Fact>
    Public Sub BalanceRunsInRowOrder()
        Dim dt As New DataTable
        dt.Columns.Add("Debit", GetType(Decimal))
        dt.Columns.Add("Credit", GetType(Decimal))
        dt.Columns.Add("Balance", GetType(Decimal))
        dt.Rows.Add(100D, 0D, 0D)
        dt.Rows.Add(0D, 40D, 0D)
        dt.Rows.Add(DBNull.Value, 70D, 0D)
        Dim txtDebit As New TextBox, txtCredit As New TextBox, txtBalance As New TextBox
        Module1.CalculateBalance(True, dt, txtDebit, txtCredit, txtBalance)
        Assert.Equal({100D, 60D, -10D}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDec(r("Balance"))).ToArray())
        Assert.Equal((100D).ToString("n2"), txtDebit.Text)
        Assert.Equal((110D).ToString("n2"), txtCredit.Text)
        Assert.Equal((-10D).ToString("n2"), txtBalance.Text)
        ' Debtors and creditors lists keep the balance their query gives.
        dt.Rows(0)("Balance") = 5D
        Module1.CalculateBalance(False, dt, Nothing, Nothing, Nothing)
        Assert.Equal(5D, CDec(dt.Rows(0)("Balance")))
    End Sub

    <Fact>
    Public Sub NoActivationKeyIsMade()
        ' This machine gives no volume serial, so the start refuses before asking for a key.
        Assert.Equal("", Module1.GetHardwareSerialNbrs())
        Assert.Throws(Of NotSupportedException)(Function() Module1.SerialNoToActivateKey("123456789"))
    End Sub

    ''' <summary>
    ''' Closes every message box shown while it lives and keeps its text.
    ''' </summary>
    Private Class MessageBoxes
        Implements IDisposable
        Public ReadOnly Messages As New List(Of String)
        Private WithEvents Tmr As New Timer With {.Interval = 100, .Enabled = True}

        Private Sub Tmr_Tick(sender As Object, e As EventArgs) Handles Tmr.Tick
            For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name = "MessageBoxForm").ToList()
                Messages.Add(f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic) _
                    .Where(Function(x) x.FieldType Is GetType(String) AndAlso x.Name.Contains("text")) _
                    .Select(Function(x) CStr(x.GetValue(f))).FirstOrDefault())
                f.Close()
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Tmr.Dispose()
        End Sub
    End Class
End Class

Imports System.Data.SqlClient

''' <summary>
''' The SQL Server replacement (stubs/SqlServer) through Mono's SqlClient: one case per group of
''' what the program sends (its own statements, on tables of the same shape in a scratch database
''' of each test), plus the error path and the connection string Module1.ChangeConnection builds.
''' </summary>
<Collection("Database")>
Public Class SqlServerTests
    Implements IDisposable

    Private ReadOnly Fx As SqlServerFixture
    ''' <summary>
    ''' xUnit builds a new instance of this class for each fact, so every test gets its own scratch
    ''' database, named "TdsTest" plus the first 8 hex digits of a new Guid (e.g.
    ''' "TdsTest1a2b3c4d"), and no test sees another's tables.
    ''' </summary>
    Private ReadOnly Db As String = "TdsTest" & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Opened in the constructor and kept open for the whole test; Cmd, and through it Exec, Table
    ''' and Scalar, run every statement on it.
    ''' </summary>
    Private ReadOnly Conn As SqlConnection

    ''' <summary>
    ''' The database has to exist before Conn can open with it as Initial Catalog, so it is created
    ''' first over a separate connection to master.
    ''' </summary>
    Public Sub New(fixture As SqlServerFixture)
        Fx = fixture
        Using m As New SqlConnection(Fx.ConnectionString("master"))
            m.Open()
            ' The name holds only letters and hex digits, so the square brackets are enough to
            ' quote it.
            Call New SqlCommand("CREATE DATABASE [" & Db & "]", m).ExecuteNonQuery()
        End Using
        Conn = New SqlConnection(Fx.ConnectionString(Db))
        Conn.Open()
    End Sub

    ''' <summary>
    ''' Conn is closed before the drop so this instance holds no open session of its own on the
    ''' database being dropped; the drop itself goes through master.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Conn.Close()
        Using m As New SqlConnection(Fx.ConnectionString("master"))
            m.Open()
            Call New SqlCommand("DROP DATABASE [" & Db & "]", m).ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Shared by Exec, Table and Scalar; an empty ParamArray adds no parameters, so plain SQL text
    ''' passes through unchanged.
    ''' </summary>
    Private Function Cmd(sql As String, ps As SqlParameter()) As SqlCommand
        Dim c As New SqlCommand(sql, Conn)
        c.Parameters.AddRange(ps)
        Return c
    End Function
    ''' <summary>
    ''' Returns what ExecuteNonQuery reports, the rows affected by the batch; tests assert on it for
    ''' UPDATE, DELETE and DELETE TOP.
    ''' </summary>
    Private Function Exec(sql As String, ParamArray ps As SqlParameter()) As Integer
        Return Cmd(sql, ps).ExecuteNonQuery()
    End Function
    Private Function Table(sql As String, ParamArray ps As SqlParameter()) As DataTable
        Dim dt As New DataTable
        ' Conn is already open, so Fill leaves it open after reading instead of closing it.
        Call New SqlDataAdapter(Cmd(sql, ps)).Fill(dt)
        Return dt
    End Function
    Private Function Scalar(sql As String, ParamArray ps As SqlParameter()) As Object
        ' ExecuteScalar gives the first column of the first row of the first result set, so
        ' batches whose earlier statements only assign variables still return their final SELECT.
        Return Cmd(sql, ps).ExecuteScalar()
    End Function
    ''' <summary>
    ''' SqlParameter(name, value) infers the SQL type from the .NET type of value, which is how the
    ''' program's AddWithValue calls behave.
    ''' </summary>
    Private Shared Function P(name As String, value As Object) As SqlParameter
        Return New SqlParameter(name, value)
    End Function

    ''' <summary>
    ''' Builds the four tables the journal batches use and seeds one check (TrsNo 5, TrsYear 2024,
    ''' sent 2024-02-03), its bank account with currency 1, and the AccConfig row for TrsNo 18 with
    ''' DebitAccId 40 and AccDetails 1.
    ''' </summary>
    Private Sub CreateChecksAndJournal()
        Exec("CREATE TABLE Checks (Id int IDENTITY(1,1) NOT NULL PRIMARY KEY, AccNo int NULL, BankNo int NULL, BankName nvarchar(250) NULL, " &
             "CheckDate datetime NULL, CheckDateSent datetime NULL, TrsNo int NULL, TrsYear int NULL, TrsRate decimal(18,6) NULL, Amount decimal(18,2) NULL) " &
             "CREATE TABLE BankAcc (BankNo int NOT NULL, AccNo int NOT NULL, AccCurrency int NULL) " &
             "CREATE TABLE AccConfig (TrsNo int NOT NULL PRIMARY KEY, DebitAccId int NULL, CreditAccId int NULL, AccDetails bit NULL) " &
             "CREATE TABLE JnvTitle (JnvNo int NOT NULL, JnvYear int NOT NULL, JnvMonth int NULL, JnvDate datetime NULL, JnvType int NULL, " &
             "JnvReference nvarchar(100) NULL, JnvRemark nvarchar(250) NULL, JnvCurrNo int NULL, JnvRate decimal(18,6) NULL, Posted bit NULL, JnvRef bigint NULL)")
        Exec("INSERT INTO Checks (AccNo, BankNo, BankName, CheckDate, CheckDateSent, TrsNo, TrsYear, TrsRate, Amount) VALUES (7, 3, N'BLF', '2024-02-01', '2024-02-03', 5, 2024, 1, 100.5); " &
             "INSERT INTO BankAcc (BankNo, AccNo, AccCurrency) VALUES (3, 7, 1); INSERT INTO AccConfig (TrsNo, DebitAccId, AccDetails) VALUES (18, 40, 1)")
    End Sub

    ''' <summary>
    ''' Uses the connections the fixture set up through Module1.ChangeConnection rather than its
    ''' own, so it checks the connection string the program itself builds.
    ''' </summary>
    <Fact>
    Public Sub ConnectionStringOfChangeConnectionOpens()
        Assert.Contains("User ID=" & Fx.Login, Module1.objConn.ConnectionString)
        Module1.objConn.Open()
        ' objConn is shared with the fixture's ConfigureStation and the other test classes, so it
        ' is closed even when the assertion fails.
        Try
            Assert.Equal(SqlServerFixture.DatabaseName, New SqlCommand("SELECT DB_NAME()", Module1.objConn).ExecuteScalar())
        Finally
            Module1.objConn.Close()
        End Try
        Module1.FirstConn.Open()
        ' The second connection is expected to land on master, not on the test database.
        Assert.Equal("master", Module1.FirstConn.Database)
        Module1.FirstConn.Close()
    End Sub

    <Fact>
    Public Sub WrongPasswordIsLoginFailed()
        ' The password is "Test#" plus 8 hex digits, so Replace hits only the password field of
        ' the connection string.
        Dim bad As New SqlConnection(Fx.ConnectionString().Replace(Fx.Password, "wrong"))
        Dim ex = Assert.Throws(Of SqlException)(Sub() bad.Open())
        ' 18456 is SQL Server's login-failed error number, which the program can tell apart from
        ' other failures.
        Assert.Equal(18456, ex.Number)
        Assert.Contains("Login failed for user '" & Fx.Login & "'", ex.Message)
    End Sub

    <Fact>
    Public Sub BadStatementRaisesSqlExceptionWithMessage()
        ' A lambda of Function form is needed because Exec returns a value; 208 is SQL Server's
        ' invalid-object-name error.
        Dim ex = Assert.Throws(Of SqlException)(Function() Exec("SELECT AccNo FROM NoSuchTable WHERE AccNo = @AccNo", P("@AccNo", 1)))
        Assert.Equal(208, ex.Number)
        Assert.Contains("Invalid object name 'NoSuchTable'.", ex.Message)
        ' The connection stays usable after the error.
        Assert.Equal(1, CInt(Scalar("SELECT 1")))
    End Sub

    ' BankInOut: a batch of DECLARE, SET, SELECT @v =, IF, IF EXISTS ... BEGIN END and INSERT ... SELECT.
    <Fact>
    Public Sub BatchWithVariablesIfExistsAndInsertSelect()
        CreateChecksAndJournal()
        ' Traced with @TrsNo 5 and @TrsYear 2024: STR gives "2024", SUBSTRING(...,3,2) gives "24",
        ' so @JnvRef = "2"+"10"+"24"+"5" = 210245; AccDetails 1 compares equal to 'TRUE', so
        ' @DebitAccId goes from 40 to 41.
        Dim sql = "DECLARE @JnvRef bigint DECLARE @JnvType int DECLARE @DebitAccId int DECLARE @AccDetails bit " &
                  "SET @JnvType = 10   " &
                  "SELECT DISTINCT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(TrsYear)),3,2)+LTRIM(STR(TrsNo))) FROM Checks WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear " &
                  "SELECT @DebitAccId = DebitAccId, @AccDetails = AccDetails FROM AccConfig WHERE TrsNo = 18 " &
                  "IF @AccDetails = 'TRUE' " &
                  "SELECT @DebitAccId = @DebitAccId + 1 " &
                  "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) BEGIN DELETE FROM JnvTitle WHERE JnvRef = @JnvRef END; " &
                  "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) " &
                  "SELECT DISTINCT TOP 1 a.TrsNo AS JnvNo, a.TrsYear AS JnvYear, MONTH(a.CheckDateSent) AS JnvMonth, a.CheckDateSent AS JnvDate, @JnvType AS JnvType, a.BankName AS JnvReference, " &
                  "       NULL AS JnvRemark, b.AccCurrency AS JnvCurrNo, a.TrsRate AS JnvRate, 1 AS Posted, " &
                  "       CONVERT(bigint, LTRIM(STR(2))+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(a.TrsYear)),3,2)+LTRIM(STR(a.TrsNo))) AS JnvRef " &
                  "FROM Checks a INNER JOIN BankAcc b ON a.BankNo = b.BankNo AND a.AccNo = b.AccNo " &
                  "WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL AND a.TrsNo = @TrsNo AND a.TrsYear = @TrsYear " &
                  "SELECT @DebitAccId AS DebitAccId"
        ' Running the batch twice checks the IF EXISTS branch: the second run deletes the journal
        ' row of the first before inserting it again, so one row remains and 41 comes back both
        ' times.
        For i = 1 To 2
            Assert.Equal(41, CInt(Scalar(sql, P("@TrsNo", 5), P("@TrsYear", 2024))))
        Next
        Dim dt = Table("SELECT * FROM JnvTitle")
        Assert.Equal(1, dt.Rows.Count)
        ' 210245 is the JnvRef traced above, and its bigint column must come back as Long.
        Assert.Equal(210245L, Assert.IsType(Of Long)(dt.Rows(0)("JnvRef")))
        ' JnvDate is taken from CheckDateSent (2024-02-03), not CheckDate, and JnvMonth from the
        ' same date, hence 2 below.
        Assert.Equal(New Date(2024, 2, 3), Assert.IsType(Of Date)(dt.Rows(0)("JnvDate")))
        Assert.True(Assert.IsType(Of Boolean)(dt.Rows(0)("Posted")))
        Assert.Equal(2, Assert.IsType(Of Integer)(dt.Rows(0)("JnvMonth")))
    End Sub

    ' Every type AddWithValue sends, and the declared column types coming back as their .NET types.
    <Fact>
    Public Sub ParametersAndColumnTypesRoundTrip()
        ' One column for each type the program stores, including the legacy image type and
        ' nvarchar(max).
        Exec("CREATE TABLE Remarks (RemId int IDENTITY(1,1) NOT NULL PRIMARY KEY, RemName nvarchar(100) NULL, RemCode varchar(20) NULL, Qty int NULL, Big bigint NULL, " &
             "Small smallint NULL, Tiny tinyint NULL, Done bit NULL, Price decimal(18,3) NULL, Rate float NULL, Ratio real NULL, Amount money NULL, RemDate datetime NULL, " &
             "RowGuid uniqueidentifier NULL, Pic image NULL, Note nvarchar(max) NULL)")
        ' A millisecond part ending in 0 is stored by datetime without rounding to its .003/.007
        ' steps, so the value can be compared exactly after the round trip.
        Dim stamp = New Date(2024, 5, 6, 13, 14, 15, 120)
        ' @@IDENTITY is numeric(38,0), so the new key arrives as Decimal; the first row of a new
        ' table gets 1.
        Dim id = Scalar("INSERT INTO Remarks (RemName, RemCode, Qty, Big, Small, Tiny, Done, Price, Rate, Ratio, Amount, RemDate, RowGuid, Pic, Note) " &
                        "VALUES (@RemName, @RemCode, @Qty, @Big, @Small, @Tiny, @Done, @Price, @Rate, @Ratio, @Amount, @RemDate, @RowGuid, @Pic, @Note) SELECT @@IDENTITY",
                        P("@RemName", "Émile's"), P("@RemCode", "A1"), P("@Qty", 42), P("@Big", 9000000000L), P("@Small", CShort(7)), P("@Tiny", CByte(3)),
                        P("@Done", True), P("@Price", 12.345D), P("@Rate", 0.25R), P("@Ratio", 1.5F), P("@Amount", 1234.56D), P("@RemDate", stamp),
                        P("@RowGuid", New Guid("0f8fad5b-d9cb-469f-a165-70867728950e")), P("@Pic", New Byte() {1, 2, 3, 0, 255}), P("@Note", DBNull.Value))
        ' CDec is needed because the identity value comes back as Decimal, not Integer.
        Assert.Equal(1D, CDec(id))
        Dim r = Table("SELECT * FROM Remarks WHERE RemId = @RemId", P("@RemId", 1)).Rows(0)
        ' The accent and apostrophe check that nvarchar text passes through as Unicode and that
        ' the parameter needs no quoting.
        Assert.Equal("Émile's", r("RemName"))
        Assert.Equal(42, Assert.IsType(Of Integer)(r("Qty")))
        Assert.Equal(9000000000L, Assert.IsType(Of Long)(r("Big")))
        Assert.Equal(CShort(7), Assert.IsType(Of Short)(r("Small")))
        Assert.Equal(CByte(3), Assert.IsType(Of Byte)(r("Tiny")))
        Assert.True(Assert.IsType(Of Boolean)(r("Done")))
        Assert.Equal(12.345D, Assert.IsType(Of Decimal)(r("Price")))
        Assert.Equal(0.25R, Assert.IsType(Of Double)(r("Rate")))
        Assert.Equal(1.5F, Assert.IsType(Of Single)(r("Ratio")))
        Assert.Equal(1234.56D, Assert.IsType(Of Decimal)(r("Amount")))
        Assert.Equal(stamp, Assert.IsType(Of Date)(r("RemDate")))
        Assert.Equal(New Guid("0f8fad5b-d9cb-469f-a165-70867728950e"), Assert.IsType(Of Guid)(r("RowGuid")))
        ' The bytes include 0 and 255 so both byte extremes must survive the image column.
        Assert.Equal(New Byte() {1, 2, 3, 0, 255}, Assert.IsType(Of Byte())(r("Pic")))
        ' DBNull.Value was sent for Note, so the column must read back as DBNull rather than an
        ' empty string.
        Assert.True(IsDBNull(r("Note")))
    End Sub

    ' ExportAcc: the sales query (one settlement CTE per type and currency, each joined to the bill)
    ' is longer than 4000 characters, so SqlClient sends the text of sp_executesql as ntext.
    <Fact>
    Public Sub LongStatementThroughSpExecutesql()
        Exec("CREATE TABLE BillTitle (BillNo int NOT NULL, BillYear int NOT NULL, BillDate datetime NULL) " &
             "CREATE TABLE BillSettl (BillNo int NULL, BillYear int NULL, Type int NULL, CurrNo int NULL, Amount decimal(18,2) NULL, CheckId int NULL)")
        ' Two settlements of bill 125/2024: type 1 in currency 1 for 10.25, which lands in CashLL,
        ' and type 4 in currency 2 for 1.5, which lands in DiscUS.
        Exec("INSERT INTO BillTitle VALUES (125, 2024, '2024-03-04 17:20'); INSERT INTO BillSettl VALUES (125, 2024, 1, 1, 10.25, NULL); " &
             "INSERT INTO BillSettl VALUES (125, 2024, 4, 2, 1.5, NULL)")
        ' Three kinds times four currencies give 12 CTEs, 12 output columns and 12 joins, which is
        ' what pushes the text past 4000 characters.
        Dim ctes As New List(Of String), cols As New List(Of String), joins As New List(Of String)
        For Each kind In {"Cash", "Disc", "Cheq"}
            For curr = 1 To 4
                ' For kind "Disc" and curr 2, view is "ViewDisc2" and col is "DiscUS"; the suffix
                ' is picked by currency number.
                Dim view = "View" & kind & curr, col = kind & {"LL", "US", "LS", "EU"}(curr - 1)
                ' The settlement type is looked up by the kind's position: Cash gives 1, Disc
                ' gives 4, Cheq gives 5; HAVING keeps only groups of that type and currency.
                ctes.Add(view & " AS (SELECT   BillNo, BillYear, SUM(COALESCE (Amount, 0)) AS " & col & " FROM     dbo.BillSettl AS BillSettl_" & curr & " " &
                         "GROUP BY BillNo, BillYear, Type, CurrNo, CheckId HAVING   (Type = " & {1, 4, 5}(Array.IndexOf({"Cash", "Disc", "Cheq"}, kind)) & ") AND (CurrNo = " & curr & "))")
                ' COALESCE turns a missing settlement into 0, which is why CheqEU reads 0 instead
                ' of DBNull.
                cols.Add("COALESCE (" & view & "_1." & col & ", 0) AS " & col)
                ' LEFT OUTER JOIN keeps the bill even when a CTE has no row for it, as for the ten
                ' empty combinations here.
                joins.Add(" LEFT OUTER JOIN        " & view & " AS " & view & "_1 ON dbo.BillTitle.BillNo = " & view & "_1.BillNo AND dbo.BillTitle.BillYear = " & view & "_1.BillYear")
            Next
        Next
        ' CONVERT(char(8), d, 112) yields "yyyymmdd", dropping the time, so 2024-03-04 17:20
        ' becomes midnight and falls between @Date1 and @Date2 even when both are the same day.
        Dim sql = "WITH " & String.Join(", ", ctes) & " SELECT LTRIM(STR(dbo.BillTitle.BillNo))        + '/' + LTRIM(STR(dbo.BillTitle.BillYear)) AS INV_NO, " &
                  String.Join(", ", cols) & " FROM   dbo.BillTitle" & String.Concat(joins) &
                  " WHERE  CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) >= @Date1 AND    CAST(CONVERT(char(8), BillTitle.BillDate, 112) AS DateTime) <= @Date2 "
        ' Guards the premise of the test: if the generated text shrank below 4000 characters the
        ' ntext path would no longer be exercised.
        Assert.True(sql.Length > 4000)
        Dim r = Table(sql, P("@Date1", New Date(2024, 3, 4)), P("@Date2", New Date(2024, 3, 4))).Rows(0)
        ' STR right-aligns in 10 characters, so LTRIM is needed to get "125" and "2024".
        Assert.Equal("125/2024", r("INV_NO"))
        Assert.Equal(10.25D, Assert.IsType(Of Decimal)(r("CashLL")))
        Assert.Equal(1.5D, Assert.IsType(Of Decimal)(r("DiscUS")))
        Assert.Equal(0D, Assert.IsType(Of Decimal)(r("CheqEU")))
    End Sub

    ' Pictures and long texts in (max) columns (Company.Logo, Logs.SQLQuery), varbinary(max) added by
    ' ALTER TABLE as Form1 does, varchar(max) in a table variable as Backup declares it.
    <Fact>
    Public Sub MaxColumnsKeepLongValues()
        Exec("CREATE TABLE Logs (LogId int IDENTITY(1,1) NOT NULL PRIMARY KEY, SQLQuery nvarchar(max) NULL, Logo varbinary(max) NULL)")
        ' The added column is never written, so it must read back as DBNull.
        Exec("ALTER TABLE Logs ADD TsForeign varbinary(max) NULL")
        ' 9000 "x" plus "é" is 9001 characters, beyond the 4000 of a plain nvarchar parameter;
        ' pic(20000) declares 20001 bytes, since VB gives the upper bound.
        Dim text = New String("x"c, 9000) & "é", pic(20000) As Byte
        ' Only the last byte is non-zero, so a value cut short would fail the comparison.
        pic(20000) = 7
        Exec("INSERT INTO Logs (SQLQuery, Logo) VALUES (@SQLQuery, @Logo)", P("@SQLQuery", text), P("@Logo", pic))
        Dim r = Table("SELECT SQLQuery, Logo, TsForeign FROM Logs").Rows(0)
        Assert.Equal(text, r("SQLQuery"))
        Assert.Equal(pic, r("Logo"))
        Assert.True(IsDBNull(r("TsForeign")))
        ' The varchar(max) table variable must keep all 9001 characters, and LEN counts them.
        Assert.Equal(9001, CInt(Scalar("DECLARE @BackupNames TABLE (BackName varchar(max), BackDate datetime) " &
                                       "INSERT INTO @BackupNames SELECT SQLQuery, GETDATE() FROM Logs SELECT LEN(BackName) FROM @BackupNames")))
    End Sub

    ' Text compares without case and trailing spaces, + on strings and numbers, NULL rules, exact sums,
    ' STR/LTRIM, the CONVERT(char(8), d, 112) date idiom, string-literal aliases and ORDER BY 'alias'.
    <Fact>
    Public Sub SqlServerSemantics()
        Exec("CREATE TABLE BillSettl (BillNo int, BillYear int, Amount money, Paid decimal(18,2), SettlDate datetime, Remark nvarchar(50))")
        ' 0.1 + 0.2 + 0.3 has to sum to exactly 0.6 in money and decimal, which the HAVING
        ' SUM(Amount) = 0.6 below relies on.
        For Each a In {0.1D, 0.2D, 0.3D}
            ' Remark is stored as 'Cash ' with a trailing space, yet the query filters on 'CASH';
            ' the test expects all three rows to match, ignoring case and trailing spaces.
            Exec("INSERT INTO BillSettl VALUES (1, 2024, @a, @a, @d, 'Cash ')", P("@a", a), P("@d", New Date(2024, 3, 5, 17, 30, 0)))
        Next
        ' ORDER BY 'Bill No' names a column alias written as a string literal, as the program
        ' does.
        Dim r = Table("SELECT SUM(Amount) AS 'Total Paid', SUM(Paid) AS Paid, LTRIM(STR(BillNo)) + '/' + LTRIM(STR(BillYear)) AS 'Bill No', BillNo + BillYear AS Sum2, " &
                      "CAST(CONVERT(char(8), SettlDate, 112) AS DateTime) AS 'Date', 'x' + NULL AS NullText, COUNT(*) AS Cnt " &
                      "FROM BillSettl WHERE Remark = 'CASH' GROUP BY BillNo, BillYear, CAST(CONVERT(char(8), SettlDate, 112) AS DateTime) HAVING SUM(Amount) = 0.6 ORDER BY 'Bill No'").Rows(0)
        Assert.Equal(0.6D, Assert.IsType(Of Decimal)(r("Total Paid")))
        Assert.Equal(0.6D, Assert.IsType(Of Decimal)(r("Paid")))
        Assert.Equal("1/2024", r("Bill No"))
        ' BillNo + BillYear is 1 + 2024 = 2025: + on two int columns adds rather than
        ' concatenates.
        Assert.Equal(2025, Assert.IsType(Of Integer)(r("Sum2")))
        ' 2024-03-05 17:30 loses its time through the char(8) conversion.
        Assert.Equal(New Date(2024, 3, 5), r("Date"))
        ' Adding NULL to a string yields NULL, not 'x'.
        Assert.True(IsDBNull(r("NullText")))
        Assert.Equal(3, Assert.IsType(Of Integer)(r("Cnt")))
        ' Remark = NULL is never true, so the count is 0 although no Remark is NULL.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM BillSettl WHERE Remark = NULL")))
        ' STR(12.6) rounds to 13, right-aligned in 10 characters (8 spaces); STR(5,2) gives " 5",
        ' and REPLACE turns it into "05".
        Assert.Equal("        13|05", Scalar("SELECT STR(12.6) + '|' + REPLACE(STR(DAY(SettlDate),2),' ','0') FROM BillSettl WHERE Amount = @a", P("@a", 0.1D)))
        ' MAX(SettlDate) is 2024-03-05 17:30; dropping the time and subtracting a day gives
        ' 2024-03-04.
        Assert.Equal(New Date(2024, 3, 4), Scalar("SELECT DATEADD(dd, -1, CAST(CONVERT(char(8), MAX(SettlDate), 112) AS DateTime)) FROM BillSettl"))
    End Sub

    ' ListofSale and Barcode: the ODBC escape { fn LENGTH(x) }.
    <Fact>
    Public Sub OdbcFunctionEscape()
        Exec("CREATE TABLE BillDetails (BillNo int, StationId nvarchar(100))")
        Exec("INSERT INTO BillDetails VALUES (1, 'PC01Sale')")
        ' 'PC01Sale' has length 8, so SUBSTRING(StationId, 1, 4) gives "PC01"; Scalar takes the
        ' first column.
        Assert.Equal("PC01", Scalar("SELECT DISTINCT SUBSTRING(StationId, 1, { fn LENGTH(StationId) } - 4) AS StationName, StationId FROM BillDetails; "))
    End Sub

    ' AccStatement: recursive CTE without RECURSIVE, OPTION (MAXRECURSION), DATEADD on @Date1-1, DATENAME.
    <Fact>
    Public Sub RecursiveCteOfMonths()
        ' DATEDIFF from 2024-01-15 to 2024-03-10 is 55 days, so @DiffDate is 56; the CTE yields x
        ' = 1..56, and @Date1-1 plus x days runs from Jan 15 to Mar 10. MAXRECURSION lifts the
        ' default limit of 100 levels.
        Dim dt = Table("DECLARE @DiffDate INT DECLARE @MinDate DATETIME DECLARE @MaxDate DATETIME" &
                       " SELECT @DiffDate = DATEDIFF(D,@Date1, @Date2)+1;" &
                       "              WITH MyId(x)" &
                       "         AS (SELECT x = 1 UNION ALL SELECT x + 1 FROM MyId WHERE x < @DiffDate)," &
                       "                  MissingDates    AS (SELECT x, DATEADD(DAY,x,@Date1-1) AS 'Date' FROM MyId)," &
                       "                      ViewSkipedDates AS (SELECT @DiffDate AS Diff, Date FROM MissingDates)," &
                       "            vAllDates AS (SELECT (SELECT Min(Date) FROM ViewSkipedDates) AS MinDate, (SELECT Max(Date) FROM ViewSkipedDates) AS MaxDate, Date, MONTH(Date) AS 'IntMonth', YEAR(Date) AS 'IntYear', DATENAME(month, Date) AS 'MonthName'" &
                       "                         FROM ViewSkipedDates)" &
                       "  SELECT MinDate, MaxDate, IntMonth, SUBSTRING(STR(IntYear,4),3,2) AS IntYear, MonthName FROM vAllDates GROUP BY MinDate, MaxDate, MonthName, IntMonth, IntYear ORDER BY IntYear, IntMonth OPTION (maxrecursion 32000) ",
                       P("@Date1", New Date(2024, 1, 15)), P("@Date2", New Date(2024, 3, 10)))
        ' Grouping by month gives one row each for January, February and March, ordered by year,
        ' then month.
        Assert.Equal({"January", "February", "March"}, dt.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("MonthName"))).ToArray())
        ' MaxDate is the last generated day, @Date2 itself.
        Assert.Equal(New Date(2024, 3, 10), dt.Rows(0)("MaxDate"))
        ' SUBSTRING(STR(2024,4),3,2) gives "24" as text.
        Assert.Equal("24", dt.Rows(2)("IntYear"))
    End Sub

    ' BankInOut renumbering (UPDATE ... FROM t a JOIN (ROW_NUMBER() OVER ...)) and Module1's archive
    ' move (DELETE t FROM t a LEFT OUTER JOIN ... WHERE b.x IS NOT NULL).
    <Fact>
    Public Sub UpdateFromJoinAndDeleteFromJoin()
        CreateChecksAndJournal()
        ' Adds a second check, TrsNo 9 dated 2024-01-10, earlier than TrsNo 5's 2024-02-01, and
        ' two journal rows matching the two checks.
        Exec("INSERT INTO Checks (CheckDate, TrsNo, TrsYear) VALUES ('2024-01-10', 9, 2024); " &
             "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvRef) VALUES (5, 2024, 210245); INSERT INTO JnvTitle (JnvNo, JnvYear, JnvRef) VALUES (9, 2024, 210249)")
        ' ROW_NUMBER by CheckDate in 2024 numbers TrsNo 9 as 1 and TrsNo 5 as 2, so journal 9
        ' becomes 1/210241 and journal 5 becomes 2/210242; both refs start with "210", so both
        ' rows are updated.
        Assert.Equal(2, Exec("UPDATE JnvTitle SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '210'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " &
                             "FROM JnvTitle a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(CheckDate) ORDER BY CheckDate) AS NewNo, YEAR(CheckDate) AS NewYear, TrsNo, TrsYear " &
                             "FROM (SELECT DISTINCT TrsNo, TrsYear, CheckDate FROM Checks WHERE COALESCE(TrsNo,0) <> 0 AND COALESCE(TrsYear,0) <> 0) a) b " &
                             "ON a.JnvNo = b.TrsNo AND a.JnvYear = b.TrsYear WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '210'; "))
        Assert.Equal("1:210241,2:210242", String.Join(",", Table("SELECT JnvNo, JnvRef FROM JnvTitle ORDER BY JnvNo").Rows.Cast(Of DataRow).Select(Function(x) x(0) & ":" & x(1))))
        ' b holds only TrsNo 9, so the ON condition a.JnvNo - 1 = 0 matches journal 1 alone, and
        ' just that row is deleted.
        Assert.Equal(1, Exec("DELETE dbo.JnvTitle FROM dbo.JnvTitle a LEFT OUTER JOIN (SELECT TrsNo, TrsYear FROM dbo.Checks WHERE YEAR(CheckDate) = 2024 AND TrsNo = 9) b " &
                             "ON a.JnvNo - 1 = b.TrsNo - 9 WHERE b.TrsNo IS NOT NULL"))
        Assert.Equal(2, CInt(Scalar("SELECT JnvNo FROM JnvTitle")))
    End Sub

    ' AccStatement: PIVOT with the column list the program builds.
    <Fact>
    Public Sub PivotOfMonths()
        ' Cash gets 10.5 under 241 and 2.25 under 242; Bank has only 241, so its 242 is NULL.
        ' Balance is decimal because the first UNION ALL branch converts it, and SUM keeps that
        ' type.
        Dim dt = Table("SELECT Name, [241], [242] FROM (SELECT 'Cash' AS Name, '241' AS JnvMonth, CONVERT(decimal(18,2), 10.5) AS Balance UNION ALL " &
                       "SELECT 'Cash', '242', 2.25 UNION ALL SELECT 'Bank', '241', 1) AS SourceTable Pivot (SUM(Balance) FOR JnvMonth IN ([241],[242])) AS vPivotTable ORDER BY Name")
        ' ORDER BY Name puts Bank before Cash.
        Assert.Equal("Bank", dt.Rows(0)("Name"))
        Assert.True(IsDBNull(dt.Rows(0)("242")))
        Assert.Equal(10.5D, Assert.IsType(Of Decimal)(dt.Rows(1)("241")))
        Assert.Equal(GetType(Decimal), dt.Columns("242").DataType)
    End Sub

    ' SyncAll/ChangeQty: table variables, #temp tables, INSERT without INTO, INSERT TOP (n) ... EXCEPT, DELETE TOP (n).
    <Fact>
    Public Sub TableVariablesTempTablesAndTop()
        Exec("CREATE TABLE Sizes (SzNo int NOT NULL PRIMARY KEY, SzName nvarchar(50))")
        ' Uses INSERT INTO, INSERT without INTO and INSERT with a column list, all of which must
        ' work.
        Exec("INSERT INTO Sizes VALUES (1, 'S'); INSERT Sizes VALUES (2, 'M'); INSERT INTO Sizes (SzNo, SzName) VALUES (3, 'L')")
        ' EXCEPT removes 2 from {1,2,3}, leaving 1 and 3 in the table variable; the stock
        ' quantities sum to 1.5 + 2 = 3.5, taken from the #Sum temp table.
        Dim dt = Table("DECLARE @TsTempTable TABLE (SzNo int) DECLARE @tbStock TABLE (ProdNumber nvarchar(50), Qty decimal(18,3)) " &
                       "INSERT TOP (5) INTO @TsTempTable SELECT SzNo FROM Sizes EXCEPT SELECT 2 " &
                       "INSERT INTO @tbStock VALUES('P1', 1.5); INSERT INTO @tbStock VALUES('P2', 2); " &
                       "SELECT * INTO #Sum FROM @tbStock " &
                       "SELECT a.SzNo, (SELECT SUM(Qty) FROM #Sum) AS Qty FROM @TsTempTable a ORDER BY a.SzNo DESC")
        ' Both rows carry the same subquery total, and DESC order gives 3 then 1.
        Assert.Equal({3, 1}, dt.Rows.Cast(Of DataRow).Select(Function(x) CInt(x("SzNo"))).ToArray())
        Assert.Equal(3.5D, CDec(dt.Rows(0)("Qty")))
        ' Either 2 or 3 may go; the test checks only that exactly one row is deleted.
        Assert.Equal(1, Exec("DELETE TOP (1) FROM Sizes WHERE SzNo > 1"))
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Sizes")))
    End Sub

    ' ImportSoftData: the imported rows get their new key from an identity column added afterwards.
    <Fact>
    Public Sub IdentityAddedToATableNumbersItsRows()
        ' The two rows exist before the table has any key column.
        Exec("CREATE TABLE [SoftSup] ([SupName] nvarchar(max) NULL) INSERT INTO [SoftSup] VALUES ('B') INSERT INTO [SoftSup] VALUES ('A')")
        ' Adding the identity column numbers the existing rows; the test expects insertion order,
        ' B as 1 and A as 2.
        Exec("ALTER TABLE [SoftSup] ADD NewCode int identity(1,1) NOT NULL;")
        ' The next insert continues the sequence with 3.
        Exec("INSERT INTO SoftSup (SupName) VALUES ('C')")
        Assert.Equal("B:1,A:2,C:3", String.Join(",", Table("SELECT SupName, NewCode FROM SoftSup ORDER BY NewCode").Rows.Cast(Of DataRow).Select(Function(x) x(0) & ":" & x(1))))
    End Sub

    ' Form1/SyncAll/SynchData: the catalogue as the program queries it, and ALTER TABLE ADD behind IF NOT EXISTS.
    <Fact>
    Public Sub CatalogueQueries()
        Exec("CREATE TABLE Orders (OrdId int IDENTITY(1,1) NOT NULL, OrdNo int, OrdName nvarchar(50)) INSERT INTO Orders (OrdNo) VALUES (1)")
        ' indid < 2 picks each user table's heap or clustered-index row, whose Rows holds its row
        ' count.
        Dim rows = Table("SELECT object_Name(id) as 'TableName', Rows AS 'NbrOfRows' FROM sysindexes WHERE indid < 2 and OBJECTPROPERTY(id, 'IsUserTable') = 1 ORDER BY 'TableName' ")
        Assert.Equal(1, CInt(rows.Rows.Cast(Of DataRow).Single(Function(x) CStr(x("TableName")) = "Orders")("NbrOfRows")))
        ' Run twice: IF NOT EXISTS must skip the second ALTER, which would otherwise fail on the
        ' existing column.
        For i = 1 To 2
            Exec("IF NOT EXISTS (SELECT Name FROM sys.columns WHERE OBJECT_NAME(object_id) = @TName AND Name = 'TsPrimary') " &
                 "ALTER TABLE Orders ADD TsPrimary timestamp NOT NULL, TsForeign varbinary(max) NULL", P("@TName", "Orders"))
        Next
        ' On the first column @AllColNames is NULL, so COALESCE yields '' and no leading comma;
        ' OrdId is skipped as identity, the two Ts columns by name.
        Dim names = Scalar("DECLARE @AllColNames nvarchar(max) " &
                           " SELECT @AllColNames = COALESCE(@AllColNames + ', ', '')+'a.'+b.Name FROM  " &
                           " sys.tables a INNER JOIN sys.columns b ON a.object_id = b.object_id WHERE a.Name = @TableName AND is_identity <> 1 AND b.Name NOT IN ('TsPrimary', 'TsForeign') " &
                           "SELECT @AllColNames ", P("@TableName", "Orders"))
        Assert.Equal("a.OrdNo, a.OrdName", names)
        ' The timestamp column added to a table that already has a row must still give that row a
        ' non-zero value.
        Assert.True(CLng(Scalar("SELECT CONVERT(bigint, TsPrimary) FROM Orders")) > 0)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM sys.objects WHERE object_id = OBJECT_ID(N'Orders') AND type in (N'U')")))
    End Sub

    ' Module1.ArchiveYears: year archives as schemas, created and filled through EXEC('...' + @Year + '...').
    <Fact>
    Public Sub ArchiveSchemaThroughExec()
        Exec("CREATE TABLE BillTitle (BillNo int, BillYear int, BillDate datetime) CREATE TABLE BillSettl (BillNo int, BillYear int, Amount money) " &
             "INSERT INTO BillTitle VALUES (1, 2019, '2019-05-01') INSERT INTO BillTitle VALUES (2, 2020, '2020-05-01') " &
             "INSERT INTO BillSettl VALUES (1, 2019, 5) INSERT INTO BillSettl VALUES (2, 2020, 6)")
        ' @Year is a string parameter concatenated into the EXEC text, so the schema and table
        ' names carry it; the block runs only when the schema is missing.
        Dim sql = "IF NOT EXISTS (SELECT name FROM sys.schemas WHERE name = @Year) " &
                  "BEGIN " &
                  "EXEC('CREATE SCHEMA ['+ @Year +'];'); " &
                  " EXEC(' SELECT a.* INTO ['+ @Year +'].[BillSettl] " &
                  " FROM dbo.BillSettl a LEFT OUTER JOIN (SELECT BillNo, BillYear FROM dbo.BillTitle WHERE YEAR(BillDate) = '+ @Year +') b " &
                  " ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE b.BillNo IS NOT NULL; " &
                  " DELETE dbo.BillSettl FROM dbo.BillSettl a LEFT OUTER JOIN (SELECT BillNo, BillYear FROM dbo.BillTitle WHERE YEAR(BillDate) = '+ @Year +') b " &
                  " ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE b.BillNo IS NOT NULL;') END"
        Exec(sql, P("@Year", "2019"))
        ' The second run finds schema 2019 and does nothing, so SELECT INTO is not tried again on
        ' an existing table.
        Exec(sql, P("@Year", "2019"))
        Assert.Equal("2019", Scalar("SELECT name AS Year FROM sys.schemas WHERE LEN(name) = 4 AND name like '2%' ORDER BY name; "))
        ' The 2019 settlement (amount 5) was copied into the archive schema before being deleted
        ' from dbo.
        Assert.Equal(5D, CDec(Scalar("SELECT Amount FROM [2019].BillSettl")))
        ' Only bill 2 of 2020 remains in dbo.BillSettl.
        Assert.Equal(2, CInt(Scalar("SELECT BillNo FROM BillSettl")))
    End Sub

    ' ImportSoftData: a scalar function created through sp_executesql and called per row.
    <Fact>
    Public Sub FunctionCreatedThroughSpExecutesql()
        ' Lower-cases the text, then upper-cases each character after a separator except an "s"
        ' after an apostrophe; "JOHN'S BOOK-SHOP" becomes "John's Book-Shop".
        Dim body = "CREATE FUNCTION dbo.fnInitCap ( @InputString varchar(4000) ) RETURNS VARCHAR(4000) AS BEGIN " &
                   "DECLARE @Index INT DECLARE @Char CHAR(1) DECLARE @PrevChar CHAR(1) DECLARE @OutputString VARCHAR(255) " &
                   "SET @OutputString = LOWER(@InputString) SET @Index = 1 " &
                   "WHILE @Index <= LEN(@InputString) BEGIN SET @Char = SUBSTRING(@InputString, @Index, 1) " &
                   "SET @PrevChar = CASE WHEN @Index = 1 THEN ' ' ELSE SUBSTRING(@InputString, @Index - 1, 1) END " &
                   "IF @PrevChar IN (' ', ';', ':', '!', '?', ',', '.', '_', '-', '/', '&', '''', '(') BEGIN " &
                   "IF @PrevChar != '''' OR UPPER(@Char) != 'S' SET @OutputString = STUFF(@OutputString, @Index, 1, UPPER(@Char)) END " &
                   "SET @Index = @Index + 1 END RETURN @OutputString END"
        ' CREATE FUNCTION must be alone in its batch, so it runs through sp_executesql; single
        ' quotes are doubled to fit inside the N'...' literal.
        Dim sql = "IF NOT EXISTS (SELECT * FROM sys.objects WHERE name = 'fnInitCap' AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')) BEGIN execute dbo.sp_executesql @statement1 = N'" & body.Replace("'", "''") & "' END; "
        ' The second run must see the function in sys.objects and skip creating it.
        Exec(sql) : Exec(sql)
        Exec("CREATE TABLE SoftCus (CusName varchar(100)) INSERT INTO SoftCus VALUES ('JOHN''S BOOK-SHOP')")
        Assert.Equal("John's Book-Shop", Scalar("SELECT dbo.fnInitCap(CusName) FROM SoftCus"))
    End Sub

    ' Licenses: EncryptByPassPhrase into the table, DecryptByPassPhrase back (wrong phrase = NULL).
    <Fact>
    Public Sub PassphraseEncryptionRoundTrip()
        Exec("CREATE TABLE Licenses (IdNo int, LoginName nvarchar(250), Password nvarchar(100))")
        Exec("INSERT INTO Licenses (IdNo, LoginName, Password) VALUES (@IdNo, EncryptByPassPhrase(@EncryptPassPhrase, @LoginName), EncryptByPassPhrase(@EncryptPassPhrase, @Password))",
             P("@IdNo", 1), P("@EncryptPassPhrase", "phrase"), P("@LoginName", "user1"), P("@Password", "pw1"))
        ' DecryptByPassPhrase returns varbinary, so CONVERT is needed to read text; the password
        ' column is decrypted with the wrong phrase.
        Dim r = Table("SELECT CONVERT(varchar(max), DecryptByPassPhrase(@EncryptPassPhrase, a.LoginName)) AS LoginName, " &
                      "CONVERT(varchar(max), DecryptByPassPhrase('other', a.Password)) AS Password FROM Licenses a", P("@EncryptPassPhrase", "phrase")).Rows(0)
        Assert.Equal("user1", r("LoginName"))
        Assert.True(IsDBNull(r("Password")))
        ' The stored login is ciphertext, not the plain name.
        Assert.NotEqual("user1", Scalar("SELECT LoginName FROM Licenses"))
    End Sub

    ' Backup: BACKUP DATABASE to a file, RESTORE behind OFFLINE/ONLINE, cross-database SELECT INTO db.Dbo.X.
    <Fact>
    Public Sub BackupRestoreAndCrossDatabaseCopy()
        Exec("CREATE TABLE Sizes (SzNo int, SzName nvarchar(50)) INSERT INTO Sizes VALUES (1, 'before')")
        ' The backup file lives in the fixture's data folder, which the fixture deletes on
        ' dispose.
        Dim bak = IO.Path.Combine(Fx.DataDir, Db & ".bak")
        Using m As New SqlConnection(Fx.ConnectionString("master"))
            m.Open()
            Dim c As New SqlCommand("BACKUP DATABASE [" & Db & "] TO DISK = @BackupPath WITH FORMAT, NAME = '" & Db & "-Full Database Backup'; ", m)
            c.Parameters.AddWithValue("@BackupPath", bak)
            c.ExecuteNonQuery()
            ' Inserted after the backup through the test's own connection, so a working restore
            ' must remove this row.
            Exec("INSERT INTO Sizes VALUES (2, 'after')")
            c = New SqlCommand("use master ALTER DATABASE [" & Db & "] set OFFLINE WITH ROLLBACK immediate;" &
                               "RESTORE DATABASE [" & Db & "] FROM DISK = @BackupPath WITH REPLACE;" &
                               "ALTER DATABASE [" & Db & "] set ONLINE WITH ROLLBACK immediate;", m)
            c.Parameters.AddWithValue("@BackupPath", bak)
            c.ExecuteNonQuery()
            ' A RESTORE that fails (no such file, not a backup) ends that statement only: the batch
            ' goes on to SET ONLINE and the database is kept.
            IO.File.WriteAllText(bak & ".bad", "not a backup")
            ' Each bad path must raise SqlException while the batch still brings the database back
            ' ONLINE.
            For Each wrong In {bak & ".missing", bak & ".bad"}
                c.Parameters("@BackupPath").Value = wrong
                Assert.Throws(Of SqlException)(Sub() c.ExecuteNonQuery())
            Next
            ' The first column of RESTORE FILELISTONLY is expected to be the database name.
            Assert.Equal(Db, New SqlCommand("Restore filelistonly From Disk = '" & bak & "'", m).ExecuteScalar())
        End Using
        ' Only the 'before' row is left, the restore having undone the later insert.
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Sizes")))
        Using m As New SqlConnection(Fx.ConnectionString(SqlServerFixture.DatabaseName))
            m.Open()
            Dim copy = "Copy" & Db
            ' Run from the shared MyDB, reaching the scratch database through a three-part name.
            Call New SqlCommand("SELECT X2.* INTO " & copy & " FROM " & Db & ".Dbo.Sizes AS X2", m).ExecuteNonQuery()
            Assert.Equal("before", New SqlCommand("SELECT a.SzName FROM " & copy & " a INNER JOIN " & Db & "..Sizes b ON a.SzNo = b.SzNo", m).ExecuteScalar())
            ' The copy is made in the shared MyDB, not the scratch database, so it is dropped
            ' here.
            Call New SqlCommand("DROP TABLE " & copy, m).ExecuteNonQuery()
        End Using
    End Sub

    ' ChangeQty/Configure: DataAdapter.Update through SqlCommandBuilder on a table filled with key information.
    <Fact>
    Public Sub DataAdapterUpdateThroughCommandBuilder()
        Exec("CREATE TABLE Warehouse (WareNo int NOT NULL PRIMARY KEY, WareName nvarchar(50) NULL) INSERT INTO Warehouse VALUES (1, 'Main')")
        Dim da As New SqlDataAdapter("SELECT WareNo, WareName FROM Warehouse", Conn)
        ' AddWithKey makes Fill set the primary key, which SqlCommandBuilder needs to generate
        ' UPDATE.
        da.MissingSchemaAction = MissingSchemaAction.AddWithKey
        Dim cb As New SqlCommandBuilder(da)
        Dim ds As New DataSet
        da.Fill(ds, "Warehouse")
        Assert.Equal("WareNo", ds.Tables(0).PrimaryKey.Single().ColumnName)
        ds.Tables(0).Rows(0)("WareName") = "Store"
        ds.Tables(0).Rows.Add(2, "Depot")
        ' One modified row plus one added row gives 2.
        Assert.Equal(2, da.Update(ds, "Warehouse"))
        Assert.Equal("Depot,Store", String.Join(",", Table("SELECT WareName FROM Warehouse ORDER BY WareName").Rows.Cast(Of DataRow).Select(Function(x) x(0))))
    End Sub

    ' ExportQuickBook: SqlBulkCopy of a DataTable into InvNoYear.
    <Fact>
    Public Sub BulkCopyIntoTable()
        Exec("CREATE TABLE InvNoYear (Export bit, InvNo int, InvYear int, Type nchar(1))")
        Dim dt As New DataTable
        dt.Columns.Add("Export", GetType(Boolean)) : dt.Columns.Add("InvNo", GetType(Integer)) : dt.Columns.Add("InvYear", GetType(Integer)) : dt.Columns.Add("Type", GetType(String))
        ' 250 rows; even i sets Export, so 125 are true.
        For i = 1 To 250
            dt.Rows.Add(i Mod 2 = 0, i, 2024, "S")
        Next
        Using bc As New SqlBulkCopy(Conn)
            bc.DestinationTableName = "InvNoYear"
            ' BatchSize 100 sends the rows in batches of 100, 100 and 50.
            bc.BatchSize = 100
            bc.BulkCopyTimeout = 60
            bc.WriteToServer(dt)
        End Using
        Assert.Equal(250, CInt(Scalar("SELECT COUNT(*) FROM InvNoYear")))
        Assert.Equal(125, CInt(Scalar("SELECT COUNT(*) FROM InvNoYear WHERE Export = 1")))
    End Sub

    ' Transactions in SQL text; COMMIT without BEGIN (3902, the batch goes on); Sale's export text
    ' ending in "billyear=--" (a syntax error: nothing of the batch runs).
    <Fact>
    Public Sub TransactionsAndStrayCommit()
        Exec("CREATE TABLE BillTitle (BillNo int, BillYear int, Remark nvarchar(50)) INSERT INTO BillTitle VALUES (1, 2024, 'a')")
        ' The rollback undoes the insert, leaving one row.
        Exec("BEGIN TRAN INSERT INTO BillTitle VALUES (2, 2024, 'b') ROLLBACK TRAN")
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM BillTitle")))
        ' The first UPDATE sets 'x'; COMMIT without BEGIN raises 3902, yet the batch goes on and
        ' the last UPDATE sets 2025.
        Dim ex = Assert.Throws(Of SqlException)(Function() Exec("UPDATE BillTitle SET Remark = 'x' WHERE BillNo = @BillNo AND BillYear = @BillYear;  Commit Transaction UPDATE BillTitle SET BillYear = 2025",
                                                                P("@BillNo", 1), P("@BillYear", 2024)))
        Assert.Equal(3902, ex.Number)
        Assert.Equal("x/2025", Scalar("SELECT Remark + '/' + LTRIM(STR(BillYear)) FROM BillTitle"))
        ' The trailing "--" leaves the WHERE incomplete, a syntax error (102), so nothing runs and
        ' Remark stays 'x'.
        ex = Assert.Throws(Of SqlException)(Function() Exec("UPDATE BillTitle SET Remark = 'y' WHERE BillNo = @BillNo AND BillYear = @BillYear;  Commit Transaction select Max(billno) from billtitle where billyear=--",
                                                            P("@BillNo", 1), P("@BillYear", 2025)))
        Assert.Equal(102, ex.Number)
        Assert.Equal("x", Scalar("SELECT Remark FROM BillTitle"))
    End Sub

    ' Several connections at once, and a command cancelled (attention) leaving its connection usable.
    <Fact>
    Public Sub SeveralConnectionsAndCancel()
        Exec("CREATE TABLE Logs (LogId int IDENTITY(1,1) NOT NULL, UserName nvarchar(50))")
        ' Six tasks, each on its own connection, insert 10 rows apiece, 60 in all.
        Dim tasks = Enumerable.Range(1, 6).Select(Function(i) Threading.Tasks.Task.Run(Sub()
                                                                            Using c As New SqlConnection(Fx.ConnectionString(Db))
                                                                                c.Open()
                                                                                For j = 1 To 10
                                                                                    Dim cmd As New SqlCommand("INSERT INTO Logs (UserName) VALUES (@UserName)", c)
                                                                                    cmd.Parameters.AddWithValue("@UserName", "u" & i)
                                                                                    cmd.ExecuteNonQuery()
                                                                                Next
                                                                            End Using
                                                                        End Sub)).ToArray()
        Threading.Tasks.Task.WaitAll(tasks)
        Assert.Equal(60, CInt(Scalar("SELECT COUNT(*) FROM Logs")))
        Dim c2 As New SqlCommand("SELECT * FROM Logs", Conn)
        Using rdr = c2.ExecuteReader()
            rdr.Read()
            ' Cancelling after the first row sends an attention; the reader is then disposed and
            ' Conn must still answer.
            c2.Cancel()
        End Using
        ' The identity runs 1 to 60, so its maximum is 60.
        Assert.Equal(60, CInt(Scalar("SELECT MAX(LogId) FROM Logs")))
    End Sub
End Class

' Closes a financial year in SQL Server in two phases. First it carries each client's, supplier's
' and employee's net balance for the year into PBalance as archived rows. Then it moves that
' year's document rows out of the dbo tables into a new schema named after the year. One function
' drives four batches in a fixed order over the shared objConn connection, reusing a single
' SqlCommand and its @Year parameter. Each batch is guarded by a check that no schema with the
' year's name exists, so once the move has created that schema, later calls for the same year
' change nothing.
Imports System.Data.SqlClient
Imports System.Globalization

Partial Module Module1

    ''' <summary>
    ''' Returns False for an invalid year or at the first batch that raises a SqlException, and True
    ''' once all four batches have run. With no As clause the result is an Object holding a Boolean.
    ''' IntYear is kept as a string because that text is what the batches use: it is concatenated
    ''' with '12-31-' and spliced into schema names and dynamic EXEC queries.
    ''' </summary>
    Public Function ArchiveYears(ByVal IntYear As String)
        Dim ParsedYear As Integer
        ' NumberStyles.None accepts only the digits 0-9, so '2023' passes while '', ' 2023',
        ' '-2023', '+2023' and '2,023' fail. A value too large for Integer, such as '99999999999',
        ' also fails. Leading zeros still pass, so '02023' is accepted as written.
        ' InvariantCulture keeps the result independent of the machine's regional settings. This
        ' check limits the text that later becomes a schema name like [2023] to digits.
        If Not Integer.TryParse(IntYear, NumberStyles.None, CultureInfo.InvariantCulture, ParsedYear) Then
            MsgBox("Error while Archiving Year: " & IntYear & vbCrLf & "Invalid year.")
            ' Returns before the connection is opened, so nothing needs closing on this path.
            Return False
        End If

        ' One command object serves all four steps and only CommandText changes between them, so
        ' the @Year parameter added once below is shared by every batch.
        Dim ObjCmd As New SqlCommand
        With ObjCmd
            ' objConn is a module-level connection used elsewhere as well. This function opens it
            ' and closes it before each return that follows the Open call.
            .Connection = objConn
            ' CommandTimeout is in seconds, so 1,000,000 is about 11.6 days. In practice the
            ' client never cuts these long batches off.
            .CommandTimeout = 1000000
            ' AddWithValue with a String gives an nvarchar parameter. In the batches @Year
            ' therefore compares directly with sys.schemas names and concatenates as text. It is
            ' converted to int wherever it is compared with YEAR(...), because int has the higher
            ' type precedence.
            .Parameters.AddWithValue("@Year", IntYear)
            ' Open throws InvalidOperationException if objConn is already open, so the connection
            ' must be closed on entry. The four batches run with no enclosing transaction, so each
            ' completed step stays committed even if a later step fails.
            objConn.Open()

            ' Step 1 writes client balances under SelectType 1. @AutoId takes the highest existing
            ' PBalance Id, or 0 when the table is empty, so the Ids generated by the insert
            ' continue after it.
            Try
                ' Each CTE yields (ClientNo, Date, Debit, Credit, CurrNo) rows per party, currency
                ' and calendar day. CONVERT style 112 gives yyyymmdd, so 2023-03-05 14:22 becomes
                ' 2023-03-05 00:00. Existing PBalance rows split by sign: a day total of 80
                ' becomes Debit 80, and -50 becomes Credit 50. Bill totals are debits, and
                ' receipts and bill settlements are credits. Settlements are scaled by Rate /
                ' BillLowRate with NULL read as 1, and types 2, 3 and 9 are left out. Category 4
                ' expenses add total plus VAT as credit and their settlements as debit.
                .CommandText = "IF NOT EXISTS (SELECT name FROM sys.schemas WHERE name = @Year) " & _
                                "BEGIN " & _
                                " DECLARE @AutoId int " & _
                                "SELECT @AutoId = COALESCE(MAX(Id),0) FROM PBalance; " & _
                                " ;WITH " & _
                               " vDebitPb AS (SELECT SelectNo AS ClientNo, CAST(CONVERT(char(8), Date , 112) AS DateTime) AS Date, " & _
                                 "                     (CASE WHEN SUM(COALESCE(Amount, 0.00)) < 0 THEN 0.00 ELSE SUM(COALESCE(Amount, 0.00)) END) AS Debit, " & _
                                       "                     (CASE WHEN SUM(COALESCE(Amount, 0.00)) < 0 THEN SUM(COALESCE(Amount, 0.00))*-1 ELSE 0.00 END) AS Credit, CurrNo " & _
                                  "              FROM PBalance  " & _
                                  "              WHERE SelectType = 1 AND SelectNo <> 1 " & _
                               "              GROUP BY SelectNo, CurrNo, SelectType, CAST(CONVERT(char(8), Date , 112) AS DateTime)), " & _
                               " vDebitSa AS (SELECT ClientNo, CAST(CONVERT(char(8), BillDate , 112) AS DateTime) AS Date, SUM(BillTotalTtc) AS Debit, 0.00 AS Credit, BillCurrency AS CurrNo " & _
                                "               FROM BillTitle " & _
                                "              WHERE ClientNo <> 1  " & _
                                "              GROUP BY ClientNo, BillCurrency, CAST(CONVERT(char(8), BillDate , 112) AS DateTime)), " & _
                               " vCreditSa AS (SELECT ClientNo, CAST(CONVERT(char(8), b.BillDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(a.Amount * COALESCE(a.Rate, 1) / COALESCE(b.BillLowRate, 1)) AS Credit, BillCurrency AS CurrNo " & _
                                "                FROM   BillSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo LEFT OUTER JOIN " & _
                                "                      BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                                "               WHERE  a.Type NOT IN (2, 3, 9) AND ClientNo <> 1 " & _
                                "  GROUP BY ClientNo, BillCurrency, CAST(CONVERT(char(8), b.BillDate , 112) AS DateTime)), " & _
                               " vCreditRc AS (SELECT ClientNo, CAST(CONVERT(char(8), RecDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(RecTotal) AS Credit, RecCurrency AS CurrNo " & _
                                "               FROM RecTitle  " & _
                                "              WHERE  ClientNo <> 1  " & _
                                "                GROUP BY ClientNo, RecCurrency, CAST(CONVERT(char(8), RecDate , 112) AS DateTime)),  " & _
                                " vCreditPay AS (SELECT SelectNo AS ClientNo, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(ExpTotal+ExpTotalVat) AS Credit, ExpCurrency AS CurrNo " & _
                                "               FROM ExpTitle  " & _
                                "              WHERE CategNo = 4 AND SelectNo <> 1 " & _
                                "              GROUP BY SelectNo, ExpCurrency, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime)  " & _
                                "                    UNION ALL " & _
                                "              SELECT b.SelectNo AS ClientNo, CAST(CONVERT(char(8), b.ExpDate , 112) AS DateTime) AS Date, SUM(a.Amount * COALESCE(a.Rate,1) / COALESCE(b.ExpLowRate,1)) AS Debit, " & _
                                "                        0.00 AS Credit, b.ExpCurrency AS CurrNo " & _
                                "              FROM   ExpSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo  " & _
                                "                                  LEFT OUTER JOIN ExpTitle b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " & _
                                "              WHERE  CategNo = 4 AND b.SelectNo <> 1 AND a.Type NOT IN (2,3,9)  " & _
                                "              GROUP BY b.SelectNo, b.ExpCurrency, CAST(CONVERT(char(8), b.ExpDate , 112) AS DateTime)), " & _
                                "  " & _
                               " vSumAll AS (SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vDebitPb " & _
                                "           UNION ALL " & _
                                "           SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vDebitSa " & _
                                "           UNION ALL " & _
                                "           SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vCreditSa " & _
                                "           UNION ALL " & _
                                "           SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vCreditRc " & _
                                "           UNION ALL " & _
                                "           SELECT ClientNo, Date, Debit, Credit, CurrNo FROM vCreditPay), " & _
                                "   " & _
                               " vAll AS (SELECT ClientNo, SUM(Debit) AS Debit, SUM(Credit) AS Credit, CurrNo " & _
                                 "              FROM vSumAll " & _
                                 "              WHERE ClientNo <> 0 " & _
                                "			   AND YEAR(Date) = @Year	" & _
                                 "             GROUP BY ClientNo, CurrNo), " & _
                                " vUnpaid AS (SELECT a.ClientNo, " & _
                                "                    CAST(CONVERT(char, MAX(b.RecDate), 112) AS DateTime) AS LastDate, " & _
                                "                    COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(b.RecDate), 112) AS DateTime), GETDATE()),COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(c.BillDate), 112) AS DateTime), GETDATE()),0)) AS Days " & _
                                 "             FROM Clients a LEFT OUTER JOIN RecTitle b ON a.ClientNo = b.ClientNo " & _
                                 "                            LEFT OUTER JOIN BillTitle c ON a.ClientNo = c.ClientNo " & _
                                 "             WHERE a.ClientNo <> 1 " & _
                                 "             GROUP BY a.ClientNo) " & _
                                "  INSERT INTO PBalance (SelectType, SelectNo, Date, Amount, CurrNo, Id, LowRate, IsArchived) " & _
                                "  SELECT 1 AS SelectType, a.ClientNo AS SelectNo, CONVERT(datetime, '12-31-'+ @Year) AS 'Date', " & _
                                "        (Debit - Credit) AS Amount, a.CurrNo, ROW_NUMBER() OVER (ORDER BY a.ClientNo)+@AutoId AS Id, b.LowRate, 1 AS IsArchived FROM vAll a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                               "              LEFT OUTER JOIN vUnpaid d ON a.ClientNo = d.ClientNo  " & _
                                " WHERE  (Debit - Credit) <> 0 AND a.ClientNo <> 1  " & _
                                "END "

                ' vAll keeps rows dated in @Year with ClientNo other than 0 and sums them per
                ' client and currency, so a client holding two currencies gets two rows. The INNER
                ' JOIN to SettlType drops settlements whose Type has no SettlType row. Each row's
                ' Amount is Debit - Credit, dated from '12-31-' plus the year, which is 31
                ' December under a month-day-year date format. Example: bills 300, receipts 100
                ' and a carried credit of 50 give Amount 150. With @AutoId 40 the first row gets
                ' Id 41. Zero balances are skipped, and LowRate stays NULL when Currencys has no
                ' matching CurrNo.
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' Closes the shared connection before reporting, so a later call can open it
                ' again.
                objConn.Close()
                MsgBox("Error while Creating Previous Balance Clients." & vbCrLf & ex.Message)
                Return False
            End Try

            ' Step 2 writes supplier balances under SelectType 3 with the same structure. @AutoId
            ' is read again, so its Ids start above the rows step 1 has just inserted.
            Try
                ' Carried PBalance rows split the other way from step 1: a positive day total
                ' becomes Credit and a negative one becomes Debit. ComTitle and RetTitle totals
                ' count as credit, and PayTitle payments with SelectType 3 count as debit.
                ' Category 3 expenses add total plus VAT as credit, plus their settlements as
                ' debit, excluding types 2, 3 and 9 and scaled by Rate / ExpLowRate. Apart from 0
                ' in vAll, no supplier number is excluded, unlike client 1 in step 1.
                .CommandText = "IF NOT EXISTS (SELECT name FROM sys.schemas WHERE name = @Year) " & _
                               "BEGIN " & _
                               " DECLARE @AutoId int " & _
                               "SELECT @AutoId = COALESCE(MAX(Id),0) FROM PBalance " & _
                               " ;WITH" & _
                               " vDebitPb AS (SELECT SelectNo AS SupNo, CAST(CONVERT(char(8), Date , 112) AS DateTime) AS Date, " & _
                               "                     (CASE WHEN SUM(COALESCE(Amount, 0.00)) < 0 THEN SUM(COALESCE(Amount, 0.00))*-1 ELSE 0.00 END) AS Debit, " & _
                               "                      (CASE WHEN SUM(COALESCE(Amount, 0.00)) < 0 THEN 0.00 ELSE SUM(COALESCE(Amount, 0.00)) END) AS Credit, CurrNo " & _
                               "                    FROM PBalance  " & _
                               "                    WHERE SelectType = 3  " & _
                               "                    GROUP BY SelectNo, CurrNo, SelectType, CAST(CONVERT(char(8), Date , 112) AS DateTime)), " & _
                               "       vDebitPu AS (SELECT SupNo, CAST(CONVERT(char(8), ComDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(ComTotalTtc) AS Credit, ComCurrency AS CurrNo " & _
                               "                    FROM ComTitle  	 " & _
                               "                                GROUP BY SupNo, ComCurrency, CAST(CONVERT(char(8), ComDate , 112) AS DateTime)), " & _
                               "       vDebitRt AS (SELECT SupNo, CAST(CONVERT(char(8), RetDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(RetTotalTtc) AS Credit, RetCurrency AS CurrNo " & _
                               "                    FROM RetTitle  	 " & _
                               "                                  GROUP BY SupNo, RetCurrency, CAST(CONVERT(char(8), RetDate , 112) AS DateTime)),  " & _
                               "       vCredit AS (SELECT SelectNo AS SupNo, CAST(CONVERT(char(8), PayDate , 112) AS DateTime) AS Date, SUM(PayTotal) AS Debit, 0.00 AS Credit, PayCurrency AS CurrNo " & _
                               "                    FROM PayTitle  	" & _
                               "              WHERE  SelectType = 3  " & _
                               "                     GROUP BY SelectNo, SelectType, PayCurrency, CAST(CONVERT(char(8), PayDate , 112) AS DateTime)), " & _
                               "     vCreditPay AS (SELECT SelectNo AS SupNo, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(ExpTotal+ExpTotalVat) AS Credit, ExpCurrency AS CurrNo " & _
                               "                    FROM ExpTitle  	" & _
                               "              WHERE CategNo = 3 " & _
                               "                     GROUP BY SelectNo, ExpCurrency, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime) " & _
                               "                         UNION ALL " & _
                               "                    SELECT b.SelectNo AS SupNo, CAST(CONVERT(char(8), b.ExpDate , 112) AS DateTime) AS Date, " & _
                               "                           SUM(a.Amount * COALESCE(a.Rate,1) / COALESCE(b.ExpLowRate,1)) AS Debit, 0.00 AS Credit, b.ExpCurrency AS CurrNo " & _
                               "                    FROM   ExpSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                               "                                      LEFT OUTER JOIN ExpTitle b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " & _
                               "                    WHERE  CategNo = 3 AND a.Type NOT IN (2,3,9) " & _
                               "                     GROUP BY b.SelectNo, b.ExpCurrency, CAST(CONVERT(char(8), b.ExpDate , 112) AS DateTime)), " & _
                               "                                                                         " & _
                               " vSumAll AS (SELECT SupNo, Date, Debit, Credit, CurrNo FROM vDebitPb " & _
                               "                    UNION ALL " & _
                               "                    SELECT SupNo, Date, Debit, Credit, CurrNo FROM vDebitPu " & _
                               "                    UNION ALL " & _
                               "                    SELECT SupNo, Date, Debit, Credit, CurrNo FROM vDebitRt " & _
                               "                    UNION ALL " & _
                               "                    SELECT SupNo, Date, Debit, Credit, CurrNo FROM vCredit " & _
                               "                    UNION ALL " & _
                               "                    SELECT SupNo, Date, Debit, Credit, CurrNo FROM vCreditPay), " & _
                               "                                                                         " & _
                               " vAll AS (SELECT SupNo, SUM(Debit) AS Debit, SUM(Credit) AS Credit, CurrNo " & _
                               "                 FROM vSumAll " & _
                               "                 WHERE SupNo <> 0 " & _
                               "			   AND YEAR(Date) = @Year	" & _
                               "                 GROUP BY SupNo, CurrNo), " & _
                               "                    " & _
                               " vUnpaid AS (SELECT a.SupNo, " & _
                               "                       CAST(CONVERT(char, MAX(b.PayDate), 112) AS DateTime) AS LastDate, " & _
                               "                       COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(b.PayDate), 112) AS DateTime), GETDATE()),COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(c.ComDate), 112) AS DateTime), GETDATE()),0)) AS Days " & _
                               "                FROM Suppliers a LEFT OUTER JOIN PayTitle b ON a.SupNo = b.SelectNo AND SelectType = 3 " & _
                               "                                 LEFT OUTER JOIN ComTitle c ON a.SupNo = c.SupNo " & _
                               "                 GROUP BY a.SupNo, b.SelectNo) " & _
                               "                                 " & _
                               " INSERT INTO PBalance (SelectType, SelectNo, Date, Amount, CurrNo, Id, LowRate, IsArchived) " & _
                               "  SELECT 3 AS SelectType, a.SupNo AS SelectNo, CONVERT(datetime, '12-31-'+ @Year) AS 'Date', " & _
                               "        ((Debit - Credit)*-1) AS Amount, a.CurrNo, ROW_NUMBER() OVER (ORDER BY a.SupNo)+@AutoId AS Id, b.LowRate, 1 AS IsArchived FROM vAll a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                               "                          LEFT OUTER JOIN vUnpaid d ON a.SupNo = d.SupNo  " & _
                               " WHERE  (Debit - Credit) <> 0  " & _
                               " END; "

                ' Amount is (Debit - Credit) * -1, which equals Credit - Debit. For example,
                ' purchases of 500 against payments of 200 give Debit 200, Credit 500 and Amount
                ' 300. Date, Id and LowRate follow the same rules as step 1, and zero balances are
                ' not written.
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' When this step fails, the client rows from step 1 stay in PBalance, because that
                ' batch has already committed.
                objConn.Close()
                MsgBox("Error while Creating Previous Balance Suppliers." & vbCrLf & ex.Message)
                Return False
            End Try

            ' Step 3 writes employee balances under SelectType 5, again with a fresh @AutoId so
            ' its Ids sit above the rows written by steps 1 and 2.
            Try
                ' Carried PBalance rows follow the supplier convention: a positive day total
                ' becomes Credit and a negative one becomes Debit. PayTitle payments with
                ' SelectType 5 count as debits. Category 5 expenses add total plus VAT as credit,
                ' and their settlements, filtered and scaled as in the other steps, as debit. No
                ' sales, purchase or receipt tables feed this step.
                .CommandText = "IF NOT EXISTS (SELECT name FROM sys.schemas WHERE name = @Year) " & _
                              "BEGIN " & _
                              " DECLARE @AutoId int " & _
                              "SELECT @AutoId = COALESCE(MAX(Id),0) FROM PBalance; " & _
                              " ;WITH" & _
                               " vDebitPb AS (SELECT SelectNo AS EmpNo, CAST(CONVERT(char(8), Date , 112) AS DateTime) AS Date, " & _
                               "                     (CASE WHEN SUM(COALESCE(Amount, 0.00)) < 0 THEN SUM(COALESCE(Amount, 0.00))*-1 ELSE 0.00 END) AS Debit, " & _
                               "                     (CASE WHEN SUM(COALESCE(Amount, 0.00)) < 0 THEN 0.00 ELSE SUM(COALESCE(Amount, 0.00)) END) AS Credit, CurrNo " & _
                               "                      FROM PBalance  " & _
                               "                      WHERE SelectType = 5  " & _
                               "                      GROUP BY SelectNo, CurrNo, SelectType, CAST(CONVERT(char(8), Date , 112) AS DateTime)), " & _
                               "          vCredit AS (SELECT SelectNo AS EmpNo, CAST(CONVERT(char(8), PayDate , 112) AS DateTime) AS Date, SUM(PayTotal) AS Debit, 0.00 AS Credit, PayCurrency AS CurrNo " & _
                               "                      FROM PayTitle  	" & _
                               "                     WHERE  SelectType = 5  " & _
                               "                       GROUP BY SelectNo, SelectType, PayCurrency, CAST(CONVERT(char(8), PayDate , 112) AS DateTime)), " & _
                               "      vCreditPay AS (SELECT SelectNo AS EmpNo, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime) AS Date, 0.00 AS Debit, SUM(ExpTotal+ExpTotalVat) AS Credit, ExpCurrency AS CurrNo " & _
                               "                     FROM ExpTitle  	" & _
                               "                   WHERE CategNo = 5 " & _
                               "                     GROUP BY SelectNo, ExpCurrency, CAST(CONVERT(char(8), ExpDate , 112) AS DateTime) " & _
                               "                          UNION ALL " & _
                               "                     SELECT b.SelectNo AS EmpNo, CAST(CONVERT(char(8), b.ExpDate , 112) AS DateTime) AS Date, " & _
                               "                            SUM(a.Amount * COALESCE(a.Rate,1) / COALESCE(b.ExpLowRate,1)) AS Debit, 0.00 AS Credit, b.ExpCurrency AS CurrNo " & _
                               "                     FROM   ExpSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                               "                                       LEFT OUTER JOIN ExpTitle b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " & _
                               "                     WHERE  CategNo = 5 AND a.Type NOT IN (2,3,9) " & _
                               "                      GROUP BY b.SelectNo, b.ExpCurrency, CAST(CONVERT(char(8), b.ExpDate , 112) AS DateTime)), " & _
                               "                                                                                 " & _
                               " vSumAll AS (SELECT EmpNo, Date, Debit, Credit, CurrNo FROM vDebitPb " & _
                               "                      UNION ALL " & _
                               "                      SELECT EmpNo, Date, Debit, Credit, CurrNo FROM vCredit " & _
                               "                      UNION ALL " & _
                               "                      SELECT EmpNo, Date, Debit, Credit, CurrNo FROM vCreditPay), " & _
                               "                                                                                 " & _
                               " vAll AS (SELECT EmpNo, SUM(Debit) AS Debit, SUM(Credit) AS Credit, CurrNo " & _
                               "                    FROM vSumAll " & _
                               "                    WHERE EmpNo <> 0  " & _
                               "			   AND YEAR(Date) = @Year" & _
                               "                 GROUP BY EmpNo, CurrNo), " & _
                               "                                            " & _
                               " vUnpaid AS (SELECT a.EmpNo, " & _
                               "                          CAST(CONVERT(char, MAX(b.PayDate), 112) AS DateTime) AS LastDate, " & _
                               "                          COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(b.PayDate), 112) AS DateTime), GETDATE()),COALESCE(DATEDIFF(day, CAST(CONVERT(char, MAX(c.ExpDate), 112) AS DateTime), GETDATE()),0)) AS Days " & _
                               "                  FROM Employees a LEFT OUTER JOIN PayTitle b ON a.EmpNo = b.SelectNo AND b.SelectType = 5 " & _
                               "                                   LEFT OUTER JOIN ExpTitle c ON a.EmpNo = c.SelectNo  AND c.CategNo = 5 " & _
                               "                 GROUP BY a.EmpNo, b.SelectNo)   " & _
                               " INSERT INTO PBalance (SelectType, SelectNo, Date, Amount, CurrNo, Id, LowRate, IsArchived) " & _
                               " SELECT 5 AS SelectType, a.EmpNo AS SelectNo, CONVERT(datetime, '12-31-'+ @Year) AS 'Date', " & _
                               "        (Debit - Credit) AS Amount, a.CurrNo, ROW_NUMBER() OVER (ORDER BY a.EmpNo)+@AutoId AS Id, b.LowRate, 1 AS IsArchived " & _
                               "    FROM vAll a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo " & _
                               "                                  LEFT OUTER JOIN vUnpaid d ON a.EmpNo = d.EmpNo  " & _
                               "      WHERE (Debit - Credit) <> 0  " & _
                               "  END "

                ' Amount is Debit - Credit, without the negation used for suppliers. For example,
                ' payments of 400 against expenses of 250 give Amount 150. Rows whose balance nets
                ' to zero are not inserted.
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' When this step fails, the client and supplier rows from steps 1 and 2 remain in
                ' PBalance.
                objConn.Close()
                MsgBox("Error while Creating Previous Balance Employees." & vbCrLf & ex.Message)
                Return False
            End Try

            ' Step 4 runs last because it removes the year's rows from the same dbo tables the
            ' three balance queries total. Run earlier, it would leave them nothing to sum. Its
            ' CREATE SCHEMA is also what turns every guarded step into a no-op on later calls for
            ' this year.
            Try
                ' CREATE SCHEMA must be the only statement in its batch, hence its own EXEC. Each
                ' later EXEC is a separate dynamic batch with @Year spliced into its text, so
                ' '2023' yields names like [2023].[BillTitle] and filters like YEAR(BillDate) =
                ' 2023. SELECT INTO creates each archive table from the source's columns. Within
                ' each document family, detail and settlement rows are copied and deleted first,
                ' found through their title; titles go last. Deleting titles first would leave
                ' their details unmatched and still in dbo.
                .CommandText = "IF NOT EXISTS (SELECT name FROM sys.schemas WHERE name = @Year) " & _
                            "BEGIN " & _
                            "EXEC('CREATE SCHEMA ['+ @Year +'];'); " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[BillSettl] " & _
                            " FROM dbo.BillSettl a LEFT OUTER JOIN (SELECT BillNo, BillYear FROM dbo.BillTitle WHERE YEAR(BillDate) = '+ @Year +') b " & _
                            " ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE b.BillNo IS NOT NULL; " & _
                            " DELETE dbo.BillSettl FROM dbo.BillSettl a LEFT OUTER JOIN (SELECT BillNo, BillYear FROM dbo.BillTitle WHERE YEAR(BillDate) = '+ @Year +') b " & _
                            " ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE b.BillNo IS NOT NULL; " & _
                            " SELECT a.* INTO ['+ @Year +'].[BillDetails] " & _
                            " FROM dbo.BillDetails a LEFT OUTER JOIN (SELECT BillNo, BillYear FROM dbo.BillTitle WHERE YEAR(BillDate) = '+ @Year +') b " & _
                            " ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE b.BillNo IS NOT NULL; " & _
                            " DELETE FROM dbo.BillDetails FROM dbo.BillDetails a LEFT OUTER JOIN (SELECT BillNo, BillYear FROM dbo.BillTitle WHERE YEAR(BillDate) = '+ @Year +') b " & _
                            " ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear WHERE b.BillNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[BillTitle] " & _
                            " FROM dbo.BillTitle WHERE YEAR(BillDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.BillTitle WHERE YEAR(BillDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[ComDetails] " & _
                            " FROM dbo.ComDetails a LEFT OUTER JOIN (SELECT ComNo, ComYear FROM dbo.ComTitle WHERE YEAR(ComDate) = '+ @Year +') b " & _
                            " ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear WHERE b.ComNo IS NOT NULL; " & _
                            " DELETE FROM dbo.ComDetails FROM dbo.ComDetails a LEFT OUTER JOIN (SELECT ComNo, ComYear FROM dbo.ComTitle WHERE YEAR(ComDate) = '+ @Year +') b " & _
                            " ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear WHERE b.ComNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[ComTitle] " & _
                            " FROM dbo.ComTitle WHERE YEAR(ComDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.ComTitle WHERE YEAR(ComDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT * INTO ['+ @Year +'].[Orders] " & _
                            " FROM dbo.Orders WHERE YEAR(Date) = '+ @Year +'; " & _
                            " DELETE FROM dbo.Orders WHERE YEAR(Date) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[RetDetails] " & _
                            " FROM dbo.RetDetails a LEFT OUTER JOIN (SELECT RetNo, RetYear FROM dbo.RetTitle WHERE YEAR(RetDate) = '+ @Year +') b " & _
                            " ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear WHERE b.RetNo IS NOT NULL; " & _
                            " DELETE FROM dbo.RetDetails FROM dbo.RetDetails a LEFT OUTER JOIN (SELECT RetNo, RetYear FROM dbo.RetTitle WHERE YEAR(RetDate) = '+ @Year +') b " & _
                            " ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear WHERE b.RetNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[RetTitle] " & _
                            " FROM dbo.RetTitle WHERE YEAR(RetDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.RetTitle WHERE YEAR(RetDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[TrsDetails] " & _
                            " FROM dbo.TrsDetails a LEFT OUTER JOIN (SELECT TrsNo, TrsYear FROM dbo.TrsTitle WHERE YEAR(TrsDate) = '+ @Year +') b " & _
                            " ON a.TrsNo = b.TrsNo AND a.TrsYear = b.TrsYear WHERE b.TrsNo IS NOT NULL; " & _
                            " DELETE FROM dbo.TrsDetails FROM dbo.TrsDetails a LEFT OUTER JOIN (SELECT TrsNo, TrsYear FROM dbo.TrsTitle WHERE YEAR(TrsDate) = '+ @Year +') b " & _
                            " ON a.TrsNo = b.TrsNo AND a.TrsYear = b.TrsYear WHERE b.TrsNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[TrsTitle] " & _
                            " FROM dbo.TrsTitle WHERE YEAR(TrsDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.TrsTitle WHERE YEAR(TrsDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[DesDetails] " & _
                            " FROM dbo.DesDetails a LEFT OUTER JOIN (SELECT DesNo, DesYear FROM dbo.DesTitle WHERE YEAR(DesDate) = '+ @Year +') b " & _
                            " ON a.DesNo = b.DesNo AND a.DesYear = b.DesYear WHERE b.DesNo IS NOT NULL; " & _
                            " DELETE FROM dbo.DesDetails FROM dbo.DesDetails a LEFT OUTER JOIN (SELECT DesNo, DesYear FROM dbo.DesTitle WHERE YEAR(DesDate) = '+ @Year +') b " & _
                            " ON a.DesNo = b.DesNo AND a.DesYear = b.DesYear WHERE b.DesNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[DesTitle] " & _
                            " FROM dbo.DesTitle WHERE YEAR(DesDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.DesTitle WHERE YEAR(DesDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[InvDetails] " & _
                            " FROM dbo.InvDetails a LEFT OUTER JOIN (SELECT InvNo, InvYear FROM dbo.InvTitle WHERE YEAR(InvDate) = '+ @Year +') b " & _
                            " ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear WHERE b.InvNo IS NOT NULL; " & _
                            " DELETE FROM dbo.InvDetails FROM dbo.InvDetails a LEFT OUTER JOIN (SELECT InvNo, InvYear FROM dbo.InvTitle WHERE YEAR(InvDate) = '+ @Year +') b " & _
                            " ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear WHERE b.InvNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[InvTitle] " & _
                            " FROM dbo.InvTitle WHERE YEAR(InvDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.InvTitle WHERE YEAR(InvDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[RecSettl] " & _
                            " FROM dbo.RecSettl a LEFT OUTER JOIN (SELECT RecNo, RecYear FROM dbo.RecTitle WHERE YEAR(RecDate) = '+ @Year +') b " & _
                            " ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear WHERE b.RecNo IS NOT NULL; " & _
                            " DELETE FROM dbo.RecSettl FROM dbo.RecSettl a LEFT OUTER JOIN (SELECT RecNo, RecYear FROM dbo.RecTitle WHERE YEAR(RecDate) = '+ @Year +') b " & _
                            " ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear WHERE b.RecNo IS NOT NULL; " & _
                            " SELECT a.* INTO ['+ @Year +'].[RecDetails] " & _
                            " FROM dbo.RecDetails a LEFT OUTER JOIN (SELECT RecNo, RecYear FROM dbo.RecTitle WHERE YEAR(RecDate) = '+ @Year +') b " & _
                            " ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear WHERE b.RecNo IS NOT NULL; " & _
                            " DELETE FROM dbo.RecDetails FROM dbo.RecDetails a LEFT OUTER JOIN (SELECT RecNo, RecYear FROM dbo.RecTitle WHERE YEAR(RecDate) = '+ @Year +') b " & _
                            " ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear WHERE b.RecNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[RecTitle] " & _
                            " FROM dbo.RecTitle WHERE YEAR(RecDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.RecTitle WHERE YEAR(RecDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[PaySettl] " & _
                            " FROM dbo.PaySettl a LEFT OUTER JOIN (SELECT PayNo, PayYear FROM dbo.PayTitle WHERE YEAR(PayDate) = '+ @Year +') b " & _
                            " ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear WHERE b.PayNo IS NOT NULL; " & _
                            " DELETE FROM dbo.PaySettl FROM dbo.PaySettl a LEFT OUTER JOIN (SELECT PayNo, PayYear FROM dbo.PayTitle WHERE YEAR(PayDate) = '+ @Year +') b " & _
                            " ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear WHERE b.PayNo IS NOT NULL; " & _
                            " SELECT a.* INTO ['+ @Year +'].[PayDetails] " & _
                            " FROM dbo.PayDetails a LEFT OUTER JOIN (SELECT PayNo, PayYear FROM dbo.PayTitle WHERE YEAR(PayDate) = '+ @Year +') b " & _
                            " ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear WHERE b.PayNo IS NOT NULL; " & _
                            " DELETE FROM dbo.PayDetails FROM dbo.PayDetails a LEFT OUTER JOIN (SELECT PayNo, PayYear FROM dbo.PayTitle WHERE YEAR(PayDate) = '+ @Year +') b " & _
                            " ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear WHERE b.PayNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[PayTitle] " & _
                            " FROM dbo.PayTitle WHERE YEAR(PayDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.PayTitle WHERE YEAR(PayDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[ExpSettl] " & _
                            " FROM dbo.ExpSettl a LEFT OUTER JOIN (SELECT ExpNo, ExpYear FROM dbo.ExpTitle WHERE YEAR(ExpDate) = '+ @Year +') b " & _
                            " ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear WHERE b.ExpNo IS NOT NULL; " & _
                            " DELETE FROM dbo.ExpSettl FROM dbo.ExpSettl a LEFT OUTER JOIN (SELECT ExpNo, ExpYear FROM dbo.ExpTitle WHERE YEAR(ExpDate) = '+ @Year +') b " & _
                            " ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear WHERE b.ExpNo IS NOT NULL; " & _
                            " SELECT a.* INTO ['+ @Year +'].[ExpDetails] " & _
                            " FROM dbo.ExpDetails a LEFT OUTER JOIN (SELECT ExpNo, ExpYear FROM dbo.ExpTitle WHERE YEAR(ExpDate) = '+ @Year +') b " & _
                            " ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear WHERE b.ExpNo IS NOT NULL; " & _
                            " DELETE FROM dbo.ExpDetails FROM dbo.ExpDetails a LEFT OUTER JOIN (SELECT ExpNo, ExpYear FROM dbo.ExpTitle WHERE YEAR(ExpDate) = '+ @Year +') b " & _
                            " ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear WHERE b.ExpNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[ExpTitle] " & _
                            " FROM dbo.ExpTitle WHERE YEAR(ExpDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.ExpTitle WHERE YEAR(ExpDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT * " & _
                            " INTO ['+ @Year +'].[Checks] " & _
                            " FROM dbo.Checks WHERE TrsNo IS NOT NULL AND TrsYear IS NOT NULL AND YEAR(CheckDateSent) = '+ @Year +'; " & _
                            " DELETE FROM dbo.Checks WHERE TrsNo IS NOT NULL AND TrsYear IS NOT NULL AND YEAR(CheckDateSent) = '+ @Year +'; " & _
                            " ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[JnvDetails] " & _
                            " FROM dbo.JnvDetails a LEFT OUTER JOIN (SELECT JnvNo, JnvYear, JnvRef FROM dbo.JnvTitle WHERE YEAR(JnvDate) = '+ @Year +') b " & _
                            " ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef WHERE b.JnvNo IS NOT NULL; " & _
                            " DELETE FROM dbo.JnvDetails FROM dbo.JnvDetails a LEFT OUTER JOIN (SELECT JnvNo, JnvYear, JnvRef FROM dbo.JnvTitle WHERE YEAR(JnvDate) = '+ @Year +') b " & _
                            " ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear AND a.JnvRef = b.JnvRef WHERE b.JnvNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[JnvTitle] " & _
                            " FROM dbo.JnvTitle WHERE YEAR(JnvDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.JnvTitle WHERE YEAR(JnvDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT a.* INTO ['+ @Year +'].[ProformaDetails] " & _
                            " FROM dbo.ProformaDetails a LEFT OUTER JOIN (SELECT ProformaNo, ProformaYear FROM dbo.ProformaTitle WHERE YEAR(ProformaDate) = '+ @Year +') b " & _
                            " ON a.ProformaNo = b.ProformaNo AND a.ProformaYear = b.ProformaYear WHERE b.ProformaNo IS NOT NULL; " & _
                            " DELETE FROM dbo.ProformaDetails FROM dbo.ProformaDetails a LEFT OUTER JOIN (SELECT ProformaNo, ProformaYear FROM dbo.ProformaTitle WHERE YEAR(ProformaDate) = '+ @Year +') b " & _
                            " ON a.ProformaNo = b.ProformaNo AND a.ProformaYear = b.ProformaYear WHERE b.ProformaNo IS NOT NULL; " & _
                            " SELECT * INTO ['+ @Year +'].[ProformaTitle] " & _
                            " FROM dbo.ProformaTitle WHERE YEAR(ProformaDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.ProformaTitle WHERE YEAR(ProformaDate) = '+ @Year +'; " & _
                            " SELECT * " & _
                            " INTO ['+ @Year +'].[ProformaSkip] " & _
                            " FROM dbo.ProformaSkip WHERE YEAR(ProfDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.ProformaSkip WHERE YEAR(ProfDate) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT * " & _
                            " INTO ['+ @Year +'].[PriceHistory] " & _
                            " FROM dbo.PriceHistory WHERE YEAR(Date) = '+ @Year +'; " & _
                            " DELETE FROM dbo.PriceHistory WHERE YEAR(Date) = '+ @Year +'; ') " & _
                            " EXEC(' SELECT * " & _
                            " INTO ['+ @Year +'].[Logs] " & _
                            " FROM dbo.Logs WHERE YEAR(LogDate) = '+ @Year +'; " & _
                            " DELETE FROM dbo.Logs WHERE YEAR(LogDate) = '+ @Year +'; ') " & _
                            "END " & _
                            " SELECT OBJECT_SCHEMA_NAME(id) AS SchemaName, object_Name(id) as 'TableName', Rows AS 'NbrOfRows'" & _
                            " FROM sysindexes " & _
                            " WHERE indid < 2 and OBJECTPROPERTY(id, 'IsUserTable') = 1 " & _
                            " AND OBJECT_SCHEMA_NAME(id) = @Year" & _
                            " ORDER BY 'TableName' "

                ' The LEFT OUTER JOIN with b.X IS NOT NULL keeps only child rows whose title is
                ' dated in the year, so a detail's year comes from its title's date, not its own.
                ' Orders, PriceHistory and Logs move by their own date columns. Checks move only
                ' when TrsNo and TrsYear are set and CheckDateSent falls in the year. JnvDetails
                ' match their title on JnvNo, JnvYear and JnvRef together, and ProformaSkip moves
                ' by ProfDate together with the proforma tables.
                .ExecuteNonQuery()
            Catch ex As SqlException
                ' If the error comes after CREATE SCHEMA has run, the schema already exists. All
                ' four guarded batches then do nothing on the next call for this year.
                objConn.Close()
                MsgBox("Error while Archiving Year: " & IntYear & vbCrLf & ex.Message)
                Return False
            End Try

            ' On the normal path, the connection is closed only after all four batches have
            ' finished.
            objConn.Close()

        End With
        ' True is also returned for a year whose schema already exists, since each guard then
        ' skips its batch without raising an error.
        Return True
    End Function

End Module

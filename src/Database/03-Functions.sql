-- User functions the program's statements call. Run after 02-Views.sql.

-- The account's place in the chart: the AccId of each ancestor (through SubAccNo) down to the
-- account itself, each followed by ':' (e.g. '3:17:42:'). Stored in ChartAcc.SubAccMap, so that
-- an account's map is the prefix of the maps of all accounts under it.
CREATE FUNCTION dbo.fnGetAccIdTreeMap (@AccId int)
RETURNS nvarchar(max)
AS
BEGIN
    DECLARE @Map nvarchar(max);
    WITH vTree (AccId, SubAccNo, Map, Lvl) AS (
        SELECT AccId, SubAccNo, CAST(LTRIM(STR(AccId)) + ':' AS nvarchar(max)), 0
        FROM ChartAcc WHERE AccId = @AccId
        UNION ALL
        SELECT b.AccId, b.SubAccNo, CAST(LTRIM(STR(b.AccId)) + ':' + a.Map AS nvarchar(max)), a.Lvl + 1
        FROM vTree a INNER JOIN ChartAcc b ON b.AccId = a.SubAccNo
        WHERE b.AccId <> a.AccId AND a.Lvl < 50)
    SELECT TOP 1 @Map = Map FROM vTree ORDER BY Lvl DESC;
    RETURN @Map;
END
GO

-- The same path made of the accounts' numbers (AccNo), e.g. '4:41:4101:'; the statements put it
-- before the currency and the account name.
CREATE FUNCTION dbo.fnGetAccNoTreeMap (@AccId int)
RETURNS nvarchar(max)
AS
BEGIN
    DECLARE @Map nvarchar(max);
    WITH vTree (AccId, SubAccNo, Map, Lvl) AS (
        SELECT AccId, SubAccNo, CAST(COALESCE(LTRIM(RTRIM(AccNo)), '') + ':' AS nvarchar(max)), 0
        FROM ChartAcc WHERE AccId = @AccId
        UNION ALL
        SELECT b.AccId, b.SubAccNo, CAST(COALESCE(LTRIM(RTRIM(b.AccNo)), '') + ':' + a.Map AS nvarchar(max)), a.Lvl + 1
        FROM vTree a INNER JOIN ChartAcc b ON b.AccId = a.SubAccNo
        WHERE b.AccId <> a.AccId AND a.Lvl < 50)
    SELECT TOP 1 @Map = Map FROM vTree ORDER BY Lvl DESC;
    RETURN COALESCE(@Map, '');
END
GO

CREATE FUNCTION dbo.fnGetStockProdName (@ProdNumber int)
RETURNS nvarchar(250)
AS
BEGIN
    RETURN (SELECT ProdName FROM Stock WHERE ProdNumber = @ProdNumber);
END
GO

CREATE FUNCTION dbo.fnGetWarehouseName (@WareNo int)
RETURNS nvarchar(250)
AS
BEGIN
    RETURN (SELECT WareName FROM Warehouse WHERE WareNo = @WareNo);
END
GO

-- A PriceId not yet used by the Items lots of this product, expiry, warehouse, size and colour:
-- the @Ordinal-th free one counting from 0, so that several new lots of one statement (numbered
-- by ROW_NUMBER) get different ids.
CREATE FUNCTION dbo.fnGetMissingPriceId (@ProdNumber int, @ExpDate datetime, @WareNo int, @Siz int, @Col int, @Ordinal int)
RETURNS int
AS
BEGIN
    DECLARE @PriceId int;
    WITH MyId (x) AS (SELECT 0 UNION ALL SELECT x + 1 FROM MyId WHERE x < 99)
    SELECT @PriceId = x
    FROM (SELECT x, ROW_NUMBER() OVER (ORDER BY x) AS FreeNo
          FROM MyId
          WHERE NOT EXISTS (SELECT IteNo FROM Items
                            WHERE IteNo = @ProdNumber AND COALESCE(IteExpdate, 0) = COALESCE(@ExpDate, 0)
                              AND IteWare = @WareNo AND IteSiz = @Siz AND IteCol = @Col AND PriceId = MyId.x)) a
    WHERE FreeNo = COALESCE(@Ordinal, 1);
    RETURN @PriceId;
END
GO

-- A duration given in minutes, written as the task form writes one (Task.Minutes2Duration):
-- days, hours and minutes, leaving out the parts that are 0, e.g. '1 Day 1 Hour 30 Minutes '.
CREATE FUNCTION dbo.fnCalculateTotalVolumeQty (@Minutes int, @VolCat int)
RETURNS nvarchar(100)
AS
BEGIN
    DECLARE @Days int, @Hours int, @Mins int, @Res nvarchar(100);
    SET @Res = '';
    IF @Minutes IS NULL OR @Minutes <= 0 RETURN @Res;
    SET @Days = @Minutes / 1440;
    SET @Hours = (@Minutes - @Days * 1440) / 60;
    SET @Mins = @Minutes - @Days * 1440 - @Hours * 60;
    IF @Days > 0 SET @Res = @Res + LTRIM(STR(@Days)) + (CASE WHEN @Days = 1 THEN ' Day ' ELSE ' Days ' END);
    IF @Hours > 0 SET @Res = @Res + LTRIM(STR(@Hours)) + (CASE WHEN @Hours = 1 THEN ' Hour ' ELSE ' Hours ' END);
    IF @Mins > 0 SET @Res = @Res + LTRIM(STR(@Mins)) + (CASE WHEN @Mins = 1 THEN ' Minute ' ELSE ' Minutes ' END);
    RETURN @Res;
END
GO

-- Where an ordered quantity can be taken from in warehouse @WareNo2: its stock lots, the
-- nearest expiry first, as 'quantity (MM/yyyy)', as many as the ordered quantity needs.
-- @WareNo is the warehouse that orders (it is not listed).
CREATE FUNCTION dbo.fnGetQtyExpdateWare (@ProdNumber int, @Qty decimal(18,2), @WareNo int, @WareNo2 int)
RETURNS nvarchar(max)
AS
BEGIN
    DECLARE @Res nvarchar(max);
    SELECT @Res = COALESCE(@Res + ', ', '') + LTRIM(STR(a.Qty, 18, 2)) + ' ('
                  + COALESCE(REPLACE(STR(MONTH(a.IteExpdate), 2), ' ', '0') + '/' + LTRIM(STR(YEAR(a.IteExpdate))), '-') + ')'
    FROM (SELECT IteExpdate, SUM(IteQty) AS Qty
          FROM Items
          WHERE IteNo = @ProdNumber AND IteWare = @WareNo2 AND IteWare <> COALESCE(@WareNo, -1) AND IteQty > 0
          GROUP BY IteExpdate) a
    WHERE (SELECT COALESCE(SUM(b.IteQty), 0) FROM Items b
           WHERE b.IteNo = @ProdNumber AND b.IteWare = @WareNo2 AND b.IteQty > 0
             AND COALESCE(b.IteExpdate, '9999-12-31') < COALESCE(a.IteExpdate, '9999-12-31')) < COALESCE(@Qty, 0)
    ORDER BY COALESCE(a.IteExpdate, '9999-12-31');
    RETURN COALESCE(@Res, '');
END
GO

-- How much of @Str2 is found in @Str1, in percent: the share of the words of @Str2 (split on
-- spaces) that occur in @Str1. 0 when none does.
CREATE FUNCTION dbo.GetPercentageOfTwoStringMatching (@Str1 nvarchar(4000), @Str2 nvarchar(4000))
RETURNS decimal(18,2)
AS
BEGIN
    DECLARE @Words int, @Found int;
    WITH vWords (Word, Rest, Lvl) AS (
        SELECT CAST(SUBSTRING(s, 1, CHARINDEX(' ', s + ' ') - 1) AS nvarchar(4000)),
               CAST(LTRIM(STUFF(s, 1, CHARINDEX(' ', s + ' '), '')) AS nvarchar(4000)), 1
        FROM (SELECT LTRIM(RTRIM(COALESCE(@Str2, ''))) AS s) a
        UNION ALL
        SELECT CAST(SUBSTRING(Rest, 1, CHARINDEX(' ', Rest + ' ') - 1) AS nvarchar(4000)),
               CAST(LTRIM(STUFF(Rest, 1, CHARINDEX(' ', Rest + ' '), '')) AS nvarchar(4000)), Lvl + 1
        FROM vWords WHERE Rest <> '' AND Lvl < 100)
    SELECT @Words = COUNT(*), @Found = SUM(CASE WHEN CHARINDEX(Word, COALESCE(@Str1, '')) > 0 THEN 1 ELSE 0 END)
    FROM vWords WHERE Word <> '';
    IF COALESCE(@Words, 0) = 0 RETURN 0;
    RETURN CONVERT(decimal(18,2), 100.0 * @Found / @Words);
END
GO

-- The statement that copies a table into the archive database @DatabaseName (Backup's
-- archiving runs it with sp_executesql): the whole table, or with @WithWhere = 'TRUE' the rows
-- of year @Year, by the table's own <ColName>Date or, with @WithJoin = 'TRUE', by the date of
-- its title table @Table2 joined on <ColName>No and <ColName>Year. The archive table is made
-- when missing, and with @WithDelete = 'TRUE' emptied first.
CREATE FUNCTION dbo.fnCopyFromToTable (@TableName nvarchar(128), @DatabaseName nvarchar(128), @ColName nvarchar(128),
    @WithWhere nvarchar(10), @Year nvarchar(10), @Table2 nvarchar(128), @WithJoin nvarchar(10), @WithDelete nvarchar(10))
RETURNS nvarchar(max)
AS
BEGIN
    DECLARE @Target nvarchar(400), @Cols nvarchar(max), @ACols nvarchar(max), @Identity int, @Stat nvarchar(max);
    SET @Target = '[' + REPLACE(@DatabaseName, ']', ']]') + '].dbo.[' + REPLACE(@TableName, ']', ']]') + ']';
    SELECT @Cols = COALESCE(@Cols + ', ', '') + '[' + name + ']',
           @ACols = COALESCE(@ACols + ', ', '') + 'a.[' + name + ']'
    FROM sys.columns WHERE object_id = OBJECT_ID(@TableName) AND system_type_id <> 189 ORDER BY column_id; -- a rowversion (Ts) takes no value
    SELECT @Identity = COUNT(*) FROM sys.columns WHERE object_id = OBJECT_ID(@TableName) AND is_identity = 1;
    SET @Stat = 'IF OBJECT_ID(N''' + REPLACE(@Target, '''', '''''') + ''') IS NULL SELECT a.* INTO ' + @Target + ' FROM dbo.[' + @TableName + '] a WHERE 1 = 0; ';
    IF @WithDelete = 'TRUE' SET @Stat = @Stat + 'DELETE FROM ' + @Target + '; ';
    IF @Identity > 0 SET @Stat = @Stat + 'SET IDENTITY_INSERT ' + @Target + ' ON; ';
    SET @Stat = @Stat + 'INSERT INTO ' + @Target + ' (' + @Cols + ') SELECT ' + @ACols + ' FROM dbo.[' + @TableName + '] a';
    IF @WithJoin = 'TRUE'
        SET @Stat = @Stat + ' INNER JOIN dbo.[' + @Table2 + '] b ON a.' + @ColName + 'No = b.' + @ColName + 'No AND a.' + @ColName + 'Year = b.' + @ColName + 'Year';
    IF @WithWhere = 'TRUE'
        SET @Stat = @Stat + ' WHERE YEAR(' + (CASE WHEN @WithJoin = 'TRUE' THEN 'b.' ELSE 'a.' END) + @ColName + 'Date) = ' + LTRIM(STR(CONVERT(int, @Year)));
    SET @Stat = @Stat + '; ';
    IF @Identity > 0 SET @Stat = @Stat + 'SET IDENTITY_INSERT ' + @Target + ' OFF; ';
    RETURN @Stat;
END
GO

-- Views the program's statements read. Run after 01-Tables.sql, inside the target database.

-- The latest Rates row of each currency (the newest date, then the highest Id on that date).
-- Consignment reads LowRate from it per currency.
CREATE VIEW dbo.ViewLastDateRate AS
SELECT a.CurrNo, a.DateRate, a.LowRate, a.HighRate, a.CurrRate
FROM (SELECT CurrNo, DateRate, LowRate, HighRate, CurrRate,
             ROW_NUMBER() OVER (PARTITION BY CurrNo ORDER BY DateRate DESC, Id DESC) AS RowNo
      FROM Rates
      WHERE YEAR(DateRate) > 1900) a
WHERE a.RowNo = 1;
GO

-- Every currency (CurrNo, the one amounts are shown in) paired with every other one
-- (CurrNo2, the one an amount was entered in), with the rate that converts between them, as
-- the code's own dated copies (ViewCurrToCurrRateByDate, ViewCurrToCurrRateYear) compute it:
-- toward currency 1 the rate of CurrNo2 itself, otherwise rate(CurrNo) / rate(CurrNo2)
-- rounded to 2 places. A currency's rate is its latest Rates row, else the Currencys row.
CREATE VIEW dbo.ViewCurrToCurrRate AS
SELECT b.CurrNo, b.CurrSymb, a.CurrNo AS CurrNo2, a.CurrSymb AS CurrSymb2, a.DateRate,
       (CASE WHEN b.CurrNo = 1 THEN a.LowRate  ELSE CONVERT(decimal(18,2), COALESCE(b.LowRate, 1.00)/COALESCE(a.LowRate, 1.00)) END) AS LowRate2,
       (CASE WHEN b.CurrNo = 1 THEN a.HighRate ELSE CONVERT(decimal(18,2), COALESCE(b.HighRate, 1.00)/COALESCE(a.HighRate, 1.00)) END) AS HighRate2,
       (CASE WHEN b.CurrNo = 1 THEN a.CurrRate ELSE CONVERT(decimal(18,2), COALESCE(b.CurrRate, 1.00)/COALESCE(a.CurrRate, 1.00)) END) AS CurrRate2
FROM (SELECT c.CurrNo, c.CurrSymb, r.DateRate, COALESCE(r.LowRate, c.LowRate) AS LowRate,
             COALESCE(r.HighRate, c.HighRate) AS HighRate, COALESCE(r.CurrRate, c.CurrRate) AS CurrRate
      FROM Currencys c LEFT OUTER JOIN ViewLastDateRate r ON c.CurrNo = r.CurrNo) a
     CROSS JOIN
     (SELECT c.CurrNo, c.CurrSymb, COALESCE(r.LowRate, c.LowRate) AS LowRate,
             COALESCE(r.HighRate, c.HighRate) AS HighRate, COALESCE(r.CurrRate, c.CurrRate) AS CurrRate
      FROM Currencys c LEFT OUTER JOIN ViewLastDateRate r ON c.CurrNo = r.CurrNo) b;
GO

-- Stock on hand per product.
CREATE VIEW dbo.ViewSumQtyItems AS
SELECT IteNo, SUM(COALESCE(IteQty, 0)) AS QtyTot
FROM Items
GROUP BY IteNo;
GO

-- Quantities held by the lines of open documents (all stations) per stock lot, so that
-- pickers show the stock still free: Items.IteQty - SumQty.
CREATE VIEW dbo.ViewSumQtyBillDTemp AS
SELECT ProdNumber, WareNo, ExpDate, Siz, Col, PriceId, SUM(COALESCE(Quantity, 0)) AS SumQty
FROM BillDetailsTemp
GROUP BY ProdNumber, WareNo, ExpDate, Siz, Col, PriceId;
GO

-- Quantities of a sale (or credit note) per stock lot, taken from / given back to Items.
CREATE VIEW dbo.ViewSumQtyBillD AS
SELECT BillNo, BillYear, IsReturn, ProdNumber, ExpDate, WareNo, Siz, Col, PriceId,
       SUM(COALESCE(Quantity, 0)) AS SumQuantity
FROM BillDetails
GROUP BY BillNo, BillYear, IsReturn, ProdNumber, ExpDate, WareNo, Siz, Col, PriceId;
GO

-- Quantities of a purchase per stock lot and sale price.
CREATE VIEW dbo.ViewSumQtyComD AS
SELECT ComNo, ComYear, ProdNumber, ExpDate, WareNo, Siz, Col, Sale,
       SUM(COALESCE(Quantity, 0)) AS SumQuantity
FROM ComDetails
GROUP BY ComNo, ComYear, ProdNumber, ExpDate, WareNo, Siz, Col, Sale;
GO

-- Quantities of a consignment per stock lot.
CREATE VIEW dbo.ViewSumQtyConsD AS
SELECT ConsNo, ConsYear, ProdNumber, ExpDate, WareNo, Siz, Col,
       SUM(COALESCE(Quantity, 0)) AS SumQuantity
FROM ConsDetails
GROUP BY ConsNo, ConsYear, ProdNumber, ExpDate, WareNo, Siz, Col;
GO

-- Quantities of a return per direction (RetType 'In' / 'Out'), stock lot and price.
CREATE VIEW dbo.ViewSumQtyRetD AS
SELECT RetNo, RetYear, RetType, ProdNumber, ExpDate, WareNo, Siz, Col, Sale, PriceId,
       SUM(COALESCE(Quantity, 0)) AS SumQuantity
FROM RetDetails
GROUP BY RetNo, RetYear, RetType, ProdNumber, ExpDate, WareNo, Siz, Col, Sale, PriceId;
GO

-- Quantities of a warehouse transfer per stock lot and price.
CREATE VIEW dbo.ViewSumQtyTrsD AS
SELECT TrsNo, TrsYear, ProdNumber, ExpDate, WareNo, Siz, Col, Sale, PriceId,
       SUM(COALESCE(Quantity, 0)) AS SumQuantity
FROM TrsDetails
GROUP BY TrsNo, TrsYear, ProdNumber, ExpDate, WareNo, Siz, Col, Sale, PriceId;
GO

-- One purchase per product: the quantity bought and its net cost and sale value in currency 1
-- (line totals times ComLowRate), which Purchase blends into Stock.AvgCost / Stock.Sale and
-- divides by ComLowRate again.
CREATE VIEW dbo.ViewAvgCost AS
SELECT a.ComNo, a.ComYear, a.ProdNumber, b.ComLowRate,
       SUM(COALESCE(a.Quantity, 0)) AS SumQty,
       SUM((COALESCE(a.Cost, 0) * COALESCE(a.Quantity, 0) / 100) * (100 - COALESCE(a.Discount, 0))) * COALESCE(b.ComLowRate, 1) AS SumTotCost,
       SUM(COALESCE(a.Sale, 0) * COALESCE(a.Quantity, 0)) * COALESCE(b.ComLowRate, 1) AS SumTotSale
FROM ComDetails a INNER JOIN ComTitle b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear
GROUP BY a.ComNo, a.ComYear, a.ProdNumber, b.ComLowRate;
GO

-- The goods that come back in with a return (RetType 'In'), per product, at cost, in
-- currency 1 (times RetLowRate); Returns blends them into Stock.AvgCost.
CREATE VIEW dbo.ViewAvgCostRet AS
SELECT a.RetNo, a.RetYear, a.RetType, a.ProdNumber, b.RetLowRate,
       SUM(ABS(COALESCE(a.Quantity, 0))) AS SumQty,
       SUM((COALESCE(a.Cost, 0) * ABS(COALESCE(a.Quantity, 0)) / 100) * (100 - COALESCE(a.Discount, 0))) * COALESCE(b.RetLowRate, 1) AS SumTotCost
FROM RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear
WHERE a.RetType = 'In'
GROUP BY a.RetNo, a.RetYear, a.RetType, a.ProdNumber, b.RetLowRate;
GO

-- The same goods at their sale price, for the average sale price.
CREATE VIEW dbo.ViewAvgSaleRet AS
SELECT a.RetNo, a.RetYear, a.ProdNumber, b.RetLowRate,
       SUM(ABS(COALESCE(a.Quantity, 0))) AS SumQty,
       SUM(COALESCE(a.Sale, 0) * ABS(COALESCE(a.Quantity, 0))) * COALESCE(b.RetLowRate, 1) AS SumTotSale
FROM RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear
WHERE a.RetType = 'In'
GROUP BY a.RetNo, a.RetYear, a.ProdNumber, b.RetLowRate;
GO

-- Read from a POS station by SyncAll (pSvrDbo.ViewPosSales): every sale with its title, one row
-- per line and settlement (a line repeats on each settlement row of its bill; DISTINCT on the Ts
-- columns takes it once). A bill without lines or settlements keeps NULL there, which the
-- reading statements' WHERE BillType / Type IS NOT NULL leave out. The column order is
-- ImportSalesTemp's after AutoNbr, which "INSERT ... SELECT AutoNbr, H.*" relies on.
CREATE VIEW dbo.ViewPosSales AS
SELECT t.BillNo, t.BillYear, t.ClientNo, t.EmpNo, t.BillDate, t.BillCurrency, t.BillLowRate, t.BillTotal,
       t.BillTotalVat, t.BillTotalTtc, t.BillTotalWithVat, t.BillGlobalDisc, t.BillProfit, t.BillRealTotal,
       t.ClientName, t.Credit, t.OrgNo, t.BillRef, t.TWareNo, t.Sent, t.Ts AS BillTitleTs,
       d.BillType, d.ProdNumber, d.Quantity, d.ExpDate, d.Discount, d.Cost, d.Sale, d.Vat, d.WareNo, d.Id,
       d.StationId, d.Siz, d.Col, d.Ts AS BillDetailsTs,
       s.[Type], s.Amount, s.CurrNo, s.Rate, s.CheckId, s.CardNo, s.Ts AS BillSettlTs
FROM BillTitle t
     LEFT OUTER JOIN BillDetails d ON t.BillNo = d.BillNo AND t.BillYear = d.BillYear AND t.IsReturn = d.IsReturn
     LEFT OUTER JOIN BillSettl s ON t.BillNo = s.BillNo AND t.BillYear = s.BillYear AND t.IsReturn = s.IsReturn;
GO

-- Read from a POS station by SyncAll (pSvrDbo.ViewPosTransfer): every transfer line with its
-- title (a transfer without lines keeps NULL there, left out by WHERE TrsType IS NOT NULL), in
-- ImportTrsTemp's column order after AutoNbr.
CREATE VIEW dbo.ViewPosTransfer AS
SELECT t.TrsNo, t.TrsYear, t.TrsDate, t.TrsCurrency, t.TrsLowRate, t.TrsTotal, t.EmpNo, t.WareNo1, t.WareNo2,
       t.TrsRef, t.TrsNote, t.Ts AS Ts_T,
       d.TrsType, d.ProdNumber, d.Quantity, d.ExpDate, d.Cost, d.Sale, d.Vat, d.WareNo, d.Id, d.StationId,
       d.Siz, d.Col, d.TrsConfirm, d.TrsReturn, d.Ts AS Ts_D
FROM TrsTitle t
     LEFT OUTER JOIN TrsDetails d ON t.TrsNo = d.TrsNo AND t.TrsYear = d.TrsYear;
GO

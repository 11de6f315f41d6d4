-- Import All SFT Stock (Form1 > btnImportAllSFTStock): one T-SQL batch that moves the Soft staging
-- tables into the stock tables. ImportSoftData's step 2 loads them from the FoxPro files
-- (ITM1<year> > SoftItm, EXPIRY1<year> > SoftExpiry, SUP1<year> > SoftSup, MARQUE > SoftMarque,
-- LABO > SoftLabo, FAMILY > SoftFamily, CATEGORY > SoftCategory, MADEIN > SoftMadein,
-- ACTIF > SoftActif, CLASSE > SoftClasse) and numbers each table's rows in NewCode.
--
-- Numbering follows NewCode, as ImportSoftData's step 3 does: a product is NewCode + 100000,
-- suppliers, brands, forms, weights/volumes, countries, generics and families keep NewCode.
-- Stock, Items, their lookup tables and the opening inventory are replaced, not merged; Barcode is
-- rebuilt from Stock.ProdBarcode, and the per-product tables that would point at the old numbers
-- (zones, min/max quantities, price history) are emptied. Sales, purchases, clients and the other
-- documents are left as they are.
--
-- Nothing is done when SoftItm is missing. Everything runs in one transaction, and with XACT_ABORT
-- any error rolls the whole import back and reaches the program as a SqlException.
SET NOCOUNT ON;
SET XACT_ABORT ON;

-- Which staging tables are there, looked up once before the work starts.
DECLARE @HasItm bit, @HasExpiry bit, @HasMarque bit, @HasSup bit, @HasLabo bit, @HasFamily bit, @HasCategory bit, @HasMadein bit, @HasActif bit, @HasClasse bit
SET @HasItm = 0
SET @HasExpiry = 0
SET @HasMarque = 0
SET @HasSup = 0
SET @HasLabo = 0
SET @HasFamily = 0
SET @HasCategory = 0
SET @HasMadein = 0
SET @HasActif = 0
SET @HasClasse = 0
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftItm') AND type in (N'U')) SET @HasItm = 1
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftExpiry') AND type in (N'U')) SET @HasExpiry = 1
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftMarque') AND type in (N'U')) SET @HasMarque = 1
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftSup') AND type in (N'U')) SET @HasSup = 1
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftLabo') AND type in (N'U')) SET @HasLabo = 1
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftFamily') AND type in (N'U')) SET @HasFamily = 1
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftCategory') AND type in (N'U')) SET @HasCategory = 1
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftMadein') AND type in (N'U')) SET @HasMadein = 1
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftActif') AND type in (N'U')) SET @HasActif = 1
IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'SoftClasse') AND type in (N'U')) SET @HasClasse = 1

IF @HasItm = 1
BEGIN
    BEGIN TRANSACTION;

    ---------------------------------------------------------------------------------------------
    -- Names: trimmed, capitalised the way ImportSoftData's fnInitCap does (lower case, then upper
    -- case after a space or , ; : ! ? . _ - / & ' ( except an s after an apostrophe, so
    -- "JOHN'S BOOK" becomes "John's Book"), and è / é written as e. Done on a temporary table so
    -- the batch needs no function of its own.
    ---------------------------------------------------------------------------------------------
    CREATE TABLE #SoftNames (Src nvarchar(20) NOT NULL, Code int NOT NULL, Name nvarchar(4000) NULL);

    INSERT INTO #SoftNames (Src, Code, Name)
    SELECT 'Itm', NewCode, LOWER(LTRIM(RTRIM(CONVERT(nvarchar(4000), itm_nam)))) FROM SoftItm;

    IF @HasMarque = 1
        INSERT INTO #SoftNames (Src, Code, Name)
        SELECT 'Marque', NewCode, LOWER(LTRIM(RTRIM(CONVERT(nvarchar(4000), mrq_nam)))) FROM SoftMarque;
    IF @HasLabo = 1
        INSERT INTO #SoftNames (Src, Code, Name)
        SELECT 'Labo', NewCode, LOWER(LTRIM(RTRIM(CONVERT(nvarchar(4000), lab_nam)))) FROM SoftLabo;
    IF @HasFamily = 1
        INSERT INTO #SoftNames (Src, Code, Name)
        SELECT 'Family', NewCode, LOWER(LTRIM(RTRIM(CONVERT(nvarchar(4000), fam_nam)))) FROM SoftFamily;
    IF @HasCategory = 1
        INSERT INTO #SoftNames (Src, Code, Name)
        SELECT 'Category', NewCode, LOWER(LTRIM(RTRIM(CONVERT(nvarchar(4000), cat_nam)))) FROM SoftCategory;
    IF @HasMadein = 1
        INSERT INTO #SoftNames (Src, Code, Name)
        SELECT 'Madein', NewCode, LOWER(LTRIM(RTRIM(CONVERT(nvarchar(4000), mad_nam)))) FROM SoftMadein;
    IF @HasActif = 1
        INSERT INTO #SoftNames (Src, Code, Name)
        SELECT 'Actif', NewCode, LOWER(LTRIM(RTRIM(CONVERT(nvarchar(4000), act_nam)))) FROM SoftActif;
    IF @HasClasse = 1
        INSERT INTO #SoftNames (Src, Code, Name)
        SELECT 'Classe', NewCode, LOWER(LTRIM(RTRIM(CONVERT(nvarchar(4000), cla_nam)))) FROM SoftClasse;

    UPDATE #SoftNames SET Name = '' WHERE Name IS NULL;
    UPDATE #SoftNames SET Name = STUFF(Name, 1, 1, UPPER(SUBSTRING(Name, 1, 1))) WHERE LEN(Name) > 0;

    DECLARE @Index int
    DECLARE @MaxLen int
    SET @Index = 2
    SELECT @MaxLen = COALESCE(MAX(LEN(Name)), 0) FROM #SoftNames
    WHILE @Index <= @MaxLen
    BEGIN
        UPDATE #SoftNames
        SET    Name = STUFF(Name, @Index, 1, UPPER(SUBSTRING(Name, @Index, 1)))
        WHERE  LEN(Name) >= @Index
        AND    SUBSTRING(Name, @Index - 1, 1) IN (' ', ';', ':', '!', '?', ',', '.', '_', '-', '/', '&', '''', '(')
        AND    NOT (SUBSTRING(Name, @Index - 1, 1) = '''' AND UPPER(SUBSTRING(Name, @Index, 1)) = 'S')
        SET @Index = @Index + 1
    END

    UPDATE #SoftNames SET Name = REPLACE(REPLACE(REPLACE(REPLACE(Name, N'è', 'e'), N'é', 'e'), N'È', 'E'), N'É', 'E');

    ---------------------------------------------------------------------------------------------
    -- Lookup codes: a code listed twice in a Soft table (CATEGORY is known to hold duplicates)
    -- keeps its first row, so no product is written twice.
    ---------------------------------------------------------------------------------------------
    CREATE TABLE #SoftCodes (Src nvarchar(20) NOT NULL, OldCode nvarchar(100) NOT NULL, NewCode int NOT NULL);

    IF @HasMarque = 1
        INSERT INTO #SoftCodes (Src, OldCode, NewCode)
        SELECT 'Marque', LTRIM(RTRIM(CONVERT(nvarchar(100), mrq_cod))), MIN(NewCode) FROM SoftMarque
        WHERE mrq_cod IS NOT NULL GROUP BY LTRIM(RTRIM(CONVERT(nvarchar(100), mrq_cod)));
    IF @HasLabo = 1
        INSERT INTO #SoftCodes (Src, OldCode, NewCode)
        SELECT 'Labo', LTRIM(RTRIM(CONVERT(nvarchar(100), lab_cod))), MIN(NewCode) FROM SoftLabo
        WHERE lab_cod IS NOT NULL GROUP BY LTRIM(RTRIM(CONVERT(nvarchar(100), lab_cod)));
    IF @HasFamily = 1
        INSERT INTO #SoftCodes (Src, OldCode, NewCode)
        SELECT 'Family', LTRIM(RTRIM(CONVERT(nvarchar(100), fam_cod))), MIN(NewCode) FROM SoftFamily
        WHERE fam_cod IS NOT NULL GROUP BY LTRIM(RTRIM(CONVERT(nvarchar(100), fam_cod)));
    IF @HasCategory = 1
        INSERT INTO #SoftCodes (Src, OldCode, NewCode)
        SELECT 'Category', LTRIM(RTRIM(CONVERT(nvarchar(100), cat_cod))), MIN(NewCode) FROM SoftCategory
        WHERE cat_cod IS NOT NULL GROUP BY LTRIM(RTRIM(CONVERT(nvarchar(100), cat_cod)));
    IF @HasMadein = 1
        INSERT INTO #SoftCodes (Src, OldCode, NewCode)
        SELECT 'Madein', LTRIM(RTRIM(CONVERT(nvarchar(100), mad_cod))), MIN(NewCode) FROM SoftMadein
        WHERE mad_cod IS NOT NULL GROUP BY LTRIM(RTRIM(CONVERT(nvarchar(100), mad_cod)));
    IF @HasClasse = 1
        INSERT INTO #SoftCodes (Src, OldCode, NewCode)
        SELECT 'Classe', LTRIM(RTRIM(CONVERT(nvarchar(100), cla_cod))), MIN(NewCode) FROM SoftClasse
        WHERE cla_cod IS NOT NULL GROUP BY LTRIM(RTRIM(CONVERT(nvarchar(100), cla_cod)));
    IF @HasSup = 1
        INSERT INTO #SoftCodes (Src, OldCode, NewCode)
        SELECT 'Sup', LTRIM(RTRIM(CONVERT(nvarchar(100), supp_cod))), MIN(NewCode) FROM SoftSup
        WHERE supp_cod IS NOT NULL GROUP BY LTRIM(RTRIM(CONVERT(nvarchar(100), supp_cod)));

    ---------------------------------------------------------------------------------------------
    -- Stock: SoftItm. Prices are kept net of VAT as the Stock form keeps them: 110 at 10% VAT
    -- becomes 100. Currency 1 reads the LL columns, any other currency the US columns; the sale
    -- price is always the LL price in currency 1. itm_para 0 is type 1 (Medicals), anything else
    -- type 2 (Para Medicals). A product whose lookup is unknown gets 0 there.
    ---------------------------------------------------------------------------------------------
    DELETE FROM Stock;

    INSERT INTO Stock (ProdNumber, ProdName, ProdType, SupNo, CountryNo, BrandNo, DosageNo, WtVolNo, InsideNo, NSSF, AvgCost, AvgCostCurr, LastCost, LastCostCurr, Discount,
                       CDiscount, Vat, Sale, SaleCurr, QtyMin, QtyAvg, QtyMax, ProdBarcode, IntroDate, WSale, WSaleCurr, Contra, ContraName, ProdLocation, ZoneNo, BinNo, Production,
                       PrintBarc, Units, ProdPicture1, ProdIsDisc)
    SELECT a.NewCode + 100000 AS ProdNumber,
           LEFT(COALESCE(n.Name, ''), 250) AS ProdName,
           (CASE WHEN COALESCE(a.itm_para, 0) = 0 THEN 1 ELSE 2 END) AS ProdType,
           COALESCE(b.NewCode, 0) AS SupNo, COALESCE(c.NewCode, 0) AS CountryNo, COALESCE(d.NewCode, 0) AS BrandNo,
           COALESCE(e.NewCode, 0) AS DosageNo, COALESCE(f.NewCode, 0) AS WtVolNo, 0 AS InsideNo,
           (CASE WHEN COALESCE(a.itm_cnss, 0) = 0 THEN 0 ELSE 1 END) AS NSSF,
           (CASE WHEN a.itm_cur = 1 THEN COALESCE(a.itm_cstll, 0.00) ELSE COALESCE(a.itm_cstus, 0.00) END) / (1 + (COALESCE(a.itm_tvaprc, 0.00) / 100.0)) AS AvgCost,
           COALESCE(a.itm_cur, 1) AS AvgCostCurr,
           (CASE WHEN a.itm_cur = 1 THEN COALESCE(a.itm_cstll, 0.00) ELSE COALESCE(a.itm_cstus, 0.00) END) / (1 + (COALESCE(a.itm_tvaprc, 0.00) / 100.0)) AS LastCost,
           COALESCE(a.itm_cur, 1) AS LastCostCurr,
           COALESCE(a.itm_mrg, 0.00) AS Discount, 0.00 AS CDiscount, COALESCE(a.itm_tvaprc, 0.00) AS Vat,
           COALESCE(a.itm_prcll, 0.00) / (1 + (COALESCE(a.itm_tvaprc, 0.00) / 100.0)) AS Sale, 1 AS SaleCurr,
           COALESCE(a.itm_min, 1) AS QtyMin, 0 AS QtyAvg, COALESCE(a.itm_max, 1) AS QtyMax,
           LEFT(LTRIM(RTRIM(COALESCE(CONVERT(nvarchar(100), a.itm_bar), ''))), 100) AS ProdBarcode,
           COALESCE(a.itm_dte, GETDATE()) AS IntroDate,
           COALESCE(a.itm_prcll, 0.00) / (1 + (COALESCE(a.itm_tvaprc, 0.00) / 100.0)) AS WSale, 1 AS WSaleCurr,
           NULL AS Contra, NULL AS ContraName, '' AS ProdLocation, NULL AS ZoneNo, NULL AS BinNo, 0 AS Production, 1 AS PrintBarc,
           0 AS Units, NULL AS ProdPicture1,
           (CASE WHEN a.itm_disc = 1 THEN 0 ELSE 1 END) AS ProdIsDisc
    FROM SoftItm a
         LEFT OUTER JOIN #SoftNames n ON n.Src = 'Itm' AND n.Code = a.NewCode
         LEFT OUTER JOIN #SoftCodes b ON b.Src = 'Marque' AND b.OldCode = LTRIM(RTRIM(CONVERT(nvarchar(100), a.itm_mrq)))
         LEFT OUTER JOIN #SoftCodes c ON c.Src = 'Madein' AND c.OldCode = LTRIM(RTRIM(CONVERT(nvarchar(100), a.itm_mad)))
         LEFT OUTER JOIN #SoftCodes d ON d.Src = 'Labo' AND d.OldCode = LTRIM(RTRIM(CONVERT(nvarchar(100), a.itm_lab)))
         LEFT OUTER JOIN #SoftCodes e ON e.Src = 'Family' AND e.OldCode = LTRIM(RTRIM(CONVERT(nvarchar(100), a.itm_fam)))
         LEFT OUTER JOIN #SoftCodes f ON f.Src = 'Category' AND f.OldCode = LTRIM(RTRIM(CONVERT(nvarchar(100), a.itm_cat)));

    -- Product types: 1 and 2 are written or renamed; their accounts, and any other type, stay.
    IF EXISTS (SELECT * FROM [Type] WHERE TypeNo = 1)
        UPDATE [Type] SET TypeName = 'Medicals' WHERE TypeNo = 1
    ELSE
        INSERT INTO [Type] (TypeNo, TypeName, ItemTypeNo) VALUES (1, 'Medicals', 1);
    IF EXISTS (SELECT * FROM [Type] WHERE TypeNo = 2)
        UPDATE [Type] SET TypeName = 'Para Medicals' WHERE TypeNo = 2
    ELSE
        INSERT INTO [Type] (TypeNo, TypeName, ItemTypeNo) VALUES (2, 'Para Medicals', 1);

    ---------------------------------------------------------------------------------------------
    -- Suppliers: one per SoftMarque row (the product's itm_mrq), so SupNo matches Stock.SupNo;
    -- address, remarks and agent flag come from its SoftSup row (mrq_supp). A supplier that is not
    -- an agent is a drugstore.
    ---------------------------------------------------------------------------------------------
    IF @HasMarque = 1
    BEGIN
        DELETE FROM Suppliers;
        IF @HasSup = 1
        INSERT INTO Suppliers (SupNo, SupName, Address, Remarks, Drugstore, MaxLimit, Days, TypeNo)
        SELECT a.NewCode AS SupNo, LEFT(COALESCE(n.Name, ''), 250) AS SupName,
               LEFT(CONVERT(nvarchar(4000), s.supp_adr), 500) AS Address,
               LEFT(CONVERT(nvarchar(4000), s.supp_cont), 500) AS Remarks,
               (CASE WHEN COALESCE(s.supp_agent, 0) = 0 THEN 1 ELSE 0 END) AS Drugstore,
               0.00 AS MaxLimit, 0 AS Days, 0 AS TypeNo
        FROM SoftMarque a
             LEFT OUTER JOIN #SoftNames n ON n.Src = 'Marque' AND n.Code = a.NewCode
             LEFT OUTER JOIN #SoftCodes k ON k.Src = 'Sup' AND k.OldCode = LTRIM(RTRIM(CONVERT(nvarchar(100), a.mrq_supp)))
             LEFT OUTER JOIN SoftSup s ON s.NewCode = k.NewCode
        ELSE
        -- Without SoftSup the suppliers carry their names only.
        INSERT INTO Suppliers (SupNo, SupName, Drugstore, MaxLimit, Days, TypeNo)
        SELECT a.NewCode AS SupNo, LEFT(COALESCE(n.Name, ''), 250) AS SupName, 1 AS Drugstore, 0.00 AS MaxLimit, 0 AS Days, 0 AS TypeNo
        FROM SoftMarque a
             LEFT OUTER JOIN #SoftNames n ON n.Src = 'Marque' AND n.Code = a.NewCode;
    END

    -- Brands: SoftLabo (laboratories).
    IF @HasLabo = 1
    BEGIN
        DELETE FROM Brands;
        INSERT INTO Brands (BrandNo, BrandName, ManufNo)
        SELECT a.NewCode AS BrandNo, LEFT(COALESCE(n.Name, ''), 250) AS BrandName, 0 AS ManufNo
        FROM SoftLabo a LEFT OUTER JOIN #SoftNames n ON n.Src = 'Labo' AND n.Code = a.NewCode;
    END

    -- Dosage forms: SoftFamily.
    IF @HasFamily = 1
    BEGIN
        DELETE FROM Form;
        INSERT INTO Form (FormNo, FormName)
        SELECT a.NewCode AS FormNo, LEFT(COALESCE(n.Name, ''), 250) AS FormName
        FROM SoftFamily a LEFT OUTER JOIN #SoftNames n ON n.Src = 'Family' AND n.Code = a.NewCode;
    END

    -- Weights and volumes: SoftCategory, one row per category code.
    IF @HasCategory = 1
    BEGIN
        DELETE FROM WeightVol;
        INSERT INTO WeightVol (VolNo, VolName, VolValue, VolCat)
        SELECT k.NewCode AS VolNo, LEFT(COALESCE(n.Name, ''), 250) AS VolName, 1.00 AS VolValue, 1 AS VolCat
        FROM #SoftCodes k LEFT OUTER JOIN #SoftNames n ON n.Src = 'Category' AND n.Code = k.NewCode
        WHERE k.Src = 'Category';
    END

    -- Countries: SoftMadein.
    IF @HasMadein = 1
    BEGIN
        DELETE FROM Countries;
        INSERT INTO Countries (CountNo, CountName, CurrNo)
        SELECT a.NewCode AS CountNo, LEFT(COALESCE(n.Name, ''), 250) AS CountName, 0 AS CurrNo
        FROM SoftMadein a LEFT OUTER JOIN #SoftNames n ON n.Src = 'Madein' AND n.Code = a.NewCode;
    END

    -- Therapeutic families: SoftClasse.
    IF @HasClasse = 1
    BEGIN
        DELETE FROM Family;
        INSERT INTO Family (PhfNo, PhfName)
        SELECT a.NewCode AS PhfNo, LEFT(COALESCE(n.Name, ''), 250) AS PhfName
        FROM SoftClasse a LEFT OUTER JOIN #SoftNames n ON n.Src = 'Classe' AND n.Code = a.NewCode;
    END

    -- Generics (active ingredients): SoftActif, each in its family (act_cla), 0 when none.
    IF @HasActif = 1
    BEGIN
        DELETE FROM Generic;
        INSERT INTO Generic (PhgNo, PhgName, PhfNo)
        SELECT a.NewCode AS PhgNo, LEFT(COALESCE(n.Name, ''), 250) AS PhgName, COALESCE(k.NewCode, 0) AS PhfNo
        FROM SoftActif a
             LEFT OUTER JOIN #SoftNames n ON n.Src = 'Actif' AND n.Code = a.NewCode
             LEFT OUTER JOIN #SoftCodes k ON k.Src = 'Classe' AND k.OldCode = LTRIM(RTRIM(CONVERT(nvarchar(100), a.act_cla)));
    END

    ---------------------------------------------------------------------------------------------
    -- Quantities: SoftExpiry, summed per product and expiry month into warehouse 1 (size 1,
    -- colour 1, price line 0). The expiry is the first of its month, and a year before 2000 means
    -- no expiry. Price is the product's sale price, as the purchase and barcode forms write it.
    -- Expiry rows of an unknown product are left out.
    ---------------------------------------------------------------------------------------------
    DELETE FROM Items;

    IF @HasExpiry = 1
    BEGIN
        INSERT INTO Items (IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol, Price, PriceId, PriceNew)
        SELECT x.IteNo, SUM(x.IteQty) AS IteQty, x.IteExpdate, 1 AS IteWare, 1 AS IteSiz, 1 AS IteCol,
               MAX(x.Sale) AS Price, 0 AS PriceId, MAX(x.Sale) AS PriceNew
        FROM (SELECT s.ProdNumber AS IteNo, COALESCE(a.exp_qty, 0) AS IteQty,
                     (CASE WHEN a.exp_dte IS NULL OR YEAR(a.exp_dte) < 2000 THEN NULL
                           ELSE DATEADD(mm, DATEDIFF(mm, 0, a.exp_dte), 0) END) AS IteExpdate,
                     COALESCE(s.Sale, 0.00) AS Sale
              FROM SoftExpiry a
                   INNER JOIN SoftItm b ON a.exp_cod = b.itm_cod
                   INNER JOIN Stock s ON s.ProdNumber = b.NewCode + 100000) x
        GROUP BY x.IteNo, x.IteExpdate;
    END

    -- Barcodes: the product's own barcode is its first entry in Barcode.
    DELETE FROM Barcode;
    INSERT INTO Barcode (Barcode, ProdNumber)
    SELECT ProdBarcode, ProdNumber FROM Stock WHERE LEN(ProdBarcode) <> 0;

    -- Per-product rows kept under the old product numbers.
    DELETE FROM ProdZone;
    DELETE FROM QtyMinMax;
    DELETE FROM PriceHistory;

    ---------------------------------------------------------------------------------------------
    -- Opening inventory: inventory 1 "First Time Inventory <year>", locked, with one count sheet
    -- per initial letter A to Z (InvNo 1 to 26) and one "Letter 0-9" sheet (InvNo 27) for names
    -- that do not start with a letter. Each sheet lists the products in stock (quantity above
    -- zero) with their lots, Id from 1 in name order. The sheet date moves one day forward every
    -- four sheets.
    ---------------------------------------------------------------------------------------------
    DELETE FROM Inventory;
    DELETE FROM InvTitle;
    DELETE FROM InvDetails;
    DELETE FROM InvItems;

    INSERT INTO Inventory (InvNo, InvName, InvLocked, InvTypeNo)
    VALUES (1, 'First Time Inventory ' + LTRIM(STR(YEAR(GETDATE()))), 1, 1);

    DECLARE @Counter int
    DECLARE @IntCount int
    DECLARE @IntDays int
    DECLARE @IntAddDays int
    SET @Counter = ASCII('A')
    SET @IntCount = 1
    SET @IntDays = 1
    SET @IntAddDays = 0

    WHILE @Counter <= ASCII('Z')
    BEGIN
        INSERT INTO InvTitle (InvNo, InvYear, InventoryNo, InvWareNo, InvRef, InvDate, InvCurrency, InvLowRate, EmpNo)
        VALUES (@IntCount, YEAR(GETDATE()), 1, 1, 'Letter ' + CHAR(@Counter), DATEADD(DAY, @IntAddDays, GETDATE()), 1, 1.00, 1);

        INSERT INTO InvDetails (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, PriceId)
        SELECT @IntCount AS InvNo, YEAR(GETDATE()) AS InvYear, a.IteNo AS ProdNumber, a.IteQty AS Quantity, a.IteExpdate AS ExpDate,
               b.Discount, 0.00 AS CDiscount, b.LastCost AS Cost, b.Sale, b.Vat, a.IteWare AS WareNo,
               ROW_NUMBER() OVER (ORDER BY b.ProdName, a.IteExpdate) AS Id, LTRIM(CONVERT(varchar(200), SERVERPROPERTY('MachineName'))) AS StationId,
               a.IteSiz AS Siz, a.IteCol AS Col, 0 AS Initial, 0 AS VolNo, a.PriceId
        FROM Items a INNER JOIN Stock b ON a.IteNo = b.ProdNumber
        WHERE a.IteQty > 0 AND SUBSTRING(b.ProdName, 1, 1) = CHAR(@Counter);

        SET @Counter = @Counter + 1
        SET @IntCount = @IntCount + 1
        SET @IntDays = @IntDays + 1
        IF @IntDays >= 5
        BEGIN
            SET @IntAddDays = @IntAddDays + 1
            SET @IntDays = 1
        END
    END

    INSERT INTO InvTitle (InvNo, InvYear, InventoryNo, InvWareNo, InvRef, InvDate, InvCurrency, InvLowRate, EmpNo)
    VALUES (@IntCount, YEAR(GETDATE()), 1, 1, 'Letter 0-9', DATEADD(DAY, @IntAddDays, GETDATE()), 1, 1.00, 1);

    INSERT INTO InvDetails (InvNo, InvYear, ProdNumber, Quantity, ExpDate, Discount, CDiscount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, Initial, VolNo, PriceId)
    SELECT @IntCount AS InvNo, YEAR(GETDATE()) AS InvYear, a.IteNo AS ProdNumber, a.IteQty AS Quantity, a.IteExpdate AS ExpDate,
           b.Discount, 0.00 AS CDiscount, b.LastCost AS Cost, b.Sale, b.Vat, a.IteWare AS WareNo,
           ROW_NUMBER() OVER (ORDER BY b.ProdName, a.IteExpdate) AS Id, LTRIM(CONVERT(varchar(200), SERVERPROPERTY('MachineName'))) AS StationId,
           a.IteSiz AS Siz, a.IteCol AS Col, 0 AS Initial, 0 AS VolNo, a.PriceId
    FROM Items a INNER JOIN Stock b ON a.IteNo = b.ProdNumber
    WHERE a.IteQty > 0 AND SUBSTRING(b.ProdName, 1, 1) NOT LIKE '[a-zA-Z]';

    DROP TABLE #SoftCodes;
    DROP TABLE #SoftNames;

    COMMIT TRANSACTION;
END

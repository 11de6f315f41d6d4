-- The first rows the program needs before its own forms can add the rest. Run last.

-- Currency 1 is the base currency: every rate is counted in it (ViewCurrToCurrRate, the
-- statements' "CurrNo = 1" branches), Configure's first row and the settlement form
-- (Settlment: currency "1" is "L.L.") take it, and its rate is 1.
INSERT INTO Currencys (CurrNo, CurrName, CurrSymb, CurrActive, LowRate, HighRate, CurrRate, UpdateRate)
VALUES (1, N'Lebanese Pound', N'L.L.', 1, 1, 1, 1, 0);
INSERT INTO Rates (CurrNo, DateRate, LowRate, HighRate) VALUES (1, '2000-01-01', 1, 1);
GO

-- The notes Cash's Close Shift and Close Cash count, one value a row in each of the two columns
-- Money heads "L.L." (Amount1) and "U.S." (Amount2).
INSERT INTO Money (Amount1, Amount2) VALUES (100000, 100);
INSERT INTO Money (Amount1, Amount2) VALUES (50000, 50);
INSERT INTO Money (Amount1, Amount2) VALUES (20000, 20);
INSERT INTO Money (Amount1, Amount2) VALUES (10000, 10);
INSERT INTO Money (Amount1, Amount2) VALUES (5000, 5);
INSERT INTO Money (Amount1, Amount2) VALUES (1000, 1);
GO

-- Warehouse 1 is the one Configure's first row of a workstation gives it.
INSERT INTO Warehouse (WareNo, WareName) VALUES (1, N'Main');
GO

-- Client 1 is the cash client: a new sale starts on it and its journals go to the cash
-- accounts ("ClientNo = 1"); the data import keeps it.
INSERT INTO Clients (ClientNo, ClientName, OrgNo, Discount, MaxLimit, Days, Points, IsInactive)
VALUES (1, N'Cash', 0, 0, 0, 0, 0, 0);
GO

-- Size 1 and colour 1 are the lots' "none" (imports and generated lines write 1); the stock
-- pickers join Items to them.
INSERT INTO Sizes (SzNo, SzName) VALUES (1, N'N/A');
INSERT INTO Colors (ColNo, ColName) VALUES (1, N'N/A');
GO

-- The settlement types the sale, receipt, payment and expense forms write into *Settl.Type
-- (their own captions); the lists join SettlType for the names, and Configure gives them
-- accounts.
INSERT INTO SettlType (TypeNo, TypeName) VALUES (1, N'Cash');
INSERT INTO SettlType (TypeNo, TypeName) VALUES (2, N'Paid');
INSERT INTO SettlType (TypeNo, TypeName) VALUES (3, N'Return');
INSERT INTO SettlType (TypeNo, TypeName) VALUES (4, N'Discount');
INSERT INTO SettlType (TypeNo, TypeName) VALUES (5, N'Cheque');
INSERT INTO SettlType (TypeNo, TypeName) VALUES (6, N'Credit Card');
INSERT INTO SettlType (TypeNo, TypeName) VALUES (7, N'Points');
INSERT INTO SettlType (TypeNo, TypeName) VALUES (8, N'Gift Card');
INSERT INTO SettlType (TypeNo, TypeName) VALUES (9, N'Credit');
INSERT INTO SettlType (TypeNo, TypeName) VALUES (11, N'Unpaid');
GO

-- Purchase > New selects the second purchase type and the first purchase limit (by index, with
-- no check); the Warehouse form in its ComPay/ComLimit modes adds more.
INSERT INTO ComPay (PayNo, PayName) VALUES (1, N'Cash');
INSERT INTO ComPay (PayNo, PayName) VALUES (2, N'Credit');
INSERT INTO ComLimit (LimitNo, LimitName, LimitDays) VALUES (1, N'Immediate', 0);
GO

-- The accounting configuration rows the posting code reads by TrsNo (Sale, Returns, Payments,
-- BankInOut, WTransfer, Delivery, PBalance, Configure); Configure only edits their accounts.
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (1, N'Purchases', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (2, N'Purchases Taxable', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (3, N'Purchases VAT', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (4, N'Stock', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (5, N'Stock Taxable', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (6, N'Cost of Sales', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (7, N'Cost of Sales Taxable', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (8, N'Payments', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (9, N'Cash Sales', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (10, N'Cash Sales Taxable', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (11, N'Sales VAT', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (12, N'Credit Sales', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (13, N'Credit Sales Taxable', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (14, N'Clients VAT', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (15, N'Interest', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (18, N'Banks', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (19, N'Employees', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (20, N'Exchange Difference', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (21, N'Partners', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (22, N'Bank Interest', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (23, N'Transfers', 0);
INSERT INTO AccConfig (TrsNo, TrsName, AccDetails) VALUES (24, N'Transfers Taxable', 0);
GO

-- The single rows that Configure and the start only update or read as Rows(0): the password
-- policy (the values Configure's own controls start with and accept), the production settings
-- and the company.
INSERT INTO PasswordConfig (MinimumAge, MaximumAge, MinimumLength, LockoutThreshold, LockoutDuration)
VALUES (1, 1, 5, 0, 0);
INSERT INTO ProductionConfig (FProfitPercent, AutoSale, Credit, SalePrice, SpecialDisc, AutoPurchase)
VALUES (0, 0, 0, 1, 0, 0);
INSERT INTO Company (Name) VALUES (N'');
GO

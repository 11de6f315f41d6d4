' Builds the text of one SQL Server batch that derives journal-entry lines from the operational
' documents (commercial and return documents, bills, receipts, payments, expenses, bank transfers)
' and merges them with lines already stored in JnvDetails. ViewJnvBill only assembles and returns
' the string and never opens a connection or runs the batch. Inside the batch, @AccPayable is set
' first because several later CTEs join on it. Per-document CTEs then compute signed amounts.
' VJnvDetails, the last CTE, turns each signed amount into a side code and a positive amount, so
' every source comes out in one uniform row shape.
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Partial Public Class Journal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the batch as a string. Every CTE in it refers to earlier ones by name, so the CTEs
    ''' must keep their order. Anything that runs this text has to add a statement after it that
    ''' reads from one of the CTEs, most likely VJnvDetails. The batch has no parameters, and every
    ''' filter is a literal, so each run covers all documents of all years.
    ''' </summary>
    Public Function ViewJnvBill() As String
        ' @AccPayable is the AccId of the QuickAccConfig row with InvTypeNo = 6. If no such row
        ' exists, it stays NULL, so b.AccId and b.SubAccMap come out NULL in the supplier-side
        ' branches. Line amounts are the price times quantity, less the line discount, less the
        ' global discount. For example, Cost 10, Quantity 3, Discount 10 and ComGlobalDisc 5 give
        ' 30*90/100 = 27, then 27*95/100 = 25.65. With VAT 16, the tax CTE adds 25.65*16/100 =
        ' 4.104, which is stored as decimal(18,2) 4.10. The supplier SubAccMap appends the number.
        ' For example, SupNo 12 gives prefix+'12:', because LTRIM strips the padding that STR
        ' adds.
        Dim sql As String = "DECLARE @AccPayable int " _
        & "SELECT @AccPayable = AccId " _
        & "FROM QuickAccConfig " _
        & "WHERE InvTypeNo = 6; " _
        & "WITH VComDNoTx AS( " _
        & "   SELECT a.ComNo AS JnvNo, a.ComYear AS JnvYear, COALESCE(d.StockAccId, 0) AS AccId, d.TypeName AS AccDesc, " _
        & "          CONVERT(decimal(18,2),SUM(((a.Cost*Quantity)*(100-a.Discount)/100)*(100-b.ComGlobalDisc)/100)) AS Amount, " _
        & "          b.ComCurrency AS AmountCurr, b.ComLowRate AS AmountRate, b.ComDate AS JnvDate, b.SupNo AS AgClNo, e.SubAccMap " _
        & "   FROM   ComDetails a INNER JOIN ComTitle b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " _
        & "                       LEFT OUTER JOIN Stock c ON a.ProdNumber = c.ProdNumber " _
        & "                       LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo " _
        & "                       LEFT OUTER JOIN ChartAcc e ON d.StockAccId = e.AccId " _
        & "   GROUP BY a.ComNo, a.ComYear, TypeName, d.TypeNo, d.StockAccId, b.ComCurrency, b.ComLowRate, b.ComDate, b.SupNo, e.SubAccMap), " _
        & " VComVat AS( " _
        & "   SELECT a.ComNo AS JnvNo, a.ComYear AS JnvYear, COALESCE(d.TaxOutAccId, 0) AS AccId, d.TypeName AS AccDesc, " _
        & "  	       CONVERT(decimal(18,2),SUM((((a.Cost*Quantity)*(100-a.Discount)/100)*(100-b.ComGlobalDisc)/100)*(a.VAT)/100)) AS Amount, " _
        & "  	       b.ComCurrency AS AmountCurr, b.ComLowRate AS AmountRate, b.ComDate AS JnvDate, b.SupNo AS AgClNo, e.SubAccMap " _
        & "   FROM   ComDetails a INNER JOIN ComTitle b ON a.ComNo = b.ComNo AND a.ComYear = b.ComYear " _
        & "                       LEFT OUTER JOIN Stock c ON a.ProdNumber = c.ProdNumber   " _
        & "	                    LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo    " _
        & "					LEFT OUTER JOIN ChartAcc e ON d.TaxOutAccId = e.AccId " _
        & "   WHERE a.VAT <> 0 " _
        & "   GROUP BY a.ComNo, a.ComYear, TypeName, d.TypeNo, d.TaxOutAccId, b.ComCurrency, b.ComLowRate, b.ComDate, b.SupNo, e.SubAccMap), " _
        & " VComExp AS( " _
        & "   SELECT a.ExpNo AS JnvNo, a.ExpYear AS JnvYear, a.AccId, a.AccDesc, a.Amount, CurrNo AS AmountCurr, LowRate AS AmountRate, b.ComDate AS JnvDate, b.SupNo AS AgClNo, c.SubAccMap " _
        & "   FROM ExpDetails a INNER JOIN ComTitle b ON a.ExpNo = b.ComNo AND a.ExpYear = b.ComYear " _
        & "                     LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId  " _
        & "    WHERE a.InvTypeNo = 2), " _
        & " vComTit AS ( " _
        & "   SELECT a.JnvNo, a.JnvYear, b.AccId, SupName AS AccDesc, SUM(a.Amount) AS Amount, a.AmountCurr, a.AmountRate, a.JnvDate, " _
        & "          a.AgClNo, b.SubAccMap+LTRIM(STR(a.AgClNo))+':' AS SubAccMap " _
        & "   FROM VComDNoTx a LEFT OUTER JOIN ChartAcc b ON @AccPayable = b.AccId INNER JOIN Suppliers c ON a.AgClNo = c.SupNo " _
        & "   GROUP BY a.JnvNo, a.JnvYear, b.AccId, a.AmountCurr, a.AmountRate, a.JnvDate, a.AgClNo, c.SupName, b.SubAccMap   " _
        & "   UNION ALL " _
        & "   SELECT a.JnvNo, a.JnvYear, b.AccId, SupName AS AccDesc, SUM(a.Amount) AS Amount, a.AmountCurr, a.AmountRate, a.JnvDate, " _
        & "          a.AgClNo, b.SubAccMap+LTRIM(STR(a.AgClNo))+':' AS SubAccMap " _
        & "   FROM VComVat a LEFT OUTER JOIN ChartAcc b ON @AccPayable = b.AccId INNER JOIN Suppliers c ON a.AgClNo = c.SupNo " _
        & "   GROUP BY a.JnvNo, a.JnvYear, b.AccId, a.AmountCurr, a.AmountRate, a.JnvDate, a.AgClNo, c.SupName, b.SubAccMap   " _
        & "   UNION ALL " _
        & "   SELECT a.JnvNo, a.JnvYear, b.AccId, SupName AS AccDesc, SUM(a.Amount) AS Amount, a.AmountCurr, a.AmountRate, a.JnvDate, " _
        & "          a.AgClNo, b.SubAccMap+LTRIM(STR(a.AgClNo))+':' AS SubAccMap " _
        & "   FROM VComExp a LEFT OUTER JOIN ChartAcc b ON @AccPayable = b.AccId INNER JOIN Suppliers c ON a.AgClNo = c.SupNo " _
        & "   GROUP BY a.JnvNo, a.JnvYear, b.AccId, a.AmountCurr, a.AmountRate, a.JnvDate, a.AgClNo, c.SupName, b.SubAccMap), " _
        & " vComTitSumAll AS (  " _
        & "   SELECT JnvNo, JnvYear, AccId, AccDesc, SUM(Amount) AS Amount, AmountCurr, AmountRate, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vComTit " _
        & "   GROUP BY JnvNo, JnvYear, AccId, AccDesc, AmountCurr, AmountRate, JnvDate, AgClNo, SubAccMap), " _
        & " VRetDNoTx AS( " _
        & "   SELECT a.RetNo AS JnvNo, a.RetYear AS JnvYear, COALESCE(d.StockAccId, 0) AS AccId, d.TypeName AS AccDesc, " _
        & "          CONVERT(decimal(18,2),SUM(((a.Cost*Quantity)*(100-a.Discount)/100)*(100-b.RetGlobalDisc)/100)) AS Amount, " _
        & "          b.RetCurrency AS AmountCurr, b.RetLowRate AS AmountRate, b.RetDate AS JnvDate, b.SupNo AS AgClNo, e.SubAccMap " _
        & "   FROM   RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " _
        & "                       LEFT OUTER JOIN Stock c ON a.ProdNumber = c.ProdNumber " _
        & "                       LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo " _
        & "                       LEFT OUTER JOIN ChartAcc e ON d.StockAccId = e.AccId " _
        & "   GROUP BY a.RetNo, a.RetYear, TypeName, d.TypeNo, d.StockAccId, b.RetCurrency, b.RetLowRate, b.RetDate, b.SupNo, e.SubAccMap), " _
        & " VRetVat AS( " _
        & "   SELECT a.RetNo AS JnvNo, a.RetYear AS JnvYear, COALESCE(d.TaxOutAccId, 0) AS AccId, d.TypeName AS AccDesc, " _
        & "  	       CONVERT(decimal(18,2),SUM((((a.Cost*Quantity)*(100-a.Discount)/100)*(100-b.RetGlobalDisc)/100)*(a.VAT)/100)) AS Amount, " _
        & "  	       b.RetCurrency AS AmountCurr, b.RetLowRate AS AmountRate, b.RetDate AS JnvDate, b.SupNo AS AgClNo, e.SubAccMap " _
        & "   FROM   RetDetails a INNER JOIN RetTitle b ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear " _
        & "                       LEFT OUTER JOIN Stock c ON a.ProdNumber = c.ProdNumber   " _
        & "	                    LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo    " _
        & "					LEFT OUTER JOIN ChartAcc e ON d.TaxOutAccId = e.AccId " _
        & "   WHERE a.Vat <> 0 " _
        & "   GROUP BY a.RetNo, a.RetYear, TypeName, d.TypeNo, d.TaxOutAccId, b.RetCurrency, b.RetLowRate, b.RetDate, b.SupNo, e.SubAccMap), " _
        & " vRetTit AS ( " _
        & "   SELECT a.JnvNo, a.JnvYear, b.AccId, SupName AS AccDesc, SUM(a.Amount) AS Amount, a.AmountCurr, a.AmountRate, a.JnvDate, " _
        & "          a.AgClNo, b.SubAccMap+LTRIM(STR(a.AgClNo))+':' AS SubAccMap " _
        & "   FROM VRetDNoTx a LEFT OUTER JOIN ChartAcc b ON @AccPayable = b.AccId INNER JOIN Suppliers c ON a.AgClNo = c.SupNo " _
        & "   GROUP BY a.JnvNo, a.JnvYear, b.AccId, a.AmountCurr, a.AmountRate, a.JnvDate, a.AgClNo, c.SupName, b.SubAccMap   " _
        & "   UNION ALL " _
        & "   SELECT a.JnvNo, a.JnvYear, b.AccId, SupName AS AccDesc, SUM(a.Amount) AS Amount, a.AmountCurr, a.AmountRate, a.JnvDate, " _
        & "          a.AgClNo, b.SubAccMap+LTRIM(STR(a.AgClNo))+':' AS SubAccMap " _
        & "   FROM VRetVat a LEFT OUTER JOIN ChartAcc b ON @AccPayable = b.AccId INNER JOIN Suppliers c ON a.AgClNo = c.SupNo " _
        & "   GROUP BY a.JnvNo, a.JnvYear, b.AccId, a.AmountCurr, a.AmountRate, a.JnvDate, a.AgClNo, c.SupName, b.SubAccMap), " _
        & " vRetTitSumAll AS (  " _
        & "   SELECT JnvNo, JnvYear, AccId, AccDesc, SUM(Amount) AS Amount, AmountCurr, AmountRate, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vRetTit " _
        & "   GROUP BY JnvNo, JnvYear, AccId, AccDesc, AmountCurr, AmountRate, JnvDate, AgClNo, SubAccMap), " _
        & " VBillDNoTx AS( " _
        & "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, COALESCE(d.SaleAccId, 0) AS AccId, d.TypeName AS AccDesc, " _
        & "   	   CONVERT(decimal(18,2),SUM(((a.Sale*Quantity)*(100-a.Discount)/100)*(100-b.BillGlobalDisc)/100)) AS Amount, " _
        & "   	   b.BillCurrency AS AmountCurr, b.BillLowRate AS AmountRate, b.BillDate AS JnvDate, b.ClientNo AS AgClNo, e.SubAccMap " _
        & "   FROM   BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " _
        & "                        LEFT OUTER JOIN Stock c ON a.ProdNumber = c.ProdNumber " _
        & "                        LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo " _
        & "   					 LEFT OUTER JOIN ChartAcc e ON d.SaleAccId = e.AccId " _
        & "   GROUP BY a.BillNo, a.BillYear, TypeName, d.TypeNo, d.SaleAccId, b.BillCurrency, b.BillLowRate, b.BillDate, b.ClientNo, e.SubAccMap), " _
        & "                 VBillDVat AS( " _
        & "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, COALESCE(d.TaxInAccId, 0) AS AccId, d.TypeName AS AccDesc, " _
        & "	       CONVERT(decimal(18,2),SUM((((a.Sale*Quantity)*(100-a.Discount)/100)*(100-b.BillGlobalDisc)/100)*(a.VAT)/100)) AS Amount, " _
        & "	       b.BillCurrency AS AmountCurr, b.BillLowRate AS AmountRate, b.BillDate AS JnvDate, b.ClientNo AS AgClNo, e.SubAccMap " _
        & "   FROM   BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " _
        & "                        LEFT OUTER JOIN Stock c ON a.ProdNumber = c.ProdNumber " _
        & "		                 LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo " _
        & "                        LEFT OUTER JOIN ChartAcc e ON d.TaxInAccId = e.AccId " _
        & "   WHERE a.VAT <> 0 " _
        & "   GROUP BY a.BillNo, a.BillYear, TypeName, d.TypeNo, d.TaxInAccId, b.BillCurrency, b.BillLowRate, b.BillDate, b.ClientNo, e.SubAccMap), " _
        & "                         vBillSettl AS ( " _
        & "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, COALESCE(c.AccId,0) AS AccId, c.TypeName+(CASE WHEN a.Type = 9 THEN ' '+COALESCE(f.ClientName,j.OrgName) ELSE '' END) AS AccDesc, " _
        & "          CONVERT(decimal(18,2),SUM(a.Amount)) AS Amount, a.CurrNo AS AmountCurr, a.Rate AS AmountRate, b.BillDate AS JnvDate, b.ClientNo AS AgClNo, " _
        & "          e.SubAccMap+(CASE WHEN b.ClientNo = 1 THEN '' ELSE LTRIM(STR(b.OrgNo))+':'+LTRIM(STR(b.ClientNo))+':' END) AS SubAccMap " _
        & "   FROM   BillSettl a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " _
        & "                      INNER JOIN SettlType c ON a.Type = c.TypeNo " _
        & "                      LEFT OUTER JOIN ChartAcc e ON c.AccId = e.AccId " _
        & "                      LEFT OUTER JOIN Clients f ON  b.ClientNo = f.ClientNo " _
        & "                      LEFT OUTER JOIN Organizations j ON  b.OrgNo = j.OrgNo " _
        & "   WHERE a.Type NOT IN (2, 3) " _
        & "   GROUP BY a.BillNo, a.BillYear, a.Type, c.AccId, a.CurrNo, a.Rate, c.TypeName, b.BillDate, b.ClientNo, b.OrgNo, f.ClientName, j.OrgName, b.BillCurrency, e.SubAccMap), " _
        & "                             VBillDCost AS( " _
        & "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, COALESCE(d.CostAccId, 0) AS AccId, d.TypeName AS AccDesc, " _
        & "	       SUM(a.Cost*a.Quantity) AS Amount, b.BillCurrency AS AmountCurr, b.BillLowRate AS AmountRate, b.BillDate AS JnvDate, b.ClientNo AS AgClNo, e.SubAccMap " _
        & "   FROM   BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " _
        & "                        LEFT OUTER JOIN Stock c ON a.ProdNumber = c.ProdNumber " _
        & "	                     LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo " _
        & "                        LEFT OUTER JOIN ChartAcc e ON d.CostAccId = e.AccId " _
        & "   GROUP BY a.BillNo, a.BillYear, TypeName, d.TypeNo, d.CostAccId, b.BillCurrency, b.BillLowRate, a.Vat, b.BillDate, b.ClientNo, e.SubAccMap), " _
        & "                     VBillDStock AS( " _
        & "   SELECT a.BillNo AS JnvNo, a.BillYear AS JnvYear, COALESCE(d.StockAccId, 0) AS AccId, d.TypeName AS AccDesc, " _
        & "	       SUM(a.Cost*a.Quantity) AS Amount, b.BillCurrency AS AmountCurr, b.BillLowRate AS AmountRate, b.BillDate AS JnvDate, b.ClientNo AS AgClNo, e.SubAccMap " _
        & "   FROM   BillDetails a INNER JOIN BillTitle b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " _
        & "                        LEFT OUTER JOIN Stock c ON a.ProdNumber = c.ProdNumber " _
        & "	                     LEFT OUTER JOIN Type d ON c.ProdType = d.TypeNo " _
        & "                        LEFT OUTER JOIN ChartAcc e ON d.StockAccId = e.AccId " _
        & "   GROUP BY a.BillNo, a.BillYear, TypeName, d.TypeNo, d.StockAccId, b.BillCurrency, b.BillLowRate, a.Vat, b.BillDate, b.ClientNo, e.SubAccMap), " _
        & "                     vReceipt AS ( " _
        & "   SELECT RecNo AS JnvNo, RecYear AS JnvYear, b.AccId, 'Receive Payments ' + COALESCE(c.ClientName,d.OrgName) AS AccDesc, " _
        & "          RecTotal AS Amount, RecCurrency AS AmountCurr, RecLowRate AS AmountRate, RecDate AS JnvDate, " _
        & "          a.ClientNo AS AgClNo, b.SubAccMap+LTRIM(STR(a.OrgNo))+':'+LTRIM(STR(a.ClientNo))+':' AS SubAccMap " _
        & "   FROM RecTitle a LEFT OUTER JOIN ChartAcc b ON (SELECT AccId FROM QuickAccConfig WHERE InvTypeNo = 2) = b.AccId " _
        & "                   LEFT OUTER JOIN Clients c ON a.ClientNo = c.ClientNo " _
        & "                   LEFT OUTER JOIN Organizations d ON a.OrgNo = d.OrgNo), " _
        & "                             vRecSettl AS ( " _
        & "   SELECT a.RecNo AS JnvNo, a.RecYear AS JnvYear, COALESCE(c.AccId,0) AS AccId, c.TypeName AS AccDesc, " _
        & "          CONVERT(decimal(18,2),SUM(a.Amount)) AS Amount, a.CurrNo AS AmountCurr, a.Rate AS AmountRate, b.RecDate AS JnvDate, b.ClientNo AS AgClNo, " _
        & "          e.SubAccMap+(CASE WHEN b.ClientNo = 1 THEN '' ELSE LTRIM(STR(b.OrgNo))+':'+LTRIM(STR(b.ClientNo))+':' END) AS SubAccMap " _
        & "   FROM   RecSettl a INNER JOIN RecTitle b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear " _
        & "                     INNER JOIN SettlType c ON a.Type = c.TypeNo " _
        & "                      LEFT OUTER JOIN ChartAcc e ON c.AccId = e.AccId " _
        & "                      LEFT OUTER JOIN Clients f ON  b.ClientNo = f.ClientNo " _
        & "                      LEFT OUTER JOIN Organizations j ON b.OrgNo = j.OrgNo " _
        & "   WHERE a.Type NOT IN (2, 3) " _
        & "   GROUP BY a.RecNo, a.RecYear, a.Type, c.AccId, a.CurrNo, a.Rate, c.TypeName, b.RecDate, b.ClientNo, b.OrgNo, b.RecCurrency, e.SubAccMap), " _
        & "                             vPayment AS ( " _
        & "   SELECT PayNo AS JnvNo, PayYear AS JnvYear, b.AccId, 'Pay Bills ' + COALESCE(c.SupName,'') AS AccDesc, " _
        & "          PayTotal AS Amount, PayCurrency AS AmountCurr, PayLowRate AS AmountRate, PayDate AS JnvDate, " _
        & "          a.SelectNo AS AgClNo, b.SubAccMap+LTRIM(STR(a.SelectNo))+':' AS SubAccMap " _
        & "   FROM PayTitle a LEFT OUTER JOIN ChartAcc b ON @AccPayable = b.AccId " _
        & "                   LEFT OUTER JOIN Suppliers c ON a.SelectNo = c.SupNo), " _
        & "                             vPaySettl AS ( SELECT a.PayNo AS JnvNo, a.PayYear AS JnvYear, COALESCE(d.AccId,0) AS AccId, e.TypeName+' '+b.PayTo AS AccDesc, " _
        & "       CONVERT(decimal(18,2),SUM(a.Amount)) AS Amount, a.CurrNo AS AmountCurr, a.Rate AS AmountRate, b.PayDate AS JnvDate, b.SelectNo AS AgClNo, " _
        & "      d.SubAccMap+LTRIM(STR(b.SelectNo))+':' AS SubAccMap FROM PaySettl a INNER JOIN PayTitle b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " _
        & "                LEFT OUTER JOIN tbPartners c ON a.PartNo = c.PartNo " _
        & "                LEFT OUTER JOIN ChartAcc d ON c.AccId = d.AccId " _
        & "                INNER JOIN SettlType e ON a.Type = e.TypeNo WHERE a.Type = 1 GROUP BY a.PayNo, a.PayYear, d.AccId, d.SubAccMap, a.CurrNo, a.Rate, e.TypeName, b.PayDate, b.SelectNo, b.PayTo, b.PayCurrency " _
        & "        UNION ALL SELECT a.PayNo AS JnvNo, a.PayYear AS JnvYear, COALESCE(d.AccId,0) AS AccId, e.TypeName+' '+ b.PayTo AS AccDesc, " _
        & "       CONVERT(decimal(18,2),SUM(a.Amount)) AS Amount, a.CurrNo AS AmountCurr, a.Rate AS AmountRate, b.PayDate AS JnvDate, b.SelectNo AS AgClNo, " _
        & "      d.SubAccMap+LTRIM(STR(b.SelectNo))+':' AS SubAccMap FROM PaySettl a INNER JOIN PayTitle b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " _
        & "                INNER JOIN SettlType e ON a.Type = e.TypeNo " _
        & "                LEFT OUTER JOIN Checks j ON a.CheckId = j.CheckId " _
        & "                LEFT OUTER JOIN BankAcc c ON j.BankNo = c.BankNo AND j.AccNo = c.AccNo " _
        & "                LEFT OUTER JOIN ChartAcc d ON c.AccId = d.AccId WHERE a.Type = 5 GROUP BY a.PayNo, a.PayYear, d.AccId, d.SubAccMap, a.CurrNo, a.Rate, e.TypeName," _
        & " b.PayDate, b.SelectNo, b.PayTo, b.PayCurrency  UNION ALL SELECT a.PayNo AS JnvNo, a.PayYear AS JnvYear, COALESCE(d.AccId,0) AS AccId, e.TypeName+' '+ " _
        & "b.PayTo AS AccDesc,        CONVERT(decimal(18,2),SUM(a.Amount)) AS Amount, a.CurrNo AS AmountCurr, a.Rate AS AmountRate, b.PayDate AS JnvDate, b.SelectNo AS AgClNo, " _
        & "      d.SubAccMap+LTRIM(STR(b.SelectNo))+':' AS SubAccMap FROM PaySettl a INNER JOIN PayTitle b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " _
        & "                INNER JOIN SettlType e ON a.Type = e.TypeNo " _
        & "                LEFT OUTER JOIN ChartAcc d ON e.AccIdPay = d.AccId WHERE a.Type NOT IN (1,2,3,5) GROUP BY a.PayNo, a.PayYear, a.Type, d.AccId, d.SubAccMap, " _
        & "a.CurrNo, a.Rate, e.TypeName, b.PayDate, b.SelectNo, b.PayTo, b.PayCurrency), " _
        & "                           VExpens AS( " _
        & "   SELECT a.ExpNo AS JnvNo, a.ExpYear AS JnvYear, a.AccId, a.AccDesc, a.Amount, CurrNo AS AmountCurr, LowRate AS AmountRate, b.ExpDate AS JnvDate, b.SelectNo AS AgClNo, c.SubAccMap " _
        & "   FROM ExpDetails a INNER JOIN ExpTitle b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " _
        & "                     LEFT OUTER JOIN ChartAcc c ON a.AccId = c.AccId  " _
        & "    WHERE a.InvTypeNo = 1), " _
        & "                      vExpSettl AS ( SELECT a.ExpNo AS JnvNo, a.ExpYear AS JnvYear, COALESCE(d.AccId,0) AS AccId, e.TypeName+' '+b.SelectName AS AccDesc, " _
        & "       CONVERT(decimal(18,2),SUM(a.Amount)) AS Amount, a.CurrNo AS AmountCurr, a.Rate AS AmountRate, b.ExpDate AS JnvDate, b.SelectNo AS AgClNo, " _
        & "      d.SubAccMap+LTRIM(STR(b.SelectNo))+':' AS SubAccMap FROM ExpSettl a INNER JOIN ExpTitle b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " _
        & "                LEFT OUTER JOIN tbPartners c ON a.PartNo = c.PartNo " _
        & "                LEFT OUTER JOIN ChartAcc d ON c.AccId = d.AccId " _
        & "                INNER JOIN SettlType e ON a.Type = e.TypeNo " _
        & "        WHERE a.Type = 1 GROUP BY a.ExpNo, a.ExpYear, d.AccId, d.SubAccMap, a.CurrNo, a.Rate, e.TypeName, b.ExpDate, b.SelectNo, b.SelectName, b.ExpCurrency " _
        & "        UNION ALL SELECT a.ExpNo AS JnvNo, a.ExpYear AS JnvYear, COALESCE(d.AccId,0) AS AccId, e.TypeName+' '+ b.SelectName AS AccDesc, " _
        & "       CONVERT(decimal(18,2),SUM(a.Amount)) AS Amount, a.CurrNo AS AmountCurr, a.Rate AS AmountRate, b.ExpDate AS JnvDate, b.SelectNo AS AgClNo, " _
        & "      d.SubAccMap+LTRIM(STR(b.SelectNo))+':' AS SubAccMap FROM ExpSettl a INNER JOIN ExpTitle b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " _
        & "                INNER JOIN SettlType e ON a.Type = e.TypeNo " _
        & "                LEFT OUTER JOIN Checks j ON a.CheckId = j.CheckId " _
        & "                LEFT OUTER JOIN BankAcc c ON j.BankNo = c.BankNo AND j.AccNo = c.AccNo " _
        & "                LEFT OUTER JOIN ChartAcc d ON c.AccId = d.AccId WHERE a.Type = 5 GROUP BY a.ExpNo, a.ExpYear, d.AccId, d.SubAccMap, a.CurrNo, a.Rate, e.TypeName," _
        & " b.ExpDate, b.SelectNo, b.SelectName, b.ExpCurrency  UNION ALL SELECT a.ExpNo AS JnvNo, a.ExpYear AS JnvYear, COALESCE(d.AccId,0) AS AccId, e.TypeName+' '+ " _
        & "b.SelectName AS AccDesc,        CONVERT(decimal(18,2),SUM(a.Amount)) AS Amount, a.CurrNo AS AmountCurr, a.Rate AS AmountRate, b.ExpDate AS JnvDate, b.SelectNo AS AgClNo, " _
        & "      d.SubAccMap+LTRIM(STR(b.SelectNo))+':' AS SubAccMap FROM ExpSettl a INNER JOIN ExpTitle b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " _
        & "                INNER JOIN SettlType e ON a.Type = e.TypeNo " _
        & "                LEFT OUTER JOIN ChartAcc d ON e.AccIdPay = d.AccId WHERE a.Type NOT IN (1,2,3,5) GROUP BY a.ExpNo, a.ExpYear, a.Type, d.AccId, d.SubAccMap, " _
        & "a.CurrNo, a.Rate, e.TypeName, b.ExpDate, b.SelectNo, b.SelectName, b.ExpCurrency), " _
        & "                           vBankInOut AS ( SELECT a.TrsNo AS JnvNo, a.TrsYear AS JnvYear, b.AccId, a.ToOrder AS AccDesc, (CASE WHEN InOut = 'In' THEN a.TrsAmount " _
        & "WHEN InOut = 'Out' THEN (a.TrsAmount-(a.TrsAmount*2)) END) AS Amount,        b.AccCurrency AS AmountCurr, c.CurrRate AS AmountRate, a.CheckDateSent AS JnvDate, a.BankNo AS AgClNo,        e.SubAccMap+LTRIM(STR(a.BankNo))+':' AS SubAccMap FROM Checks a INNER JOIN BankAcc b ON a.BankNo = b.BankNo AND a.AccNo = b.AccNo " _
        & "              LEFT OUTER JOIN Currencys c ON b.AccCurrency = c.CurrNo " _
        & "              LEFT OUTER JOIN ChartAcc e ON b.AccId = e.AccId WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL      UNION ALL SELECT a.TrsNo AS JnvNo, a.TrsYear AS JnvYear, f.AccId, a.ToOrder+ ' ' +f.PartName AS AccDesc, (CASE WHEN InOut = 'In' THEN (a.TrsAmount-(a.TrsAmount*2)) WHEN InOut = 'Out' THEN a.TrsAmount END)  AS Amount, b.AccCurrency AS AmountCurr, c.CurrRate AS AmountRate, " _
        & "       a.CheckDateSent AS JnvDate, a.PartNo AS AgClNo, " _
        & "       e.SubAccMap+LTRIM(STR(a.PartNo))+':' AS SubAccMap FROM Checks a INNER JOIN BankAcc b ON a.BankNo = b.BankNo AND a.AccNo = b.AccNo " _
        & "              LEFT OUTER JOIN Currencys c ON b.AccCurrency = c.CurrNo " _
        & "              LEFT OUTER JOIN tbPartners f ON a.PartNo = f.PartNo " _
        & "              LEFT OUTER JOIN ChartAcc e ON f.AccId = e.AccId WHERE a.TrsNo IS NOT NULL AND a.TrsYear IS NOT NULL), " _
        & " VJnvDetails AS ( " _
        & "  SELECT 6 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "    	   ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vComDNoTx WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "   SELECT 6 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "  	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vComVat WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "    SELECT 6 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "  	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vComExp WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "    SELECT 6 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "     	   ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vComTitSumAll WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "    SELECT 7 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "    	   ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vRetDNoTx WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "   SELECT 7 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "    	   ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vRetVat WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "    SELECT 7 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "     	   ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vRetTitSumAll WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "    SELECT 2 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vBillDNoTx WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "   SELECT 2 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vBillDVat WHERE Amount <> 0 " _
        & "	  UNION ALL " _
        & "   SELECT 2 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vBillSettl WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "   SELECT 2 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vBillDCost WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "   SELECT 2 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vBillDStock WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "    SELECT 5 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "          ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vReceipt WHERE Amount <> 0 " _
        & "	  UNION ALL " _
        & "   SELECT 5 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vRecSettl WHERE Amount <> 0 " _
        & "	  UNION ALL " _
        & "    SELECT 8 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "          ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vPayment WHERE Amount <> 0 " _
        & "	  UNION ALL " _
        & "   SELECT 8 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vPaySettl WHERE Amount <> 0 " _
        & "	  UNION ALL " _
        & "    SELECT 9 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "  	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vExpens WHERE Amount <> 0 " _
        & "	  UNION ALL " _
        & "   SELECT 9 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 2 ELSE 1 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vExpSettl WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "    SELECT 10 AS JnvTypeNo, JnvNo, JnvYear, AccId, (CASE WHEN Amount > 0 THEN 1 ELSE 2 END) AS TypeNo, AccDesc, ABS(Amount) AS Amount, AmountCurr, AmountRate, " _
        & "	       ABS((Amount * AmountRate)) AS Amount2, 0 AS Id, JnvDate, AgClNo, SubAccMap " _
        & "   FROM vBankInOut WHERE Amount <> 0   " _
        & "   UNION ALL " _
        & "    SELECT JnvType, a.JnvNo, a.JnvYear, a.AccId, a.TypeNo, a.AccDesc, a.Amount, a.AmountCurr, a.AmountRate, (a.Amount*a.AmountRate) AS Amount2, a.Id, b.JnvDate, 0 AS AgClNo, e.SubAccMap " _
        & "   FROM JnvDetails a INNER JOIN JnvTitle b ON a.JnvNo = b.JnvNo AND a.JnvYear = b.JnvYear " _
        & "                     INNER JOIN ChartAcc e ON a.AccId = e.AccId) "

        ' The last UNION ALL branch in VJnvDetails reads the stored JnvDetails rows unchanged. It
        ' keeps their own JnvType, TypeNo and Id, and takes the date from JnvTitle. Because this
        ' branch INNER JOINs ChartAcc, stored lines whose AccId has no account are left out. Its
        ' Amount2 has no ABS, unlike the derived branches, whose Id and AgClNo are set to 0.
        Return sql
    End Function


End Class

' Loads receipt headers, their detail lines, the payer's receipt dates and the settlement lines
' into a Windows Forms receipt screen, using the shared connection objConn. On load the form fills
' the titles, binds the header text boxes to DVTitle, moves objCurrencyManager to the last record,
' and then calls ShowPosition, FillgrdDate and FillgrdRecDetails in that order. FindReceipt reuses
' the same ShowPosition and FillgrdRecDetails steps for a chosen receipt. Access to features comes
' from the pCurrentConfig and pCurrentSecurity strings, which are read one character at a time by
' fixed position, and from the lock date pLockDate.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Receipts
    Inherits System.Windows.Forms.Form

    Private Sub FillgrdUnpaidNew()

        ' RunStop stays False while the grid is rebuilt. It becomes True again only after the data
        ' source, the editable Paid column and the item count are set. Because an SqlException is
        ' caught, a failed query still reaches the reset.
        RunStop = False

        ' When this stays empty, the VSale step filters bills by organisation only.
        Dim SelectStatment As String = ""

        ' Fill adds rows to the existing table, so the table is cleared first to keep the previous
        ' client's lines from staying in the grid.
        DTDetails.Clear()

        ' A fresh command gives an empty parameter collection on each call, so adding the same
        ' parameter names again does not build up duplicates.
        DADetails.SelectCommand = New SqlCommand
        With DADetails.SelectCommand
            ' CommandTimeout is in seconds, which gives this long query about half an hour.
            .CommandTimeout = 2000
            .Connection = objConn
            With .Parameters
                .AddWithValue("@CurrNo", cboCurrency.SelectedValue)
                .AddWithValue("@ClientNo", txtClientNo.Text)
                .AddWithValue("@OrgNo", txtOrgNo.Text)
                .AddWithValue("@InvNo", txtInvNo.Text)
                .AddWithValue("@InvYear", txtInvYear.Text)

                ' A client number of "0" sends SelectType 2 and drops the ClientNo filter from
                ' VSale, so bills for every client of the organisation are listed. Any other value
                ' sends SelectType 1 and keeps the filter. VUnpaidBal matches SelectType against
                ' the PBalance rows.
                If txtClientNo.Text = "0" Then
                    .AddWithValue("@SelectType", 2)
                Else
                    .AddWithValue("@SelectType", 1)

                    SelectStatment = " AND ClientNo = @ClientNo "
                End If
            End With
            ' VUnpaidBal holds the opening-balance amounts from PBalance, less their payments.
            ' VUnpaidSale holds the bill totals, less any non-excluded settlements divided by
            ' BillLowRate and less the receipt payments. vDPayment takes receipts that have no
            ' detail lines as negative amounts (RecTotal-(RecTotal*2): 150 gives -150).
            ' vDPaymentAll reduces those by the use made of them in other receipts. Each of these
            ' steps drops rows whose remainder is 0. VRec holds the lines of the receipt being
            ' shown.
            .CommandText = "WITH " & _
                            "VBalance AS (SELECT CAST(CONVERT(char(8), Date, 112) AS DateTime) AS Date, COALESCE(SUM(Amount), 0.00) AS Amount, SelectType, SelectNo, CurrNo " & _
                             " FROM PBalance " & _
                             " GROUP BY CAST(CONVERT(char(8), Date, 112) AS DateTime), SelectNo, SelectType, CurrNo), " & _
                              "VPaidBal AS (SELECT COALESCE(SUM(a.BillPaid), 0.00) AS BillPaid, BillNo, BillYear, BillCurrency " & _
                               "                FROM RecDetails a INNER JOIN RecTitle b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear " & _
                               "                WHERE COALESCE(a.BillType,1) IN (1,3) " & _
                               "                GROUP BY a.BillNo, a.BillYear, a.BillCurrency, a.BillType)," & _
                               "VUnpaidBal AS  ( " & _
                               "                                                    	 SELECT 'Previous Balance' AS Reference, Date, (COALESCE(Amount,0)-COALESCE(BillPaid,0)) AS Amount, 0.00 AS Paid, 	" & _
                               "			SelectNo AS BillNo, SelectType AS BillYear, a.CurrNo, 1 AS BillType 	" & _
                               "	 	 FROM   VBalance a LEFT OUTER JOIN VPaidBal b ON SelectNo = BillNo AND SelectType = BillYear AND a.CurrNo = b.BillCurrency 	" & _
                               "     WHERE  SelectNo = @ClientNo AND SelectType = @SelectType AND (COALESCE(Amount,0)-COALESCE(BillPaid,0)) <> 0 )," & _
                               " VPaidSale AS (SELECT COALESCE(SUM(a.BillPaid), 0.00) AS BillPaid, BillNo, BillYear, BillCurrency AS CurrNo, COALESCE(a.BillType,1) AS BillType " & _
                               "              FROM RecDetails a INNER JOIN RecTitle b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear " & _
                               "               WHERE OrgNo = @OrgNo AND ClientNo = @ClientNo AND COALESCE(a.BillType,1) IN (1,3) " & _
                               "              GROUP BY a.BillNo, a.BillYear, a.BillCurrency, COALESCE(a.BillType,1)), " & _
                               "    VSettl AS (SELECT BillNo, BillYear, SUM(Amount*Rate) AS Amount, IsReturn " & _
                               "              FROM  BillSettl " & _
                               "               WHERE Type NOT IN (2,3,9) " & _
                               "              GROUP BY BillNo, BillYear, IsReturn), " & _
                               "    VSale  AS (SELECT a.BillNo, a.BillYear, BillDate AS Date, (a.billTotalTtc-(COALESCE(Amount,0)/BillLowRate)) AS Amount, " & _
                               "                     a.BillCurrency AS CurrNo, a.BillLowRate, " & _
                               "                     (CASE WHEN a.IsReturn = 0 THEN 1 ELSE 3 END) AS BillType " & _
                               "              FROM BillTitle a LEFT OUTER JOIN VSettl b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.IsReturn = b.IsReturn " & _
                               "              WHERE OrgNo = @OrgNo " & SelectStatment & "), " & _
                               " VUnpaidSale  AS (SELECT LTRIM(Str(a.BillNo))+'/'+LTRIM(Str(a.BillYear)) AS Reference, a.Date, (COALESCE(Amount,0)-COALESCE(BillPaid,0)) AS Amount, 0.00 AS Paid, " & _
                               "                        a.BillNo, a.BillYear, a.CurrNo, a.BillType " & _
                               "                 FROM   VSale a LEFT OUTER JOIN VPaidSale b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.CurrNo = b.CurrNo AND a.BillType = b.BillType " & _
                               "                 WHERE (COALESCE(Amount,0)-COALESCE(BillPaid,0)) <> 0), " & _
                               " VRec AS (SELECT (CASE WHEN a.BillYear IN (1,2,3) THEN 'Previous Balance' ELSE LTRIM(Str(a.BillNo))+'/'+LTRIM(Str(a.BillYear)) END) AS Reference, " & _
                               "		         a.BillDate AS Date, COALESCE(SUM(a.BillTotal),0.00) AS Amount, COALESCE(SUM(a.BillPaid),0.00) AS Paid, " & _
                               "				 COALESCE(SUM(a.BillTotal),0.00)-COALESCE(SUM(a.BillPaid),0.00) AS Rest, a.BillNo, a.BillYear, BillCurrency AS CurrNo, a.BillType " & _
                               "          FROM   RecDetails a INNER JOIN RecTitle b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear	      " & _
                               "      WHERE a.RecNo = @InvNo AND a.RecYear = @InvYear AND ClientNo = @ClientNo AND OrgNo = @OrgNo	" & _
                               "      GROUP BY b.CLientNo, b.OrgNo, a.BillDate, a.BillNo, a.BillYear, BillCurrency, a.BillType), " & _
                               " vDPayment AS (SELECT 'DP '+LTRIM(STR(a.RecNo))+'/'+LTRIM(STR(a.RecYear)) AS Reference, a.RecDate AS Date, (a.RecTotal-(a.RecTotal*2)) AS Amount, " & _
                               "                      a.RecNo AS BillNo, a.RecYear AS BillYear, 2 AS BillType, a.RecCurrency AS CurrNo " & _
                               "               FROM RecTitle a LEFT OUTER JOIN RecDetails b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear " & _
                               "               WHERE b.RecNo IS NULL AND b.RecYear IS NULL AND a.ClientNo = @ClientNo AND a.RecCurrency = @CurrNo), " & _
                               " vDPaymentPaid AS (SELECT a.BillNo, a.BillYear, a.BillType, SUM(a.BillPaid) AS BillPaid, a.BillCurrency " & _
                               "                   FROM RecDetails a INNER JOIN RecTitle b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear " & _
                               "                   WHERE (a.RecNo <> @InvNo OR a.RecYear <> @InvYear) AND b.ClientNo = @ClientNo AND OrgNo = @OrgNo " & _
                               "                   AND COALESCE(a.BillType,1) = 2 AND a.BillCurrency = @CurrNo " & _
                               "                   GROUP BY a.BillNo, a.BillYear, a.BillType, a.BillCurrency), " & _
                               " vDPaymentAll AS (SELECT a.Reference, a.Date, (a.Amount-COALESCE(b.BillPaid,0.00)) AS Amount, 0.00 AS Paid, a.BillNo, a.BillYear, CurrNo, a.BillType " & _
                               "                  FROM vDPayment a LEFT OUTER JOIN vDPaymentPaid b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                               "                  WHERE (a.Amount-COALESCE(b.BillPaid,0.00)) <> 0), " & _
                               " VUnionAll AS (SELECT * FROM VUnpaidBal " & _
                               "		       UNION ALL " & _
                               "		       SELECT * FROM VUnpaidSale " & _
                               "		       UNION ALL " & _
                               "		       SELECT * FROM vDPaymentAll), " & _
                               "VAll AS (" & _
                               " SELECT COALESCE(a.Reference, b.Reference) AS Reference, COALESCE(a.Date,b.Date) AS Date, " & _
                               "        (COALESCE(b.Paid,0)+COALESCE(a.Amount,0)) AS Amount, (COALESCE(a.Paid,0)+COALESCE(b.Paid,0)) AS Paid, " & _
                               "        COALESCE(a.BillNo,b.BillNo) AS BillNo, COALESCE(a.BillYear,b.BillYear) AS BillYear, COALESCE(a.CurrNo,b.CurrNo) AS CurrNo, " & _
                               "        COALESCE(a.BillType,b.BillType) AS BillType " & _
                               " FROM VUnionAll a FULL OUTER JOIN VRec b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear AND a.CurrNo = b.CurrNo) " & _
                                " SELECT a.Reference, a.Date, a.Amount, a.Paid, (a.Amount-a.Paid) AS Rest, c.CurrSymb AS Currency, c.CurrRate AS LowRate, a.BillNo, a.BillYear, a.CurrNo, a.BillType " & _
                                "FROM VAll a INNER JOIN Currencys c ON a.CurrNo = c.CurrNo WHERE BillYear <> 0 " & _
                                " AND a.CurrNo = @CurrNo ORDER BY BillYear, BillNo "
            ' VAll full-joins the open items to VRec and adds this receipt's Paid back into
            ' Amount. Example: a bill of 100 of which this receipt paid 60 is open for 40, so the
            ' row shows Amount 40+60=100, Paid 60 and Rest 40. If the bill is fully paid, only
            ' VRec has the row, giving Amount 60, Paid 60 and Rest 0.
            Try
                DADetails.Fill(DTDetails)
            Catch ex As SqlException
                ' After an error the method carries on and binds the cleared, empty table.
                MessageBox.Show(ex.Message + " (Details)")
            End Try
        End With

        grdRecDetails.DataSource = DTDetails

        ' Paid is the only column opened for editing here. ResizeColumns sets Paid back to
        ' read-only, so the order of those two calls decides whether Paid can be edited.
        grdRecDetails.Columns("Paid").ReadOnly = False

        txtTotItems.Text = DTDetails.Rows.Count

        RunStop = True
    End Sub

    Private Sub FillUnpaidInvCurrency()
    End Sub

    Private Sub RbtnOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub FillgrdDate()
        ' Lists every receipt of this client and organisation as "No/Year" with its date. The Desc
        ' applies only to RecNo, so years run oldest first and numbers within each year run newest
        ' first.
        Dim DA As New SqlDataAdapter
        Dim DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "Select LTRIM(Str(RecNo)) + '/' + LTRIM(Str(RecYear)) As Reference, RecDate AS 'Paid Date' FROM RecTitle WHERE ClientNo = @ClientNo AND OrgNo = @OrgNo Order By RecYear, RecNo Desc "
                .Parameters.AddWithValue("@ClientNo", txtClientNo.Text)
                .Parameters.AddWithValue("@OrgNo", txtOrgNo.Text)
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                ' On a query error the grid keeps its previous contents, because the method exits
                ' before rebinding.
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With
        With grdDate
            .DataSource = DT
            ' The column name comes from the 'Paid Date' alias in the query above, so the two must
            ' match.
            With .Columns("Paid Date")
                .Width = 100
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .ReadOnly = True
            End With
        End With

    End Sub

    ''' <summary>
    ''' Totals come from the grid cells rather than from DTDetails, so values the user has typed
    ''' into Paid are included. Example: Amount cells of 100 and 50 with Paid cells of 60 and 0 give
    ''' 150-60, shown as "90.00".
    ''' </summary>
    Private Sub FillRestAmount()
        Dim dbPrev, dbTot As Decimal, i As Integer

        dbPrev = 0.0
        dbTot = 0.0

        With grdRecDetails
            For i = 0 To .RowCount - 1
                dbPrev += .Rows(i).Cells("Amount").Value
                dbTot += .Rows(i).Cells("Paid").Value
            Next
        End With
        txtTotalRest.Text = (dbPrev - dbTot).ToString("n2")
        lblRestLL.Text = cboCurrency.Text
        txtTotItems.Text = grdRecDetails.Rows.Count
    End Sub

    Private Sub FillgrdSettlment()
        Dim DA As New SqlDataAdapter

        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Only checks with a non-zero CheckId and no TrsNo/TrsYear can join. A check must
                ' also belong to the receipt's TWareNo warehouse. The left joins keep settlement
                ' lines that have no currency, type or check. A null Amount reads as 0 and a null
                ' Rate reads as 1.
                .CommandText = "WITH " & _
                                "vChecks AS (SELECT * FROM Checks WHERE CheckId <> 0 AND TrsNo IS NULL AND TrsYear IS NULL) " & _
                               " SELECT d.TypeName, b.Type, COALESCE(b.Amount,0) AS Amount, c.CurrSymb, " & _
                               "       b.CurrNo, COALESCE(b.Rate,1) AS Rate, b.CheckId, b.CardNo, " & _
                               "       e.CheckNo, e.CheckDate, e.ToOrder, e.BankName" & _
                               " FROM   RecTitle a INNER JOIN " & _
                               "       RecSettl b ON a.RecNo = b.RecNo AND    a.RecYear             = b.RecYear  LEFT OUTER JOIN" & _
                               "       Currencys c ON b.CurrNo = c.CurrNo LEFT OUTER JOIN" & _
                               "       SettlType d ON b.Type   = d.TypeNo LEFT OUTER JOIN" & _
                               "       vChecks   e ON a.TWareNo = e.WareNo AND    b.CheckId              = e.CheckId" & _
                               " WHERE  b.RecNo = @RecNo AND b.RecYear = @RecYear "
                With .Parameters
                    .AddWithValue("@RecNo", txtInvNo.Text)
                    .AddWithValue("@RecYear", txtInvYear.Text)
                End With
            End With
            Try
                ' The clear sits inside the Try, so a failed query leaves the grid bound to an
                ' empty table and the method exits before the column setup.
                DTRecSettl.Clear()
                DA.Fill(DTRecSettl)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
        End With

        With grdSettlment
            ' Resetting to Nothing before assigning the same table makes the grid rebind, so the
            ' column settings below apply to the regenerated columns.
            .DataSource = Nothing
            .DataSource = DTRecSettl

            .Columns("TypeName").Width = 80

            .Columns("Type").Visible = False

            With .Columns("Amount")
                .Width = 100
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("CurrSymb").Width = 50

            .Columns("CurrNo").Visible = False

            .Columns("Rate").Visible = False

            .Columns("CheckId").Visible = False

            .Columns("CardNo").Visible = False

            .Columns("CheckNo").Visible = False

            .Columns("CheckDate").Visible = False
            .Columns("CheckDate").DefaultCellStyle.Format = "dd/MM/yyyy"

            .Columns("ToOrder").Visible = False
            .Columns("BankName").Visible = False

            ' The first character of pCurrentConfig is compared with 0 through implicit
            ' conversion. When it is "0", the currency column is hidden and its width goes to
            ' TypeName; ResizeColumns and Receipts_Load apply the same test.
            If pCurrentConfig.Substring(0, 1) = 0 Then
                .Columns("CurrSymb").Visible = False
                .Columns("TypeName").Width += 50
            End If

        End With

    End Sub

    ''' <summary>
    ''' The old bindings are cleared before new ones are added, because a second binding to the same
    ''' Text property would throw. The currency combos are filled between those two steps. Bindings
    ''' carry values in both directions, so the text reset before the clear can reach the row under
    ''' the current position. txtRecDate is rebound but not blanked, and txtAmountCloseto stays
    ''' unbound at "0.00".
    ''' </summary>
    Private Sub BindFields()

        txtInvNo.Text = ""
        txtInvYear.Text = ""
        txtRate.Text = ""
        txtClientName.Text = ""
        txtClientNo.Text = ""
        txtOrgNo.Text = ""
        txtTotal.Text = ""
        txtTotalNet.Text = ""
        txtTotalRest.Text = ""
        txtAmountCloseto.Text = "0.00"
        txtReference.Text = ""
        txtSalesmanNo.Text = ""
        txtSalesmanName.Text = ""
        txtClientName2.Text = ""
        txtNote.Text = ""

        txtInvNo.DataBindings.Clear()
        txtInvYear.DataBindings.Clear()
        txtRecDate.DataBindings.Clear()
        txtRate.DataBindings.Clear()
        txtClientName.DataBindings.Clear()
        txtClientNo.DataBindings.Clear()
        txtOrgNo.DataBindings.Clear()
        txtTotal.DataBindings.Clear()
        txtTotalNet.DataBindings.Clear()
        txtReference.DataBindings.Clear()
        nupGlobalDisc.DataBindings.Clear()
        txtSalesmanNo.DataBindings.Clear()
        txtSalesmanName.DataBindings.Clear()
        txtClientName2.DataBindings.Clear()
        txtNote.DataBindings.Clear()

        FillCboCurrency(cboCurrency, False)
        FillCboCurrency(cboRetCurr, False)
        FillCboCurrency(cboSettCurr, False)

        txtInvNo.DataBindings.Add("TEXT", DVTitle, "RecNo")
        txtInvYear.DataBindings.Add("TEXT", DVTitle, "RecYear")
        txtRecDate.DataBindings.Add("TEXT", DVTitle, "RecDate")
        txtRate.DataBindings.Add("TEXT", DVTitle, "RecLowRate")
        txtClientName.DataBindings.Add("TEXT", DVTitle, "ClientName")
        txtClientNo.DataBindings.Add("TEXT", DVTitle, "ClientNo")
        txtOrgNo.DataBindings.Add("TEXT", DVTitle, "OrgNo")
        ' Formatting is turned on for these two bindings only, so the totals show with two
        ' decimals while the other fields show raw values.
        txtTotal.DataBindings.Add("TEXT", DVTitle, "RecTotal", True).FormatString = "n2"
        txtTotalNet.DataBindings.Add("TEXT", DVTitle, "RecTotalNet", True).FormatString = "n2"
        txtReference.DataBindings.Add("TEXT", DVTitle, "RecReference")
        nupGlobalDisc.DataBindings.Add("TEXT", DVTitle, "RecGlobalDisc")
        txtSalesmanNo.DataBindings.Add("TEXT", DVTitle, "ManNo")
        txtSalesmanName.DataBindings.Add("TEXT", DVTitle, "ManName")
        txtClientName2.DataBindings.Add("TEXT", DVTitle, "ClientName2")

        txtNote.DataBindings.Add("TEXT", DVTitle, "Remarks")

    End Sub

    Private Sub ShowPosition()
        ' With no records the row lookups are skipped, since there is no row at the manager's
        ' position to read.
        If objCurrencyManager.Count <> 0 Then
            cboCurrency.SelectedValue = DTTitle.Rows(objCurrencyManager.Position)("RecCurrency")
            lblEmpName.Text = "User: " + GetEmpName(DTTitle.Rows(objCurrencyManager.Position)("EmpNo"))
        End If

        ' Position is zero-based: position 4 of 10 records shows "5 of 10". An empty list shows
        ' Position -1, which displays as "0 of 0".
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) + " of " + CStr(objCurrencyManager.Count)

        lblLL0.Text = cboCurrency.Text
        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text

        ' The character at index 83 of the config string decides whether the salesman controls
        ' appear.
        If pCurrentConfig.Substring(83, 1) = 1 Then
            btnSalesMan.Visible = True
            txtSalesmanName.Visible = True
            txtSalesmanNo.Visible = True
        Else
            btnSalesMan.Visible = False
            txtSalesmanName.Visible = False
            txtSalesmanNo.Visible = False
        End If

        ' Receipts dated on or before pLockDate lose New, Modify and Delete. After the lock date
        ' the else branch only re-enables buttons whose security flag is 1 and never disables the
        ' others.
        If txtRecDate.Value.Date <= pLockDate Then
            btnNew.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            If pCurrentSecurity.Substring(35, 1) = 1 Then
                btnNew.Enabled = True
            End If
            If pCurrentSecurity.Substring(25, 1) = 1 Then
                btnModify.Enabled = True
            End If
            If pCurrentSecurity.Substring(26, 1) = 1 Then
                btnDelete.Enabled = True
            End If
        End If
    End Sub

    Public Sub FindReceipt(ByVal pRecNo As Integer, ByVal pRecYear As Integer)
        ' Navigation only happens while both buttons show these captions. A receipt number or year
        ' of 0 is ignored.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pRecNo = 0 Or pRecYear = 0 Then Exit Sub
            ' The sort key order (year, then number) must match the order of values in the array
            ' passed to Find.
            DVTitle.Sort = "REcYear, REcNo"
            objCurrencyManager.Position = DVTitle.Find(New Object() {pRecYear, pRecNo})
            Call ShowPosition()
            Call FillgrdRecDetails()

        End If
    End Sub

    ''' <summary>
    ''' Sets the layout of the detail grid. Every visible column, including Paid, is made read-only,
    ''' and the key and rate columns are hidden while still holding their values for code that reads
    ''' them.
    ''' </summary>
    Private Sub ResizeColumns()
        With grdRecDetails

            With .Columns("Reference")
                .ReadOnly = True
                .Width = 135
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Date")
                .ReadOnly = True
                .Width = 100
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Amount")
                .ReadOnly = True
                .Width = 140
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Paid")
                .ReadOnly = True
                .Width = 140
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Rest")
                .ReadOnly = True
                .Width = 140
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Currency")
                .ReadOnly = True
                .Width = 50
            End With

            If pCurrentConfig.Substring(0, 1) = 0 Then
                .Columns("Currency").Visible = False
            End If

            .Columns("BillNo").Visible = False
            .Columns("BillYear").Visible = False
            .Columns("LowRate").Visible = False
            .Columns("CurrNo").Visible = False
            .Columns("BillType").Visible = False

        End With
    End Sub

    Private Sub Receipts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The status-strip item MRec is added to the main menu on every load, then shown in blue.
        Me.Location = New Point(0, 0)

        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MRec})
        MainMenu.MRec.ForeColor = Color.Blue

        ' For location types 1 and 2 the edit buttons are hidden outright, whatever the security
        ' flags allow.
        If pLocType = 1 Or pLocType = 2 Then
            btnNew.Visible = False
            btnModify.Visible = False
            btnDelete.Visible = False
        End If

        ' Security characters 35, 25 and 26 control New, Modify and Delete. A "0" disables the
        ' button here; ShowPosition can turn it back on only when the flag is 1.
        If pCurrentSecurity.Substring(35, 1) = 0 Then
            btnNew.Enabled = False
        End If

        If pCurrentSecurity.Substring(25, 1) = 0 Then
            btnModify.Enabled = False
        End If

        If pCurrentSecurity.Substring(26, 1) = 0 Then
            btnDelete.Enabled = False
        End If

        ' The order matters here. Titles must exist before BindFields binds to DVTitle, and the
        ' bindings and position must be set before ShowPosition reads the current row and the
        ' detail grid is filled. Setting Position to Count-1 opens the form on the last receipt.
        Call FillReceiptTitles()

        Call BindFields()

        objCurrencyManager.Position = objCurrencyManager.Count - 1

        Call ShowPosition()
        Call FillgrdDate()
        Call FillgrdRecDetails()

        ' The first row of pDTConfig supplies the currency symbol for the settlement and return
        ' labels, and its currency number is passed to SelectLastRate to set CurrentRate.
        lblSettLL.Text = pDTConfig.Rows(0).Item("CurrSymb")
        lblRetLL.Text = pDTConfig.Rows(0).Item("CurrSymb")
        CurrentRate = SelectLastRate(pDTConfig.Rows(0).Item("CurrNo"))

        If pCurrentConfig.Substring(0, 1) = 0 Then
            lblCurrency.Visible = False
            lblRate.Visible = False
            cboCurrency.Visible = False
            txtRate.Visible = False
            lblLL0.Visible = False
            lblLL1.Visible = False
            lblLL2.Visible = False
            lblRestLL.Visible = False
        End If

        txtAmountCloseto.Text = "0.00"

        ' Empty totals are shown as "0.00", for example when no receipt is bound.
        If txtTotal.TextLength = 0 Then
            txtTotal.Text = "0.00"
        End If

        If txtTotalNet.TextLength = 0 Then
            txtTotalNet.Text = "0.00"
        End If

        If txtTotalRest.TextLength = 0 Then
            txtTotalRest.Text = "0.00"
        End If

        ' Administrators also get renumbering, an editable date, reference and note, and the Save
        ' button.
        If pUserAdmin Then
            btnRenumbering.Visible = True
            txtRecDate.Enabled = True
            txtReference.ReadOnly = False
            txtNote.ReadOnly = False
            btnSave.Visible = True
        End If

    End Sub


End Class

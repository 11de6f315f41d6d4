Imports System.Data.SqlClient

Partial Public Class Receipts
    Inherits System.Windows.Forms.Form

#Region " Titles, Details & Totals "

    ''' <summary>
    ''' Loads RecTitle into DVTitle, which BindFields binds to the controls. ClientName is the
    ''' client's (or, for a receipt of an organisation, the organisation's) name; ClientName2 the
    ''' name typed on the receipt.
    ''' </summary>
    Private Sub FillReceiptTitles()
        ' Fill adds rows to whatever the table already holds, so clearing it first keeps a reload
        ' from listing each receipt twice.
        DTTitle.Clear()
        ' Each load builds a new command. The left outer joins keep a receipt even when its
        ' client, organisation or salesman row is missing. COALESCE turns those nulls into 0 or an
        ' empty string for the bound controls. RecTotalNet is RecTotal less the global discount
        ' percent: a total of 200 with 10 gives 180. A receipt whose ClientNo is null or 0 shows
        ' the organisation's name. Sorting by year and then number puts the newest receipt of the
        ' newest year last, and btnClose_Click relies on that.
        DATitle.SelectCommand = New SqlCommand
        With DATitle.SelectCommand
            .Connection = objConn
            .CommandText = "SELECT a.RecNo, a.RecYear, a.RecDate, a.RecCurrency, a.RecLowRate, COALESCE(a.ClientNo,0) AS ClientNo, COALESCE(a.OrgNo,0) AS OrgNo, " & _
                           "       (CASE WHEN COALESCE(a.ClientNo,0) = 0 THEN COALESCE(c.OrgName,'') ELSE COALESCE(b.ClientName,'')+' '+COALESCE(b.ClientLName,'') END) AS ClientName, " & _
                           "       a.RecTotal, (a.RecTotal*(100-COALESCE(a.RecGlobalDisc,0))/100) AS RecTotalNet, COALESCE(a.RecGlobalDisc,0) AS RecGlobalDisc, " & _
                           "       COALESCE(a.RecReference,'') AS RecReference, COALESCE(a.ManNo,0) AS ManNo, COALESCE(d.ManName,'') AS ManName, " & _
                           "       COALESCE(a.ClientName,'') AS ClientName2, COALESCE(a.Remarks,'') AS Remarks, COALESCE(a.EmpNo,0) AS EmpNo " & _
                           "FROM RecTitle a LEFT OUTER JOIN Clients b ON a.ClientNo = b.ClientNo " & _
                           "                LEFT OUTER JOIN Organizations c ON a.OrgNo = c.OrgNo " & _
                           "                LEFT OUTER JOIN Salesmen d ON a.ManNo = d.ManNo " & _
                           "ORDER BY a.RecYear, a.RecNo "
        End With
        ' On a SqlException only a message is shown. The table stays empty, and the view and
        ' currency manager are still built over it.
        Try
            DATitle.Fill(DTTitle)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' A new DataView means BindingContext hands back a new CurrencyManager, whose position
        ' starts again at the first row. Any caller that wants to keep its place has to save the
        ' old position before this runs and restore it afterwards.
        DVTitle = New DataView(DTTitle)
        objCurrencyManager = CType(Me.BindingContext(DVTitle), CurrencyManager)

        ' The three buttons are only disabled here when there are no rows. Nothing in this method
        ' enables them again when rows do exist.
        If DTTitle.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnPrint.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The invoices the shown receipt paid, and its settlement.
    ''' </summary>
    Private Sub FillgrdRecDetails()
        ' The shown receipt's number and year are passed as text. The settlement grid is refreshed
        ' straight after, so both grids describe the same receipt.
        FillgrdRecDetails(txtInvNo.Text, txtInvYear.Text)
        FillgrdSettlment()
    End Sub

    ''' <summary>
    ''' RunStop is False while the grid is refilled, so grdRecDetails_CellValueChanged ignores the
    ''' values that binding writes. It is set back to True at the end. The arguments are Objects
    ''' because callers pass either text-box strings or Integers read from grdDate.
    ''' </summary>
    Private Sub FillgrdRecDetails(ByVal objRecNo As Object, ByVal objRecYear As Object)
        RunStop = False
        DTDetails.Clear()
        DADetails.SelectCommand = New SqlCommand
        With DADetails.SelectCommand
            .Connection = objConn
            ' Bill years 1, 2 and 3 are labelled as a previous balance. Bill type 2 gets a "DP "
            ' prefix. Other bills read as number/year, so bill 45 of 2024 becomes "45/2024". A
            ' missing BillType counts as 1. Rest is computed here as BillTotal minus BillPaid. The
            ' left join keeps a line whose currency row is missing, with a null Currency.
            .CommandText = "SELECT (CASE WHEN a.BillYear IN (1,2,3) THEN 'Previous Balance' " & _
                           "             WHEN COALESCE(a.BillType,1) = 2 THEN 'DP '+LTRIM(STR(a.BillNo))+'/'+LTRIM(STR(a.BillYear)) " & _
                           "             ELSE LTRIM(STR(a.BillNo))+'/'+LTRIM(STR(a.BillYear)) END) AS Reference, " & _
                           "       a.BillDate AS Date, a.BillTotal AS Amount, a.BillPaid AS Paid, (a.BillTotal-a.BillPaid) AS Rest, " & _
                           "       c.CurrSymb AS Currency, a.LowRate, a.BillNo, a.BillYear, a.BillCurrency AS CurrNo, COALESCE(a.BillType,1) AS BillType " & _
                           "FROM RecDetails a LEFT OUTER JOIN Currencys c ON a.BillCurrency = c.CurrNo " & _
                           "WHERE a.RecNo = @RecNo AND a.RecYear = @RecYear " & _
                           "ORDER BY a.BillYear, a.BillNo "
            ' An empty text is sent as 0 rather than as an empty string. ToString lets both
            ' strings and Integers be tested the same way.
            .Parameters.AddWithValue("@RecNo", IIf(objRecNo.ToString = "", 0, objRecNo))
            .Parameters.AddWithValue("@RecYear", IIf(objRecYear.ToString = "", 0, objRecYear))
        End With
        Try
            DADetails.Fill(DTDetails)
        Catch ex As SqlException
            MessageBox.Show(ex.Message + " (Details)")
        End Try
        ' The table is bound first, so the columns exist by the time ResizeColumns runs. The item
        ' count is the number of invoice lines loaded.
        grdRecDetails.DataSource = DTDetails
        ResizeColumns()
        txtTotItems.Text = DTDetails.Rows.Count
        RunStop = True
    End Sub

    ''' <summary>
    ''' txtTotal is what the receipt pays on the invoices; txtTotalNet is that less the global
    ''' discount, the money to collect.
    ''' </summary>
    Private Sub CalculateTotals()
        ' In invoice mode the total is the sum of the grid's Paid column. In down-payment mode it
        ' is read back from the typed txtTotal, and text that is not a number becomes 0. For
        ' example, Paid values of 100 and 50 with a 10 percent discount give a total of 150.00 and
        ' a net of 135.00.
        Dim decTotal As Decimal = 0
        If rBtnInvoices.Checked Then
            With grdRecDetails
                For i As Integer = 0 To .RowCount - 1
                    decTotal += CDec(.Rows(i).Cells("Paid").Value)
                Next
            End With
        Else
            Try
                decTotal = CDec(txtTotal.Text)
            Catch ex As Exception
                decTotal = 0
            End Try
        End If
        ' Writing the total back as "n2" also normalises a typed down-payment amount. RestToSettle
        ' and btnCheck_Click later read txtTotalNet with CDec or CDbl.
        txtTotal.Text = decTotal.ToString("n2")
        txtTotalNet.Text = (decTotal * (100 - nupGlobalDisc.Value) / 100).ToString("n2")
        ' The three currency labels always follow the receipt currency chosen in cboCurrency.
        lblLL0.Text = cboCurrency.Text
        lblLL1.Text = cboCurrency.Text
        lblLL2.Text = cboCurrency.Text
    End Sub

    ''' <summary>
    ''' The result is 0 when the client has no organisation or when the query fails. It is also 0
    ''' when no client row matches, because ExecuteScalar then returns Nothing and CInt of Nothing
    ''' is 0. The method opens the shared objConn itself, so the connection must be closed when it
    ''' is called.
    ''' </summary>
    Private Function GetOrgNo(ByVal intClientNo As Integer) As Integer
        Dim intOrgNo As Integer = 0
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "SELECT COALESCE(OrgNo,0) FROM Clients WHERE ClientNo = @ClientNo "
            .Parameters.AddWithValue("@ClientNo", intClientNo)
            objConn.Open()
            Try
                intOrgNo = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
        Return intOrgNo
    End Function

    ''' <summary>
    ''' Points and gift cards are spent as in a sale.
    ''' </summary>
    Private Sub AddPoint()
        ' The work is left to the Sale form's methods, which receive this form's client number,
        ' total and settlement grid.
        Sale.AddPoint(txtClientNo, txtTotal, grdSettlment)
    End Sub

    ''' <summary>
    ''' Only the settlement grid is handed over, so the Sale form's GiftCard method works directly
    ''' on this receipt's settlement lines.
    ''' </summary>
    Private Sub GiftCard()
        Sale.GiftCard(grdSettlment)
    End Sub

    ''' <summary>
    ''' Posts the receipt to the journal (type 5): the settlement lines debit their SettlType
    ''' accounts and the total credits the client's account. With pDeleteJnv True the entry is only
    ''' removed.
    ''' </summary>
    Public Sub SaveInvAsJournal(ByVal strInvNo As Integer, ByVal strInvYear As Integer, _
                                Optional ByVal pDeleteJnv As Boolean = False)
        ' Posting runs only when the character at index 91 of pCurrentConfig compares equal to 1.
        ' Otherwise the call does nothing, and that includes a deletion. Substring throws if the
        ' string is shorter than 92 characters.
        If pCurrentConfig.Substring(91, 1) = 1 Then
            Dim SqlCmd As New SqlCommand
            With SqlCmd
                .Connection = objConn
                ' The journal key is "2", "0", the type 5, the last two digits of the year and the
                ' receipt number. Receipt 37 of 2024 therefore gets 2052437, the same key that
                ' lblTitle and RenumberingExpNoYear build. The credit account is the one whose
                ' AccRef is "2" followed by the client number, so client 15 maps to 215. The title
                ' and lines are deleted first and then inserted again, so a repeated call leaves
                ' one entry. With pDeleteJnv the INSERT text becomes a blank, and each SELECT only
                ' returns rows.
                .CommandText = "DECLARE @JnvRef bigint " & _
                               "DECLARE @JnvType int " & _
                               "DECLARE @CreditAccId int " & _
                               "SET @JnvType = 5 " & _
                               "SELECT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RecYear)),3,2)+LTRIM(STR(RecNo))) FROM RecTitle WHERE RecNo = @RecNo AND RecYear = @RecYear " & _
                               "SELECT @CreditAccId = AccId FROM ChartAcc WHERE AccRef = (SELECT CONVERT(bigint,LTRIM(STR(2))+LTRIM(STR(ClientNo))) AS AccRef FROM RecTitle WHERE RecNo = @RecNo AND RecYear = @RecYear) " & _
                               "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) " & _
                               "BEGIN " & _
                               "DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
                               "END; " & _
                               " " & _
                               IIf(Not pDeleteJnv, "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) ", " ") & _
                               "SELECT RecNo AS JnvNo, RecYear AS JnvYear, MONTH(RecDate) AS JnvMonth, RecDate AS JnvDate, @JnvType AS JnvType, RecRef AS JnvReference, " & _
                               "       NULL AS JnvRemark, RecCurrency AS JnvCurrNo, RecLowRate AS JnvRate, 1 AS Posted, " & _
                               "       CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RecYear)),3,2)+LTRIM(STR(RecNo))) AS JnvRef " & _
                               "FROM RecTitle " & _
                               "WHERE RecNo = @RecNo AND RecYear = @RecYear " & _
                               " " & _
                               "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef) " & _
                               "BEGIN " & _
                               "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef " & _
                               "END; " & _
                               " " & _
                               "WITH vDetails AS ( " & _
                               "   SELECT RecNo AS JnvNo, RecYear AS JnvYear, @CreditAccId AS AccId, (CASE WHEN RecTotal < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "          '' AS AccDesc, (CASE WHEN RecTotal < 0 THEN (RecTotal-(RecTotal*2)) ELSE RecTotal END) AS Amount, " & _
                               "          RecCurrency AS AmountCurr, RecLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(RecYear)),3,2)+LTRIM(STR(RecNo))) AS JnvRef " & _
                               "   FROM RecTitle " & _
                               "   WHERE RecNo = @RecNo AND RecYear = @RecYear " & _
                               " UNION ALL " & _
                               "   SELECT a.RecNo AS JnvNo, a.RecYear AS JnvYear, c.AccId, " & _
                               "          (CASE WHEN CONVERT(decimal(18,2),SUM(a.Amount)) < 0 THEN 2 ELSE 1 END) AS TypeNo, c.TypeName AS AccDesc, " & _
                               "          CONVERT(decimal(18,2), (CASE WHEN SUM(a.Amount) < 0 THEN (SUM(a.Amount)-(SUM(a.Amount)*2)) ELSE SUM(a.Amount) END)) AS Amount, " & _
                               "          a.CurrNo AS AmountCurr, a.Rate AS AmountRate, CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(@JnvType))+SUBSTRING(LTRIM(STR(a.RecYear)),3,2)+LTRIM(STR(a.RecNo))) AS JnvRef " & _
                               "   FROM RecSettl a INNER JOIN SettlType c ON a.Type = c.TypeNo " & _
                               "   WHERE a.Type NOT IN (2,3) AND a.RecNo = @RecNo AND a.RecYear = @RecYear " & _
                               "   GROUP BY a.RecNo, a.RecYear, a.Type, c.AccId, a.CurrNo, a.Rate, c.TypeName) " & _
                               " " & _
                               IIf(Not pDeleteJnv, "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) ", " ") & _
                               "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange " & _
                               "FROM vDetails " & _
                               "WHERE Amount <> 0 AND AccId IS NOT NULL "
                ' The number and year parameters are Integers. btnSave_Click passes text-box
                ' strings, which VB converts, so a non-numeric text throws before any SQL runs.
                .Parameters.AddWithValue("@RecNo", strInvNo)
                .Parameters.AddWithValue("@RecYear", strInvYear)
                ' The shared objConn is opened here and must not already be open. Close always
                ' runs after the Try.
                objConn.Open()
                ' The batch runs in one transaction: without the commit, closing the connection
                ' rolls it back.
                .Transaction = objConn.BeginTransaction()
                Try
                    .ExecuteNonQuery()
                    .Transaction.Commit()
                Catch Excpt As SqlException
                    ' The message names the receipt, because this method can be called for
                    ' receipts other than the one on screen.
                    MsgBox("Error in Receipt " & strInvNo & "/" & strInvYear & ": " & vbCrLf & Excpt.Message)
                End Try
                objConn.Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Receipts are renumbered within the calendar year of their RecDate, ordered by date and then
    ''' by their old year and number. For example, in 2024 receipts 5 and 2 dated 3 January and
    ''' receipt 9 dated 1 February become 1, 2 and 3: old 2 becomes 1 and old 5 becomes 2. A receipt
    ''' whose RecYear differs from the year of its date moves to the date's year. Only journal rows
    ''' whose JnvRef starts with 205 are touched, and their key is rebuilt from the new number.
    ''' XACT_ABORT makes any error undo the whole batch.
    ''' </summary>
    Private Sub RenumberingExpNoYear()
        If MessageBox.Show("Are you sure you want to Renumbering Receipts?", "Renumbering", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim SqlCmd As New SqlCommand
        With SqlCmd
            .Connection = objConn
            ' RecTitle goes last: every statement maps the old numbers through it.
            .CommandText = "SET XACT_ABORT ON; BEGIN TRANSACTION; " & _
                           "UPDATE RecDetails SET RecNo = b.NewNo, RecYear = b.NewYear " & _
                           "FROM RecDetails a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(RecDate) ORDER BY RecDate, RecYear, RecNo) AS NewNo, YEAR(RecDate) AS NewYear, RecNo, RecYear FROM RecTitle) b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear; " & _
                           "UPDATE RecSettl SET RecNo = b.NewNo, RecYear = b.NewYear " & _
                           "FROM RecSettl a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(RecDate) ORDER BY RecDate, RecYear, RecNo) AS NewNo, YEAR(RecDate) AS NewYear, RecNo, RecYear FROM RecTitle) b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear; " & _
                           "UPDATE JnvTitle SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '205'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))), JnvReference = b.RecRef " & _
                           "FROM JnvTitle a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(RecDate) ORDER BY RecDate, RecYear, RecNo) AS NewNo, YEAR(RecDate) AS NewYear, RecNo, RecYear, RecRef FROM RecTitle) b ON a.JnvNo = b.RecNo AND a.JnvYear = b.RecYear " & _
                           "WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '205'; " & _
                           "UPDATE JnvDetails SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '205'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " & _
                           "FROM JnvDetails a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(RecDate) ORDER BY RecDate, RecYear, RecNo) AS NewNo, YEAR(RecDate) AS NewYear, RecNo, RecYear FROM RecTitle) b ON a.JnvNo = b.RecNo AND a.JnvYear = b.RecYear " & _
                           "WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '205'; " & _
                           "UPDATE RecTitle SET RecNo = b.NewNo, RecYear = b.NewYear " & _
                           "FROM RecTitle a INNER JOIN (SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(RecDate) ORDER BY RecDate, RecYear, RecNo) AS NewNo, YEAR(RecDate) AS NewYear, RecNo, RecYear FROM RecTitle) b ON a.RecNo = b.RecNo AND a.RecYear = b.RecYear; " & _
                           "COMMIT TRANSACTION; "
            objConn.Open()
            Try
                .ExecuteNonQuery()
                MsgBox("Renumbering Complete", MsgBoxStyle.Information, "Renumbering")
            Catch ErrExcp As SqlException
                MsgBox(ErrExcp.Message)
            End Try
            objConn.Close()
        End With
        ' The form closes after the attempt whether the renumbering succeeded or only showed an
        ' error.
        Me.Close()
    End Sub

#End Region

#Region " Buttons "

    ''' <summary>
    ''' Cancel is only treated as a discard when a New or Modify edit is in progress. On Yes the
    ''' buttons return to browse mode and the titles are reloaded from the database, which throws
    ''' away unsaved edits. Any other click removes the form's status-strip item and closes the
    ''' form.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" And (btnNew.Text = "&Save" Or btnModify.Text = "&Save") Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim blnWasNew As Boolean = (btnNew.Text = "&Save")
                btnClose.Text = "&Close"
                btnNew.Text = "&New"
                btnNew.Image = My.Resources.NewFile
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnNew.Enabled = True
                btnModify.Enabled = True
                rBtnInvoices.Checked = True
                DisableButtons()
                ' The position is read before FillReceiptTitles replaces the view, because the new
                ' CurrencyManager starts at the first row.
                Dim curpos As Integer = objCurrencyManager.Position
                FillReceiptTitles()
                BindFields()
                If blnWasNew Then
                    ' A cancelled new receipt was never saved, so the view goes to its last row.
                    ' Given the title query's sort, that is the newest saved receipt.
                    objCurrencyManager.Position = objCurrencyManager.Count - 1
                Else
                    objCurrencyManager.Position = curpos
                End If
                ' The position shown, the invoice and settlement grids and grdDate are refreshed
                ' in this order for the row just selected.
                ShowPosition()
                FillgrdRecDetails()
                FillgrdDate()
            End If
        Else
            MainMenu.StatusStrip1.Items.Remove(MainMenu.MRec)
            Me.Close()
        End If
        btnUnpaidINV.Visible = False
    End Sub

    ''' <summary>
    ''' With RunStop False, CellValueChanged ignores the per-row writes, and the totals are
    ''' recomputed once afterwards. Red marks a fully paid line, as in CellValueChanged.
    ''' </summary>
    Private Sub btnPaidAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaidAll.Click
        RunStop = False
        With grdRecDetails
            For i As Integer = 0 To .RowCount - 1
                .Rows(i).Cells("Paid").Value = .Rows(i).Cells("Amount").Value
                .Rows(i).Cells("Rest").Value = 0
                .Rows(i).DefaultCellStyle.ForeColor = Color.Red
            Next
        End With
        RunStop = True
        CalculateTotals()
        FillRestAmount()
    End Sub

    ''' <summary>
    ''' Every line becomes unpaid, with Rest equal to Amount, and is shown in black. The totals are
    ''' recomputed once, after the loop.
    ''' </summary>
    Private Sub btnPaidNothing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaidNothing.Click
        RunStop = False
        With grdRecDetails
            For i As Integer = 0 To .RowCount - 1
                .Rows(i).Cells("Paid").Value = 0
                .Rows(i).Cells("Rest").Value = .Rows(i).Cells("Amount").Value
                .Rows(i).DefaultCellStyle.ForeColor = Color.Black
            Next
        End With
        RunStop = True
        CalculateTotals()
        FillRestAmount()
    End Sub

    ''' <summary>
    ''' Back from the invoices of an earlier receipt (grdDate) to the unpaid ones.
    ''' </summary>
    Private Sub btnUnpaidINV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnpaidINV.Click
        ' This undoes what grdDate_CellMouseClick disabled and enables the Save button of
        ' whichever edit is in progress. FillgrdUnpaidNew then replaces the earlier receipt's
        ' lines with the client's unpaid invoices again.
        btnUnpaidINV.Visible = False
        btnPaidAll.Enabled = True
        btnPaidNothing.Enabled = True
        txtAmountCloseto.Enabled = True
        cboCurrency.Enabled = True
        btnClientsList.Enabled = True
        PanelSett.Enabled = True
        lblUnpaidInvoices.Text = "Unpaid Invoices"
        lblUnpaidInvoices.ForeColor = Color.Black
        If btnNew.Text = "&Save" Then
            btnNew.Enabled = True
        ElseIf btnModify.Text = "&Save" Then
            btnModify.Enabled = True
        End If
        FillgrdUnpaidNew()
        CalculateTotals()
        FillRestAmount()
    End Sub

    ''' <summary>
    ''' The Reference cell must read number/year. Text that does not split into two numbers makes
    ''' CInt throw. In browse mode the click moves to that receipt. While a new receipt is being
    ''' entered it shows that receipt's invoices instead. During Modify it does nothing.
    ''' </summary>
    Private Sub grdDate_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdDate.CellMouseClick
        If grdDate.RowCount = 0 Or e.RowIndex < 0 Then Exit Sub
        Dim strRef() As String = grdDate.Rows(e.RowIndex).Cells("Reference").Value.ToString.Split("/")
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            FindReceipt(CInt(strRef(0)), CInt(strRef(1)))
        ElseIf btnNew.Text = "&Save" Then
            ' While a receipt is entered, the invoices an earlier receipt paid are shown until
            ' btnUnpaidINV brings back the unpaid ones.
            btnUnpaidINV.Visible = True
            btnPaidAll.Enabled = False
            btnPaidNothing.Enabled = False
            txtAmountCloseto.Enabled = False
            cboCurrency.Enabled = False
            btnClientsList.Enabled = False
            PanelSett.Enabled = False
            btnNew.Enabled = False
            lblUnpaidInvoices.Text = "Invoices Already Paid"
            lblUnpaidInvoices.ForeColor = Color.Red
            ' While btnUnpaidINV is visible, the click, edit and Enter handlers of grdRecDetails
            ' leave these lines' Paid values alone.
            FillgrdRecDetails(CInt(strRef(0)), CInt(strRef(1)))
        End If
    End Sub

    ''' <summary>
    ''' With no rows or no current row there is nothing to open. Other bill types return before the
    ''' Sale form is touched.
    ''' </summary>
    Private Sub btnViewSale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewSale.Click
        With grdRecDetails
            If .RowCount = 0 OrElse .CurrentRow Is Nothing Then Exit Sub
            ' Types 1 and 3 are sales and credit notes; the others (balances, down payments) have
            ' no bill to show.
            Dim intBillType As Integer = CInt(.CurrentRow.Cells("BillType").Value)
            If intBillType <> 1 And intBillType <> 3 Then Exit Sub
            ' The Sale form is closed when it is open for the other kind of document, so it is not
            ' reused in the wrong mode.
            If Sale.blnIsCreditNote <> (intBillType = 3) Then Sale.Close()
            Dim intNo As Integer = CInt(.CurrentRow.Cells("BillNo").Value)
            Dim intYear As Integer = CInt(.CurrentRow.Cells("BillYear").Value)
            With Sale
                .blnIsCreditNote = (intBillType = 3)
                .MdiParent = MainMenu
                .Show()
                .FindSale(Nothing, intNo, intYear)
                .Select()
            End With
        End With
    End Sub

    ''' <summary>
    ''' SuppliersList takes its context from pFormName and pProdNumber and hands its choice back in
    ''' pStrCode and pStrName. An empty pStrCode leaves the salesman fields unchanged.
    ''' </summary>
    Private Sub btnSalesMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalesMan.Click
        pFormName = "SalesMenActive"
        pProdNumber = txtSalesmanNo.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If pStrCode <> "" Then
            txtSalesmanNo.Text = pStrCode
            txtSalesmanName.Text = pStrName
        End If
    End Sub

    ''' <summary>
    ''' The admin's Save of the date, reference and note of the receipt shown.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' This is refused during a New or Modify edit and when there is no receipt. Only the date,
        ' reference and remarks are updated.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Or objCurrencyManager.Count = 0 Then Exit Sub
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "UPDATE RecTitle SET RecDate = @RecDate, RecReference = @RecReference, Remarks = @Remarks WHERE RecNo = @RecNo AND RecYear = @RecYear "
            .Parameters.AddWithValue("@RecDate", txtRecDate.Value)
            .Parameters.AddWithValue("@RecReference", txtReference.Text)
            .Parameters.AddWithValue("@Remarks", txtNote.Text)
            .Parameters.AddWithValue("@RecNo", txtInvNo.Text)
            .Parameters.AddWithValue("@RecYear", txtInvYear.Text)
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
        ' The journal is posted again so that JnvDate and JnvMonth follow the new RecDate. Single
        ' quotes are stripped from the reference written to the log text.
        SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)
        InsertLog(Me.Name, "Edit Receipt: " & txtInvNo.Text & "/" & txtInvYear.Text & " Date: " & txtRecDate.Value.Date & " Reference: " & txtReference.Text.Replace("'", ""), False)
    End Sub

    ''' <summary>
    ''' The Remarks dialog reads its subject from these properties, which are set before ShowDialog.
    ''' Disposing it afterwards means the next opening starts from a fresh form.
    ''' </summary>
    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        With Remarks
            .intSelectTypeNo = pConstClient
            .intSelectNo = txtClientNo.Text
            .intInvTypeNo = pConstReceipt
            .intInvNo = txtInvNo.Text
            .intInvYear = txtInvYear.Text
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub

    Private Sub btnRenumbering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRenumbering.Click
        RenumberingExpNoYear()
    End Sub

    ''' <summary>
    ''' The journal key is "205", the last two digits of the year and the number, the same key
    ''' SaveInvAsJournal builds. Receipt 37/2024 gives "2052437". An empty number or a year shorter
    ''' than four characters throws.
    ''' </summary>
    Private Sub lblTitle_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitle.MouseDoubleClick
        With Journal
            .MdiParent = MainMenu
            .Show()
            .FindJournal(CInt(txtInvNo.Text), CInt(txtInvYear.Text), "205" & txtInvYear.Text.Substring(2, 2) & txtInvNo.Text)
            .Select()
        End With
    End Sub

    ''' <summary>
    ''' Client number 0 means the receipt belongs to an organisation, so there is no client to open.
    ''' An empty text makes CDbl throw.
    ''' </summary>
    Private Sub txtClientName_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtClientName.MouseDoubleClick
        If CDbl(txtClientNo.Text) = 0 Then Exit Sub
        Clients.MdiParent = MainMenu
        Clients.Show()
        Clients.Select()
        Clients.FindClient(txtClientNo.Text)
    End Sub

#End Region

#Region " Settlement Buttons "

    ''' <summary>
    ''' What the settlement lines still leave of the money to collect, in the station's currency.
    ''' </summary>
    Private Function RestToSettle() As Decimal
        ' The net total is moved from the receipt currency into the station's currency, and then
        ' what FCashAmount("Cash") returns is taken off. A net of 100.00 at rate 1.5, with
        ' CurrentRate 1 and 40 already settled, leaves 110.00.
        Return CDec(txtTotalNet.Text) * CDec(txtRate.Text) / CurrentRate - FCashAmount("Cash")
    End Function

    ''' <summary>
    ''' The four entry boxes go back to zero so the next settlement button starts from nothing.
    ''' Focus returns to the Save button of the edit in progress.
    ''' </summary>
    Private Sub ClearSettlementFields()
        txtSettLL.Text = "0.00"
        txtSettUS.Text = "0.00"
        txtRetLL.Text = "0.00"
        txtRetUS.Text = "0.00"
        If btnNew.Text = "&Save" Then
            btnNew.Focus()
        ElseIf btnModify.Text = "&Save" Then
            btnModify.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The net cash is what was paid in local money, plus the foreign payment converted at its
    ''' rate, minus the returns converted the same way. With CurrentRate 1, paying 50 local and 20
    ''' foreign at 1.5 and returning 10 local gives 70.
    ''' </summary>
    Private Sub btnCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCash.Click
        Dim dblAmount As Double
        dblAmount = CDbl(txtSettLL.Text) + CDbl(txtSettUS.Text) * CDbl(txtSettRate.Text) / CurrentRate - (CDbl(txtRetLL.Text) + CDbl(txtRetUS.Text) * CDbl(txtRetRate.Text) / CurrentRate)

        ' A net of exactly zero, for example a payment cancelled by an equal return, is treated
        ' the same as nothing typed.
        If Not dblAmount = 0 Then
            ' Each non-zero entry gets a Paid line (type 2) or a Return line (type 3) in its own
            ' currency, and then one Cash line (type 1) carries the net in the station's currency.
            ' SaveInvAsJournal skips types 2 and 3, so only the Cash line reaches the journal.
            If Not CDbl(txtSettLL.Text) = 0 Then SettlAddRow("Paid", 2, CDec(txtSettLL.Text), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), CurrentRate, 0, 0, Nothing, Nothing, Nothing, Nothing)
            If Not CDbl(txtSettUS.Text) = 0 Then SettlAddRow("Paid", 2, CDec(txtSettUS.Text), cboSettCurr.Text, cboSettCurr.SelectedValue, CDec(txtSettRate.Text), 0, 0, Nothing, Nothing, Nothing, Nothing)
            If Not CDbl(txtRetLL.Text) = 0 Then SettlAddRow("Return", 3, CDec(txtRetLL.Text), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), CurrentRate, 0, 0, Nothing, Nothing, Nothing, Nothing)
            If Not CDbl(txtRetUS.Text) = 0 Then SettlAddRow("Return", 3, CDec(txtRetUS.Text), cboRetCurr.Text, cboRetCurr.SelectedValue, CDec(txtRetRate.Text), 0, 0, Nothing, Nothing, Nothing, Nothing)
            SettlAddRow("Cash", 1, CDec(dblAmount), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), CurrentRate, 0, 0, Nothing, Nothing, Nothing, Nothing)
            ClearSettlementFields()
        Else
            ' With nothing typed, the rest to collect is offered.
            txtSettLL.Text = RoundAmountUpDown(RestToSettle(), False).ToString("n2")
            txtSettLL.Focus()
            txtSettLL.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' pFormName is set before Cheque opens. With nothing typed, the cheque defaults to the whole
    ''' net total in the receipt currency. Otherwise exactly one of the local or foreign amounts
    ''' must be non-zero.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        pFormName = "Receipt"
        With Cheque
            If CDbl(txtSettLL.Text) = 0 And CDbl(txtSettUS.Text) = 0 Then
                .pCheckAmount = CDbl(txtTotalNet.Text)
                .pCheckCurrNo = cboCurrency.SelectedValue
                .pCheckRate = CDbl(txtRate.Text)
            Else
                If Not CDbl(txtSettLL.Text) = 0 And Not CDbl(txtSettUS.Text) = 0 Then
                    MsgBox("Please select only one amount and one currency for a Check", MsgBoxStyle.Information, "Attention")
                    Exit Sub
                End If
                If Not CDbl(txtSettLL.Text) = 0 Then
                    .pCheckAmount = CDbl(txtSettLL.Text)
                    .pCheckCurrNo = pDTConfig.Rows(0)("CurrNo")
                    .pCheckRate = System.Convert.ToDouble(CurrentRate)
                Else
                    .pCheckAmount = CDbl(txtSettUS.Text)
                    .pCheckCurrNo = cboSettCurr.SelectedValue
                    .pCheckRate = CDbl(txtSettRate.Text)
                End If
            End If
            .ShowDialog(Me)
            .Dispose()
        End With
        ' The entry boxes are cleared after the dialog closes, however it was closed.
        ClearSettlementFields()
    End Sub

    ''' <summary>
    ''' Credit cards (6), discounts (4) and unpaid amounts (11) take one amount in one currency.
    ''' </summary>
    Private Sub AddOneCurrencyLine(ByVal strName As String, ByVal intType As Integer)
        ' Exactly one amount must be non-zero. A local amount uses the station currency and
        ' CurrentRate, and a foreign one uses cboSettCurr and txtSettRate. The checks above mean
        ' at most one of the two SettlAddRow calls runs.
        If CDbl(txtSettLL.Text) = 0 And CDbl(txtSettUS.Text) = 0 Then
            MsgBox("You Should Choose Amount First", MsgBoxStyle.Information, "Attention")
            txtSettLL.Focus()
            txtSettLL.SelectAll()
        ElseIf Not CDbl(txtSettLL.Text) = 0 And Not CDbl(txtSettUS.Text) = 0 Then
            MsgBox("Choose Only one Amount and One Currency", MsgBoxStyle.Information, "Attention")
        Else
            If Not CDbl(txtSettLL.Text) = 0 Then SettlAddRow(strName, intType, CDec(txtSettLL.Text), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), CurrentRate, 0, 0, Nothing, Nothing, Nothing, Nothing)
            If Not CDbl(txtSettUS.Text) = 0 Then SettlAddRow(strName, intType, CDec(txtSettUS.Text), cboSettCurr.Text, cboSettCurr.SelectedValue, CDec(txtSettRate.Text), 0, 0, Nothing, Nothing, Nothing, Nothing)
            ClearSettlementFields()
        End If
    End Sub

    Private Sub btnCCD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCCD.Click
        AddOneCurrencyLine("Credit Card", 6)
    End Sub

    Private Sub btnDiscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndiscount.Click
        AddOneCurrencyLine("Discount", 4)
    End Sub

    Private Sub btnUnpaid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnpaid.Click
        AddOneCurrencyLine("Unpaid", 11)
    End Sub

    ''' <summary>
    ''' Points (7) and gift cards (8) are paid with the card swiped, up to what it still holds.
    ''' </summary>
    Private Sub btnPayCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayPoints.Click, btnPayGift.Click
        ' CardSwipe hands back the card number in pStrLCard, and an empty value means nothing was
        ' swiped. The type defaults to gift card (8) and switches to points (7) for btnPayPoints.
        CardSwipe.ShowDialog(Me)
        CardSwipe.Dispose()
        If pStrLCard = "" Then Exit Sub

        Dim intType As Integer = 8
        Dim strName As String = "Gift Card"
        Dim cmd As New SqlCommand
        cmd.Connection = objConn
        cmd.Parameters.AddWithValue("@CardNo", pStrLCard)
        If sender Is btnPayPoints Then
            intType = 7
            strName = "Points"
            ' The points balance is the client's points times the highest PointValue in LCard. A
            ' missing point value counts as 0.
            cmd.CommandText = "SELECT COALESCE(a.Points,0)*COALESCE((SELECT MAX(PointValue) FROM LCard),0) FROM Clients a WHERE a.LCard = @CardNo "
        Else
            cmd.CommandText = "SELECT (Amount - COALESCE(PayAmount,0)) AS Rest FROM GCard WHERE CardNo = @CardNo "
        End If

        Dim objRest As Object = Nothing
        objConn.Open()
        Try
            ' ExecuteScalar returns Nothing when no row matches the card. A null balance comes
            ' back as DBNull. Both are rejected as an invalid card.
            objRest = cmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        If objRest Is Nothing OrElse objRest Is DBNull.Value Then
            MsgBox("Invalid Card", MsgBoxStyle.Critical, "Attention")
            Exit Sub
        End If

        ' With no amount typed, the card is offered the whole rest to settle. What this card
        ' already pays on this receipt's grid is then subtracted from its balance. Gift rest 100,
        ' with 60 already added and 50 asked, leaves 40, so the box is set to 40.
        If CDbl(txtSettLL.Text) = 0 Then txtSettLL.Text = RestToSettle().ToString("n2")
        Dim decUsed As Decimal = 0
        For I As Integer = 0 To grdSettlment.RowCount - 1
            If grdSettlment.Rows(I).Cells("Type").Value = intType AndAlso CStr(grdSettlment.Rows(I).Cells("CardNo").Value) = pStrLCard Then
                decUsed += grdSettlment.Rows(I).Cells("Amount").Value
            End If
        Next
        If CDec(objRest) - decUsed < CDec(txtSettLL.Text) Then
            MsgBox("Operation Can Not Complete!, Card Balance is " & (CDec(objRest) - decUsed).ToString("n2"), MsgBoxStyle.Information, "Attention")
            txtSettLL.Text = (CDec(objRest) - decUsed).ToString("n2")
            txtSettLL.Focus()
            txtSettLL.SelectAll()
        Else
            ' The card line is added in the station's currency at CurrentRate, with pStrLCard
            ' passed along with it.
            SettlAddRow(strName, intType, CDec(txtSettLL.Text), pDTConfig.Rows(0)("CurrSymb"), pDTConfig.Rows(0)("CurrNo"), CurrentRate, 0, pStrLCard, Nothing, Nothing, Nothing, Nothing)
            ClearSettlementFields()
        End If
    End Sub

    ''' <summary>
    ''' A cheque line (type 5) opens Cheque with the line's data. Outside an edit, Save and Delete
    ''' are hidden. If a cell is missing or null, a message appears but the dialog still opens. Any
    ''' other line is removed, but only during an edit.
    ''' </summary>
    Private Sub grdSettlment_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSettlment.CellDoubleClick
        Dim blnIsEdit As Boolean = (btnNew.Text = "&Save" Or btnModify.Text = "&Save")
        With grdSettlment
            If .RowCount = 0 Then Exit Sub
            If .CurrentRow.Cells("Type").Value = 5 Then
                pFormName = "Receipt"
                With Cheque
                    If Not blnIsEdit Then
                        .btnSave.Visible = False
                        .btnDelete.Visible = False
                    Else
                        .btnDelete.Visible = True
                    End If
                    Try
                        .txtBank.Text = grdSettlment.CurrentRow.Cells("BankName").Value
                        .txtCheckNo.Text = grdSettlment.CurrentRow.Cells("CheckNo").Value
                        .pCheckId = grdSettlment.CurrentRow.Cells("CheckId").Value
                        .pCheckAmount = grdSettlment.CurrentRow.Cells("Amount").Value
                        .pCheckCurrNo = grdSettlment.CurrentRow.Cells("CurrNo").Value
                        .pCheckRate = grdSettlment.CurrentRow.Cells("Rate").Value
                        .txtCheckDate.Value = grdSettlment.CurrentRow.Cells("CheckDate").Value
                        .txtClientName.Text = grdSettlment.CurrentRow.Cells("ToOrder").Value
                    Catch ex As Exception
                        MsgBox("Cheque info. not found!", MsgBoxStyle.Critical, "Attention")
                    End Try
                    .ShowDialog(Me)
                    .Dispose()
                End With
            ElseIf blnIsEdit Then
                RemoveRowInGrd(.CurrentRow)
                ' AcceptChanges commits DTRecSettl's pending changes once the line has been
                ' removed.
                DTRecSettl.AcceptChanges()
            End If
        End With
    End Sub

#End Region

#Region " Grid & Field Events "

    ''' <summary>
    ''' Clicks count only during an edit, and only while the unpaid invoices are shown rather than
    ''' an earlier receipt's. Rest is recomputed from Amount and Paid.
    ''' </summary>
    Private Sub grdRecDetails_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdRecDetails.CellMouseClick
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") And Not btnUnpaidINV.Visible Then
            With grdRecDetails
                If .RowCount = 0 Or e.RowIndex < 0 Then Exit Sub
                ' A click on a line's reference pays it all, or nothing if it was paid.
                If .Columns(e.ColumnIndex).Name <> "Reference" Then Exit Sub
                ' RunStop stops CellValueChanged from reacting to these writes, and the totals are
                ' updated once afterwards.
                RunStop = False
                If .Rows(e.RowIndex).Cells("Paid").Value = 0 Then
                    .Rows(e.RowIndex).Cells("Paid").Value = .Rows(e.RowIndex).Cells("Amount").Value
                    .Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                Else
                    .Rows(e.RowIndex).Cells("Paid").Value = 0
                    .Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                End If
                .Rows(e.RowIndex).Cells("Rest").Value = .Rows(e.RowIndex).Cells("Amount").Value - .Rows(e.RowIndex).Cells("Paid").Value
                RunStop = True
            End With
            CalculateTotals()
            FillRestAmount()
        End If
    End Sub

    ''' <summary>
    ''' This reacts only to the Paid column. RunStop guards against the handler's own writes, which
    ''' would otherwise fire it again. A cleared cell becomes 0. Red means fully paid, blue partly
    ''' paid and black unpaid. Amount 100 with Paid 30 gives Rest 70 in blue. Paying more than
    ''' Amount gives a negative Rest, also shown in blue.
    ''' </summary>
    Private Sub grdRecDetails_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRecDetails.CellValueChanged
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") And RunStop And Not btnUnpaidINV.Visible Then
            If e.RowIndex < 0 Then Exit Sub
            If grdRecDetails.Columns(e.ColumnIndex).Name <> "Paid" Then Exit Sub
            RunStop = False
            With grdRecDetails.Rows(e.RowIndex)
                If .Cells("Paid").Value Is DBNull.Value Then .Cells("Paid").Value = 0
                .Cells("Rest").Value = .Cells("Amount").Value - .Cells("Paid").Value
                If .Cells("Rest").Value = 0 Then
                    .DefaultCellStyle.ForeColor = Color.Red
                ElseIf .Cells("Paid").Value <> 0 Then
                    .DefaultCellStyle.ForeColor = Color.Blue
                Else
                    .DefaultCellStyle.ForeColor = Color.Black
                End If
            End With
            RunStop = True
            CalculateTotals()
            FillRestAmount()
        End If
    End Sub

    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the DataGridView from showing its default
    ''' error dialog for input it cannot parse.
    ''' </summary>
    Private Sub grdRecDetails_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdRecDetails.DataError
    End Sub

    ''' <summary>
    ''' Enter toggles the current line's Paid between its full Amount and 0. RunStop stays True
    ''' here, so CellValueChanged updates Rest, the colour and the totals. Marking the key handled
    ''' keeps Enter from moving to the next row.
    ''' </summary>
    Private Sub grdRecDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdRecDetails.KeyDown
        If e.KeyCode = Keys.Enter And (btnNew.Text = "&Save" Or btnModify.Text = "&Save") Then
            e.Handled = True
            With grdRecDetails
                If .RowCount = 0 Then Exit Sub
                If .CurrentRow.Cells("Paid").Value = 0 Then
                    .CurrentRow.Cells("Paid").Value = .CurrentRow.Cells("Amount").Value
                Else
                    .CurrentRow.Cells("Paid").Value = 0
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' During an edit the rate becomes the last one SelectLastRate gives for the new currency. In
    ''' invoice mode with a client chosen, the unpaid invoices are loaded again.
    ''' </summary>
    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtRate.Text = SelectLastRate(CInt(cboCurrency.SelectedValue))
            If rBtnInvoices.Checked And txtClientName.TextLength <> 0 Then FillgrdUnpaidNew()
            CalculateTotals()
            FillRestAmount()
        End If
    End Sub

    ''' <summary>
    ''' Left and right move between the date, this combo and the invoice grid. Up and down are left
    ''' to the combo to change the currency.
    ''' </summary>
    Private Sub cboCurrency_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCurrency.KeyDown
        If e.KeyCode = Keys.Right Then
            grdRecDetails.Focus()
        ElseIf e.KeyCode = Keys.Left Then
            txtRecDate.Focus()
        ElseIf e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            e.Handled = False
        End If
    End Sub

    ''' <summary>
    ''' Every typed character is swallowed, so the currency is chosen with the arrows. Enter moves
    ''' on to the invoice grid.
    ''' </summary>
    Private Sub cboCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCurrency.KeyPress
        e.Handled = True
        If e.KeyChar = ChrW(Keys.Enter) Then grdRecDetails.Focus()
    End Sub

    ''' <summary>
    ''' The invoice-currency combo of the designer refreshes the unpaid invoices like cboCurrency.
    ''' </summary>
    Private Sub cboInvCurr_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The unpaid invoices are refreshed only during an edit, in invoice mode, and once a
        ' client name is filled in.
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") And rBtnInvoices.Checked And txtClientName.TextLength <> 0 Then
            FillgrdUnpaidNew()
            CalculateTotals()
            FillRestAmount()
        End If
    End Sub

    ''' <summary>
    ''' A discount change only alters the net, so the totals are recomputed while an edit is open.
    ''' </summary>
    Private Sub nupGlobalDisc_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nupGlobalDisc.ValueChanged
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then CalculateTotals()
    End Sub

    ''' <summary>
    ''' Enter first clears every payment and then tabs out of the box. The Leave handler then
    ''' spreads the amount starting from zero rather than on top of earlier payments.
    ''' </summary>
    Private Sub txtAmountCloseto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmountCloseto.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            btnPaidNothing.PerformClick()
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The amount typed pays the invoices in their order until it runs out.
    ''' </summary>
    Private Sub txtAmountCloseto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmountCloseto.Leave
        ' The amount is first normalised to two decimals, and text that is not a number becomes
        ' 0.00. Nothing is spread for a zero amount or outside an edit.
        Dim AmPaid As Decimal = 0
        Try
            txtAmountCloseto.Text = CDec(txtAmountCloseto.Text).ToString("n2")
            AmPaid = CDec(txtAmountCloseto.Text)
        Catch ex As Exception
            txtAmountCloseto.Text = "0.00"
        End Try
        If AmPaid = 0 Or Not (btnNew.Text = "&Save" Or btnModify.Text = "&Save") Then Exit Sub

        RunStop = False
        With grdRecDetails
            For x As Integer = 0 To .RowCount - 1
                If .Rows(x).Cells("Amount").Value < AmPaid Then
                    .Rows(x).Cells("Paid").Value = .Rows(x).Cells("Amount").Value
                    AmPaid -= .Rows(x).Cells("Amount").Value
                    .Rows(x).DefaultCellStyle.ForeColor = Color.Red
                Else
                    .Rows(x).Cells("Paid").Value = AmPaid
                    .Rows(x).DefaultCellStyle.ForeColor = Color.Blue
                    AmPaid = 0
                End If
                .Rows(x).Cells("Rest").Value = .Rows(x).Cells("Amount").Value - .Rows(x).Cells("Paid").Value
                If AmPaid = 0 Then Exit For
            Next
        End With
        RunStop = True
        CalculateTotals()
        FillRestAmount()
        ' The box is reset after distributing, so leaving it again does not spread the same amount
        ' twice.
        txtAmountCloseto.Text = "0.00"
    End Sub

    ''' <summary>
    ''' Only a new receipt takes its number from FillInvAutoNbr for the year of the chosen date. A
    ''' modified receipt keeps its number and year.
    ''' </summary>
    Private Sub txtRecDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRecDate.ValueChanged
        If btnNew.Text = "&Save" Then
            txtInvNo.Text = FillInvAutoNbr("RecTitle", "RecNo", "RecYear", txtRecDate.Value.Year, objConn, "")
            txtInvYear.Text = txtRecDate.Value.Year
        End If
    End Sub

    Private Sub txtRecDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRecDate.KeyDown
        If e.KeyCode = Keys.Left Then btnClientsList.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves from the date to the currency. cboCurrency_KeyPress then moves from the currency
    ''' to the grid.
    ''' </summary>
    Private Sub txtRecDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRecDate.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True : cboCurrency.Focus()
    End Sub

    ''' <summary>
    ''' A down payment has no invoices: its total is typed.
    ''' </summary>
    Private Sub rBtnInvoices_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnInvoices.CheckedChanged
        ' Switching modes matters only during an edit. In invoice mode the total is read-only
        ' because CalculateTotals sums the Paid column. In down-payment mode the details are
        ' cleared and the total starts at 0.00 for typing.
        If Not (btnNew.Text = "&Save" Or btnModify.Text = "&Save") Then Exit Sub
        If rBtnInvoices.Checked Then
            txtTotal.ReadOnly = True
            btnPaidAll.Enabled = True
            btnPaidNothing.Enabled = True
            If txtClientName.TextLength <> 0 Then FillgrdUnpaidNew()
        Else
            DTDetails.Clear()
            txtTotal.ReadOnly = False
            btnPaidAll.Enabled = False
            btnPaidNothing.Enabled = False
            txtTotal.Text = "0.00"
            txtTotal.Focus()
        End If
        CalculateTotals()
        FillRestAmount()
    End Sub

    ''' <summary>
    ''' Leaving the typed down-payment total reformats it and recomputes the net. In invoice mode
    ''' the total is computed from the grid instead.
    ''' </summary>
    Private Sub txtTotal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotal.Leave
        If (btnNew.Text = "&Save" Or btnModify.Text = "&Save") And rBtnDowPayment.Checked Then CalculateTotals()
    End Sub

#End Region

End Class

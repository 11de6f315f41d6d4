' Handles data entry for the Delivery form and posts a delivery to the accounting journal. The
' field handlers act only while the New or Modify button is captioned "&Save", which marks the
' form as being edited. Sender and recipient pickers share one list dialog, exchanging data with
' it through shared variables: pFormName and pProdNumber go in, and pStrCode and pStrName come
' back. SaveDelieveryASJournal maps the cash or credit choice to a journal type and transaction
' number. It then calls SaveInvAsJournal, which rebuilds the journal entry for the delivery keyed
' by txtNo and txtYear in a single SQL batch.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Delivery
    Inherits System.Windows.Forms.Form

    Private Sub txtDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.ValueChanged

        ' Only a new delivery gets a number; the year is passed in, so changing the date into
        ' another year recomputes the number and the year field for that year.
        If btnNew.Text = "&Save" Then
            txtNo.Text = (FillInvAutoNbr("DelTitle", "DelNo", "DelYear", txtDate.Value.Year, objConn, ""))
            txtYear.Text = txtDate.Value.Year
        End If

    End Sub

    Private Sub cboCurrency_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged

        ' Reloads the last rate of the chosen currency while editing; the format keeps two to six
        ' decimals, so 1507.5 shows as "1,507.50" and 0.1234567 as "0.123457".
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            txtRate.Text = SelectLastRate(CInt(cboCurrency.SelectedValue)).ToString("#,##0.00####")
        End If

    End Sub

    Private Sub btnSender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSender.Click

        ' The list dialog reads pFormName to pick which list to show and pProdNumber as the
        ' current code; disposing it after ShowDialog makes the next use of the default instance
        ' start fresh.
        pFormName = "ClientsActive"
        pProdNumber = txtClientNo1.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        ' An empty pStrCode means no client was picked, so the sender fields keep their values.
        If Not (pStrCode = "") Then
            txtClientNo1.Text = pStrCode
            txtClientName1.Text = pStrName
            ' pStrCode is a string and is converted implicitly to the Integer parameter.
            Dim drClient As DataRow = FillClientInfo(pStrCode)
            If (Not drClient Is Nothing) Then
                txtAddress1.Text = drClient("Address")
                txtPhone11.Text = drClient("Ph1")
                txtPhone12.Text = drClient("Ph2")
                txtPhone13.Text = drClient("Ph3")
                txtEmail1.Text = drClient("Email")
            End If
        End If

    End Sub

    Private Sub btnRecipient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecipient.Click

        ' Same flow as the sender picker, but it fills the second (recipient) set of client
        ' fields.
        pFormName = "ClientsActive"
        pProdNumber = txtClientNo2.Text
        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()

        If Not (pStrCode = "") Then
            txtClientNo2.Text = pStrCode
            txtClientName2.Text = pStrName
            Dim drClient As DataRow = FillClientInfo(pStrCode)
            If (Not drClient Is Nothing) Then
                txtAddress2.Text = drClient("Address")
                txtPhone21.Text = drClient("Ph1")
                txtPhone22.Text = drClient("Ph2")
                txtPhone23.Text = drClient("Ph3")
                txtEmail2.Text = drClient("Email")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the full Clients row for one client number with a parameterised query and returns only
    ''' the first row. If the query raises a SqlException, its message is shown and the table stays
    ''' empty, so the caller gets Nothing, just as for an unknown number.
    ''' </summary>
    Private Function FillClientInfo(ByVal pClientNo As Integer) As DataRow

        Dim objDA As New SqlDataAdapter
        Dim dtbCI As New DataTable

        With objDA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT * FROM Clients WHERE ClientNo = @ClientNo "
                .Parameters.AddWithValue("@ClientNo", pClientNo)
            End With
            Try
                .Fill(dtbCI)
            Catch oExc As SqlException
                MsgBox(oExc.Message)
            End Try
        End With

        If dtbCI.Rows.Count <> 0 Then
            Return dtbCI.Rows(0)
        Else
            Return Nothing
        End If

    End Function

    Private Sub txtPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Leave

        ' Rounds the price to two decimals and recomputes TTC as price plus VAT, e.g. price 100
        ' and VAT 10 give TTC "110.00". Text that does not parse resets the price to "0.00" and
        ' leaves TTC unchanged.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                txtPrice.Text = CDec(txtPrice.Text).ToString("n2")
                txtTTC.Text = (CDec(txtPrice.Text) + CDec(txtVat.Text)).ToString("n2")
            Catch oExc As Exception
                txtPrice.Text = "0.00"
            End Try
        End If

    End Sub

    Private Sub txtVat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVat.Leave

        ' Mirror of the price handler: the VAT is rounded and TTC is rebuilt from price plus VAT;
        ' invalid text resets only the VAT.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                txtVat.Text = CDec(txtVat.Text).ToString("n2")
                txtTTC.Text = (CDec(txtPrice.Text) + CDec(txtVat.Text)).ToString("n2")
            Catch oExc As Exception
                txtVat.Text = "0.00"
            End Try
        End If

    End Sub

    Private Sub txtTTC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTTC.Leave

        ' Works backwards from the total: the VAT is kept and the price becomes TTC minus VAT,
        ' e.g. TTC 121 and VAT 11 give price "110.00".
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                txtTTC.Text = CDec(txtTTC.Text).ToString("n2")
                txtPrice.Text = (CDec(txtTTC.Text) - CDec(txtVat.Text)).ToString("n2")
            Catch oExc As Exception
                txtTTC.Text = "0.00"
            End Try
        End If

    End Sub

#Region " Journal's Setup "

    ''' <summary>
    ''' Rebuilds, or with pDeleteJnv only removes, the journal entry of the delivery in
    ''' txtNo/txtYear. pParaJnvTypeNo becomes JnvType, and pParaTrsNo selects the AccConfig row that
    ''' supplies the accounts.
    ''' </summary>
    Private Sub SaveInvAsJournal(ByVal pParaJnvTypeNo As Integer, ByVal pParaTrsNo As Integer, Optional ByVal pDeleteJnv As Boolean = False)

        ' Posting happens only when the character at index 91 of pCurrentConfig is 1; any other
        ' value skips the whole method.
        If CDbl(pCurrentConfig.Substring(91, 1)) = 1 Then

            Dim InsertCmd As New SqlCommand
            With InsertCmd
                .Connection = objConn
                ' JnvRef joins "2", "0", "2", the last two digits of the year and the delivery
                ' number, so DelYear 2023 and DelNo 45 give 2022345. Any existing title and
                ' details with that reference are deleted first, so reposting replaces them. When
                ' pDeleteJnv is True the INSERT INTO prefixes become blanks, leaving plain
                ' SELECTs, so the net effect is deletion only. The details hold up to three lines:
                ' the net amount (TotalTHT) on the credit account, the VAT on the account of TrsNo
                ' 10, and the total on the settlement account. The settlement account is the
                ' SettlType 1 account, or the client's chart account (AccRef "2" plus PaidByNo)
                ' when AccDetails is set and PaidTypeNo is not 1. Amounts are made positive as
                ' x-(x*2), and a negative value flips the line's TypeNo; for example, TotalTHT -50
                ' gives Amount 50 with TypeNo 1. Lines with a zero amount or no account are
                ' dropped, Id is numbered in TypeNo order, and Exchange is Amount times
                ' AmountRate.
                .CommandText = "DECLARE @JnvRef bigint " & _
                               "DECLARE @JnvType int " & _
                               "DECLARE @DebitAccId int " & _
                               "DECLARE @CreditAccId int " & _
                               "DECLARE @TaxAccId int " & _
                               "DECLARE @AccDetails bit " & _
                               " " & _
                               "SET @JnvType =  " & pParaJnvTypeNo & " " & _
                               "SELECT @JnvRef = CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(DelYear)),3,2)+LTRIM(STR(DelNo))) FROM DelTitle WHERE DelNo = @DelNo AND DelYear = @DelYear " & _
                               "SELECT @DebitAccId = DebitAccId, @CreditAccId = CreditAccId, @AccDetails = COALESCE(AccDetails,0) FROM AccConfig WHERE TrsNo = " & pParaTrsNo & " " & _
                               "SELECT @TaxAccId = DebitAccId FROM AccConfig WHERE TrsNo = 10 " & _
                               "IF @AccDetails = 'TRUE' " & _
                               "SELECT @DebitAccId = AccId FROM ChartAcc WHERE AccRef = (SELECT CONVERT(bigint,LTRIM(STR(2))+LTRIM(STR(PaidByNo))) AS AccRef FROM DelTitle WHERE DelNo = @DelNo AND DelYear = @DelYear) " & _
                               " " & _
                               "IF EXISTS (SELECT JnvRef FROM JnvTitle WHERE JnvRef = @JnvRef) " & _
                               "BEGIN " & _
                               "DELETE FROM JnvTitle WHERE JnvRef = @JnvRef " & _
                               "END; " & _
                               " " & _
                               IIf(pDeleteJnv = False, _
                                   "INSERT INTO JnvTitle (JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference, JnvRemark, JnvCurrNo, JnvRate, Posted, JnvRef) ", _
                                   " ") & _
                               "SELECT DelNo AS JnvNo, DelYear AS JnvYear, MONTH(DelDate) AS JnvMonth, DelDate AS JnvDate, @JnvType AS JnvType, DelReference AS JnvReference, " & _
                               "       NULL AS JnvRemark, DelCurrency AS JnvCurrNo, DelLowRate AS JnvRate, 1 AS Posted, " & _
                               "       CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(DelYear)),3,2)+LTRIM(STR(DelNo))) AS JnvRef " & _
                               "FROM DelTitle " & _
                               "WHERE DelNo = @DelNo AND DelYear = @DelYear " & _
                               " " & _
                               "IF EXISTS (SELECT JnvRef FROM JnvDetails WHERE JnvRef = @JnvRef) " & _
                               "BEGIN " & _
                               "DELETE FROM JnvDetails WHERE JnvRef = @JnvRef " & _
                               "END; " & _
                               "WITH vDetails AS ( " & _
                               "   SELECT DelNo AS JnvNo, DelYear AS JnvYear, @CreditAccId AS AccId, (CASE WHEN TotalTHT < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "                                '' AS AccDesc, (CASE WHEN TotalTHT < 0 THEN ((TotalTHT)-(TotalTHT*2)) ELSE TotalTHT END) AS Amount, " & _
                               "          DelCurrency AS AmountCurr, DelLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(DelYear)),3,2)+LTRIM(STR(DelNo))) AS JnvRef " & _
                               "   FROM DelTitle " & _
                               "   WHERE DelNo = @DelNo AND DelYear = @DelYear " & _
                               " UNION ALL " & _
                               "   SELECT DelNo AS JnvNo, DelYear AS JnvYear, @TaxAccId AS AccId, (CASE WHEN TotalVat < 0 THEN 1 ELSE 2 END) AS TypeNo, " & _
                               "                                    '' AS AccDesc, (CASE WHEN TotalVat < 0 THEN (TotalVat-(TotalVat*2)) ELSE TotalVat END) AS Amount, " & _
                               "          DelCurrency AS AmountCurr, DelLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(DelYear)),3,2)+LTRIM(STR(DelNo))) AS JnvRef " & _
                               "   FROM DelTitle " & _
                               "   WHERE DelNo = @DelNo AND DelYear = @DelYear " & _
                               " UNION ALL " & _
                               "   SELECT a.DelNo AS JnvNo, a.DelYear AS JnvYear, (CASE WHEN a.PaidTypeNo = 1 THEN b.AccId ELSE (CASE WHEN @AccDetails = 'TRUE' THEN c.AccId ELSE b.AccId END) END) AS AccId, " & _
                               "          (CASE WHEN a.TotalTHT < 0 THEN 2 ELSE 1 END) AS TypeNo, " & _
                               "                                        '' AS AccDesc, (CASE WHEN (a.TotalTHT+a.TotalVat) < 0 THEN ((a.TotalTHT+a.TotalVat)-((a.TotalTHT+a.TotalVat)*2)) ELSE (a.TotalTHT+a.TotalVat) END) AS Amount, " & _
                               "          a.DelCurrency AS AmountCurr, a.DelLowRate AS AmountRate, " & _
                               "          CONVERT(bigint, LTRIM(STR(2))+'0'+LTRIM(STR(2))+SUBSTRING(LTRIM(STR(DelYear)),3,2)+LTRIM(STR(DelNo))) AS JnvRef " & _
                               "   FROM DelTitle a LEFT OUTER JOIN SettlType b ON b.TypeNo = 1 " & _
                               vbTab & vbTab & vbTab & vbTab & "   LEFT OUTER JOIN ChartAcc c ON c.AccRef = LTRIM(STR(2))+LTRIM(STR(a.PaidByNo)) " & _
                               "   WHERE a.DelNo = @DelNo AND a.DelYear = @DelYear) " & _
                               " " & _
                               " " & _
                               IIf(pDeleteJnv = False, _
                                   "INSERT INTO JnvDetails (JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, Id, JnvRef, Exchange) ", _
                                   " ") & _
                               "SELECT JnvNo, JnvYear, AccId, TypeNo, AccDesc, Amount, AmountCurr, AmountRate, ROW_NUMBER() OVER (ORDER BY TypeNo) AS Id, JnvRef, (Amount*AmountRate) AS Exchange " & _
                               "FROM vDetails " & _
                               "WHERE Amount <> 0 AND AccId IS NOT NULL"
                ' Both keys come from the form text, so the delivery row must already exist in
                ' DelTitle; otherwise every SELECT returns no rows and nothing is inserted.
                .Parameters.AddWithValue("@DelNo", txtNo.Text)
                .Parameters.AddWithValue("@DelYear", txtYear.Text)
            End With

            ' The connection is opened here because BeginTransaction needs an open connection,
            ' unlike the adapter fills, which manage it themselves.
            objConn.Open()
            ' The batch runs in one transaction: without the commit, closing the connection
            ' rolls it back.
            InsertCmd.Transaction = objConn.BeginTransaction()

            Try
                InsertCmd.ExecuteNonQuery()
                InsertCmd.Transaction.Commit()
            Catch oExc As SqlException
                MsgBox(oExc.Message)
            End Try

            objConn.Close()

        End If

    End Sub

    Private Sub SaveDelieveryASJournal(Optional ByVal pDelete As Boolean = False)

        ' Cash posts as journal type 2 with transaction 4, and credit as type 3 with transaction
        ' 6; if neither button is checked, nothing is posted or deleted.
        If Me.rbtnCash.Checked = True Then SaveInvAsJournal(2, 4, pDelete) _
        Else If Me.rbtnCredit.Checked = True Then SaveInvAsJournal(3, 6, pDelete)

    End Sub

#End Region

#Region " Show Clients from Title forms "

    Private Sub txtClientName1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName1.MouseDoubleClick

        ' With no client number there is nothing to look up; otherwise the Clients form opens as
        ' an MDI child of MainMenu and is positioned on the sender.
        If txtClientNo1.TextLength = 0 Then Exit Sub
        Clients.MdiParent = MainMenu
        Clients.Show()
        Clients.Select()
        Clients.FindClient(txtClientNo1.Text)

    End Sub

    Private Sub txtClientName2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtClientName2.MouseDoubleClick

        ' Same as the sender double-click, but it looks up the recipient's client number.
        If txtClientNo2.TextLength = 0 Then Exit Sub
        Clients.MdiParent = MainMenu
        Clients.Show()
        Clients.Select()
        Clients.FindClient(txtClientNo2.Text)

    End Sub

    ''' <summary>
    ''' One handler serves ten preset buttons whose Tag holds a gross price, and it acts only while
    ''' the price group is visible. Without VAT, price and TTC both take the Tag value.
    ''' </summary>
    Private Sub rbtn5000_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtn5000.CheckedChanged, rbtn10000.CheckedChanged, rbtn15000.CheckedChanged, rbtn20000.CheckedChanged, rbtn25000.CheckedChanged, rbtn30000.CheckedChanged, rbtn35000.CheckedChanged, rbtn40000.CheckedChanged, rbtn45000.CheckedChanged, rbtn50000.CheckedChanged

        If grpPrices.Visible = True Then

            If ckVat.Checked = False Then
                txtPrice.Text = CDec(CType(sender, RadioButton).Tag).ToString("n2")
                txtTTC.Text = CDec(CType(sender, RadioButton).Tag).ToString("n2")

            Else
                ' With VAT, the Tag is treated as a total that includes 10%. For example, a Tag of
                ' 10000 gives price 9090.91, VAT 909.09 and TTC 10000.00.
                Dim NewPrice As Double = CType(sender, RadioButton).Tag
                Dim NewVat As Double = 0

                NewPrice /= 1.1
                ' Rounding through the two-decimal string makes the VAT come from the displayed
                ' price, so price plus VAT equals the shown TTC.
                NewPrice = CDec(NewPrice).ToString("n2")

                NewVat = CDec(NewPrice / 10).ToString("n2")

                txtTTC.Text = CDec(NewPrice + NewVat).ToString("n2")
                txtVat.Text = CDec(NewVat).ToString("n2")
                txtPrice.Text = CDec(NewPrice).ToString("n2")
            End If

        End If

    End Sub

#End Region

#Region " Remarks' Setup "

    Private Sub btnRemarks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemarks.Click

        ' Remarks receive the sender client (pConstClient) and this delivery (pConstDelivery with
        ' its number and year). All three text boxes must hold integers, or CInt throws before the
        ' dialog opens.
        With Remarks
            .intSelectTypeNo = pConstClient
            .intSelectNo = CInt(txtClientNo1.Text)
            .intInvTypeNo = pConstDelivery
            .intInvNo = CInt(txtNo.Text)
            .intInvYear = CInt(txtYear.Text)
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()

    End Sub

#End Region

End Class

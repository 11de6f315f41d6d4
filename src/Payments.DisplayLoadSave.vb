' Loads, shows and saves payment records for the Payments form. Payments_Load fills the currency
' lists and payment titles, moves to the last record and calls ShowPosition. ShowPosition reads
' the current row of DV into txtPayNo and txtPayYear, reloads the title, dates, invoice details
' and settlement grid from them, and sets the New/Modify/Delete buttons from the pCurrentSecurity
' flags and pLockDate. EnableButtons and DisableButtons switch the form between its editing and
' browsing layouts, while ResizeColumns and ChangeRowsColor format the invoice grids.
' SavePayPayment replaces the stored settlement lines of the current payment with the rows held in
' DTPayPayment, opening and closing objConn around each statement.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Imports System.Math
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class Payments
    Inherits System.Windows.Forms.Form

#Region " Private "

    ''' <summary>
    ''' Loads the settlement lines of the payment named in txtPayNo/txtPayYear into DTPayPayment,
    ''' then binds them to grdPayment. Only TypeName, Amount and, when the config flag allows,
    ''' CurrSymb are shown. The other columns stay in the table because SavePayPayment reads them
    ''' when it writes the lines back.
    ''' </summary>
    Private Sub FillgrdPaySettlment()
        Dim DAForm As New SqlDataAdapter
        With DAForm
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' vChecks keeps only checks with a nonzero CheckId that have no TrsNo/TrsYear,
                ' matched on the payment's TWareNo and CheckId. TypeName is built in two parts. A
                ' type 5 line whose matched check has no CheckNo is shown as 'Account'; any other
                ' line uses the SettlType name. The suffix is ' from petty cash' when FromCash is
                ' 1, or, for type 1, ' from ' plus the partner name or 'Owner' when no partner
                ' matches.
                .CommandText = "WITH vChecks AS (SELECT * FROM Checks WHERE CheckId <> 0 AND TrsNo IS NULL AND TrsYear IS NULL) " & _
                " SELECT (CASE WHEN b.Type = 5 AND e.CheckId <> 0 AND e.CheckNo IS NULL THEN 'Account' " & _
                "             ELSE d.TypeName END)+ " & _
                "       (CASE WHEN COALESCE(b.FromCash,0) = 1 THEN ' from petty cash' " & _
                "             ELSE  " & _
                "                (CASE WHEN b.Type = 1 THEN ' from '+COALESCE(f.PartName,'Owner') " & _
                "                      ELSE '' END) " & _
                "             END) AS TypeName, " & _
                "       b.Type, COALESCE(b.Amount,0) AS Amount, c.CurrSymb, b.CurrNo, COALESCE(b.Rate,1) AS Rate, " & _
                "       b.CheckId, b.CardNo, b.FromCash, e.CheckNo, e.CheckDate, e.ToOrder, e.BankNo, e.AccNo, b.PartNo" & _
                " FROM   PayTitle a INNER JOIN PaySettl b ON a.PayNo = b.PayNo AND a.PayYear = b.PayYear " & _
                "                  LEFT OUTER JOIN Currencys c ON b.CurrNo = c.CurrNo " & _
                "                  LEFT OUTER JOIN SettlType d ON b.Type = d.TypeNo " & _
                "                  LEFT OUTER JOIN vChecks e ON a.TWareNo = e.WareNo AND b.CheckId = e.CheckId " & _
                "                  LEFT OUTER JOIN tbPartners f ON b.PartNo = f.PartNo" & _
                " WHERE  b.PayNo = @PayNo AND b.PayYear = @PayYear "
                ' Empty boxes are set to "0" so both parameters always have a value. The boxes
                ' themselves are changed too, and later code that reads them will see this.
                If Me.txtPayNo.TextLength = 0 Then Me.txtPayNo.Text = "0"
                If Me.txtPayYear.TextLength = 0 Then Me.txtPayYear.Text = "0"
                .Parameters.AddWithValue("@PayNo", Me.txtPayNo.Text)
                .Parameters.AddWithValue("@PayYear", Me.txtPayYear.Text)
            End With
            Try
                ' The table is cleared first so lines from the previously shown payment do not
                ' pile up. On a SqlException the message is shown and the grid is left as it was.
                Me.DTPayPayment.Clear()
                .Fill(Me.DTPayPayment)
            Catch SQLexc As SqlException
                MsgBox(SQLexc.Message)
                Exit Sub
            End Try

        End With

        'fill Datagrid 
        Dim locGrW As Integer

        With grdPayment
            ' Setting DataSource to Nothing first makes the grid rebuild its columns from
            ' DTPayPayment.
            .DataSource = Nothing
            .DataSource = DTPayPayment
            ' locGrW starts at the full grid width and loses each fixed column width; TypeName
            ' gets what is left. For example, 400 - 100 (Amount) - 50 (CurrSymb) = 250.
            locGrW = .Width

            .Columns("Type").Visible = False

            With .Columns("Amount")
                .Width = 100
                locGrW = locGrW - 100
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("CurrNo").Visible = False
            .Columns("Rate").Visible = False
            .Columns("CheckId").Visible = False
            .Columns("CardNo").Visible = False
            .Columns("FromCash").Visible = False
            .Columns("CheckNo").Visible = False
            .Columns("CheckDate").Visible = False
            .Columns("CheckDate").DefaultCellStyle.Format = "dd/MM/yyyy"
            .Columns("ToOrder").Visible = False
            .Columns("BankNo").Visible = False
            .Columns("AccNo").Visible = False
            .Columns("PartNo").Visible = False

            With .Columns("CurrSymb")
                .Visible = False
                ' Character 0 of pCurrentConfig is the same flag Payments_Load uses to hide the
                ' currency controls. The string is compared with 1 through VB's implicit
                ' conversion.
                If pCurrentConfig.Substring(0, 1) = 1 Then
                    .Width = 50
                    locGrW = locGrW - 50
                    .Visible = True
                End If
            End With

            .Columns("TypeName").Width = locGrW

        End With
    End Sub

    ''' <summary>
    ''' Makes the form show the record at the current DV position; on an empty view it falls back to
    ''' payment 0 of year 2000. The text boxes must be set before the fill calls, because
    ''' FillgrdPayDetails takes them as integers and FillgrdPaySettlment reads them directly.
    ''' </summary>
    Private Sub ShowPosition()
        If DV.Count = 0 Then
            Me.txtPayNo.Text = "0"
            Me.txtPayYear.Text = "2000"
        Else
            Me.txtPayNo.Text = DV.Item(Me.BindingContext(DV).Position).Row("PayNo")
            Me.txtPayYear.Text = DV.Item(Me.BindingContext(DV).Position).Row("PayYear")
        End If
        ' The position is zero-based, so the first of five records reads "1 of 5".
        Me.txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & CStr(objCurrencyManager.Count)

        FillPayTitleData()
        FillGrdDate()
        FillgrdPayDetails(CInt(Me.txtPayNo.Text), CInt(Me.txtPayYear.Text))
        FillgrdPaySettlment()

        ' Character 79 of pCurrentConfig decides whether btnCheck is shown.
        If pCurrentConfig.Substring(79, 1) = 1 Then
            Me.btnCheck.Visible = True
        Else
            Me.btnCheck.Visible = False
        End If

        ' Security characters 34, 22 and 23 grant New, Modify and Delete. This first pass disables
        ' any button the user has no right to.
        If pCurrentSecurity.Substring(34, 1) = 0 Then Me.btnNew.Enabled = False
        If pCurrentSecurity.Substring(22, 1) = 0 Then Me.btnModify.Enabled = False
        If pCurrentSecurity.Substring(23, 1) = 0 Then Me.btnDelete.Enabled = False

        ' A payment dated on or before pLockDate disables all three buttons whatever the rights
        ' are. Otherwise only the buttons whose right is 1 are enabled again, so a button the user
        ' lacks stays disabled. txtPayDate is read as it stands after the fill calls above.
        If Me.txtPayDate.Value.Date <= pLockDate Then

            Me.btnNew.Enabled = False
            Me.btnModify.Enabled = False
            Me.btnDelete.Enabled = False

        Else

            If pCurrentSecurity.Substring(34, 1) = 1 Then Me.btnNew.Enabled = True
            If pCurrentSecurity.Substring(22, 1) = 1 Then Me.btnModify.Enabled = True
            If pCurrentSecurity.Substring(23, 1) = 1 Then Me.btnDelete.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' Jumps to one payment, but only while the form is browsing, that is while both buttons show
    ''' their "&amp;New" and "&amp;Modify" captions. A zero number or year is ignored.
    ''' </summary>
    Public Sub FindPayment(ByVal pPayNo As Integer, ByVal pPayYear As Integer)
        If Me.btnNew.Text = "&New" And Me.btnModify.Text = "&Modify" Then
            If pPayNo = 0 Or pPayYear = 0 Then Exit Sub
            ' Find needs DV sorted on the same keys, in the same order, as the key array. The new
            ' sort also becomes the record order used when navigating. Find returns -1 when no row
            ' matches, and the position is then left alone.
            DV.Sort = "PayYear, PayNo"
            Dim FoundPos As Integer = DV.Find(New Object() {pPayYear, pPayNo})
            If FoundPos < 0 Then Exit Sub
            objCurrencyManager.Position = FoundPos
            ShowPosition()
        End If
    End Sub

    ''' <summary>
    ''' Sets widths, formats and read-only state for an invoice grid. Date, Amount, Paid, Rest,
    ''' Currency, Reference and the hidden key columns must exist; Due, Unpaid and Rest% are
    ''' optional. Reference takes the width that is left. For example, a 700-pixel grid with no
    ''' optional columns gives 680 - 90 - 110*3 - 50 = 210.
    ''' </summary>
    Private Sub ResizeColumns(ByVal pGrd As DataGridView)
        Dim ColSize As Integer = pGrd.Width - 20

        With pGrd
            ' The grid is made editable as a whole so Paid can be edited. Every other column is
            ' then set read-only one by one.
            .ReadOnly = False

            With .Columns("Date")
                .ReadOnly = True
                .Width = 90
                ColSize = ColSize - 90
                .DefaultCellStyle.Format = "dd/MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            If .Columns.Contains("Due") Then
                With .Columns("Due")
                    .ReadOnly = True
                    .Width = 40
                    ColSize = ColSize - 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                End With
            End If

            If .Columns.Contains("Unpaid") Then
                With .Columns("Unpaid")
                    .ReadOnly = True
                    .Width = 40
                    ColSize = ColSize - 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                End With

            End If

            With .Columns("Amount")
                .ReadOnly = True
                .Width = 110
                ColSize = ColSize - 110
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With .Columns("Paid")
                ' Paid can be typed into only on the unpaid-invoices grid; on any other grid it is
                ' display only.
                If pGrd.Name = "grdDetailsUnpaid" Then
                    .ReadOnly = False
                Else
                    .ReadOnly = True
                End If
                .Width = 110
                ColSize = ColSize - 110
                .DefaultCellStyle.Format = "n2"
                ' NullValue shows a missing Paid or Rest value as 0 instead of a blank cell.
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With .Columns("Rest")
                .ReadOnly = True
                .Width = 110
                ColSize = ColSize - 110
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            With .Columns("Currency")
                .ReadOnly = True
                .Width = 50
                ColSize = ColSize - 50

            End With

            If pGrd.Columns.Contains("Rest%") Then
                With .Columns("Rest%")
                    .ReadOnly = True
                    .Width = 40
                    ColSize = ColSize - 40
                    .DefaultCellStyle.Format = "n0"
                    .DefaultCellStyle.NullValue = 0
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                End With
            End If

            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            .Columns("InvType").Visible = False
            .Columns("CurrNo").Visible = False
            .Columns("LowRate").Visible = False

            With .Columns("Reference")
                .ReadOnly = True
                .Width = ColSize
            End With

        End With

    End Sub


    ''' <summary>
    ''' Puts the form into its editing layout. The unpaid-invoices grid replaces the paid one,
    ''' navigation, print and delete are disabled, the entry fields become editable, "all invoices"
    ''' is selected and the pay percentage is reset to 100.
    ''' </summary>
    Private Sub EnableButtons()
        grdDetailsUnpaid.Visible = True
        grdDetailsPaid.Visible = False
        btnDelete.Enabled = False
        btnPrint.Enabled = False
        btnViewList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        btnPayTo.Enabled = True
        txtPayDate.Enabled = True
        cboPayCurrency.Enabled = True
        btnPaidAll.Enabled = True
        btnPaidNothing.Enabled = True
        txtReference.ReadOnly = False
        txtPayNote.ReadOnly = False
        txtAmount.ReadOnly = False
        txtVat.ReadOnly = False
        txtAmountRate.ReadOnly = False
        btnUnpaidINV.Visible = False
        PanelPay.Enabled = True
        txtPaidAvg.Visible = True
        txtPaidAvg.Enabled = True
        lblPaidAvg.Visible = True
        lblPaidAvgLL.Visible = True
        lblTotalRest.Visible = True
        txtTotalRest.Visible = True
        lblRestLL.Visible = True
        GrBoxUnpaidInv.Visible = True
        rBtnAllInv.Checked = True
        nupPayPercent.Visible = True
        nupPayPercent.Value = 100
        lblPercent.Visible = True
        grBxDownPayment.Visible = True
        btnRemarks.Visible = False

    End Sub

    ''' <summary>
    ''' Returns the form to its browsing layout, the reverse of EnableButtons. Delete is enabled
    ''' without condition here, so the security characters 22 and 23 are checked again afterwards to
    ''' take back Modify or Delete from users without those rights.
    ''' </summary>
    Private Sub DisableButtons()
        rBtnInvoices.Checked = True
        grdDetailsUnpaid.Visible = False
        grdDetailsPaid.Visible = True
        btnDelete.Enabled = True
        btnPrint.Enabled = True
        btnViewList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        btnPayTo.Enabled = False
        txtPayDate.Enabled = False
        cboPayCurrency.Enabled = False
        btnPaidAll.Enabled = False
        btnPaidNothing.Enabled = False
        txtCompName.ReadOnly = True
        txtReference.ReadOnly = True
        txtPayNote.ReadOnly = True
        txtAmount.ReadOnly = True
        txtVat.ReadOnly = True
        txtAmountRate.ReadOnly = True
        btnUnpaidINV.Visible = False
        PanelPay.Enabled = False
        txtPaidAvg.Visible = True
        txtPaidAvg.Enabled = False
        lblPaidAvg.Visible = True
        lblPaidAvgLL.Visible = True
        lblTotalRest.Visible = True
        txtTotalRest.Visible = True
        lblRestLL.Visible = True
        If pCurrentSecurity.Substring(22, 1) = 0 Then Me.btnModify.Enabled = False
        If pCurrentSecurity.Substring(23, 1) = 0 Then Me.btnDelete.Enabled = False
        GrBoxUnpaidInv.Visible = False
        nupPayPercent.Visible = False
        lblPercent.Visible = False
        grBxDownPayment.Visible = False
        btnRemarks.Visible = True
    End Sub

    ''' <summary>
    ''' Colours each invoice row: red when Rest is 0, blue when Rest differs from Amount. Rows
    ''' matching neither keep whatever colour they already had. When CalcTotals is set, it also sums
    ''' Amount and Paid across all rows and refreshes the total fields.
    ''' </summary>
    Private Sub ChangeRowsColor(ByVal CalcTotals As Boolean, ByVal pGrd As DataGridView)
        Dim TotalAmount, TotalPaid As Decimal
        Dim index As Integer
        TotalAmount = 0
        TotalPaid = 0

        With pGrd

            For index = 0 To .RowCount - 1
                If CalcTotals Then
                    TotalAmount += .Rows(index).Cells("Amount").Value
                    ' A null Paid is skipped, while Amount is added without a null check.
                    If Not IsDBNull(.Rows(index).Cells("Paid").Value) Then TotalPaid += .Rows(index).Cells("Paid").Value
                End If

                If .Rows(index).Cells("Rest").Value = 0 Then
                    .Rows(index).DefaultCellStyle.ForeColor = Color.Red
                Else
                    If .Rows(index).Cells("Rest").Value <> .Rows(index).Cells("Amount").Value Then
                        .Rows(index).DefaultCellStyle.ForeColor = Color.Blue
                    End If
                End If
            Next
        End With

        If CalcTotals Then
            ' The total paid is multiplied by the last rate of the selected pay currency and
            ' divided by txtRate. For example, 100 paid at a last rate of 3.5 with txtRate 1 gives
            ' "350.00". A txtRate of 0 or an empty txtRate fails here.
            txtTotal.Text = (CDec(Convert.ToDouble(TotalPaid) * SelectLastRate(CInt(cboPayCurrency.SelectedValue)) / Convert.ToDouble(CDec(txtRate.Text)))).ToString("n2")
            lblLL1.Text = cboPayCurrency.Text
            ' The remaining amount is the difference of the two sums; for example, amounts of 500
            ' with 100 paid show "400.00".
            txtTotalRest.Text = (TotalAmount - TotalPaid).ToString("n2")
            lblRestLL.Text = cboPayCurrency.Text
            lblPaidAvgLL.Text = cboPayCurrency.Text
            txtAmount.Text = CDec(RestAmountToPay()).ToString("n2")


        End If

        txtTotItems.Text = pGrd.Rows.Count
    End Sub



#End Region


    ''' <summary>
    ''' Places the form at the top-left corner and adds the MPay item, in blue, to the main menu's
    ''' status strip. The edit buttons are hidden when pLocType is 1 or 2. The currency lists are
    ''' filled before FillPayTitle and ShowPosition, and the form then opens on the last record
    ''' (Count - 1).
    ''' </summary>
    Private Sub Payments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Location = New System.Drawing.Point(0, 0)

        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MPay})
        MainMenu.MPay.ForeColor = Color.Blue

        If pLocType = 1 Or pLocType = 2 Then
            btnNew.Visible = False
            btnModify.Visible = False
            btnDelete.Visible = False
        End If

        FillCboCurrency(cboPayCurrency, False)
        FillCboCurrency(cboAmountCurr, False)
        FillPayTitle()

        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        ' This format shows between two and six decimals: 3.5 becomes "3.50" and 3.123456 stays
        ' "3.123456".
        txtAmountRate.Text = SelectLastRate(CInt(Me.cboAmountCurr.SelectedValue)).ToString("#,##0.00####")

        ' A 0 in config character 0 hides all currency selection and labels; a 0 in character 4
        ' hides the VAT field, its label and its currency list.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            lblCurrency.Visible = False
            lblRate.Visible = False
            cboPayCurrency.Visible = False
            txtRate.Visible = False
            cboAmountCurr.Visible = False
            lblRestLL.Visible = False
            lblPaidAvgLL.Visible = False
            lblLL1.Visible = False
        End If

        If pCurrentConfig.Substring(4, 1) = 0 Then
            txtVat.Visible = False
            lblVat.Visible = False
            cboVatCurr.Visible = False
        End If

        If pUserAdmin Then
            btnRenumbering.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Rewrites the settlement lines of the current payment from DTPayPayment. AcceptChanges first
    ''' removes rows marked as deleted and commits edits, so the loop below only sees the lines that
    ''' should be kept.
    ''' </summary>
    Private Sub SavePayPayment()
        With DTPayPayment
            .AcceptChanges()
        End With

        ' Deletes the checks tied to this payment's type 5 lines before deleting the lines
        ' themselves, because the first DELETE finds those checks by joining through PaySettl. If
        ' this batch fails, nothing is inserted.
        Dim cmdSaveChecks As New SqlCommand
        With cmdSaveChecks
            .Connection = objConn
            .CommandText = "DELETE FROM Checks FROM PaySettl a INNER JOIN Checks b ON a.CheckId = b.CheckId" & _
                           " WHERE a.PayNo = @PayNo AND a.PayYear = @PayYear AND a.Type = 5 AND a.CheckId <> 0 ; " & _
                           " DELETE FROM PaySettl WHERE PayNo = @PayNo AND PayYear = @PayYear; "
            .Parameters.AddWithValue("@PayNo", Me.txtPayNo.Text)
            .Parameters.AddWithValue("@PayYear", Me.txtPayYear.Text)
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch SQLexc As SqlException
                MsgBox(SQLexc.Message)
                objConn.Close()
                Exit Sub
            End Try
        End With
        objConn.Close()

        Dim cmdSavePaySettl As New SqlCommand

        With cmdSavePaySettl
            .Connection = objConn
            ' Each remaining row is inserted again. A type 5 row first gets a new check under a
            ' fresh id from FillCheckAutoNbr, so old check ids are not reused.
            For Trans As Integer = 0 To DTPayPayment.Rows.Count - 1

                Dim NewCheckId As Integer = 0
                ' Type is compared as text against 5 through implicit conversion.
                If DTPayPayment.Rows(Trans).Item("Type").ToString() = 5 Then

                    NewCheckId = FillCheckAutoNbr()
                    .CommandText = "INSERT INTO Checks " & _
                    "       (CheckId, InOut, AccNo, BankNo, ToOrder, BankName, CheckNo, CheckDate, CheckDateValue, CheckDateSent, Amount, Currency, CheckReturn, WareNo)" & _
                    " VALUES (@CheckId, @InOut, @AccNo, @BankNo, @ToOrder, NULL, @CheckNo, @CheckDate, @CheckDateValue, @CheckDateValue, @Amount, @Currency, 0, @WareNo); "
                    With .Parameters
                        .Clear()
                        .AddWithValue("@CheckId", NewCheckId)
                        .AddWithValue("@InOut", "Out")
                        .AddWithValue("@AccNo", DTPayPayment.Rows(Trans).Item("AccNo"))
                        .AddWithValue("@BankNo", DTPayPayment.Rows(Trans).Item("BankNo"))
                        ' An 'Account' line stores a null ToOrder and CheckNo. This is the case
                        ' FillgrdPaySettlment turns back into 'Account' on reload, so the label
                        ' survives a save. The check's value date and sent date both take the
                        ' payment date, and WareNo comes from the first pDTConfig row.
                        If DTPayPayment.Rows(Trans).Item("TypeName") = "Account" Then
                            .AddWithValue("@ToOrder", DBNull.Value)
                            .AddWithValue("@CheckNo", DBNull.Value)
                        Else
                            .AddWithValue("@ToOrder", DTPayPayment.Rows(Trans).Item("ToOrder"))
                            .AddWithValue("@CheckNo", DTPayPayment.Rows(Trans).Item("CheckNo"))
                        End If
                        .AddWithValue("@CheckDate", DTPayPayment.Rows(Trans).Item("CheckDate"))
                        .AddWithValue("@CheckDateValue", Me.txtPayDate.Value.Date)
                        .AddWithValue("@Amount", DTPayPayment.Rows(Trans).Item("Amount"))
                        .AddWithValue("@Currency", DTPayPayment.Rows(Trans).Item("CurrNo"))
                        .AddWithValue("@WareNo", pDTConfig.Rows(0).Item("WareNo"))
                    End With
                    objConn.Open()
                    Try
                        .ExecuteNonQuery()
                    Catch SQLexc As SqlException
                        MessageBox.Show(SQLexc.Message & "Error 3,1")
                        objConn.Close()
                        ' When the check insert fails, Continue For skips this row's settlement
                        ' insert as well, so the line is not saved.
                        Continue For
                    End Try
                    objConn.Close()
                End If

                .CommandText = "INSERT INTO PaySettl " & _
                     "       (PayNo, PayYear, Type, Amount, CurrNo, Rate, CheckId, CardNo, FromCash, PartNo)" & _
                     " VALUES (@PayNo, @PayYear, @Type, @Amount, @CurrNo, @Rate, @CheckId, @CardNo, @FromCash, @PartNo); "
                With .Parameters
                    .Clear()
                    .AddWithValue("@PayNo", Me.txtPayNo.Text)
                    .AddWithValue("@PayYear", Me.txtPayYear.Text)
                    .AddWithValue("@Type", DTPayPayment.Rows(Trans).Item("Type"))
                    .AddWithValue("@Amount", DTPayPayment.Rows(Trans).Item("Amount"))
                    .AddWithValue("@CurrNo", DTPayPayment.Rows(Trans).Item("CurrNo"))
                    .AddWithValue("@Rate", DTPayPayment.Rows(Trans).Item("Rate"))
                    ' Non-check lines keep a CheckId of 0, which the CheckId <> 0 filters in the
                    ' queries above leave out.
                    .AddWithValue("@CheckId", NewCheckId)
                    .AddWithValue("@CardNo", DTPayPayment.Rows(Trans).Item("CardNo"))
                    .AddWithValue("@FromCash", DTPayPayment.Rows(Trans).Item("FromCash"))
                    .AddWithValue("@PartNo", DTPayPayment.Rows(Trans).Item("PartNo"))
                End With
                objConn.Open()
                Try
                    ' Each INSERT runs on its own. A failure shows a message ending in "Error 3",
                    ' and the loop goes on with the next row while the rows already written stay
                    ' saved.
                    .ExecuteNonQuery()
                Catch SQLexc As SqlException
                    MessageBox.Show(SQLexc.Message & "Error 3")
                End Try
                objConn.Close()

            Next
        End With
    End Sub



End Class

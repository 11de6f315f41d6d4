' Loads journal vouchers from SQL Server into the form and keeps the header controls, the details
' grid and the totals in step with the current voucher. FillNoYear builds the list of voucher keys
' that the currency manager moves through. ShowPosition reads the key at the current position,
' fills the header and then the grid, whose keys it reads back from the header text boxes,
' recomputes the totals and sets which edit buttons are enabled. CalculateTotals reads the grid
' and the rate label, and ValidateBeforeSave reads the text it leaves behind. All queries share
' objConn: Fill opens and closes a closed connection itself, and only CalculateTotals opens it
' explicitly.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Journal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every voucher key in year, number and reference order, with a null JnvRef read as 0.
    ''' The view and the currency manager are rebuilt over the table, so ShowPosition has to be
    ''' called afterwards to show a record. On a SQL error only the message is shown, and the
    ''' cleared table stays empty.
    ''' </summary>
    Private Sub FillNoYear()

        '// Recreate The Adapter
        '//-----------------------------
        Dim DAObj As New SqlDataAdapter

        '// Empty Our Datatable For Re-Use
        '//-----------------------------------------
        DTNoYear.Clear()

        With DAObj
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT JnvNo, JnvYear, COALESCE(JnvRef,0) AS JnvRef FROM JnvTitle " & _
                               "ORDER BY JnvYear, JnvNo, JnvRef "
            End With
            Try
                .Fill(DTNoYear)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        '// The Dataview Follow The Datatable Changes
        '//-------------------------------------------------------
        DVNoYear = New DataView(DTNoYear)
        ' BindingContext hands out one manager per data source object, so the manager is fetched
        ' again for the new view.
        objCurrencyManager = BindingContext.Item(DVNoYear)
        '// Check If There Are Rows In DTNoYear To Enable Modifing And Deleting
        '//--------------------------------------------------------------------------
        If DTNoYear.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnViewList.Enabled = False
            btnPrint.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Shows the header of one voucher in the form's controls. pJnvRef is compared with the
    ''' null-as-0 reference, so "0" selects vouchers whose JnvRef is null or 0.
    ''' </summary>
    Private Sub FillJvnTitle(ByVal pJnvNo As Integer, ByVal pJnvYear As Integer, ByVal pJnvRef As String)

        Dim DaJnvTitle As New SqlDataAdapter
        Dim dt As New DataTable

        With DaJnvTitle
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT JnvNo, JnvYear, JnvMonth, JnvDate, JnvType, JnvReference," & _
                               " JnvRemark, JnvCurrNo, JnvRate, Posted, COALESCE(JnvRef,0) AS JnvRef" & _
                               " FROM JnvTitle" & _
                               " WHERE JnvNo = @JnvNo AND JnvYear = @JnvYear" & _
                                   " AND COALESCE(JnvRef,0) = @JnvRef "
                .Parameters.AddWithValue("@JnvNo", pJnvNo)
                .Parameters.AddWithValue("@JnvYear", pJnvYear)
                .Parameters.AddWithValue("@JnvRef", pJnvRef)
            End With
            Try
                .Fill(dt)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        With dt
            ' When no row matches, the header shows the requested keys and its other fields are cleared.
            If .Rows.Count <> 0 Then

                With .Rows(0)

                    ' These assignments rely on VB's implicit conversion of the row's values.
                    ' ShowPosition reads txtInvNo, txtInvYear and txtJnvRef back to load the
                    ' detail lines.
                    txtInvNo.Text = .Item("JnvNo")
                    txtInvYear.Text = .Item("JnvYear")
                    nupPeriod.Value = .Item("JnvMonth")
                    txtJnvRef.Text = .Item("JnvRef")
                    txtReference.Text = .Item("JnvReference")
                    txtDate.Value = .Item("JnvDate")
                    ' The rate is shown with at least two decimals and its full precision, and
                    ' CalculateTotals divides by this text.
                    lblRate.Text = CDec(.Item("JnvRate")).ToString("#,##0.00##########################")
                    txtRemark.Text = .Item("JnvRemark").ToString
                    ' SelectedValue picks the combo item whose value member equals the stored
                    ' number.
                    cboCurrency.SelectedValue = .Item("JnvCurrNo")
                    cboVoucherType.SelectedValue = .Item("JnvType")
                    ckPosted.Checked = .Item("Posted")

                End With

            Else

                ' In this branch cboCurrency, cboVoucherType and nupPeriod keep the values of the
                ' previous voucher.
                txtInvNo.Text = pJnvNo.ToString
                txtInvYear.Text = pJnvYear.ToString
                txtJnvRef.Text = pJnvRef
                txtReference.Text = ""
                txtDate.Value = Date.Today
                lblRate.Text = ""
                txtRemark.Text = ""
                ckPosted.Checked = False

            End If
        End With

    End Sub

    ''' <summary>
    ''' Replaces DTJnvDetails with a new table of detail lines and binds it to grdDetails. Accounts
    ''' are left-joined, so a line whose AccId is not in ChartAcc still appears with a null Account
    ''' No. Currencies are inner-joined, so a line whose AmountCurr has no Currencys row is left
    ''' out. DAJnvDetails keeps this select command after the call.
    ''' </summary>
    Private Sub FillGrdDetails(ByVal pJnvNo As Integer, ByVal pJnvYear As Integer, ByVal pJnvRef As String)

        DTJnvDetails = New DataTable

        With DAJnvDetails
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.AccId, LTRIM(b.AccNo) + ' : ' + LTRIM(b.AccName) AS 'Account No', " & _
 "a.TypeNo, CONVERT(decimal(18,2),a.Amount) AS Amount, c.CurrNo,  " & _
 "      a.AmountRate AS 'Rate', COALESCE(a.Exchange,0.00) AS Exchange, a.AccDesc AS 'Description', a.Id, b.SubAccMap " & _
 "FROM   JnvDetails a LEFT OUTER JOIN ChartAcc b ON a.AccId = b.AccId " & _
 "INNER JOIN Currencys c ON a.AmountCurr = c.CurrNo " & _
 "WHERE  a.JnvYear = @JnvYear AND a.JnvNo = @JnvNo AND COALESCE(a.JnvRef,0) = @JnvRef " & _
 "ORDER BY a.TypeNo "

                With .Parameters
                    .AddWithValue("@JnvNo", pJnvNo)
                    .AddWithValue("@JnvYear", pJnvYear)
                    .AddWithValue("@JnvRef", pJnvRef)
                End With
            End With

            Try
                .Fill(DTJnvDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

            With grdDetails
                ' Mono drops the columns made for the last table, layout and all, and makes new
                ' ones after the button and list columns: so each table is bound to a grid with no
                ' column and laid out again.
                .Columns.Clear()
                .DataSource = DTJnvDetails

                ' Fill returns the schema even when there are no rows, so this column is present
                ' then too. If the query failed, the table has no columns and ResizeColumns is
                ' skipped, so no button or combo columns are added.
                If .Columns.Contains("SubAccMap") = True Then
                    .Columns("SubAccMap").Visible = False
                    ResizeColumns()
                End If

                Dim i As Integer
                ' Rows are coloured by side, TypeNo 1 blue and 2 red, matching the Debit/Credit
                ' lookup built in ResizeColumns. The comparison with a string relies on VB's
                ' late-bound conversion of the cell value.
                For i = 0 To .RowCount - 1
                    If .Rows(i).Cells("TypeNo").Value = "1" Then
                        .Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                    ElseIf .Rows(i).Cells("TypeNo").Value = "2" Then
                        .Rows(i).DefaultCellStyle.ForeColor = Color.Red
                    End If
                Next i
            End With

        End With

    End Sub

    ''' <summary>
    ''' Computes the local and foreign totals from the grid, then asks the server for the exchange
    ''' differences. An empty rate label is set to "1" first so the divisions below have a divisor;
    ''' a rate of 0 makes them throw.
    ''' </summary>
    Private Sub CalculateTotals()

        If lblRate.Text.Length = 0 Then
            lblRate.Text = 1
        End If

        Dim TotalDebitLL As Decimal = 0
        Dim TotalCreditLL As Decimal = 0

        Dim TotalDebitUS As Decimal = 0
        Dim TotalCreditUS As Decimal = 0

        Dim TotalExchange As Decimal = 0

        ' Each counted grid row adds one INSERT whose parameters end in the row index, so row 3
        ' uses @Amount3 to @TypeNo3 and names never collide. The table variable stores Amount and
        ' CurrRate as decimal(18,2), so line rates are rounded to two decimals there.
        Dim sqlDebut As String = "DECLARE @tbTemp AS table(Amount decimal(18,2), CurrRate decimal(18,2), CurrNo integer, TypeNo integer) "
        Dim tempParams As New List(Of SqlParameter)

        With grdDetails
            Dim i As Integer
            For i = 0 To .RowCount - 1
                ' Rows with AccId 0, such as the blank line from AddNewGrdRow, are left out of
                ' both the totals and the exchange query. The local amount is Amount times Rate:
                ' 100 at a rate of 1,500 adds 150,000 to the debit total when TypeNo is 1.
                If .Rows(i).Cells("AccId").Value <> 0 Then

                    If .Rows(i).Cells("TypeNo").Value = 1 Then
                        TotalDebitLL += .Rows(i).Cells("Amount").Value * .Rows(i).Cells("Rate").Value
                    ElseIf .Rows(i).Cells("TypeNo").Value = 2 Then
                        TotalCreditLL += .Rows(i).Cells("Amount").Value * .Rows(i).Cells("Rate").Value
                    End If

                    TotalExchange += .Rows(i).Cells("Exchange").Value

                    sqlDebut = sqlDebut & "INSERT INTO @tbTemp VALUES(@Amount" & i & ",@Rate" & i & _
                    ",@CurrNo" & i & ",@TypeNo" & i & "); "
                    tempParams.Add(New SqlParameter("@Amount" & i, .Rows(i).Cells("Amount").Value))
                    tempParams.Add(New SqlParameter("@Rate" & i, .Rows(i).Cells("Rate").Value))
                    tempParams.Add(New SqlParameter("@CurrNo" & i, .Rows(i).Cells("CurrNo").Value))
                    tempParams.Add(New SqlParameter("@TypeNo" & i, .Rows(i).Cells("TypeNo").Value))

                End If
            Next i
        End With


        txtTotDebitLL.Text = TotalDebitLL.ToString("n2")
        txtTotCreditLL.Text = TotalCreditLL.ToString("n2")
        ' Each total is rounded to two decimals through its n2 text before the subtraction, so the
        ' difference agrees with the shown totals. For example, a debit of 1,000.004 and a credit
        ' of 1,000.001 both show 1,000.00, and the difference is 0.00. ShowPosition and
        ' ValidateBeforeSave read this text.
        txtDifferenceLL.Text = (CDec(TotalCreditLL.ToString("n2")) - CDec(TotalDebitLL.ToString("n2"))).ToString("n2")

        ' Foreign totals are local totals divided by the voucher rate as shown: 150,000 / 1,500
        ' = 100.00.
        txtTotDebitUS.Text = (TotalDebitLL / CDec(lblRate.Text)).ToString("n2")
        txtTotCreditUS.Text = (TotalCreditLL / CDec(lblRate.Text)).ToString("n2")
        ' Uses the same rounded local difference, divided by the voucher rate.
        txtDifferenceUS.Text = ((CDec(TotalCreditLL.ToString("n2")) - CDec(TotalDebitLL.ToString("n2"))) / _
                              CDec(lblRate.Text)).ToString("n2")

        '//  Calculate Diffenece of exchange
        '//------------------------------------
        Dim DebitExchange As Double
        Dim CreditExchange As Double

        '//Create sqlAdapter To Read Diffenece of exchange
        '//-------------------------------------------------
        Dim DAView As New SqlDataAdapter
        Dim DTView As New DataTable

        With DAView
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' For each currency, the CTE keeps the Rates rows dated on the latest DateRate
                ' within the voucher date's year. Each side's difference is its amounts at the
                ' line rates minus its amounts at those latest rates, using 1 where a currency has
                ' no rate that year. For example, a debit of 100 at 1,500 against a latest rate of
                ' 1,520 gives 150,000 − 152,000 = −2,000. A side with no lines gives 0.00.
                .CommandText = sqlDebut + " ;WITH ViewLastRateByYear AS ( " & _
                "     SELECT a.* " & _
                "     FROM Rates a INNER JOIN " & _
                "           (SELECT CurrNo, MAX(DateRate) AS DateRate " & _
                "            FROM Rates " & _
                "            WHERE YEAR(DateRate) = @Year " & _
                "            GROUP BY CurrNo) b ON a.CurrNo = b.CurrNo AND a.DateRate = b.DateRate) " & _
                " SELECT COALESCE((SELECT SUM(a.Amount*a.CurrRate) - SUM(a.Amount*COALESCE(b.CurrRate,1)) " & _
                "        FROM @tbTemp a LEFT OUTER JOIN ViewLastRateByYear b ON a.CurrNo = b.CurrNo " & _
                "        WHERE TypeNo = 1),0.00) AS DebitExchange" & vbTab & "        , " & _
                "       COALESCE((SELECT SUM(a.Amount*a.CurrRate) - SUM(a.Amount*COALESCE(b.CurrRate,1)) " & _
                "        FROM @tbTemp a LEFT OUTER JOIN ViewLastRateByYear b ON a.CurrNo = b.CurrNo " & _
                "        WHERE TypeNo = 2),0.00) AS CreditExchange "

                .Parameters.AddWithValue("@Year", txtDate.Value.Year)
                .Parameters.AddRange(tempParams.ToArray())
            End With
            ' The connection is opened here, so Fill leaves it open, and both paths below must
            ' close it.
            objConn.Open()
            Try
                .Fill(DTView)
            Catch ex As Exception
                ' Any failure of the query lands here. The error is shown and the exchange boxes
                ' are cleared.
                MsgBox(ex.Message)
                txtDiffOfExchDebit.Text = ""
                txtDiffOfExchCredit.Text = ""
                txtDiffOfExchTotal.Text = ""
                objConn.Close()
                Exit Sub
            End Try

            objConn.Close()

        End With

        With DTView
            If .Rows.Count > 0 Then
                DebitExchange = .Rows(0).Item("DebitExchange")
                CreditExchange = .Rows(0).Item("CreditExchange")

                txtDiffOfExchDebit.Text = CDec(DebitExchange).ToString("n2")
                txtDiffOfExchCredit.Text = CDec(CreditExchange).ToString("n2")
                ' The total is the debit difference minus the credit difference: −2,000 and 500
                ' give −2,500.
                txtDiffOfExchTotal.Text = CDec(DebitExchange - CreditExchange).ToString("n2")

            Else
                txtDiffOfExchDebit.Text = "0.00"
                txtDiffOfExchCredit.Text = "0.00"
                txtDiffOfExchTotal.Text = "0.00"

            End If
        End With

    End Sub

    ''' <summary>
    ''' Shows the voucher at the currency manager's position. The header must be filled before the
    ''' grid because the grid keys are read back from the header text boxes. With no vouchers, the
    ''' key 0, 0, "0" is loaded, so the header is cleared unless such a voucher exists.
    ''' </summary>
    Private Sub ShowPosition()

        If objCurrencyManager.Count = 0 Then
            FillJvnTitle(0, 0, 0)
            FillGrdDetails(0, 0, 0)
        Else

            FillJvnTitle(DVNoYear(BindingContext(DVNoYear).Position).Row.Item("JnvNo"), _
                        DVNoYear(BindingContext(DVNoYear).Position).Row.Item("JnvYear"), _
                        DVNoYear(BindingContext(DVNoYear).Position).Row.Item("JnvRef"))

            FillGrdDetails(CInt(txtInvNo.Text), CInt(txtInvYear.Text), txtJnvRef.Text)

        End If

        ' The position is zero-based, so the first of 12 records shows "1 of 12".
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & CStr(objCurrencyManager.Count)
        ' lblCurr1 shows the first currency in the combo list, and lblCurr2 shows the voucher's
        ' own currency.
        lblCurr1.Text = cboCurrency.Items(0).item("CurrSymb").ToString
        lblCurr2.Text = cboCurrency.Text

        CalculateTotals()

        ' Vouchers dated on or before pLockDate cannot be created, modified or deleted here.
        ' Otherwise, full editing is allowed when the reference is "0" or both differences are
        ' non-zero. In every other case only New stays enabled and btnEdit is shown. Or evaluates
        ' both sides, so both difference texts are always parsed.
        If txtDate.Value.Date <= pLockDate Then
            btnNew.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnEdit.Visible = False
        Else
            If txtJnvRef.Text = "0" Or (CDec(txtDifferenceLL.Text) <> 0 And CDec(txtDifferenceUS.Text) <> 0) Then
                btnNew.Enabled = True
                btnModify.Enabled = True
                btnDelete.Enabled = True
                btnEdit.Visible = False
            Else
                btnNew.Enabled = True
                btnModify.Enabled = False
                btnDelete.Enabled = False
                btnEdit.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' AcceptChanges first marks every pending change in DTJnvDetails as committed, so an adapter
    ''' Update run afterwards would not see earlier edits, additions or deletions. The blank line
    ''' uses AccId 0, which CalculateTotals and ValidateBeforeSave skip until an account is set.
    ''' </summary>
    Private Sub AddNewGrdRow()

        '//  Add new Row to datatable
        '//-----------------------------------
        DTJnvDetails.AcceptChanges()

        Dim newRow As DataRow = DTJnvDetails.NewRow
        newRow("AccId") = 0
        newRow("Account No") = ""
        newRow("TypeNo") = 0
        newRow("Amount") = 0
        newRow("CurrNo") = 0
        newRow("Rate") = 0
        newRow("Exchange") = 0
        newRow("Description") = ""
        newRow("Id") = 0
        DTJnvDetails.Rows.Add(newRow)

        '//  Select the first cell of the current row
        '//--------------------------------------------
        grdDetails.CurrentCell = grdDetails.Rows(grdDetails.RowCount - 1).Cells("Account No")


    End Sub

    ''' <summary>
    ''' Adds the button and combo columns to grdDetails and lays out the bound columns.
    ''' FillGrdDetails calls it after each bind because it clears the columns first. The fixed
    ''' widths total 510 pixels, and the rest of the grid width, less 20, is split between
    ''' Description and Account No.
    ''' </summary>
    Private Sub ResizeColumns()

        '//  Setting columns' style
        '//--------------------------------
        With grdDetails

            AddBtnColumns(grdDetails, ColBtnAccount, "grdBtnAccount", "Account", "...", 60)

            ' The delete button's index is the column count taken after the account button has
            ' been added.
            AddBtnColumns(grdDetails, grdDetails.ColumnCount - 1, "grdBtnDelete", "", "x", 20)

            Dim DTReference As New DataTable
            ' Lookup for the Type combo: 1 is Debit and 2 is Credit, the same TypeNo values used
            ' by the totals and the row colours.
            With DTReference
                If .Columns.Count = 0 Then
                    .Columns.Add("No", Type.GetType("System.Int32"))
                    .Columns.Add("Type", Type.GetType("System.String"))

                    If .Rows.Count = 0 Then
                        Dim newRow As DataRow = .NewRow
                        newRow.Item(0) = "1"
                        newRow.Item(1) = "Debit"
                        .Rows.Add(newRow)
                        newRow = .NewRow
                        newRow.Item(0) = "2"
                        newRow.Item(1) = "Credit"
                        .Rows.Add(newRow)
                    End If
                End If
            End With

            '//'TypeNo', 'Type'
            '//----------------------------------
            AddComboBoxColumns(grdDetails, ColCboType, "TypeNo", "Type", DTReference, "No", "Type", 70)

            Dim Adp As SqlDataAdapter
            Adp = New SqlDataAdapter("SELECT CurrNo, CurrSymb FROM Currencys ORDER BY CurrNo;", objConn)

            Dim DTCurrs As New DataTable
            ' If the currencies fail to load, the combo column is still added, with an empty list.
            Try
                Adp.Fill(DTCurrs)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try


            '//   'CurrNo', 'CurrSymb'
            '//----------------------------------
            AddComboBoxColumns(grdDetails, ColCboCurrNo, "CurrNo", "Currency", DTCurrs, "CurrNo", "CurrSymb", 60)

            ' A grid 900 wide leaves 880 − 510 = 370, so Description and Account No get 185 each.
            ' The floor of 100 keeps each of them at least 50 wide.
            Dim VisibleColumnsWidths As Integer = .Width - 20

            '//  Hide Account Id Column
            '//------------------------------------------------
            With .Columns("AccId")
                .ReadOnly = True
                .Visible = False
            End With

            '//  Resize Type NO Column 
            '//----------------------------
            With .Columns("TypeNo")
                .ReadOnly = True
                .Width = 60
                VisibleColumnsWidths -= 60
            End With

            '//  Resize Amount Column
            '//--------------------------------------
            With .Columns("Amount")
                .Width = 120
                VisibleColumnsWidths -= 120
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("CurrNo")
                .ReadOnly = True
                .Width = 60
                VisibleColumnsWidths -= 60
            End With

            '//  Resize Rate Column
            '//---------------------------------------
            With .Columns("Rate")
                .ReadOnly = True
                .Width = 70
                VisibleColumnsWidths -= 70
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            '//  Resize Exchange Column
            '//-------------------------------------------
            With .Columns("Exchange")
                .HeaderText = "Exchange"
                .ReadOnly = True
                .Width = 120
                VisibleColumnsWidths -= 120
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            '//  Resize grdBtnDelete Column 
            '//----------------------------------
            With .Columns("grdBtnDelete")
                .Width = 20
                VisibleColumnsWidths -= 20
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.SelectionBackColor = Color.Red
            End With

            '//  Resize grdBtnAccount Column 
            '//--------------------------------------
            With .Columns("grdBtnAccount")
                .Width = 60
                VisibleColumnsWidths -= 60
            End With

            '//  Hide Id Column 
            '//--------------------------
            .Columns("Id").Visible = False

            If VisibleColumnsWidths < 100 Then VisibleColumnsWidths = 100

            With .Columns("Description")
                .ReadOnly = True
                ' Integer / 2 gives a Double, and assigning it to Width rounds to even, so 185.5
                ' becomes 186.
                .Width = VisibleColumnsWidths / 2
            End With

            With .Columns("Account No")
                .Width = VisibleColumnsWidths / 2
            End With

            Dim i As Integer
            ' Sorting is switched off for every column, so the grid rows keep the table's TypeNo
            ' order.
            For i = 0 To .Columns.Count - 1
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next i

            '//  Change grdDetails.AlternatingRowsDefaultCellStyle Element
            '//-------------------------------------------------------------------------
            Dim CellStyle As New DataGridViewCellStyle
            CellStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = CellStyle

        End With

    End Sub

    ''' <summary>
    ''' Returns True only when at least one line has an account, the local difference is zero and a
    ''' reference is entered. The first two checks run in turn, so only one of their messages shows.
    ''' The reference check runs regardless, so it can show a second message and move the focus to
    ''' the reference box. The difference is read from txtDifferenceLL, so CalculateTotals must have
    ''' run on the current grid.
    ''' </summary>
    Private Function ValidateBeforeSave() As Boolean

        Dim valid As Boolean = False

        '//  Checking account number
        '//-------------------------------
        Dim TotAcc As Integer = 0
        With grdDetails
            Dim i As Integer
            For i = 0 To .RowCount - 1
                If .Rows(i).Cells("AccId").Value <> 0 Then TotAcc += 1
            Next i
        End With

        If TotAcc = 0 Then
            MsgBox("You have to add Account number before saving", _
                          MsgBoxStyle.Information, "Attention")
            grdDetails.Focus()
            valid = False

        '//  Checking balance
        '//----------------------------
        ElseIf Convert.ToDecimal(txtDifferenceLL.Text) <> 0 Then
            MsgBox("Voucher with difference balance cannot be saved ", _
                          MsgBoxStyle.Information, "Attention")
            grdDetails.Focus()
            valid = False

        Else
            valid = True

        End If

        '//  Checking reference
        '//----------------------------
        If txtReference.TextLength = 0 Then
            MsgBox("You have to enter reference before saving", _
                          MsgBoxStyle.Information, "Attention")
            txtReference.Focus()
            valid = False
        End If

        Return valid


    End Function


End Class

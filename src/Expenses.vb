' The form browses expense headers one at a time, keyed by number and year, and shows each
' header's fields, its detail lines and its settlements. FillExpTitle loads the key list into
' DTNoYear and wraps it in DV, whose binding manager objCurrencyManager holds the current
' position. ShowPosition copies the key at that position into txtExpNo and txtExpYear, and every
' other loader reads those two text boxes as query parameters, so the key must be set before they
' run. EnableButtons and DisableButtons switch the form between an editing state and a browsing
' state, and single characters of pCurrentSecurity and pCurrentConfig, together with pLockDate,
' decide which buttons are offered.
Imports System.Data.SqlClient
Imports System.Math
Imports MultiLibrary
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class Expenses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows ExpTotal plus ExpTotalVat of the current header, filled by FillExpTitleData.
    ''' </summary>
    Friend WithEvents txtTotalTTC As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalTTC As System.Windows.Forms.Label
    ''' <summary>
    ''' Gets the header's currency text, as lblLL1 and lblLL2 do.
    ''' </summary>
    Friend WithEvents lblLL3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Bound by FillcboPaymentCategory to CatNo and CatName; its value comes from the header's
    ''' ExpTypeNo.
    ''' </summary>
    Friend WithEvents cboPaymentCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUnpaid As System.Windows.Forms.Button
    Friend WithEvents btnRemarks As System.Windows.Forms.Button

    ''' <summary>
    ''' The combos are filled before ShowPosition so that setting SelectedValue from a record finds
    ''' a match, and FillExpTitle must run before the position is set because it creates
    ''' objCurrencyManager.
    ''' </summary>
    Private Sub Expenses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MExpenses})
        MainMenu.MExpenses.ForeColor = Color.Blue
        AlvetraClass.FillCboCurrency(cboCurrency, False)
        AlvetraClass.FillCboCurrency(cboAmountCurr, False)
        FillCboType()
        FillExpTitle()
        FillcboPaymentCategory()
        ' The keys are ordered by year and then number, so the form opens on the last header in
        ' that order.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        ' The format keeps two to six decimals, so 1507.5 shows as "1,507.50" and 0.123456789 as
        ' "0.123457".
        txtAmountRate.Text = AlvetraClass.SelectLastRate(cboAmountCurr.SelectedValue).ToString("#,##0.00####")
        ' The renumbering button is only ever shown here, and only for admins.
        If AlvetraClass.pUserAdmin = True Then
            btnRenumbering.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: FillExpTitleData sets txtDate and cboType, which the lock-date check and
    ''' the grid visibility below depend on.
    ''' </summary>
    Private Sub ShowPosition()
        ' With no headers, a fixed key of 0 and 2000 is written so the loaders below still get
        ' parameters.
        If DV.Count = 0 Then
            txtExpNo.Text = "0"
            txtExpYear.Text = "2000"
        Else
            ' DV and objCurrencyManager share the same binding position, so this row is the one
            ' the navigation buttons point at.
            txtExpNo.Text = CStr(DV(Me.BindingContext(DV).Position).Row("ExpNo"))
            txtExpYear.Text = CStr(DV(Me.BindingContext(DV).Position).Row("ExpYear"))
        End If
        ' Shows a one-based position, e.g. "5 of 10" when the manager is at index 4 of 10 rows.
        txtRecordPosition.Text = CStr((objCurrencyManager.Position + 1)) & " of " & CStr(objCurrencyManager.Count)
        FillGrdExpensesDetails()
        FillExpTitleData()
        FillGrdExpensesDetails()
        FillGrdExpPayment()
        ' Config character 79 decides whether btnCheck is shown; the string character is compared
        ' with the number 1.
        If AlvetraClass.pCurrentConfig.Substring(79, 1) = 1 Then
            btnCheck.Visible = True
        Else
            btnCheck.Visible = False
        End If
        ' Security characters 82, 83 and 84 govern New, Modify and Delete; a "0" switches the
        ' button off.
        If AlvetraClass.pCurrentSecurity.Substring(82, 1) = 0 Then
            btnNew.Enabled = False
        End If
        If AlvetraClass.pCurrentSecurity.Substring(83, 1) = 0 Then
            btnModify.Enabled = False
        End If
        If AlvetraClass.pCurrentSecurity.Substring(84, 1) = 0 Then
            btnDelete.Enabled = False
        End If
        ' A header dated on or before pLockDate gets all three buttons disabled whatever the
        ' rights; otherwise a right of "1" turns each back on, so moving from a locked header to
        ' an open one restores them.
        If txtDate.Value.Date <= AlvetraClass.pLockDate Then
            btnNew.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            If AlvetraClass.pCurrentSecurity.Substring(82, 1) = 1 Then
                btnNew.Enabled = True
            End If
            If AlvetraClass.pCurrentSecurity.Substring(83, 1) = 1 Then
                btnModify.Enabled = True
            End If
            If AlvetraClass.pCurrentSecurity.Substring(84, 1) = 1 Then
                btnDelete.Enabled = True
            End If
        End If
    End Sub

#Region "Expense title section & payment section..."

    ''' <summary>
    ''' DTNoYear is cleared first so a reload does not duplicate keys; on an SQL error the message
    ''' is shown and whatever was read is kept.
    ''' </summary>
    Private Sub FillExpTitle()
        Dim DA As New SqlDataAdapter
        DTNoYear.Clear()
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT ExpNo, ExpYear FROM ExpTitle ORDER BY ExpYear, ExpNo "
            End With
            Try
                .Fill(DTNoYear)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ' A new DataView means a new binding manager, so objCurrencyManager has to be fetched
        ' again from BindingContext for the new view.
        DV = New DataView(DTNoYear)
        objCurrencyManager = Me.BindingContext(DV)
        ' With no headers, the form is put in the editing state and then the header inputs, Modify
        ' and Delete are switched off again.
        If DTNoYear.Rows.Count = 0 Then
            EnableButtons()
            btnModify.Enabled = False
            btnDelete.Enabled = False
            cboCurrency.Enabled = False
            txtDate.Enabled = False
            txtReference.ReadOnly = True
            Panel3.Enabled = False
            btnPayTo.Enabled = False
            txtCompName.ReadOnly = True
            cboType.Enabled = False
            txtExpNote.ReadOnly = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared connection itself and closes it on every path: after a failed open or
    ''' query, and after reading.
    ''' </summary>
    Private Sub FillExpTitleData()
        Dim dr As SqlDataReader
        Dim cmd As New SqlCommand
        With cmd
            .Connection = AlvetraClass.objConn
            .CommandText = "SELECT CategNo, SelectNo, SelectName, ExpReference, " & _
                    "ExpDate, ExpCurrency, ExpLowRate, ExpTotal, ExpTotalVat, ExpRef, ExpNote, " & _
                    "ExpTypeNo FROM ExpTitle WHERE ExpNo = @ExpNo AND ExpYear = @ExpYear "
            ' The key goes in as the text box strings, so a non-numeric text fails at the server
            ' and is reported by the Catch.
            .Parameters.AddWithValue("@ExpNo", txtExpNo.Text)
            .Parameters.AddWithValue("@ExpYear", txtExpYear.Text)
            Try
                AlvetraClass.objConn.Open()
                dr = .ExecuteReader
            Catch ex As SqlException
                MsgBox(ex.Message)
                AlvetraClass.objConn.Close()
                Exit Sub
            End Try
            ' If no header matches the key, every field keeps the values of the previously shown
            ' header.
            If dr.Read Then
                txtCompNo.Text = CStr(dr.Item("SelectNo"))
                txtCompName.Text = CStr(dr.Item("SelectName"))
                cboType.SelectedValue = dr.Item("CategNo")
                txtReference.Text = CStr(dr.Item("ExpReference"))
                txtDate.Value = CDate(dr.Item("ExpDate"))
                cboCurrency.SelectedValue = dr.Item("ExpCurrency")
                txtRate.Text = CStr(dr.Item("ExpLowRate"))
                txtExpNote.Text = CStr(dr.Item("ExpNote"))
                cboPaymentCategory.SelectedValue = dr.Item("ExpTypeNo")
                ' The detail grid is shown only for type 1 (Other) and 3 (Supplier) of the
                ' FillCboType list.
                If cboType.SelectedValue = 1 Or _
                    cboType.SelectedValue = 3 Then
                    grdExpDetails.Visible = True
                Else
                    grdExpDetails.Visible = False
                End If
                txtTotal.Text = CDec(dr.Item("ExpTotal")).ToString("n2")
                txtTotalVat.Text = CDec(dr.Item("ExpTotalVat")).ToString("n2")
                ' The two database values are added before conversion, e.g. 1000 and 110 give
                ' "1,110.00".
                txtTotalTTC.Text = (CDec(dr.Item("ExpTotal") + dr.Item("ExpTotalVat"))).ToString("n2")
                lblLL1.Text = cboCurrency.Text
                lblLL2.Text = cboCurrency.Text
                lblLL3.Text = cboCurrency.Text
            End If
            AlvetraClass.objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Builds a new DataTable on each call but reuses the form-level DAExpDetails, whose
    ''' SelectCommand is replaced each time. Only lines with InvTypeNo 1 are read, ordered by TypeNo
    ''' so debits come before credits.
    ''' </summary>
    Private Sub FillGrdExpensesDetails()
        DTExpDetails = New DataTable
        Dim i As Integer
        With DAExpDetails
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT a.AccId, LTRIM(b.AccNo) + ' : ' + LTRIM(b.AccName) AS 'Account No', a.TypeNo, " & _
                           "a.Amount, c.CurrSymb AS 'Currency', " & _
                           "       a.LowRate AS 'Rate', a.AccDesc AS 'Description', a.Id, a.CurrNo, b.SubAccMap " & _
                           "FROM   ExpDetails a INNER JOIN ChartAcc b ON a.AccId = b.AccId INNER JOIN Currencys c ON a.CurrNo = c.CurrNo " & _
                           "WHERE  a.ExpYear = @ExpYear AND a.ExpNo = @ExpNo AND InvTypeNo = 1 ORDER BY a.TypeNo "
                .Parameters.AddWithValue("@ExpNo", txtExpNo.Text)
                .Parameters.AddWithValue("@ExpYear", txtExpYear.Text)
            End With
            Try
                .Fill(DTExpDetails)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            ' Mono drops the columns made for the last table, layout and all, and makes new ones
            ' after the button and list columns: so each table is bound to a grid with no column
            ' and laid out again.
            grdExpDetails.Columns.Clear()
            grdExpDetails.DataSource = DTExpDetails
            ' If the fill fails, the table has no columns, so the column is checked for before it
            ' is hidden and the columns laid out.
            If grdExpDetails.Columns.Contains("SubAccMap") Then
                grdExpDetails.Columns("SubAccMap").Visible = False
                ResizeGrdExpColumns()
            End If
            ' Rows are coloured by TypeNo: 1 (Debit) in blue, 2 (Credit) in red, and any other
            ' value keeps the default colour.
            For i = 0 To grdExpDetails.RowCount - 1
                If grdExpDetails.Rows(i).Cells("TypeNo").Value = "1" Then
                    grdExpDetails.Rows(i).DefaultCellStyle.ForeColor = Color.Blue
                ElseIf grdExpDetails.Rows(i).Cells("TypeNo").Value = "2" Then
                    grdExpDetails.Rows(i).DefaultCellStyle.ForeColor = Color.Red
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Loads the header's settlements into DTExpPayment and lays out grdPayment.
    ''' </summary>
    Private Sub FillGrdExpPayment()
        Dim objDa As New SqlDataAdapter
        With objDa
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' The label is built per row: type 5 with a non-zero CheckId but no check number
                ' reads "Account", FromCash = 1 appends " from petty cash", and type 1 appends "
                ' from " plus the partner name, or " from Owner" when no partner joins. vChecks
                ' keeps only checks with a non-zero id and no TrsNo or TrsYear.
                .CommandText = "WITH vChecks AS (SELECT * FROM Checks WHERE CheckId <> 0 AND TrsNo IS NULL AND TrsYear IS NULL) " & _
                " SELECT (CASE WHEN b.Type = 5 AND e.CheckId <> 0 AND e.CheckNo IS NULL THEN 'Account' ELSE d.TypeName END)+ " & _
                "                  (CASE WHEN COALESCE(b.FromCash,0) = 1 THEN ' from petty cash' " & _
                "                        ELSE " & _
                "                     (CASE WHEN b.Type = 1 THEN ' from '+COALESCE(f.PartName,'Owner') " & _
                "                           ELSE '' END) " & _
                "                        END) AS TypeName, " & _
                "       b.Type, COALESCE(b.Amount,0) AS Amount, c.CurrSymb, b.CurrNo, COALESCE(b.Rate,1) AS Rate, " & _
                "       b.CheckId, b.CardNo, b.FromCash, e.CheckNo, e.CheckDate, e.ToOrder, e.BankNo, e.AccNo, b.PartNo" & _
                " FROM   ExpTitle a INNER JOIN ExpSettl b ON a.ExpNo = b.ExpNo AND a.ExpYear = b.ExpYear " & _
                "                  LEFT OUTER JOIN Currencys c ON b.CurrNo = c.CurrNo " & _
                "                  LEFT OUTER JOIN SettlType d ON b.Type = d.TypeNo " & _
                "                  LEFT OUTER JOIN vChecks e ON a.TWareNo = e.WareNo AND b.CheckId = e.CheckId " & _
                "                  LEFT OUTER JOIN tbPartners f ON b.PartNo = f.PartNo" & _
                " WHERE  b.ExpNo = @ExpNo AND b.ExpYear = @ExpYear "
                ' Empty key text is replaced by "0", and this also writes "0" back into the
                ' visible text boxes.
                If txtExpNo.TextLength = 0 Then
                    txtExpNo.Text = "0"
                End If
                If txtExpYear.TextLength = 0 Then
                    txtExpYear.Text = "0"
                End If
                .Parameters.AddWithValue("@ExpNo", txtExpNo.Text)
                .Parameters.AddWithValue("@ExpYear", txtExpYear.Text)
            End With
            Try
                ' The table is cleared before filling so rows do not build up across headers; on
                ' failure the method returns before the grid is touched.
                DTExpPayment.Clear()
                .Fill(DTExpPayment)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try
            With grdPayment
                ' Setting DataSource to Nothing first makes the grid rebuild its columns from the
                ' same table.
                .DataSource = Nothing
                .DataSource = DTExpPayment
                ' TypeName takes the width left over, e.g. a 400-pixel grid minus 100 for Amount
                ' and 50 for CurrSymb leaves 250.
                Dim intWidth As Integer = .Width
                .Columns("Type").Visible = False
                With .Columns("Amount")
                    .Width = 100
                    intWidth -= 100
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
                    ' The currency symbol column is shown only when config character 0 is "1";
                    ' otherwise its width stays with TypeName.
                    If AlvetraClass.pCurrentConfig.Substring(0, 1) = 1 Then
                        .Width = 50
                        intWidth -= 50
                        .Visible = True
                    End If
                End With
                .Columns("TypeName").Width = intWidth
            End With
        End With
    End Sub

    ''' <summary>
    ''' Fixes the header type list: 1 Other, 3 Supplier, 4 Client, 5 Employee and 6 Partner, with no
    ''' code 2. EnableButtons and FillExpTitleData compare against these numbers.
    ''' </summary>
    Private Sub FillCboType()
        Dim objDt As New DataTable
        Dim myRow As DataRow
        With objDt
            If .Columns.Count = 0 Then
                .Columns.Add("No", System.Type.GetType("System.Int32"))
                .Columns.Add("Type", System.Type.GetType("System.String"))
                If .Rows.Count = 0 Then
                    myRow = .NewRow
                    myRow(0) = "1"
                    myRow(1) = "Other"
                    .Rows.Add(myRow)
                    myRow = .NewRow
                    myRow(0) = "3"
                    myRow(1) = "Supplier"
                    .Rows.Add(myRow)
                    myRow = .NewRow
                    myRow(0) = "4"
                    myRow(1) = "Client"
                    .Rows.Add(myRow)
                    myRow = .NewRow
                    myRow(0) = "5"
                    myRow(1) = "Employee"
                    .Rows.Add(myRow)
                    myRow = .NewRow
                    myRow(0) = "6"
                    myRow(1) = "Partner"
                    .Rows.Add(myRow)
                End If
            End If
            With cboType
                .DataSource = objDt
                .DisplayMember = "Type"
                .ValueMember = "No"
            End With
        End With
    End Sub

    ''' <summary>
    ''' Row 0, "Paid on Account", is added before the PayCat rows; the ORDER BY sorts the whole
    ''' union by CatNo. A second Try reports a failure while binding instead of raising it.
    ''' </summary>
    Public Sub FillcboPaymentCategory()
        Dim objDa As New SqlDataAdapter("SELECT 0 AS CatNo, 'Paid on Account' AS CatName UNION ALL " & _
                              "SELECT CatNo, CatName FROM PayCat ORDER BY CatNo; ", AlvetraClass.objConn)
        Dim objDt As New DataTable
        Try
            objDa.Fill(objDt)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        Try
            With cboPaymentCategory
                .DataSource = objDt
                .DisplayMember = "CatName"
                .ValueMember = "CatNo"
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "Expenses Details Section..."

    ''' <summary>
    ''' Adds an account button column at index 0, a delete button at the end and a Debit/Credit
    ''' combo at index 3, then sizes the columns. The fixed widths (120, 60, 20 and 60) are taken
    ''' from the grid width minus 20, and the rest is split between Description and Account No. For
    ''' example, a 700-pixel grid leaves 680 - 260 = 420, or 210 each.
    ''' </summary>
    Private Sub ResizeGrdExpColumns()
        AlvetraClass.AddBtnColumns(grdExpDetails, 0, "grdBtnAccount", "Account", "...", 60)
        AlvetraClass.AddBtnColumns(grdExpDetails, grdExpDetails.ColumnCount, "grdBtnDelete", "", "x", 20)
        Dim objDt As New DataTable
        With objDt
            If .Columns.Count = 0 Then
                .Columns.Add("No", System.Type.GetType("System.Int32"))
                .Columns.Add("Type", System.Type.GetType("System.String"))
                If .Rows.Count = 0 Then
                    Dim myRow As DataRow
                    myRow = .NewRow
                    myRow(0) = "1"
                    myRow(1) = "Debit"
                    .Rows.Add(myRow)
                    myRow = .NewRow
                    myRow(0) = "2"
                    myRow(1) = "Credit"
                    .Rows.Add(myRow)
                End If
            End If
        End With
        ' The combo list is the Debit/Credit table just built, with No as value and Type as
        ' display text, at width 70.
        AlvetraClass.AddComboBoxColumns(grdExpDetails, 3, "TypeNo", "Type", objDt, "No", "Type", 70)
        Dim intWidth As Integer
        With grdExpDetails
            intWidth = .Width - 20
            With .Columns("AccId")
                .ReadOnly = True
                .Visible = False
            End With
            With .Columns("TypeNo")
                .ReadOnly = True
                .Visible = False
            End With
            With .Columns("Amount")
                .Width = 120
                intWidth -= 120
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0I
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Currency")
                .ReadOnly = True
                .Width = 60
                intWidth -= 60
            End With
            With .Columns("Rate")
                .ReadOnly = True
                .Visible = False
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0I
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("grdBtnDelete")
                .Width = 20
                intWidth -= 20
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.SelectionBackColor = Color.Red
            End With
            With .Columns("grdBtnAccount")
                .Width = 60
                intWidth -= 60
            End With
            .Columns("Id").Visible = False
            .Columns("CurrNo").Visible = False
            ' A floor of 100 keeps the two text columns usable: a 300-pixel grid would leave 20,
            ' which becomes 100, or 50 each.
            If intWidth < 100 Then intWidth = 100
            With .Columns("Description")
                .ReadOnly = True
                ' CInt rounds halves to even, so a remainder of 421 gives 210 to each column.
                .Width = CInt(intWidth / 2)
            End With
            With .Columns("Account No")
                .Width = CInt(intWidth / 2)
            End With
            Dim I As Integer
            ' Sorting is turned off so the rows keep the query's TypeNo order.
            For I = 0 To (.Columns.Count - 1)
                .Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            Next I
            Dim objCellStyle As New DataGridViewCellStyle
            objCellStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = objCellStyle
        End With
    End Sub

    ''' <summary>
    ''' AcceptChanges marks every existing row as Unchanged, so any edit made before this call no
    ''' longer shows as a pending change. The new row gets zeros and empty strings instead of nulls,
    ''' and the current cell moves to its Account No.
    ''' </summary>
    Private Sub AddNewGrdExpRow()
        DTExpDetails.AcceptChanges()
        Dim NewRow As DataRow = DTExpDetails.NewRow
        NewRow("AccId") = 0I
        NewRow("Account No") = ""
        NewRow("TypeNo") = 0I
        NewRow("Amount") = 0I
        NewRow("Currency") = ""
        NewRow("Rate") = 0I
        NewRow("Description") = ""
        NewRow("Id") = 0I
        NewRow("CurrNo") = 0I
        DTExpDetails.Rows.Add(NewRow)
        grdExpDetails.CurrentCell = grdExpDetails.Rows(grdExpDetails.RowCount - 1).Cells("Account No")
    End Sub

#End Region

#Region "Enable/ Disable button section..."

    ''' <summary>
    ''' Puts the form in the editing state: navigation, print, list and delete are switched off and
    ''' the header inputs are opened.
    ''' </summary>
    Private Sub EnableButtons()
        grdExpDetails.ReadOnly = False
        btnDelete.Enabled = False
        btnPrint.Enabled = False
        btnViewList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        txtReference.ReadOnly = False
        txtDate.Enabled = True
        cboCurrency.Enabled = True
        txtExpNote.ReadOnly = False
        txtTotalVat.ReadOnly = False
        Panel3.Enabled = True
        cboType.Enabled = True
        btnPayTo.Enabled = True
        cboPaymentCategory.Enabled = True
        ' For types above 2 (Supplier, Client, Employee, Partner), the company name is typed and
        ' the total is locked; for type 1 (Other), the total is typed and the name is locked.
        If cboType.SelectedValue > 2 Then
            txtTotal.ReadOnly = True
            txtCompName.ReadOnly = False
        Else
            txtTotal.ReadOnly = False
            txtCompName.ReadOnly = True
        End If
        btnRemarks.Visible = False
    End Sub

    ''' <summary>
    ''' A pending grid edit is committed if it can be, and cancelled otherwise; either way the grid
    ''' ends up read-only.
    ''' </summary>
    Private Sub DisableButtons()
        If grdExpDetails.CommitEdit(DataGridViewDataErrorContexts.Commit) = True Then
            grdExpDetails.ReadOnly = True
        Else
            grdExpDetails.CancelEdit()
            grdExpDetails.ReadOnly = True
        End If
        ' Delete is switched on here and may be switched off again by the right at position 84
        ' below.
        btnDelete.Enabled = True
        btnPrint.Enabled = True
        btnViewList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        ' Here the rights at positions 83 and 84 can only withdraw Modify and Delete. Neither is
        ' turned back on here.
        If AlvetraClass.pCurrentSecurity.Substring(83, 1) = 0 Then btnModify.Enabled = False
        If AlvetraClass.pCurrentSecurity.Substring(84, 1) = 0 Then btnDelete.Enabled = False
        txtReference.ReadOnly = True
        txtDate.Enabled = False
        cboCurrency.Enabled = False
        txtTotalVat.ReadOnly = True
        txtTotal.ReadOnly = True
        txtExpNote.ReadOnly = True
        Panel3.Enabled = False
        cboType.Enabled = False
        btnPayTo.Enabled = False
        txtCompName.ReadOnly = True
        cboPaymentCategory.Enabled = False
        ' The remarks button is shown only in the browsing state; EnableButtons hides it.
        btnRemarks.Visible = True
    End Sub

#End Region

End Class

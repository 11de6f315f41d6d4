' Loads and browses stock transfers between warehouses, feeding bound list controls and a details
' grid. FillTitles reads every transfer header into DTTitle and binds objCurrencyManager to a
' DataView over it. ShowPosition copies the header at the current position into the form controls,
' including txtInvNo and txtInvYear, which FillDetails then uses to load that transfer's lines
' into DTDetails and the grid. The warehouse, currency, employee and order lists are filled first,
' so the header values can be selected in them. Characters of the pCurrentConfig and
' pCurrentSecurity strings, plus pLocType and pLockDate, decide which controls and buttons are
' shown or enabled.
Option Strict Off
Imports System.Data.SqlServerCe
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports Crystal = CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Compatibility
Imports MultiLibrary.AlvetraClass
Imports MultiLibrary.VATPrintDotMatrixClass

Partial Public Class WTransfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The call order matters: cboWare1 must be filled before cboWare2, which exits when cboWare1
    ''' is empty and reads its selected value. FillTitles must create objCurrencyManager before its
    ''' position is set. ShowPosition must set txtInvNo and txtInvYear before FillDetails reads
    ''' them. DrawGrid runs after the grid has its data source.
    ''' </summary>
    Private Sub WTransfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MTrs})
        MainMenu.MTrs.ForeColor = Color.Blue
        EmptyTrsDetailTemp()
        FillandCboWare1()
        FillandCboWare2(False)
        FillCboCurrency(cboCurrency, False)
        FillCboEmp()
        FillTitles()
        ' The header query orders by year and then number, so the last position is the transfer
        ' with the highest number in the latest year.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
        DrawGrid()
        ' With Option Strict Off, the one-character string is compared as a number, so a "0" at
        ' index 0 of pCurrentConfig hides all the currency controls.
        If pCurrentConfig.Substring(0, 1) = 0 Then
            lblCurrency.Visible = False : lblRate.Visible = False : cboCurrency.Visible = False : txtRate.Visible = False : lblLL1.Visible = False : lblLL2.Visible = False : lblLL3.Visible = False
        End If
        ' A "0" at index 4 hides the net and VAT totals and their currency labels, leaving one
        ' total relabelled "Total:".
        If pCurrentConfig.Substring(4, 1) = 0 Then
            lblTotal.Visible = False : txtTotal.Visible = False : lblLL1.Visible = False : lblTotalVat.Visible = False : txtTotalVat.Visible = False : lblLL2.Visible = False : lblTotalTtc.Text = "    Total:"
        End If
        ' Index 37 of pCurrentSecurity sets the order-number controls both ways, so they are shown
        ' again when the flag is not "0".
        If pCurrentSecurity.Substring(37, 1) = 0 Then
            lblOrderNo.Visible = False : txtOrderNo.Visible = False : btnCompareWithOrder.Visible = False
        Else
            lblOrderNo.Visible = True : txtOrderNo.Visible = True : btnCompareWithOrder.Visible = True
        End If
        ' When pBelbeNor is True, the From and To labels get a leading asterisk, and
        ' FillandCboWare2 adds an "N/A" destination.
        If pBelbeNor = True Then
            lblFrom.Text = "*" & lblFrom.Text
            lblTo.Text = "*" & lblTo.Text
        End If
    End Sub
    ''' <summary>
    ''' Each call replaces DV and objCurrencyManager, so callers must set the position again
    ''' afterwards. In the query, Status becomes the text Confirmed or Waiting. A null TrsConfirm or
    ''' OrderNo becomes 0, and a RequestEmpNo of 0 falls back to EmpNo.
    ''' </summary>
    Private Sub FillTitles()
        Dim cmd As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
        With cmd
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT a.TrsNo, a.TrsYear, a.TrsDate, a.TrsCurrency, a.TrsLowRate, a.TrsTotal, a.WareNo1, a.WareNo2, " & _
                       "       (CASE WHEN a.TrsConfirm = 1 THEN CONVERT(char(12), 'Confirmed', 112) ELSE CONVERT(char(8), 'Waiting', 112) END) AS Status, " & _
                       "       COALESCE(a.TrsConfirm, 0) AS TrsConfirm, a.TrsRef, a.TrsNote, a.TrsTotalVat, a.TrsTotalTtc, a.TrsTotalWithVat, a.EmpNo, " & _
                       "       (CASE WHEN a.RequestEmpNo = 0 THEN a.EmpNo ELSE a.RequestEmpNo END) AS RequestEmpNo, COALESCE(a.OrderNo,0) AS OrderNo FROM TrsTitle a ORDER BY a.TrsYear, a.TrsNo "
            End With
            Try
                ' The table is cleared before the fill, so a failed fill leaves DTTitle empty and
                ' the empty-table branch below runs.
                DTTitle.Clear() : .Fill(DTTitle)
                DV = New DataView(DTTitle)
                objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With 'cmd
        ' With no transfers there is nothing to modify or delete. The header inputs are locked,
        ' and any lines left from an earlier transfer are cleared.
        If DTTitle.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            EnableButtons()
            cboCurrency.Enabled = False : cboWare1.Enabled = False : cboWare2.Enabled = False : txtTrsDate.Enabled = False : txtNote.ReadOnly = False
            btnImportPurchase.Visible = False
            DTDetails.Clear()
        End If
    End Sub 'FillTitles
    ''' <summary>
    ''' Loads the lines of the transfer whose number and year are in txtInvNo and txtInvYear, so
    ''' ShowPosition must have run for the wanted header. This method and FillDetailsTemp both
    ''' replace the select command of the shared DADetails adapter.
    ''' </summary>
    Private Sub FillDetails()
        With DADetails
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "Select a.ProdNumber As Code, b.ProdName As Description, a.ProdNote, Quantity As Qty, ExpDate As Expiry, Sizes.SzName+' - '+Colors.ColName AS 'Size & Color', " & _
                               "       a.Cost, a.Sale, a.VAT, (a.Cost  * Quantity) As 'Net Total', TrsType As 'Type', a.Id, a.Siz, a.Col, WareNo, PriceId FROM " & _
                               "  TrsDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "       LEFT OUTER JOIN Sizes  ON a.Siz = Sizes.SzNo " & _
                               "       LEFT OUTER JOIN Colors ON a.Col = Colors.ColNo WHERE " & _
                               " a.TrsNo = @InvNo AND a.TrsYear = @InvYear "

                .Parameters.AddWithValue("@InvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@InvYear", txtInvYear.Text)
            End With
            Try
                DTDetails.Clear() : .Fill(DTDetails)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With
        grdDetails.DataSource = DTDetails
        ' The second assignment overwrites the "0" with the line count, converted to text.
        txtTotItems.Text = "0" : txtTotItems.Text = DTDetails.Rows.Count
        txtTotQty.Text = 0
        Dim i As Int32
        For i = 0 To DTDetails.Rows.Count - 1
            ' With Option Strict Off, adding a number to the text adds numerically. For example,
            ' quantities 2 and 3 take the text from "0" to "2" and then to "5".
            txtTotQty.Text += DTDetails.Rows(i)("Qty")
        Next
        ' Confirm is enabled only when the sum of the grid's Net Total cells exactly equals the
        ' header TrsTotal. For example, lines of 10.00 and 15.50 give 25.50, which must match a
        ' TrsTotal of 25.50; an empty grid always disables it.
        If btnConfirm.Visible = True Then
            If grdDetails.RowCount <> 0 Then
                Dim lTotInvMod As Decimal = 0
                Dim lTotInvToll As Decimal = 0
                Dim lRowIND1 As Integer
                For lRowIND1 = 0 To grdDetails.RowCount - 1
                    lTotInvMod += grdDetails.Rows(lRowIND1).Cells("Net Total").Value
                Next
                Try
                    ' The header row is taken from DTTitle by the currency manager's position,
                    ' which matches only while DV keeps DTTitle's row order.
                    lTotInvToll = CDec(DTTitle.Rows(objCurrencyManager.Position).Item("TrsTotal"))
                Catch ex As SqlClient.SqlException
                    lTotInvToll = 0
                End Try
                If lTotInvMod = lTotInvToll Then btnConfirm.Enabled = True Else btnConfirm.Enabled = False
            Else
                btnConfirm.Enabled = False
            End If

        End If
    End Sub 'FillDetails
    ''' <summary>
    ''' Reads lines from BillDetailsTemp for this station and the current number and year. The
    ''' column aliases are the same as in FillDetails, so the grid keeps the same columns. The WHERE
    ''' test on b.ProdNumber drops lines whose product has no Stock row. Unlike FillDetails, it does
    ''' not recompute the item and quantity totals.
    ''' </summary>
    Private Sub FillDetailsTemp()
        With DADetails
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "Select a.ProdNumber As Code, b.ProdName As Description, a.Treatment AS ProdNote, a.Quantity As Qty, a.ExpDate As Expiry, " & _
                               "       Sizes.SzName+' - '+Colors.ColName AS 'Size & Color', a.Cost, a.Sale, a.VAT, " & _
                               "       (a.Cost * Quantity) As 'Net Total', a.BillType As 'Type', a.Id, a.Siz, a.Col, WareNo, PriceId FROM " & _
                               "BillDetailsTemp a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                               "                       LEFT OUTER JOIN Sizes  ON a.Siz = Sizes.SzNo " & _
                               "                       LEFT OUTER JOIN Colors ON a.Col = Colors.ColNo" & _
                               " WHERE b.ProdNumber IS NOT NULL AND a.StationId = @StationId AND a.BillNo = @InvNo AND a.BillYear = @InvYear "

                .Parameters.AddWithValue("@InvNo", txtInvNo.Text)
                .Parameters.AddWithValue("@InvYear", txtInvYear.Text)
                ' The station key joins PcName with "Transfer"; a PcName of PC1 gives PC1Transfer.
                .Parameters.AddWithValue("@StationId", PcName & "Transfer")
            End With
            Try
                DTDetails.Clear() : .Fill(DTDetails)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With
        grdDetails.DataSource = DTDetails
    End Sub 'FillDetailsTemp
    Private Sub FillandCboWare1()
        Dim lDA As New SqlClient.SqlDataAdapter("SELECT WareNo, WareName FROM Warehouse ORDER BY WareNo;", objConn)
        Dim lDT As New DataTable
        Try
            lDA.Fill(lDT)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        ' A transfer needs a source and a destination, so fewer than two warehouses shows a
        ' warning and runs the warehouse menu item. The list is still bound afterwards.
        If lDT.Rows.Count < 2 Then
            MsgBox("You Have To Add Warehouse Before Using Transfer") : MainMenu.WarehouseToolStripMenuItem.PerformClick()
        End If
        With cboWare1
            .DataSource = lDT
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With
    End Sub 'FillWare1
    ''' <summary>
    ''' When pWithWhere is True, the warehouse selected in cboWare1 is left out of the destinations.
    ''' For example, warehouses 1, 2 and 3 with 2 selected give 1 and 3.
    ''' </summary>
    Private Sub FillandCboWare2(ByVal pWithWhere As Boolean)
        If cboWare1.Items.Count = 0 Then Exit Sub
        Dim lDA As New SqlClient.SqlDataAdapter
        Dim lDT As New DataTable
        With lDA
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT WareNo, WareName FROM Warehouse " & IIf(pWithWhere = True, " WHERE WareNo <> @WareNo ", " ") & " ORDER BY WareNo;"
                ' The parameter is added even when the WHERE clause is absent. When cboWare1 has
                ' no selection, 0 is used, which matches no real warehouse.
                .Parameters.AddWithValue("@WareNo", IIf(cboWare1.SelectedValue = Nothing, 0, cboWare1.SelectedValue))
            End With
            Try
                .Fill(lDT)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With
        Dim row As DataRow
        ' When pBelbeNor is True, a 0 / "N/A" row is appended after the ordered rows and selected,
        ' so the default destination is N/A.
        If pBelbeNor = True Then
            row = lDT.NewRow
            row(0) = "0"
            row(1) = "N/A"
            lDT.Rows.Add(row)
        End If
        With cboWare2
            .DataSource = lDT
            .DisplayMember = "WareName"
            .ValueMember = "WareNo"
        End With
        If pBelbeNor = True Then cboWare2.SelectedValue = 0
    End Sub 'FillWare2
    ''' <summary>
    ''' The list is ordered by name but selected by EmpNo. ShowPosition sets it from the header's
    ''' RequestEmpNo.
    ''' </summary>
    Private Sub FillCboEmp()
        Dim lDA As New SqlClient.SqlDataAdapter("SELECT EmpNo, EmpName FROM Employees ORDER BY EmpName;", objConn)
        Dim lDT As New DataTable, lRow As DataRow
        lDT = New DataTable
        Try
            lDA.Fill(lDT)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try
        With cboEmp
            .DataSource = lDT
            .DisplayMember = "EmpName"
            .ValueMember = "EmpNo"
        End With
    End Sub 'FillcboEmp
    ''' <summary>
    ''' Lists internal orders (a null IsInternal counts as not internal) dated from 15 days before
    ''' pDate to 15 days after, both ends included. A fixed 0 / "N/A" row is added for no order. The
    ''' label is "No: " and the order number, then day/month/year without leading zeros. The ORDER
    ''' BY applies to the whole union.
    ''' </summary>
    Private Sub FillCboOrder(ByVal pDate As Date)
        Dim lDA As New SqlClient.SqlDataAdapter
        Dim lDT As New DataTable
        With lDA
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = _
                    "SELECT 0 AS OrderNo, 'N/A' AS OrderName " & _
                    "UNION ALL " & _
                    "SELECT DISTINCT OrderNo, 'No: '+LTRIM(STR(OrderNo)) +' - '+ LTRIM(STR(DAY(Date)))+'/'+LTRIM(STR(MONTH(Date)))+'/'+LTRIM(STR(YEAR(Date))) AS OrderName " & _
                    "FROM Orders WHERE COALESCE(IsInternal,0) = 1 AND Date >= DATEADD(Day,-15,@OrderDate) AND Date <= DATEADD(Day,15,@OrderDate) " & _
                    "ORDER BY OrderNo "
                .Parameters.AddWithValue("@OrderDate", pDate)
            End With
            Try
                .Fill(lDT)
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With
        With cboOrderNo
            .DataSource = lDT
            .DisplayMember = "OrderName"
            .ValueMember = "OrderNo"
        End With
    End Sub 'FillcboOrder

#Region "ADD ROW"
    ''' <summary>
    ''' Builds a blank line: text columns get "", Int32, Decimal and Boolean columns get 0, and
    ''' DateTime columns get DBNull. Columns of any other type keep the row's default.
    ''' UpdateDataGridView is held False while the row is added and is set back to True at the end.
    ''' </summary>
    Private Sub AddGrdDataRowNew()
        UpdateDataGridView = False
        Dim NewRow As DataRow = DTDetails.NewRow
        For i As Integer = 0 To DTDetails.Columns.Count - 1
            If DTDetails.Columns(i).DataType.Name.ToLower = "string" Then
                NewRow(i) = ""
            ElseIf DTDetails.Columns(i).DataType.Name.ToLower = "int32" Or _
                   DTDetails.Columns(i).DataType.Name.ToLower = "decimal" Or _
                   DTDetails.Columns(i).DataType.Name.ToLower = "boolean" Then
                NewRow(i) = 0
            ElseIf DTDetails.Columns(i).DataType.Name.ToLower = "datetime" Then
                NewRow(i) = DBNull.Value
            End If
        Next
        ' The grid shows the new row through its binding to DTDetails.
        DTDetails.Rows.Add(NewRow)
        ' Mono's grid does not make the first row of an emptied table current by itself.
        If grdDetails.CurrentRow Is Nothing AndAlso grdDetails.RowCount > 0 Then
            grdDetails.CurrentCell = grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description")
        End If
        ' This line needs a current row; on an emptied table the step above provides one.
        grdDetails.CurrentRow.Cells("Description").Selected = True
        UpdateDataGridView = True
    End Sub
    ''' <summary>
    ''' Acts only while a transfer is being entered or edited, shown by either button reading
    ''' "&amp;Save". A new line is appended only when the current row is the last one and has a
    ''' description and a quantity other than zero. Reading CurrentRow.Index throws when there is no
    ''' current row; in that case a line is added directly.
    ''' </summary>
    Private Sub AddGrdDataRowMod()
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Try
                If grdDetails.CurrentRow.Index = grdDetails.RowCount - 1 Then AddRowTemp = True
            Catch ex As Exception
                AddGrdDataRowNew()
            End Try
            If AddRowTemp = True Then
                If grdDetails.CurrentRow.Cells("Description").Value IsNot DBNull.Value Then
                    ' With Option Strict Off, the quantity is compared with "0" as a number, so a
                    ' Qty of 0 blocks the new line.
                    If grdDetails.CurrentRow.Cells("Description").Value <> "" And grdDetails.CurrentRow.Cells("Qty").Value <> "0" Then
                        AddGrdDataRowNew()
                    Else 'This is to select the LastTxtField just because there was a client that press Add Record and consider the record to be Saved!!!
                        ' If the last line is still incomplete and its Description cell is
                        ' selected, the previous line's description is entered again. For example,
                        ' "Blue Shirt Large" on the row above puts "Blue" into the current cell.
                        If grdDetails.CurrentRow.Cells("Description").Selected = True AndAlso grdDetails.CurrentRow.Index > 0 Then
                            Dim Txt As String
                            Txt = grdDetails.Rows(grdDetails.CurrentRow.Index - 1).Cells("Description").Value
                            ' Only the text before the first space is entered again.
                            If Txt.IndexOf(" ") <> -1 Then Txt = Txt.Substring(0, Txt.IndexOf(" "))
                            EnterTextAfterKey(grdDetails.CurrentRow.Cells("Description"), Txt)
                        End If
                    End If
                End If
            End If
        End If
        ' Cleared on every exit, so the next call decides again from the current row.
        AddRowTemp = False
    End Sub
    ''' <summary>
    ''' Inserts a stock button column and a delete button column at positions ColBtnStock and
    ''' ColBtnDelete among the bound columns. Every row shows the column's fixed text ("..." or "x")
    ''' as its button label. Failures are shown, then the columns are resized.
    ''' </summary>
    Private Sub DrawGrid()
        Dim colButtonStock As New DataGridViewButtonColumn
        With colButtonStock
            .Name = "grdbtnStock" : .DataPropertyName = "grdbtnStock" : .HeaderText = "Stock" : .Text = "..." : .UseColumnTextForButtonValue = True
        End With
        Try
            grdDetails.Columns.Insert(ColBtnStock, colButtonStock)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Dim colButtonDelete As New DataGridViewButtonColumn
        With colButtonDelete
            .Name = "grdBtnDelete" : .DataPropertyName = "grdBtnDelete" : .HeaderText = "" : .Text = "x" : .UseColumnTextForButtonValue = True
        End With
        Try
            grdDetails.Columns.Insert(ColBtnDelete, colButtonDelete)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ResizeColumns()
    End Sub
#End Region

#Region "Navigate and Show Transfer"
    ''' <summary>
    ''' Copies the header at the current position into the controls, reading DTTitle.Rows by the
    ''' position index. This works only while DV's order matches DTTitle's order, which the TrsYear,
    ''' TrsNo sort in FindTransfer keeps. It then sets which buttons are shown and enabled.
    ''' </summary>
    Private Sub ShowPosition()
        If objCurrencyManager.Count = 0 Then
        Else
            lblEmpName.Text = "User: " & GetEmpName(DTTitle.Rows(objCurrencyManager.Position)("EmpNo"))
            cboEmp.SelectedValue = DTTitle.Rows(objCurrencyManager.Position)("RequestEmpNo")
            cboCurrency.SelectedValue = DTTitle.Rows(objCurrencyManager.Position)("TrsCurrency")
            cboWare1.SelectedValue = DTTitle.Rows(objCurrencyManager.Position)("WareNo1")
            cboWare2.SelectedValue = DTTitle.Rows(objCurrencyManager.Position)("WareNo2")
            txtInvNo.Text = DTTitle.Rows(objCurrencyManager.Position)("TrsNo")
            txtInvYear.Text = DTTitle.Rows(objCurrencyManager.Position)("TrsYear")
            txtTrsDate.Value = CDate(DTTitle.Rows(objCurrencyManager.Position)("TrsDate"))
            txtRate.Text = DTTitle.Rows(objCurrencyManager.Position)("TrsLowRate")

            txtTotal.Text = CDec(DTTitle.Rows(objCurrencyManager.Position)("TrsTotal")).ToString("n2")
            txtTotalVat.Text = CDec(DTTitle.Rows(objCurrencyManager.Position)("TrsTotalVat")).ToString("n2")
            txtTotalTtc.Text = CDec(DTTitle.Rows(objCurrencyManager.Position)("TrsTotalTtc")).ToString("n2")
            txtTotalWithVat.Text = CDec(DTTitle.Rows(objCurrencyManager.Position)("TrsTotalWithVat")).ToString("n2")

            lblSent.Text = DTTitle.Rows(objCurrencyManager.Position)("Status")
            txtNote.Text = DTTitle.Rows(objCurrencyManager.Position)("TrsNote")
            txtTrsRef.Text = DTTitle.Rows(objCurrencyManager.Position)("TrsRef")
            txtOrderNo.Text = DTTitle.Rows(objCurrencyManager.Position)("OrderNo").ToString()
        End If
        ' With no transfers the position is -1, so the text reads "0 of 0".
        txtRecordPosition.Text = CStr(objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count
        ' Runs after cboCurrency is set, so the total labels show the transfer's currency.
        lblLL1.Text = cboCurrency.Text : lblLL2.Text = cboCurrency.Text : lblLL3.Text = cboCurrency.Text
        If objCurrencyManager.Count <> 0 Then
            ' For pLocType 1 or 3, a confirmed transfer can no longer be confirmed, modified or
            ' deleted. A waiting transfer can be modified or deleted only when its source
            ' warehouse is the one in pDTConfig. pLocType 2 hides new, modify and delete.
            If pLocType = 1 Or pLocType = 3 Then
                lblSent.Visible = True
                If DTTitle.Rows(objCurrencyManager.Position)("TrsConfirm") = 1 Then
                    lblSent.ForeColor = Color.Blue
                    btnConfirm.Visible = False : btnModify.Visible = False : btnDelete.Visible = False
                Else
                    lblSent.ForeColor = Color.Red
                    btnConfirm.Visible = True
                    If cboWare1.SelectedValue = pDTConfig.Rows(0)("WareNo") Then
                        btnModify.Visible = True : btnDelete.Visible = True
                    Else
                        btnModify.Visible = False : btnDelete.Visible = False
                    End If
                End If
            ElseIf pLocType = 2 Then
                btnNew.Visible = False : btnModify.Visible = False : btnDelete.Visible = False
            End If
        Else
            If pLocType = 2 Then
                btnNew.Visible = False : btnModify.Visible = False : btnDelete.Visible = False
            End If
        End If

        ' Characters 50 to 52 of pCurrentSecurity control new, modify and delete. A transfer dated
        ' on or before pLockDate disables all three. After that date, only a flag of "1" enables
        ' each one again, so a "0" flag stays disabled in both cases.
        If pCurrentSecurity.Substring(50, 1) = 0 Then btnNew.Enabled = False
        If pCurrentSecurity.Substring(51, 1) = 0 Then btnModify.Enabled = False
        If pCurrentSecurity.Substring(52, 1) = 0 Then btnDelete.Enabled = False

        If txtTrsDate.Value.Date <= pLockDate Then
            btnNew.Enabled = False : btnModify.Enabled = False : btnDelete.Enabled = False
        Else
            If pCurrentSecurity.Substring(50, 1) = 1 Then btnNew.Enabled = True
            If pCurrentSecurity.Substring(51, 1) = 1 Then btnModify.Enabled = True
            If pCurrentSecurity.Substring(52, 1) = 1 Then btnDelete.Enabled = True
        End If

    End Sub 'ShowPosition
    ''' <summary>
    ''' Ignored while a transfer is being entered or edited, and when the number or year is zero.
    ''' </summary>
    Public Sub FindTransfer(ByVal pTrsNo As Int32, ByVal pTrsYear As Int32)
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pTrsNo = 0 Or pTrsYear = 0 Then Exit Sub
            ' The sort keys match the header query's ORDER BY, so DV indexes still line up with
            ' DTTitle rows. The key array must list year then number in the same order. DV.Find
            ' returns -1 when no transfer matches.
            DV.Sort = "TrsYear, TrsNo"
            Dim findme(1) As Object
            findme(0) = pTrsYear : findme(1) = pTrsNo
            objCurrencyManager.Position = DV.Find(findme)
            ShowPosition()
            FillDetails()
        End If
    End Sub
#End Region

End Class

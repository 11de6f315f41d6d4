' Loads and displays supplier returns on the Returns form, one return header at a time, with its
' detail lines in a grid. On load, the visibility and enabled state of the buttons and total
' fields are set from the location type, the configuration string and the security string. Headers
' are then read into DT, viewed through DV and walked with objCurrencyManager. ShowPosition copies
' the current header row into the form fields. FillgrdDetails uses the shown return number and
' year to load the detail lines into DT1, bind them to the grid, and count lines and quantities.
' The calls must run in order: FillReturnTitles creates objCurrencyManager, which ShowPosition
' reads, and ShowPosition fills txtInvNo and txtInvYear, which FillgrdDetails passes as query
' parameters.
Imports System.Data.SqlClient
Imports MultiLibrary
Imports MultiLibrary.AlvetraClass

Partial Public Class Returns
    Inherits System.Windows.Forms.Form

    Private Sub Returns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New System.Drawing.Point(0, 0)

        MainMenu.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {MainMenu.MRet})
        MainMenu.MRet.ForeColor = System.Drawing.Color.Blue

        ' Location types 1 and 2 hide New, Modify and Delete entirely, whereas the security flags
        ' below only disable them.
        If pLocType = 1 Or pLocType = 2 Then
            btnNew.Visible = False
            btnModify.Visible = False
            btnDelete.Visible = False
        End If

        ' Character 4 of pCurrentConfig, when 0, hides the net total and VAT fields and their
        ' currency labels, leaving only the TTC total, relabelled "Total". The same flag later
        ' picks the Price header and hides the VAT column in ResizeColumns.
        If CDbl(pCurrentConfig.Substring(4, 1)) = 0 Then
            lblTotal.Visible = False
            txtTotal.Visible = False
            lblLL1.Visible = False
            lblTotalVAT.Visible = False
            txtTotalVAT.Visible = False
            lblLL2.Visible = False
            lblTotalTTC.Text = "     Total:"
        End If

        ' Security flags are single digit characters at fixed positions: 32 for New, 16 for
        ' Modify, 17 for Delete. Here a 0 only disables the button; ShowPosition later re-enables
        ' a button only if its flag is 1.
        If CDbl(pCurrentSecurity.Substring(32, 1)) = 0 Then btnNew.Enabled = False
        If CDbl(pCurrentSecurity.Substring(16, 1)) = 0 Then btnModify.Enabled = False
        If CDbl(pCurrentSecurity.Substring(17, 1)) = 0 Then btnDelete.Enabled = False

        ' The currency combo must be filled before ShowPosition sets its SelectedValue.
        Call AlvetraClass.FillCboCurrency(cboCurrency, False)
        Call FillReturnTitles()
        ' Starts on the last header. Because DT is ordered by year then number, this is the
        ' highest number in the latest year.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        Call ShowPosition()

        ' "Ret" is the column prefix, so the detail query uses RetNo, RetYear and RetType in
        ' RetDetails.
        Call FillgrdDetails("RetDetails", "Ret")
        If pFormName <> "OpenNewReturn" Then Call AlvetraClass.EmptyBillDetailTemp("Return", False)

        If pUserAdmin = True Then btnRenumbering.Visible = True

        Me.lblTotalRest.Text = ""
        Me.lblMessage.Text = ""
        If pBelbeNor Then Me.btnRemarks.Visible = False
    End Sub

    Private Sub FillReturnTitles()
        ' DT is cleared rather than replaced, so the same table is refilled, and DV and the
        ' currency manager are rebuilt over it below.
        DT.Clear()

        DA.SelectCommand = New SqlCommand
        With DA.SelectCommand
            .Connection = objConn
            .CommandText = "SELECT a.RetNo, a.RetYear, a.RetRef, a.SupNo, a.RetDate, a.RetCurrency, a.RetLowRate," & _
            "        a.RetTotalTtc, a.RetTotalVat, a.RetTotalWithVat, a.RetTotal, a.RetGlobalDisc," & _
            "        b.SupNo, b.SupName, a.EmpNo, a.Note, a.ComNo, a.ComYear, a.ComRef" & _
            " FROM RetTitle a LEFT OUTER JOIN Suppliers b" & _
            " ON a.SupNo = b.SupNo" & _
            " ORDER BY a.RetYear, a.RetNo " 'Fill the Datatable DT

        End With

        ' The connection is opened outside the Try. On an SQL error the catch closes it and still
        ' binds a view, so objCurrencyManager is set before ShowPosition uses it.
        objConn.Open()
        Try
            DA.Fill(DT)
            DV = New DataView(DT)
        Catch myException As SqlException
            MsgBox(myException.Message)
            objConn.Close()
            DV = New DataView(DT)
            objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)
            Exit Sub
        End Try

        objCurrencyManager = CType(Me.BindingContext(DV), CurrencyManager)

        objConn.Close()

        ' With no headers, the header edit fields, the discount box and the grid binding are
        ' turned off, along with Modify and Delete.
        If DT.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            EnableButtons()
            Me.btnSupplierList.Enabled = False
            Me.cboCurrency.Enabled = False
            Me.txtDate.Enabled = False
            Me.GroupBox1.Enabled = False
            Me.nupGlobalDisc.Enabled = False
            Me.grdDetails.DataSource = Nothing
            Me.btnChangeTotals.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' strTbName and strColName are joined into the SQL text, so they must be real table names and
    ''' column prefixes; only the number, year and station are parameters. For BillDetailsTemp,
    ''' matched without regard to case, rows are also filtered by StationId, which is PcName
    ''' followed by "Return", so each machine reads only its own temporary lines.
    ''' </summary>
    Private Sub FillgrdDetails(ByVal strTbName As String, ByVal strColName As String)

        Dim objCommand As SqlCommand
        Dim strSqlStationId As String = ""
        If strTbName.ToLower = "billdetailstemp" Then
            strSqlStationId = " AND StationId = @StationId "
        End If

        'Code to supply data

        'Reset the Datatable DT1
        DT1 = New DataTable

        DA1.SelectCommand = New SqlCommand
        With DA1.SelectCommand
            .Connection = objConn
            ' Sale is shown with VAT included: Sale 100 with VAT 11 gives 100 * (11 / 100 + 1) =
            ' 111. Net Total is cost times quantity less the discount percent: cost 10, quantity 3
            ' and discount 20 give 10 * 3 / 100 * 80 = 24. The IS NOT NULL test drops lines whose
            ' product is not in Stock.
            .CommandText = "Select b.ProdNumber As Code, a.ProdName As Description," & _
                    " b.Treatment, b.Quantity As Qty, b.ExpDate As Expiry," & _
                    "        b.Cost, b.Discount As 'Disc%', b.VAT, b.Sale * ((b.VAT) / 100 + 1) AS 'Sale'," & _
                    "        b.Siz, b.Col, b." & strColName & "Type As Type," & _
                    "        ((b.Cost * Quantity)/100*(100-b.Discount)) As 'Net Total', b.PriceId, b.WareNo, b.Id" & _
                    " FROM   " & strTbName & " b LEFT OUTER JOIN Stock a" & _
                    " ON b.ProdNumber = a.ProdNumber" & _
                    " WHERE  a.ProdNumber IS NOT NULL AND b." & strColName & "No = @InvNo" & _
                    " AND b." & strColName & "Year = @InvYear " & strSqlStationId

            .Parameters.AddWithValue("@InvNo", Me.txtInvNo.Text)
            .Parameters.AddWithValue("@InvYear", Me.txtInvYear.Text)
            .Parameters.AddWithValue("@StationId", PcName & "Return")
        End With


        'Fill the Datatable DT1

        Try
            ' On an SQL error the message is shown, and the grid is still bound to DT1 with
            ' whatever rows it holds.
            DA1.Fill(DT1)
        Catch myException As SqlException
            MsgBox(myException.Message)
        End Try


        ' Mono drops the columns made for the last table, layout and all, and makes new ones
        ' after the button and list columns: so each table is bound to a grid with no column and
        ' laid out again.
        grdDetails.Columns.Clear()
        grdDetails.DataSource = DT1
        Call DrawGrid()

        'End of Code to supply data

        objCommand = New SqlCommand
        With objCommand
            .Connection = objConn
            ' The inner query gives one count per group of product, station, number and year, and
            ' the outer SUM adds them, so the result is the number of matching lines. Product A on
            ' two lines and B on one gives 2 + 1 = 3. COALESCE turns "no groups" into 0. There is
            ' no Stock join here, so the count can include lines that the grid query drops.
            .CommandText = "SELECT COALESCE(SUM(Nbr), 0) AS Nbr FROM (SELECT Count(*) AS Nbr FROM " & strTbName & _
            " GROUP BY ProdNumber, StationId, " & strColName & "No, " & strColName & "Year" & _
            " HAVING   " & strColName & "No = @InvNo AND " & strColName & _
            "Year = @InvYear " & strSqlStationId & ") g"

            .Parameters.AddWithValue("@InvNo", Me.txtInvNo.Text)
            .Parameters.AddWithValue("@InvYear", Me.txtInvYear.Text)
            .Parameters.AddWithValue("@StationId", PcName & "Return")
        End With
        objConn.Open()
        txtTotItems.Text = objCommand.ExecuteScalar

        objConn.Close()

        ' If ExecuteScalar returns nothing, the text is left empty. The
        ' empty text is shown as 0.
        If txtTotItems.Text.Length = 0 Then txtTotItems.Text = 0

        'Code for getting the total number of items and the total quantity

        Dim iRows As Integer

        'Total quantity

        txtTotQty.Text = 0

        ' Adding to the Text property relies on VB converting the text to a number before adding,
        ' so quantities 5 and -2 give 3. Rows with negative quantities are also drawn in red.
        For iRows = 0 To grdDetails.Rows.Count - 1
            txtTotQty.Text += grdDetails.Rows(iRows).Cells("Qty").Value
            If grdDetails.Rows(iRows).Cells("Qty").Value < 0 Then
                grdDetails.Rows(iRows).DefaultCellStyle.ForeColor = Color.Red
            End If
        Next


        'End of Code for getting the total number of items and the total quantity

    End Sub

    ''' <summary>
    ''' Rows are read from DT.Rows by the currency-manager position. This matches the view's row
    ''' only because DV is unfiltered, and the only sort FindReturn sets is the same
    ''' year-then-number order as the query.
    ''' </summary>
    Private Sub ShowPosition()
        ' A nonzero Count is treated as True, so with no headers the fields keep their previous
        ' values.
        If objCurrencyManager.Count Then
            cboCurrency.SelectedValue = DT.Rows(objCurrencyManager.Position).Item("RetCurrency")
            lblEmpName.Text = "User: " & GetEmpName(DT.Rows(objCurrencyManager.Position).Item("EmpNo"))
            Me.txtInvNo.Text = DT.Rows(objCurrencyManager.Position).Item("RetNo")
            Me.txtInvYear.Text = DT.Rows(objCurrencyManager.Position).Item("RetYear")
            Me.txtReference.Text = DT.Rows(objCurrencyManager.Position).Item("RetRef")
            Me.txtDate.Value = DT.Rows(objCurrencyManager.Position).Item("RetDate")
            Me.txtRate.Text = DT.Rows(objCurrencyManager.Position).Item("RetLowRate")
            ' SupName and the Com fields use ToString, so a null from the outer join or an absent
            ' link shows as empty text. The other fields are assigned directly and need values.
            Me.txtSupName.Text = DT.Rows(objCurrencyManager.Position).Item("SupName").ToString
            txtSupNoHiden.Text = DT.Rows(objCurrencyManager.Position).Item("SupNo")
            Me.txtTotal.Text = CDec(DT.Rows(objCurrencyManager.Position).Item("RetTotal")).ToString("n2")
            txtTotalVAT.Text = CDec(DT.Rows(objCurrencyManager.Position).Item("RetTotalVat")).ToString("n2")
            txtTotalWithVat.Text = CDec(DT.Rows(objCurrencyManager.Position).Item("RetTotalWithVat")).ToString("n2")
            txtTotalTTC.Text = CDec(DT.Rows(objCurrencyManager.Position).Item("RetTotalTtc")).ToString("n2")
            nupGlobalDisc.Value = DT.Rows(objCurrencyManager.Position).Item("RetGlobalDisc")
            txtNote.Text = DT.Rows(objCurrencyManager.Position).Item("Note")
            Me.txtComNo.Text = DT.Rows(objCurrencyManager.Position).Item("ComNo").ToString
            Me.txtComYear.Text = DT.Rows(objCurrencyManager.Position).Item("ComYear").ToString
            Me.txtComRef.Text = DT.Rows(objCurrencyManager.Position).Item("ComRef").ToString

        End If

        ' With an empty list the position is -1, so this shows "0 of 0".
        Me.txtRecordPosition.Text = objCurrencyManager.Position + 1 & " of " & objCurrencyManager.Count

        Me.lblLL1.Text = cboCurrency.Text
        Me.lblLL2.Text = cboCurrency.Text
        Me.lblLL3.Text = cboCurrency.Text


        ' Returns dated on or before pLockDate cannot be created, modified or deleted. Otherwise a
        ' button is re-enabled only where its security flag is 1, so a button disabled at load
        ' stays disabled.
        If txtDate.Value.Date <= pLockDate Then
            btnNew.Enabled = False
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            If CDbl(pCurrentSecurity.Substring(32, 1)) = 1 Then btnNew.Enabled = True
            If CDbl(pCurrentSecurity.Substring(16, 1)) = 1 Then btnModify.Enabled = True
            If CDbl(pCurrentSecurity.Substring(17, 1)) = 1 Then btnDelete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only while the buttons still read "&amp;New" and "&amp;Modify". A zero number or year,
    ''' or a return not found, leaves the current record shown.
    ''' </summary>
    Public Sub FindReturn(ByVal pRetNo As Integer, ByVal pRetYear As Integer)
        Dim RowIndex As Integer
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            If pRetNo = 0 Or pRetYear = 0 Then Exit Sub
            ' DV.Find needs a sort on the key columns, and the key values must be given in the
            ' same order, year then number.
            DV.Sort = "RetYear, RetNo"
            RowIndex = DV.Find(New Object() {pRetYear, pRetNo})
            If RowIndex = -1 Then Exit Sub
            objCurrencyManager.Position = RowIndex 'Move the Currency Manager to the row specified by RowIndex

            Call ShowPosition()
            Call FillgrdDetails("RetDetails", "Ret")
        End If
    End Sub

    ''' <summary>
    ''' Expects the query's columns and the grdBtnDelete and grdbtnStock columns to exist.
    ''' Description takes whatever width is left after each visible fixed column is subtracted from
    ''' the grid width less 20. For a grid 900 wide with only Code, Qty, Sale, Disc%, Net Total,
    ''' Cost and the two button columns visible, that leaves 880 - 460 = 420.
    ''' </summary>
    Private Sub ResizeColumns()

        'Resize columns upon loading of layout
        Dim iColumnsToFill As Integer

        With Me.grdDetails
            iColumnsToFill = .Width - 20 'To avoid displaying horizontal scroll bar
            'Addition of Delete button squashes text

            With .Columns("grdBtnDelete")
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.SelectionBackColor = Color.Red
            End With

            With .Columns("Code")
                .ReadOnly = True
                ' Character 14 of pCurrentConfig shows the Code column.
                If CDbl(pCurrentConfig.Substring(14, 1)) = 1 Then
                    .Visible = True
                    .Width = 50
                    iColumnsToFill -= 50
                Else
                    .Visible = False
                End If
            End With

            'Notes and lots
            With .Columns("Treatment")
                .HeaderText = "Note"
                ' Settings 50 and 65 together decide this column. If both are 0 it is hidden. If
                ' both are 1 it is a wrapped Note, shown as Batch No. when pBelbeNor is set. If only
                ' 65 is 1 it is hidden. If only 50 is 1 it is a Serial # column.
                If CDbl(pCurrentConfig.Substring(65, 1)) = 0 And _
                CDbl(pCurrentConfig.Substring(50, 1)) = 0 Then
                    .Visible = False
                ElseIf CDbl(pCurrentConfig.Substring(50, 1)) = 1 And _
                CDbl(pCurrentConfig.Substring(65, 1)) = 1 Then
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    If pBelbeNor Then .HeaderText = "Batch No."
                    .Width = 150
                    iColumnsToFill -= 150
                ElseIf CDbl(pCurrentConfig.Substring(50, 1)) = 0 And _
                CDbl(pCurrentConfig.Substring(65, 1)) = 1 Then
                    .Visible = False
                ElseIf CDbl(pCurrentConfig.Substring(50, 1)) = 1 And _
                CDbl(pCurrentConfig.Substring(65, 1)) = 0 Then
                    .HeaderText = "Serial #"
                    .Width = 150
                    iColumnsToFill -= 150
                End If
            End With


            With .Columns("Qty")
                .Width = 60
                iColumnsToFill -= 60
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            With .Columns("Sale")
                If pBelbeNor = True Then
                    .Visible = False
                Else
                    .Visible = True
                    .Width = 75
                    iColumnsToFill -= 75
                End If
                ' The price is VAT-inclusive either way; flag 4 only changes the header.
                If CDbl(pCurrentConfig.Substring(4, 1)) = 0 Then
                    .HeaderText = "Price"
                Else
                    .HeaderText = "Price TTC"
                End If
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("Disc%")
                If pBelbeNor = True Then
                    .Visible = False
                Else
                    .Visible = True
                    .Width = 50
                    iColumnsToFill -= 50
                End If
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With
            With .Columns("VAT")
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' The VAT column appears only when the TTC totals are shown at load.
                If CDbl(pCurrentConfig.Substring(4, 1)) = 1 Then
                    .Visible = True
                    .Width = 45
                    iColumnsToFill -= 45
                Else
                    .Visible = False
                End If
            End With

            With .Columns("Expiry")
                .DefaultCellStyle.NullValue = 0
                .ReadOnly = True
                .DefaultCellStyle.Format = "MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Character 2 shows Expiry, formatted as month and year.
                If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                    .Visible = True
                    .Width = 50
                    iColumnsToFill -= 50
                Else
                    .Visible = False
                End If
            End With

            With .Columns("Net Total")
                .ReadOnly = True
                .Width = 85
                iColumnsToFill -= 85
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .Columns("Type").Visible = False

            With .Columns("Cost")
                .Width = 80
                iColumnsToFill -= 80
                .DefaultCellStyle.Format = "n"
                .DefaultCellStyle.NullValue = 0
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            With .Columns("Siz")
                .DefaultCellStyle.NullValue = 0
                ' Character 13 shows both Siz and Col together, each 60 wide.
                If CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                    .Visible = True
                    .Width = 60
                    iColumnsToFill -= 60
                Else
                    .Visible = False
                End If
            End With

            With .Columns("Col")
                .DefaultCellStyle.NullValue = 0
                If CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                    .Visible = True
                    .Width = 60
                    iColumnsToFill -= 60
                Else
                    .Visible = False
                End If
            End With

            With .Columns("WareNo")
                .Visible = False
            End With

            ' The red styling repeats the earlier setting on this column; the width is set only
            ' here.
            With .Columns("grdBtnDelete")
                .Width = 20
                iColumnsToFill -= 20
                .DefaultCellStyle.ForeColor = Color.Red
                .DefaultCellStyle.SelectionBackColor = Color.Red
            End With
            .Columns("grdbtnStock").Width = 40
            iColumnsToFill -= 40
            With .Columns("Description")
                .Width = iColumnsToFill
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            End With
            .Columns("PriceId").Visible = False
            .Columns("Id").Visible = False

            'Set the alternating rows color
            Dim dtgAlternatingRowsDefaultCellStyle As New DataGridViewCellStyle
            With dtgAlternatingRowsDefaultCellStyle
                .BackColor = Color.LightCyan
            End With
            .AlternatingRowsDefaultCellStyle = dtgAlternatingRowsDefaultCellStyle

            Dim iRows As Integer
            'Display returns in red
            For iRows = 0 To .Rows.Count - 1
                ' Type comes from the prefixed Type column of the detail table. Rows of type
                ' "Return" are drawn in red, the same colour FillgrdDetails uses for negative
                ' quantities.
                If .Rows(iRows).Cells("Type").Value = "Return" Then
                    .Rows(iRows).DefaultCellStyle.ForeColor = Color.Red
                End If
            Next
            Dim iColumns As Integer
            ' With sorting off, clicking a header never reorders the grid rows.
            For iColumns = 0 To .Columns.Count - 1
                .Columns(iColumns).SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        End With

    End Sub
    ''' <summary>
    ''' Each column of the new row gets a value by its data type: strings get "", Int32, Decimal and
    ''' Boolean get 0 (False for Boolean), and DateTime gets DBNull. Columns of any other type keep
    ''' the DataRow default.
    ''' </summary>
    Private Sub AddGrdDataRowNew()
        UpdateDataGridView = False ''False to avoid recursive call to DataGridView1_RowValidating
        Dim dr As DataRow
        dr = DT1.NewRow
        Dim iRows As Integer

        For iRows = 0 To DT1.Columns.Count - 1
            If DT1.Columns(iRows).DataType.Name.ToLower = "string" Then
                dr(iRows) = ""
            ElseIf DT1.Columns(iRows).DataType.Name.ToLower = "int32" Or _
            DT1.Columns(iRows).DataType.Name.ToLower = "decimal" Or _
                        DT1.Columns(iRows).DataType.Name.ToLower = "boolean" Then
                dr(iRows) = 0
            ElseIf DT1.Columns(iRows).DataType.Name.ToLower = "datetime" Then
                dr(iRows) = DBNull.Value
            End If
        Next

        ' Because the grid is bound to DT1, adding the row to the table also adds a grid row.
        DT1.Rows.Add(dr)

        ' This needs a current row in the grid, which the row just added to the bound table
        ' provides.
        ' Mono's grid does not make the first row of an emptied table current by itself.
        If grdDetails.CurrentRow Is Nothing AndAlso grdDetails.RowCount > 0 Then
            grdDetails.CurrentCell = grdDetails.Rows(grdDetails.RowCount - 1).Cells("Description")
        End If
        ' If the grid already had a current row, that row stays current, so the selected
        ' Description cell is not necessarily in the new row.
        grdDetails.CurrentRow.Cells("Description").Selected = True

        UpdateDataGridView = True
    End Sub
End Class

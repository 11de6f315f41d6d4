' Loads consignment headers into a DataView tracked by a CurrencyManager, fills the detail grid
' from saved rows or from a per-station temporary table, and fills the warehouse and currency
' combo boxes. FillTitles creates DV and objCurrencyManager, which BindFields, ShowPosition and
' FindConsignment then use. The detail queries take the current header's number and year from the
' bound text boxes, so details follow whatever record the manager points at.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports MultiLibrary.AlvetraClass

Partial Public Class Consignment
    Inherits System.Windows.Forms.Form

    Private Sub FillTitles()
        ' Clearing first keeps a refill from adding the header rows a second time.
        DS.Clear()
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT ConsTitle.ConsNo, ConsTitle.ConsYear, ConsDate, ConsCurrency, " + _
                "ConsLowRate, ConsTitle.ConsTotal, WareNo1, WareNo2 " + _
                "FROM ConsTitle ORDER BY ConsYear, ConsNo "
            End With
            objConn.Open()
            .Fill(DS, "Cons")
            DV = New DataView(DS.Tables("Cons"))
            ' The manager comes from the form's BindingContext for DV, which is the same source
            ' BindFields binds to, so changing Position moves every bound text box together.
            objCurrencyManager = CType(BindingContext.Item(DV), CurrencyManager)
            objConn.Close()
        End With

        ' With no headers, editing controls are disabled and the grid is detached, so no stale
        ' details stay visible.
        If DS.Tables("Cons").Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
            EnableButtons()
            cboConsCurrency.Enabled = False
            cboWare1.Enabled = False
            txtConsDate.Enabled = False
            grdConsDetails.DataSource = Nothing
        End If
    End Sub

	Private Sub FillDetails()
		' Skipped when there are no headers, because the number and year boxes would then have no
		' record to supply.
		If DS.Tables("Cons").Rows.Count <> 0 Then
			DS1.Clear()
			With DA1
				.SelectCommand = New SqlCommand
				With .SelectCommand
					.Connection = objConn
					.CommandText = "Select ConsDetails.ProdNumber As Code, Stock.ProdName As " & _
					"Description, Quantity As Qty, ExpDate As Expiry, Sizes.SzName+' - '+" & _
					"Colors.ColName AS 'Size & Color', " & _
					"       ConsDetails.Cost, (ConsDetails.Cost  * Quantity) As " & _
					"'Net Total', ConsType As Type, ConsDetails.Id FROM " & _
					"  ConsDetails JOIN Stock ON ConsDetails.ProdNumber = " & _
					"Stock.ProdNumber  " & _
					"      LEFT OUTER JOIN Sizes  ON ConsDetails.Siz = Sizes.SzNo  " & _
					"      LEFT OUTER JOIN Colors ON ConsDetails.Col = Colors.ColNo " & _
					"WHERE  ConsDetails.ConsNo = @ConsNo AND " & _
					"ConsDetails.ConsYear = @ConsYear"
					' The values are the text of the bound boxes, i.e. the header at the current
					' position.
					.Parameters.AddWithValue("@ConsNo", txtConsNo.Text)
					.Parameters.AddWithValue("@ConsYear", txtConsYear.Text)
					.CommandType = CommandType.Text
				End With
				.Fill(DS1, "ConsDetails")
			End With
			grdConsDetails.DataSource = DS1
			grdConsDetails.DataMember = "ConsDetails"
			ResizeColumns()
			txtTotItems.Text = "0"
			txtTotItems.Text = DS1.Tables("ConsDetails").Rows.Count
			txtTotQty.Text = 0
			' Sums the Qty column over all detail rows into the total quantity box.
			For i As Integer = 0 To DS1.Tables("ConsDetails").Rows.Count - 1
				txtTotQty.Text += DS1.Tables("ConsDetails").Rows(i).Item("Qty")
			Next
		End If
	End Sub

	Private Sub FillDetailsTemp()
		DS5.Clear()
		With DA5
			.SelectCommand = New SqlCommand
			With .SelectCommand
				.Connection = objConn
				.CommandText = "Select BillDetailsTemp.ProdNumber As Code, Stock.ProdName As Description, " & _
				"BillDetailsTemp.Quantity As Qty, BillDetailsTemp.ExpDate As Expiry, " & _
				"Sizes.SzName+' - '+Colors.ColName AS 'Size & Color', " & _
				" BillDetailsTemp.Cost, (BillDetailsTemp.Cost * Quantity) As 'Net Total', " & _
				"BillDetailsTemp.BillType As Type, BillDetailsTemp.Id FROM BillDetailsTemp JOIN Stock " & _
				"ON BillDetailsTemp.ProdNumber = Stock.ProdNumber  " & _
				"    LEFT OUTER JOIN Sizes  ON BillDetailsTemp.Siz = Sizes.SzNo  " & _
				"    LEFT OUTER JOIN Colors ON BillDetailsTemp.Col = Colors.ColNo " & _
				"WHERE BillDetailsTemp.StationId = @StationId  AND " & _
				"   BillDetailsTemp.BillNo = @BillNo AND " & _
				"   BillDetailsTemp.BillYear = @BillYear"
				' Temporary rows are keyed by PcName followed by "Consignment", which keeps each
				' machine's pending consignment lines apart from other stations and other bill
				' types.
				.Parameters.AddWithValue("@StationId", PcName & "Consignment")
				.Parameters.AddWithValue("@BillNo", txtConsNo.Text)
				.Parameters.AddWithValue("@BillYear", txtConsYear.Text)
			End With
			.Fill(DS5, "ConsDetailsTemp")
		End With
		grdConsDetails.DataSource = DS5
		grdConsDetails.DataMember = "ConsDetailsTemp"
		ResizeColumns()
	End Sub

	Private Sub FillandCboWare1()
		Dim DT As New DataTable
		DA8.Fill(DT)
		' At least two warehouses are required, presumably source and destination.
		If DT.Rows.Count < 2 Then
			MsgBox("You Have To Add Warehouse Before Using Consignment")
			Me.Close()
			MainMenu.WarehouseToolStripMenuItem.PerformClick()
		End If
		' Adds a pseudo-row with number "0" named "All Warehouses"; it fills columns 0 and 1 by
		' position, so DA8's query must return number then name first.
		If DT.Rows.Count <> 0 Then
			Dim dr As DataRow
			dr = DT.NewRow()
			dr(0) = "0"
			dr(1) = "All Warehouses"
			DT.Rows.Add(dr)
		End If
		With cboWare1
			.DataSource = DT
			.DisplayMember = "WareName"
			.ValueMember = "WareNo"
		End With
	End Sub

	''' <summary>
	''' Fills the second combo from the same query, without the "All Warehouses" row.
	''' </summary>
	Private Sub FillandCboWare2()
		Dim DT As New DataTable
		DA8.Fill(DT)
		With cboWare2
			.DataSource = DT
			.DisplayMember = "WareName"
			.ValueMember = "WareNo"
		End With
	End Sub

	Private Sub FillandBindCboConsCurrency()
		' Cleared so repeated calls do not append duplicate currencies.
		DT7.Clear()
		DA7.Fill(DT7)
		With cboConsCurrency
			.DataSource = DT7
			.DisplayMember = "CurrSymb"
			.ValueMember = "CurrNo"
		End With
	End Sub

	Private Sub BindFields()
		txtConsNo.Text = ""
		txtConsYear.Text = ""
		txtRate.Text = ""
		txtTotal.Text = ""
		' Old bindings are removed so calling this again does not add a second binding to the same
		' property.
		txtConsNo.DataBindings.Clear()
		txtConsYear.DataBindings.Clear()
		txtConsDate.DataBindings.Clear()
		txtRate.DataBindings.Clear()
		txtTotal.DataBindings.Clear()
		FillandBindCboConsCurrency()
		txtConsNo.DataBindings.Add("TEXT", DV, "ConsNo")
		txtConsYear.DataBindings.Add("TEXT", DV, "ConsYear")
		txtConsDate.DataBindings.Add("Value", DV, "ConsDate")
		txtRate.DataBindings.Add("TEXT", DV, "ConsLowRate")
		' Formatting is enabled by the True argument so FormatString applies, e.g. 1234.5 shows as
		' "1,234.50".
		txtTotal.DataBindings.Add("TEXT", DV, "ConsTotal", True).FormatString = "n2"
	End Sub

	Private Sub ShowPosition()
		If objCurrencyManager.Count <> 0 Then
			' The combos are not data-bound, so their values are copied from the header row at the
			' current position on each move.
			cboConsCurrency.SelectedValue = DS.Tables("Cons").Rows(objCurrencyManager.Position)("ConsCurrency")
			cboWare1.SelectedValue = DS.Tables("Cons").Rows(objCurrencyManager.Position)("WareNo1")
            cboWare2.SelectedValue = DS.Tables("Cons").Rows(objCurrencyManager.Position)("WareNo2")
		End If
		' Position is zero-based: position 0 of 5 records shows "1 of 5".
		txtRecordPosition.Text = objCurrencyManager.Position + 1 & " of " & objCurrencyManager.Count
		lblLL1.Text = cboConsCurrency.Text
		' Empty or non-numeric totals fall back to 0 instead of raising an error.
		Try
			txtTotal.Text = CDec(txtTotal.Text).ToString("n2")
		Catch ex As Exception
			txtTotal.Text = 0
		End Try
	End Sub

    Public Sub FindConsignment(ByVal pConsNo As Integer, ByVal pConsYear As Integer)
        ' Searches only while the buttons show their default captions, meaning no add or edit is
        ' in progress.
        If btnNew.Text = "&New" And btnModify.Text = "&Modify" Then
            ' Nothing for an Integer is 0, so a zero number or year ends the search.
            If pConsNo = Nothing Or pConsYear = Nothing Then Exit Sub
            ' The sort columns match the key order, year then number, as DataView.Find requires;
            ' Find returns -1 when nothing matches.
            DV.Sort = "ConsYear, ConsNo"
            Dim key(1) As Object
            key(0) = pConsYear
            key(1) = pConsNo
            Dim pos As Integer = DV.Find(key)
            If pos = -1 Then Exit Sub
            objCurrencyManager.Position = pos
            ShowPosition()
            FillDetails()
        End If
    End Sub

End Class

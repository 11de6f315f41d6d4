' Runs the consignment form that moves stock from one warehouse to another. The lines of a new
' consignment are typed into a bound grid and kept as BillDetailsTemp rows whose StationId is
' PcName followed by "Consignment". btnNew_Click works as a toggle. On "&New" it prepares an
' entry: a placeholder row, a number, a rate and a blank line. On "&Save" it writes the header and
' lines in one transaction and moves the stock between warehouses. EnableButtons and
' DisableButtons switch the form between edit and browse mode, and the security string decides
' whether modify and delete may be used. Every command run directly opens objConn first and closes
' it afterwards.
Imports System.Data.SqlClient
Imports System.Drawing.Font
Imports System.Drawing.FontStyle
Imports MultiLibrary.AlvetraClass
Partial Public Class Consignment
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "Sub Programs"
    Private Sub ResizeColumns()
        Dim Dgw As DataGridView = grdConsDetails
        ' Start width of Description. Each hidden optional column gives its width back to it. In
        ' expiry mode with Expiry hidden it gets 590+50=640. In size/colour mode it gets
        ' 590-30=560 with the column shown, or 560+80=640 with it hidden.
        Dim txtwidth As Integer = 590
        Dgw.Columns.Item("grdBtnStock").DisplayIndex = 0
        Dim n As Double
        With grdConsDetails.Columns.Item("Code")
            .DisplayIndex = 1
            .Width = 40
            .Visible = False
        End With
        With Dgw.Columns.Item("Description")
            .DisplayIndex = 2
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        End With
        With Dgw.Columns.Item("Qty")
            .DisplayIndex = 3
            .Width = 40
            .DefaultCellStyle.NullValue = 0
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        Dgw.Columns.Item("Expiry").DisplayIndex = 4
        Dgw.Columns.Item("Size & Color").DisplayIndex = 5
        ' Character 65 of the config string picks the optional column. "1" shows Expiry and always
        ' hides Size & Color. Any other value shows Size & Color and always hides Expiry. The
        ' single character converts to a number when assigned to the Double.
        n = pCurrentConfig.Substring(65, 1)
        If n = 1 Then
            With grdConsDetails.Columns.Item("Expiry")
                .ReadOnly = True
                .Width = 50
                .DefaultCellStyle.Format = "MM/yyyy"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                ' Character 2 of the config decides whether Expiry is actually shown in expiry
                ' mode.
                If pCurrentConfig.Substring(2, 1) = 0 Then
                    .Visible = False
                    txtwidth += 50
                End If
            End With
            With grdConsDetails.Columns.Item("Size & Color")
                .Visible = False
            End With
        Else
            With grdConsDetails.Columns.Item("Size & Color")
                .ReadOnly = True
                txtwidth -= 30
                .Width = 80
                ' Character 13 of the config decides whether Size & Color is actually shown in
                ' size/colour mode.
                If pCurrentConfig.Substring(13, 1) = 0 Then
                    .Visible = False
                    txtwidth += 80
                End If
            End With
            With grdConsDetails.Columns.Item("Expiry")
                .Visible = False
            End With
        End If
        With grdConsDetails.Columns.Item("Cost")
            .DisplayIndex = 6
            .Width = 85
            .DefaultCellStyle.Format = "n"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With grdConsDetails.Columns.Item("Net Total")
            .ReadOnly = True
            .DisplayIndex = 7
            .Width = 85
            .DefaultCellStyle.Format = "n"
            .DefaultCellStyle.NullValue = 0
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End With
        With Dgw.Columns.Item("grdBtnDelete")
            .DisplayIndex = 8
            .DefaultCellStyle.ForeColor = Color.Red
            .DefaultCellStyle.SelectionBackColor = Color.Red
        End With
        Dgw.Columns.Item("Type").Visible = False
        Dgw.Columns.Item("Id").Visible = False
        ' The width is set only after both branches, so every adjustment made to txtwidth above is
        ' included.
        Dgw.Columns.Item("Description").Width = txtwidth
        Dim AlternatingCellStyle As New DataGridViewCellStyle()
        AlternatingCellStyle.BackColor = Color.LightCyan
        grdConsDetails.AlternatingRowsDefaultCellStyle = AlternatingCellStyle
    End Sub

    Private Sub CalculateTotals()
        Dim t As Decimal
        ' The table is cleared first so that Fill does not add a second result row to the previous
        ' one.
        DT10.Clear()
        With DA10
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Total is the sum of cost times quantity, Qty is the summed quantity and RCount
                ' is the number of temp lines. COALESCE turns a missing sum into 0.
                .CommandText = "SELECT " & _
                                "  COALESCE(SUM(Cost * Quantity), 0) AS Total,  " & _
                                "        COALESCE(SUM(Quantity), 0) AS Qty, " & _
                                "COUNT(StationId) AS RCount " & _
                                "FROM     BillDetailsTemp " & _
                                "GROUP BY BillNo, BillYear, StationId " & _
                                "HAVING   StationId = @StationId"
                ' A new SqlCommand is built on every call, so the parameter is never added twice.
                .Parameters.AddWithValue("@StationId", PcName & "Consignment")
            End With
            .Fill(DT10)
        End With
        ' Only the first group is read. With no temp rows for this station, no group comes back
        ' and the three boxes are set to zero.
        If DT10.Rows.Count <> 0 Then
            t = DT10.Rows(0).Item("Total")
            txtTotal.Text = t.ToString("n2")
            txtTotQty.Text = DT10.Rows(0).Item("Qty")
            txtTotItems.Text = DT10.Rows(0).Item("RCount")
        Else
            txtTotal.Text = "0.00"
            txtTotQty.Text = "0"
            txtTotItems.Text = "0"
        End If
    End Sub
    Private Sub InsertFirstRowTemp()
        'Initial row handling "Equal Manipulation with New Lines"
        If DS.Tables("Cons").Rows.Count = 0 Then
            ' Inserts a placeholder line with StationId 'FirstConsignment' and fixed column
            ' values. It exists only while FillDetailsTemp runs and is deleted straight after.
            Dim SCmd As New SqlCommand("INSERT INTO BillDetailsTemp " & _
                        "(BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, " & _
                        "Discount, Cost, Sale, Vat, WareNo, Id, StationId) " & _
                        "VALUES     ('1', '2', 'Sale', '4', '5', NULL, '7', '8', '10', '12', " & _
                        "'13', '14', 'FirstConsignment') ", objConn)
            Dim SCmd2 As New SqlCommand("DELETE FROM BillDetailsTemp " & _
                                        "WHERE StationId = 'FirstConsignment' ", objConn)
            objConn.Open()
            Try
                SCmd.ExecuteNonQuery()
                ' The number and year boxes are set to "1" before FillDetailsTemp is called.
                txtConsNo.Text = "1"
                txtConsYear.Text = "1"
                ' Mono's grid would keep the unbound grid's new row as a line of the bound one.
                grdConsDetails.AllowUserToAddRows = False
                FillDetailsTemp()
                objConn.Close()
                objConn.Open()
                ' Removes the placeholder. This step runs only if the insert and FillDetailsTemp
                ' did not throw a SqlException, because an exception jumps to the Catch block.
                SCmd2.ExecuteNonQuery()
            Catch ex0 As SqlException
                MessageBox.Show(ex0.Message)
            End Try
            ' This close is reached on success and after an error, so the connection is not left
            ' open.
            objConn.Close()
        End If
        'Initial row handling
    End Sub

    ''' <summary>
    ''' A blank line at the end of the grid's table, where the next line is typed, unless the last
    ''' line is one already.
    ''' </summary>
    Private Sub AddGrdDataRowNew()
        ' Returns when the last row's Code is empty, because that row is already the blank typing
        ' line. An empty grid always gets a new row.
        If grdConsDetails.RowCount > 0 AndAlso grdConsDetails.Rows(grdConsDetails.RowCount - 1).Cells("Code").Value.ToString = "" Then Exit Sub
        ' UpdateDataGridView is False only while the row is being added to the bound table.
        UpdateDataGridView = False
        ' The row is added to the DataSet table behind the grid, found through DataSource and
        ' DataMember. The grid must be bound to a DataSet for this cast to work.
        With CType(grdConsDetails.DataSource, DataSet).Tables(grdConsDetails.DataMember)
            .Rows.Add(.NewRow)
        End With
        UpdateDataGridView = True
    End Sub

    Private Sub SelectRates()
        DT50.Clear()
        With DA50
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT LowRate FROM ViewLastDateRate Where CurrNo = @CurrNo"
            ' The rate is looked up for the currency selected in cboConsCurrency, so a currency
            ' must be selected before this runs.
            .SelectCommand.Parameters.AddWithValue("@CurrNo", cboConsCurrency.SelectedItem.item("CurrNo"))
            Try
                ' Any error from Fill is ignored. DT50 was cleared above, so a failed lookup
                ' leaves it empty and the rate falls back to "1".
                .Fill(DT50)
            Catch
            End Try
        End With
        If DT50.Rows.Count <> 0 Then
            txtRate.Text = DT50.Rows(0).Item("LowRate")
        Else
            txtRate.Text = "1"
        End If
    End Sub
#End Region

#Region "Event Sub Programs"
    Private Sub WConsignment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(0, 0)
        MainMenu.StatusStrip1.Items.AddRange(New ToolStripItem() {MainMenu.MDest})
        MainMenu.MDest.ForeColor = System.Drawing.Color.Blue
        ' Characters 19 and 20 of the security string gate Modify and Delete. A value of "0"
        ' disables the button.
        If pCurrentSecurity.Substring(19, 1) = 0 Then
            btnModify.Enabled = False
        End If
        If pCurrentSecurity.Substring(20, 1) = 0 Then
            btnDelete.Enabled = False
        End If
        FillandCboWare1()
        FillandCboWare2()
        FillTitles()
        ' Fields are bound before the position is moved, so the last record's values reach the
        ' bound controls.
        BindFields()
        ' Opens the form on the last record of the currency manager.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
        ' Deletes any temp lines this workstation left in BillDetailsTemp under either of its two
        ' StationId keys.
        EmptyConsDetailTemp()
    End Sub

    Private Sub EnableButtons()
        grdConsDetails.ReadOnly = False
        ' Lines are typed on a blank line of the form's own (AddGrdDataRowNew), not on the grid's
        ' new row: on a bound grid Mono adds two rows for it and loses the line typed.
        Try
            ' Columns 8 and 9 are addressed by index. If the grid has fewer columns, the exception
            ' is swallowed so the rest of edit mode is still set up.
            grdConsDetails.Columns.Item(8).ReadOnly = True
            grdConsDetails.Columns.Item(9).ReadOnly = True
        Catch
        End Try
        ' In edit mode navigation, print, list and delete stay off, and only the header inputs are
        ' opened.
        btnDelete.Enabled = False
        btnPrint.Enabled = False
        btnViewList.Enabled = False
        btnMoveFirst.Enabled = False
        btnMoveLast.Enabled = False
        btnMoveNext.Enabled = False
        btnMovePrevious.Enabled = False
        txtConsDate.Enabled = True
        cboConsCurrency.Enabled = True
        cboWare1.Enabled = True
        cboWare2.Enabled = True
    End Sub
    Private Sub DisableButtons()
        grdConsDetails.ReadOnly = True
        grdConsDetails.AllowUserToAddRows = False
        ' Delete is enabled first and then checked against security character 20, so the security
        ' check must stay after it. Modify is only ever turned off here, never on.
        btnDelete.Enabled = True
        btnPrint.Enabled = True
        btnViewList.Enabled = True
        btnMoveFirst.Enabled = True
        btnMoveLast.Enabled = True
        btnMoveNext.Enabled = True
        btnMovePrevious.Enabled = True
        If pCurrentSecurity.Substring(19, 1) = 0 Then
            btnModify.Enabled = False
        End If
        If pCurrentSecurity.Substring(20, 1) = 0 Then
            btnDelete.Enabled = False
        End If
        txtConsDate.Enabled = False
        cboConsCurrency.Enabled = False
        cboWare1.Enabled = False
        cboWare2.Enabled = False
    End Sub
    Private Sub EmptyConsDetailTemp()
        Dim Empty As New SqlCommand
        With Empty
            .Connection = objConn
            ' Clears both this workstation's "Consignment" and "ConsignmentTemp" keys. Lines of
            ' other workstations are untouched because the PcName prefix differs.
            .CommandText = "Delete FROM BillDetailsTemp " & _
                            "WHERE StationId = @StationId OR StationId = @StationIdTemp "
            .Parameters.AddWithValue("@StationId", PcName & "Consignment")
            .Parameters.AddWithValue("@StationIdTemp", PcName & "ConsignmentTemp")
        End With
        objConn.Open()
        Try
            Empty.ExecuteNonQuery()
        Catch ex0 As SqlException
            MessageBox.Show(ex0.Message)
        End Try
        objConn.Close()
        ' DS5 is cleared once the delete has run, whether or not the delete succeeded.
        DS5.Clear()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim Scmd As SqlCommand
        ' The button's text holds the mode. "&New" starts an entry, and any other text, set to
        ' "&Save" below, saves it.
        If btnNew.Text = "&New" Then

            ' The placeholder handling runs before the number, date and currency are filled in.
            InsertFirstRowTemp()

            txtConsDate.Value = Now
            txtConsYear.Text = Now.Year
            ' The default currency comes from the first row of pDTConfig.
            cboConsCurrency.SelectedValue = pDTConfig.Rows(0).Item("DefaultCurr")
            txtConsNo.Text = FillInvAutoNbr("ConsTitle", "ConsNo", "ConsYear", _
                                        Me.txtConsDate.Value.Year, objConn, "")
            txtTotal.Text = "0.00"
            txtTotItems.Text = "0"
            txtTotQty.Text = "0"
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnModify.Enabled = False
            ' The blank line added after the clearing is row 0 of the cell selection below.
            EnableButtons()
            DS1.Clear()
            AddGrdDataRowNew()
            ' SelectRates reads the currency set above, so it must run after the currency is
            ' chosen.
            SelectRates()
            grdConsDetails.Focus()
            ' The cell is selected in row 0, so the grid must have at least that row by this
            ' point.
            grdConsDetails.CurrentCell = grdConsDetails.Item("Description", 0)
            grdConsDetails.Item("Description", 0).Selected = True
            Exit Sub
        Else
            ' The item count from CalculateTotals is checked as text against 0. A consignment with
            ' no lines is refused.
            If txtTotItems.Text = 0 Then
                MessageBox.Show(" You Have to Add Items Before Save ", "Attention")
                Exit Sub
            Else
                ' Source and destination warehouses must differ. Otherwise the stock decrease and
                ' increase below would hit the same Items rows.
                If cboWare1.SelectedItem("WareNo") = cboWare2.SelectedItem("WareNo") Then
                    MessageBox.Show(" You Can Not Tarasfer To Same Warehouse", "Attention")
                    cboWare2.Focus()
                    Exit Sub
                Else
                    ' The number is taken again at save time, and the value shown since New is
                    ' replaced.
                    txtConsNo.Text = FillInvAutoNbr("ConsTitle", "ConsNo", "ConsYear", _
                                                    Me.txtConsDate.Value.Year, objConn, "")
                    With PrgsBar
                        ' There are seven statements and each calls PerformStep once after it
                        ' succeeds, so a full bar means all seven ran.
                        .Minimum = 0
                        .Maximum = 7  'Smallest Transaction 6(SaleBill)
                        .Value = 0
                        .Step = 1
                    End With
                    PrgsBar.Visible = True
                    Dim Saved As Boolean = True
                    ' All statements share one open connection and one transaction. A
                    ' SqlException shows its T1/n code, the remaining steps are skipped and the
                    ' whole save is rolled back.
                    Scmd = New SqlCommand  ' FOR InsertDefaultData
                    With Scmd
                        .Connection = objConn
                        ' One command object is reused for all seven statements. Every parameter
                        ' is therefore added once up front, including ones only some statements
                        ' use, such as @WareNo2 in T1/6.
                        .Parameters.AddWithValue("@ConsNo", txtConsNo.Text)
                        .Parameters.AddWithValue("@ConsYear", txtConsYear.Text)
                        .Parameters.AddWithValue("@ConsDate", txtConsDate.Value)
                        .Parameters.AddWithValue("@ConsLowRate", txtRate.Text)
                        .Parameters.AddWithValue("@ConsCurrency", cboConsCurrency.SelectedItem.item("CurrNo"))
                        .Parameters.AddWithValue("@ConsTotal", Convert.ToDecimal(txtTotal.Text))
                        .Parameters.AddWithValue("@StationId", PcName & "Consignment")
                        .Parameters.AddWithValue("@EmpNo", pCurrentUser)
                        .Parameters.AddWithValue("@WareNo1", cboWare1.SelectedItem.item("WareNo"))
                        .Parameters.AddWithValue("@WareNo2", cboWare2.SelectedItem.item("WareNo"))
                        'Initial row handling "Equal Manipulation with New Lines"
                        'Default Inserts to avoid Lock the records into objects
                        .CommandText = "INSERT INTO ConsTitle  " & _
                                       "(ConsNo, ConsYear, ConsDate, ConsCurrency, ConsLowRate, ConsTotal, EmpNo, WareNo1, WareNo2) " & _
                                       "VALUES (@ConsNo, @ConsYear, @ConsDate, @ConsCurrency, @ConsLowRate, @ConsTotal, @EmpNo, @WareNo1, @WareNo2); "
                        objConn.Open()
                        .Transaction = objConn.BeginTransaction()
                        Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch ex0 As SqlException
                            MessageBox.Show("Error T1/1 " & ex0.Message)
                            Saved = False
                        End Try
                        ' Stamps this station's temp lines with the final number and year, so the
                        ' copy below carries them into ConsDetails.
                        .CommandText = "UPDATE BillDetailsTemp SET BillNo = @ConsNo, BillYear = @ConsYear WHERE StationId = @StationId ; "
                        Try
                            If Not Saved Then Exit Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch ex0 As SqlException
                            MessageBox.Show("Error T1/2 " & ex0.Message)
                            Saved = False
                        End Try
                        ' Copies the temp lines into ConsDetails column for column, with BillNo,
                        ' BillYear and BillType going into ConsNo, ConsYear and ConsType.
                        .CommandText = "INSERT INTO ConsDetails " & _
                                       "(ConsNo, ConsYear, ConsType, ProdNumber, Quantity, ExpDate, " & _
                                       "Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col) " & _
                                       "SELECT BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, " & _
                                       "Discount, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col FROM BillDetailsTemp " & _
                                       "WHERE StationId = @StationId; "
                        Try
                            If Not Saved Then Exit Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch ex0 As SqlException
                            MessageBox.Show("Error T1/3 " & ex0.Message)
                            Saved = False
                        End Try
                        ' Removes the temp lines only after they have been copied. If a later step
                        ' fails, the rollback restores them too.
                        .CommandText = "Delete FROM BillDetailsTemp " & _
                                        "WHERE StationId = @StationId "
                        Try
                            If Not Saved Then Exit Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch ex0 As SqlException
                            MessageBox.Show("Error T1/4 " & ex0.Message)
                            Saved = False
                        End Try
                        ' Lowers stock for each line of this consignment on the Items row whose
                        ' key string matches. The key is the product number, expiry month and year
                        ' (0 when there is no expiry), the line's WareNo, and the size and colour
                        ' ("00" when null). For example, product 123 expiring May 2025 in
                        ' warehouse 2 with no size or colour gives "123"+"52025"+"2"+"00"+"00".
                        .CommandText = "UPDATE Items " & _
                                            "SET Items.IteQty = Items.IteQty - ViewSumQtyConsD.SumQuantity " & _
                                            "FROM Items INNER JOIN ViewSumQtyConsD " & _
                                            "ON Items.IteNo = ViewSumQtyConsD.ProdNumber " & _
                                            "WHERE ViewSumQtyConsD.ConsNo = @ConsNo AND ViewSumQtyConsD.ConsYear = @ConsYear " & _
                                            "AND LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR(WareNo)) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00')) = " & _
                                                "  LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')); "
                        Try
                            If Not Saved Then Exit Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch ex0 As SqlException
                            MessageBox.Show("Error T1/5 " & ex0.Message)
                            Saved = False
                        End Try
                        ' Raises stock on existing destination rows. It builds the same key, but
                        ' the warehouse part comes from @WareNo2 instead of the line's WareNo.
                        .CommandText = "UPDATE Items " & _
                                        "SET  Items.IteQty = Items.IteQty + ViewSumQtyConsD.SumQuantity " & _
                                        "FROM Items INNER JOIN ViewSumQtyConsD ON Items.IteNo = ViewSumQtyConsD.ProdNumber AND  LTRIM(STR(ProdNumber, 15))+LTRIM(COALESCE(STR(MONTH(ExpDate)   , 2)+STR(YEAR(ExpDate)   ,4),0))+LTRIM(STR(@WareNo2)) +LTRIM(COALESCE(STR(Siz),'00'))+LTRIM(COALESCE(STR(Col),'00'))    = LTRIM(STR(IteNo,      15))+LTRIM(COALESCE(STR(MONTH(IteExpDate), 2)+STR(YEAR(IteExpDate),4),0))+LTRIM(STR(IteWare))+LTRIM(COALESCE(STR(IteSiz),'00'))+LTRIM(COALESCE(STR(IteCol),'00')) " & _
                                        "INNER JOIN ConsTitle ON ViewSumQtyConsD.ConsNo = ConsTitle.ConsNo AND ViewSumQtyConsD.ConsYear = ConsTitle.ConsYear " & _
                                        "WHERE ViewSumQtyConsD.ConsNo = @ConsNo AND ViewSumQtyConsD.ConsYear = @ConsYear "
                        Try
                            If Not Saved Then Exit Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch ex0 As SqlException
                            MessageBox.Show("Error T1/6 " & ex0.Message)
                            Saved = False
                        End Try
                        ' Creates destination Items rows for lines that have no matching row in
                        ' WareNo2, found by the LEFT JOIN with IteNo IS NULL. It runs after the
                        ' increase so the rows it inserts are not increased a second time.
                        .CommandText = "INSERT INTO Items " & _
                                "(IteNo, IteQty, IteExpdate, IteWare, IteSiz, IteCol) " & _
                                "SELECT ViewSumQtyConsD.ProdNumber, ViewSumQtyConsD.SumQuantity, ViewSumQtyConsD.ExpDate, " & _
                                "       ConsTitle.WareNo2, ViewSumQtyConsD.Siz, ViewSumQtyConsD.Col " & _
                                "FROM   ViewSumQtyConsD INNER JOIN ConsTitle  " & _
                                "ON    ViewSumQtyConsD.ConsNo      = ConsTitle.ConsNo  AND " & _
                                "   ViewSumQtyConsD.ConsYear    = ConsTitle.ConsYear LEFT OUTER JOIN Items  " & _
                                "ON    ConsTitle.WareNo2 = Items.IteWare  AND " & _
                                "   ViewSumQtyConsD.ProdNumber = Items.IteNo  AND " & _
                                "   COALESCE (ViewSumQtyConsD.ExpDate, 0) = COALESCE (Items.IteExpdate, 0)  AND " & _
                                "   (ViewSumQtyConsD.Siz      = Items.IteSiz OR (ViewSumQtyConsD.Siz IS NULL AND Items.IteSiz IS NULL))  AND " & _
                                "   (ViewSumQtyConsD.Col      = Items.IteCol OR (ViewSumQtyConsD.Col IS NULL AND Items.IteCol IS NULL)) " & _
                                "WHERE  (ViewSumQtyConsD.ConsNo   = @ConsNo)  AND " & _
                                "   (ViewSumQtyConsD.ConsYear = @ConsYear)  AND " & _
                                "   (Items.IteNo IS NULL) "
                        Try
                            If Not Saved Then Exit Try
                            .ExecuteNonQuery()
                            PrgsBar.PerformStep()
                        Catch ex0 As SqlException
                            MessageBox.Show("Error T1/7 " & ex0.Message)
                            Saved = False
                        End Try
                        ' Commits only if all seven statements succeeded. Otherwise every change,
                        ' including the header and the temp delete, is rolled back.
                        If Saved Then .Transaction.Commit() Else .Transaction.Rollback()
                        objConn.Close()
                        PrgsBar.visible = False
                        'Initial row handling "Equal Manipulation with New Lines"

                    End With
                    ' The form returns to browse mode and reloads whether the save was committed
                    ' or rolled back.
                    btnNew.Text = "&New"
                    btnNew.Image = My.Resources.NewFile
                    btnClose.Text = "&Close"
                    btnModify.Enabled = True
                    DisableButtons()
                    FillTitles()
                    BindFields()
                    ' After reloading the titles, the form moves to the last record, as on Load.
                    objCurrencyManager.Position = objCurrencyManager.Count - 1
                    ShowPosition()
                    FillDetails()
                End If
            End If
        End If
    End Sub

#End Region

End Class

' Keeps a table of discount rules, each with a product type, a taxable flag, a date range and
' profit and discount percentages, and reports how those rules would change the totals of past
' bills. The form has an edit mode, where grd lists the rules with Edit and x button columns that
' drive the add, save and delete handlers. It also has a view mode, where FillGrdView rebuilds grd
' from a bill query for a chosen date span, either line by line or totalled per type. Both modes
' share grd, whose columns are cleared and rebuilt on every fill, and they share the connection
' AlvetraClass.objConn. Commands open and close that connection around each write, while adapters
' fill on it when it is closed.
Imports System.Data.SqlClient
Imports MultiLibrary
Public Class SalesProfitDisc
    ''' <summary>
    ''' Set only at the end of Load. Until then rbtnEdit_CheckedChanged exits at once, so a radio
    ''' change raised while the form is being set up runs no query.
    ''' </summary>
    Dim FomFinishLoading As Boolean = False

    Private Sub SalesProfitDisc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The type list is bound before the grid so that an Edit click can select a type by its
        ' value. The flag is set last so that mode-change events raised during loading are
        ' ignored.
        FillStockCboProdType()
        FillGrdEdit()
        FomFinishLoading = True
    End Sub

    ''' <summary>
    ''' Binds cboProdType to the product types, showing TypeName and using TypeNo as SelectedValue,
    ''' which the add, validate and edit code read and write. On a SQL error the message is shown
    ''' and the combo keeps whatever binding it had before.
    ''' </summary>
    Private Sub FillStockCboProdType()
        Dim Adp As New SqlDataAdapter("SELECT TypeNo, TypeName FROM Type ORDER BY TypeNo", AlvetraClass.objConn)
        Dim DtTbl As New DataTable
        Try
            Adp.Fill(DtTbl)
        Catch sqlex As SqlException
            MsgBox(sqlex.Message)
            Exit Sub
        End Try
        With cboProdType
            .DataSource = DtTbl
            .DisplayMember = "TypeName"
            .ValueMember = "TypeNo"
        End With
    End Sub

    ''' <summary>
    ''' Rebinds grd to every discount rule. Type is joined with a left join, so a rule whose
    ''' ProdTypeNo has no match still appears, with an empty type name. This runs on load, on
    ''' switching to edit mode and after every add, save or delete, so the grid shows the table as
    ''' it is after each write.
    ''' </summary>
    Private Sub FillGrdEdit()
        Dim Adp As New SqlDataAdapter
        Dim DtTbl As New DataTable
        With Adp
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' Sorting by FromDate, then ToDate, then type, then Taxable groups the rules by
                ' period, so a rule overlapping its neighbours is easy to see.
                .CommandText = "SELECT a.Id, a.ProdTypeNo, b.TypeName, a.Taxable, a.FromDate, a.ToDate, a.Profit, a.Discount " & _
                                "FROM SalesProfitDiscount a LEFT OUTER JOIN Type b ON a.ProdTypeNo = b.TypeNo " & _
                                "ORDER BY a.FromDate, a.ToDate, a.ProdTypeNo, a.Taxable "
            End With
            Try
                .Fill(DtTbl)
            Catch sqlex As SqlException
                MsgBox(sqlex.Message)
                Exit Sub
            End Try
        End With
        With grd
            ' Clearing the columns and the source first drops the button and report columns left
            ' by an earlier fill, so only this table's columns are generated.
            .Columns.Clear()
            .DataSource = Nothing
            .DataSource = DtTbl
            ' ProdTypeNo and Profit are hidden but still read from the row by grd_CellClick when a
            ' rule is loaded for editing.
            .Columns("ProdTypeNo").Visible = False
            .Columns("TypeName").HeaderText = "Type"
            .Columns("FromDate").HeaderText = "From Date"
            .Columns("ToDate").HeaderText = "To Date"
            .Columns("Profit").HeaderText = "Profit%"
            .Columns("Profit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Profit").Visible = False
            .Columns("Discount").HeaderText = "Discount%"
            .Columns("Discount").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Taxable").Width = 50
            Dim AlterRowStyle As New DataGridViewCellStyle
            AlterRowStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = AlterRowStyle
        End With

        '-- Add Buttons Columns
        AlvetraClass.AddBtnColumns(grd, 8, "grdBtnEdit", "", "Edit", 40)
        ' grd_CellClick tells the two added columns apart only by the names grdBtnEdit and
        ' grdBtnDel, so these names must stay in step with that handler.
        AlvetraClass.AddBtnColumns(grd, 9, "grdBtnDel", "", "x", 20)
    End Sub

    ''' <summary>
    ''' Builds the discount-impact report for bills dated between the two view pickers and binds it
    ''' to grd. The SQL is one statement with three CTEs: v1 flattens bill headers with their lines,
    ''' vDetails attaches the matching rule and a recomputed price, and vSummary totals by type and
    ''' taxable flag. Only the final SELECT depends on rbtnDetails, which picks vDetails ordered by
    ''' date or vSummary ordered by type name.
    ''' </summary>
    Private Sub FillGrdView()
        Dim Adp As New SqlDataAdapter
        Dim DtTbl As New DataTable

        With Adp
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' v1 keeps bill headers that have no detail lines because of the left join. Such a
                ' bill acts as one line with Quantity 1, Sale equal to BillTotal, Cost equal to
                ' BillTotal minus BillProfit and ProdType 1. SaleNet applies the line discount and
                ' then the bill discount: Sale 100, Discount 10 and BillGlobalDisc 5 give 90, then
                ' 85.5, so DiscNet is (100-85.5)*100/100 = 14.5. NULLIF makes a zero Sale yield a
                ' DiscNet of 0 rather than a divide error.
                .CommandText = _
                "WITH v1 " & _
                "AS ( " & _
                "SELECT a.BillNo, a.BillYear, a.ClientNo, (CASE WHEN a.ClientNo = 1 THEN 'Cash' ELSE 'Credit' END) AS Client, a.OrgNo, a.BillDate, " & _
                "a.BillTotal, a.BillTotalVat, a.BillTotalTtc, a.BillGlobalDisc, a.BillRealTotal, " & _
                "        b.BillType, COALESCE(b.ProdNumber,0) AS ProdNumber, COALESCE(b.Quantity,1.00) AS Quantity, b.ExpDate, " & _
                "        COALESCE(b.Discount,0.00) AS Discount, COALESCE(b.Cost,(a.BillTotal-a.BillProfit)) AS Cost, COALESCE(b.Sale,a.BillTotal) AS Sale, " & _
                "        COALESCE(b.Vat,0.00) AS Vat, b.IsReturn, COALESCE(c.ProdType,1) AS ProdType, c.ProdName, d.TypeName, " & _
                "(CASE WHEN COALESCE(b.Vat,0.00) = 0 THEN 0 ELSE 1 END) AS Taxable, " & _
                "       (((COALESCE(b.Sale,a.BillTotal)*(100-COALESCE(b.Discount,0.00))/100)*(100-a.BillGlobalDisc))/100) AS SaleNet, " & _
                "              COALESCE((((COALESCE(b.Sale,a.BillTotal)-(((COALESCE(b.Sale,a.BillTotal)*(100-COALESCE(b.Discount,0.00))/100)*(100-a.BillGlobalDisc))/100))*100)/NULLIF(COALESCE(b.Sale,a.BillTotal),0)),0.00) AS DiscNet, " & _
                "              (COALESCE(b.Quantity,1.00)*COALESCE(COALESCE(b.Cost,(a.BillTotal-a.BillProfit)),0.00)) AS TotalCost, " & _
                "        (COALESCE(b.Quantity,1.00)*COALESCE(COALESCE(b.Sale,a.BillTotal),0.00)) AS TotalSales, " & _
                "        (COALESCE(b.Quantity,1.00)*COALESCE(COALESCE(b.Sale,a.BillTotal),0.00))-(COALESCE(b.Quantity,1.00)*COALESCE(COALESCE(b.Cost,(a.BillTotal-a.BillProfit)),0.00)) TolalProfit " & _
                "FROM BillTitle a LEFT OUTER JOIN BillDetails b ON a.BillNo = b.BillNo AND a.BillYear = b.BillYear " & _
                "                 LEFT OUTER JOIN Stock c ON b.ProdNumber = c.ProdNumber " & _
                "                 LEFT OUTER JOIN Type d ON COALESCE(c.ProdType,1) = d.TypeNo" & _
                " WHERE (CAST(CONVERT(char(8), BillDate, 112) AS DateTime) >= @Date1 " & _
                "   AND  CAST(CONVERT(char(8), BillDate, 112) AS DateTime) <= @Date2) " & _
                ")" & _
                "  " & _
                ", vDetails " & _
                "AS ( " & _
                "SELECT a.BillNo, a.BillYear, a.BillDate, a.Client, a.ProdType, TypeName, a.ProdNumber, a.ProdName, a.Quantity, a.Cost, a.Sale, a.Discount, a.Vat, " & _
                "       a.BillGlobalDisc, a.DiscNet, a.SaleNet, COALESCE(b.Discount,0.00) AS DiscNew, " & _
                "               (CASE WHEN a.ClientNo = 1 THEN (Sale*(100-(CASE WHEN a.DiscNet > COALESCE(b.Discount,0.00) THEN a.DiscNet ELSE COALESCE(b.Discount,0.00) END))/100) ELSE a.SaleNet END) AS SaleNew, " & _
                "              b.FromDate, b.ToDate " & _
                "FROM v1 a LEFT OUTER JOIN SalesProfitDiscount b ON CAST(CONVERT(char(8), a.BillDate, 112) AS DateTime) >= b.FromDate AND CAST(CONVERT(char(8), a.BillDate, 112) AS DateTime) <= b.ToDate AND a.ProdType = b.ProdTypeNo AND a.Taxable = b.Taxable " & _
                ")  " & _
                " " & _
                ",vSummary AS ( " & _
                "SELECT ProdType, TypeName, 'Taxable' AS VAT, SUM(Sale*Quantity) AS TotalSales, SUM(SaleNew*Quantity) AS TotalSalesNew, " & _
                "(SUM(Sale*Quantity) - SUM(SaleNew*Quantity)) AS Diff, " & _
                "COALESCE((((SUM(Sale*Quantity) - SUM(SaleNew*Quantity))*100)/NULLIF(SUM(Sale*Quantity),0)),0.00) AS DiffPer FROM vDetails WHERE Vat > 0 " & _
                "GROUP BY ProdType, TypeName  " & _
                " " & _
                "UNION ALL" & _
                " " & _
                "SELECT ProdType, TypeName, 'None Taxable' AS VAT, " & _
                " SUM(Sale*Quantity) AS TotalSales, SUM(SaleNew*Quantity) AS TotalSalesNew, " & _
                "(SUM(Sale*Quantity) - SUM(SaleNew*Quantity)) AS Diff, " & _
                "COALESCE((((SUM(Sale*Quantity) - SUM(SaleNew*Quantity))*100)/NULLIF(SUM(Sale*Quantity),0)),0.00) AS DiffPer FROM vDetails WHERE Vat <= 0 " & _
                "GROUP BY ProdType, TypeName " & _
                ") " & _
                " " & _
                "SELECT * FROM " & _
                IIf(rbtnDetails.Checked, " vDetails ORDER BY BillDate", " vSummary ORDER BY TypeName ") & _
                " "
                ' The query cuts BillDate to its day through style 112 (yyyymmdd), and both
                ' parameters are dates without a time. So a bill made at any hour of the last
                ' picked day is still counted.
                .Parameters.AddWithValue("@Date1", dtpFromDateView.Value.Date)
                .Parameters.AddWithValue("@Date2", dtpToDateView.Value.Date)
            End With
            Try
                .Fill(DtTbl)
            Catch sqlex As SqlException
                MsgBox(sqlex.Message)
                Exit Sub
            End Try
        End With

        With grd
            .Columns.Clear()
            .DataSource = Nothing
            .DataSource = DtTbl

            ' Each detail line is matched to the rule whose range covers the bill day and whose
            ' type and taxable flag agree, where taxable means a non-zero Vat. For a bill with
            ' ClientNo 1, SaleNew is Sale cut by the larger of DiscNet and the rule's discount:
            ' Sale 100, DiscNet 14.5 and a rule of 20 give 80. Other bills keep SaleNet, and lines
            ' with no matching rule get DiscNew 0 and empty dates.
            If rbtnDetails.Checked = True Then
                ' Every column named in this branch must exist in the vDetails result, because a
                ' missing name makes the Columns lookup fail at run time.
                With .Columns("BillNo")
                    .Width = 60
                    .HeaderText = "Inv No"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                With .Columns("BillYear")
                    .Width = 50
                    .HeaderText = "Inv Year"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With

                With .Columns("BillDate")
                    .Width = 70
                    .HeaderText = "Date"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "dd/MM/yyyy"
                End With

                With .Columns("Client")
                    .Width = 50
                    .HeaderText = "Client"
                End With

                With .Columns("Quantity")
                    .Width = 50
                    .HeaderText = "Qty"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("Cost")
                    .Width = 70
                    .HeaderText = "Cost"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("Quantity")
                    .Width = 50
                    .HeaderText = "Qty"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("Sale")
                    .Width = 70
                    .HeaderText = "Price"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("Vat")
                    .Width = 50
                    .HeaderText = "Vat"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                .Columns("ProdType").Visible = False

                .Columns("TypeName").HeaderText = "Type"

                With .Columns("ProdNumber")
                    .Width = 50
                    .HeaderText = "Code"
                End With

                With .Columns("ProdName")
                    .Width = 100
                    .HeaderText = "Description"
                End With

                .Columns("Discount").Visible = False

                .Columns("BillGlobalDisc").Visible = False

                With .Columns("DiscNet")
                    .Width = 50
                    .HeaderText = "Total Disc%"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("SaleNet")
                    .Width = 70
                    .HeaderText = "Price After Disc"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("DiscNew")
                    .Width = 70
                    .HeaderText = "New Disc%"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("SaleNew")
                    .Width = 70
                    .HeaderText = "New Price"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                .Columns("FromDate").HeaderText = "Date From"
                .Columns("ToDate").HeaderText = "Date To"
            Else
                .Columns("ProdType").Visible = False
                With .Columns("TypeName")
                    .Width = 100
                    .HeaderText = "Type"
                End With
                With .Columns("Vat")
                    .Width = 80
                End With
                With .Columns("TotalSales")
                    .HeaderText = "Total Sales"
                    .Width = 170
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
                With .Columns("TotalSalesNew")
                    .HeaderText = "Total Sales New"
                    .Width = 170
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("Diff")
                    .HeaderText = "Difference"
                    .Width = 170
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With

                With .Columns("DiffPer")
                    .HeaderText = "Difference%"
                    .Width = 70
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
            End If

            Dim AlterRowStyle As New DataGridViewCellStyle
            AlterRowStyle.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = AlterRowStyle

            ' Export is offered only when the report returned rows.
            If .RowCount > 0 Then
                btnExport.Visible = True
            Else
                btnExport.Visible = False
            End If

            ' CDec lets the count be formatted with n0, so 1234 rows show with a group separator
            ' and no decimals.
            lblTotalRecords.Text = "Total Records: " & (CDec(.RowCount)).ToString("n0")

        End With
    End Sub

    ''' <summary>
    ''' Deletes one rule by Id. The shared connection is opened just for this command and closed
    ''' after both success and a SQL error; the caller then refreshes the grid.
    ''' </summary>
    Private Sub DeleteRow(ByVal intId As Integer)
        Dim Cmd As New SqlCommand
        With Cmd
            .Connection = AlvetraClass.objConn
            .CommandText = "Delete From SalesProfitDiscount WHERE Id = @Id; "
            .Parameters.AddWithValue("@Id", intId)
            AlvetraClass.objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch sqlex As SqlException
                MsgBox(sqlex.Message)
            End Try

            AlvetraClass.objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Acts only on clicks in the two button columns that FillGrdEdit adds, found through
    ''' CurrentCell. The report columns have other names, so a click in view mode does nothing here.
    ''' Delete asks for confirmation, removes the rule and reloads the grid; Edit loads the row into
    ''' the inputs and switches the form to save mode.
    ''' </summary>
    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        With grd
            If .RowCount = 0 Then
                Exit Sub
            End If
            If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDel" Then
                If MessageBox.Show("Are You Sure You Want To Delete This Record?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    DeleteRow(.CurrentRow.Cells("Id").Value)
                    FillGrdEdit()
                End If
                Exit Sub
            ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnEdit" Then

                btnSave.Visible = True
                btnCancel.Visible = True
                btnAdd.Visible = False
                ' The key fields are locked because btnSave_Click changes only Profit and
                ' Discount, for the row whose Id is held in txtId.
                cboProdType.Enabled = False
                ckTaxable.Enabled = False
                dtpDateFrom.Enabled = False
                dtpDateTo.Enabled = False

                txtId.Text = .CurrentRow.Cells("Id").Value
                cboProdType.SelectedValue = .CurrentRow.Cells("ProdTypeNo").Value
                ckTaxable.Checked = .CurrentRow.Cells("Taxable").Value
                dtpDateFrom.Value = .CurrentRow.Cells("FromDate").Value
                dtpDateTo.Value = .CurrentRow.Cells("ToDate").Value
                txtDisc.Text = .CurrentRow.Cells("Discount").Value
                txtProfit.Text = .CurrentRow.Cells("Profit").Value
                Exit Sub
            End If
        End With
    End Sub

    ''' <summary>
    ''' Inserts a new rule unless ValidateBeforeAdd finds an overlapping one for the same type and
    ''' taxable state. The same batch computes the new Id as the largest Id plus one, which gives 1
    ''' when the table is empty.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If ValidateBeforeAdd(cboProdType.SelectedValue, dtpDateFrom.Value.Date, dtpDateTo.Value.Date) = True Then
            MsgBox("Type and Date Already Exist!", MsgBoxStyle.Information, "Attention")
            Exit Sub
        End If

        Dim Cmd As New SqlCommand
        With Cmd
            .Connection = AlvetraClass.objConn
            .CommandText = "DECLARE @Id int " & _
                            "SELECT @Id = COALESCE(MAX(Id),0)+1 FROM SalesProfitDiscount " & _
                            "INSERT INTO SalesProfitDiscount (Id, ProdTypeNo, FromDate, ToDate, Profit, Discount, Taxable) " & _
                            "VALUES (@Id, @ProdTypeNo, @FromDate, @ToDate, @Profit, @Discount, @Taxable)"
            With .Parameters
                .AddWithValue("@ProdTypeNo", cboProdType.SelectedValue)
                .AddWithValue("@FromDate", dtpDateFrom.Value.Date)
                .AddWithValue("@ToDate", dtpDateTo.Value.Date)
                ' The Leave handlers normally leave both text boxes holding two-decimal numbers,
                ' which CDec reads back. For example, 12.50 is stored as 12.5.
                .AddWithValue("@Profit", CDec(txtProfit.Text))
                .AddWithValue("@Discount", CDec(txtDisc.Text))
                ' The flag is taken from CheckState, as in ValidateBeforeAdd, so the overlap check
                ' and the insert use the same value.
                .AddWithValue("@Taxable", ckTaxable.CheckState)
            End With

            ' The connection is closed on both the success path and the error path, so it is left
            ' closed again for the adapters in the fill methods.
            AlvetraClass.objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch sqlex As SqlException
                MsgBox(sqlex.Message)
                AlvetraClass.objConn.Close()
                Exit Sub
            End Try
            AlvetraClass.objConn.Close()

        End With

        FillGrdEdit()

    End Sub

    ''' <summary>
    ''' Returns True when a rule for the given type and ckTaxable's current state overlaps the
    ''' range. AND binds before OR, so the first group matches a new start or end that lies inside
    ''' an existing range, and the second matches an existing range lying wholly inside the new one.
    ''' For an existing range of days 1 to 10, a new 5 to 20 matches, while 11 to 20 does not. After
    ''' a SQL error the table stays empty and the function returns False.
    ''' </summary>
    Private Function ValidateBeforeAdd(ByVal IntProdTypeNo As Integer, ByVal FromDate As Date, ByVal ToDate As Date) As Boolean
        Dim Adp As New SqlDataAdapter
        Dim DtTbl As New DataTable
        With Adp
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                .CommandText = "SELECT Id FROM SalesProfitDiscount WHERE ProdTypeNo = @ProdTypeNo AND Taxable = @Taxable " & _
                                " AND ( (@FromDate >= FromDate AND @FromDate <= ToDate         OR @ToDate >= FromDate AND @ToDate <= ToDate)      " & _
                                " OR (@FromDate <= FromDate AND @ToDate >= ToDate) )"

                .Parameters.AddWithValue("@ProdTypeNo", IntProdTypeNo)
                .Parameters.AddWithValue("@FromDate", FromDate)
                .Parameters.AddWithValue("@ToDate", ToDate)
                .Parameters.AddWithValue("@Taxable", ckTaxable.CheckState)
            End With
            Try
                .Fill(DtTbl)
            Catch sqlex As SqlException
                MsgBox(sqlex.Message)
            End Try
        End With
        If DtTbl.Rows.Count = 0 Then
            ValidateBeforeAdd = False
        Else
            ValidateBeforeAdd = True
        End If
    End Function

    ''' <summary>
    ''' Leaves edit mode without writing anything. It unlocks the key fields and resets the inputs:
    ''' SelectedValue 1, not taxable, today's date for both ends and 0.00 for both percentages.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        btnSave.Visible = False
        btnCancel.Visible = False
        btnAdd.Visible = True
        cboProdType.Enabled = True
        ckTaxable.Enabled = True
        dtpDateFrom.Enabled = True
        dtpDateTo.Enabled = True
        txtId.Text = ""
        cboProdType.SelectedValue = 1
        ckTaxable.Checked = False
        dtpDateFrom.Value = Now.Date
        dtpDateTo.Value = Now.Date
        txtDisc.Text = "0.00"
        txtProfit.Text = "0.00"
    End Sub

    ''' <summary>
    ''' Updates only Profit and Discount for the Id in txtId, then restores the same defaults as
    ''' btnCancel_Click and reloads grd. If the update fails, the form stays in edit mode with its
    ''' values, so the user can try again.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim Cmd As New SqlCommand
        With Cmd
            .Connection = AlvetraClass.objConn
            .CommandText = "UPDATE SalesProfitDiscount SET Profit = @Profit, Discount = @Discount WHERE Id = @Id "
            With .Parameters
                .AddWithValue("@Id", txtId.Text)
                .AddWithValue("@Profit", CDec(txtProfit.Text))
                .AddWithValue("@Discount", CDec(txtDisc.Text))
            End With

            AlvetraClass.objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch sqlex As SqlException
                MsgBox(sqlex.Message)
                AlvetraClass.objConn.Close()
                Exit Sub
            End Try
            AlvetraClass.objConn.Close()
        End With

        btnSave.Visible = False
        btnCancel.Visible = False
        btnAdd.Visible = True
        cboProdType.Enabled = True
        ckTaxable.Enabled = True
        dtpDateFrom.Enabled = True
        dtpDateTo.Enabled = True
        txtId.Text = ""
        cboProdType.SelectedValue = 1
        ckTaxable.Checked = False
        dtpDateFrom.Value = Now.Date
        dtpDateTo.Value = Now.Date
        txtDisc.Text = "0.00"
        txtProfit.Text = "0.00"

        FillGrdEdit()

    End Sub

    ''' <summary>
    ''' Rewrites the discount with two decimals when focus leaves, so 5 becomes 5.00. Anything CDec
    ''' cannot read, an empty box included, becomes 0.00, so the later CDec calls in add and save
    ''' normally get numeric text.
    ''' </summary>
    Private Sub txtDisc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDisc.Leave
        Try
            txtDisc.Text = (CDec(txtDisc.Text)).ToString("n2")
        Catch ex As Exception
            txtDisc.Text = "0.00"
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same two-decimal rewriting and the same 0.00 fallback to the profit percentage.
    ''' </summary>
    Private Sub txtProfit_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProfit.Leave
        Try
            txtProfit.Text = (CDec(txtProfit.Text)).ToString("n2")
        Catch ex As Exception
            txtProfit.Text = "0.00"
        End Try
    End Sub


    ''' <summary>
    ''' CheckedChanged fires when the button is checked and when it is unchecked. Checked enables
    ''' PanelEdit and reloads the rules; unchecked enables PanelView and runs the report with the
    ''' current view dates. Both modes share grd, so each switch replaces its columns completely.
    ''' </summary>
    Private Sub rbtnEdit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnEdit.CheckedChanged
        If FomFinishLoading = False Then Exit Sub

        If rbtnEdit.Checked = True Then
            PanelEdit.Enabled = True
            PanelView.Enabled = False
            FillGrdEdit()
        Else
            PanelEdit.Enabled = False
            PanelView.Enabled = True
            FillGrdView()
        End If
    End Sub

    ''' <summary>
    ''' Passes the grid as it is currently shown to the export routine. FillGrdView makes this
    ''' button visible only when the report has rows.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        AlvetraClass.ExportDatagridToExcel(grd)
    End Sub

    ''' <summary>
    ''' Reruns the report, so new dates or a different rbtnDetails choice take effect only through
    ''' this button or through a mode switch.
    ''' </summary>
    Private Sub btnViewDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewDetails.Click
        FillGrdView()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class

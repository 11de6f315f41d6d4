' Loads and saves the Stock form's product detail grids: families, generics, drug interactions,
' drug alternatives, on-hand quantity and pictures, each keyed by the product number in
' txtProdNumber.Text. FillGrds picks the loaders for the selected tab, and it does nothing while
' btnNew or btnModify reads "&Save". FillGrdFamily and FillGrdGeneric bind DT9 and DT10 through
' DA9 and DA10. FillGrdFamGener copies those tables into unbound rows. SaveGrdFamilyGeneric reads
' the rows back by the PhfNo and PhgNo column names. The save methods close and reopen the shared
' objConn, delete every link for the product, reinsert one row at a time, and leave the connection
' closed.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Data.Sql
Imports System.Windows.Forms
Imports MultiLibrary.AlvetraClass

Partial Public Class Stock
    Inherits Form

    ''' <summary>
    ''' Loads the families linked to the current product into DT9 and binds grdFamily to it. It
    ''' returns without touching DT9 or the grid when DV.Count is zero.
    ''' </summary>
    Private Sub FillGrdFamily()


        If DV.Count = 0 Then
            Return
        End If

        ' Fill adds rows to the table it is given, so DT9 is emptied first or the previous
        ' product's families would stay in the list.
        DT9.Clear()

        With DA9
            ' A fresh command per call means @Code is added once; reusing the adapter's old
            ' command would add a second @Code parameter to its collection.
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "Select Family.PhfNo, Family.PhfName " & _
                                         "FROM Family INNER JOIN ProdFam ON Family.PhfNo = ProdFam.FamNo " & _
                                         "WHERE ProdFam.ProdNumber = @Code" & _
                                         " ORDER BY PhfName "
            .SelectCommand.Parameters.AddWithValue("@Code", txtProdNumber.Text)

            Try
                .Fill(DT9)
            Catch ex As Exception
                ' On failure the message is shown, DT9 stays empty and the grid below binds to no
                ' rows.
                MsgBox(ex.Message)
            End Try
        End With

        Dim Style1 As DataGridViewCellStyle = New DataGridViewCellStyle

        With grdFamily
            ' A data-bound grid refuses Rows.Clear, so it is unbound first; this also drops any
            ' unbound rows and columns that FillGrdFamGener built.
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .DataSource = DT9

            ' An empty result ends here after binding, so the hiding, width and colour steps below
            ' run only when there are rows.
            If DT9.Rows.Count = 0 Then
                Exit Sub
            End If

            ' Column 0 is the PhfNo key. It stays in the grid, hidden, so SaveGrdFamilyGeneric can
            ' read it by name.
            .Columns(0).Visible = False

            .Columns(1).Width = 250

            Style1.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = Style1

            .ClearSelection()
        End With

    End Sub
    ''' <summary>
    ''' Same steps as FillGrdFamily, for generics: DA10 fills DT10 from Generic joined to ProdGen,
    ''' and grdGeneric binds to it with the PhgNo key hidden.
    ''' </summary>
    Private Sub FillGrdGeneric()


        If DV.Count = 0 Then
            Return
        End If

        ' Cleared for the same reason as DT9: Fill would otherwise add to the last product's rows.
        DT10.Clear()

        With DA10
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "Select Generic.PhgNo, Generic.PhgName " & _
                                         "FROM Generic INNER JOIN ProdGen ON Generic.PhgNo = ProdGen.GenerNo  " & _
                                         "WHERE ProdGen.ProdNumber = @Code" & _
                                         " ORDER BY PhgName "
            .SelectCommand.Parameters.AddWithValue("@Code", txtProdNumber.Text)

            Try
                .Fill(DT10)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With

        Dim Style1 As DataGridViewCellStyle = New DataGridViewCellStyle

        With grdGeneric
            .DataSource = Nothing
            .Rows.Clear()
            .Columns.Clear()
            .DataSource = DT10

            If DT10.Rows.Count = 0 Then
                Exit Sub
            End If

            .Columns(0).Visible = False

            .Columns(1).Width = 250

            Style1.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = Style1

            .ClearSelection()
        End With

    End Sub
    ''' <summary>
    ''' Lists products whose generics have an InterGen row against one of the current product's
    ''' generics. Altern holds the current product's PhgNo values. A product qualifies when one of
    ''' its generics is c.InterNo in a row whose c.GenerNo is in Altern. Example: the current
    ''' product has generic 5, and InterGen holds (GenerNo 5, InterNo 9, LevelNo 2); a product with
    ''' generic 9 shows as "Level 2".
    ''' </summary>
    Private Sub FillGrdInteract()
        If Not TabControlAll.Contains(TabPageDrugInteraction) Then
            Exit Sub
        End If
        ' The check compares the tab's caption text, so renaming that tab page in the designer
        ' stops this grid from loading.
        If TabControlAll.SelectedTab.Text <> "Drug Interaction" Then
            Exit Sub
        End If

        ' The adapter and table are local and new on every call, so nothing needs clearing and the
        ' grid always rebinds to a fresh table.
        Dim DA As New SqlDataAdapter, DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' DISTINCT folds several matching generic pairs for the same product and level
                ' into one row. A product reached at two different levels still gets two rows.
                .CommandText = "WITH Altern AS   " & _
                                "(Select a.PhgNo    " & _
                                 "FROM Generic a INNER JOIN ProdGen b ON a.PhgNo = b.GenerNo     " & _
                                 " WHERE b.ProdNumber = @Code) " & _
                                "SELECT DISTINCT a.ProdNumber, a.ProdName, 'Level ' + LTRIM(STR(c.LevelNo)) AS Level " & _
                                "FROM  Stock a INNER JOIN ProdGen b ON a.ProdNumber = b.ProdNumber      " & _
                                "INNER JOIN InterGen c ON c.InterNo = b.GenerNo      " & _
                                "INNER JOIN Altern d ON c.GenerNo = d.PhgNo " & _
                                "ORDER BY a.ProdName "
                .Parameters.AddWithValue("@Code", txtProdNumber.Text)
            End With

            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End With

        Dim Style1 As DataGridViewCellStyle = New DataGridViewCellStyle

        With grdInteract
            .DataSource = DT
            .Columns("ProdNumber").Visible = False

            ' ProdName takes whatever the 100-pixel Level column leaves; a 400-pixel grid gives it
            ' 300.
            .Columns("ProdName").Width = .Width - 100
            .Columns("Level").Width = 100

            Style1.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = Style1

            .ClearSelection()
        End With

        ' The caption shows the row count, for example "Drug Interaction: 3".
        TabPageDrugInteraction.Text = "Drug Interaction: " & CStr(DT.Rows.Count)
    End Sub
    ''' <summary>
    ''' Finds other products that share generics, or families when RbtnFamAltrn is checked, with the
    ''' current product. Each result carries the share of matches in both directions, and the list
    ''' is sorted so the closest sets come first.
    ''' </summary>
    Private Sub FillGrdAltern()
        If Not TabControlAll.Contains(TabPageDrugAlternative) Then
            Exit Sub
        End If
        If TabControlAll.SelectedTab.Text <> "Drug Alternative" Then
            Exit Sub
        End If

        Dim DA As New SqlDataAdapter, DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn

                ' These operators go into the HAVING clause as "@CodeCount op1 COUNT(*) AND
                ' COUNT(*) op2 ProdGenCount". Example: the current product has generics {A,B}. P
                ' has {A,B,C} and Q has {A}. Under the default >= and <= both P and Q pass. Under
                ' "equivalent" (= and <=) only P passes, because it holds all of A and B. Under
                ' "same" (= and =) neither passes, because P has an extra generic.
                Dim OpGrGen As String = ">="
                Dim OpLsGen As String = "<="
                If rBtnDrgEquivalent.Checked = True Then
                    OpGrGen = "="
                    OpLsGen = "<="
                ElseIf rBtnDrgSame.Checked = True Then
                    OpGrGen = "="
                    OpLsGen = "="
                End If

                If RbtnGenAltrn.Checked = True Then
                    ' @CodeCount counts the current product's links; with no links the grouped
                    ' SELECT returns no row and @CodeCount keeps NULL. v2 counts the links of
                    ' every product, and v3 puts that count on each link. Joining v3 to v1 keeps
                    ' only the links shared with the current product, so COUNT(*) per product is
                    ' the number shared. Example: @CodeCount 2, and P shares 2 of its 3. Result is
                    ' "100% Matches 66% of" (200/3 truncates). Id1 is 0 and Id2 is 1.
                    .CommandText = "DECLARE @CodeCount AS int " & _
                                   "SELECT @CodeCount = COUNT(*) FROM ProdGen WHERE ProdNumber = @Code " & _
                                   "GROUP BY ProdNumber;  " & _
                                       "WITH v1 AS     " & _
                                       "(Select a.PhgNo      " & _
                                       "FROM Generic a INNER JOIN ProdGen b ON a.PhgNo = b.GenerNo " & _
                                       "WHERE b.ProdNumber = @Code),  " & _
                                       "	 v2 AS    " & _
                                       "(SELECT ProdNumber, COUNT(*) AS ProdGenCount 		 FROM ProdGen 		 GROUP BY ProdNumber),  " & _
                                        "v3 AS     " & _
                                        "(SELECT a.ProdNumber, a.GenerNo, ProdGenCount  " & _
                                        "FROM ProdGen a INNER JOIN v2 b ON a.ProdNumber = b.ProdNumber)  " & _
                                        "SELECT a.ProdNumber,  " & _
                                        "LTRIM(STR((CASE WHEN @CodeCount = 0 THEN 100 ELSE ((COUNT(*)*100)/@CodeCount) END))) + '% Matches ' + " & _
                                        "LTRIM(STR((CASE WHEN ProdGenCount = 0 THEN 100 ELSE ((COUNT(*)*100)/ProdGenCount) END)))+ '% of' " & _
                                        "AS Result, " & _
                                        "(@CodeCount - COUNT(*)) AS Id1, (ProdGenCount - COUNT(*)) AS Id2, a.ProdName, (a.Sale * ((a.VAT/100)+ 1)) AS Price " & _
                                        "FROM   Stock a INNER JOIN v3 b ON a.ProdNumber = b.ProdNumber  " & _
                                               "INNER JOIN v1 c ON b.GenerNo = c.PhgNo" & _
                                        " WHERE  a.ProdNumber <> @Code " & _
                                        "GROUP BY a.ProdNumber, a.ProdName, a.Sale, a.VAT, ProdGenCount " & _
                                        "HAVING @CodeCount " & OpGrGen & " COUNT(*) AND COUNT(*) " & OpLsGen & " ProdGenCount " & _
                                        "ORDER BY Id1, Id2, ProdName"
                ElseIf RbtnFamAltrn.Checked = True Then
                    ' The same query as the generic branch, run against ProdFam and Family, with
                    ' FamNo and PhfNo in place of GenerNo and PhgNo.
                    .CommandText = "DECLARE @CodeCount AS int " & _
                                   "SELECT @CodeCount = COUNT(*) FROM ProdFam WHERE ProdNumber = @Code " & _
                                   "GROUP BY ProdNumber;  " & _
                                       "WITH v1 AS     " & _
                                       "(Select a.PhfNo      " & _
                                       "FROM Family a INNER JOIN ProdFam b ON a.PhfNo = b.FamNo " & _
                                       "WHERE b.ProdNumber = @Code),  " & _
                                       "	 v2 AS    " & _
                                       "(SELECT ProdNumber, COUNT(*) AS ProdFamCount 		 FROM ProdFam 		 GROUP BY ProdNumber),  " & _
                                        "v3 AS     " & _
                                        "(SELECT a.ProdNumber, a.FamNo, ProdFamCount  " & _
                                        "FROM ProdFam a INNER JOIN v2 b ON a.ProdNumber = b.ProdNumber)  " & _
                                        "SELECT a.ProdNumber,  " & _
                                        "LTRIM(STR((CASE WHEN @CodeCount = 0 THEN 100 ELSE ((COUNT(*)*100)/@CodeCount) END))) + '% Matches ' + " & _
                                        "LTRIM(STR((CASE WHEN ProdFamCount = 0 THEN 100 ELSE ((COUNT(*)*100)/ProdFamCount) END)))+ '% of' " & _
                                        "AS Result, " & _
                                        "(@CodeCount - COUNT(*)) AS Id1, (ProdFamCount - COUNT(*)) AS Id2, a.ProdName, (a.Sale * ((a.VAT/100)+ 1)) AS Price " & _
                                        "FROM   Stock a INNER JOIN v3 b ON a.ProdNumber = b.ProdNumber  " & _
                                               "INNER JOIN v1 c ON b.FamNo = c.PhfNo" & _
                                        " WHERE  a.ProdNumber <> @Code " & _
                                        "GROUP BY a.ProdNumber, a.ProdName, a.Sale, a.VAT, ProdFamCount " & _
                                        "HAVING @CodeCount " & OpGrGen & " COUNT(*) AND COUNT(*) " & OpLsGen & " ProdFamCount " & _
                                        "ORDER BY Id1, Id2, ProdName"
                End If

                ' The one @Code value feeds both the @CodeCount lookup and the v1 filter, and it
                ' also excludes the current product from its own results.
                .Parameters.AddWithValue("@Code", txtProdNumber.Text)
            End With

            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End With


        With grdAltenative
            .DataSource = DT
            ' 20 pixels of the grid width are held back. Result and Price take fixed widths, and
            ' ProdName gets the rest: a 500-pixel grid gives 480 - 120 - 60 = 300.
            Dim ColumnsWidth As Integer = .Width - 20
            .Columns("ProdNumber").Visible = False

            .Columns("Result").Width = 120
            ColumnsWidth -= 120

            With .Columns("Price")
                .Width = 60
                ColumnsWidth -= 60
                ' "n0" shows the VAT-inclusive price rounded to a whole number with group
                ' separators.
                .DefaultCellStyle.Format = "n0"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            End With

            .Columns("ProdName").Width = ColumnsWidth

            ' Id1 and Id2 only drive the ORDER BY and are hidden from view.
            .Columns("Id1").Visible = False
            .Columns("Id2").Visible = False

            Dim Style As New DataGridViewCellStyle
            Style.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = Style

            .ClearSelection()
        End With

        lblDrugAltern.Text = CStr(DT.Rows.Count)
    End Sub
    ''' <summary>
    ''' Loads only the grids on the visible tab, so switching tabs loads one area at a time. The
    ''' early exit during New or Modify keeps the family and generic grids from being rebound over
    ''' rows being edited, which SaveGrdFamilyGeneric later reads.
    ''' </summary>
    Private Sub FillGrds()


        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            Exit Sub
        End If


        If TabControlAll.Contains(TabPageMovements) Then
            If TabControlAll.SelectedTab.Text = "Movements" Then
                ' Sales and Transactions share the same pair of loaders. Each movement tab runs
                ' its list loader first and then its matching ...D loader.
                If TabControlMovements.SelectedTab.Text = "Sales" Or TabControlMovements.SelectedTab.Text = "Transactions" Then
                    FillGrdSales()
                    FillGrdSalesD()
                ElseIf TabControlMovements.SelectedTab.Text = "Purchases" Then
                    FillGrdPurchase()
                    FillGrdPurchaseD()
                ElseIf TabControlMovements.SelectedTab.Text = "Returns" Then
                    FillGrdReturn()
                    FillGrdReturnD()
                ElseIf TabControlMovements.SelectedTab.Text = "Destructions" Then
                    FillGrdDestruction()
                    FillGrdDestructionD()
                ElseIf TabControlMovements.SelectedTab.Text = "Transfers" Then
                    FillGrdTransfer()
                    FillGrdTransferD()
                ElseIf TabControlMovements.SelectedTab.Text = "Consignments" Then
                    FillGrdConsignment()
                    FillGrdConsignmentD()
                ElseIf TabControlMovements.SelectedTab.Text = "Warehouse" Then
                    FillGrdWare()
                    FillGrdWareD()
                ElseIf TabControlMovements.SelectedTab.Text = "Productions" Then
                    FillGrdProductions()
                    FillGrdProductionsD()
                ElseIf TabControlMovements.SelectedTab.Text = "Inventory" Then
                    FillGrdInventory()
                    FillGrdInventoryD()
                End If

            End If
        End If


        If TabControlAll.Contains(TabPagePicture) Then
            If TabControlAll.SelectedTab.Text = "Picture" Then
            End If
        End If

        ' Medical Info shows both lists, so both the family and generic loaders run.
        If TabControlAll.Contains(TabPageMedicalInfo) Then
            If TabControlAll.SelectedTab.Text = "Medical Info" Then
                FillGrdFamily()
                FillGrdGeneric()
            End If
        End If

        If TabControlAll.Contains(TabPageDrugAlternative) Then
            If TabControlAll.SelectedTab.Text = "Drug Alternative" Then
                FillGrdAltern()
            End If
        End If

        If TabControlAll.Contains(TabPageDrugInteraction) Then
            If TabControlAll.SelectedTab.Text = "Drug Interaction" Then
                FillGrdInteract()
            End If
        End If

        If TabControlAll.Contains(TabPageOffers) Then
            If TabControlAll.SelectedTab.Text = "Offers" Then
                FillGrdOffers()
            End If
        End If

        If TabControlAll.Contains(TabPageInsurance) Then
            If TabControlAll.SelectedTab.Text = "Insurance" Then
                FillGrdInsurance()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Sums the product's stock from Items with a nonzero IteQty into DT18, grouped by expiry,
    ''' size-colour, price and warehouse. grdQty is shaped by flags in pCurrentConfig, and the total
    ''' goes into txtQtyExist.
    ''' </summary>
    Private Sub FillGrdQty()

        ' Emptied before Fill so rows from the previous product are not added to.
        DT18.Clear()
        With DA18
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' IteQty is divided by the product's WeightVol factor and the price multiplied by it;
            ' with no WeightVol row COALESCE makes the factor 1. Example: IteQty 24 and VolValue
            ' 12 give Qty 2.00. The nested join keeps every Items row even when the Stock or
            ' WeightVol row is missing.
            .SelectCommand.CommandText = "WITH VSumQty AS " & _
                       "( " & _
                        "SELECT CONVERT(decimal(18,2),(a.IteQty / COALESCE(f.VolValue,1))) AS Qty, a.IteExpdate, d.SzName +' - '+ c.ColName AS SizCol, " & _
                       "       (COALESCE(a.PriceNew, a.Price) * COALESCE(f.VolValue,1)) AS Price, b.WareName, IteWare " & _
                       "FROM   Items a LEFT OUTER JOIN " & _
                       "       Warehouse b ON a.IteWare = b.WareNo LEFT OUTER JOIN " & _
                       "       Colors c ON a.IteCol = c.ColNo LEFT OUTER JOIN " & _
                       "       Sizes d ON a.IteSiz = d.SzNo LEFT OUTER JOIN " & _
                       "       Stock e LEFT OUTER JOIN WeightVol f ON e.WtVolNo = f.VolNo " & _
                       "       ON a.IteNo = e.ProdNumber WHERE  a.IteQty <> 0 AND a.IteNo = @Code" & _
                       ") " & _
                       " SELECT SUM(Qty) AS Qty, IteExpdate AS Expiry, SizCol AS 'Size - Color', Price, WareName AS Warehouse " & _
                       "FROM VSumQty " & _
                       "GROUP BY IteExpdate, SizCol, Price, WareName, IteWare ORDER BY IteWare"


            .SelectCommand.Parameters.AddWithValue("@Code", txtProdNumber.Text)

            ' A failed query shows its message and leaves DT18 empty, so the total shows 0.
            Try
                .Fill(DT18)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With

        Dim Style1 As New DataGridViewCellStyle
        With grdQty
            .DataSource = DT18
            Dim ColumnsWidth As Integer = grdQty.Width

            With .Columns("Qty")
                ' Characters 1, 2 and 13 of pCurrentConfig are read as 0/1 flags for the
                ' Warehouse, Expiry and Size - Color columns. CDbl throws if one is not numeric.
                ' Qty gets 100 pixels when all three are off, 55 when all are on, and 60
                ' otherwise.
                If CDbl(pCurrentConfig.Substring(1, 1)) = 0 And CDbl(pCurrentConfig.Substring(2, 1)) = 0 And CDbl(pCurrentConfig.Substring(13, 1)) = 0 Then
                    .Width = 100
                    ColumnsWidth -= 100
                ElseIf CDbl(pCurrentConfig.Substring(1, 1)) = 1 And CDbl(pCurrentConfig.Substring(2, 1)) = 1 And CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                    .Width = 55
                    ColumnsWidth -= 55
                Else
                    .Width = 60
                    ColumnsWidth -= 60
                End If

                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            With .Columns("Expiry")
                If CDbl(pCurrentConfig.Substring(2, 1)) = 1 Then
                    .Width = 50
                    ColumnsWidth -= 50
                    .DefaultCellStyle.Format = "MM/yy"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Visible = True
                Else
                    .Visible = False
                End If
            End With


            With .Columns("Size - Color")
                If CDbl(pCurrentConfig.Substring(13, 1)) = 1 Then
                    .Width = 90
                    ColumnsWidth -= 90
                    .Visible = True
                Else
                    .Visible = False
                End If
            End With

            With .Columns("Warehouse")
                ' Warehouse takes the width the earlier columns left: a 300-pixel grid with all
                ' flags on gives 300 - 55 - 50 - 90 = 105.
                If CDbl(pCurrentConfig.Substring(1, 1)) = 1 Then
                    .Width = ColumnsWidth
                    .Visible = True
                Else
                    .Visible = False
                End If
            End With

            ' Price is loaded and formatted but kept hidden.
            With .Columns("Price")
                .Visible = False
                .DefaultCellStyle.Format = "n2"
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            .ClearSelection()

            Style1.BackColor = Color.LightCyan
            .AlternatingRowsDefaultCellStyle = Style1

        End With

        Dim QtyExist As Decimal = 0
        If DT18.Rows.Count = 0 Then
            txtQtyExist.Text = QtyExist.ToString("n0")
            Exit Sub
        End If

        ' Each row's decimal Qty is added into a Decimal, so fractional quantities are kept in
        ' the running total.
        For i As Integer = 0 To DT18.Rows.Count - 1
            QtyExist += CDec(DT18.Rows(i)("Qty"))
        Next

        ' The total is shown rounded to a whole number, so quantities of 2.5 and 1.25 sum to 3.75
        ' and display as "4".
        txtQtyExist.Text = QtyExist.ToString("n0")
    End Sub
    ''' <summary>
    ''' A null array clears the picture. Otherwise the bytes are kept in ImageByte and decoded;
    ''' bytes that fail to decode leave both ImageByte and the picture empty.
    ''' </summary>
    Private Sub FillPicture(ByVal ProdPictureByte As Byte())
        If ProdPictureByte Is Nothing Then
            ProdPicture.Image = Nothing
        Else
            Try
                ImageByte = ProdPictureByte
                ' The stream is not closed because an Image made by FromStream needs its stream
                ' for as long as the image is used.
                Dim ms As New MemoryStream(ImageByte)
                ProdPicture.Image = Drawing.Image.FromStream(ms)
            Catch ex As Exception
                ImageByte = Nothing
                ProdPicture.Image = Nothing
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Replaces every ProdFam and ProdGen link for the product with the rows now in grdFamily and
    ''' grdGeneric. There is no transaction, so a failed insert shows its message and the loop goes
    ''' on with the next row.
    ''' </summary>
    Private Sub SaveGrdFamilyGeneric()


        Dim cmd As New SqlCommand
        cmd.Connection = objConn
        ' Close then Open gives an open connection whatever state objConn was in, since closing an
        ' already closed connection does nothing.
        objConn.Close()
        objConn.Open()


        With cmd
            .CommandText = "DELETE FROM ProdFam WHERE ProdNumber = @ProdNumber" & _
                          "; DELETE FROM ProdGen WHERE ProdNumber = @ProdNumber" & _
                          "; "
            .Parameters.Clear()
            .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try

            ' Reads the hidden PhfNo column by name. The name exists both when the grid is bound
            ' to DT9 and when FillGrdFamGener built unbound columns.
            For Row As Integer = 0 To grdFamily.RowCount - 1
                .CommandText = "INSERT INTO ProdFam (ProdNumber, FamNo) VALUES    " & _
                                "(@ProdNumber, @FamNo)"
                ' The one command is reused, so its parameters are cleared before each insert to
                ' avoid duplicate names.
                .Parameters.Clear()
                .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
                .Parameters.AddWithValue("@FamNo", grdFamily.Item("PhfNo", Row).Value)
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                End Try
            Next

            For Row As Integer = 0 To grdGeneric.RowCount - 1
                .CommandText = "INSERT INTO ProdGen (ProdNumber, GenerNo) VALUES    " & _
                                "(@ProdNumber, @GenerNo)"
                .Parameters.Clear()
                .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
                .Parameters.AddWithValue("@GenerNo", grdGeneric.Item("PhgNo", Row).Value)
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                End Try
            Next


        End With

        ' The connection is left closed. The adapters' Fill calls open a closed connection
        ' themselves and close it again afterwards.
        objConn.Close()

    End Sub
    ''' <summary>
    ''' Replaces every ProdPicture row for the product with the byte arrays held in DTPictues, using
    ''' the same delete-then-insert pattern as SaveGrdFamilyGeneric.
    ''' </summary>
    Private Sub SavePictures()

        Dim cmd As New SqlCommand
        cmd.Connection = objConn
        objConn.Close()
        objConn.Open()


        With cmd
            .CommandText = "DELETE FROM ProdPicture WHERE ProdNumber = @ProdNumber" & _
                           "  "
            .Parameters.Clear()
            .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)

            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try

            For a As Integer = 0 To DTPictues.Rows.Count - 1
                ' Each DTPictues row must hold a byte array, because this cast sits outside the
                ' Try and would end the whole save.
                Dim pic() As Byte = CType(DTPictues.Rows(a)("ProdPicture"), Byte())
                .CommandText = "INSERT INTO ProdPicture (ProdNumber, ProdPicture) VALUES    (@ProdNumber, @ProdPicture)"
                .Parameters.Clear()
                .Parameters.AddWithValue("@ProdNumber", txtProdNumber.Text)
                .Parameters.AddWithValue("@ProdPicture", pic)
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show(ex.Message)
                End Try
            Next

        End With
        objConn.Close()

    End Sub
    ''' <summary>
    ''' Copies DT9 and DT10 into unbound rows of grdFamily and grdGeneric so rows can be added or
    ''' removed without the tables. An empty table leaves its grid as it is.
    ''' </summary>
    Private Sub FillGrdFamGener()
        If DT9.Rows.Count <> 0 Then 'Filling Family
            With grdFamily
                .DataSource = Nothing
                ' Once unbound, a grid whose columns came from binding has none, so two plain
                ' columns are built with the query's names. Keeping those names lets
                ' SaveGrdFamilyGeneric read PhfNo and PhgNo by name.
                If .ColumnCount = 0 Then
                    .ColumnCount = 2
                    .Columns(0).Name = "PhfNo"
                    .Columns(1).Name = "PhfName"
                    .Rows.Clear()
                    .Columns(0).Visible = False
                    .Columns(1).Width = 250
                End If
                For COUNTER As Integer = 0 To DT9.Rows.Count - 1
                    With grdFamily.Rows
                        .Add(DT9.Rows(COUNTER).Item("PhfNo"), DT9.Rows(COUNTER).Item("PhfName"))
                    End With
                Next
                grdFamily.ClearSelection()
            End With
        End If

        If DT10.Rows.Count <> 0 Then 'Filling Generic
            With grdGeneric
                .DataSource = Nothing
                ' Same as for grdFamily: the two columns take the query's names so
                ' SaveGrdFamilyGeneric can read PhgNo.
                If .ColumnCount = 0 Then
                    .ColumnCount = 2
                    .Columns(0).Name = "PhgNo"
                    .Columns(1).Name = "PhgName"
                    .Rows.Clear()
                    .Columns(0).Visible = False
                    .Columns(1).Width = 250
                End If
                For COUNTER As Integer = 0 To DT10.Rows.Count - 1
                    With grdGeneric.Rows
                        .Add(DT10.Rows(COUNTER).Item("PhgNo"), DT10.Rows(COUNTER).Item("PhgName"))
                    End With
                Next
                grdGeneric.ClearSelection()
            End With
        End If

    End Sub
End Class

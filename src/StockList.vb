' Lets the user pick one stock product from a grid and hands the choice back through the shared
' pProdNumber and pProdName, clearing pFormName when the form is closed with OK, Enter or a
' double-click. FillStockList queries each product's net quantity (Items total minus pending
' BillDetailsTemp quantity, in its volume unit), price with VAT, currency, code and barcode. When
' InternetConn is False it loads every row once into DTStockList behind DV. When True it fetches
' 100 description-matching rows per call and appends more pages as the user reaches the end.
' SearchForStockItem runs on each change to txtSearch and either moves the current row to the
' first match or narrows DV with RowFilter, while digits at fixed positions of pCurrentConfig
' switch columns, defaults and filters.
Imports MultiLibrary.AlvetraClass

Public Class StockList
#Region "Declarations"
    ''' <summary>
    ''' View over DTStockList that the grid is bound to when InternetConn is False; filter searches
    ''' set its RowFilter and btnOk reads its Count.
    ''' </summary>
    Private DV As New DataView
    ''' <summary>
    ''' Stays False until StockList_Load has set the starting radio buttons, so the change events
    ''' those settings raise cannot start a search too early.
    ''' </summary>
    Private StockListFinishLoad As Boolean = False
    ''' <summary>
    ''' In paged mode, the 1-based RowId at which the next page starts; reset to 1 by a new search
    ''' and moved to MaxRowId after each appended page.
    ''' </summary>
    Private LastRowId As Integer = 1
    ''' <summary>
    ''' Rebuilt on every fill in local mode; kept in paged mode so that later pages are appended to
    ''' the rows already shown.
    ''' </summary>
    Private DTStockList As New DataTable
    ''' <summary>
    ''' Chooses between server-side paged search (True) and loading all rows once, then filtering
    ''' locally (False).
    ''' </summary>
    Private InternetConn As Boolean = False
#End Region

#Region "Form Control Keys"
    ''' <summary>
    ''' Escape and Enter click the Close and OK buttons and then return False, the function's
    ''' default; every other key goes to the base handling.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData
            Case System.Windows.Forms.Keys.Escape
                btnClose.PerformClick()

            Case System.Windows.Forms.Keys.Enter
                btnOk.PerformClick()

            Case Else
                Return MyBase.ProcessDialogKey(keyData)
        End Select

    End Function
#End Region

    ''' <summary>
    ''' blnSearch True marks a new search, which clears the loaded rows and restarts paging at row
    ''' 1. Without it, paged mode appends the next page and advances LastRowId.
    ''' </summary>
    Private Sub FillStockList(Optional ByVal blnSearch As Boolean = False)
        Dim InactiveJoinS As String = ""
        Dim WarehouseS As String = ""
        Dim InactiveS As String = ""
        ' pCurrentConfig must be long enough and hold a digit at each position read, otherwise
        ' Substring or CDbl throws. Flag 62 hides products listed in ProdInactive through a left
        ' join kept only where no match exists, except when the caller sets pFormName to
        ' "ShowAllInActiveActive".
        If CDbl(pCurrentConfig.Substring(62, 1)) = 1 AndAlso pFormName <> "ShowAllInActiveActive" Then
            InactiveJoinS = " LEFT OUTER JOIN ProdInactive f ON a.ProdNumber = f.ProdNumber "
            ' Each piece of InactiveS begins with AND because it is appended after a WHERE clause
            ' the query already has.
            InactiveS &= " AND f.ProdNumber IS NULL "
        End If
        If pWareNo <> 0 Then
            WarehouseS &= " WHERE IteWare = @WareNo "
        End If

        Dim objAdapt As SqlClient.SqlDataAdapter

        Dim FullText As String = txtSearch.Text
        Dim TextLenght As Integer = FullText.Length
        Dim FullTextFound As Boolean = False
        Dim FullTextPos As Integer = 0
        Dim strText1 As String = ""
        Dim strText2 As String = ""
        If InternetConn Then
            For i As Integer = 0 To TextLenght - 1
                strText1 = FullText
                If FullText.Substring(i, 1) Like " " Then
                    strText1 = ""
                    strText1 = FullText.Substring(0, i)
                    FullTextPos = i + 1
                    For j As Integer = FullTextPos To TextLenght - 1
                        strText2 = FullText.Substring(FullTextPos, TextLenght - FullTextPos)
                        If FullText.Substring(j, 1) Like " " Then
                            strText2 = ""
                            strText2 = FullText.Substring(FullTextPos, j - FullTextPos)
                            FullTextPos = j + 1
                            Exit For
                        End If
                    Next
                    ' A second word adds a condition on @ProdName2, and FullTextFound makes sure
                    ' that parameter is supplied later.
                    InactiveS &= " AND ProdName LIKE @ProdName2 "
                    FullTextFound = True
                    Exit For
                End If
            Next
        End If
        ' Flag 8 hides products whose raw net quantity is exactly zero; negative stock still
        ' shows.
        If CDbl(pCurrentConfig.Substring(8, 1)) = 1 Then
            InactiveS &= "  AND (COALESCE(b.SumQty,0) - COALESCE(c.SumQty,0)) <> 0 "
        End If

        objAdapt = New SqlClient.SqlDataAdapter
        ' Paged mode keeps the existing table so that Fill can append to it.
        If Not InternetConn Then DTStockList = New DataTable
        With objAdapt
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                If InternetConn Then

                    ' LastRowId is placed into the SQL as an integer literal. Matches are numbered
                    ' by Description, and up to 100 rows from @LastId onward are returned, each
                    ' carrying MaxRowId: 100+@LastId if that row exists, else the highest RowId.
                    ' With 250 matches, LastId 1 gives rows 1–100 with MaxRowId 101, then 101–200
                    ' with MaxRowId 201, then 201–250 with MaxRowId 250. STR right-aligns the
                    ' number in a 10-character field, and LTRIM strips the padding so Code is
                    ' plain text.
                    .CommandText = "DECLARE @LastId int SET @LastId = " & LastRowId & " " & _
                                " ;WITH " & _
                                "    VItems AS (SELECT IteNo, SUM(IteQty) AS SumQty " & _
                                "               FROM Items " & WarehouseS & " " & _
                                "               GROUP BY IteNo) ,VBillTemp AS (SELECT ProdNumber, SUM(Quantity) AS SumQty " & _
                                "               FROM BillDetailsTemp " & _
                                "               GROUP BY ProdNumber) " & _
                                " ,vSearch " & _
                                "  AS (" & _
                                "    SELECT a.ProdName+'  '+COALESCE(a.ProdLocation,'') AS Description, ((COALESCE(b.SumQty,0)-COALESCE(c.SumQty,0))/COALESCE(d.VolValue,1)) AS Qty, d.VolName AS Volume," & _
                                "           a.Sale*(COALESCE(a.Vat,0.00)/100+1) AS 'Sale TTC', e.CurrSymb AS Currency, a.VAT, LTRIM(STR(a.ProdNumber)) AS Code, a.ProdBarcode AS Barcode" & _
                                "    FROM Stock a" & _
                                "           LEFT OUTER JOIN VItems b ON a.ProdNumber = b.IteNo " & _
                                "	       LEFT OUTER JOIN VBillTemp c ON a.ProdNumber = c.ProdNumber " & _
                                "	       LEFT OUTER JOIN WeightVol d ON a.WtVolNo = d.VolNo " & _
                                "	       LEFT OUTER JOIN Currencys e ON a.SaleCurr = e.CurrNo " & InactiveJoinS & _
                                "    WHERE a.ProdNumber IS NOT NULL AND a.ProdName LIKE @ProdName " & InactiveS & ")" & _
                                "  ,v1 AS (SELECT * " & _
                                "        FROM (SELECT * FROM (SELECT ROW_NUMBER() OVER (ORDER BY Description) AS RowId, * FROM vSearch) AS a) AS a)" & _
                                "  ,v2 AS (SELECT * FROM (SELECT ROW_NUMBER() OVER (ORDER BY Description) AS RowId, * FROM vSearch) AS a) " & _
                                " SELECT TOP 100 *," & _
                                "           (CASE WHEN (SELECT MAX(RowId) AS RowId FROM v2 WHERE RowId = 100+@LastId) IS NULL " & _
                                "                THEN (SELECT MAX(RowId) AS RowId FROM v2) " & _
                                "                ELSE (SELECT MAX(RowId) AS RowId FROM v2 WHERE RowId = 100+@LastId) " & _
                                "           END) AS MaxRowId FROM v1 WHERE RowId >= @LastId  ORDER BY Description"
                Else
                    ' Same columns as the paged query but with no name filter or row numbers;
                    ' narrowing happens afterward in DV, and ORDER BY Description gives both modes
                    ' the same order.
                    .CommandText = "WITH VItems AS (SELECT IteNo, SUM(IteQty) AS SumQty " & _
                                    "           FROM Items " & WarehouseS & " " & _
                                    "           GROUP BY IteNo), VBillTemp AS (SELECT ProdNumber, SUM(Quantity) AS SumQty " & _
                                    "              FROM BillDetailsTemp " & _
                                    "              GROUP BY ProdNumber) " & _
                                    "SELECT a.ProdName + '  ' + COALESCE(a.ProdLocation,'') AS Description, " & _
                                    "((COALESCE(b.SumQty,0) - COALESCE(c.SumQty,0)) / COALESCE(d.VolValue,1)) AS Qty, " & _
                                    "d.VolName AS Volume, " & _
                                    "       a.Sale * (COALESCE (a.Vat, 0) / 100 + 1) AS 'Sale TTC', e.CurrSymb AS Currency, " & _
                                    "a.VAT, LTRIM(STR(a.ProdNumber)) AS Code, a.ProdBarcode AS Barcode " & _
                                    "FROM Stock a " & _
                                    "     LEFT OUTER JOIN VItems b ON a.ProdNumber = b.IteNo " & _
                                    "	  LEFT OUTER JOIN VBillTemp c ON a.ProdNumber = c.ProdNumber " & _
                                    "	  LEFT OUTER JOIN WeightVol d ON a.WtVolNo = d.VolNo " & _
                                    "	  LEFT OUTER JOIN Currencys e ON a.SaleCurr = e.CurrNo " & InactiveJoinS & "WHERE a.ProdNumber IS NOT NULL " & InactiveS & "ORDER BY Description"
                End If
                If pWareNo <> 0 Then
                    .Parameters.AddWithValue("@WareNo", pWareNo)
                End If
                ' Patterns follow the match mode: in Ending mode only the second word is anchored
                ' at the end, and the first may appear anywhere. If none of the three mode buttons
                ' is checked, @ProdName is never added and the query raises a SqlException, which
                ' is shown in a message box.
                If InternetConn Then
                    With .Parameters
                        If FullTextFound Then
                            If RBtnStarting.Checked Then
                                .AddWithValue("@ProdName", strText1 & "%")
                                .AddWithValue("@ProdName2", "%" & strText2 & "%")
                            ElseIf RBtnIncluding.Checked Then
                                .AddWithValue("@ProdName", "%" & strText1 & "%")
                                .AddWithValue("@ProdName2", "%" & strText2 & "%")
                            ElseIf RBtnEnding.Checked Then
                                .AddWithValue("@ProdName", "%" & strText1 & "%")
                                .AddWithValue("@ProdName2", "%" & strText2)
                            End If
                        Else
                            If RBtnStarting.Checked Then
                                .AddWithValue("@ProdName", txtSearch.Text & "%")
                            ElseIf RBtnIncluding.Checked Then
                                .AddWithValue("@ProdName", "%" & txtSearch.Text & "%")
                            ElseIf RBtnEnding.Checked Then
                                .AddWithValue("@ProdName", "%" & txtSearch.Text)
                            End If
                        End If
                    End With
                End If

            End With
            ' objConn is shared with other code, so it is closed before Open to avoid opening a
            ' connection that is already open.
            objConn.Close()
            Try
                objConn.Open()
                ' Clearing before Fill makes a new search replace the earlier pages instead of
                ' adding to them.
                If blnSearch = True Then
                    DTStockList.Clear()
                    LastRowId = 1
                End If
                objAdapt.Fill(DTStockList)
                DV = New DataView(DTStockList)
            Catch ex As SqlClient.SqlException
                MessageBox.Show(ex.Message)
            End Try
            objConn.Close()
        End With
        ' Local mode binds through DV so that RowFilter narrows the grid; paged mode binds the
        ' table directly.
        If InternetConn Then
            grdStockList.DataSource = DTStockList
            ' LastRowId only advances after an appending call; a new search leaves it at 1.
            If Not blnSearch Then
                If DTStockList.Rows.Count <> 0 Then
                    LastRowId = DTStockList.Rows(DTStockList.Rows.Count - 1).Item("MaxRowId")
                End If
            End If
        Else
            grdStockList.DataSource = DV
        End If
        ' In local mode this counts rows passing the current filter; in paged mode, rows loaded so
        ' far rather than all matches.
        lblTotItems.Text = "Total Items: " & CDec(grdStockList.RowCount).ToString("n0")
    End Sub

    ''' <summary>
    ''' Local mode loads every row first, then config flags set the filter mode, the code search and
    ''' the barcode option. The form then positions on pProdNumber or runs a search, and closes at
    ''' once if exactly one row is left.
    ''' </summary>
    Private Sub StockList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtSearch.SelectionStart = txtSearch.TextLength

        If Not InternetConn Then FillStockList()

        'Filter mode on open
        If CDbl(pCurrentConfig.Substring(7, 1)) = 1 Then
            rBtnFilter.Checked = True
            StockListFinishLoad = True
            SearchForStockItem()
        Else
            rBtnFilter.Checked = False
            StockListFinishLoad = True
        End If

        'Search By Code
        If CDbl(pCurrentConfig.Substring(90, 1)) = 1 Then
            RbtnCode.Checked = True
        End If

        'Hide Barcode if not EAN
        If CDbl(pCurrentConfig.Substring(12, 1)) = 0 Then
            rbtnBarcode.Visible = False
        End If

        ' Finds the row whose Code text equals pProdNumber and makes it current; when nothing
        ' matches, the first row is used.
        If pProdNumber <> "" Then
            With grdStockList
                If .RowCount <> 0 Then
                    Dim ItemPosition As Integer = 0
                    For i As Integer = 0 To .RowCount - 1
                        If .Rows(i).Cells("Code").Value = pProdNumber Then
                            ItemPosition = i
                            Exit For
                        End If
                    Next
                    .Focus()
                    .CurrentCell = .Rows(ItemPosition).Cells("Description")
                End If
            End With
        Else
            SearchForStockItem()
        End If

        grdStockList.Focus()
        ' A single remaining row is taken as the choice and the form closes without waiting for
        ' the user.
        If grdStockList.RowCount = 1 Then
            pProdNumber = grdStockList.Rows(0).Cells("Code").Value
            pProdName = grdStockList.Rows(0).Cells("Description").Value
            Me.Close()
        End If

        ResizeColumns()
    End Sub

    ''' <summary>
    ''' Fixed widths of visible columns are subtracted from the grid width minus 20, and Description
    ''' gets the rest; Code's 70 is not subtracted. For an 800-wide grid with every optional column
    ''' shown: 780-70-70-100-40-45-100 = 355. Any exception, for example a missing column after a
    ''' failed fill, silently ends the resizing.
    ''' </summary>
    Private Sub ResizeColumns()
        Try
            With grdStockList
                Dim strWidth = .Width - 20
                ' RowId and MaxRowId come only from the paged query and are helper columns for
                ' paging.
                If .Columns.Contains(.Columns("RowId")) Then
                    .Columns("RowId").Visible = False
                End If
                If .Columns.Contains(.Columns("MaxRowId")) Then
                    .Columns("MaxRowId").Visible = False
                End If
                With .Columns("Qty")
                    .Width = 70
                    strWidth = strWidth - 70
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
                With .Columns("Volume")
                    If CDbl(pCurrentConfig.Substring(44, 1)) = 1 Then
                        .Visible = True
                        .Width = 70
                        strWidth = strWidth - 70
                    Else
                        .Visible = False
                    End If
                End With
                With .Columns("Sale TTC")
                    ' Flag 4 only changes the header and shows the VAT column; the price value
                    ' includes VAT in both cases.
                    If CDbl(pCurrentConfig.Substring(4, 1)) = 0 Then
                        .HeaderText = "Price"
                    Else
                        .HeaderText = "Price TTC"
                    End If
                    .Width = 100
                    strWidth = strWidth - 100
                    .DefaultCellStyle.Format = "n2"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
                With .Columns("Currency")
                    .HeaderText = "Curr"
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    If CDbl(pCurrentConfig.Substring(0, 1)) = 1 Then
                        .Visible = True
                        .Width = 40
                        strWidth = strWidth - 40
                    Else
                        .Visible = False
                    End If
                End With
                With .Columns("VAT")
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    If CDbl(pCurrentConfig.Substring(4, 1)) = 1 Then
                        .Width = 45
                        strWidth = strWidth - 45
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                End With
                With .Columns("Code")
                    .Width = 70
                End With
                With .Columns("Barcode")
                    If CDbl(pCurrentConfig.Substring(12, 1)) = 1 Then
                        .Width = 100
                        strWidth = strWidth - 100
                        .Visible = True
                    Else
                        .Visible = False
                    End If
                End With
                .Columns("Description").Width = strWidth

                ' Flag 105 hides all price columns after the width calculation, so Description
                ' does not widen to fill their space.
                If CDbl(pCurrentConfig.Substring(105, 1)) = 1 Then
                    .Columns("Sale TTC").Visible = False
                    .Columns("VAT").Visible = False
                    .Columns("Currency").Visible = False
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' In local mode an empty filtered view clears pProdNumber, so a row chosen before filtering is
    ''' not returned.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If Not InternetConn Then
            If DV.Count = 0 Then pProdNumber = ""
        End If
        pFormName = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' An empty pProdNumber tells the caller that nothing was chosen.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        pProdNumber = ""
        pFormName = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each row paint copies the current row's Code and Description into pProdNumber and pProdName,
    ''' which is how the selection reaches the caller.
    ''' </summary>
    Private Sub grdStockList_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdStockList.RowPrePaint
        If InternetConn Then
            If grdStockList.RowCount <> 0 Then
                Try
                    ' In paged mode every row paint pulls focus back to the grid.
                    grdStockList.Focus()
                    grdStockList.Select()
                    ' When the current row is the last one loaded, the next page is fetched: with
                    ' rows 1–100 loaded and LastRowId 101, row 100 triggers it.
                    If grdStockList.CurrentRow.Cells("RowId").Value + 1 = LastRowId Then
                        FillStockList()
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If

        pProdNumber = grdStockList.CurrentRow.Cells("Code").Value
        pProdName = grdStockList.CurrentRow.Cells("Description").Value
    End Sub


    ''' <summary>
    ''' Closes keeping the selection that RowPrePaint already stored.
    ''' </summary>
    Private Sub grdStockList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdStockList.CellDoubleClick
        pFormName = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' Typing on the grid goes into txtSearch, so type-to-search works from the list. Backspace is
    ''' sent as a key because appending its character would insert it as text.
    ''' </summary>
    Private Sub grdStockList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdStockList.KeyPress
        ' The caret goes to the end before a backspace is sent, so the last character is the one
        ' deleted.
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength
        If e.KeyChar = ChrW(Keys.Back) Then
            System.Windows.Forms.SendKeys.Send("{BACKSPACE}")
        Else
            txtSearch.Text = txtSearch.Text & e.KeyChar
        End If
        ' Setting Text moves the caret to the start, so it is moved back to the end.
        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub


    Private Sub grdStockList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdStockList.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from moving to the next row, which would
            ' change pProdNumber through RowPrePaint before the form closes.
            e.Handled = True
            pFormName = ""
            Me.Close()
        End If
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        ' Navigation keys typed in the search box are passed to the grid: focus moves there and
        ' SendKeys replays the key, while Handled keeps the text box from acting on it.
        If e.KeyCode = Keys.Down Then
            e.Handled = True
            grdStockList.Focus()
            System.Windows.Forms.SendKeys.Send("{DOWN}")
        ElseIf e.KeyCode = Keys.PageDown Then
            e.Handled = True
            grdStockList.Focus()
            ' A page as Downs: Mono's SendKeys types {PGDN} as an apostrophe and {PGUP} as a 1.
            System.Windows.Forms.SendKeys.Send("{DOWN " & grdStockList.DisplayedRowCount(False) & "}")
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
            grdStockList.Focus()
            System.Windows.Forms.SendKeys.Send("{UP}")
        ElseIf e.KeyCode = Keys.PageUp Then
            e.Handled = True
            grdStockList.Focus()
            System.Windows.Forms.SendKeys.Send("{UP " & grdStockList.DisplayedRowCount(False) & "}")
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Every keystroke searches again; in paged mode that means one database query per key.
        SearchForStockItem()
    End Sub

    ''' <summary>
    ''' Three choices combine: the field (description, barcode or code), the action (RbtnSearch
    ''' moves the current row, otherwise DV.RowFilter narrows the list) and the match (starting,
    ''' including or ending). Paged mode only handles description searches, always through a new
    ''' server query.
    ''' </summary>
    Private Sub SearchForStockItem()
        If Not StockListFinishLoad Then Exit Sub

        Try
        If RbtnDesc.Checked = True Then
            If InternetConn Then
                FillStockList(True)
            ElseIf RbtnSearch.Checked = True Then
                With grdStockList
                    If .RowCount <> 0 Then
                        Dim ItemPosition As Integer = 0
                        Dim Found As Boolean = False
                        For i As Integer = 0 To .RowCount - 1
                            If RBtnStarting.Checked Then
                                ' Both sides are lowercased so VB Like compares without case, and
                                ' the first match in grid order becomes current. Characters such
                                ' as *, ? and # in the typed text act as wildcards.
                                If .Rows(i).Cells("Description").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                                    ItemPosition = i
                                    Found = True
                                    Exit For
                                End If
                            ElseIf RBtnIncluding.Checked Then
                                If .Rows(i).Cells("Description").Value.ToString.ToLower Like "*" & txtSearch.Text.ToLower & "*" Then
                                    ItemPosition = i
                                    Found = True
                                    Exit For
                                End If
                            ElseIf RBtnEnding.Checked Then
                                If .Rows(i).Cells("Description").Value.ToString.ToLower Like "*" & txtSearch.Text.ToLower Then
                                    ItemPosition = i
                                    Found = True
                                    Exit For
                                End If
                            End If
                        Next
                        If Found Then
                            .Focus()
                            .CurrentCell = .Rows(ItemPosition).Cells("Description")
                        End If
                    End If
                End With
            Else
                ' Each space-separated word becomes a LIKE clause joined by AND, with single
                ' quotes doubled for the expression literal. In Starting mode "red wine" gives
                ' "Description LIKE 'red*'  AND Description LIKE '*wine*'". Empty text yields one
                ' empty word, "Description LIKE '*' " or "'**'", which keeps every row with a
                ' description.
                Dim index As String() = Split(txtSearch.Text.Replace("'", "''"), " ")
                Dim indexNo As Integer = 0
                Dim strFilter As String = ""
                For Each item In index
                    indexNo += 1
                    If RBtnStarting.Checked Then
                        If indexNo = 1 Then
                            strFilter &= "Description LIKE '" & item & "*' "
                        Else
                            strFilter &= " AND Description LIKE '*" & item & "*'"
                        End If
                    ElseIf RBtnIncluding.Checked Then
                        If indexNo = 1 Then
                            strFilter &= "Description LIKE '*" & item & "*' "
                        Else
                            strFilter &= " AND Description LIKE '*" & item & "*'"
                        End If
                    ElseIf RBtnEnding.Checked Then
                        ' In Ending mode the first word may appear anywhere; only the later words
                        ' must end the description.
                        If indexNo = 1 Then
                            strFilter &= "Description LIKE '*" & item & "*' "
                        Else
                            strFilter &= " AND Description LIKE '*" & item & "'"
                        End If
                    End If
                Next
                Try
                    ' An expression DataView rejects, such as a word containing * that puts a
                    ' wildcard mid-pattern, throws and is ignored, so the previous filter stays.
                    DV.RowFilter = strFilter
                Catch ex As Exception
                End Try
            End If
        ElseIf rbtnBarcode.Checked = True Then
            ' For barcode and code, the row-moving search acts only in Starting mode; Including
            ' and Ending leave the current row unchanged.
            If RbtnSearch.Checked = True Then
                Dim ItemPosition As Integer = 0
                Dim Found As Boolean = False
                With grdStockList
                    If .RowCount <> 0 Then
                        For i As Integer = 0 To .RowCount - 1
                            If RBtnStarting.Checked Then
                                If .Rows(i).Cells("Barcode").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                                    ItemPosition = i
                                    Found = True
                                    Exit For
                                End If
                            End If
                        Next
                        If Found Then
                            .Focus()
                            .CurrentCell = .Rows(ItemPosition).Cells("Description")
                        End If
                    End If
                End With

            Else
                Try
                    ' Quotes are removed here rather than doubled, and the filter is always a
                    ' prefix match whatever match mode is checked.
                    DV.RowFilter = "Barcode LIKE '" & txtSearch.Text.Replace("'", "") & "*'"
                Catch ex As Exception
                End Try
            End If
        ElseIf RbtnCode.Checked = True Then
            If RbtnSearch.Checked = True Then
                Dim ItemPosition As Integer = 0
                Dim Found As Boolean = False
                With grdStockList
                    If .RowCount <> 0 Then
                        For i As Integer = 0 To .RowCount - 1
                            If RBtnStarting.Checked Then
                                If .Rows(i).Cells("Code").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                                    ItemPosition = i
                                    Found = True
                                    Exit For
                                End If
                            End If
                        Next
                        If Found Then
                            .Focus()
                            .CurrentCell = .Rows(ItemPosition).Cells("Description")
                        End If
                    End If
                End With

            Else
                Try
                    DV.RowFilter = "Code LIKE '" & txtSearch.Text.Replace("'", "") & "*'"
                Catch ex As Exception
                End Try
            End If
        End If
        Catch ex As ArgumentException
            ' A [ typed without its ] is no valid Like pattern; the current row stays.
            Exit Sub
        End Try
        ' In row-moving searches the count does not change, because no rows are hidden.
        lblTotItems.Text = "Total Items: " & CDec(grdStockList.RowCount).ToString("n0")
    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Leave

    End Sub
    ''' <summary>
    ''' Selects every cell in the first column whose value matches the text followed by *, adding to
    ''' the existing selection rather than replacing it.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim lastRow As Integer = grdStockList.RowCount - 1
        Dim i As Integer
        Dim search As String = TextBox1.Text
        For i = 0 To lastRow
            With grdStockList
                If .Rows(i).Cells(0).Value Like search & "*" Then
                    .Item(0, i).Selected = True
                End If
            End With
        Next i
    End Sub

    Private Sub cboTypeSearch_ValueMemberChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub

    ''' <summary>
    ''' Changing the search field empties txtSearch; the TextChanged event this raises runs a fresh
    ''' search on empty text.
    ''' </summary>
    Private Sub RbtnDesc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnDesc.CheckedChanged, RbtnCode.CheckedChanged, rbtnBarcode.CheckedChanged
        If Not StockListFinishLoad Then Exit Sub
        txtSearch.Focus()
        txtSearch.Text = ""
    End Sub


    ''' <summary>
    ''' There is no load guard here, but the search started by clearing the text exits by itself
    ''' until loading has finished.
    ''' </summary>
    Private Sub RBtnStarting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBtnStarting.CheckedChanged, RBtnIncluding.CheckedChanged, RBtnEnding.CheckedChanged
        txtSearch.Focus()
        txtSearch.Text = ""
    End Sub

    Private Sub rBtnFilter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBtnFilter.CheckedChanged
        ' Turning filtering off shows all rows again, then sets the text to empty and back, which
        ' raises TextChanged twice and searches the same text again without a filter.
        If rBtnFilter.Checked Then
            SearchForStockItem()
        Else
            DV.RowFilter = ""
            Dim strText As String = txtSearch.Text
            txtSearch.Text = ""
            txtSearch.Text = strText
        End If
        txtSearch.Focus()
        txtSearch.SelectionStart = txtSearch.TextLength
    End Sub

    Private Sub grdStockList_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles grdStockList.Scroll

        If InternetConn Then
            ' The grid's vertical scroll bar is found among its child controls. A page is fetched
            ' only when its value equals Maximum - 352 exactly, so a scroll that jumps past that
            ' value loads nothing.
            For Each subCtrl As Control In CType(grdStockList.Controls, IEnumerable)

                If TypeOf subCtrl Is VScrollBar Then
                    Dim vs As VScrollBar = CType(subCtrl, VScrollBar)
                    Dim sbValue As Integer = vs.Value
                    If sbValue = vs.Maximum - 352 Then
                        FillStockList()
                    End If
                End If
            Next
        End If
    End Sub
End Class

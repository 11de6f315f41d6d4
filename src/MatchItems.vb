' Links rows of the official list in StockMOPH to the shop's own Stock products and keeps their
' prices in step, all through one grid. When the form is shown, it first runs a sync of the
' StockMOPH table between the online and local connection strings. It then loads the grid from a
' left join of StockMOPH to Stock on CodeMOPH. Matches come from an automatic pass that asks the
' database for the best-scoring Stock name for each unmatched row, or from picking a product by
' hand; each link or unlink is written straight to Stock.CodeMOPH. On the list-maintaining
' database, the same grid instead imports a spreadsheet into StockMOPHTemp and merges it into
' StockMOPH.
Imports System.Data.SqlClient
Imports System.IO

Public Class MatchItems
    ''' <summary>
    ''' Guards the shared CheckedChanged handler of the column checkboxes: while False, ticking a
    ''' box does not call ResizeColumns. It is cleared while the grid holds data that lacks the
    ''' columns ResizeColumns looks up.
    ''' </summary>
    Dim FormFinishLoading As Boolean = False

    ''' <summary>
    ''' Once FormFinishLoading is True, the column checkboxes can resize the grid.
    ''' </summary>
    Private Sub MatchItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormFinishLoading = False
        FormFinishLoading = True
        ' Connected to the alvetra database, the form only maintains the official list: matching
        ' and price changes are off and the import, view and update buttons are shown. Any other
        ' database gets the matching view instead.
        If objConn.Database.ToLower = "alvetra" Then
            btnStartMatching.Enabled = False
            btnChangePrices.Enabled = False

            btnImportMOPHList.Visible = True
            btnUpdateList.Visible = True
            btnViewListTemp.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' Order matters here: prices are synchronized before the grid is first filled, so the grid
    ''' shows the updated StockMOPH values. FillgrdStockMOPH(True) is the only call that adds the
    ''' button columns.
    ''' </summary>
    Private Sub MatchItems_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        SynchPrices()


        FillgrdStockMOPH(True)
    End Sub

    ''' <summary>
    ''' Binds the grid to every StockMOPH row that has a public price, together with its linked
    ''' Stock product if there is one. It then counts and colours the linked rows and lays out the
    ''' columns. FirstLoad is passed through to ResizeColumns, which adds the button columns only
    ''' when it is True.
    ''' </summary>
    Private Sub FillgrdStockMOPH(ByVal FirstLoad As Boolean)

        Dim SqlAdapter As New SqlDataAdapter
        Dim DtTable As New DataTable

        With SqlAdapter
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' The LEFT OUTER JOIN keeps unlinked list rows, and COALESCE turns their missing
            ' ProdNumber into 0. Every later check for a link tests ProdNumber against 0. For such
            ' rows, ProdName and Price come back as DBNull. Rows with a NULL [WEB Public Price]
            ' are left out entirely.
            .SelectCommand.CommandText = _
            "SELECT CONVERT(int,a.Code) AS Code, " & _
            "COALESCE(a.[Brand name],'') + ' ' + COALESCE(a.Strength,'') + ' ' + COALESCE(a.Presentation,'') + ' ' + COALESCE(a.Form,'') AS MOPHDescription, " & _
            "       a.[Registration number] AS RegistrationNumber, a.Agent, a.Manufacturer, a.Country, " & _
            "CONVERT(decimal(18,2), a.[WEB Public Price]) AS MOPHPrice, " & _
            "COALESCE(b.ProdNumber,0) AS ProdNumber, b.ProdName, b.Sale AS Price        " & _
            "/*, a.Form,  a.Stratum, " & vbTab & "    a.[Responsible Party Name], a.[Responsible Party Country], a.Exch_Dates*/ " & _
            "FROM StockMOPH a LEFT OUTER JOIN Stock b ON CONVERT(int,a.Code) = b.CodeMOPH " & _
            "WHERE a.[WEB Public Price] IS NOT NULL " & _
            "ORDER By MOPHDescription "
            ' If the query fails, the message is shown and the grid keeps its previous contents
            ' and labels.
            Try
                .Fill(DtTable)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End With

        With grdStockMOPH
            ' On the first load the old binding is dropped before rebinding. Refills pass False
            ' and only swap the DataSource, which leaves the added button columns in place.
            If FirstLoad Then .DataSource = Nothing
            .DataSource = DtTable

        End With

        ' Counts only linked rows (ProdNumber not 0). With 1,200 list rows of which 300 are
        ' linked, the labels read "Items: 1,200" and "Items: 300".
        Dim TotalItems As Integer = 0
        For i = 0 To grdStockMOPH.RowCount - 1
            If grdStockMOPH.Rows(i).Cells("ProdNumber").Value <> 0 Then
                TotalItems = TotalItems + 1
            End If
        Next

        lblTotalItemsMOPH.Text = "Items: " & grdStockMOPH.Rows.Count.ToString("n0")
        lblTotalItems.Text = "Items: " & TotalItems.ToString("n0")

        ResizeColumns(FirstLoad)

        ' A linked row's stock price is drawn in red whenever it differs from the list price. For
        ' example, MOPHPrice 12.50 against Sale 12.00 turns that Price cell red.
        For Each row As DataGridViewRow In grdStockMOPH.Rows
            If row.Cells("ProdNumber").Value <> 0 Then
                If row.Cells("MOPHPrice").Value <> row.Cells("Price").Value Then
                    row.Cells("Price").Style.ForeColor = Color.Red
                End If
            End If

        Next


    End Sub

    ''' <summary>
    ''' Shows or hides the optional columns from the checkboxes and gives the space left over to the
    ''' two description columns in equal halves. It is called both after a fill and whenever a
    ''' column checkbox changes.
    ''' </summary>
    Private Sub ResizeColumns(ByVal FirstLoad As Boolean)
        Dim objgrd As DataGridView = grdStockMOPH
        ' Starts from the grid width minus 40 and 20, the widths passed for the two button
        ' columns, and a further 20. Example: a width of 1000 leaves 920.
        Dim ColumnsWidth As Integer = objgrd.Width - 20 - 40 - 20
        If FirstLoad Then
            ' The Stock button is given 7, which is how many query columns come before ProdNumber.
            ' The delete button is given the current column count. This runs only on the first
            ' load, because later calls would add duplicate buttons.
            AddBtnColumns(grdStockMOPH, 7, "grdBtnStock", "Stock", "...", 40, Nothing)
            AddBtnColumns(grdStockMOPH, objgrd.Columns.Count, "grdBtnDel", "", "x", 20, Nothing)
        End If

        ' MOPH Code and the stock Code (ProdNumber) are both driven by ckCode. Each one that is
        ' visible takes 50 from the remaining width.
        With objgrd.Columns("Code")
            .HeaderText = "MOPH Code"
            If ckCode.Checked = True Then
                .Visible = True
                .Width = 50
                ColumnsWidth = ColumnsWidth - 50
            Else
                .Visible = False
            End If

        End With

        ' ckPrice drives both price columns together, taking 80 each. Both use the "n2" format, so
        ' 12.5 shows as 12.50.
        With objgrd.Columns("MOPHPrice")
            .HeaderText = "MOPH Price"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "n2"
            If ckPrice.Checked = True Then
                .Visible = True
                .Width = 80
                ColumnsWidth = ColumnsWidth - 80
            Else
                .Visible = False
            End If
        End With

        With objgrd.Columns("Price")
            .HeaderText = "Price"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.Format = "n2"
            If ckPrice.Checked = True Then
                .Visible = True
                .Width = 80
                ColumnsWidth = ColumnsWidth - 80
            Else
                .Visible = False
            End If
        End With



        With objgrd.Columns("ProdNumber")
            .HeaderText = "Code"
            If ckCode.Checked = True Then
                .Visible = True
                .Width = 50
                ColumnsWidth = ColumnsWidth - 50
            Else
                .Visible = False
            End If

        End With

        With objgrd.Columns("RegistrationNumber")
            .HeaderText = "Registration Number"
            If ckRegistrationNumber.Checked = True Then
                .Visible = True
                .Width = 60
                ColumnsWidth = ColumnsWidth - 60
            Else
                .Visible = False
            End If
        End With

        With objgrd.Columns("Agent")
            .HeaderText = "Agent"
            If ckAgent.Checked = True Then
                .Visible = True
                .Width = 60
                ColumnsWidth = ColumnsWidth - 60
            Else
                .Visible = False
            End If
        End With

        With objgrd.Columns("Manufacturer")
            .HeaderText = "Manufacturer"
            If ckManufacturer.Checked = True Then
                .Visible = True
                .Width = 60
                ColumnsWidth = ColumnsWidth - 60
            Else
                .Visible = False
            End If
        End With

        With objgrd.Columns("Country")
            .HeaderText = "Country"
            If ckCountry.Checked = True Then
                .Visible = True
                .Width = 60
                ColumnsWidth = ColumnsWidth - 60
            Else
                .Visible = False
            End If
        End With


        ' Whatever width is left is split between the two descriptions. Example: 920 with codes
        ' and prices shown is 920-100-160 = 660, so each gets 330. An odd remainder such as 661/2
        ' = 330.5 is rounded when assigned to the Integer Width.
        With objgrd.Columns("MOPHDescription")
            .HeaderText = "MOPH Description"
            .Width = ColumnsWidth / 2
        End With

        With objgrd.Columns("ProdName")
            .HeaderText = "Description"
            .Width = ColumnsWidth / 2
        End With


        Dim objalternatingCellStyle As New DataGridViewCellStyle()
        objalternatingCellStyle.BackColor = Color.LightCyan
        objgrd.AlternatingRowsDefaultCellStyle = objalternatingCellStyle

    End Sub


    ''' <summary>
    ''' Asks the database for the Stock product whose name best fits the list row with this Code.
    ''' The product number, name and sale price go out through the ByRef arguments. The return value
    ''' is True only when the query raised a SqlException; the matching loop stops on True.
    ''' </summary>
    Private Function GetMatchingProduct(ByVal Code As Double, ByVal FillGrd As Boolean, ByRef strCode As String, ByRef strName As String, ByRef dPrice As Double) As Boolean
        Dim isError As Boolean = False
        Dim SqlAdapter As New SqlDataAdapter
        Dim DtTable As New DataTable

        With SqlAdapter
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            ' The list row's brand name, strength, presentation and form are first read into
            ' variables. Candidates are Stock rows whose name, cut to the brand name's length,
            ' contains the brand name, and whose Match1 score from
            ' dbo.GetPercentageOfTwoStringMatching is above 0. They are then ranked by Match2, the
            ' score against the full brand, strength, presentation and form string, with Match1
            ' breaking ties. Only the top row is used.
            .SelectCommand.CommandText = _
            "DECLARE @ProdCode int " & _
            "DECLARE @ProdName nvarchar(max) " & _
            "DECLARE @Strength nvarchar(max) " & _
            "DECLARE @Presentation nvarchar(max) " & _
            "DECLARE @Form nvarchar(max) " & _
            " " & _
            "SELECT @ProdCode = Code, @ProdName = COALESCE([Brand name],''), @Strength = COALESCE(Strength,''), @Presentation = COALESCE(Presentation,''), @Form = COALESCE(Form,'') " & _
            "FROM StockMOPH WHERE Code = @Code " & _
            " " & _
            ";WITH v1 AS " & _
            "( " & _
            "SELECT ProdNumber, ProdName, Sale, dbo.GetPercentageOfTwoStringMatching(ProdName, @ProdName) AS Match1 FROM Stock WHERE SUBSTRING(ProdName,1, LEN(@ProdName)) LIKE '%' + @ProdName + '%' " & _
            ") " & _
            " SELECT TOP 100 *, dbo.GetPercentageOfTwoStringMatching(ProdName, COALESCE(@ProdName,'') + ' ' + COALESCE(@Strength,'') + ' ' + COALESCE(@Presentation,'') + ' ' + COALESCE(@Form,'')) AS Match2 FROM v1 WHERE Match1 > 0 ORDER BY Match2 DESC, Match1 DESC "
            .SelectCommand.Parameters.AddWithValue("@Code", Code)
            Try
                .Fill(DtTable)

            Catch ex As SqlException
                MsgBox(ex.Message)
                isError = True
            End Try

        End With

        ' The caller passes an Integer for the String strCode, and VB converts it back on return.
        ' A top row whose ProdName or Sale is DBNull fails the conversion and is treated as no
        ' match. dPrice is not reset there, so the caller starts it at 0.
        If DtTable.Rows.Count > 0 Then
            Try
                strCode = DtTable.Rows(0).Item("ProdNumber")
                strName = DtTable.Rows(0).Item("ProdName")
                dPrice = DtTable.Rows(0).Item("Sale")
            Catch ex As Exception
                strCode = 0
                strName = ""
            End Try
        Else
            strCode = 0
            strName = ""
        End If


        Return isError
    End Function

    Private Sub grdStock_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles grdStockMOPH.DataError
    End Sub

    Private Sub grdStockMOPH_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles grdStockMOPH.RowPrePaint

    End Sub

    ''' <summary>
    ''' Runs the automatic match over every grid row and disables the other actions while it works.
    ''' Rows already linked are skipped. Each new match is shown in the grid, coloured and written
    ''' to Stock at once, so stopping part way keeps the matches made so far.
    ''' </summary>
    Private Sub btnStartMatching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartMatching.Click
        btnStartMatching.Enabled = False
        btnStop.Visible = True
        btnChangePrices.Enabled = False

        lblProgress.Visible = True
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = grdStockMOPH.Rows.Count

        ' blnStop is cleared here and set by btnStop_Click. That click can only run during the
        ' Application.DoEvents call at the end of each iteration, so a stop takes effect at the
        ' start of the next row.
        blnStop = False

        Dim TotalItems As Integer = 0

        For i = 0 To grdStockMOPH.Rows.Count - 1
            If blnStop Then
                Exit For
            End If

            Dim ProdNumber As Integer = 0
            Dim ProdName As String = ""
            Dim Price As Double = 0

            Try
                ' Only rows with ProdNumber 0 are searched. A database error from
                ' GetMatchingProduct ends the whole pass. A result of 0 leaves the row unlinked.
                If grdStockMOPH.Rows(i).Cells("ProdNumber").Value = 0 Then
                    If GetMatchingProduct(grdStockMOPH.Rows(i).Cells("Code").Value, False, ProdNumber, ProdName, Price) Then
                        Exit For
                    End If
                    If ProdNumber > 0 Then
                        grdStockMOPH.Rows(i).Cells("ProdNumber").Value = ProdNumber
                        grdStockMOPH.Rows(i).Cells("ProdName").Value = ProdName
                        grdStockMOPH.Rows(i).Cells("Price").Value = Price
                        If grdStockMOPH.Rows(i).Cells("MOPHPrice").Value <> grdStockMOPH.Rows(i).Cells("Price").Value Then
                            grdStockMOPH.Rows(i).Cells("Price").Style.ForeColor = Color.Red
                        End If


                        ' WithTotals is False because this loop updates lblTotalItems itself.
                        ' TotalItems counts only the matches made in this run.
                        UpdateMOPHCode(grdStockMOPH.Rows(i).Cells("Code").Value, ProdNumber, False)

                        grdStockMOPH.Item(grdStockMOPH.Columns("ProdName").Index, i).Selected = True
                        TotalItems = TotalItems + 1
                        lblTotalItems.Text = "Items: " & TotalItems.ToString("n0")
                    End If
                End If
                ' The percentage is based on the row index. Example: row 50 of 200 shows "25.00%".
                ProgressBar1.Value = i
                lblProgress.Text = ((i * 100) / grdStockMOPH.Rows.Count).ToString("n2") & "%"
                Application.DoEvents()
            Catch ex As Exception
                Exit For
            End Try

        Next

        btnStartMatching.Enabled = True
        btnStop.Visible = False

        ProgressBar1.Visible = False
        lblProgress.Visible = False

        btnChangePrices.Enabled = True
    End Sub

    ''' <summary>
    ''' Stop flag shared by the matching loop and the import loop. The Stop button's click sets it;
    ''' each loop clears it before it starts.
    ''' </summary>
    Dim blnStop As Boolean = False

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        blnStop = True
    End Sub

    ''' <summary>
    ''' Writes the list Code into Stock.CodeMOPH for one product. Passing Code 0 unlinks that
    ''' product, which the delete button and re-linking rely on. With WithTotals True it also
    ''' recounts the linked rows, using the same rule as FillgrdStockMOPH, and refreshes both
    ''' labels.
    ''' </summary>
    Private Sub UpdateMOPHCode(ByVal Code As Integer, ByVal ProdNumber As Integer, ByVal WithTotals As Boolean)
        Dim SqlCmd As New SqlCommand

        With SqlCmd
            .Connection = objConn
            .CommandText = _
            "UPDATE Stock SET CodeMOPH = @Code " & _
            "WHERE ProdNumber = @ProdNumber "
            With .Parameters
                .AddWithValue("@Code", Code)
                .AddWithValue("@ProdNumber", ProdNumber)
            End With

            ' The shared connection is opened and closed around this single command, so it must be
            ' closed when this is called.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                objConn.Close()
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With


        If WithTotals Then
            Dim TotalItems As Integer = 0
            For i = 0 To grdStockMOPH.RowCount - 1
                If grdStockMOPH.Rows(i).Cells("ProdNumber").Value <> 0 Then
                    TotalItems = TotalItems + 1
                End If
            Next

            lblTotalItemsMOPH.Text = "Items: " & grdStockMOPH.Rows.Count.ToString("n0")
            lblTotalItems.Text = "Items: " & TotalItems.ToString("n0")
        End If
    End Sub

    ''' <summary>
    ''' Handles the two button columns, but only when no matching pass is running (btnStartMatching
    ''' enabled). Clicks on the header row are ignored.
    ''' </summary>
    Private Sub grdStockMOPH_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdStockMOPH.CellClick
        If e.RowIndex < 0 Then Exit Sub
        If btnStartMatching.Enabled = True Then
            With grdStockMOPH
                If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnStock" Then

                    With StockList
                        ' The first word of the list description seeds the search box of
                        ' StockList; for example, "PANADOL 500 MG" gives "PANADOL". With no space,
                        ' IndexOf returns -1 and Substring throws, so the whole description is
                        ' used instead.
                        Dim StrDescription As String = grdStockMOPH.CurrentRow.Cells("MOPHDescription").Value
                        Dim strFirstWord As String = ""

                        Try
                            strFirstWord = StrDescription.Substring(0, StrDescription.IndexOf(" "))
                        Catch ex As Exception
                            strFirstWord = StrDescription
                        End Try

                        Try
                            .txtSearch.Text = strFirstWord
                        Catch ex As Exception
                            .txtSearch.Text = ""
                        End Try

                        .ShowDialog(Me)
                        .Dispose()
                    End With

                    ' The picked product is read back from pProdNumber, pProdName and pProdPrice
                    ' after the dialog closes. An empty pProdNumber leaves the row as it was.
                    If pProdNumber <> "" Then
                        Dim OldProdNumber As Integer = grdStockMOPH.CurrentRow.Cells("ProdNumber").Value
                        ' A product that is being replaced is unlinked first, so that only the
                        ' newly picked product carries this list Code.
                        If OldProdNumber <> 0 And OldProdNumber <> pProdNumber Then UpdateMOPHCode(0, OldProdNumber, False)
                        grdStockMOPH.CurrentRow.Cells("ProdNumber").Value = pProdNumber
                        grdStockMOPH.CurrentRow.Cells("ProdName").Value = pProdName
                        grdStockMOPH.CurrentRow.Cells("Price").Value = pProdPrice

                        UpdateMOPHCode(grdStockMOPH.CurrentRow.Cells("Code").Value, pProdNumber, True)


                    End If

                ' The delete button clears the link in the grid and in Stock: the old product's
                ' CodeMOPH is set to 0 and the totals are recounted.
                ElseIf .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDel" Then
                    Dim OldProdNumber As Integer = grdStockMOPH.CurrentRow.Cells("ProdNumber").Value
                    grdStockMOPH.CurrentRow.Cells("ProdNumber").Value = 0
                    grdStockMOPH.CurrentRow.Cells("ProdName").Value = DBNull.Value
                    grdStockMOPH.CurrentRow.Cells("Price").Value = DBNull.Value

                    UpdateMOPHCode(0, OldProdNumber, True)

                End If
            End With

        End If


    End Sub

    ''' <summary>
    ''' When Stop is visible and enabled, a long loop is running, so the user must confirm.
    ''' PerformClick sets blnStop so that the loop exits at its next check before the form closes.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnStop.Visible And btnStop.Enabled Then
            If MessageBox.Show("Are you sure you want to stop Updating and Exit?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnStop.PerformClick()
                objConn.Close()
                Me.Close()
            End If

        Else
            objConn.Close()
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Selects every row whose list description starts with the typed text, ignoring case, through
    ''' Like with a trailing "*". Typing "pan" selects "Panadol ..." rows. Text that forms an
    ''' invalid Like pattern throws ArgumentException, which ends the search quietly.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        If btnStartMatching.Enabled = True Then
            If txtSearch.Text.Length > 0 Then
                Try
                For i As Integer = 0 To grdStockMOPH.RowCount - 1
                    If grdStockMOPH.Rows(i).Cells("MOPHDescription").Value.ToString.ToLower Like txtSearch.Text.ToLower & "*" Then
                        grdStockMOPH.Item(grdStockMOPH.Columns("MOPHDescription").Index, i).Selected = True
                    End If
                Next
                Catch ex As ArgumentException
                    Exit Sub
                End Try
            Else
                ' Clearing the box moves the selection back to the first row's description.
                grdStockMOPH.Item(grdStockMOPH.Columns("MOPHDescription").Index, 0).Selected = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared by all six column checkboxes. Each change re-runs the layout without adding buttons,
    ''' but only while FormFinishLoading is True.
    ''' </summary>
    Private Sub ckCode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCode.CheckedChanged, ckPrice.CheckedChanged, ckRegistrationNumber.CheckedChanged, ckAgent.CheckedChanged, ckCountry.CheckedChanged, ckManufacturer.CheckedChanged
        If FormFinishLoading Then
            ResizeColumns(False)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a linked row opens that product in the Stock form. Clicks on the button
    ''' columns and on unlinked rows (ProdNumber 0) do nothing.
    ''' </summary>
    Private Sub grdStockMOPH_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdStockMOPH.CellDoubleClick
        If grdStockMOPH.RowCount = 0 Then Exit Sub

        Dim blnCondition As Boolean = True

        Select Case grdStockMOPH.Columns(grdStockMOPH.SelectedCells(0).ColumnIndex).Name
            Case "grdBtnDel"
                blnCondition = False
            Case "grdBtnStock"
                blnCondition = False
        End Select

        If blnCondition Then
            pProdNumber = grdStockMOPH.CurrentRow.Cells("ProdNumber").Value
            ' The Stock form is only taken over when its New and Modify buttons still show those
            ' captions, and never when ProdNumber is not above 0.
            If pProdNumber > 0 And Stock.btnNew.Text = "&New" And Stock.btnModify.Text = "&Modify" Then
                Stock.MdiParent = MainMenu
                Stock.Show()
                Stock.Select()
                Stock.FindStockItem(pProdNumber)
            End If

        End If


    End Sub

    ''' <summary>
    ''' After confirmation, copies the list price into Stock.Sale for every linked product whose
    ''' price differs, sets SaleCurr to 1, reports how many products changed and reloads the grid so
    ''' that the red marks are recalculated.
    ''' </summary>
    Private Sub btnChangePrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePrices.Click

        If MessageBox.Show("Are you sure you want to Change your Current Prices to MOPH Prices?" & vbNewLine & _
                           "These Changes cannot be Undo", "Changing Prices", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            Dim SqlCmd As New SqlCommand
            Dim npa As Integer = 0
            With SqlCmd
                .Connection = objConn

                ' The comparison rounds the list price to 2 decimals first. Sale 12.50 against a
                ' list price of 12.499 converts to 12.50, so that product is not counted or
                ' updated. Unlinked products (CodeMOPH NULL or 0) and list rows without a price
                ' are never touched.
                .CommandText = _
                "UPDATE Stock SET SaleCurr = 1, Sale = b.[WEB Public Price] " & _
                "FROM Stock a INNER JOIN StockMOPH b ON COALESCE(a.CodeMOPH,0) = CONVERT(int, b.Code) " & _
                "WHERE COALESCE(a.CodeMOPH,0) <> 0 AND b.[WEB Public Price] IS NOT NULL AND CONVERT(decimal(18,2), COALESCE(b.[WEB Public Price],0)) <> a.Sale "

                objConn.Open()
                Try
                    npa = .ExecuteNonQuery()

                    objConn.Close()

                    MsgBox(npa & " Products has been Changed", MsgBoxStyle.Information, "Change Prices")


                Catch ex As SqlException
                    objConn.Close()
                    MsgBox(ex.Message)
                End Try

                objConn.Close()
            End With

            ' Clearing FormFinishLoading around the refill keeps the checkbox handler from
            ' resizing in the middle of the refill. False keeps the existing button columns.
            FormFinishLoading = False
            FillgrdStockMOPH(False)
            FormFinishLoading = True

        End If


    End Sub

    ''' <summary>
    ''' Loads a chosen spreadsheet sheet into a freshly recreated StockMOPHTemp table and then shows
    ''' it in the grid. The rows are sent as batches of INSERT statements so that the Stop button
    ''' and the progress bar can act between batches.
    ''' </summary>
    Private Sub btnImportMOPHList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportMOPHList.Click
        Dim strSQL As String = ""

        Dim strFilePath As String = ""

        Dim MyDialog As New OpenFileDialog
        MyDialog.Filter = "All files (*.*)|*.*| Excel 2010 files (*.xlsx)|*.xlsx| Excel 2003 files (*.xls)|*.xls"
        If MyDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strFilePath = MyDialog.FileName
        End If

        If strFilePath <> "" Then
            Dim strFileName As String = Path.GetFileNameWithoutExtension(strFilePath)
            Dim FileData As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(strFilePath)

            ' Only .xls and .xlsx files go on. A cancelled dialog or any other extension ends the
            ' import with no message.
            If FileData.Extension.ToLower = ".xls" Or FileData.Extension.ToLower = ".xlsx" Then

                Dim strSheetName As String = InputBox("Enter Sheet Name", "Security Code", "Sheet1")

                If strSheetName <> "" Then

                    ' The sheet is addressed as [name$]. Any ] in the typed name is doubled so
                    ' that it stays inside the brackets; for example, Sheet1 becomes [Sheet1$].
                    strSQL = "SELECT * FROM [" & strSheetName.Replace("]", "]]") & "$]"
                    Dim objCon As New Odbc.OdbcConnection("Driver={Microsoft Excel Driver (*.xls, *.xlsx, *.xlsm, *.xlsb)}; DBQ=" & strFilePath & "")


                    Dim SqlAdapter As New Odbc.OdbcDataAdapter
                    Dim DtTable As New DataTable

                    With SqlAdapter
                        .SelectCommand = New Odbc.OdbcCommand
                        With .SelectCommand
                            .Connection = objCon

                            .CommandTimeout = 6000
                            .CommandText = strSQL
                        End With

                        Try
                            .Fill(DtTable)


                        Catch ex As Odbc.OdbcException
                            MsgBox(ex.Message)
                            btnStop.Visible = False
                            btnStop.Enabled = False
                        End Try

                    End With

                    ' Nothing is created or sent when the read failed or the sheet had no rows. An
                    ' existing StockMOPHTemp is then left as it was.
                    If DtTable IsNot Nothing And DtTable.Rows.Count > 0 Then

                        Dim blnSuccess As Boolean = False

                        ' The create script drops any existing StockMOPHTemp, so each import
                        ' replaces the previous temp data.
                        Dim NewTable As String = CreateTableStructure(DtTable, "StockMOPHTemp")

                        Dim iCmd As New SqlCommand
                        With iCmd
                            .Connection = objConn
                            .CommandText = NewTable

                            objConn.Open()
                            Try
                                .ExecuteNonQuery()
                                blnSuccess = True
                            Catch ex As SqlException
                                objConn.Close()
                                MsgBox(ex.Message)
                            End Try
                            objConn.Close()
                        End With

                        If blnSuccess Then
                            ' Batches of 100 rows: 250 sheet rows become 3 commands, of 100, 100
                            ' and 50 INSERTs. The progress bar then counts commands, not rows.
                            Dim arrImportCmds As List(Of String) = ExportToSQL(DtTable, "StockMOPHTemp", 100)

                            lblProgress.Visible = True
                            ProgressBar1.Visible = True
                            ProgressBar1.Value = 0
                            ProgressBar1.Maximum = arrImportCmds.Count
                            blnStop = False
                            btnStop.Visible = True
                            btnStop.Enabled = True

                            ' The connection stays open for the whole batch loop and is closed
                            ' once at the end, including after a stop or an error.
                            objConn.Open()

                            ' Stop is checked before each batch. Batches already sent stay in
                            ' StockMOPHTemp, so a stopped import leaves a partial temp table. A
                            ' failing batch shows its message and ends the loop the same way.
                            For Each ImportCmd As String In arrImportCmds
                                If blnStop Then
                                    btnStop.Visible = False
                                    blnStop = False
                                    Exit For
                                End If

                                Dim npa As Integer = 0

                                Dim SqlCmd As New SqlCommand

                                With SqlCmd
                                    .CommandTimeout = 10000
                                    .Connection = objConn
                                    .CommandText = ImportCmd

                                    Try
                                        npa = .ExecuteNonQuery()


                                        ProgressBar1.Value += 1

                                        lblProgress.Text = ProgressBar1.Value & "/" & arrImportCmds.Count

                                    Catch ex As SqlException
                                        MsgBox(ex.Message)
                                        Exit For
                                    End Try
                                End With
                                Application.DoEvents()
                            Next


                            objConn.Close()
                            btnStop.Visible = False

                            ' Whether the loop finished or stopped, the temp grid is shown
                            ' afterwards.
                            btnViewListTemp.PerformClick()

                        End If


                    End If


                    SqlAdapter = Nothing

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the T-SQL that drops strTableName if it exists as a user table and recreates it with
    ''' one nullable column per DataTable column. Types are mapped by .NET type name: strings become
    ''' varchar(1000), integer and Byte types become int, floating and decimal types become
    ''' Decimal(18,4), Boolean becomes bit, DateTime becomes DateTime, and the remaining listed
    ''' types become nvarchar(max). A column of any other type gets no table column at all.
    ''' </summary>
    Private Function CreateTableStructure(ByVal dt As DataTable, ByVal strTableName As String) As String
        Dim CreateTableCmd As String = _
            "IF EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'" & strTableName & "') AND type in (N'U'))" & vbNewLine & _
            "             BEGIN" & vbNewLine & _
            "                DROP TABLE " & strTableName & "; " & vbNewLine & _
            "             END; "

        CreateTableCmd = CreateTableCmd & "CREATE TABLE " & strTableName & " ( "
        For iCol As Integer = 0 To dt.Columns.Count - 1
            ' Column names are bracketed and any ] is doubled, so sheet headers with spaces, such
            ' as "Brand name", become valid names.
            Dim ColumnName As String = "[" & dt.Columns(iCol).ColumnName.Replace("]", "]]") & "]"

            With dt.Columns(iCol)
                Select Case .DataType.Name
                    Case "String"
                        CreateTableCmd &= ColumnName & " varchar(1000) NULL ,"
                    Case "Int16", "Int64", "Int32"
                        CreateTableCmd &= ColumnName & " int NULL ,"
                    Case "Double", "Decimal", "Single"
                        CreateTableCmd &= ColumnName & " Decimal(18,4) NULL ,"
                    Case "Byte"
                        CreateTableCmd &= ColumnName & " int NULL ,"
                    Case "Byte[]"
                        CreateTableCmd &= ColumnName & " nvarchar(max) NULL ,"
                    Case "Boolean"
                        CreateTableCmd &= ColumnName & " bit NULL ,"
                    Case "DateTime"
                        CreateTableCmd &= ColumnName & " DateTime NULL ,"
                    Case "DateTimeOffset"
                        CreateTableCmd &= ColumnName & " nvarchar(max) NULL ,"
                    Case "SqlGeography"
                        CreateTableCmd &= ColumnName & " nvarchar(max) NULL ,"
                    Case "SqlGeometry"
                        CreateTableCmd &= ColumnName & " nvarchar(max) NULL ,"
                    Case "SqlHierarchyId"
                        CreateTableCmd &= ColumnName & " nvarchar(max) NULL ,"
                    Case "Object"
                        CreateTableCmd &= ColumnName & " nvarchar(max) NULL ,"
                    Case "TimeSpan"
                        CreateTableCmd &= ColumnName & " nvarchar(max) NULL ,"
                    Case "Guid"
                        CreateTableCmd &= ColumnName & " nvarchar(max) NULL ,"

                End Select
            End With
        Next

        ' Drops the comma after the last column. Example: a Double Code and a String Brand name
        ' give "CREATE TABLE StockMOPHTemp ( [Code] Decimal(18,4) NULL ,[Brand name] varchar(1000)
        ' NULL  ); ".
        CreateTableCmd = CreateTableCmd.Substring(0, CreateTableCmd.Length - 1)
        CreateTableCmd &= " ); "

        Return CreateTableCmd
    End Function

    ''' <summary>
    ''' Turns each DataTable row into one INSERT statement and joins intRowsToCopy statements per
    ''' string, so each list item can be sent as one command. The column list and value formatting
    ''' follow the same type names as CreateTableStructure. It also drives the progress bar by rows
    ''' while it builds.
    ''' </summary>
    Private Function ExportToSQL(ByVal dt As DataTable, ByVal strTableName As String, Optional ByVal intRowsToCopy As Integer = 100) As List(Of String)
        Dim Cmd As New SqlCommand

        lblProgress.Visible = True
        ProgressBar1.Visible = True
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = dt.Rows.Count
        btnStop.Visible = True
        btnStop.Enabled = True

        Dim intRowsToCopy2 As Integer = intRowsToCopy
        Dim ColumnsName As String = ""
        Dim InsertCmds As String = ""
        Dim arrInsertCmds As New List(Of String)
        ' Both ColumnsName and Values are rebuilt for each row. ColumnsName is then reused to hold
        ' that row's finished INSERT statement.
        For iRow As Integer = 0 To dt.Rows.Count - 1
            Dim dataType As New DataColumn
            ColumnsName = ""
            Dim Values As String = ""
            For iCol As Integer = 0 To dt.Columns.Count - 1
                dataType.DataType = dt.Columns(iCol).DataType
                Dim QuoteNeeded As Boolean = False
                Dim isBinaryData As Boolean = False

                ' Only the types listed with QuoteNeeded are written as N'...' strings; numbers
                ' and NULL are written bare. Types not listed fall through unquoted.
                Select Case dataType.DataType.Name
                    Case "String"
                        QuoteNeeded = True
                    Case "Int16", "Int64", "Int32"
                    Case "Double", "Decimal", "Single"
                    Case "Byte"
                    Case "Byte[]"
                        isBinaryData = True
                    Case "Boolean"
                    Case "DateTime"
                        QuoteNeeded = True
                    Case "DateTimeOffset"
                        QuoteNeeded = True
                    Case "SqlGeography"
                        QuoteNeeded = True
                    Case "SqlGeometry"
                        QuoteNeeded = True
                    Case "SqlHierarchyId"
                        QuoteNeeded = True
                    Case "Object"
                        QuoteNeeded = True
                    Case "TimeSpan"
                        QuoteNeeded = True
                    Case "Guid"
                        QuoteNeeded = True
                End Select

                Dim strValue As String = ""
                If isBinaryData Then
                    Dim strBinary As String = ""
                    Dim byteData As Byte() = IIf(dt.Rows(iRow)(iCol) Is DBNull.Value, Nothing, dt.Rows(iRow)(iCol))
                    If byteData Is Nothing Then
                        strBinary = "NULL"
                    Else
                        strBinary = String.Format("0x{0:X2}", FormatBytes(byteData), BitConverter.ToInt32(byteData, 4))
                    End If
                    strValue = strBinary

                Else
                    ' DBNull becomes the bare word NULL. DateTime is written in an ISO-style
                    ' invariant format, and other values use invariant culture, so 12.5 is written
                    ' as 12.5 on any machine, not 12,5.
                    If dt.Rows(iRow)(iCol) Is DBNull.Value Then
                        strValue = "NULL"
                    ElseIf TypeOf dt.Rows(iRow)(iCol) Is DateTime Then
                        strValue = CType(dt.Rows(iRow)(iCol), DateTime).ToString("yyyy-MM-ddTHH:mm:ss.fff", System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        strValue = Convert.ToString(dt.Rows(iRow)(iCol), System.Globalization.CultureInfo.InvariantCulture)
                    End If
                    ' Quotes inside a quoted value are doubled: O'Neil becomes N'O''Neil'.
                    ' Booleans come out as "True" or "False" and are quoted as strings for the bit
                    ' column.
                    If QuoteNeeded And strValue <> "NULL" Then
                        If strValue.Contains("'") Then
                            strValue = strValue.Replace("'", "''")
                        End If
                        strValue = "N'" & strValue & "'"
                    Else
                        If strValue = "True" Or strValue = "False" Then
                            strValue = "N'" & strValue & "'"
                        End If
                    End If

                End If
                Values &= strValue & ","

                ColumnsName = ColumnsName & "[" & dt.Columns(iCol).ColumnName.Replace("]", "]]") & "],"

                Application.DoEvents()
            Next

            ColumnsName = "INSERT INTO " & strTableName & " (" & ColumnsName.Remove(ColumnsName.Length - 1) & ") VALUES (" & Values.Remove(Values.Length - 1) & "); " & vbNewLine
            InsertCmds &= ColumnsName

            ' intRowsToCopy2 is the row count at which the current batch closes. With 100, batches
            ' close after rows 100, 200 and so on, and the remainder is added after the loop.
            If iRow + 1 = intRowsToCopy2 Then
                intRowsToCopy2 = intRowsToCopy2 + intRowsToCopy
                arrInsertCmds.Add(InsertCmds)
                InsertCmds = ""
            End If

            ProgressBar1.PerformStep()

            Application.DoEvents()
        Next

        If InsertCmds <> "" Then
            arrInsertCmds.Add(InsertCmds)
        End If

        btnStop.Visible = False
        btnStop.Enabled = False

        ProgressBar1.Visible = False

        Return arrInsertCmds
    End Function

    ''' <summary>
    ''' Runs only on databases other than the one named in the load check. All controls are locked
    ''' while SynchData.SynchTable updates StockMOPH, so nothing can touch the grid or the
    ''' connection during the sync.
    ''' </summary>
    Private Sub SynchPrices()
        If objConn.Database.ToLower <> "alvetra" Then
            btnStartMatching.Enabled = False
            btnStop.Enabled = False
            btnChangePrices.Enabled = False
            btnClose.Enabled = False

            grdStockMOPH.Enabled = False

            ' The online and local connection strings are handed to SynchData before every sync,
            ' so it always uses this session's databases.
            SynchData.objConnOnline.ConnectionString = MyOnlineConnString
            SynchData.objConnLocal.ConnectionString = objConnConnString

            SynchData.SynchTable("StockMOPH", True, ProgressBar1)
            ' The progress bar's value after the sync is taken as the number of items updated. A
            ' value of 0 clears the label.
            If ProgressBar1.Value > 0 Then
                lblProgress.Text = ProgressBar1.Value & " Items has been Updated"
            Else
                lblProgress.Text = ""
            End If
            lblProgress.Visible = True


            btnStartMatching.Enabled = True
            btnStop.Enabled = True
            btnChangePrices.Enabled = True
            btnClose.Enabled = True
            grdStockMOPH.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Merges the imported StockMOPHTemp into StockMOPH in two statements, then reports both
    ''' counts. First, the prices of codes that already exist are updated. Second, temp rows whose
    ''' Code is not in StockMOPH are inserted, copying the temp [Public Price] into [WEB Public
    ''' Price].
    ''' </summary>
    Private Sub btnUpdateList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateList.Click
        If MessageBox.Show("Are you sure you want to Update Prices from Temp?" & vbNewLine & _
                           "These Changes cannot be Undo", "Update Prices", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            Dim upa As Integer = 0

            Dim UpdateCmd As New SqlCommand
            With UpdateCmd
                .Connection = objConn
                ' Rows are matched on Code. Because the comparison is <>, a row where either price
                ' is NULL is neither compared nor updated.
                .CommandText = _
                "UPDATE StockMOPH SET [WEB Public Price] = b.[public price]" & vbNewLine & _
                "                    FROM StockMOPH a INNER JOIN StockMOPHTemp b ON a.Code = b.Code" & vbNewLine & _
                "                    WHERE a.[WEB Public Price] <> b.[public price]"

                objConn.Open()
                Try
                    upa = .ExecuteNonQuery()
                Catch ex As SqlException
                    objConn.Close()
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
            End With

            Dim npa As Integer = 0

            Dim InsertCmd As New SqlCommand
            With InsertCmd
                .Connection = objConn
                ' The LEFT OUTER JOIN with b.Code IS NULL picks only codes that are new to
                ' StockMOPH, so running the merge again does not insert duplicates.
                .CommandText = _
                "INSERT INTO StockMOPH (Code, [Registration number], [Brand name], Strength, Presentation, Form, Agent, Manufacturer, Country, [WEB Public Price], [Pharmacist Margin], [Responsible Party Name], [Responsible Party Country], " & vbNewLine & _
                "                                             Exch_Dates)" & vbNewLine & _
                "                    SELECT a.Code, a.[Registration number], a.[Brand name], a.Strength, a.Presentation, a.Form, a.Agent, a.Manufacturer, a.Country, a.[Public Price], a.[Pharmacist Margin], a.[Responsible Party Name], a.[Responsible Party Country], " & vbNewLine & _
                "                    a.Exch_Dates" & vbNewLine & _
                "                    FROM StockMOPHTemp a LEFT OUTER JOIN StockMOPH b ON a.Code = b.Code" & vbNewLine & _
                "                    WHERE b.Code IS NULL"

                objConn.Open()
                Try
                    npa = .ExecuteNonQuery()
                Catch ex As SqlException
                    objConn.Close()
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
            End With

            ' If a statement fails, its count stays 0 in this message, after its error has been
            ' shown.
            MsgBox(upa & " Rows Updated" & vbNewLine & npa & " Rows Inserted")

        End If


    End Sub

    ''' <summary>
    ''' Shows the raw StockMOPHTemp rows, ordered by the first column, in the same grid. Rows with
    ''' no Code are deleted from the temp table first, so blank spreadsheet lines never reach the
    ''' merge.
    ''' </summary>
    Private Sub FillGrdListTemp()
        Dim SqlAdapter As New SqlDataAdapter
        Dim DtTable As New DataTable

        With SqlAdapter
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = _
            "DELETE FROM StockMOPHTemp WHERE Code IS NULL; " & _
            " SELECT * FROM StockMOPHTemp ORDER BY 1 "
            Try
                .Fill(DtTable)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

        End With

        With grdStockMOPH
            ' FormFinishLoading is cleared because ResizeColumns looks up columns such as
            ' MOPHPrice that this result need not have. Clearing the columns also removes the
            ' button columns, and the label shows the temp row count.
            FormFinishLoading = False
            .Columns.Clear()
            .DataSource = Nothing
            .DataSource = DtTable

        End With

        lblProgress.Text = ""
        lblTotalItemsMOPH.Text = ""
        lblTotalItems.Text = "Items: " & grdStockMOPH.Rows.Count.ToString("n0")

    End Sub

    ''' <summary>
    ''' Also clicked in code at the end of each import.
    ''' </summary>
    Private Sub btnViewListTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewListTemp.Click
        FillGrdListTemp()
    End Sub
End Class

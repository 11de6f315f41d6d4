' Loads a project's estimate lines into a grid, shows the project's pictures and switches the form
' between viewing and editing. ShowPosition drives a record change: it first puts the current
' project number in txtNo, because every later query reads it, then fills the details, the
' estimate grid, the picture list and the shown picture, in that order. FillGrdEstDetails picks
' one of four query shapes from the radio buttons, adds filter clauses from the ticked check
' boxes, binds the result to grdDetails and then calls CalculateTotals. GetPictureByte returns the
' image bytes and also sets intPicSubNo and intPicSizeMode, which ShowPicture and Pic1_DoubleClick
' read right after calling it. SaveProjPictures writes each DTProjPics row to tbProjPic for the
' current project.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class ProjectsOld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each number box below pairs with its check box: its filter clause is added only when the box
    ''' is ticked and the text is not empty.
    ''' </summary>
    Friend WithEvents txtEmpNo As System.Windows.Forms.TextBox
    Friend WithEvents ckBxEmp As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When ticked, cboVat chooses whether costs include VAT and which rows are kept by VAT.
    ''' </summary>
    Friend WithEvents ckBxVAT As System.Windows.Forms.CheckBox
    Friend WithEvents txtWtVolNo As System.Windows.Forms.TextBox
    Friend WithEvents txtFormNo As System.Windows.Forms.TextBox
    Friend WithEvents txtTypNo As System.Windows.Forms.TextBox
    Friend WithEvents txtBrandNo As System.Windows.Forms.TextBox
    Friend WithEvents txtSupNo As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Must already refer to a DataTable when FillGrdEstDetails runs, which clears and refills it
    ''' on every call.
    ''' </summary>
    Private DTGrdDetails As DataTable
    ''' <summary>
    ''' Set as a side effect of GetPictureByte, to 0 and 5 when no row is found; read only right
    ''' after that call.
    ''' </summary>
    Private intPicSubNo, intPicSizeMode As Integer


#Region "Procedures"

    ''' <summary>
    ''' Replaced by a new view after each successful fill; after a SqlException the earlier view, or
    ''' Nothing on the first call, is bound again.
    ''' </summary>
    Private DV As DataView
    Private Sub FillGrdEstDetails()

        Dim sqlDA As SqlDataAdapter
        Dim VolValue, strFilter, strVatFilter As String
        Dim decRate As Decimal
        ' strFilter holds conditions on detail rows, where a is EstProjDetails and b is Stock, so
        ' it goes only into the detail queries. strVatFilter holds the unqualified EmpNo condition
        ' and goes into every query, the summary one included.
        strFilter = ""
        strVatFilter = ""

        ' The rate must be a number, as CalculateTotals divides by it after every view; other text
        ' stops the view here.
        If Not Decimal.TryParse(txtRate.Text, decRate) Then
            MsgBox("The rate is not a valid number.")
            Exit Sub
        End If

        ' Every clause starts with " AND " so it can follow the WHERE condition on the project
        ' number; the values go in as parameters added further down.
        If ckBxTyp.Checked = True And txtTypNo.Text <> "" Then
            strFilter = strFilter & " AND b.ProdType = @TypNo"
        End If
        If ckBxSup.Checked = True And txtSupNo.Text <> "" Then
            strFilter = strFilter & " AND b.SupNo = @SupNo"
        End If
        If ckBxBrand.Checked = True And txtBrandNo.Text <> "" Then
            strFilter = strFilter & " AND b.BrandNo = @BrandNo"
        End If
        If ckBxForm.Checked = True And txtFormNo.Text <> "" Then
            strFilter = strFilter & " AND b.DosageNo = @FormNo"
        End If
        If ckBxWtVol.Checked = True And txtWtVolNo.Text <> "" Then
            strFilter = strFilter & " AND b.WtVolNo = @WtVolNo"
        End If
        If ckBxEmp.Checked = True And txtEmpNo.Text <> "" Then
            strVatFilter = strVatFilter & " AND EmpNo = @EmpNo"
        End If

        ' VolValue is a SQL fragment that multiplies cost by 1 plus VAT/100, so a cost of 100 at
        ' VAT 11 shows as 111. Index 0 keeps every row with VAT included, 1 keeps only rows with
        ' VAT, included, and 2 keeps only zero-VAT rows, where the factor would be 1. When the box
        ' is unticked it stays empty and the Cost header reads "Cost".
        VolValue = ""
        If ckBxVAT.Checked = True Then
            If cboVat.SelectedIndex = 0 Then
                VolValue = "*((a.VAT)/100+1)"
            ElseIf cboVat.SelectedIndex = 1 Then
                strFilter = strFilter & " AND a.VAT <> 0 "
                VolValue = "*((a.VAT)/100+1)"
            ElseIf cboVat.SelectedIndex = 2 Then
                strFilter = strFilter & " AND a.VAT = 0 "
            End If
        End If

        ' The comparison operators come as text from the two combos, and the bounds come as
        ' parameters. For example, ">=" with 5 and "<=" with 10 keep quantities from 5 to 10.
        If ckBxQty.Checked = True Then
            strFilter = strFilter & " AND a.Quantity " & cboQty1.SelectedItem & " @Qty1" & " AND a.Quantity " & cboQty2.SelectedItem & " @Qty2"
        End If

        ' Compares cost after the VAT factor, if any; COALESCE turns a null cost into 0, so a
        ' range starting at 0 keeps those rows.
        If ckBxPrice.Checked = True Then
            strFilter = strFilter & " AND (COALESCE(a.Cost" & VolValue & ",0)) " & cboPrice1.SelectedItem & " @Price1" & " AND (COALESCE(a.Cost" & VolValue & ",0)) " & cboPrice2.SelectedItem & " @Price2"
        End If

        sqlDA = New SqlDataAdapter
        With sqlDA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn

                ' Summary shape: one row per invoice of the project, excluding invoice number 0.
                ' Qty, Volume, VolValue and VolCat are fixed placeholders so that all four shapes
                ' return the same columns the layout code below expects.
                If RbtnSummary.Checked = True Then
                    .CommandText = "SELECT 3 AS Id, LTRIM(STR(a.InvNo))+'/'+LTRIM(STR(a.InvYear)) AS 'Ref', a.InvNo, a.InvYear, 0 AS 'Code', a.InvRef +' ' +a.InvNote AS 'Description', " & _
                        "       0.00 AS 'Qty', '' AS 'Volume', a.Total AS 'Cost', b.CurrSymb AS 'Curr', a.TotalVat AS VAT, 1 AS VolValue, 1 AS VolCat, " & _
                        "       (a.Total+a.TotalVat) AS 'Total', a.LowRate FROM EstProjTitle a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo WHERE a.ProjNo = @ProjNo AND a.InvNo <> 0 " & strVatFilter & _
                        " ORDER BY a.InvYear, a.InvNo "

                ElseIf RbtnDetails.Checked = True Then
                    ' Normal shape: one row per detail line. Total always includes VAT, whatever
                    ' VolValue adds to Cost: cost 10, VAT 10 and quantity 3 give (10+1)*3 = 33.
                    If rBtnNormal.Checked = True Then
                        .CommandText = "SELECT 2 AS Id, LTRIM(STR(a.InvNo))+'/'+LTRIM(STR(a.InvYear)) AS 'Ref', a.InvNo, a.InvYear, a.ProdNumber AS 'Code', b.ProdName AS 'Description', a.Quantity AS 'Qty', d.VolName AS Volume, " & _
                       "       a.Cost" & VolValue & " AS Cost, f.CurrSymb AS 'Curr', a.VAT, a.VolValue, COALESCE(d.VolCat,0) AS VolCat, " & _
                       "       ((a.Cost+((a.Cost*a.Vat)/100))*a.Quantity) AS 'Total', e.LowRate FROM   EstProjDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                       "                        LEFT OUTER JOIN WeightVol d ON a.VolNo = d.VolNo " & _
                       "                        INNER JOIN EstProjTitle e ON a.InvNo = e.InvNo AND a.InvYear = e.InvYear " & _
                       "                        LEFT OUTER JOIN Currencys f ON e.CurrNo = f.CurrNo WHERE e.ProjNo = @ProjNo " & strFilter & strVatFilter & " ORDER BY Description "

                    ElseIf rBtnSum.Checked = True Then
                        ' Sum shape: the CTE merges lines across invoices by product, volume,
                        ' VolValue and VAT, summing quantity and cost times each invoice's
                        ' LowRate. The outer query divides by @LowRate and takes its currency
                        ' symbol from cboCurr. Example: quantity 2 at cost 5 with rate 1, plus
                        ' quantity 3 at cost 10 with rate 2, give SumTotCost 70 and SumQty 5, so
                        ' with @LowRate 2 the cost is 7 and the pre-VAT total 35. The Replace
                        ' calls make the quantity and price filters test the summed quantity and
                        ' average cost.
                        .CommandText = "WITH vEstProjDetails AS ( SELECT b.ProjNo, a.ProdNumber, SUM(a.Quantity) AS SumQty, a.VolNo, a.VolValue, SUM(a.Quantity*a.Cost*b.LowRate) AS SumTotCost, a.VAT " & _
                                                              "FROM EstProjDetails a INNER JOIN EstProjTitle b ON a.InvNo = b.InvNo AND a.InvYear = b.InvYear " & _
                                                              "WHERE b.ProjNo = @ProjNo " & strVatFilter & " GROUP BY b.ProjNo, " & _
                                                              "a.ProdNumber, a.VolNo, a.VolValue, a.VAT) " & _
                                  " SELECT 2 AS Id, '' AS 'Ref', 0 AS InvNo, 0 AS InvYear, a.ProdNumber AS 'Code', b.ProdName AS 'Description', a.SumQty AS 'Qty', " & _
                                                              "       d.VolName AS Volume, ((a.SumTotCost/a.SumQty)/@LowRate)" & VolValue & " AS 'Cost', f.CurrSymb AS 'Curr', " & _
                                                              "       a.VAT, a.VolValue, COALESCE(d.VolCat,0) AS VolCat, " & _
                                                              "       (SumTotCost/@LowRate)+ (((SumTotCost/@LowRate)*a.VAT)/100) AS 'Total', @LowRate AS LowRate " & _
                                                              "FROM   vEstProjDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber  " & _
                                                              "                         LEFT OUTER JOIN WeightVol d ON a.VolNo = d.VolNo " & _
                                                              "                         LEFT OUTER JOIN Currencys f ON f.CurrNo = @CurrNo " & _
                                                              "WHERE  a.ProjNo = @ProjNo " & Replace(Replace(strFilter, "a.Quantity", "a.SumQty"), "a.Cost", "((a.SumTotCost/a.SumQty)/@LowRate)") & " ORDER BY Description "
                    End If

                ElseIf rBtnGlobal.Checked = True Then
                    ' Global shape: detail rows (Id 2) joined by UNION ALL with invoice header
                    ' rows (Id 0). Ordering by year, number and then Id puts each header above its
                    ' own lines. The header's Code is the year and number joined as text.
                    .CommandText = "SELECT 2 AS Id, LTRIM(STR(a.InvNo))+'/'+LTRIM(STR(a.InvYear)) AS 'Ref', a.InvNo, a.InvYear, a.ProdNumber AS 'Code', b.ProdName AS 'Description', a.Quantity AS 'Qty', d.VolName AS Volume, " & _
                        "       a.Cost" & VolValue & " AS Cost, f.CurrSymb AS 'Curr', a.VAT, a.VolValue, COALESCE(d.VolCat,0) AS VolCat, " & _
                        "       ((a.Cost+((a.Cost*a.Vat)/100))*a.Quantity) AS 'Total', e.LowRate FROM   EstProjDetails a LEFT OUTER JOIN Stock b ON a.ProdNumber = b.ProdNumber " & _
                        "                        LEFT OUTER JOIN WeightVol d ON a.VolNo = d.VolNo " & _
                        "                        INNER JOIN EstProjTitle e ON a.InvNo = e.InvNo AND a.InvYear = e.InvYear " & _
                        "                        LEFT OUTER JOIN Currencys f ON e.CurrNo = f.CurrNo WHERE  e.ProjNo = @ProjNo " & strFilter & strVatFilter & _
                        " UNION ALL " & _
                        "SELECT 0 AS Id, LTRIM(STR(a.InvNo))+'/'+LTRIM(STR(a.InvYear)) AS 'Ref', a.InvNo, a.InvYear, LTRIM(STR(a.InvYear))+LTRIM(STR(a.InvNo)) AS 'Code', a.InvRef + a.InvNote AS 'Description', " & _
                        "       0.00 AS 'Qty', '' AS 'Volume', a.Total AS 'Cost', b.CurrSymb AS 'Curr', a.TotalVat AS VAT, 1 AS VolValue, 1 AS VolCat, " & _
                        "       (a.Total+a.TotalVat) AS 'Total', a.LowRate FROM EstProjTitle a LEFT OUTER JOIN Currencys b ON a.CurrNo = b.CurrNo WHERE  a.ProjNo = @ProjNo " & strVatFilter & _
                        " ORDER BY a.InvYear, a.InvNo, Id, Description "

                End If
                ' Every parameter is added whatever the chosen query, so each query text may
                ' reference any of them.
                .Parameters.AddWithValue("@ProjNo", txtNo.Text)
                .Parameters.AddWithValue("@CurrNo", cboCurr.SelectedValue)
                .Parameters.AddWithValue("@LowRate", decRate)
                .Parameters.AddWithValue("@TypNo", txtTypNo.Text)
                .Parameters.AddWithValue("@SupNo", txtSupNo.Text)
                .Parameters.AddWithValue("@BrandNo", txtBrandNo.Text)
                .Parameters.AddWithValue("@FormNo", txtFormNo.Text)
                .Parameters.AddWithValue("@WtVolNo", txtWtVolNo.Text)
                .Parameters.AddWithValue("@EmpNo", txtEmpNo.Text)
                ' The quantity and price bounds are passed as text, and SQL Server converts them
                ' when it compares. Text that will not convert surfaces as the SqlException
                ' handled below.
                .Parameters.AddWithValue("@Qty1", txtQty1.Text)
                .Parameters.AddWithValue("@Qty2", txtQty2.Text)
                .Parameters.AddWithValue("@Price1", txtPrice1.Text)
                .Parameters.AddWithValue("@Price2", txtPrice2.Text)

            End With
        End With
        Try
            ' Fill adds to existing rows, so clearing first keeps rows from an earlier project or
            ' mode out of the grid. The clear also runs when the fill then fails.
            DTGrdDetails.Clear()
            sqlDA.Fill(DTGrdDetails)
            ' Fill opens objConn itself and closes it again when it found it closed.
            DV = New DataView(DTGrdDetails)
        Catch exp As SqlException
            MsgBox(exp.Message)
        End Try
        sqlDA = Nothing
        grdDetails.DataSource = DV

        ' Width budget: the grid width less 20, less each fixed-width visible column, with what is
        ' left going to Description. In the Normal shape an 800-wide grid gives
        ' 780-80-50-60-100-60-60-50 = 320.
        Dim intRemainWidth As Integer
        With grdDetails
            intRemainWidth = .Width - 20
            With .Columns("Cost")
                .Width = 80
                intRemainWidth = intRemainWidth - 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
                ' The header tells whether the VAT factor was applied to Cost.
                If VolValue.Length = 0 Then
                    .HeaderText = "Cost"
                Else
                    .HeaderText = "Cost TTC"
                End If
            End With
            .Columns("Curr").Width = 50
            intRemainWidth = intRemainWidth - 50
            With .Columns("VAT")
                .Width = 60
                intRemainWidth = intRemainWidth - 60
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With
            With .Columns("Total")
                .Width = 100
                intRemainWidth = intRemainWidth - 100
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.Format = "n2"
            End With

            ' Global and Summary hide Qty and Volume because header rows hold only placeholders
            ' there. Global also removes the cyan alternation the detail layout sets.
            If rBtnGlobal.Checked = True Then
                .AlternatingRowsDefaultCellStyle = Nothing
                .Columns("Ref").Visible = True
                .Columns("Ref").Width = 60
                intRemainWidth = intRemainWidth - 60
                .Columns("Qty").Visible = False
                .Columns("Volume").Visible = False

            ElseIf RbtnSummary.Checked = True Then
                .Columns("Ref").Visible = True
                .Columns("Ref").Width = 60
                intRemainWidth = intRemainWidth - 60
                .Columns("Qty").Visible = False
                .Columns("Volume").Visible = False

            ElseIf RbtnDetails.Checked = True Then
                If rBtnNormal.Checked = True Then
                    .Columns("Ref").Visible = True
                    .Columns("Ref").Width = 60
                    intRemainWidth = intRemainWidth - 60
                ElseIf rBtnSum.Checked = True Then
                    ' Sum rows merge several invoices, so they have no single reference to show.
                    .Columns("Ref").Visible = False
                End If

                With .Columns("Qty")
                    .Visible = True
                    .Width = 60
                    intRemainWidth = intRemainWidth - 60
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Format = "n2"
                End With
                With .Columns("Volume")
                    .Width = 50
                    intRemainWidth = intRemainWidth - 50
                    .Visible = True
                End With

                ' Detail rows alternate in light cyan.
                Dim objColumnStyle As New DataGridViewCellStyle
                objColumnStyle.BackColor = Color.LightCyan
                .AlternatingRowsDefaultCellStyle = objColumnStyle
            End If

            .Columns("Description").Width = intRemainWidth
            ' These columns stay in the bound view but are hidden from the user.
            .Columns("Id").Visible = False
            .Columns("InvNo").Visible = False
            .Columns("InvYear").Visible = False
            .Columns("Code").Visible = False
            .Columns("VolValue").Visible = False
            .Columns("VolCat").Visible = False
            .Columns("LowRate").Visible = False

        End With


        ' Runs after the view is bound and laid out, so it works on the rows just loaded.
        CalculateTotals()

    End Sub

    ''' <summary>
    ''' Reads one Pics row by id, with the left join to tbProjPic adding its sub-id and size mode,
    ''' defaulting to 0 and 5. If several tbProjPic rows match, only the first is used. A
    ''' SqlException leaves the table empty, and that is handled like a missing picture.
    ''' </summary>
    Private Function GetPictureByte(ByVal intPicNo As Integer) As Byte()

        Dim sqlDA As New SqlDataAdapter
        Dim DT As New DataTable
        With sqlDA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT PicData, COALESCE(PicSubId,0) AS PicSubId, COALESCE(PicSizeMode,5) AS PicSizeMode FROM Pics LEFT OUTER JOIN tbProjPic ON PicId = PicMainId WHERE PicId = @PicId "
                .Parameters.AddWithValue("@PicId", intPicNo)
            End With
        End With
        Try
            sqlDA.Fill(DT)
        Catch exp As SqlException
            MsgBox(exp.Message)
        End Try

        ' An empty result returns Nothing, which makes the MemoryStream constructor in the callers
        ' throw, and their catch then clears the image.
        If DT.Rows.Count <> 0 Then
            GetPictureByte = DT.Rows(0)("PicData")
            intPicSubNo = DT.Rows(0)("PicSubId")
            intPicSizeMode = DT.Rows(0)("PicSizeMode")
        Else
            GetPictureByte = Nothing
            intPicSubNo = 0
            intPicSizeMode = 5
        End If

    End Function

    ''' <summary>
    ''' With no title rows the project number becomes "0" and only New stays usable. The fills below
    ''' all read txtNo, so it must be set first.
    ''' </summary>
    Private Sub ShowPosition()

        If DVTitle.Count = 0 Then
            txtNo.Text = "0"
            btnNew.Visible = True
            btnModify.Enabled = False
            btnDelete.Enabled = False
        Else
            txtNo.Text = DVTitle(BindingContext(DVTitle).Position).Row("ProjNo")
        End If
        txtRecordPosition.Text = (objCurrencyManager.Position + 1) & " of " & objCurrencyManager.Count

        FillDetails()
        FillGrdEstDetails()
        FillDTProjPics(txtNo.Text)
        ShowPicture()

    End Sub

    ''' <summary>
    ''' Looks up PicMainId of the current DTProjPics row by binding position and loads its bytes.
    ''' The sub-id goes into Pic1.Tag for the double-click handler. The stream is left open because
    ''' Image.FromStream needs it for the image's lifetime. Any failure, from missing bytes or
    ''' unreadable image data, leaves the box empty.
    ''' </summary>
    Private Sub ShowPicture()

        If DTProjPics.Rows.Count = 0 Then
            Pic1.Image = Nothing

        Else
            Try
                Dim MS As New IO.MemoryStream(GetPictureByte(Me.DTProjPics.Rows(BindingContext(DTProjPics).Position)("PicMainId")))
                Pic1.Image = Image.FromStream(MS)
                Pic1.Tag = intPicSubNo
                ' Size modes 1 to 5 map to the cases below; any other value leaves SizeMode as it
                ' was.
                Select Case intPicSizeMode
                    Case 1
                        Pic1.SizeMode = PictureBoxSizeMode.AutoSize
                    Case 2
                        Pic1.SizeMode = PictureBoxSizeMode.CenterImage
                    Case 3
                        Pic1.SizeMode = PictureBoxSizeMode.Normal
                    Case 4
                        Pic1.SizeMode = PictureBoxSizeMode.StretchImage
                    Case 5
                        Pic1.SizeMode = PictureBoxSizeMode.Zoom
                End Select
            Catch ex As Exception
                Pic1.Image = Nothing
            End Try
        End If
        ' For an empty list CurrencyManager.Position is -1, so this reads "0 of 0".
        txtPicPosition.Text = (PicCurrencyManager.Position + 1) & " of " & PicCurrencyManager.Count

    End Sub

    ''' <summary>
    ''' Loads the picture whose id is in Tag, which is the sub-id of the one shown, then stores that
    ''' picture's own sub-id. Repeated double-clicks thus follow the chain of sub-ids. The size mode
    ''' is not reapplied, and if no Pics row matches the image is cleared.
    ''' </summary>
    Private Sub Pic1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pic1.DoubleClick


        Try
            Dim MS As New IO.MemoryStream(GetPictureByte(Me.Pic1.Tag))
            Pic1.Image = Image.FromStream(MS)
            Pic1.Tag = intPicSubNo
        Catch ex As Exception
            Pic1.Image = Nothing
        End Try

    End Sub

    Private Sub btnPreviousPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviousPic.Click

        ' CurrencyManager keeps Position within the list, so pressing this on the first picture
        ' leaves it there.
        PicCurrencyManager.Position -= 1
        Me.ShowPicture()

    End Sub

    Private Sub btnNextPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextPic.Click

        PicCurrencyManager.Position += 1
        Me.ShowPicture()

    End Sub

    Private Sub btnFirstPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirstPic.Click

        PicCurrencyManager.Position = 0
        Me.ShowPicture()

    End Sub

    Private Sub btnLastPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastPic.Click

        PicCurrencyManager.Position = PicCurrencyManager.Count - 1
        Me.ShowPicture()

    End Sub

    ''' <summary>
    ''' "New" and "Modify" turn the pressed button into Save, lock navigation, Delete and the other
    ''' main button, and unlock the project fields. "Save" restores the view state, and any other
    ''' string changes nothing.
    ''' </summary>
    Private Sub NewModifyViewMode(ByVal strMode As String)

        If strMode = "New" Or strMode = "Modify" Then
            If strMode = "New" Then
                btnNew.Text = "&Save"
                btnNew.Image = My.Resources.Save
                btnModify.Enabled = False
            ElseIf strMode = "Modify" Then
                btnModify.Image = My.Resources.Save
                btnModify.Text = "&Save"
                btnNew.Enabled = False
            End If
            btnDelete.Enabled = False
            btnList.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False

            btnClose.Text = "&Cancel"
            txtName.ReadOnly = False
            txtAddress.ReadOnly = False
            cboType.Enabled = True
            cboClass.Enabled = True
            txtSpaceM2.ReadOnly = False
            txtUnits.ReadOnly = False
            txtFloors.ReadOnly = False
            txtBlocks.ReadOnly = False
            txtBasements.ReadOnly = False
            txtStores.ReadOnly = False
            txtParking.ReadOnly = False
            txtStartDate.Enabled = True
            txtFinishDate.Enabled = True
            txtDeadLine.Enabled = True

            ' The picture buttons appear only if the Photo tab is selected when editing starts;
            ' switching tabs later does not show them.
            If TabControl1.SelectedTab.Text = "Photo" Then
                btnAddNewPic.Visible = True
                btnClearImage.Visible = True
                btnBrowsImage.Visible = True
            End If

        ElseIf strMode = "Save" Then
            btnNew.Text = "&New"
            btnNew.Image = My.Resources.NewFile
            btnNew.Enabled = True

            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnModify.Enabled = True

            btnDelete.Enabled = True
            btnList.Enabled = True
            btnMoveFirst.Enabled = True
            btnMoveLast.Enabled = True
            btnMoveNext.Enabled = True
            btnMovePrevious.Enabled = True


            btnClose.Text = "&Close"
            txtName.ReadOnly = True
            txtAddress.ReadOnly = True
            cboType.Enabled = False
            cboClass.Enabled = False
            txtSpaceM2.ReadOnly = True
            txtUnits.ReadOnly = True
            txtFloors.ReadOnly = True
            txtBlocks.ReadOnly = True
            txtBasements.ReadOnly = True
            txtStores.ReadOnly = True
            txtParking.ReadOnly = True
            txtStartDate.Enabled = False
            txtFinishDate.Enabled = False
            txtDeadLine.Enabled = False

            btnAddNewPic.Visible = False
            btnClearImage.Visible = False
            btnBrowsImage.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Adds one tbProjPic row per DTProjPics row under the current project number; it does not
    ''' update or delete existing rows. The connection is opened by hand because ExecuteNonQuery
    ''' needs it open, unlike Fill.
    ''' </summary>
    Private Sub SaveProjPictures()

        objConn.Open()

        Dim i As Integer
        For i = 0 To DTProjPics.Rows.Count - 1

            Dim sqlCM As New SqlCommand
            With sqlCM
                .Connection = objConn
                .CommandText = "INSERT INTO tbProjPic (ProjNo, PicMainId, PicSubId, PicSizeMode) " & _
                                "                VALUES(@ProjNo, @PicMainId, @PicSubId, @PicSizeMode) "
                .Parameters.AddWithValue("@ProjNo", txtNo.Text)
                .Parameters.AddWithValue("@PicMainId", DTProjPics.Rows(i)("PicMainId"))
                .Parameters.AddWithValue("@PicSubId", DTProjPics.Rows(i)("PicSubId"))
                .Parameters.AddWithValue("@PicSizeMode", DTProjPics.Rows(i)("PicSizeMode"))
                ' A failed insert shows its message and the loop goes on with the next picture.
                Try
                    .ExecuteNonQuery()
                Catch exp As SqlException
                    MsgBox(exp.Message)
                End Try
            End With

        Next

        objConn.Close()

    End Sub

#End Region

End Class

' Collects bulk changes for stock items and hands them to ChangeQty as SQL text in three shared
' fields: strWhereStock holds comma-joined column assignments, strWhereWarehouse holds a warehouse
' code, and strWhereZoneBin holds zone and bin codes. Each attribute has a checkbox that enables
' its picker button, and checking it opens the shared SuppliersList dialog at once. The caller
' tells the dialog what to list through pFormName and pProdNumber, and the dialog returns the
' choice in pStrCode and pStrName. Save builds the fragments, clears them when validation fails,
' and closes the form only after the user confirms.
Option Explicit On
Imports System.Data.SqlClient
Public Class GeneralChange
    ''' <summary>
    ''' Clearing the three fields leaves ChangeQty with no fragments after a cancel, including any
    ''' left by an earlier Save that was answered No.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ChangeQty.strWhereStock = ""
        ChangeQty.strWhereWarehouse = ""
        ChangeQty.strWhereZoneBin = ""

        Close()
    End Sub
    Private Sub GeneralChange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Index 0 is the entry that Save turns into ProdIsDisc = 1, and index 1 becomes ProdIsDisc
        ' = 0.
        cboAllowDisc.SelectedIndex = 0

        ' pCurrentConfig is read as a row of flag characters: zero-based position 4 controls VAT,
        ' 26 controls zone and 25 controls bin. The string must be at least 27 characters long,
        ' and these characters must convert to numbers for the comparison with 0.
        If pCurrentConfig.Substring(4, 1) = 0 Then
            ckBxVAT.Visible = False
            txtVat.Visible = False

        End If
        If pCurrentConfig.Substring(26, 1) = 0 Then
            ckBxZone.Visible = False
            btnZone.Visible = False
            txtZone.Visible = False
            txtZoneNo.Visible = False
        End If

        If pCurrentConfig.Substring(25, 1) = 0 Then
            ckBxBin.Visible = False
            btnBin.Visible = False
            txtBin.Visible = False
            txtBinNo.Visible = False
        End If

        ' Checkbox captions come from pInterface, not fixed text, so the labels follow the terms
        ' it supplies.
        ckBxTyp.Text = pInterface.ItemType
        ckBxSup.Text = pInterface.ItemSupplier
        ckBxCount.Text = pInterface.ItemCountry
        ckBxBrand.Text = pInterface.ItemBrand
        ckBxForm.Text = pInterface.ItemForm
        ckBxWtVol.Text = pInterface.ItemWeightVol

        FillCboCategory()

    End Sub
    ''' <summary>
    ''' UNION ALL puts a synthetic N/A row with CategoryNo 0 in front of the real categories. ORDER
    ''' BY sorts the whole union, so 0 comes ahead of any positive CategoryNo.
    ''' </summary>
    Private Sub FillCboCategory()
        Dim dtb As New DataTable()
        Dim dta As New SqlDataAdapter("SELECT 0 AS CategoryNo, 'N/A' AS CategoryName UNION ALL " & _
                                      "SELECT CategoryNo, CategoryName FROM Category ORDER BY CategoryNo;", objConn)

        Dim dtb1 As New DataTable
        Try
            ' On a SqlException only the message is shown, and the combo is still bound to the
            ' empty table.
            dta.Fill(dtb)

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        ' ValueMember is what Save writes through SelectedValue, so picking N/A writes CategoryNo
        ' = 0.
        With cboCategory
            .DataSource = dtb
            .DisplayMember = "CategoryName"
            .ValueMember = "CategoryNo"
        End With
    End Sub
    ''' <summary>
    ''' Unchecking clears both the code and the name, and Save skips any column whose code is empty.
    ''' Checking enables the button before PerformClick, because PerformClick raises Click only when
    ''' the button can be selected. The handlers that follow repeat this pattern for their own
    ''' picker.
    ''' </summary>
    Private Sub ckBxTyp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxTyp.CheckedChanged
        If ckBxTyp.Checked = False Then
            btnTyp.Enabled = False
            txtTypNo.Text = ""
            txtTyp.Text = ""
        Else
            btnTyp.Enabled = True
            btnTyp.PerformClick()
        End If
    End Sub

    Private Sub ckBxSup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxSup.CheckedChanged
        If ckBxSup.Checked = False Then
            btnSup.Enabled = False
            txtSupNo.Text = ""
            txtSup.Text = ""
        Else
            btnSup.Enabled = True
            btnSup.PerformClick()
        End If
    End Sub

    Private Sub ckBxCount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxCount.CheckedChanged
        If ckBxCount.Checked = False Then
            btnCount.Enabled = False
            txtCountNo.Text = ""
            txtCount.Text = ""
        Else
            btnCount.Enabled = True
            btnCount.PerformClick()
        End If
    End Sub

    Private Sub ckBxBrand_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxBrand.CheckedChanged
        If ckBxBrand.Checked = False Then
            btnBrand.Enabled = False
            txtBrandNo.Text = ""
            txtBrand.Text = ""
        Else
            btnBrand.Enabled = True
            btnBrand.PerformClick()
        End If
    End Sub

    Private Sub ckBxForm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxForm.CheckedChanged
        If ckBxForm.Checked = False Then
            btnForm.Enabled = False
            txtFormNo.Text = ""
            txtForm.Text = ""
        Else
            btnForm.Enabled = True
            btnForm.PerformClick()
        End If
    End Sub

    Private Sub ckBxWtVol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxWtVol.CheckedChanged
        If ckBxWtVol.Checked = False Then
            btnWtVol.Enabled = False
            txtWtVolNo.Text = ""
            txtWtVol.Text = ""
        Else
            btnWtVol.Enabled = True
            btnWtVol.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Zone and bin depend on a warehouse. Setting their Checked to False raises their own
    ''' handlers, which clear the zone and bin text boxes before the controls are disabled.
    ''' </summary>
    Private Sub ckBxWarehouse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxWarehouse.CheckedChanged
        If ckBxWarehouse.Checked = False Then
            btnWarehouse.Enabled = False
            txtWarehouseNo.Text = ""
            txtWarehouse.Text = ""

            ckBxZone.Checked = False
            ckBxZone.Enabled = False
            ckBxBin.Checked = False
            ckBxBin.Enabled = False
            PanelZoneBin.Enabled = False

        Else
            ' The panel and both checkboxes are re-enabled first, so zone and bin can be chosen
            ' once a warehouse is picked.
            PanelZoneBin.Enabled = True
            ckBxZone.Enabled = True
            ckBxBin.Enabled = True
            btnWarehouse.Enabled = True
            btnWarehouse.PerformClick()
        End If
    End Sub


    Private Sub ckBxZone_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxZone.CheckedChanged
        If ckBxZone.Checked = False Then
            btnZone.Enabled = False
            txtZoneNo.Text = ""
            txtZone.Text = ""
        Else
            btnZone.Enabled = True
            btnZone.PerformClick()
        End If
    End Sub

    Private Sub ckBxBin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxBin.CheckedChanged
        If ckBxBin.Checked = False Then
            btnBin.Enabled = False
            txtBinNo.Text = ""
            txtBin.Text = ""
        Else
            btnBin.Enabled = True
            btnBin.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Save reads txtVat only while this box is checked, so disabling the text box just keeps it in
    ''' step.
    ''' </summary>
    Private Sub ckBxVAT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxVAT.CheckedChanged
        If ckBxVAT.Checked = False Then
            txtVat.Enabled = False
        Else
            txtVat.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The discount combo is read by Save only while ckBxDisc is checked.
    ''' </summary>
    Private Sub ckBxDisc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxDisc.CheckedChanged
        If ckBxDisc.Checked = False Then
            cboAllowDisc.Enabled = False
        Else
            cboAllowDisc.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' pFormName selects the list SuppliersList shows, and pProdNumber passes the current code.
    ''' Dispose after the modal call makes the next access to the default instance create a fresh
    ''' form.
    ''' </summary>
    Private Sub btnTyp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTyp.Click
        pFormName = "Type"

        pProdNumber = txtTypNo.Text

        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        ' An empty pStrCode counts as no choice and keeps the previous code and name. If the
        ' dialog is cancelled right after checking the box, the code stays empty and Save ignores
        ' that attribute.
        If Not pStrCode = "" Then
            txtTypNo.Text = pStrCode
            txtTyp.Text = pStrName
        End If

    End Sub

    Private Sub btnSup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSup.Click
        pFormName = "Suppliers"
        pProdNumber = txtSupNo.Text

        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If Not pStrCode = "" Then
            txtSupNo.Text = pStrCode
            txtSup.Text = pStrName
        End If

    End Sub

    Private Sub btnCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCount.Click
        pFormName = "Countries"
        pProdNumber = txtCountNo.Text

        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If Not pStrCode = "" Then
            txtCountNo.Text = pStrCode
            txtCount.Text = pStrName
        End If

    End Sub

    Private Sub btnBrand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrand.Click
        pFormName = "Brands"
        pProdNumber = txtBrandNo.Text

        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If Not pStrCode = "" Then
            txtBrandNo.Text = pStrCode
            txtBrand.Text = pStrName
        End If


    End Sub

    Private Sub btnForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForm.Click
        pFormName = "Form"
        pProdNumber = txtFormNo.Text

        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If Not pStrCode = "" Then
            txtFormNo.Text = pStrCode
            txtForm.Text = pStrName
        End If

    End Sub

    Private Sub btnWtVol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWtVol.Click
        pFormName = "WeightVol"
        pProdNumber = txtWtVolNo.Text

        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If Not pStrCode = "" Then
            txtWtVolNo.Text = pStrCode
            txtWtVol.Text = pStrName
        End If

    End Sub
    Private Sub btnWarehouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click
        pFormName = "Warehouse"
        pProdNumber = txtWarehouseNo.Text

        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If Not pStrCode = "" Then
            txtWarehouseNo.Text = pStrCode
            txtWarehouse.Text = pStrName
        End If
    End Sub
    Private Sub btnZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZone.Click
        ' Zone and bin use the same dialog, but Save places their codes in strWhereZoneBin rather
        ' than in column assignments.
        pFormName = "Zones"
        pProdNumber = txtZoneNo.Text

        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If Not pStrCode = "" Then
            txtZoneNo.Text = pStrCode
            txtZone.Text = pStrName
        End If

    End Sub

    Private Sub btnBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBin.Click
        pFormName = "Bins"
        pProdNumber = txtBinNo.Text


        SuppliersList.ShowDialog(Me)
        SuppliersList.Dispose()
        If Not pStrCode = "" Then
            txtBinNo.Text = pStrCode
            txtBin.Text = pStrName
        End If


    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Resetting first stops a repeated Save, such as one after answering No, from appending to
        ' fragments built earlier.
        ChangeQty.strWhereStock = ""
        ChangeQty.strWhereWarehouse = ""
        ChangeQty.strWhereZoneBin = ""

        'Check if Types is Active
        If ckBxTyp.Checked And txtTypNo.Text <> "" Then
            ' Each assignment begins with a comma, and the first comma is stripped later. Type 3
            ' and supplier 12 become "ProdType = 3 ,SupNo = 12 ". CodeValue re-renders each code
            ' as an integer before it enters the SQL text.
            ChangeQty.strWhereStock += ",ProdType = " & CodeValue(txtTypNo.Text) & " "
        End If

        If ckBxSup.Checked And txtSupNo.Text <> "" Then
            ChangeQty.strWhereStock += ",SupNo = " & CodeValue(txtSupNo.Text) & " "
        End If

        If ckBxCount.Checked And txtCountNo.Text <> "" Then
            ChangeQty.strWhereStock += ",CountryNo = " & CodeValue(txtCountNo.Text) & " "
        End If

        If ckBxBrand.Checked And txtBrandNo.Text <> "" Then
            ChangeQty.strWhereStock += ",BrandNo = " & CodeValue(txtBrandNo.Text) & " "
        End If

        If ckBxForm.Checked And txtFormNo.Text <> "" Then
            ChangeQty.strWhereStock += ",DosageNo = " & CodeValue(txtFormNo.Text) & " "
        End If

        If ckBxWtVol.Checked And txtWtVolNo.Text <> "" Then
            ChangeQty.strWhereStock += ",WtVolNo = " & CodeValue(txtWtVolNo.Text) & " "
        End If

        Dim blnZone As Boolean
        ' A warehouse change needs a zone or a bin. An unselected zone or bin is written as 0.
        ' Warehouse 2 with zone 5 and no bin gives strWhereWarehouse "2 " and strWhereZoneBin ",5
        ' ,0 ".
        If ckBxWarehouse.Checked And txtWarehouseNo.Text <> "" Then
            ChangeQty.strWhereWarehouse += CodeValue(txtWarehouseNo.Text) & " "
            blnZone = False
            If ckBxZone.Checked And txtZoneNo.Text <> "" Then
                ChangeQty.strWhereZoneBin += "," & CodeValue(txtZoneNo.Text) & " "
                blnZone = True
            Else
                ChangeQty.strWhereZoneBin += ",0 "
            End If

            If ckBxBin.Checked And txtBinNo.Text <> "" Then
                ChangeQty.strWhereZoneBin += "," & CodeValue(txtBinNo.Text) & " "
                blnZone = True
            Else
                ChangeQty.strWhereZoneBin += ",0 "
            End If

            ' All three fields are cleared before leaving, so ChangeQty never sees a half-built
            ' set.
            If blnZone = False Then
                MsgBox("You need To select Zone or Bin for the Warehouse before Save!", vbCritical, "Attention")

                ChangeQty.strWhereStock = ""
                ChangeQty.strWhereWarehouse = ""
                ChangeQty.strWhereZoneBin = ""

                Exit Sub

            End If

        End If

        If ckBxVAT.Checked Then
            ' CDec parses with the current culture and throws on text it cannot read.
            ' InvariantCulture output always uses a dot as the decimal separator in the SQL.
            ChangeQty.strWhereStock += ",VAT = " & CDec(txtVat.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If

        If ckCDiscount.Checked Then
            Dim decCDiscount As Decimal
            ' Text that will not parse aborts the whole save with every fragment cleared, not just
            ' this option.
            If Not Decimal.TryParse(txtCDiscount.Text, decCDiscount) Then
                MsgBox("You need To enter a valid Customer Discount before Save!", vbCritical, "Attention")

                ChangeQty.strWhereStock = ""
                ChangeQty.strWhereWarehouse = ""
                ChangeQty.strWhereZoneBin = ""

                Exit Sub
            End If
            ChangeQty.strWhereStock += ",CDiscount = " & decCDiscount.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If

        If ckBxDisc.Checked Then
            ' Only indexes 0 and 1 produce an assignment; any other selection adds nothing.
            If cboAllowDisc.SelectedIndex = 0 Then
                ChangeQty.strWhereStock += ",ProdIsDisc = 1 "
            ElseIf cboAllowDisc.SelectedIndex = 1 Then
                ChangeQty.strWhereStock += ",ProdIsDisc = 0 "
            End If
        End If

        If ckAddToPrice.Checked Then

            If rbtnAddToPriceAmount.Checked Then
                ' The amount option adds a fixed value to Sale. The percentage option adds Sale
                ' times the value over 100, so 10 on a Sale of 50 gives 50 + (50*10)/100 = 55. If
                ' neither radio button is checked, nothing is added.
                ChangeQty.strWhereStock += ",Sale = Sale + " & CDec(txtAddToPrice.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
            ElseIf rbtnAddToPricePrecentage.Checked Then
                ChangeQty.strWhereStock += ",Sale = Sale + ((Sale*" & CDec(txtAddToPrice.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")/100) "
            End If

        End If

        If ckBxCateg.Checked Then
            ' SelectedValue is concatenated as it stands, not passed through CodeValue.
            ChangeQty.strWhereStock &= ",CategoryNo = " & cboCategory.SelectedValue
        End If

        ' Only the stock and warehouse fragments are tested, because strWhereZoneBin is filled
        ' only when a warehouse is set.
        If ChangeQty.strWhereStock = "" And ChangeQty.strWhereWarehouse = "" Then
            MsgBox("You need Select one of the options to Transfer.", vbInformation, "Select")
            ChangeQty.strWhereStock = ""
            ChangeQty.strWhereWarehouse = ""
            ChangeQty.strWhereZoneBin = ""
        Else
            If ChangeQty.strWhereStock <> "" Then
                ' Substring(1, Length - 1) drops the leading comma of the first assignment.
                ChangeQty.strWhereStock = ChangeQty.strWhereStock.Substring(1, (ChangeQty.strWhereStock.Length - 1))
            End If

            ' On Yes the form closes with the fragments filled for ChangeQty. On No it stays open,
            ' and the fragments remain until the next Save or Close resets them.
            If MessageBox.Show("Attention!, by saving it will transfer all the specified items to the selected options and you cannot undo back the changes and it will be at your own risk." & vbNewLine & vbNewLine & "Are You Sure You Want To Continue?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                Close()
            End If

        End If

    End Sub

    ''' <summary>
    ''' CLng reads the text in the current culture, rounds any fraction to the nearest even whole
    ''' number, and throws on non-numeric or out-of-range text. Only digits and an optional minus
    ''' sign come back, so "0012" becomes "12" and "2.5" becomes "2".
    ''' </summary>
    Private Function CodeValue(ByVal text As String) As String
        Return CLng(text).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub txtVat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVat.Leave
        Try
            ' Leaving the box rewrites it with two decimals, and any unreadable text becomes 0.00,
            ' which lets the CDec in Save parse it.
            txtVat.Text = CDec(txtVat.Text).ToString("n2")
        Catch ex As Exception
            txtVat.Text = "0.00"
        End Try

    End Sub

    ''' <summary>
    ''' Save reads the amount, percentage and value settings only while ckAddToPrice is checked.
    ''' </summary>
    Private Sub ckAddToPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckAddToPrice.CheckedChanged
        If ckAddToPrice.Checked Then
            grbxAddToPrice.Enabled = True
        Else
            grbxAddToPrice.Enabled = False
        End If
    End Sub

    Private Sub txtAddToPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddToPrice.Leave
        Try
            ' As with VAT, unreadable text falls back to 0.00, so a bad entry adds nothing to
            ' Sale.
            txtAddToPrice.Text = CDec(txtAddToPrice.Text).ToString("n2")
        Catch ex As Exception
            txtAddToPrice.Text = "0.00"
        End Try
    End Sub

    ''' <summary>
    ''' The category combo takes part in Save only while ckBxCateg is checked.
    ''' </summary>
    Private Sub ckBxCateg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckBxCateg.CheckedChanged
        If ckBxCateg.Checked = False Then
            cboCategory.Enabled = False
        Else
            cboCategory.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The customer discount text is validated with TryParse in Save only while this box is
    ''' checked.
    ''' </summary>
    Private Sub ckCDiscount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckCDiscount.CheckedChanged
        If ckCDiscount.Checked = False Then
            txtCDiscount.Enabled = False
        Else
            txtCDiscount.Enabled = True
        End If
    End Sub
End Class

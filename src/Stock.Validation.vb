' Handlers for the stock form that set how the product picture is sized, reload the parent-item
' list when the product type changes during editing, open the website link, show the zone-and-bin,
' remarks and price-difference dialogs, and check required fields. ValidateControls marks each
' missing field with ErrorProvider1 and returns True when at least one check fails. The pBelbeNor
' flag decides whether only the description is checked or the full set of product fields. Passing
' True to ValidateControls clears every error mark after the checks run.
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports MultiLibrary.AlvetraClass

Partial Public Class Stock
    Inherits System.Windows.Forms.Form

    Private Sub rbtnViewNormal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnViewNormal.CheckedChanged
        ProdPicture.SizeMode = PictureBoxSizeMode.Normal
    End Sub
    Private Sub rbtnViewStretch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnViewStretch.CheckedChanged
        ProdPicture.SizeMode = PictureBoxSizeMode.StretchImage
    End Sub
    Private Sub rbtnViewCenter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnViewCenter.CheckedChanged
        ProdPicture.SizeMode = PictureBoxSizeMode.CenterImage
    End Sub
    Private Sub rbtnViewZoom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnViewZoom.CheckedChanged
        ProdPicture.SizeMode = PictureBoxSizeMode.Zoom
    End Sub
    Private Sub cboProdType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProdType.SelectedValueChanged
        ' The Save caption on either button means a new or modified record is being edited, so the
        ' parent-item list is refilled only then, filtered by the newly selected product type.
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then FillStockCboParentItem(False, cboProdType.SelectedValue)
    End Sub
    Private Sub lnkWebsiteLink_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsiteLink.LinkClicked
        Try
            Process.Start("http://" + lnkWebsiteLink.Text + "")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub
    Private Sub btnZoneAndBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZoneAndBin.Click
        ' The default form instance is shown modally and then disposed, so the next click opens a
        ' new instance.
        ZoneBin.ShowDialog()
        ZoneBin.Dispose()
    End Sub
    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        ' Remarks are tied to this product through the item type constant and the product number;
        ' the three invoice fields are set to zero.
        With Remarks
            .intSelectTypeNo = pConstItem
            .intSelectNo = txtProdNumber.Text
            .intInvTypeNo = 0
            .intInvNo = 0
            .intInvYear = 0
        End With
        Remarks.ShowDialog(Me)
        Remarks.Dispose()
    End Sub
    Private Sub btnDifference_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDifference.Click
        PriceDiff.ShowDialog(Me)
        PriceDiff.Dispose()
    End Sub
    ''' <summary>
    ''' The result is True when a check fails and False when all pass. For example, an empty
    ''' description with pBelbeNor off gives True and one error mark. Each check either sets its
    ''' control's error text or clears it with an empty string, so marks left by an earlier call do
    ''' not linger.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        ValidateControls = False
        If txtProdName.Text.Length = 0 Then
            Me.ErrorProvider1.SetError(txtProdName, "Description is required.")
            ValidateControls = True
        Else
            Me.ErrorProvider1.SetError(txtProdName, "")
        End If
        ' When pBelbeNor is off, only the description is required.
        If pBelbeNor = True Then
            If txtProdBarcode.Text.Length = 0 Then
                Me.ErrorProvider1.SetError(txtProdBarcode, "Barcode is required.")
                ValidateControls = True
            Else
                Me.ErrorProvider1.SetError(txtProdBarcode, "")
            End If
            If txtSupName.TextLength = 0 Or txtSupNo.TextLength = 0 Then
                Me.ErrorProvider1.SetError(txtSupName, "Supplier is required.")
                ValidateControls = True
            Else
                Me.ErrorProvider1.SetError(txtSupName, "")
            End If
            ' OrElse skips the numeric comparison when the text is empty; a value of "0" is also
            ' treated as missing.
            If txtProdInside.TextLength = 0 OrElse txtProdInside.Text = 0 Then
                Me.ErrorProvider1.SetError(txtProdInside, "Units is required.")
                ValidateControls = True
            Else
                Me.ErrorProvider1.SetError(txtProdInside, "")
            End If
            ' A selected value of zero counts as no selection, and the same rule holds for brand
            ' and dosage form.
            If cboCountry.SelectedValue = 0 Then
                Me.ErrorProvider1.SetError(cboCountry, "Country is required.")
                ValidateControls = True
            Else
                Me.ErrorProvider1.SetError(cboCountry, "")
            End If
            If cboBrand.SelectedValue = 0 Then
                Me.ErrorProvider1.SetError(cboBrand, "Brand is required.")
                ValidateControls = True
            Else
                Me.ErrorProvider1.SetError(cboBrand, "")
            End If
            If cboDosageForm.SelectedValue = 0 Then
                Me.ErrorProvider1.SetError(cboDosageForm, "Dosage Form is required.")
                ValidateControls = True
            Else
                Me.ErrorProvider1.SetError(cboDosageForm, "")
            End If
            If grdFamily.RowCount = 0 Then
                ' Negative padding places the icon inside the grid's top-right corner. The
                ' medical-info tab is selected so the empty grid is visible.
                Me.ErrorProvider1.SetIconAlignment(grdFamily, ErrorIconAlignment.TopRight)
                Me.ErrorProvider1.SetIconPadding(grdFamily, -20)
                Me.ErrorProvider1.SetError(grdFamily, "Therapeutic Family is required.")
                ValidateControls = True
                TabControlAll.SelectedTab = TabPageMedicalInfo
            Else
                Me.ErrorProvider1.SetError(grdFamily, "")
            End If
            If grdGeneric.RowCount = 0 Then
                Me.ErrorProvider1.SetIconAlignment(grdGeneric, ErrorIconAlignment.TopRight)
                Me.ErrorProvider1.SetIconPadding(grdGeneric, -20)
                Me.ErrorProvider1.SetError(grdGeneric, "Therapeutic Family is required.")
                ValidateControls = True
                TabControlAll.SelectedTab = TabPageMedicalInfo
            Else
                Me.ErrorProvider1.SetError(grdGeneric, "")
            End If
        End If
        ' The checks above have already set the return value, so a caller can test validity and
        ' still leave no error marks on the form.
        If blnRemoveAll = True Then
            Me.ErrorProvider1.SetError(txtProdName, "")
            Me.ErrorProvider1.SetError(txtProdBarcode, "")
            Me.ErrorProvider1.SetError(txtSupName, "")
            Me.ErrorProvider1.SetError(txtProdInside, "")
            Me.ErrorProvider1.SetError(cboCountry, "")
            Me.ErrorProvider1.SetError(cboBrand, "")
            Me.ErrorProvider1.SetError(cboDosageForm, "")
            Me.ErrorProvider1.SetError(grdFamily, "")
            Me.ErrorProvider1.SetError(grdGeneric, "")
        End If
    End Function
End Class

' Loads saved barcode label layouts from the BarcCustom table and copies a chosen row's values
' into the form's editing controls. FillBarcTitle lists the distinct label numbers. FillTitleData
' loads every field row of the label typed in txtBarNo into DT, binds it to the field combo and a
' second currency manager, then fills the common and per-field boxes from the current position
' before calling PreviewLabel. FillCboPrinters and FillCboFonts fill the printer and font combos,
' which FillFieldDetails then selects from by name.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Imports System.Drawing.Printing

Partial Public Class BarcodeCustom
    Inherits System.Windows.Forms.Form

    Private Sub FillBarcTitle()
        Dim da As New SqlDataAdapter
        ' DTNo is reused across calls, so it is cleared first; otherwise each refill would append
        ' duplicate label numbers.
        DTNo.Clear()

        With da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT DISTINCT BarNo FROM BarcCustom ORDER BY BarNo "
            End With
            Try
                .Fill(DTNo)
            Catch ex As SqlException
                MsgBox(ex.Message())
            End Try
        End With

        DV = New DataView(DTNo)
        ' The currency manager tracks the current position in DV through the form's
        ' BindingContext.
        objCurrencyManager = CType(BindingContext.Item(DV), CurrencyManager)


        ' With no saved labels there is nothing to modify or delete.
        If DTNo.Rows.Count = 0 Then
            btnModify.Enabled = False
            btnDelete.Enabled = False
        End If

    End Sub
    Private Sub FillTitleData()
        DT = New DataTable
        Dim da As New SqlDataAdapter
        With da
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' Three parts joined by UNION ALL: every field except SaleTTC1, then the SaleTTC1
                ' rows, then a made-up Curr1 row per SaleTTC1 row. Curr1 gets width 400 and sits
                ' 400 left of SaleTTC1, clamped at 0: LocX 650 gives 250, LocX 300 gives 0.
                ' COALESCE turns a null page size into 0 and 'N/A'.
                .CommandText = "SELECT Id, BarNo, BarName, BarSizeW, BarSizeH, FieldName, " & _
                            "IsHiden, PrintName, Thermal, FontName, FontSize, FontBold, " & _
                            "SizeW, SizeH, LocX, LocY, NoPrintLeft, " & _
                            "       NoPrintRight, NoPrintTop, NoPrintBottom, COALESCE(PageSizeId,0) AS PageSizeId, COALESCE(PageSizeName,'N/A') AS PageSizeName " & _
                            "FROM BarcCustom WHERE BarNo = @BarNo AND FieldName <> 'SaleTTC1'  " & _
                            " UNION ALL " & _
                               "SELECT Id, BarNo, BarName, BarSizeW, BarSizeH, FieldName, " & _
                            "IsHiden, PrintName, Thermal, FontName, FontSize, FontBold, " & _
                            "SizeW, SizeH, LocX, LocY, NoPrintLeft, " & _
                            "       NoPrintRight, NoPrintTop, NoPrintBottom, COALESCE(PageSizeId,0) AS PageSizeId, COALESCE(PageSizeName,'N/A') AS PageSizeName " & _
                            "FROM   BarcCustom WHERE BarNo = @BarNo AND FieldName = 'SaleTTC1' " & _
                            " UNION ALL " & _
                             "SELECT Id, BarNo, BarName, BarSizeW, BarSizeH, 'Curr1' AS FieldName, " & _
                           "IsHiden, PrintName, Thermal, FontName, FontSize, FontBold, " & _
                           "400 AS SizeW, SizeH, (CASE WHEN (LocX-400) < 0 THEN 0 ELSE (LocX-400) END) AS LocX, LocY, NoPrintLeft, " & _
                           "       NoPrintRight, NoPrintTop, NoPrintBottom, COALESCE(PageSizeId,0) AS PageSizeId, COALESCE(PageSizeName,'N/A') AS PageSizeName " & _
                           "FROM   BarcCustom WHERE BarNo = @BarNo AND FieldName = 'SaleTTC1' "
                ' The one parameter serves all three @BarNo uses in the query.
                .Parameters.AddWithValue("@BarNo", txtBarNo.Text)
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message())
            End Try
        End With

        With cboFieldName
            ' Detaching first makes the combo drop its old binding before the new DT is attached.
            .DataSource = Nothing
            .DataSource = DT
            .DisplayMember = "FieldName"
            .ValueMember = "FieldName"
        End With

        DV2 = New DataView(DT)
        objCurrencyManager2 = CType(BindingContext.Item(DV2), CurrencyManager)

        ' The common (label-wide) boxes are filled first, then the per-field boxes, both from the
        ' same row position.
        FillFieldDetails(objCurrencyManager2.Position, True)
        FillFieldDetails(objCurrencyManager2.Position, False)

        ' Called only after every box holds the loaded values.
        PreviewLabel(False)
    End Sub
    Private Sub FillFieldDetails(ByVal FieldNo As Integer, ByVal CommonField As Boolean)
        ' Filling the boxes from a row is no edit: while FormFinishLoading is False their change
        ' handlers do not save them (into the row just chosen) before all are filled.
        Dim blnFinishLoading As Boolean = FormFinishLoading
        FormFinishLoading = False
        Try
            ' With no rows there is nothing to fill.
            If DT.Rows.Count = 0 Then Exit Sub
            If CommonField Then

                ' PageSizeId is read as text and converted; the query guarantees 0 instead of
                ' null.
                fillcboPrint(CType(DT.Rows(FieldNo)("PageSizeId").ToString, Integer), DT.Rows(FieldNo)("PageSizeName").ToString)

                txtBarName.Text = DT.Rows(FieldNo)("BarName")
                nupBarcWidth.Value = DT.Rows(FieldNo)("BarSizeW")
                nupBarcHeight.Value = DT.Rows(FieldNo)("BarSizeH")
                cboPrinterName.SelectedItem = DT.Rows(FieldNo)("PrintName").ToString
                cboPrintServer.SelectedValue = DT.Rows(FieldNo)("PageSizeId").ToString
                ckThermal.Checked = DT.Rows(FieldNo)("Thermal")
                nupNoPrintLeft.Value = DT.Rows(FieldNo)("NoPrintLeft")
                nupNoPrintRight.Value = DT.Rows(FieldNo)("NoPrintRight")
                nupNoPrintTop.Value = DT.Rows(FieldNo)("NoPrintTop")
                nupNoPrintBottom.Value = DT.Rows(FieldNo)("NoPrintBottom")


            Else
                ' Per-field values; selecting the field name moves the combo to the matching
                ' entry.
                cboFieldName.SelectedValue = DT.Rows(FieldNo)("FieldName").ToString
                ckHide.Checked = DT.Rows(FieldNo)("IsHiden")
                cboFonts.SelectedItem = DT.Rows(FieldNo)("FontName").ToString
                nupFontSize.Value = DT.Rows(FieldNo)("FontSize")
                ckBold.Checked = DT.Rows(FieldNo)("FontBold")
                nupFieldWidth.Value = DT.Rows(FieldNo)("SizeW")
                nupFieldHeight.Value = DT.Rows(FieldNo)("SizeH")
                nupFieldLocX.Value = DT.Rows(FieldNo)("LocX")
                nupFieldLocY.Value = DT.Rows(FieldNo)("LocY")
            End If

            ' Each control in grBxLabel is taken as a TextBox; the one whose Tag equals the row's
            ' FieldName is shown blue and all others white.
            For Each txt As TextBox In grBxLabel.Controls
                If txt.Tag = DT.Rows(FieldNo)("FieldName").ToString Then
                    txt.BackColor = Color.Blue
                Else
                    txt.BackColor = Color.White
                End If
            Next

            ' The value is divided by CoversionNumber and rounded to two decimals; CDec then drops
            ' trailing zeros, so a quotient of 12.50 shows as "12.5 mm".
            lblBarcSizeHmm.Text = CDec((nupBarcHeight.Value / CoversionNumber).ToString("n2")) & " mm"
            lblLabelSizeWmm.Text = CDec((nupFieldWidth.Value / CoversionNumber).ToString("n2")) & " mm"
            lblLabelSizeHmm.Text = CDec((nupFieldHeight.Value / CoversionNumber).ToString("n2")) & " mm"

            lblUnprintLeftmm.Text = CDec((nupNoPrintLeft.Value / CoversionNumber).ToString("n2")) & " mm"
            lblUnprintRightmm.Text = CDec((nupNoPrintRight.Value / CoversionNumber).ToString("n2")) & " mm"
            lblUnprintTopmm.Text = CDec((nupNoPrintTop.Value / CoversionNumber).ToString("n2")) & " mm"
            lblUnprintBottommm.Text = CDec((nupNoPrintBottom.Value / CoversionNumber).ToString("n2")) & " mm"

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Restores the value saved on entry rather than True, so a call made while the form is
        ' still loading leaves it in its loading state.
        FormFinishLoading = blnFinishLoading
    End Sub
    Private Sub FillCboPrinters()
        Dim PrintersList As New List(Of String)

        Try
            ' Each installed printer name becomes one combo item.
            For Each str As String In PrinterSettings.InstalledPrinters
                PrintersList.Add(str)
            Next
            cboPrinterName.DataSource = PrintersList
        Catch ex As Exception
            MsgBox("Error In Printers Folder." & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub FillCboFonts()
        Dim FontsList As New List(Of String)
        Dim installedFonts As New System.Drawing.Text.InstalledFontCollection

        Try

            Dim fontfamily As FontFamily
            ' Family names only, one per installed font family; style variants are not listed
            ' separately.
            For Each fontfamily In installedFonts.Families
                FontsList.Add(fontfamily.Name)
            Next

            cboFonts.DataSource = FontsList

        Catch ex As Exception
            MsgBox("Error In Fonts Folder." & vbCrLf & ex.Message)
        End Try

    End Sub
End Class

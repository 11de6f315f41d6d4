Partial Public Class BarcodeCustom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the label in grBxLabel from the field rows of DT: the label size, and each field's
    ''' place, size, font and visibility, in twips brought to pixels (15 twips a pixel) at the
    ''' zoom chosen. With blnSaveFirst the edits of the current field are kept in DT first.
    ''' </summary>
    Private Sub PreviewLabel(ByVal blnSaveFirst As Boolean)
        If DT Is Nothing OrElse DT.Rows.Count = 0 Then Exit Sub
        If blnSaveFirst Then SaveFieldChanges()

        ' Without a numeric zoom the scale is 1/15, which is 100%. At zoom 200 the scale is 200 /
        ' 100 / 15, so a width of 1500 twips becomes 200 pixels.
        Dim dblScale As Double = 1 / 15
        If cboZoom.SelectedValue IsNot Nothing AndAlso IsNumeric(cboZoom.SelectedValue) Then dblScale = CDbl(cboZoom.SelectedValue) / 100 / 15

        ' The label size comes from the first row only. Each side has a floor of 20 pixels, so a
        ' zero size still stays visible.
        grBxLabel.Size = New Size(Math.Max(CInt(DT.Rows(0)("BarSizeW") * dblScale), 20), Math.Max(CInt(DT.Rows(0)("BarSizeH") * dblScale), 20))
        ' Each text box is tied to its field row by comparing its Tag with the row's FieldName.
        For Each txt As TextBox In grBxLabel.Controls
            For Each dr As DataRow In DT.Rows
                If dr("FieldName").ToString = txt.Tag Then
                    txt.Location = New Point(CInt(dr("LocX") * dblScale), CInt(dr("LocY") * dblScale))
                    ' Fields keep at least 5 pixels a side, so a tiny field can still be seen and
                    ' clicked.
                    txt.Size = New Size(Math.Max(CInt(dr("SizeW") * dblScale), 5), Math.Max(CInt(dr("SizeH") * dblScale), 5))
                    txt.Visible = Not CBool(dr("IsHiden"))
                    Try
                        ' FontSize * dblScale * 15 is FontSize * zoom / 100, so a 10-point font at
                        ' zoom 50 is drawn at 5 points, with a floor of 1. If the font cannot be
                        ' made, the box keeps its earlier font.
                        txt.Font = New Font(dr("FontName").ToString, CSng(Math.Max(dr("FontSize") * dblScale * 15, 1)), CType(IIf(CBool(dr("FontBold")), FontStyle.Bold, FontStyle.Regular), FontStyle))
                    Catch ex As Exception
                    End Try
                    ' Only the first row with that FieldName is applied; later duplicates are
                    ' ignored.
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' The arrows move the current field by the step of its location boxes.
    ''' </summary>
    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click, btnMoveDown.Click, btnMoveLeft.Click, btnMoveRight.Click
        ' All four arrows share this handler. The Else branch is btnMoveRight.
        If sender Is btnMoveUp Then
            ' The clamp keeps Value inside Minimum and Maximum, because NumericUpDown throws
            ' ArgumentOutOfRangeException outside that range.
            nupFieldLocY.Value = Math.Max(nupFieldLocY.Value - nupFieldLocY.Increment, nupFieldLocY.Minimum)
        ElseIf sender Is btnMoveDown Then
            nupFieldLocY.Value = Math.Min(nupFieldLocY.Value + nupFieldLocY.Increment, nupFieldLocY.Maximum)
        ElseIf sender Is btnMoveLeft Then
            nupFieldLocX.Value = Math.Max(nupFieldLocX.Value - nupFieldLocX.Increment, nupFieldLocX.Minimum)
        Else
            nupFieldLocX.Value = Math.Min(nupFieldLocX.Value + nupFieldLocX.Increment, nupFieldLocX.Maximum)
        End If
        ' Passing True stores the moved location in DT before the redraw.
        PreviewLabel(True)
    End Sub

    ''' <summary>
    ''' The sizes and margins show their millimetres as they change, and the preview follows while
    ''' a label is edited.
    ''' </summary>
    Private Sub nupBarcHeight_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupBarcHeight.ValueChanged, nupBarcWidth.ValueChanged, nupFieldHeight.ValueChanged, nupFieldWidth.ValueChanged, nupNoPrintLeft.ValueChanged, nupNoPrintRight.ValueChanged, nupNoPrintTop.ValueChanged, nupNoPrintBottom.ValueChanged
        ' Formatting with n2 and reading back through CDec drops trailing zeros, so 12.50 is shown
        ' as "12.5 mm".
        lblBarcSizeWmm.Text = CDec((nupBarcWidth.Value / CoversionNumber).ToString("n2")) & " mm"
        lblBarcSizeHmm.Text = CDec((nupBarcHeight.Value / CoversionNumber).ToString("n2")) & " mm"
        lblLabelSizeWmm.Text = CDec((nupFieldWidth.Value / CoversionNumber).ToString("n2")) & " mm"
        lblLabelSizeHmm.Text = CDec((nupFieldHeight.Value / CoversionNumber).ToString("n2")) & " mm"
        lblUnprintLeftmm.Text = CDec((nupNoPrintLeft.Value / CoversionNumber).ToString("n2")) & " mm"
        lblUnprintRightmm.Text = CDec((nupNoPrintRight.Value / CoversionNumber).ToString("n2")) & " mm"
        lblUnprintTopmm.Text = CDec((nupNoPrintTop.Value / CoversionNumber).ToString("n2")) & " mm"
        lblUnprintBottommm.Text = CDec((nupNoPrintBottom.Value / CoversionNumber).ToString("n2")) & " mm"
        ' A "&Save" caption on New or Modify marks edit mode. FormFinishLoading keeps changes made
        ' while the form loads from triggering previews.
        If FormFinishLoading And (btnNew.Text = "&Save" Or btnModify.Text = "&Save") Then PreviewLabel(True)
    End Sub

    ''' <summary>
    ''' The page sizes offered are those of the printer chosen.
    ''' </summary>
    Private Sub cboPrinterName_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPrinterName.SelectedValueChanged
        ' The paper sizes reload only in edit mode, and only when a printer is selected.
        If FormFinishLoading And (btnNew.Text = "&Save" Or btnModify.Text = "&Save") And cboPrinterName.SelectedItem IsNot Nothing Then
            FillCboPrintServer(cboPrinterName.SelectedItem.ToString)
        End If
    End Sub

    Private Sub btnViewPaperSizes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewPaperSizes.Click
        ' Unlike the automatic reload, this button works outside edit mode and shows any error
        ' from the reload.
        If cboPrinterName.SelectedItem Is Nothing Then Exit Sub
        Try
            FillCboPrintServer(cboPrinterName.SelectedItem.ToString)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Export writes the label shown (its BarcCustom rows) to a file; Import reads such a file back
    ''' as a new label, under the next label number, and shows it.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim DTExport As New DataTable("BarcCustom")
        ' Ordering by Id keeps the fields in their stored order inside the file.
        Dim da As New SqlClient.SqlDataAdapter("SELECT * FROM BarcCustom WHERE BarNo = @BarNo ORDER BY Id ", AlvetraClass.objConn)
        da.SelectCommand.Parameters.AddWithValue("@BarNo", txtBarNo.Text)
        Try
            da.Fill(DTExport)
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "Label (*.xml)|*.xml"
        dlgSave.FileName = txtBarName.Text & ".xml"
        If dlgSave.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' WriteSchema stores column names and types, so ReadXml at import can rebuild the table
        ' without a schema of its own.
        DTExport.WriteXml(dlgSave.FileName, XmlWriteMode.WriteSchema)
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Label (*.xml)|*.xml"
        If dlgOpen.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim DTImport As New DataTable
        Try
            ' ReadXml fills the empty table with the columns described by the file's schema.
            DTImport.ReadXml(dlgOpen.FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' One list drives both the INSERT columns and the parameter names: "BarName,BarSizeW"
        ' becomes "@BarName,@BarSizeW". Id and the old BarNo are not copied.
        Dim strColumns As String = "BarName,BarSizeW,BarSizeH,FieldName,IsHiden,PrintName,Thermal,FontName,FontSize,FontBold,SizeW,SizeH,LocX,LocY,NoPrintLeft,NoPrintRight,NoPrintTop,NoPrintBottom,PageSizeId,PageSizeName"
        Dim Command As New SqlClient.SqlCommand("INSERT INTO BarcCustom (BarNo," & strColumns & ") VALUES (@BarNo,@" & strColumns.Replace(",", ",@") & ") ", AlvetraClass.objConn)
        ' Every imported row gets this one BarNo, so all the fields belong to the same new label.
        Command.Parameters.AddWithValue("@BarNo", AlvetraClass.FillInvAutoNbr("BarcCustom", "BarNo", "0", 0, AlvetraClass.objConn, ""))
        For Each strColumn As String In strColumns.Split(","c)
            ' The parameters are created once, as DBNull. Each row below only replaces their
            ' values.
            Command.Parameters.Add(New SqlClient.SqlParameter("@" & strColumn, DBNull.Value))
        Next
        AlvetraClass.objConn.Open()
        Try
            For Each dr As DataRow In DTImport.Rows
                For Each strColumn As String In strColumns.Split(","c)
                    ' A file that lacks one of the listed columns throws here. Rows already
                    ' inserted stay, and the message is shown.
                    Command.Parameters("@" & strColumn).Value = dr(strColumn)
                Next
                Command.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The Catch does not exit, so the connection is closed even after a failed row.
        AlvetraClass.objConn.Close()

        FillBarcTitle()
        ' The refreshed list is moved to its last position before it is shown.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' Thermal picks the label's template as Barcode prints it (CrBarcodeTCustom, else
    ''' CrBarcodeA4Custom); the viewer shows the template picked.
    ''' </summary>
    Private Sub ckThermal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckThermal.CheckedChanged
        ' The viewer is given a new report object on each toggle.
        If ckThermal.Checked Then
            CrRepPreview.ReportSource = New CrBarcodeTCustom
        Else
            CrRepPreview.ReportSource = New CrBarcodeA4Custom
        End If
    End Sub

End Class

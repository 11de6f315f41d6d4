' Manages custom barcode label definitions stored in the BarcCustom table, one row per printed
' field of a label. The Load handler fills the lookup combos and seeds a first label from the
' CrBarcodeTCustom report if the table is empty. The New and Modify buttons switch the form
' between browsing and editing. Their captions ("&New"/"&Save", "&Modify"/"&Save") serve as the
' mode flag that Close, Preview and the field list also read. While editing, field settings are
' kept in DT rows through SaveFieldChanges, and SaveLabelDetails then deletes the label's rows and
' writes them back. FormFinishLoading stays False during loading and inside SaveFieldChanges, so
' the field-list handler does nothing then.
Imports MultiLibrary

Partial Public Class BarcodeCustom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds cboZoom to seven zoom steps from 25 to 400 percent. The "No" column gets no type, so
    ''' it holds strings; SelectedValue is therefore a string such as "200", which is the form the
    ''' Load handler uses when it sets the default zoom.
    ''' </summary>
    Private Sub FillCboZoom()
        Dim DT As DataTable = New DataTable
        Dim Row As DataRow
        With DT
            If .Columns.Count = 0 Then
                .Columns.Add("No")
                .Columns.Add("Type", System.Type.GetType("System.String"))

                If .Rows.Count = 0 Then
                    Row = .NewRow()
                    Row(0) = "25"
                    Row(1) = "25%"
                    .Rows.Add(Row)

                    Row = .NewRow()
                    Row(0) = "50"
                    Row(1) = "50%"
                    .Rows.Add(Row)

                    Row = .NewRow()
                    Row(0) = "100"
                    Row(1) = "100%"
                    .Rows.Add(Row)

                    Row = .NewRow()
                    Row(0) = "150"
                    Row(1) = "150%"
                    .Rows.Add(Row)

                    Row = .NewRow()
                    Row(0) = "200"
                    Row(1) = "200%"
                    .Rows.Add(Row)

                    Row = .NewRow()
                    Row(0) = "300"
                    Row(1) = "300%"
                    .Rows.Add(Row)

                    Row = .NewRow()
                    Row(0) = "400"
                    Row(1) = "400%"
                    .Rows.Add(Row)
                End If

            End If
        End With

        With cboZoom
            .DataSource = DT
            .DisplayMember = "Type"
            .ValueMember = "No"
        End With
    End Sub

    ''' <summary>
    ''' Binds cboRotation to the three angles 0, 90 and 270, with the same text shown and stored;
    ''' 180 is not offered.
    ''' </summary>
    Private Sub FillCboRotation()
        Dim DT As DataTable = New DataTable
        Dim Row As DataRow
        With DT
            If .Columns.Count = 0 Then
                .Columns.Add("No")
                .Columns.Add("Type", System.Type.GetType("System.String"))

                If .Rows.Count = 0 Then
                    Row = .NewRow()
                    Row(0) = "0"
                    Row(1) = "0"
                    .Rows.Add(Row)

                    Row = .NewRow()
                    Row(0) = "90"
                    Row(1) = "90"
                    .Rows.Add(Row)

                    Row = .NewRow()
                    Row(0) = "270"
                    Row(1) = "270"
                    .Rows.Add(Row)
                End If

            End If
        End With

        With cboRotation
            .DataSource = DT
            .DisplayMember = "Type"
            .ValueMember = "No"
        End With
    End Sub

    ''' <summary>
    ''' Lists the paper sizes reported for the given printer. Each entry's value is the number held
    ''' in the PaperSize's non-public "kind" field, read by reflection, and its text is that number
    ''' followed by the paper name. For example, a size whose kind field holds 7 and whose name is P
    ''' shows as "7 - P" with value 7.
    ''' </summary>
    Private Sub FillCboPrintServer(ByVal PrinterName As String)
        Dim prtDoc As System.Drawing.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument
        prtDoc.PrinterSettings.PrinterName = PrinterName

        Dim DT As DataTable = New DataTable
        Dim Row As DataRow
        Dim i, iKind As Integer

        With DT
            .Columns.Add("No")
            .Columns.Add("Type", System.Type.GetType("System.String"))

            For i = 0 To prtDoc.PrinterSettings.PaperSizes.Count - 1
                ' GetValue returns Object, and the assignment converts it to Integer so it can be
                ' joined into the display text below.
                iKind = prtDoc.PrinterSettings.PaperSizes.Item(i).GetType(). _
                GetField("kind", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance). _
                GetValue(prtDoc.PrinterSettings.PaperSizes.Item(i))

                Row = .NewRow()
                Row(0) = CInt(prtDoc.PrinterSettings.PaperSizes.Item(i).GetType(). _
                GetField("kind", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance). _
                GetValue(prtDoc.PrinterSettings.PaperSizes.Item(i)))
                Row(1) = iKind & " - " & prtDoc.PrinterSettings.PaperSizes.Item(i).PaperName
                .Rows.Add(Row)
            Next
            ' The "N/A" entry with value 0 is always added last, so the list has at least one
            ' choice even when the printer reports no paper sizes.
            Row = .NewRow()
            Row(0) = 0
            Row(1) = "N/A"
            .Rows.Add(Row)

        End With

        With cboPrintServer
            .DataSource = DT
            .DisplayMember = "Type"
            .ValueMember = "No"
        End With

    End Sub

    ''' <summary>
    ''' Shows the current label. BarNo comes from the DV row at the binding position, or "0" when DV
    ''' is empty. The counter is one-based, so position 2 of 5 rows reads "3 of 5". FillTitleData
    ''' then refreshes the dependent data for that label.
    ''' </summary>
    Private Sub ShowPosition()
        If DV.Count = 0 Then
            txtBarNo.Text = "0"
        Else
            txtBarNo.Text = DV(Me.BindingContext(DV).Position).Row("BarNo")
        End If
        txtRecordPosition.Text = objCurrencyManager.Position + 1 & " of " & objCurrencyManager.Count

        FillTitleData()
    End Sub

    ''' <summary>
    ''' Creates a label's rows from the report template, one row per field object. It builds a
    ''' single SQL batch: declare a table variable, insert into it once per field, then copy all of
    ''' its rows into BarcCustom with one INSERT...SELECT. If the report has no field objects, the
    ''' batch only declares and copies an empty table, so nothing is written.
    ''' </summary>
    Private Sub InsertDataFromCrRep(ByVal intLabelNo As Integer, ByVal strLabelName As String)
        Dim rptDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument
        rptDocument = New CrBarcodeTCustom
        Dim rptSection As CrystalDecisions.CrystalReports.Engine.Section
        ' The height of this section becomes BarSizeH for every row of the new label.
        rptSection = rptDocument.ReportDefinition.Sections("Section3")

        Dim command As SqlClient.SqlCommand
        Dim fieldParams As New List(Of SqlClient.SqlParameter)
        Dim fieldIndex As Integer = 0

        Dim strSQL As String = ""
        Dim rpto As CrystalDecisions.CrystalReports.Engine.ReportObject
        For Each rpto In rptDocument.ReportDefinition.ReportObjects
            ' Only field objects become rows. Text, line and other report objects are skipped,
            ' and so is Curr1: it is not stored, the label's reading builds it from SaleTTC1.
            If rpto.Kind = CrystalDecisions.[Shared].ReportObjectKind.FieldObject AndAlso rpto.Name <> "Curr1" Then
                Dim myFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
                myFieldObject = CType(rpto, CrystalDecisions.CrystalReports.Engine.FieldObject)
                With rptDocument.ReportDefinition
                    ' Each field gets its own numbered parameters, so the third field uses
                    ' @FieldName2 through @LocY2 and names never collide within the batch. The
                    ' literal values set BarSizeW and IsHiden to 0, PrintName to empty, and
                    ' Thermal and the four NoPrint margins to 1.
                    strSQL = strSQL & "INSERT INTO @tblBarcCustom VALUES (@BarNo, @BarName, 0, @BarSizeH, @FieldName" & fieldIndex & ", 0, '', 1, @FontName" & fieldIndex & ", @FontSize" & fieldIndex & ", @FontBold" & fieldIndex & ", @SizeW" & fieldIndex & ", @SizeH" & fieldIndex & ", @LocX" & fieldIndex & ", @LocY" & fieldIndex & ", 1, 1, 1, 1); "
                End With
                fieldParams.Add(New SqlClient.SqlParameter("@FieldName" & fieldIndex, myFieldObject.Name))
                fieldParams.Add(New SqlClient.SqlParameter("@FontName" & fieldIndex, myFieldObject.Font.Name))
                fieldParams.Add(New SqlClient.SqlParameter("@FontSize" & fieldIndex, myFieldObject.Font.Size))
                fieldParams.Add(New SqlClient.SqlParameter("@FontBold" & fieldIndex, myFieldObject.Font.Bold))
                fieldParams.Add(New SqlClient.SqlParameter("@SizeW" & fieldIndex, myFieldObject.Width))
                fieldParams.Add(New SqlClient.SqlParameter("@SizeH" & fieldIndex, myFieldObject.Height))
                fieldParams.Add(New SqlClient.SqlParameter("@LocX" & fieldIndex, myFieldObject.Left))
                fieldParams.Add(New SqlClient.SqlParameter("@LocY" & fieldIndex, myFieldObject.Top))
                fieldIndex += 1
            End If
        Next

        command = New SqlClient.SqlCommand
        With command
            .Connection = AlvetraClass.objConn
            ' The table variable has the same columns as the INSERT...SELECT target, in the same
            ' order, so the positional VALUES lists above line up with it.
            .CommandText = "DECLARE @tblBarcCustom table (BarNo int NOT NULL, BarName varchar(250) NOT NULL, BarSizeW numeric(18, 2) NOT NULL, BarSizeH numeric(18, 2) NOT NULL, FieldName varchar(250) NOT NULL, " & _
            " IsHiden bit NOT NULL, PrintName nvarchar(250) NULL, Thermal bit NOT NULL, FontName varchar(250) NOT NULL, FontSize numeric(18, 2) NOT NULL, FontBold bit NOT NULL, " & _
            " SizeW numeric(18, 2) NOT NULL, SizeH numeric(18, 2) NOT NULL, LocX int NOT NULL, LocY int NOT NULL, NoPrintLeft numeric(18, 2) NOT NULL, " & _
            " NoPrintRight numeric(18, 2) NOT NULL, NoPrintTop numeric(18, 2) NOT NULL, NoPrintBottom numeric(18, 2) NOT NULL) " & _
            " " & strSQL & " INSERT INTO BarcCustom (BarNo, BarName, BarSizeW, BarSizeH, FieldName, IsHiden, PrintName, Thermal, FontName, FontSize, FontBold," & _
            " SizeW, SizeH, LocX, LocY, NoPrintLeft, NoPrintRight, NoPrintTop, NoPrintBottom)" & _
            " SELECT BarNo, BarName, BarSizeW, BarSizeH, FieldName, IsHiden, PrintName, Thermal, FontName, FontSize, FontBold, SizeW, SizeH, LocX, LocY, NoPrintLeft, NoPrintRight, NoPrintTop, NoPrintBottom FROM @tblBarcCustom "
            ' @BarNo, @BarName and @BarSizeH are added once and shared by every INSERT in the
            ' batch. Only the per-field parameters come from fieldParams.
            .Parameters.AddWithValue("@BarNo", intLabelNo)
            .Parameters.AddWithValue("@BarName", strLabelName)
            .Parameters.AddWithValue("@BarSizeH", rptSection.Height)
            .Parameters.AddRange(fieldParams.ToArray())
            ' A SqlException is shown in a message box, and the connection is closed afterwards
            ' either way.
            Try
                AlvetraClass.objConn.Open()
                .ExecuteNonQuery()
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
            AlvetraClass.objConn.Close()
        End With
    End Sub

    ''' <summary>
    ''' Counts rows in BarcCustom, which are field rows rather than labels. If the query raises a
    ''' SqlException, the message is shown and 0 is returned, because iTotal starts at 0.
    ''' </summary>
    Private Function GetBarcodesCount() As Integer
        Dim iTotal As Integer = 0
        Dim Command As New SqlClient.SqlCommand
        With Command
            .Connection = AlvetraClass.objConn
            .CommandText = "SELECT COUNT(*) FROM BarcCustom "
            Try
                AlvetraClass.objConn.Open()
                iTotal = .ExecuteScalar
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
            AlvetraClass.objConn.Close()
        End With
        Return iTotal
    End Function

    ''' <summary>
    ''' The combos are filled first and the table is seeded only when it has no rows at all. The
    ''' label list is then refreshed and the last label shown. FormFinishLoading is set last, so
    ''' field-list changes raised during loading are ignored.
    ''' </summary>
    Private Sub BarcodeCustom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillCboPrinters()
        FillCboFonts()
        FillCboZoom()
        FillCboRotation()

        If GetBarcodesCount() = 0 Then
            ' The number returned by FillInvAutoNbr becomes the BarNo of the seeded "Label 1".
            InsertDataFromCrRep(AlvetraClass.FillInvAutoNbr("BarcCustom", "BarNo", "0", 0, AlvetraClass.objConn, ""), "Label 1")
        End If

        FillBarcTitle()

        ' Starts on the last label: with 4 labels the position becomes 3 and the counter reads "4
        ' of 4".
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()

        ' Matches the string value "200" stored by FillCboZoom, so 200% is selected at start.
        cboZoom.SelectedValue = "200"

        FormFinishLoading = True
    End Sub

    ''' <summary>
    ''' Replaces the cboPrintServer list with just two entries: the given number and text, followed
    ''' by the same "N/A"/0 entry FillCboPrintServer ends with.
    ''' </summary>
    Private Sub fillcboPrint(ByVal intNo As Integer, ByVal strType As String)
        Dim DT As DataTable = New DataTable
        Dim Row As DataRow
        With DT
            .Columns.Add("No")
            .Columns.Add("Type", System.Type.GetType("System.String"))

            Row = .NewRow()
            Row(0) = intNo
            Row(1) = strType
            .Rows.Add(Row)

            Row = .NewRow()
            Row(0) = 0
            Row(1) = "N/A"
            .Rows.Add(Row)

        End With

        With cboPrintServer
            .DataSource = DT
            .DisplayMember = "Type"
            .ValueMember = "No"
        End With
    End Sub

    ''' <summary>
    ''' Rewrites a whole label. First it deletes every BarcCustom row with the label's number, then
    ''' inserts one row per DT row except Curr1. Label-wide values come from the form controls and
    ''' per-field values come from DT. A failed insert shows its message and the loop moves on, so
    ''' the other rows are still written. With blnIsNew a new number is taken before the delete.
    ''' </summary>
    Private Sub SaveLabelDetails(ByVal blnIsNew As Boolean)
        ' The chosen field's boxes are kept in DT first, as a field change or a preview does.
        SaveFieldChanges()
        If blnIsNew Then
            txtBarNo.Text = AlvetraClass.FillInvAutoNbr("BarcCustom", "BarNo", "0", 0, AlvetraClass.objConn, "")
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''' Delete Current barcode Lines '''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        AlvetraClass.objConn.Open()

        ' Runs on the connection opened just above. It stays open through the loop of inserts and
        ' is closed once at the end.
        Dim Command As New SqlClient.SqlCommand
        With Command
            .Connection = AlvetraClass.objConn
            .CommandText = "DELETE FROM BarcCustom WHERE BarNo = @BarNo "
            ' The number goes in as the text of txtBarNo, as it does in every insert below.
            .Parameters.AddWithValue("@BarNo", txtBarNo.Text)

            Try
                .ExecuteNonQuery()
            Catch ex As SqlClient.SqlException
                MsgBox(ex.Message)
            End Try
        End With
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''' Insert Data From DT '''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        For i As Integer = 0 To DT.Rows.Count - 1
            ' The Curr1 row is built from SaleTTC1 when the label is read: it is not stored.
            If DT.Rows(i)("FieldName").ToString = "Curr1" Then Continue For
            Command = New SqlClient.SqlCommand
            With Command
                .Connection = AlvetraClass.objConn
                .CommandText = "INSERT INTO BarcCustom (BarNo, BarName, BarSizeW, BarSizeH, FieldName, IsHiden, PrintName, Thermal, FontName, FontSize, FontBold," & _
                " SizeW, SizeH, LocX, LocY, NoPrintLeft, NoPrintRight, NoPrintTop, NoPrintBottom, PageSizeId, PageSizeName)  VALUES (@BarNo, @BarName, @BarSizeW, @BarSizeH, @FieldName, @IsHiden, @PrintName, @Thermal, @FontName, @FontSize, @FontBold, @SizeW, @SizeH, @LocX, @LocY, @NoPrintLeft, @NoPrintRight, @NoPrintTop, @NoPrintBottom, @PageSizeId, @PageSizeName) "
                With .Parameters
                    .AddWithValue("@BarNo", txtBarNo.Text)
                    .AddWithValue("@BarName", txtBarName.Text)
                    ' Label size and the four NoPrint margins are the same for every row of the
                    ' label, taken from the up-down controls at save time.
                    .AddWithValue("@BarSizeW", nupBarcWidth.Value)
                    .AddWithValue("@BarSizeH", nupBarcHeight.Value)

                    .AddWithValue("@FieldName", DT.Rows(i)("FieldName"))
                    .AddWithValue("@IsHiden", DT.Rows(i)("IsHiden"))
                    ' With no printer installed none is chosen: Nothing goes out as a parameter with
                    ' no value, which SQL Server refuses, so the row keeps no printer (NULL) instead.
                    .AddWithValue("@PrintName", If(cboPrinterName.SelectedItem, DBNull.Value))
                    ' CheckState goes in as its integer value: 0 when unchecked, 1 when checked.
                    .AddWithValue("@Thermal", ckThermal.CheckState)
                    .AddWithValue("@FontName", DT.Rows(i)("FontName"))
                    .AddWithValue("@FontSize", DT.Rows(i)("FontSize"))
                    .AddWithValue("@FontBold", DT.Rows(i)("FontBold"))
                    .AddWithValue("@SizeW", DT.Rows(i)("SizeW"))
                    .AddWithValue("@SizeH", DT.Rows(i)("SizeH"))
                    .AddWithValue("@LocX", DT.Rows(i)("LocX"))
                    .AddWithValue("@LocY", DT.Rows(i)("LocY"))

                    .AddWithValue("@NoPrintLeft", nupNoPrintLeft.Value)
                    .AddWithValue("@NoPrintRight", nupNoPrintRight.Value)
                    .AddWithValue("@NoPrintTop", nupNoPrintTop.Value)
                    .AddWithValue("@NoPrintBottom", nupNoPrintBottom.Value)

                    ' PageSizeId is the chosen entry's value, such as 7 or 0 for "N/A".
                    ' PageSizeName is the text of that same entry, read from the DataRowView that
                    ' SelectedItem returns.
                    .AddWithValue("@PageSizeId", cboPrintServer.SelectedValue)
                    .AddWithValue("@PageSizeName", cboPrintServer.SelectedItem.Item("Type"))
                End With

                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try

            End With

        Next
        AlvetraClass.objConn.Close()

    End Sub
    ''' <summary>
    ''' With caption "&amp;New", switches to edit mode, locks navigation, export and import, and
    ''' creates the new label right away. With caption "&amp;Save", it saves and returns to browse
    ''' mode.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If btnNew.Text = "&New" Then
            btnNew.Text = "&Save"
            btnNew.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            btnModify.Enabled = False
            btnDelete.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            btnExport.Enabled = False
            btnImport.Enabled = False

            txtBarName.ReadOnly = False
            grBxBarSize.Enabled = True
            grBxAll.Enabled = True
            grBxFieldSize.Enabled = True
            grBxFieldLocation.Enabled = True
            grBxUnprint.Enabled = True
            PanelMoves.Enabled = True
            btnPreview.Enabled = True
            btnPreview.Visible = True
            lblZoom.Visible = True
            cboZoom.Visible = True

            ' The number taken here is the label's permanent BarNo. Save later calls
            ' SaveLabelDetails(False), so it overwrites these rows instead of taking another
            ' number.
            Dim LabelNo As String = AlvetraClass.FillInvAutoNbr("BarcCustom", "BarNo", "0", 0, AlvetraClass.objConn, "")
            ' The template rows are written to the database as soon as New is pressed, before
            ' Save, which writes the label over them under this number. Cancelling leaves them in
            ' the table.
            InsertDataFromCrRep(LabelNo, "Label " & LabelNo)

            FillBarcTitle()

            ' Goes to the last record, as Load does, and shows it before the name box is set.
            objCurrencyManager.Position = objCurrencyManager.Count - 1
            ShowPosition()

            txtBarName.Text = "Label " & LabelNo

        Else
            ' Saving is refused with a prompt unless this check on the paper-size choice passes.
            If Not cboPrintServer.SelectedItem.ToString = "" Then
                SaveLabelDetails(False)
                btnNew.Text = "&New"
                btnNew.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                btnModify.Enabled = True
                btnDelete.Enabled = True
                btnMoveFirst.Enabled = True
                btnMoveLast.Enabled = True
                btnMoveNext.Enabled = True
                btnMovePrevious.Enabled = True
                btnExport.Enabled = True
                btnImport.Enabled = True

                txtBarName.ReadOnly = True
                grBxBarSize.Enabled = False
                grBxAll.Enabled = False
                grBxFieldSize.Enabled = False
                grBxFieldLocation.Enabled = False
                grBxUnprint.Enabled = False
                PanelMoves.Enabled = False
                btnPreview.Enabled = False
                btnPreview.Visible = False
                lblZoom.Visible = False
                cboZoom.Visible = False

                ' Refills the label list after saving so the new or renamed label appears, then
                ' moves to the last record.
                FillBarcTitle()
                objCurrencyManager.Position = objCurrencyManager.Count - 1
                ShowPosition()

            Else
                MsgBox("Select Print Server")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Uses the same caption-driven toggle as btnNew_Click, but edits the current label in place.
    ''' ShowPosition runs first so the boxes hold the current label before editing starts.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            Call ShowPosition()
            btnModify.Text = "&Save"
            btnModify.Image = My.Resources.Save
            btnClose.Text = "&Cancel"
            btnNew.Enabled = False
            btnDelete.Enabled = False
            btnMoveFirst.Enabled = False
            btnMoveLast.Enabled = False
            btnMoveNext.Enabled = False
            btnMovePrevious.Enabled = False
            btnExport.Enabled = False
            btnImport.Enabled = False

            txtBarName.ReadOnly = False
            grBxBarSize.Enabled = True
            grBxAll.Enabled = True
            grBxFieldSize.Enabled = True
            grBxFieldLocation.Enabled = True
            grBxUnprint.Enabled = True
            PanelMoves.Enabled = True
            btnPreview.Enabled = True
            btnPreview.Visible = True
            lblZoom.Visible = True
            cboZoom.Visible = True

        Else
            ' Saving proceeds only when the paper-size choice has a value. SaveLabelDetails(False)
            ' keeps the label's existing number.
            If cboPrintServer.SelectedValue Is DBNull.Value Then
                MsgBox("Select Print Server")
            Else
                SaveLabelDetails(False)
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                btnNew.Enabled = True
                btnDelete.Enabled = True
                btnMoveFirst.Enabled = True
                btnMoveLast.Enabled = True
                btnMoveNext.Enabled = True
                btnMovePrevious.Enabled = True
                btnExport.Enabled = True
                btnImport.Enabled = True

                txtBarName.ReadOnly = True
                grBxBarSize.Enabled = False
                grBxAll.Enabled = False
                grBxFieldSize.Enabled = False
                grBxFieldLocation.Enabled = False
                grBxUnprint.Enabled = False
                PanelMoves.Enabled = False
                btnPreview.Enabled = False
                btnPreview.Visible = False
                lblZoom.Visible = False
                cboZoom.Visible = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' After confirmation, deletes every BarcCustom row of the current label, removes its entry
    ''' from DTNo and moves one record back. From position 3 it moves to 2; from position 0 it stays
    ''' at 0, because of the clamp below. If no labels remain, the form closes.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MessageBox.Show("Are You Sure You Want To Delete This Label?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim CurPosition As Integer = Me.BindingContext(DV).Position - 1
            If CurPosition < 0 Then CurPosition = 0

            Dim Command2 As New SqlClient.SqlCommand
            With Command2
                .Connection = AlvetraClass.objConn
                .CommandText = "DELETE FROM BarcCustom WHERE BarNo = @BarNo "
                .Parameters.AddWithValue("@BarNo", txtBarNo.Text)

                AlvetraClass.objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MsgBox(ex.Message)
                End Try
                AlvetraClass.objConn.Close()
            End With

            'Delete The Current Row
            If DV.Count <> 0 Then
                ' AcceptChanges commits the deletion, so the row leaves the list that DV shows and
                ' DV.Count drops.
                DTNo.Rows(Me.BindingContext(DV).Position).Delete()
                DTNo.AcceptChanges()
            End If

            If DV.Count = 0 Then
                'When No More Rows Are Left
                MyBase.Close()
                Exit Sub
            End If

            objCurrencyManager.Position = CurPosition
            ShowPosition()

        End If
    End Sub

    ''' <summary>
    ''' Either button showing "&amp;Save" means an edit is in progress, so closing asks for
    ''' confirmation first. Answering No leaves the form open in edit mode.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                MyBase.Close()
            Else
                Exit Sub
            End If
        Else
            MyBase.Close()
        End If
    End Sub

    Private Sub btnMovePrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevious.Click
        ' CurrencyManager keeps Position within the list, so Previous on the first record or Next
        ' on the last leaves the position unchanged.
        objCurrencyManager.Position -= 1
        ShowPosition()
    End Sub

    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        objCurrencyManager.Position += 1
        ShowPosition()
    End Sub

    Private Sub btnMoveFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveFirst.Click
        objCurrencyManager.Position = 0
        ShowPosition()
    End Sub

    Private Sub btnMoveLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveLast.Click
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
    End Sub

    ''' <summary>
    ''' In edit mode, SaveFieldChanges runs before objCurrencyManager2 moves, so the boxes are
    ''' stored into the previously selected field's row. Swapping these two steps would write them
    ''' into the newly selected field instead.
    ''' </summary>
    Private Sub cboFieldName_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFieldName.SelectedValueChanged
        If FormFinishLoading Then
            If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
                SaveFieldChanges()
            End If

            ' The field list and objCurrencyManager2 are kept at the same index, which
            ' FillFieldDetails and SaveFieldChanges both depend on.
            objCurrencyManager2.Position = cboFieldName.SelectedIndex

            If DV2.Count <> 0 Then
                FillFieldDetails(objCurrencyManager2.Position, False)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Clicking a sample text box on the label highlights it in blue and resets every control in
    ''' grBxLabel to white. It then selects the field whose value equals the box's Tag, which runs
    ''' the field-list handler above.
    ''' </summary>
    Private Sub txtCompName_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtCompName.MouseClick, txtSupName.MouseClick, txtProductName.MouseClick, txtPrice.MouseClick, txtExpDate.MouseClick, txtComRef.MouseClick, txtBarcode.MouseClick
        Dim txt As TextBox
        For Each txt In grBxLabel.Controls
            txt.BackColor = Color.White
        Next

        CType(sender, TextBox).BackColor = Color.Blue
        cboFieldName.SelectedValue = CType(sender, TextBox).Tag
    End Sub

    ''' <summary>
    ''' Stores the edit boxes into DT in two steps. Per-field settings go only into the row at
    ''' objCurrencyManager2.Position, and label-wide settings go into every row. FormFinishLoading
    ''' is False while the rows change, so the field-list handler ignores any selection change
    ''' raised in between.
    ''' </summary>
    Private Sub SaveFieldChanges()
        Dim rowIndex As Integer

        FormFinishLoading = False

        With DT.Rows(objCurrencyManager2.Position)
            .Item("IsHiden") = ckHide.CheckState
            .Item("FontName") = cboFonts.SelectedItem
            .Item("FontSize") = nupFontSize.Value
            .Item("FontBold") = ckBold.CheckState
            .Item("SizeW") = nupFieldWidth.Value
            .Item("SizeH") = nupFieldHeight.Value
            .Item("LocX") = nupFieldLocX.Value
            .Item("LocY") = nupFieldLocY.Value
        End With

        For rowIndex = 0 To DT.Rows.Count - 1
            With DT.Rows(rowIndex)
                .Item("BarName") = txtBarName.Text
                .Item("BarSizeW") = nupBarcWidth.Value
                .Item("BarSizeH") = nupBarcHeight.Value
                ' PrintName is copied from the printer combo into every row, so all rows of a
                ' label name the same printer.
                .Item("PrintName") = cboPrinterName.SelectedItem
                .Item("Thermal") = ckThermal.CheckState
                .Item("NoPrintLeft") = nupNoPrintLeft.Value
                .Item("NoPrintRight") = nupNoPrintRight.Value
                .Item("NoPrintTop") = nupNoPrintTop.Value
                .Item("NoPrintBottom") = nupNoPrintBottom.Value
            End With
        Next

        FormFinishLoading = True
    End Sub

    ''' <summary>
    ''' The same handler serves the preview button and a click on the preview control. PreviewLabel
    ''' receives True when either button shows "&amp;Save", meaning an edit is in progress.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click, CrRepPreview.Click
        If btnNew.Text = "&Save" Or btnModify.Text = "&Save" Then
            PreviewLabel(True)
        Else
            PreviewLabel(False)
        End If
    End Sub

End Class

' Starts and saves a warehouse transfer, using the New button's caption as the mode switch between
' the two. The first click resets the form, takes the next transfer number, fixes the source
' warehouse where the location type calls for it and seeds the grid with one row. The second click
' validates the form and writes a TrsTitle row. It then copies the rows staged in BillDetailsTemp
' for this station into TrsDetails, runs the stock-quantity helpers around changes to the rows'
' WareNo, deletes the staged rows and reloads the form. All statements share one command, its
' parameters and objConn, which stays open only while they run.
Imports System.Data
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Imports System.Drawing.Printing
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms

Partial Public Class WTransfer
    Inherits System.Windows.Forms.Form

#Region " NEW CLICK"
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If CheckConnection() = False Then
            Exit Sub
        End If
        ' A caption of "&New" means no transfer is being entered; this branch sets it to "&Save",
        ' and it is set back to "&New" only after a completed save.
        If btnNew.Text = "&New" Then
            txtTrsDate.Value = Now
            txtInvYear.Text = Now.Year
            ' The number comes from TrsTitle for the year of the chosen date, and it is taken
            ' again before saving, with whatever date the form holds then.
            txtInvNo.Text = FillInvAutoNbr("TrsTitle", "TrsNo", "TrsYear", txtTrsDate.Value.Year, objConn, "")
            txtTotal.Text = "0.00"
            txtTotalVat.Text = "0.00"
            txtTotalTtc.Text = "0.00"
            txtTotalWithVat.Text = "0.00"
            txtTotItems.Text = "0"
            txtTotQty.Text = "0"
            lblSent.Text = ""
            txtNote.Text = ""
            txtOrderNo.Text = ""
            btnNew.Image = My.Resources.Save
            btnNew.Text = "&Save"
            btnClose.Text = "&Cancel"
            btnModify.Enabled = False
            EnableButtons()
            cboCurrency.SelectedValue = pDTConfig.Rows(0)("DefaultCurr")
            txtRate.Text = SelectLastRate(cboCurrency.SelectedValue)
            ' For location types 1, 2 and 3 the source is the configured warehouse and cannot be
            ' changed.
            If pLocType = 1 Or pLocType = 2 Or pLocType = 3 Then
                cboWare1.SelectedValue = pDTConfig.Rows(0)("WareNo")
                cboWare1.Enabled = False
            End If
            FillandCboWare2(True)
            DTDetails.Clear()
            AddGrdDataRowNew()
            grdDetails.Focus()
            grdDetails.Rows(0).Cells("Description").Selected = True
            Exit Sub
        End If
        ' The comparison is inclusive, so a transfer dated on the lock date itself is refused as
        ' well.
        If txtTrsDate.Value.Date <= pLockDate Then
            MsgBox("The selected date is locked, you can not use it! " + vbCrLf + _
            "Please select different date.", MsgBoxStyle.Information, "Attention!")
            Exit Sub
        End If
        ' A value of 0 means no destination warehouse is selected.
        If cboWare2.SelectedValue = 0 Then
            MsgBox("You need to select Warehouse!", MsgBoxStyle.Information, "Transfer")
            Exit Sub
        End If
        ' ValidateControls returning True means a control failed, so the save stops.
        If ValidateControls(False) Then
            Exit Sub
        End If
        If CDbl(txtTotItems.Text) = 0 Then
            MessageBox.Show(" You Have to Add Items Before Save ", "Attention")
            Exit Sub
        End If
        txtInvNo.Text = FillInvAutoNbr("TrsTitle", "TrsNo", "TrsYear", txtTrsDate.Value.Year, objConn, "")

        With PrgsBar
            .Minimum = 0
            .Maximum = 7
            .Value = 0
            .Step = 1
        End With
        PrgsBar.Visible = True
        ' One command serves every statement below; all parameters are added once, and each
        ' CommandText uses only the ones it needs.
        Dim DBCmd As New SqlClient.SqlCommand
        With DBCmd
            .Connection = objConn
            With .Parameters
                .AddWithValue("@TrsNo", txtInvNo.Text)
                .AddWithValue("@TrsYear", txtInvYear.Text)
                .AddWithValue("@TrsDate", txtTrsDate.Value)
                .AddWithValue("@TrsLowRate", txtRate.Text)
                .AddWithValue("@TrsCurrency", cboCurrency.SelectedValue)
                .AddWithValue("@TrsTotal", Convert.ToDecimal(txtTotal.Text))
                .AddWithValue("@TrsTotalVat", Convert.ToDecimal(txtTotalVat.Text))
                .AddWithValue("@TrsTotalTtc", Convert.ToDecimal(txtTotalTtc.Text))
                .AddWithValue("@TrsTotalWithVat", Convert.ToDecimal(txtTotalWithVat.Text))
                .AddWithValue("@StationId", PcName & "Transfer")
                .AddWithValue("@EmpNo", pCurrentUser)
                .AddWithValue("@WareNo1", cboWare1.SelectedValue)
                .AddWithValue("@WareNo2", cboWare2.SelectedValue)
                ' The reference joins the configured warehouse, number and year, so warehouse 3,
                ' number 15 and year Y give "3-15-Y".
                .AddWithValue("@TrsRef", pDTConfig.Rows(0)("WareNo") & "-" & txtInvNo.Text & "-" & txtInvYear.Text)
                .AddWithValue("@TrsNote", txtNote.Text)
                .AddWithValue("@TWareNo", pDTConfig.Rows(0)("WareNo"))
                .AddWithValue("@RequestEmpNo", cboEmp.SelectedValue)
                .AddWithValue("@OrderNo", txtOrderNo.Text)
            End With
            ' The transfer is stored unconfirmed (TrsConfirm 0), and TInvNo and TInvYear repeat
            ' TrsNo and TrsYear.
            .CommandText = "INSERT INTO TrsTitle        (TrsNo, TrsYear, TrsDate, TrsCurrency, TrsLowRate," & _
                " TrsTotal, EmpNo, WareNo1, WareNo2, TrsConfirm, TrsRef, TrsNote, TWareNo, TInvNo, TInvYear, TrsTotalVat, TrsTotalTtc, TrsTotalWithVat, RequestEmpNo," & _
                " OrderNo) VALUES (@TrsNo, @TrsYear, @TrsDate, @TrsCurrency, @TrsLowRate, @TrsTotal, @EmpNo, @WareNo1, @WareNo2, 0, @TrsRef, @TrsNote, @TWareNo, @TrsNo, @TrsYear, @TrsTotalVat, @TrsTotalTtc, @TrsTotalWithVat, @RequestEmpNo, @OrderNo); "
            objConn.Open()
            ' Each statement catches its own SqlException and shows a coded message. If the title
            ' insert fails nothing else runs; the later statements still run after their own failure.
            Try
                .ExecuteNonQuery()
                PrgsBar.PerformStep()
            Catch av2 As SqlException
                MessageBox.Show("Error T1/1 " & av2.Message)
                objConn.Close()
                PrgsBar.Visible = False
                Exit Sub
            End Try


            ' The staged rows take the new number first, because the copy below reads TrsNo and
            ' TrsYear from BillNo and BillYear.
            .CommandText = "UPDATE BillDetailsTemp SET BillNo = @TrsNo, BillYear = @TrsYear WHERE StationId = @StationId ; "
            Try
                .ExecuteNonQuery()
                PrgsBar.PerformStep()
            Catch av2 As SqlException
                MessageBox.Show("Error T1/2 " & av2.Message)
            End Try

            ' Only this station's staged rows are copied; WareNo2 is the chosen destination, and
            ' Treatment becomes ProdNote.
            .CommandText = "INSERT INTO TrsDetails (TrsNo, TrsYear, TrsType, ProdNumber, Quantity, ExpDate, Cost, Sale, Vat, WareNo, Id, StationId, Siz, Col, TrsConfirm, TrsReturn, " & _
                "PriceId, WareNo2, TWareNo, TInvNo, TInvYear, ProdNote) SELECT BillNo, BillYear, BillType, ProdNumber, Quantity, ExpDate, Cost, Sale, Vat, WareNo, Id, " & _
                "StationId, Siz, Col, 0 AS TrsConfirm, 0 AS TrsReturn, PriceId, @WareNo2 AS WareNo2, @TWareNo AS TWareNo, BillNo AS TInvNo, BillYear AS TInvYear, " & _
                "Treatment AS ProdNote FROM BillDetailsTemp WHERE StationId = @StationId; "
            Try
                .ExecuteNonQuery()
                PrgsBar.PerformStep()
            Catch av2 As SqlException
                MessageBox.Show("Error T1/3 " & av2.Message)
            End Try

            ' The "-" pass runs while the rows still carry their staged WareNo; the rows are then
            ' pointed at the destination before the "+" pass and InsertQtyIntoItems, so each
            ' helper sees the warehouse the rows hold at that moment.
            UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "-", True)
            .CommandText = "UPDATE TrsDetails SET WareNo = @WareNo2 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
            Try
                .ExecuteNonQuery()
                PrgsBar.PerformStep()
            Catch av2 As SqlException
                MessageBox.Show("Error T1/5 " & av2.Message)
            End Try
            UpdateQtyExistInItems(txtInvNo.Text, txtInvYear.Text, "+", True)
            InsertQtyIntoItems(txtInvNo.Text, txtInvYear.Text, False)
            ' After the quantity passes, WareNo is set back to the source, so the stored rows keep
            ' the source in WareNo and the destination in WareNo2.
            .CommandText = "UPDATE TrsDetails SET WareNo = @WareNo1 WHERE TrsNo = @TrsNo AND TrsYear = @TrsYear "
            Try
                .ExecuteNonQuery()
                PrgsBar.PerformStep()
            Catch av2 As SqlException
                MessageBox.Show("Error T1/5 " & av2.Message)
            End Try

            ' The staged rows are removed only after they have been copied and counted.
            .CommandText = "Delete FROM BillDetailsTemp WHERE StationId = @StationId "
            Try
                .ExecuteNonQuery()
                PrgsBar.PerformStep()
            Catch av2 As SqlException
                MessageBox.Show("Error T1/4 " & av2.Message)
            End Try
            objConn.Close()
            PrgsBar.Visible = False
        End With
        ' Apostrophes are removed from the warehouse names before they go into the log text.
        InsertLog(Me.Name, "New Warehouse Transfer: " + txtInvNo.Text + "/" + txtInvYear.Text + " Date: " + _
        txtTrsDate.Value.Date + " From: " + cboWare1.Text.Replace("'", "") + " To: " + cboWare2.Text.Replace("'", "") + " Total: " + txtTotalTtc.Text + "  " + cboCurrency.Text, False)
        SaveInvAsJournal(txtInvNo.Text, txtInvYear.Text, False)
        btnNew.Text = "&New"
        btnNew.Image = My.Resources.NewFile
        btnClose.Text = "&Close"
        btnModify.Enabled = True
        DisableButtons()
        FillandCboWare2(False)
        FillTitles()
        ' After the titles are reloaded, the binding moves to the last title row and the details
        ' are filled for that position.
        objCurrencyManager.Position = objCurrencyManager.Count - 1
        ShowPosition()
        FillDetails()
    End Sub
#End Region
 
End Class

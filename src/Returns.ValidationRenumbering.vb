Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

Partial Public Class Returns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True when validation fails. With pBelbeNor every line needs its batch number (Treatment)
    ''' and expiry; the missing cells turn orange. blnRemoveAll clears the error icon afterwards.
    ''' </summary>
    Private Function ValidateControls(Optional ByVal blnRemoveAll As Boolean = False) As Boolean
        ' Stays False when pBelbeNor is off, so then the check passes and only blnRemoveAll can
        ' touch the error icon.
        Dim blnErrProv As Boolean = False

        If pBelbeNor Then
            Dim blnBatchNoEmpty As Boolean = False
            Dim blnExpiryEmpty As Boolean = False
            With grdDetails
                .ClearSelection()
                For i As Integer = 0 To .RowCount - 1
                    ' Only rows with a Description are checked, so blank lines at the end of the
                    ' grid never block the save.
                    If .Rows(i).Cells("Description").Value.ToString <> "" Then
                        If .Rows(i).Cells("Treatment").Value.ToString = "" Then
                            blnBatchNoEmpty = True
                            .Rows(i).Cells("Treatment").Style.BackColor = Color.Orange
                        Else
                            ' Filled cells are set back to white, so running the check again
                            ' clears orange left over from an earlier failure.
                            .Rows(i).Cells("Treatment").Style.BackColor = Color.White
                        End If
                        If .Rows(i).Cells("Expiry").Value.ToString = "" Then
                            blnExpiryEmpty = True
                            .Rows(i).Cells("Expiry").Style.BackColor = Color.Orange
                        Else
                            .Rows(i).Cells("Expiry").Style.BackColor = Color.White
                        End If
                    End If
                Next
            End With

            ' The batch-number message takes priority: when both are missing on any lines, only it
            ' is shown, though all the empty cells are orange.
            If blnBatchNoEmpty Then
                ErrorProvider1.SetIconAlignment(grdDetails, ErrorIconAlignment.TopRight)
                ' A negative padding draws the icon inside the grid's top-right corner instead of
                ' beside it.
                ErrorProvider1.SetIconPadding(grdDetails, -20)
                ErrorProvider1.SetError(grdDetails, "Batch no. is required.")
                blnErrProv = True
            ElseIf blnExpiryEmpty Then
                ErrorProvider1.SetIconAlignment(grdDetails, ErrorIconAlignment.TopRight)
                ErrorProvider1.SetIconPadding(grdDetails, -20)
                ErrorProvider1.SetError(grdDetails, "Expiry is required.")
                blnErrProv = True
            Else
                ' All checked lines are complete, so any earlier icon is removed.
                ErrorProvider1.SetError(grdDetails, "")
            End If
        End If

        ' Removes the icon even after a failure, but the return value still reports the failure
        ' and the orange cells stay.
        If blnRemoveAll Then
            ErrorProvider1.SetError(grdDetails, "")
        End If

        Return blnErrProv
    End Function

    Private Sub btnRemarks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemarks.Click
        ' The supplier and the return's type, number and year are all set before ShowDialog, so
        ' the dialog opens for this return.
        With Remarks
            .intSelectTypeNo = pConstSupplier
            .intSelectNo = txtSupNoHiden.Text
            .intInvTypeNo = pConstReturn
            .intInvNo = txtInvNo.Text
            .intInvYear = txtInvYear.Text
        End With
        Remarks.ShowDialog(Me)
        ' Disposing the default instance makes the next click get a fresh Remarks form.
        Remarks.Dispose()
    End Sub

    ''' <summary>
    ''' The purchase the return was made from opens on a double click of its reference.
    ''' </summary>
    Private Sub txtComRef_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComRef.DoubleClick
        ' Both boxes must hold text before CInt converts them below.
        If txtComNo.Text = "" Or txtComYear.Text = "" Then Exit Sub
        With Purchase
            .MdiParent = MainMenu
            ' The purchase form is shown as an MDI child before FindPurchase loads the purchase
            ' into it, then Select brings it to the front.
            .Show()
            .FindPurchase(CInt(txtComNo.Text), CInt(txtComYear.Text))
            .Select()
        End With
    End Sub

    Private Sub btnRenumbering_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRenumbering.Click
        RenumberingRetNoYear()
    End Sub

    ''' <summary>
    ''' Numbers the returns 1, 2, 3... within the year of their date, in date order, with their
    ''' lines and their journal vouchers (207yyNo). RetTitle goes last because the others are
    ''' joined on its old numbers.
    ''' </summary>
    Private Sub RenumberingRetNoYear()
        If MessageBox.Show("Are you sure you want to Renumbering Returns?", "Renumbering", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            ' Numbering restarts at 1 for each year of RetDate; returns on the same date keep the
            ' order of their old RetNo. For example, old numbers 5, 2 and 9 of one year, in date
            ' order, become 1, 2 and 3. NewYear comes from the date, so a return whose RetYear
            ' differs from its date's year moves to that year.
            Dim strNew As String = "(SELECT ROW_NUMBER() OVER(PARTITION BY YEAR(RetDate) ORDER BY RetDate, RetNo) AS NewNo, YEAR(RetDate) AS NewYear, RetNo, RetYear FROM RetTitle) b "
            Dim objCom As New SqlCommand
            With objCom
                .Connection = objConn
                ' Vouchers are matched on the old return number and year and only when JnvRef
                ' starts with 207; a null JnvRef becomes 0 and is left alone. The new JnvRef is
                ' 207, then the year's third and fourth digits, then the new number, so a year
                ' ending in 24 with number 15 gives 2072415.
                .CommandText = "UPDATE RetDetails SET RetNo = b.NewNo, RetYear = b.NewYear " & _
                               "FROM RetDetails a INNER JOIN " & strNew & "ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear; " & _
                               "UPDATE JnvTitle SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '207'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " & _
                               "FROM JnvTitle a INNER JOIN " & strNew & "ON a.JnvNo = b.RetNo AND a.JnvYear = b.RetYear WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '207'; " & _
                               "UPDATE JnvDetails SET JnvNo = b.NewNo, JnvYear = b.NewYear, JnvRef = CONVERT(bigint, '207'+SUBSTRING(LTRIM(STR(b.NewYear)),3,2)+LTRIM(STR(b.NewNo))) " & _
                               "FROM JnvDetails a INNER JOIN " & strNew & "ON a.JnvNo = b.RetNo AND a.JnvYear = b.RetYear WHERE COALESCE(SUBSTRING(LTRIM(STR(a.JnvRef)),1,3),0) = '207'; " & _
                               "UPDATE RetTitle SET RetNo = b.NewNo, RetYear = b.NewYear " & _
                               "FROM RetTitle a INNER JOIN " & strNew & "ON a.RetNo = b.RetNo AND a.RetYear = b.RetYear; "
                ' The connection is closed again after the Try, whether the batch succeeded or
                ' raised a SqlException.
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                    MsgBox("Renumbering Complete", MsgBoxStyle.Information, "Renumbering")
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
                objConn.Close()
                ' The form closes whether or not the renumbering succeeded.
                Me.Close()
            End With
        End If
    End Sub

End Class

Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' Gives one sale of a year a new number. The same rows Sale's renumbering moves (details,
''' settlements, receipt allocations, the sale's journal voucher and its reference) follow the
''' title, so the sale stays whole under its new number.
''' </summary>
Public Class UpdateSale

    Private Function SaleExists(ByVal intBillNo As Integer, ByVal intBillYear As Integer) As Boolean
        Dim cmd As New SqlCommand
        Dim intCount As Integer = 0
        With cmd
            .Connection = objConn
            .CommandText = "SELECT COUNT(*) FROM BillTitle WHERE BillNo = @BillNo AND BillYear = @BillYear AND COALESCE(IsReturn,0) = 0 "
            .Parameters.AddWithValue("@BillNo", intBillNo)
            .Parameters.AddWithValue("@BillYear", intBillYear)
            objConn.Open()
            Try
                intCount = .ExecuteScalar
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
        Return intCount > 0
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim intYear, intOldNo, intNewNo As Integer
        Try
            intYear = CInt(txtInvYear.Text)
            intOldNo = CInt(txtOldNo.Text)
            intNewNo = CInt(txtNewNo.Text)
        Catch ex As Exception
            MsgBox("Please enter the year, the sale number and the new number", MsgBoxStyle.Information, "Attention")
            Exit Sub
        End Try

        If intNewNo <= 0 Or intNewNo = intOldNo Then
            MsgBox("The new number is not valid", MsgBoxStyle.Information, "Attention")
            txtNewNo.Focus()
            Exit Sub
        End If
        If Not SaleExists(intOldNo, intYear) Then
            MsgBox("Sale " & intOldNo & "/" & intYear & " not found", MsgBoxStyle.Information, "Attention")
            txtOldNo.Focus()
            Exit Sub
        End If
        If SaleExists(intNewNo, intYear) Then
            MsgBox("Sale " & intNewNo & "/" & intYear & " already exists", MsgBoxStyle.Information, "Attention")
            txtNewNo.Focus()
            Exit Sub
        End If
        If MessageBox.Show("Change sale number " & intOldNo & "/" & intYear & " to " & intNewNo & "/" & intYear & "?", "Change Sale Number", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        ' The sale's journal voucher carries JnvRef "20" + type (2, 3 or 4) + two-digit year +
        ' number, as Sale's journal posting builds it.
        Dim strYY As String = intYear.ToString.Substring(2, 2)

        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "UPDATE BillDetails SET BillNo = @NewNo WHERE BillNo = @OldNo AND BillYear = @BillYear AND COALESCE(IsReturn,0) = 0; " & _
                           "UPDATE BillSettl SET BillNo = @NewNo WHERE BillNo = @OldNo AND BillYear = @BillYear AND COALESCE(IsReturn,0) = 0; " & _
                           "UPDATE RecDetails SET BillNo = @NewNo WHERE BillNo = @OldNo AND BillYear = @BillYear; " & _
                           "UPDATE JnvTitle SET JnvNo = @NewNo, JnvReference = @BillRef, " & _
                           "       JnvRef = (CASE WHEN JnvRef = @OldRef2 THEN @NewRef2 WHEN JnvRef = @OldRef3 THEN @NewRef3 ELSE @NewRef4 END) " & _
                           "WHERE JnvNo = @OldNo AND JnvYear = @BillYear AND JnvRef IN (@OldRef2, @OldRef3, @OldRef4); " & _
                           "UPDATE JnvDetails SET JnvNo = @NewNo, " & _
                           "       JnvRef = (CASE WHEN JnvRef = @OldRef2 THEN @NewRef2 WHEN JnvRef = @OldRef3 THEN @NewRef3 ELSE @NewRef4 END) " & _
                           "WHERE JnvNo = @OldNo AND JnvYear = @BillYear AND JnvRef IN (@OldRef2, @OldRef3, @OldRef4); " & _
                           "UPDATE BillTitle SET BillNo = @NewNo, BillRef = @BillRef WHERE BillNo = @OldNo AND BillYear = @BillYear AND COALESCE(IsReturn,0) = 0; "
            With .Parameters
                .AddWithValue("@OldNo", intOldNo)
                .AddWithValue("@NewNo", intNewNo)
                .AddWithValue("@BillYear", intYear)
                .AddWithValue("@BillRef", pDTConfig.Rows(0).Item("WareNo") & "-" & intNewNo & "-" & intYear)
                For intType As Integer = 2 To 4
                    .AddWithValue("@OldRef" & intType, CLng("20" & intType & strYY & intOldNo))
                    .AddWithValue("@NewRef" & intType, CLng("20" & intType & strYY & intNewNo))
                Next
            End With
            objConn.Open()
            Try
                .ExecuteNonQuery()
                InsertLog(Name, "Change Sale Number: " & intOldNo & "/" & intYear & " To: " & intNewNo & "/" & intYear, False)
                MsgBox("Sale number changed", MsgBoxStyle.Information, "Complete!")
                txtOldNo.Text = "" : txtNewNo.Text = ""
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub UpdateSale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtInvYear.Text = Now.Year
    End Sub
End Class

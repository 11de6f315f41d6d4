' Edits the settings of the LCard table through this form. On load it makes sure a row exists,
' reads row 0 into the text boxes and formats them. Leave handlers re-format each numeric box when
' the user moves out of it. Save writes every box back with one UPDATE and then closes the form.
' The shared connection objConn is opened and closed around each command, so it has to be closed
' whenever these handlers run.
Imports MultiLibrary.AlvetraClass

Public Class LCard
    ''' <summary>
    ''' The query has no WHERE clause, so the form treats the table as holding one row and only ever
    ''' shows Rows(0).
    ''' </summary>
    Dim DA As New SqlClient.SqlDataAdapter("SELECT * FROM LCard ", objConn)
    Dim DT As New DataTable

    Private Sub LCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        DT.Clear()
        DA.Fill(DT)
        ' An empty table gets a row of zeros so that Rows(0) exists for the reads below. A SQL
        ' error only shows its message.
        If DT.Rows.Count = 0 Then
            Dim cmd As New SqlClient.SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "INSERT INTO LCard (SaleAmount, PointCount, PointValue, Discount1, Discount2, Discount3, PointDisc1, PointDisc2, PointDisc3) VALUES(0, 0, 0, 0, 0, 0, 0, 0, 0) "
                objConn.Open()
                Try
                    .ExecuteNonQuery()
                Catch exp As SqlClient.SqlException
                    MessageBox.Show(exp.Message)
                End Try
                objConn.Close()
            End With
        End If
        ' Refilling after the possible insert loads the newly created row into DT.
        DT.Clear()
        DA.Fill(DT)
        txtAmount.Text = DT.Rows(0)("SaleAmount")
        txtNbrPoint.Text = DT.Rows(0)("PointCount")
        txtEachPoint.Text = DT.Rows(0)("PointValue")
        txtDisc1.Text = DT.Rows(0)("Discount1")
        txtDisc2.Text = DT.Rows(0)("Discount2")
        txtDisc3.Text = DT.Rows(0)("Discount3")
        txtPointDisc1.Text = DT.Rows(0)("PointDisc1")
        txtPointDisc2.Text = DT.Rows(0)("PointDisc2")
        txtPointDisc3.Text = DT.Rows(0)("PointDisc3")

        ' The n2 format gives two decimals with group separators, so 1234.5 shows as "1,234.50"
        ' under an English culture, and n0 shows whole numbers. The three Discount boxes are left
        ' as read, because they are saved from their Value property.
        txtAmount.Text = CDec(txtAmount.Text).ToString("n2")
        txtNbrPoint.Text = CDec(txtNbrPoint.Text).ToString("n0")
        txtEachPoint.Text = CDec(txtEachPoint.Text).ToString("n2")
        txtPointDisc1.Text = CDec(txtPointDisc1.Text).ToString("n0")
        txtPointDisc2.Text = CDec(txtPointDisc2.Text).ToString("n0")
        txtPointDisc3.Text = CDec(txtPointDisc3.Text).ToString("n0")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Input that is not a number falls back to zero instead of raising an error. CDec parses with
    ''' the current culture.
    ''' </summary>
    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        Try
            txtAmount.Text = CDec(txtAmount.Text).ToString("n2")
        Catch ex As Exception
            txtAmount.Text = "0.00"
        End Try
    End Sub

    Private Sub txtEachPoint_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEachPoint.Leave
        Try
            txtEachPoint.Text = CDec(txtEachPoint.Text).ToString("n2")
        Catch ex As Exception
            txtEachPoint.Text = "0.00"
        End Try
    End Sub

    ''' <summary>
    ''' The n0 format rounds to a whole number, so typing 12.7 leaves 13 in the box.
    ''' </summary>
    Private Sub txtNbrPoint_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNbrPoint.Leave
        Try
            txtNbrPoint.Text = CDec(txtNbrPoint.Text).ToString("n0")
        Catch ex As Exception
            txtNbrPoint.Text = "0"
        End Try
    End Sub

    Private Sub txtPointDisc1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPointDisc1.Leave
        Try
            txtPointDisc1.Text = CDec(txtPointDisc1.Text).ToString("n0")
        Catch ex As Exception
            txtPointDisc1.Text = "0"
        End Try
    End Sub

    Private Sub txtPointDisc2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPointDisc2.Leave
        Try
            txtPointDisc2.Text = CDec(txtPointDisc2.Text).ToString("n0")
        Catch ex As Exception
            txtPointDisc2.Text = "0"
        End Try
    End Sub

    Private Sub txtPointDisc3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPointDisc3.Leave
        Try
            txtPointDisc3.Text = CDec(txtPointDisc3.Text).ToString("n0")
        Catch ex As Exception
            txtPointDisc3.Text = "0"
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cmd As New SqlClient.SqlCommand
        With cmd
            .Connection = objConn
            ' With no WHERE clause this UPDATE rewrites every row, which matches the single-row
            ' table loaded above.
            .CommandText = "UPDATE LCard SET SaleAmount = @SaleAmount, PointCount = @PointCount, PointValue = @PointValue, Discount1  = @Discount1,  Discount2  = @Discount2,  Discount3  = @Discount3, PointDisc1 = @PointDisc1, PointDisc2 = @PointDisc2, PointDisc3 = @PointDisc3 "
            With .Parameters
                ' Convert.ToDecimal accepts the formatted text with its group separators, so
                ' "1,234.50" is stored as 1234.5.
                .AddWithValue("@SaleAmount", Convert.ToDecimal(txtAmount.Text))
                .AddWithValue("@PointCount", Convert.ToDecimal(txtNbrPoint.Text))
                .AddWithValue("@PointValue", Convert.ToDecimal(txtEachPoint.Text))
                ' The discounts are passed as the string form of each control's Value, so SQL
                ' Server does the conversion to the column type.
                .AddWithValue("@Discount1", txtDisc1.Value.ToString)
                .AddWithValue("@Discount2", txtDisc2.Value.ToString)
                .AddWithValue("@Discount3", txtDisc3.Value.ToString)
                .AddWithValue("@PointDisc1", Convert.ToDecimal(txtPointDisc1.Text))
                .AddWithValue("@PointDisc2", Convert.ToDecimal(txtPointDisc2.Text))
                .AddWithValue("@PointDisc3", Convert.ToDecimal(txtPointDisc3.Text))
            End With
            ' SqlConnection.Open throws if objConn is already open, which is why every handler
            ' closes it after its command.
            objConn.Open()
            Try
                .ExecuteNonQuery()
            Catch exp As SqlClient.SqlException
                MessageBox.Show(exp.Message)
            End Try
            objConn.Close()
        End With
        ' The form closes even when the update failed and only a message was shown.
        Me.Close()
    End Sub
End Class

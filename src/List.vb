' A pick-list dialog: on load it fills a checkbox grid from PayCat when Tag is "Payment Category".
' The user ticks rows by clicking them or with the select-all box. OK then joins the ticked rows'
' No and Name values into the comma-separated pStrCode and pStrName and closes with DialogResult
' OK.
Imports MultiLibrary.AlvetraClass

Public Class List

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        For i As Integer = 0 To grd.Rows.Count - 1
            If grd.Rows(i).Cells("Select").Value = "True" Then
                pStrCode = pStrCode & grd.Rows(i).Cells("No").Value & ","
                pStrName = pStrName & grd.Rows(i).Cells("Name").Value & ","
            End If
        Next
        ' Drops the trailing comma, e.g. ticked rows 3 and 7 build "3,7," and end as "3,7"; with
        ' nothing ticked the string stays empty.
        If pStrCode.Length > 1 Then pStrCode = pStrCode.Substring(0, pStrCode.Length - 1)
        If pStrName.Length > 1 Then pStrName = pStrName.Substring(0, pStrName.Length - 1)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#Region "FORM EVENT EXCECUTION"

    Private Sub List_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared here because OK appends to these, so a reopened dialog starts without earlier
        ' picks.
        pStrCode = ""
        pStrName = ""
        ' Any other Tag leaves the grid unfilled, so OK returns empty strings.
        If Me.Tag = "Payment Category" Then
            Me.Text = "Payment Category"
            FillGrdCategory()
        End If
    End Sub

#End Region

#Region "FILL GRID"

    Private Sub FillGrdCategory()

        'Grid 
        Dim dtCategory As DataTable = New DataTable
        Dim sdaCategory As New SqlClient.SqlDataAdapter()
        With sdaCategory
            .SelectCommand = New SqlClient.SqlCommand
            With .SelectCommand
                .Connection = objConn
                ' CONVERT(bit,0) adds an unticked Boolean column per row, which the grid shows as
                ' an editable checkbox.
                .CommandText = "SELECT CONVERT(bit,0) AS 'Select', CatNo AS No, CatName AS Name FROM PayCat ORDER BY CatNo; "
            End With
            Try
                .Fill(dtCategory)
            Catch sex As SqlClient.SqlException
                MsgBox(sex.Message)
            End Try
        End With
        With grd
            .DataSource = Nothing
            .DataSource = dtCategory

            With .Columns("Select")
                .Width = 25
                .HeaderText = ""
                .ReadOnly = False
            End With
            With .Columns("No")
                ' Hidden from the user but still read by OK to build pStrCode.
                .Visible = False
                .ReadOnly = True
            End With
            With .Columns("Name")
                .ReadOnly = True
            End With

        End With
    End Sub


#End Region


    Private Sub ckSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckSelectAll.CheckedChanged
        Dim i As Integer
        For i = 0 To grd.Rows.Count - 1
            ' Overwrites every row, so unticking select-all also clears rows ticked one by one.
            If ckSelectAll.Checked = True Then grd.Rows(i).Cells("Select").Value = 1 Else grd.Rows(i).Cells("Select").Value = 0
        Next i
    End Sub

    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        ' RowIndex >= 0 skips header clicks; clicking a row only ever ticks it, never unticks it.
        If grd.RowCount > 0 AndAlso e.RowIndex >= 0 Then grd.Rows(grd.CurrentRow.Index).Cells("Select").Value = 1
    End Sub
End Class

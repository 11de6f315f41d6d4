' Shows one supplier's contacts from the SuppliersContacts table in a grid and, in save mode, lets
' them be edited and written back. The caller sets intSuppNo and blnSaveMode before the form
' loads. FillGrd loads rows into the shared table dt, and Load binds the grid to it. AddNewGrdRow
' and the delete-button click edit dt through the grid. SaveGrd replaces every stored contact of
' the supplier with the grid's named rows in one transaction, and reports success through blnSaved
' so the save button knows whether to close the form.
Imports MultiLibrary.AlvetraClass
Imports System.Data.SqlClient

Public Class SuppliersContacts

    Public intSuppNo As Integer = 0
    Public blnSaveMode As Boolean = False

    Private dt As DataTable
    Private blnSaved As Boolean = False

    Private Sub SuppliersContacts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' FillGrd creates a fresh dt before querying, so on failure dt is an unbound empty table
        ' and the identity check below catches it.
        FillGrd(intSuppNo)

        ' FillGrd binds dt only when the query succeeded; otherwise the table has no columns to edit.
        If grd.DataSource IsNot dt Then
            grd.ReadOnly = True
            btnSave.Visible = False
            Exit Sub
        End If

        ' grd_CellClick recognises delete clicks by the column name grdBtnDel passed here.
        AddBtnColumns(grd, 6, "grdBtnDel", "", "x", 20)

        If blnSaveMode Then

            grd.ReadOnly = False

            btnSave.Visible = True

            ' Starts edit mode with a blank row so there is always a row to type into.
            AddNewGrdRow()

        Else
            grd.ReadOnly = True
            btnSave.Visible = False
        End If
    End Sub


    Private Sub SaveGrd()

        Dim comm As New SqlCommand

        With comm
            .Connection = objConn

            ' Closing first makes Open succeed even if the shared connection was left open, since
            ' closing a closed SqlConnection does nothing.
            objConn.Close()

            objConn.Open()

            ' Reset so that any early exit below leaves the form open in btnSave_Click.
            blnSaved = False

            ' Delete and inserts run in one transaction, so a failed insert keeps the old contacts.
            Dim trans As SqlTransaction = objConn.BeginTransaction()
            .Transaction = trans

            ' Delete entries from database table
            .CommandText = "DELETE FROM SuppliersContacts WHERE SuppNo = @SuppNo"
            .Parameters.AddWithValue("@SuppNo", intSuppNo)
            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                trans.Rollback()
                objConn.Close()
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            ' Save data into database table
            Dim i As Integer
            ' Rows with an empty Name are skipped, which drops the blank rows from AddNewGrdRow.
            ' Convert.ToString turns DBNull into an empty string. For example, three rows with one
            ' unnamed one give one delete and two inserts.
            For i = 0 To grd.RowCount - 1
                If Convert.ToString(grd.Rows(i).Cells("Name").Value) <> "" Then
                    .CommandText = "INSERT INTO SuppliersContacts " & _
                            "(SuppNo, Name, Department, Occupation, Email, Phone) " & _
                            "VALUES    (@SuppNo, @Name, @Department, @Occupation, @Email, @Phone) "
                    With .Parameters
                        ' Clearing drops the @SuppNo added for the delete and the previous row's
                        ' values, so no parameter name is added twice.
                        .Clear()
                        ' Every row is saved under intSuppNo, whatever SuppNo value the grid row
                        ' holds.
                        .AddWithValue("@SuppNo", intSuppNo)
                        .AddWithValue("@Name", grd.Rows(i).Cells("Name").Value)
                        .AddWithValue("@Department", grd.Rows(i).Cells("Department").Value)
                        .AddWithValue("@Occupation", grd.Rows(i).Cells("Occupation").Value)
                        .AddWithValue("@Email", grd.Rows(i).Cells("Email").Value)
                        .AddWithValue("@Phone", grd.Rows(i).Cells("Phone").Value)
                    End With
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        trans.Rollback()
                        objConn.Close()
                        MessageBox.Show(ex.Message)
                        ' On the first failed insert the whole save is rolled back.
                        Exit Sub
                    End Try
                End If
            Next

            trans.Commit()
            blnSaved = True

            objConn.Close()
        End With

    End Sub

    ''' <summary>
    ''' The parameter shadows the field of the same name. The column names used below come from this
    ''' SELECT.
    ''' </summary>
    Private Sub FillGrd(ByVal intSuppNo As Integer)

        Dim da As New SqlDataAdapter

        With da
            .SelectCommand = New SqlCommand
            .SelectCommand.Connection = objConn
            .SelectCommand.CommandText = "SELECT SuppNo, Name, Department, Occupation, Email, Phone FROM   SuppliersContacts " & _
                                    "WHERE  SuppNo = @SuppNo ORDER BY Id "
            .SelectCommand.Parameters.AddWithValue("@SuppNo", intSuppNo)
            Try
                dt = New DataTable()
                .Fill(dt)
            Catch ex As SqlException
                MsgBox(ex.Message)
                Exit Sub
            End Try

        End With


        With grd
            ' Setting Nothing first forces the grid to rebind and regenerate its columns from the
            ' new table.
            .DataSource = Nothing
            .DataSource = dt

            .Columns("SuppNo").Visible = False

            With .Columns("Name")
                .Width = 150
            End With
            With .Columns("Department")
                .Width = 120
            End With
            With .Columns("Occupation")
                .Width = 120
            End With
            With .Columns("Email")
                .Width = 120
            End With
            With .Columns("Phone")
                .Width = 120
            End With
        End With

    End Sub

    Private Sub grd_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick

        ' The save button is visible only in edit mode, so clicks in read-only mode delete
        ' nothing.
        If btnSave.Visible Then
            With grd
                If .RowCount = 0 Then Exit Sub

                If .Columns(.CurrentCell.ColumnIndex).Name = "grdBtnDel" Then

                    ' The grid's uncommitted new-row placeholder can't be removed, so it is
                    ' skipped.
                    If Not .CurrentRow.IsNewRow Then
                        RemoveRowInGrd(.CurrentRow)
                    End If

                    If .RowCount = 0 Then
                        AddNewGrdRow()
                    End If
                End If

            End With
        End If
    End Sub

    Private Sub grd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        If Not grd.ReadOnly Then
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
                With grd
                    If .RowCount = 0 Then Exit Sub
                    ' A blank row is added only from the last row and only if it has a Name, so
                    ' empty rows don't pile up.
                    If .CurrentRow.Index = .RowCount - 1 Then
                        If Convert.ToString(.CurrentRow.Cells.Item("Name").Value) <> "" Then
                            AddNewGrdRow()
                        End If
                    End If
                End With
            End If
        End If

    End Sub

    Private Sub AddNewGrdRow()
        Dim dtrow As DataRow
        dtrow = dt.NewRow
        ' SuppNo 0 is only a placeholder, because SaveGrd writes intSuppNo for every row.
        dtrow("SuppNo") = 0
        dtrow("Name") = ""
        dtrow("Department") = ""
        dtrow("Occupation") = ""
        dtrow("Email") = ""
        dtrow("Phone") = ""
        dt.Rows.Add(dtrow)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveGrd()
        ' The form closes only when the commit succeeded. After a failure it stays open with the
        ' user's edits intact.
        If blnSaved Then
            Me.Close()
        End If
    End Sub
  
End Class

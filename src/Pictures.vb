Imports System.Data.SqlClient
Imports System.IO
Imports MultiLibrary.AlvetraClass

''' <summary>
''' The picture library (Pics). Pictures added here are the ones SuppliersList offers in its
''' Pictures mode; other forms that store a picture take their number from GetPictureAutoNumber.
''' </summary>
Public Class Pictures
    Dim DT As New DataTable

    ''' <summary>
    ''' The next free PicId.
    ''' </summary>
    Public Function GetPictureAutoNumber() As Integer
        Return FillInvAutoNbr("Pics", "PicId", "0", 0, objConn, "")
    End Function

    ''' <summary>
    ''' Only PicId and the name are loaded for the list. The picture bytes are read one row at a
    ''' time by ShowPicture, so a large library does not load every image at once.
    ''' </summary>
    Private Sub FillGrdPics()
        Dim DA As New SqlDataAdapter("SELECT PicId, PicName AS Name FROM Pics ORDER BY PicId ", objConn)
        ' Fill adds to whatever DT already holds, so the shared table is emptied first. The grid
        ' stays bound to this same instance.
        DT.Clear()
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With grdPics
            .DataSource = DT
            .Columns("PicId").Visible = False
            ' The Name column takes the grid width less 20, so it fills the grid without a
            ' horizontal scroll bar.
            .Columns("Name").Width = .Width - 20
        End With
        btnDelete.Enabled = (DT.Rows.Count <> 0)
        ' Called directly so the picture box matches the current row after every reload, including
        ' when the list comes back empty.
        ShowPicture()
    End Sub

    Private Sub ShowPicture()
        ' Cleared first so the box is blank when there is no row, no stored data, or bytes that do
        ' not decode as an image.
        picPicture.Image = Nothing
        If grdPics.CurrentRow Is Nothing Then Exit Sub

        Dim cmd As New SqlCommand
        Dim bytes As Byte() = Nothing
        With cmd
            .Connection = objConn
            .CommandText = "SELECT PicData FROM Pics WHERE PicId = @PicId "
            ' The key comes from the hidden PicId column of the current row, not from the visible
            ' name, so pictures with the same name are kept apart.
            .Parameters.AddWithValue("@PicId", grdPics.CurrentRow.Cells("PicId").Value)
        End With
        objConn.Open()
        Try
            Dim objData As Object = cmd.ExecuteScalar
            ' ExecuteScalar gives Nothing when the row is gone and DBNull when PicData is empty.
            ' Both leave bytes as Nothing, and the sub then exits with the box blank.
            If objData IsNot Nothing AndAlso Not IsDBNull(objData) Then bytes = CType(objData, Byte())
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()

        If bytes Is Nothing Then Exit Sub
        Try
            ' The MemoryStream is not closed here, because an Image made from a stream needs that
            ' stream for as long as the image is in use.
            picPicture.Image = Image.FromStream(New MemoryStream(bytes))
        Catch ex As Exception
            picPicture.Image = Nothing
        End Try
    End Sub

    Private Sub Pictures_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Centers the title in Panel1. A 400-wide panel and a 100-wide label give x = 150.
        lblTitle.Location = New System.Drawing.Point(Panel1.Width / 2 - lblTitle.Width / 2, 0)
        FillGrdPics()
    End Sub

    Private Sub grdPics_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdPics.SelectionChanged
        ShowPicture()
    End Sub

    ''' <summary>
    ''' Stores the chosen file under its name without extension, as ProjectsOld does.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If OpenFileDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim bytes As Byte()
        Try
            ' The whole file is read into memory and stored as is, so any format is accepted.
            ' ShowPicture blanks the box when the bytes do not decode. If the read fails, the
            ' message is shown and nothing is stored.
            bytes = File.ReadAllBytes(OpenFileDialog1.FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' The number is taken just before the insert that uses it.
        Dim picId As Integer = GetPictureAutoNumber()
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "INSERT INTO Pics (PicId, PicName, PicData) VALUES (@PicId, @PicName, @Image) "
            .Parameters.AddWithValue("@PicId", picId)
            .Parameters.AddWithValue("@PicName", Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName))
            ' A size of -1 makes the parameter varbinary(max), so the file bytes are sent in full
            ' whatever their length.
            .Parameters.Add("@Image", SqlDbType.VarBinary, -1).Value = bytes
        End With
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()

        InsertLog(Me.Name, "New Picture: " & picId & " Name: " & Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName).Replace("'", ""), False)
        FillGrdPics()
        ' Rows are ordered by PicId, so this selects the highest number. Setting CurrentCell
        ' raises SelectionChanged, which shows that picture.
        If grdPics.RowCount <> 0 Then grdPics.CurrentCell = grdPics.Rows(grdPics.RowCount - 1).Cells("Name")
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If grdPics.CurrentRow Is Nothing Then Exit Sub
        If MessageBox.Show("Are You Sure You Want To Delete This Picture?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                .CommandText = "DELETE FROM Pics WHERE PicId = @PicId "
                .Parameters.AddWithValue("@PicId", grdPics.CurrentRow.Cells("PicId").Value)
            End With
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()

            ' The values come from CurrentRow before FillGrdPics rebinds the grid. After the
            ' reload that row would hold another picture.
            InsertLog(Me.Name, "Delete Picture: " & grdPics.CurrentRow.Cells("PicId").Value & " Name: " & grdPics.CurrentRow.Cells("Name").Value.ToString.Replace("'", ""), False)
            FillGrdPics()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

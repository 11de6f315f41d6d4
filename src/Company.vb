Imports System.Data.SqlClient

''' <summary>
''' The company's own data: the single Company row (name and logo) that the main menu, the labels
''' and the proforma logo read through pDTCompany.
''' </summary>
Public Class Company
    ''' <summary>
    ''' Logo bytes written by the next save; set by ShowCompany and the picture buttons.
    ''' </summary>
    Dim ImageByte() As Byte

    ''' <summary>
    ''' Reloads pDTCompany through pDACompany and shows the company name on the main menu bar.
    ''' ReconfigureSoftware calls it on the default instance at every start without showing the
    ''' form, so it uses nothing that Load prepares.
    ''' </summary>
    Public Sub FillCompanyData()
        pDTCompany.Clear()
        Try
            pDACompany.Fill(pDTCompany)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        ' The name is written to the menu bar only when a Company row exists.
        If pDTCompany.Rows.Count <> 0 Then
            MainMenu.ToolStripTxtYear.Text = pDTCompany.Rows(0)("Name").ToString
        End If
    End Sub

    ''' <summary>
    ''' FillCompanyData runs again here, so the form shows the data as it is now stored.
    ''' </summary>
    Private Sub Company_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillCompanyData()
        ShowCompany()
    End Sub

    ''' <summary>
    ''' ShowCompany also resets ImageByte to the stored logo through FillPicture. Because of this,
    ''' Cancel drops a picture that was added but not saved.
    ''' </summary>
    Private Sub ShowCompany()
        If pDTCompany.Rows.Count <> 0 Then
            With pDTCompany.Rows(0)
                txtName.Text = .Item("Name").ToString
                FillPicture(PicLogo, .Item("Logo"))
            End With
        End If
    End Sub

    Private Sub EnableItems(ByVal blnEnable As Boolean)
        txtName.ReadOnly = Not blnEnable
        btnAddPicture.Visible = blnEnable
        btnDelPicture.Visible = blnEnable
    End Sub

    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        If btnModify.Text = "&Modify" Then
            btnModify.Image = My.Resources.Save
            btnModify.Text = "&Save"
            btnClose.Text = "&Cancel"
            EnableItems(True)
            txtName.Focus()
        Else
            ' A blank or spaces-only name is refused, and the form stays in edit mode.
            If txtName.Text.Trim.Length = 0 Then
                MessageBox.Show(" Name Can Not Be Empty ", "Attention!")
                txtName.Focus()
                Exit Sub
            End If

            ' The table holds one row: the first save inserts it, later saves update it.
            Dim cmd As New SqlCommand
            With cmd
                .Connection = objConn
                ' pDTCompany as it was last loaded decides between INSERT and UPDATE.
                If pDTCompany.Rows.Count = 0 Then
                    .CommandText = "INSERT INTO Company (Name, Logo) VALUES (@Name, @Logo) "
                Else
                    ' The UPDATE has no WHERE, so it rewrites every row of the single-row table.
                    .CommandText = "UPDATE Company SET Name = @Name, Logo = @Logo "
                End If
                .Parameters.AddWithValue("@Name", txtName.Text.Trim)
                ' A new SqlBytes holds no value, so with no logo chosen the column is written as
                ' NULL.
                Dim pSqlBytes As New SqlTypes.SqlBytes
                .Parameters.AddWithValue("@Logo", IIf(ImageByte Is Nothing, pSqlBytes, ImageByte))
            End With
            objConn.Open()
            Try
                cmd.ExecuteNonQuery()
            Catch ex As SqlException
                MessageBox.Show(ex.Message)
            End Try
            objConn.Close()

            ' Apostrophes are removed from the name before it goes into the log text.
            InsertLog(Me.Name, "Edit Company: " & txtName.Text.Replace("'", "") & " Date: " & Now.Date, False)

            btnModify.Text = "&Modify"
            btnModify.Image = My.Resources.Modif
            btnClose.Text = "&Close"
            EnableItems(False)
            ' Reloading after the save switches the next save to UPDATE and refreshes the name on
            ' the menu bar.
            FillCompanyData()
            ShowCompany()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If btnClose.Text = "&Cancel" Then
            If MessageBox.Show("Are You Sure You Want To Cancel All Changes?", "Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                btnModify.Text = "&Modify"
                btnModify.Image = My.Resources.Modif
                btnClose.Text = "&Close"
                EnableItems(False)
                ' ShowCompany restores the stored name and logo, and with the logo the stored
                ' ImageByte.
                ShowCompany()
            End If
        Else
            Me.Close()
        End If
    End Sub

#Region "Picture"
    ''' <summary>
    ''' A NULL or unreadable logo clears both the picture and ImageByte.
    ''' </summary>
    Private Sub FillPicture(ByVal pPictureBox As PictureBox, ByVal pByte As Object)
        ' A DBNull logo cannot be assigned to a Byte array, and bad bytes make FromStream throw.
        ' Either case ends in the Catch, which clears both the picture and ImageByte.
        Try
            ImageByte = pByte
            Dim MS As New System.IO.MemoryStream(ImageByte)
            pPictureBox.Image = Image.FromStream(MS)
        Catch ex As Exception
            ImageByte = Nothing
            pPictureBox.Image = Nothing
        End Try
    End Sub

    Private Sub btnAddPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPicture.Click
        Dim pOpenFileDialog As New OpenFileDialog
        With pOpenFileDialog
            .Filter = "Picture files (*.jpg)|*.jpg| (*.jpeg)|*.jpeg| (*.gif)|*.gif| (*.bmp)|*.bmp| (*.png)|*.png| All files (*.*)|*.*"
            .ShowDialog()
            .Dispose()
        End With
        ' When the dialog is cancelled, FileName stays empty, and VB treats an empty string as
        ' equal to Nothing.
        If pOpenFileDialog.FileName = Nothing Then Exit Sub
        Dim pImgView As Image
        Try
            pImgView = Image.FromFile(pOpenFileDialog.FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' The image is resized only if it is larger than the box in height or in width. The
        ' original is disposed only when ResizeImage returned a different image.
        If pImgView.Size.Height > PicLogo.Size.Height Or pImgView.Size.Width > PicLogo.Size.Width Then
            Dim pOriginalImg As Image = pImgView
            pImgView = ResizeImage(pImgView, PicLogo.Size, True)
            If pOriginalImg IsNot pImgView Then pOriginalImg.Dispose()
        End If
        Try
            ' The bytes saved are those of the image shown, after any resizing. If the conversion
            ' fails, ImageByte is cleared and the box keeps its earlier picture.
            ImageByte = ConvertImageToByte(pImgView)
            PicLogo.Image = pImgView
        Catch ex As Exception
            ImageByte = Nothing
        End Try
    End Sub

    Private Sub btnDelPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelPicture.Click
        ' With ImageByte cleared, the next save writes a NULL logo.
        ImageByte = Nothing
        PicLogo.Image = Nothing
    End Sub
#End Region

End Class

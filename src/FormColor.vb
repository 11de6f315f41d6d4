Imports System.Data.SqlClient
Imports System.IO
Imports MultiLibrary.AlvetraClass

''' <summary>
''' This station's display settings: the main window's colour, whether lists take it too, and the
''' background picture with its layout (FormColor row of PcName). The choices are previewed
''' through tempImagePath and tempImageLayout and, once saved, applied by
''' MainMenu.SetColorAndBackground, which is also what reads them at the next start.
''' </summary>
Public Class FormColor

    Private Sub ShowPreview()
        picPreview.BackColor = pnlColor.BackColor
        picPreview.BackgroundImageLayout = tempImageLayout
        Try
            If tempImagePath <> "" AndAlso File.Exists(tempImagePath) Then
                picPreview.BackgroundImage = Image.FromFile(tempImagePath)
            Else
                picPreview.BackgroundImage = Nothing
            End If
        Catch ex As Exception
            picPreview.BackgroundImage = Nothing
        End Try
        txtImagePath.Text = tempImagePath
    End Sub

    Private Sub FormColor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order of the names follows the ImageLayout values 0 to 4.
        cboLayout.Items.AddRange(New String() {"None", "Tile", "Center", "Stretch", "Zoom"})
        pnlColor.BackColor = mycolor2
        ckColorGrid.Checked = colorGrid
        tempImagePath = myImagePath
        tempImageLayout = myImageLayout
        If tempImageLayout >= 0 And tempImageLayout < cboLayout.Items.Count Then cboLayout.SelectedIndex = tempImageLayout
        ShowPreview()
    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        ColorDialog1.Color = pnlColor.BackColor
        If ColorDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            pnlColor.BackColor = ColorDialog1.Color
            ShowPreview()
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If OpenFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            tempImagePath = OpenFileDialog1.FileName
            ShowPreview()
        End If
    End Sub

    Private Sub btnNoImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoImage.Click
        tempImagePath = ""
        ShowPreview()
    End Sub

    Private Sub cboLayout_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLayout.SelectedIndexChanged
        tempImageLayout = cboLayout.SelectedIndex
        ShowPreview()
    End Sub

    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        ' The stored defaults; 3 (Stretch) is the layout a new station row starts with.
        pnlColor.BackColor = defaultColor
        tempImagePath = defaultImagePath
        cboLayout.SelectedIndex = 3
        ShowPreview()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The picture itself is stored, so the station keeps it even if the file goes away.
        Dim bytes As Byte() = Nothing
        Try
            If tempImagePath <> "" AndAlso File.Exists(tempImagePath) Then bytes = File.ReadAllBytes(tempImagePath)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "UPDATE FormColor SET colorred = @Red, colorgreen = @Green, colorblue = @Blue, colorGrid = @ColorGrid, " & _
                           "backImagePath = @ImagePath, backLayout = @Layout, BackgrndPic = @Pic WHERE StationId = @StationId "
            .Parameters.AddWithValue("@Red", CInt(pnlColor.BackColor.R))
            .Parameters.AddWithValue("@Green", CInt(pnlColor.BackColor.G))
            .Parameters.AddWithValue("@Blue", CInt(pnlColor.BackColor.B))
            .Parameters.AddWithValue("@ColorGrid", ckColorGrid.Checked)
            .Parameters.AddWithValue("@ImagePath", tempImagePath)
            .Parameters.AddWithValue("@Layout", tempImageLayout)
            .Parameters.Add("@Pic", SqlDbType.VarBinary, -1).Value = IIf(bytes Is Nothing, DBNull.Value, bytes)
            .Parameters.AddWithValue("@StationId", PcName)
        End With
        objConn.Open()
        Try
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            MsgBox(ex.Message)
            objConn.Close()
            Exit Sub
        End Try
        objConn.Close()

        ' SetColorAndBackground keeps the current picture when none is stored, so it is taken
        ' off here first.
        If bytes Is Nothing Then MainMenu.BackgroundImage = Nothing
        MainMenu.SetColorAndBackground()
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

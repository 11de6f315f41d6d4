' A settings form for a proforma layout, backed by a ProformaConfig table of named fields. On
' load, one batch fills the table with default rows if it is empty, then returns only the
' FieldType 0 rows, whose FieldText is copied into the TextBox with the same Name. Save reverses
' that path: each TextBox's text is written back to the row whose FieldName equals the control's
' Name, so control names act as the keys. The load step also shows the company logo from the first
' row of pDTCompany.
Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass
Public Class ProformaConfig

    ''' <summary>
    ''' Form-level adapter and table; DT is filled once in the load handler and is only read
    ''' afterwards.
    ''' </summary>
    Dim DA As New SqlDataAdapter
    Dim DT As New DataTable

    Private Sub ProformaConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DA.SelectCommand = New SqlCommand

        With DA.SelectCommand
            .Connection = objConn
            ' The IF NOT EXISTS guard seeds the defaults only when the table has no rows, so
            ' edited rows are never reset; the trailing SELECT runs either way and returns only
            ' the rows inserted with FieldType 0, which are txtELine1 to 7, txtALine1 to 7,
            ' txtSkip and txtStart.
            .CommandText = "IF NOT EXISTS (SELECT Id FROM ProformaConfig) " + _
            "BEGIN " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtELine1',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtELine2',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtELine3',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtELine4',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtELine5',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtELine6',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtELine7',0,'',10,10,10,10,1);  " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtALine1',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtALine2',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtALine3',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtALine4',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtALine5',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtALine6',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtALine7',0,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtSkip',0,'15',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('txtStart',0,'1',10,10,10,10,1);  " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('PictureLogo',1,'',10,10,10,10,1);  " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblInvoiceNo',1,'Invoice No',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblDate',1,'Date',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblClient',1,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblQty',1,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblDescription',1,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblUnitPrice',1,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblTotalPrice',1,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblTotal',1,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblOnlyA',1,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblOnlyE',1,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblSignature',1,'',10,10,10,10,1); " + _
            "INSERT INTO ProformaConfig (FieldName, FieldType, FieldText, FieldLocationX, FiledLocationY, FiledSizeX, FiledSizeY, FiledVisible) VALUES ('lblPaidCash',1,'',10,10,10,10,1); " + _
            "END " + _
            "SELECT * FROM ProformaConfig WHERE FieldType = 0 "
        End With

        Try
            ' Fill opens the connection itself when it is closed and restores that state
            ' afterwards; on a SqlException the message is shown and DT stays empty, so no TextBox
            ' is filled.
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try

        ' Rows.Count is used as a Boolean here, so any nonzero count counts as true.
        If DT.Rows.Count Then
            ' Only the form's direct children are visited, so a TextBox placed inside a panel or
            ' group box is neither loaded here nor saved later.
            For Each ctrl As Control In Me.Controls

                If TypeOf ctrl Is TextBox Then
                    For i As Integer = 0 To DT.Rows.Count - 1
                        ' Matching is by control Name against FieldName; for example, on a first
                        ' run the box named txtSkip receives '15' and txtStart receives '1'.
                        If DT.Rows(i).Item("FieldName") = ctrl.Name Then
                            ctrl.Text = DT.Rows(i).Item("FieldText")
                            Exit For
                        End If
                    Next
                End If
            Next
        End If

        ' Any failure, such as a missing or null Logo value or bytes that are not an image, is
        ' swallowed and PicLogo keeps whatever image it already had.
        If pDTCompany.Rows.Count Then
            Dim LogoBinary() As Byte
            Try
                LogoBinary = pDTCompany.Rows(0).Item("Logo")
                ' The stream is left open because an Image created by FromStream needs its source
                ' stream for as long as the image is used.
                Dim resimdata As New System.IO.MemoryStream(LogoBinary)
                PicLogo.Image = System.Drawing.Image.FromStream(resimdata)
            Catch ex As Exception
                LogoBinary = Nothing
            End Try
        End If
    End Sub

    Private Sub SaveProformaConfig()
        ' The connection is opened once and shared by every UPDATE below, because ExecuteNonQuery
        ' needs an open connection.
        objConn.Open()
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is TextBox Then
                Dim cmd = New SqlCommand
                With cmd
                    .Connection = objConn
                    ' A TextBox with no matching FieldName row updates zero rows without any
                    ' error; a failing update shows its message and the loop continues with the
                    ' next control.
                    .CommandText = "UPDATE ProformaConfig SET FieldText = @FieldText WHERE FieldName = @FieldName "
                    .Parameters.AddWithValue("@FieldText", ctrl.Text)
                    .Parameters.AddWithValue("@FieldName", ctrl.Name)
                    Try
                        .ExecuteNonQuery()
                    Catch ex As SqlException
                        MsgBox(ex.Message)
                    End Try
                End With
            End If
        Next
        objConn.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The form closes after saving even if some updates reported errors.
        SaveProformaConfig()
        Me.Close()
    End Sub

    Private Sub txtSkip_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSkip.Leave
        Try
            ' CInt rounds to the nearest whole number, with halves going to the even neighbour:
            ' '12.6' becomes 13 and '2.5' becomes 2. Text that is not numeric throws and falls to
            ' the catch, which stores 0. The number is converted back to text on assignment.
            txtSkip.Text = CInt(txtSkip.Text)
        Catch ex As Exception
            txtSkip.Text = 0
        End Try
    End Sub

    Private Sub txtStart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStart.Leave
        Try
            ' Same normalisation as txtSkip. An empty or non-numeric start value is saved as 0,
            ' not as the seeded default of 1.
            txtStart.Text = CInt(txtStart.Text)
        Catch ex As Exception
            txtStart.Text = 0
        End Try
    End Sub
End Class

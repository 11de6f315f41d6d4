Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Web
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports System.Collections.Generic
Imports System.IO.Compression
Imports System.Management
Imports System.Net
Imports System.Net.Mail
Imports System.Deployment.Application

Partial Module Module1

#Region "ActivationCode"
    Public Function DateToRegistrationKey(ByVal pRegDate As Date, ByVal pPcCode As Double) As String
        ' A PC code of zero is refused before any arithmetic. Otherwise the date becomes an
        ' eight-digit yyyymmdd number, and the PC code is added to it. The sum is then multiplied
        ' by 50, divided by 6750, multiplied by 532, and 8768732 is added. Each intermediate value
        ' round-trips through a string.
        If pPcCode = 0 Then Return "Invalid Code"
        Try
            ' The IIf calls pad the month and day to two digits. For example, 5 March 2024 becomes
            ' 20240305 rather than 202435.
            Dim pResultNumeric As Double = CDbl(pRegDate.Year & IIf(pRegDate.Month.ToString.Length = 1, "0" & pRegDate.Month, pRegDate.Month) & IIf(pRegDate.Day.ToString.Length = 1, "0" & pRegDate.Day, pRegDate.Day))
            pResultNumeric = CDbl(pResultNumeric)
            DateToRegistrationKey = CStr(pResultNumeric)
            DateToRegistrationKey = CStr(CDbl(DateToRegistrationKey) + pPcCode)
            DateToRegistrationKey = CStr(CDbl(DateToRegistrationKey) * CInt(50))
            DateToRegistrationKey = CStr(CDbl(DateToRegistrationKey) / CInt(6750))
            DateToRegistrationKey = CStr(CDbl(DateToRegistrationKey) * CInt(532))
            DateToRegistrationKey = CStr(CDbl(DateToRegistrationKey) + CInt(8768732))
        Catch ex As Exception
            ' Any conversion or overflow failure returns this text instead of a number, so callers
            ' must check for it before using the result as a key.
            DateToRegistrationKey = "Invalid Date"
        End Try
    End Function
    ''' <summary>
    ''' Reverses DateToRegistrationKey step by step in the opposite order. It must be given the same
    ''' PC code to recover the yyyymmdd number. Every failure path returns the date 1900-01-01,
    ''' never an exception.
    ''' </summary>
    Public Function RegistrationKeyToDate(ByVal pIntRegKey As String, ByVal pPcCode As Double) As String
        Dim pErrorFound As Boolean = False
        ' An empty key is treated as zero. Zero unwinds to a value that is not eight characters
        ' long, so it ends in the 1900-01-01 result.
        If pIntRegKey.Length = 0 Then pIntRegKey = CStr(0)
        Try
            pIntRegKey = CDbl(pIntRegKey)
            RegistrationKeyToDate = pIntRegKey
            RegistrationKeyToDate = CDbl(RegistrationKeyToDate) - CInt(8768732)
            RegistrationKeyToDate = CDbl(RegistrationKeyToDate) / CInt(532)
            RegistrationKeyToDate = CDbl(RegistrationKeyToDate) * CInt(6750)
            RegistrationKeyToDate = CDbl(RegistrationKeyToDate) / CInt(50)
            RegistrationKeyToDate = CDbl(RegistrationKeyToDate) - pPcCode
        Catch ex As Exception
            ' A key that is not numeric falls through here. The text "0" then fails the length
            ' test below.
            RegistrationKeyToDate = CStr(0)
        End Try
        ' Only an exact eight-character result passes. Any fractional remainder left by the
        ' division steps makes the string longer, and the key is rejected.
        If RegistrationKeyToDate.Length = 8 Then
            ' The year must be the current year or the next one, so keys for past years or
            ' far-future years are rejected.
            If CInt(RegistrationKeyToDate.Substring(0, 4)) >= Now.Year And CInt(RegistrationKeyToDate.Substring(0, 4)) < Now.Year + 2 Then
                ' The month must be above zero and below pConstProject.
                If CInt(RegistrationKeyToDate.Substring(4, 2)) > CInt(0) And CInt(RegistrationKeyToDate.Substring(4, 2)) < pConstProject Then
                    ' The day must be between 1 and 31. Impossible dates that pass this range
                    ' check are caught by CDate below.
                    If CInt(RegistrationKeyToDate.Substring(6, 2)) > CInt(0) And CInt(RegistrationKeyToDate.Substring(6, 2)) < CInt(32) Then
                        Try
                            RegistrationKeyToDate = RegistrationKeyToDate.Substring(0, 4) & "-" & RegistrationKeyToDate.Substring(4, 2) & "-" & RegistrationKeyToDate.Substring(6, 2)
                            RegistrationKeyToDate = CDate(RegistrationKeyToDate)
                        Catch ex As Exception                              ' there is no 30 February
                            pErrorFound = True
                        End Try
                    Else
                        pErrorFound = True
                    End If
                Else
                    pErrorFound = True
                End If
            Else
                pErrorFound = True
            End If
        Else
            pErrorFound = True
        End If

        ' Every rejected key converges here, so callers can treat 1900-01-01 as the single invalid
        ' marker.
        If pErrorFound Then RegistrationKeyToDate = CDate("1900-01-01")
    End Function
#End Region

#Region "General"
    ''' <summary>
    ''' Copies the grid's visible non-button columns into a DataTable and writes it cell by cell
    ''' into a new Excel workbook through interop. It then saves the workbook to the chosen path and
    ''' leaves Excel open and visible. intRows caps the exported rows, and 0 means all rows.
    ''' </summary>
    Public Sub ExportDatagridToExcel(ByRef grd As DataGridView, Optional ByVal intRows As Integer = 0, Optional ByVal strExcelFileName As String = "", Optional ByVal strTitle As String = "")
        ' An empty grid returns before the save dialog is shown.
        If grd.Columns.Count = 0 Or grd.Rows.Count = 0 Then Exit Sub

        Dim strFilePath As String = ""
        Dim saveFileDialog1 As New SaveFileDialog()
        With saveFileDialog1
            .Filter = "Excel 2007-2010 (*.xlsx)|*.xlsx|Excel 97-2003 (*.xls)|*.xls|CSV (Comma delimited) (*.csv)|*.csv"
            .FileName = strExcelFileName
        End With

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            strFilePath = saveFileDialog1.FileName
        Else
            ' Cancelling the dialog exits before Excel is started.
            Exit Sub
        End If

        Dim dataSet As New DataSet()
        dataSet.Tables.Add()
        For Each column As DataGridViewColumn In grd.Columns
            If column.Visible And TypeOf column Is DataGridViewButtonColumn = False Then
                ' Header texts become DataTable column names, so two visible columns with the same
                ' header text cannot both be added.
                dataSet.Tables(0).Columns.Add(grd.Columns(column.Index).HeaderText)
            End If
        Next

        Dim row As DataRow

        For currentRow As Integer = 0 To grd.RowCount - 1
            If intRows > 0 Then
                If currentRow >= intRows Then
                    Exit For
                End If
            End If

            row = dataSet.Tables(0).NewRow()

            ' columnIndex runs separately from the grid index because hidden and button columns
            ' are skipped. The DataTable columns are therefore packed with no gaps.
            Dim columnIndex As Integer = 0

            For Each column As DataGridViewColumn In grd.Columns
                If column.Visible And TypeOf column Is DataGridViewButtonColumn = False Then
                    row(columnIndex) = grd.Rows(currentRow).Cells(column.Index).Value
                    columnIndex += 1
                End If
            Next

            dataSet.Tables(0).Rows.Add(row)

        Next

        Dim app As New Excel.ApplicationClass()
        Dim book As Excel.Workbook = app.Workbooks.Add(Reflection.Missing.Value)
        Dim sheet As Excel.Worksheet = book.ActiveSheet

        Dim dataTable As DataTable = dataSet.Tables(0)
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim irow As Integer = 1

        ' With a title, the title goes on row 1, headers on row 3 and data from row 4. Without
        ' one, headers go on row 1 and data starts on row 2. In both cases j is incremented before
        ' the j + 1 row is written.
        If strTitle <> "" Then
            j = 2
            irow = 3
            app.Cells(1, 1) = strTitle
            Dim customRange As Excel.Range = app.Cells(1, 1)
            customRange.Font.Bold = True
            ' The title cell is merged across exactly as many columns as were exported.
            sheet.Range(sheet.Cells(1, 1), sheet.Cells(1, dataTable.Columns.Count)).Merge()
        End If

        For Each column As DataColumn In dataTable.Columns
            i = i + 1
            app.Cells(irow, i) = column.ColumnName
            Dim customRange As Excel.Range = app.Cells(irow, i)
            customRange.Font.Bold = True
            customRange.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

        Next

        For Each dataRow As DataRow In dataTable.Rows
            j = j + 1
            i = 0

            For Each column As DataColumn In dataTable.Columns
                i = i + 1
                Try
                    app.Cells(j + 1, i) = dataRow(column.ColumnName)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next
        Next

        sheet.Columns.AutoFit()

        Dim blOpend As Boolean = False
        Try
            Dim stream As FileStream = File.OpenWrite(strFilePath)
            stream.Close()
        Catch ex As Exception
            blOpend = False
        End Try

        ' An existing file is deleted first so that SaveAs writes to a free path. If the delete
        ' fails, for example because the file is open, the workbook is discarded and Excel is
        ' closed.
        If IO.File.Exists(strFilePath) Then
            Try
                File.Delete(strFilePath)
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical, "Attention")
                book.Close(False)
                app.Quit()
                Exit Sub
            End Try
        End If

        Try
            book.SaveAs(strFilePath)
            ' The saved file is reopened in the same Excel instance before it is shown, so the
            ' user sees the file on disk.
            app.Workbooks.Open(strFilePath)
            app.Visible = True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Attention")
            book.Close(False)
            app.Quit()
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Shows DownloadForm modally with the URL and destination, and blocks until the form closes.
    ''' The form is then disposed.
    ''' </summary>
    Public Sub DownloadFiles(ByVal strURL As String, ByVal strDestination As String, Optional ByVal fstrFtpUser As String = "", Optional ByVal fstrFtpPass As String = "")
        Dim dl As New DownloadForm

        dl.strAddress = strURL
        dl.strDestination = strDestination
        dl.ShowDialog()
        dl.Dispose()
    End Sub

    ''' <summary>
    ''' Stamps DateOut with the server's current time on every DelTitle row whose year and number,
    ''' written as digits and joined, equal the barcode. For example, DelYear 2024 with DelNo 15
    ''' matches "202415". LTRIM removes the padding that STR adds.
    ''' </summary>
    Public Sub DeliveryUpdateStatus(ByVal strBarc As String)
        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "UPDATE DelTitle SET DateOut = GETDATE() WHERE LTRIM(STR(DelYear))+LTRIM(STR(DelNo)) = @Barcode "

            .Parameters.AddWithValue("@Barcode", strBarc)

            ' The shared objConn is opened and closed here, so it must be closed when this is
            ' called.
            objConn.Open()

            Try
                .ExecuteNonQuery()
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try

            objConn.Close()
        End With
    End Sub
    ''' <summary>
    ''' Builds a barcode from individual key presses in the shared strBarcodeScaner buffer. The
    ''' buffer is acted on and then reset only when Enter arrives.
    ''' </summary>
    Public Sub GetBarcodeFromScaner(ByVal keyData As System.Windows.Forms.Keys)
        Try
            If keyData <> Keys.Enter Then
                ' Key values that cannot be converted to a character throw, and are ignored
                ' without being added.
                strBarcodeScaner += Convert.ToChar(keyData).ToString()
            End If
        Catch ex As Exception

        End Try

        If keyData = Keys.Enter Then
            ' A scan must be framed by "A" at both ends. For example, "A202415A" gives "202415". A
            ' frame alone, such as "AA", is dropped, and the buffer is cleared on every Enter
            ' whatever it held.
            If strBarcodeScaner.StartsWith("A") And strBarcodeScaner.EndsWith("A") Then
                If strBarcodeScaner.Length > 2 Then
                    strBarcodeScaner = strBarcodeScaner.Substring(1, strBarcodeScaner.Length - 2)
                    DeliveryUpdateStatus(strBarcodeScaner)
                End If

                strBarcodeScaner = ""
            Else
                strBarcodeScaner = ""
            End If
        End If

    End Sub
    Public Function GetWebsiteFiles(ByVal strPath As String, ByVal strFtpUser As String, ByVal strFtpPass As String) As List(Of String)
        Dim Listing As New List(Of String)

        Dim request As FtpWebRequest = WebRequest.Create("ftp://" & strPath)

        request.Credentials = New NetworkCredential(strFtpUser, strFtpPass) 'ALWAYS NEED TO SET CREDENTIALS
        request.Method = WebRequestMethods.Ftp.ListDirectoryDetails ' LIST 
        Try
            Using response As WebResponse = request.GetResponse()
                Using responseReader As New StreamReader(response.GetResponseStream())
                    Dim sLine As String = responseReader.ReadLine()

                    Do While Not sLine Is Nothing

                        Listing.Add(sLine)
                        sLine = responseReader.ReadLine
                    Loop
                End Using
            End Using

        Catch ex As Exception
            MsgBox(ex.Message)
            Listing.Clear()
        End Try
        request = Nothing
        Return Listing
    End Function
    ''' <summary>
    ''' Any failure, such as a missing file or a login refusal, is shown to the user and not passed
    ''' back to the caller.
    ''' </summary>
    Public Sub DeleteFTPFile(ByVal strFilePath As String, ByVal strFtpUser As String, ByVal strFtpPass As String)
        Try
            Dim DeleteRequest As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create("ftp://" & strFilePath), FtpWebRequest)
            DeleteRequest.Credentials = New System.Net.NetworkCredential(strFtpUser, strFtpPass) 'ALWAYS NEED TO SET CREDENTIALS
            DeleteRequest.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
            DeleteRequest.UseBinary = True
            Dim postResponse As FtpWebResponse = DeleteRequest.GetResponse()
            Dim returnMsg As FtpStatusCode = postResponse.StatusCode
            postResponse.Close()
            DeleteRequest = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Every failure is swallowed without a message, so callers cannot tell whether the directory
    ''' was created or already existed.
    ''' </summary>
    Public Sub CreateDirectoryFTP(ByVal strDirectoryPath As String, ByVal strFtpUser As String, ByVal strFtpPass As String)
        Try
            Dim CreateRequest As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create("ftp://" & strDirectoryPath), FtpWebRequest)
            CreateRequest.Credentials = New System.Net.NetworkCredential(strFtpUser, strFtpPass) 'ALWAYS NEED TO SET CREDENTIALS
            CreateRequest.Method = System.Net.WebRequestMethods.Ftp.MakeDirectory
            CreateRequest.UseBinary = True
            Dim postResponse As FtpWebResponse = CreateRequest.GetResponse()
            Dim returnMsg As FtpStatusCode = postResponse.StatusCode
            postResponse.Close()
            CreateRequest = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' If the request fails, the message is shown and the function exits. It then returns the
    ''' default Date value rather than throwing.
    ''' </summary>
    Public Function GetFTPFileLastModifiedDate(ByVal strFilePath As String, ByVal strFtpUser As String, ByVal strFtpPass As String) As Date
        Dim CreateRequest As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create("ftp://" & strFilePath), FtpWebRequest)
        CreateRequest.Credentials = New System.Net.NetworkCredential(strFtpUser, strFtpPass) 'ALWAYS NEED TO SET CREDENTIALS
        CreateRequest.Method = System.Net.WebRequestMethods.Ftp.GetDateTimestamp
        Dim postResponse As FtpWebResponse

        Try
            postResponse = CreateRequest.GetResponse()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try

        Dim lastModified As Date = postResponse.LastModified
        postResponse.Close()
        Return lastModified
    End Function
    '***************************************************************
    Public Function GetEmpName(ByVal intEmpNo As Integer) As String
        ' ExecuteScalar gives Nothing when no employee matches, and Convert.ToString turns that
        ' into "". An unknown number and a SQL error therefore both yield an empty name.
        GetEmpName = ""

        Dim sqlCmd As New SqlCommand
        With sqlCmd
            .Connection = objConn
            .CommandText = "SELECT EmpName FROM  Employees WHERE EmpNo = @EmpNo "
            With .Parameters
                .AddWithValue("@EmpNo", intEmpNo)
            End With

            Try
                objConn.Open()
                GetEmpName = Convert.ToString(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
                GetEmpName = ""
            End Try
            objConn.Close()
        End With
    End Function

    ''' <summary>
    ''' Existence is inferred from a directory listing that succeeds. Any exception, including a
    ''' network or credential failure, is reported as False.
    ''' </summary>
    Public Function CheckFtpDirectoryExist(ByVal strDirectoryPath As String, ByVal strFtpUser As String, ByVal strFtpPass As String) As Boolean
        Dim bFound As Boolean = False
        Dim CreateRequest As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create("ftp://" & strDirectoryPath), FtpWebRequest)
        CreateRequest.Credentials = New System.Net.NetworkCredential(strFtpUser, strFtpPass) 'ALWAYS NEED TO SET CREDENTIALS
        CreateRequest.Method = System.Net.WebRequestMethods.Ftp.ListDirectory
        CreateRequest.UseBinary = True

        Try
            Dim postResponse As FtpWebResponse = CreateRequest.GetResponse()
            postResponse.Close()
            CreateRequest = Nothing

            bFound = True
        Catch ex As Exception
            bFound = False
        End Try

        Return bFound
    End Function
    ''' <summary>
    ''' pDriveLetter must end with a separator. For example, "D:\" gives the folder
    ''' "D:\LorrofenBackup\". The query's rows are written as comma-separated lines, and Explorer
    ''' opens on the folder if at least one row was written.
    ''' </summary>
    Public Sub ExportDataToCSVFile(ByVal pDriveLetter As String, ByVal pFileName As String, ByVal pQueryString As String)
        Dim pCSVFilesFolderName As String = pDriveLetter & "LorrofenBackup\"
        Dim pCSVFileNameExt As String = ".csv"
        If Not My.Computer.FileSystem.DirectoryExists(pCSVFilesFolderName) Then My.Computer.FileSystem.CreateDirectory(pCSVFilesFolderName)
        ' Later writes append, so an old file must be removed first or the new rows would be added
        ' to its end.
        If My.Computer.FileSystem.FileExists(pCSVFilesFolderName & "\" & pFileName & pCSVFileNameExt) Then
            Try
                My.Computer.FileSystem.DeleteFile(pCSVFilesFolderName & "\" & pFileName & pCSVFileNameExt)
            Catch ex As Exception
                MsgBox("File already in use")
                Exit Sub
            End Try
        End If

        Dim sqlDataAdapter As New SqlDataAdapter
        Dim sqlDataTable As New DataTable

        With sqlDataAdapter
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = pQueryString
            End With

            Try
                ' After a SQL error the table stays empty, so no file is created.
                .Fill(sqlDataTable)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With

        Dim pRecordCount As Integer = 0
        With sqlDataTable
            For i As Integer = 0 To .Rows.Count - 1
                Dim pRecord As String = ""
                Dim pCurrRow As String = ""
                For j As Integer = 0 To .Columns.Count - 1
                    ' The header line is collected only while the first row is processed. An empty
                    ' result therefore produces neither a header nor a file.
                    If i = 0 Then pRecord = pRecord & .Columns(j).Caption & ", "
                    Dim pCurrFieldText As String = .Rows(i).Item(j).ToString
                    ' Commas and line breaks inside values become spaces, since fields are written
                    ' without quoting.
                    pCurrFieldText = pCurrFieldText.Replace(",", " ")
                    pCurrFieldText = pCurrFieldText.Replace(Environment.NewLine, " ")
                    pCurrRow = pCurrRow & pCurrFieldText & ", "
                Next j
                If i = 0 Then
                    pRecord = pRecord.Substring(0, pRecord.Length - 2)
                    ' The header is appended with ASCII encoding, while each data row is appended
                    ' with UTF-8.
                    My.Computer.FileSystem.WriteAllText(pCSVFilesFolderName & "\" & pFileName & pCSVFileNameExt, pRecord & vbCrLf, True, System.Text.Encoding.ASCII)
                End If
                ' The last two characters, the trailing comma and space, are cut off before the
                ' row is written.
                pCurrRow = pCurrRow.Substring(0, pCurrRow.Length - 2)
                My.Computer.FileSystem.WriteAllText(pCSVFilesFolderName & "\" & pFileName & pCSVFileNameExt, pCurrRow & vbCrLf, True, System.Text.Encoding.UTF8)
                pRecordCount = pRecordCount + 1
            Next i
        End With
        If pRecordCount > 0 Then Process.Start("explorer.exe", pCSVFilesFolderName)
    End Sub

#End Region


End Module

Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Security.Cryptography
Imports System.Text

Partial Module Module1

    ''' <summary>
    ''' Named values of pLocType (Configure "LocType").
    ''' </summary>
    Public Enum xLocType
        xBranch_SubStore = 1
    End Enum

#Region "Cash Drawer and Customer Display"
    ''' <summary>
    ''' Opens the cash drawer when the drawer is enabled (config 18). It is kicked through the
    ''' serial port DrawerPort with the ESC p pulse.
    ''' </summary>
    Public Sub pOpenCashDrawer()
        If pCurrentConfig.Substring(18, 1) <> "1" Then Exit Sub
        Try
            WriteSerialPort(pDTConfig.Rows(0).Item("DrawerPort").ToString, Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))
        Catch ex As Exception
            MsgBox("The cash drawer did not open." & vbCrLf & ex.Message, MsgBoxStyle.Information, "Attention")
        End Try
    End Sub

    ''' <summary>
    ''' Shows two lines on the customer pole display (20 characters each) through the serial port
    ''' DisplayPort, when the display is enabled (config 27). A display that cannot be reached is
    ''' left alone.
    ''' </summary>
    Public Sub pFillCustemerDisplay(ByVal strLine1 As String, ByVal strLine2 As String)
        If pCurrentConfig.Substring(27, 1) <> "1" Then Exit Sub
        strLine1 = (strLine1 & "").PadRight(20).Substring(0, 20)
        strLine2 = (strLine2 & "").PadLeft(20)
        strLine2 = strLine2.Substring(strLine2.Length - 20)
        Try
            ' Form feed clears the display and puts the cursor on the first line.
            WriteSerialPort(pDTConfig.Rows(0).Item("DisplayPort").ToString, vbFormFeed & strLine1 & strLine2)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WriteSerialPort(ByVal strPortName As String, ByVal strData As String)
        SyncLock ComPort1
            If ComPort1.IsOpen Then ComPort1.Close()
            With ComPort1
                .PortName = strPortName
                .BaudRate = 9600
                .Parity = IO.Ports.Parity.None
                .DataBits = 8
                .StopBits = IO.Ports.StopBits.One
                .Encoding = Encoding.GetEncoding(28591)
                .WriteTimeout = 2000
                .Open()
                Try
                    .Write(strData)
                Finally
                    .Close()
                End Try
            End With
        End SyncLock
    End Sub
#End Region

#Region "Rounding"
    ''' <summary>
    ''' Rounds an amount in local currency to the step RoundValue of this workstation when
    ''' rounding is on (config 38), or always when blnAlways. It goes up when the step is reached
    ''' by adding at most RoundUpPer % of a step, else down when at most RoundDownPer % of a step
    ''' is dropped; otherwise it is left as it is.
    ''' </summary>
    Public Function RoundAmountUpDown(ByVal decAmount As Decimal, ByVal blnAlways As Boolean) As Decimal
        If Not blnAlways AndAlso pCurrentConfig.Substring(38, 1) <> "1" Then Return decAmount
        If pDTConfig.Rows.Count = 0 Then Return decAmount
        With pDTConfig.Rows(0)
            Return RoundToStep(decAmount, Val(.Item("RoundValue") & ""), IIf(IsDBNull(.Item("RoundUpPer")), 50, .Item("RoundUpPer")), IIf(IsDBNull(.Item("RoundDownPer")), 50, .Item("RoundDownPer")))
        End With
    End Function

    ''' <summary>
    ''' Rounds to the nearest multiple of objRoundValue: up from dblPercent % of a step, else down.
    ''' </summary>
    Public Function RoundAmountValueUpDown(ByVal decAmount As Decimal, ByVal objRoundValue As Object, ByVal dblPercent As Double) As Decimal
        Return RoundToStep(decAmount, Val(objRoundValue & ""), 100 - dblPercent, dblPercent)
    End Function

    Private Function RoundToStep(ByVal decAmount As Decimal, ByVal decStep As Decimal, ByVal decUpPer As Decimal, ByVal decDownPer As Decimal) As Decimal
        If decStep <= 0 Then Return decAmount
        Dim decRest As Decimal = Math.Abs(decAmount) Mod decStep
        If decRest = 0 Then Return decAmount
        Dim decBase As Decimal = Math.Abs(decAmount) - decRest
        Dim decResult As Decimal
        If (decStep - decRest) * 100 <= decUpPer * decStep Then
            decResult = decBase + decStep
        ElseIf decRest * 100 <= decDownPer * decStep Then
            decResult = decBase
        Else
            Return decAmount
        End If
        Return IIf(decAmount < 0, -decResult, decResult)
    End Function
#End Region

#Region "Licence"
    ''' <summary>
    ''' This computer's code, kept as Licenses.CodeNo: the serial number of the system volume. ""
    ''' when the machine gives none, which the registration check refuses.
    ''' </summary>
    Public Function GetHardwareSerialNbrs() As String
        If pStrHardwareSerialNbrs <> "" Then Return pStrHardwareSerialNbrs
        Try
            Dim intSerial As Integer = 0
            Dim strRoot As String = Path.GetPathRoot(Environment.SystemDirectory)
            If GetVolumeInformation(strRoot, Nothing, 0, intSerial, 0, 0, Nothing, 0) <> 0 AndAlso intSerial <> 0 Then
                pStrHardwareSerialNbrs = CStr(CUInt(intSerial And &HFFFFFFFFL))
            End If
        Catch ex As Exception
            pStrHardwareSerialNbrs = ""
        End Try
        Return pStrHardwareSerialNbrs
    End Function

    Private Declare Auto Function GetVolumeInformation Lib "kernel32" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As StringBuilder, ByVal nVolumeNameSize As Integer, _
        ByRef lpVolumeSerialNumber As Integer, ByVal lpMaximumComponentLength As Integer, ByVal lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As StringBuilder, ByVal nFileSystemNameSize As Integer) As Integer

    ''' <summary>
    ''' The activation key of a computer code. It is made only by the supplier's own key scheme,
    ''' which this program does not hold, so it gives no key.
    ''' </summary>
    Public Function SerialNoToActivateKey(ByVal strCode As String) As String
        Throw New NotSupportedException("Activation keys are given by the supplier only.")
    End Function

    ''' <summary>
    ''' The time between now and dtTarget, earlier or later, as "hh:mm:ss", with the days in front
    ''' when there are any.
    ''' </summary>
    Public Function GetCountDownHourMinuteSecond(ByVal dtTarget As Date) As String
        Dim tsSpan As TimeSpan = dtTarget - Now
        If tsSpan.Ticks < 0 Then tsSpan = tsSpan.Negate
        GetCountDownHourMinuteSecond = tsSpan.Hours.ToString("00") & ":" & tsSpan.Minutes.ToString("00") & ":" & tsSpan.Seconds.ToString("00")
        If tsSpan.Days > 0 Then GetCountDownHourMinuteSecond = tsSpan.Days & IIf(tsSpan.Days = 1, " Day ", " Days ") & GetCountDownHourMinuteSecond
    End Function
#End Region

#Region "Updates"
    ''' <summary>
    ''' Compares this program with the one in the update folder of the FTP server
    ''' (Software_Updates/ProductName). With blnGetLatestVersion a newer one is downloaded next to
    ''' this program and takes its place at the next start. Runs on a worker thread: the outcome is
    ''' given in strStatus, and messages are shown only when not blnSilentMode.
    ''' </summary>
    Public Sub CheckSoftwareVersionUpdateOnline(ByVal blnGetLatestVersion As Boolean, ByVal blnSilentMode As Boolean, ByRef strStatus As String)
        Dim strFolder As String = pFtpDefaultAddress & "/Software_Updates/" & Application.ProductName
        Dim strFileName As String = Path.GetFileName(Application.ExecutablePath)
        Try
            Dim request As FtpWebRequest = WebRequest.Create("ftp://" & strFolder & "/" & strFileName)
            request.Credentials = New NetworkCredential(pFtpDefaultLogin, pFtpDefaultPassword)
            request.Method = WebRequestMethods.Ftp.GetDateTimestamp
            Dim dtServerVersion As Date
            Using response As FtpWebResponse = request.GetResponse()
                dtServerVersion = response.LastModified
            End Using

            If dtServerVersion <= pSoftwareCurrentVersionDate Then
                strStatus = Application.ProductName & " " & pSoftwareCurrentVersion & " - Software is up to date"
            ElseIf Not blnGetLatestVersion Then
                strStatus = Application.ProductName & " - A new version of " & Format(dtServerVersion, "yyyy-MM-dd HH:mm") & " is available"
            Else
                Dim strNewFile As String = Application.ExecutablePath & ".new"
                Dim download As FtpWebRequest = WebRequest.Create("ftp://" & strFolder & "/" & strFileName)
                download.Credentials = New NetworkCredential(pFtpDefaultLogin, pFtpDefaultPassword)
                download.Method = WebRequestMethods.Ftp.DownloadFile
                download.UseBinary = True
                Using response As FtpWebResponse = download.GetResponse(), fs As New FileStream(strNewFile, FileMode.Create)
                    response.GetResponseStream().CopyTo(fs)
                End Using
                ' A running program can be renamed but not overwritten.
                If File.Exists(Application.ExecutablePath & ".old") Then File.Delete(Application.ExecutablePath & ".old")
                File.Move(Application.ExecutablePath, Application.ExecutablePath & ".old")
                File.Move(strNewFile, Application.ExecutablePath)
                SystemNeedRestart = True
                strStatus = Application.ProductName & " - The new version is installed, restart the program to use it"
            End If
        Catch ex As Exception
            strStatus = Application.ProductName & " - Update failed: " & ex.Message
        End Try
        If Not blnSilentMode Then MsgBox(strStatus, MsgBoxStyle.Information, "Software Update")
    End Sub

    ''' <summary>
    ''' Restores a file compressed before it was sent (GZip), e.g. "data.zip" to "data.EXE".
    ''' </summary>
    Public Sub DecompressFile(ByVal strSourceFile As String, ByVal strDestFile As String)
        Using fsSource As New FileStream(strSourceFile, FileMode.Open, FileAccess.Read), _
              gzStream As New GZipStream(fsSource, CompressionMode.Decompress), _
              fsDest As New FileStream(strDestFile, FileMode.Create)
            gzStream.CopyTo(fsDest)
        End Using
    End Sub

    ' Update Data: asks the website (registry "Address") to take this database's suppliers, stock
    ' and sales.
    Public Sub UpdateSuppliers()
        CallUpdateAddress("Suppliers")
    End Sub

    Public Sub UpdateStock()
        CallUpdateAddress("Stock")
    End Sub

    Public Sub UpdateSales()
        CallUpdateAddress("Sales")
    End Sub

    Private Sub CallUpdateAddress(ByVal strData As String)
        Dim strAddress As String = (pUpdateAddress & "").Trim.TrimEnd("/"c)
        If strAddress = "" Then Exit Sub
        If Not strAddress.Contains("://") Then strAddress = "http://" & strAddress
        If RunAPIURL(strAddress & "/Update" & strData & "?Database=" & Uri.EscapeDataString(pDatabaseName)) = False Then
            MsgBox("Update " & strData & " failed: " & strAddress & " did not answer.", MsgBoxStyle.Information, "Update Data")
        End If
    End Sub
#End Region

#Region "Text and Pictures"
    ''' <summary>
    ''' Comparison that ignores case: the built-in administrator's name and password are taken in
    ''' any case, as the login's callers lower-case what was typed.
    ''' </summary>
    Public Function CompareStr(ByVal str1 As String, ByVal str2 As String) As Boolean
        Return String.Compare(str1, str2, StringComparison.OrdinalIgnoreCase) = 0
    End Function

    ''' <summary>
    ''' The MD5 of the text (UTF-8) as 32 lower-case hex digits, as Security.Password keeps it.
    ''' </summary>
    Public Function ConvertStringToMD5(ByVal strText As String) As String
        Dim bytHash() As Byte
        Using md5 As MD5 = MD5.Create()
            bytHash = md5.ComputeHash(Encoding.UTF8.GetBytes(strText & ""))
        End Using
        Dim sbResult As New StringBuilder
        For Each b As Byte In bytHash
            sbResult.Append(b.ToString("x2"))
        Next
        Return sbResult.ToString
    End Function

    Public Function ChangeTextToUpperLowerCase(ByVal txtString As String)

        ' Splitting on single spaces and skipping empty pieces collapses runs of spaces, e.g. "
        ' jOHN   smith " becomes "John Smith". A one-letter word works because Substring(1, 0) is
        ' empty.
        Dim strS() As String = txtString.Split(" ")
        Dim strTrim As String = ""
        For Each s As String In strS
            If s.Trim = "" Then Continue For

            s = s.Substring(0, 1).ToUpper & s.Substring(1, s.Length - 1).ToLower
            strTrim += (s + " ")
        Next

        If strTrim.EndsWith(" ") Then strTrim = strTrim.Substring(0, strTrim.Length - 1)

        Return strTrim

    End Function

    ''' <summary>
    ''' Writes two uppercase hex digits per byte with no separator: {0x0A, 0xFF} gives "0AFF".
    ''' </summary>
    Public Function FormatBytes(ByVal bytes As Byte()) As String

        Dim strRes As String = ""
        For Each Item As Byte In bytes
            strRes += String.Format("{0:X2}", Item)
        Next

        Return strRes

    End Function

    Public Function ConvertImageToByte(ByVal img As Image) As Byte()
        Using ms As New MemoryStream
            img.Save(ms, Imaging.ImageFormat.Jpeg)
            Return ms.ToArray
        End Using
    End Function

    ''' <summary>
    ''' The image fitted into size, keeping its proportions when blnKeepAspect.
    ''' </summary>
    Public Function ResizeImage(ByVal img As Image, ByVal size As Size, ByVal blnKeepAspect As Boolean) As Image
        Dim intWidth As Integer = size.Width
        Dim intHeight As Integer = size.Height
        If blnKeepAspect Then
            Dim dblScale As Double = Math.Min(size.Width / img.Width, size.Height / img.Height)
            intWidth = Math.Max(1, CInt(img.Width * dblScale))
            intHeight = Math.Max(1, CInt(img.Height * dblScale))
        End If
        Dim bmp As New Bitmap(intWidth, intHeight)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(img, 0, 0, intWidth, intHeight)
        End Using
        Return bmp
    End Function
#End Region

End Module

' Stand-in for the program's FTP server (the one behind appserver.example and updates.example):
' a small FTP server on 127.0.0.1 serving one folder to one login. It lists folders in the MS-DOS
' style of that server (date and time in the first 17 columns, then <DIR> or the size, the name
' from column 40), which Backup's Update Data and the FTP Server form read by fixed columns; the
' Debian FTP servers list in another layout.
' Usage: mono FtpServer.exe ROOT USER PASSWORD [PORT]   (PORT defaults to 21)
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module FtpServer
    Private strRoot, strUser, strPassword As String

    Sub Main(ByVal args() As String)
        strRoot = Path.GetFullPath(args(0))
        strUser = args(1)
        strPassword = args(2)
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 3, CInt(args(3)), 21))
        listener.Start()
        Console.WriteLine("listening")
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Dim cnn As New Session With {.Client = client}
        Using client
            cnn.Reader = New StreamReader(client.GetStream(), Encoding.UTF8)
            cnn.Writer = New StreamWriter(client.GetStream(), New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
            cnn.Reply("220 Alvetra FTP")
            Try
                Do
                    Dim strLine As String = cnn.Reader.ReadLine()
                    If strLine Is Nothing OrElse Not cnn.Command(strLine) Then Exit Do
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub

    Private Class Session
        Public Client As TcpClient
        Public Reader As StreamReader
        Public Writer As StreamWriter
        Private strCwd As String = "/"
        Private blnLogged As Boolean
        Private strGivenUser As String
        Private pasv As TcpListener

        Public Sub Reply(ByVal strText As String)
            Writer.WriteLine(strText)
        End Sub

        ' Runs one command; False ends the session.
        Public Function Command(ByVal strLine As String) As Boolean
            Dim intSpace As Integer = strLine.IndexOf(" "c)
            Dim strCmd As String = If(intSpace < 0, strLine, strLine.Substring(0, intSpace)).ToUpperInvariant()
            Dim strArg As String = If(intSpace < 0, "", strLine.Substring(intSpace + 1))
            If Not blnLogged And strCmd <> "USER" And strCmd <> "PASS" And strCmd <> "QUIT" Then
                Reply("530 Not logged in.")
                Return True
            End If
            Dim strLocal As String = LocalPath(strArg)
            Select Case strCmd
                Case "USER" : strGivenUser = strArg : Reply("331 Password required for " & strArg & ".")
                Case "PASS"
                    blnLogged = (strGivenUser = strUser And strArg = strPassword)
                    Reply(If(blnLogged, "230 User logged in.", "530 User cannot log in."))
                Case "SYST" : Reply("215 Windows_NT")
                Case "PWD", "XPWD" : Reply("257 """ & strCwd & """ is current directory.")
                Case "CWD"
                    If Directory.Exists(strLocal) Then
                        strCwd = VirtualPath(strArg)
                        Reply("250 CWD command successful.")
                    Else
                        Reply("550 The system cannot find the file specified.")
                    End If
                Case "CDUP" : strCwd = VirtualPath("..") : Reply("250 CWD command successful.")
                Case "TYPE", "OPTS", "MODE", "STRU", "NOOP" : Reply("200 Command okay.")
                Case "PASV"
                    pasv = New TcpListener(IPAddress.Loopback, 0)
                    pasv.Start()
                    Dim intPort As Integer = CType(pasv.LocalEndpoint, IPEndPoint).Port
                    Reply("227 Entering Passive Mode (127,0,0,1," & (intPort \ 256) & "," & (intPort Mod 256) & ").")
                Case "EPSV"
                    pasv = New TcpListener(IPAddress.Loopback, 0)
                    pasv.Start()
                    Reply("229 Entering Extended Passive Mode (|||" & CType(pasv.LocalEndpoint, IPEndPoint).Port & "|)")
                Case "LIST", "NLST"
                    If strArg.StartsWith("-") Then strLocal = LocalPath("")
                    If Not Directory.Exists(strLocal) And Not File.Exists(strLocal) Then
                        Reply("550 The system cannot find the file specified.")
                    Else
                        Dim sb As New StringBuilder
                        Dim lstEntries As New List(Of FileSystemInfo)
                        If Directory.Exists(strLocal) Then lstEntries.AddRange(New DirectoryInfo(strLocal).GetFileSystemInfos()) Else lstEntries.Add(New FileInfo(strLocal))
                        For Each fi As FileSystemInfo In lstEntries
                            If strCmd = "NLST" Then
                                sb.Append(fi.Name & vbCrLf)
                            Else
                                Dim strSize As String = If(TypeOf fi Is DirectoryInfo, "      <DIR>         ", CType(fi, FileInfo).Length.ToString().PadLeft(20))
                                sb.Append(fi.LastWriteTime.ToString("MM-dd-yy  hh:mmtt", CultureInfo.InvariantCulture) & " " & strSize & " " & fi.Name & vbCrLf)
                            End If
                        Next
                        Dim bytList As Byte() = Encoding.UTF8.GetBytes(sb.ToString())
                        Transfer(Sub(s) s.Write(bytList, 0, bytList.Length))
                    End If
                Case "RETR"
                    If File.Exists(strLocal) Then
                        Transfer(Sub(s)
                                     Using f As FileStream = File.OpenRead(strLocal)
                                         f.CopyTo(s)
                                     End Using
                                 End Sub)
                    Else
                        Reply("550 The system cannot find the file specified.")
                    End If
                Case "STOR"
                    Transfer(Sub(s)
                                 Using f As FileStream = File.Create(strLocal)
                                     s.CopyTo(f)
                                 End Using
                             End Sub)
                Case "DELE"
                    If File.Exists(strLocal) Then File.Delete(strLocal) : Reply("250 DELE command successful.") Else Reply("550 The system cannot find the file specified.")
                Case "MKD", "XMKD"
                    If Directory.Exists(strLocal) Or File.Exists(strLocal) Then
                        Reply("550 Cannot create a file when that file already exists.")
                    Else
                        Directory.CreateDirectory(strLocal)
                        Reply("257 """ & VirtualPath(strArg) & """ directory created.")
                    End If
                Case "RMD", "XRMD"
                    If Directory.Exists(strLocal) Then Directory.Delete(strLocal, True) : Reply("250 RMD command successful.") Else Reply("550 The system cannot find the file specified.")
                Case "MDTM", "SIZE"
                    If Not File.Exists(strLocal) Then
                        Reply("550 The system cannot find the file specified.")
                    ElseIf strCmd = "MDTM" Then
                        Reply("213 " & File.GetLastWriteTimeUtc(strLocal).ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture))
                    Else
                        Reply("213 " & New FileInfo(strLocal).Length)
                    End If
                Case "QUIT" : Reply("221 Goodbye.") : Return False
                ' Any other command, PORT among them, gets 502, so this stub moves data only over
                ' PASV or EPSV; an FTP server that follows the standard also accepts PORT for
                ' active-mode transfers.
                Case Else : Reply("502 Command not implemented.")
            End Select
            Return True
        End Function

        ' Runs one transfer on the passive data connection.
        Private Sub Transfer(ByVal work As Action(Of Stream))
            If pasv Is Nothing Then
                Reply("425 Use PASV first.")
                Return
            End If
            Reply("125 Data connection already open; Transfer starting.")
            Using data As TcpClient = pasv.AcceptTcpClient()
                work(data.GetStream())
            End Using
            pasv.Stop()
            pasv = Nothing
            Reply("226 Transfer complete.")
        End Sub

        ' "/a/b" from the current folder and a path the client sent.
        Private Function VirtualPath(ByVal strArg As String) As String
            Dim lstParts As New List(Of String)
            Dim strFull As String = If(strArg.StartsWith("/"), strArg, strCwd & "/" & strArg)
            For Each strPart As String In strFull.Split("/"c)
                If strPart = ".." Then
                    If lstParts.Count > 0 Then lstParts.RemoveAt(lstParts.Count - 1)
                ElseIf strPart <> "" And strPart <> "." Then
                    lstParts.Add(strPart)
                End If
            Next
            Return "/" & String.Join("/", lstParts)
        End Function

        Private Function LocalPath(ByVal strArg As String) As String
            Return Path.Combine(strRoot, VirtualPath(strArg).TrimStart("/"c))
        End Function
    End Class
End Module

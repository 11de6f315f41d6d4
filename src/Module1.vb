' Holds the program's shared state: registry-backed connection settings, SQL connections, session
' values, entity-type codes, colour preferences and small helpers. At startup,
' checkSoftwareFirstInstalation tests whether five required values exist under
' strWindowsRegistryKey. GetWindowsRegistryKey then reads each value into a module field, or
' writes a default when the value is absent, and ChangeConnection builds the FirstConn and objConn
' connection strings from the resulting server, instance and credential fields. When the OServer
' value flags several servers, GetOtherServerNames shows a modal picker whose grid handlers
' overwrite OriginalServer before any connection string is built. The remaining helpers query
' through objConn, resolve host names, recolour control trees and turn flag strings into text.
Imports Alvetra.ModuleEncryptDecrypt
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Threading.Thread
Imports System.Data.DataTableExtensions
Imports System.Linq
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports System.IO.Ports

Module Module1
    ''' <summary>
    ''' Full path including the hive name, which is the form My.Computer.Registry.GetValue and
    ''' SetValue expect; every registry read and write in this module targets this one key.
    ''' </summary>
    Public strWindowsRegistryKey As String = "HKEY_LOCAL_MACHINE\Software\Velvolix\Alvetra\Key"

    ''' <summary>
    ''' Passphrase given to EncryptString and DecryptString for the Username and Password registry
    ''' values, but only while ConnectionIsEncrypted is True.
    ''' </summary>
    Public pEncryptPassPhrase = "<ENCRYPTION_PASSPHRASE>"
    Public pServerDomainName As String = "appserver.example"
    Public pMyAdminPcName As String = "devpc\devuser"
    Public pAdminUsername As String = "admin"
    Public pAdminPassword As String = "<ADMIN_PASSWORD>"
    Public pTrustedDevideId As String = "<TRUSTED_DEVICE_ID>"

    Public pDemoUsername As String = "DemoAccount"
    Public pDemoPassword As String = "<DEMO_PASSWORD>"
    Public pRegistrationDaysNotification As Integer = 15
    Public pAdminUsername2 As String = "admin"
    ''' <summary>
    ''' The suffix is the month followed by the day with no zero padding, so month 3, day 7 appends
    ''' "37" and month 11, day 12 appends "1112". It is computed once, when the module initializes,
    ''' and does not change if the program runs past midnight.
    ''' </summary>
    Public pAdminPassword2 As String = "<ADMIN_PASSWORD_PREFIX>" & Now.Month & Now.Day
    ''' <summary>
    ''' Copies pServerDomainName once at module initialization; field initializers run in
    ''' declaration order, so it sees the value above, and later changes to pServerDomainName do not
    ''' reach it.
    ''' </summary>
    Public pFtpDefaultAddress As String = pServerDomainName
    Public pFtpDefaultLogin As String = "alvetra"
    Public pFtpDefaultPassword As String = "<FTP_PASSWORD>"

    ''' <summary>
    ''' These five fields are filled by ChangeConnection, and pServerInstance is appended directly
    ''' to the server name when connection strings are built.
    ''' </summary>
    Public pServerName As String = ""
    Public pServerInstance As String = ""
    Public pDatabaseName As String = ""
    Public pDbUserName As String = ""
    Public pDbPassword As String = ""
    Public updateDatabaseEveryMinutes As Integer = 5

    ''   Software Infos
    '   Software Infos variables Begin
    
    Public Const pConstOther As Integer = 1
    ''' <summary>
    ''' Consecutive codes continue from pConstOther = 1 up to 31. Being Const, they are compiled
    ''' into every place that uses them, so each new code needs its own unused value and existing
    ''' values must keep their numbers.
    ''' </summary>
    Public Const pConstPartner As Integer = 2
    Public Const pConstEmployee As Integer = 3
    Public Const pConstSalesman As Integer = 4
    Public Const pConstClient As Integer = 5
    Public Const pConstOrganization As Integer = 6
    Public Const pConstSupplier As Integer = 7
    Public Const pConstPurchase As Integer = 8
    Public Const pConstReturn As Integer = 9
    Public Const pConstSale As Integer = 10
    Public Const pConstWarehouseTransfer As Integer = 11
    Public Const pConstItem As Integer = 12
    Public Const pConstProject As Integer = 13
    Public Const pConstChartAcc As Integer = 14
    Public Const pConstJournal As Integer = 15
    Public Const pConstBankInOut As Integer = 16
    Public Const pConstCheck As Integer = 17
    Public Const pConstReceipt As Integer = 18
    Public Const pConstPayment As Integer = 19
    Public Const pConstExpense As Integer = 20
    Public Const pConstInventory As Integer = 21
    Public Const pConstLabTest As Integer = 22
    Public Const pConstFormula As Integer = 23
    Public Const pConstProforma As Integer = 24
    Public Const pConstOrder As Integer = 25
    Public Const pConstSaleOrder As Integer = 26
    Public Const pConstProduction As Integer = 27
    Public Const pConstDelivery As Integer = 28
    Public Const pConstRFQ As Integer = 29
    Public Const pConstRecurService As Integer = 30
    Public Const pConstTask As Integer = 31


    Public pStrHardwareSerialNbrs As String = ""

    Public PcName As String = My.Computer.Name
    Public pSoftwareCurrentVersion As String = My.Application.Info.Version.ToString
    ''' <summary>
    ''' Last-write time of the running executable, read once at module initialization.
    ''' </summary>
    Public pSoftwareCurrentVersionDate As DateTime = IO.File.GetLastWriteTime(Application.ExecutablePath)
    Public pCurrentUserName As String = ""
    Public pCurrentConfig As String = ""
    Public pContraIndic As String = ""
    Public pContraName As String = ""
    Public pUserAdmin As Boolean = False
    '   Software Infos variables End

    '   Databases variables Begin
    Public OriginalServer As String = ""
    Public OriginalDatabase As String = ""
    ''' <summary>
    ''' Default login and password. GetWindowsRegistryKey replaces them with the Username and
    ''' Password registry values when those exist, and writes these defaults to the registry when
    ''' they do not.
    ''' </summary>
    Public OriginalDBLogin As String = "Velvolix"
    Public OriginalDBPassword As String = "<DB_PASSWORD>"
    Public OriginalServerInstance As String = ""
    ''' <summary>
    ''' FirstConn always targets the master catalog, while objConn targets the chosen database;
    ''' ChangeConnection sets both strings but opens neither.
    ''' </summary>
    Public FirstConn As New SqlClient.SqlConnection
    Public objConn As New SqlClient.SqlConnection
    Public objConnConnString As String = ""

    ' Server name And password connection  

    Public pServerConn As New SqlClient.SqlConnection
    ' Server name And password connection

    Public MyOnlineConn As New SqlClient.SqlConnection
    ''' <summary>
    ''' Assigned to MyOnlineConn on every ChangeConnection call, whichever branch runs.
    ''' </summary>
    Public MyOnlineConnString As String = "Data Source=appserver.example;Initial Catalog='Alvetra';User ID=alvetra; Password=<ONLINE_DB_PASSWORD>;"
    Public UploadVersionToOldServer As Boolean = False
    Public MyOnlineConnStringOldServer As String = "Data Source=203.0.113.10;Initial Catalog='Alvetra';User ID=alvetra; Password=<ONLINE_DB_PASSWORD>;"

    Public ActivationkeyValue As String = ""
    Public RegistrationKeyValue As String = ""
    ''' <summary>
    ''' Replaced by the numeric MC registry value, and falls back to 1 when that value cannot be
    ''' converted.
    ''' </summary>
    Public pMultiCompany As Integer = 1

    Public objConn2 As New SqlClient.SqlConnection
    Public pSvrDbo As String = ""    ' "[SQL1\SQLEXPRESS].." 
    ''' <summary>
    ''' Both are set from the OServer registry value: its first character is the flag, and the rest
    ''' is a comma-separated server list.
    ''' </summary>
    Public pMultiSevers As Boolean = False
    Public pOServerName As String
    '   Databases variables End

    '   Software variables Begin
    Public PStrQty As Integer = 0
    Public PStrOffer As Integer = 0
    Public pProdNumber As String
    Public pProdName As String
    Public pProdPrice As String
    Public pExpDate As Date
    Public pIteSize As String
    Public pIteColor As String
    Public pItePriceId As String
    Public pWareNo As String
    Public pQtyOut As Boolean
    Public pCurrentUser As String
    Public pOtherUser As String
    Public pCurrentSecurity As String
    Public pAppType As Integer
    Public pLocType As Integer
    Public pInvNo As String
    Public pInvYear As String
    Public pInvMonth As String
    Public pDiscount As Decimal
    Public pSecurityDisc As Decimal
    Public pSecurityLimit As Boolean
    Public pFormName As String
    Public pDTConfig As New DataTable
    Public pStrCode As String
    Public pStrName As String
    Public pStrLCard As String
    Public pStrUnits As Double
    Public pStrDiscount As Double
    Public pLockDate As Date

    '   Software variables End

    '   Color Preferences variables Begin
    Public pUpdateAddress As String
    Public colorGrid As Boolean
    Public mycolor2 As Color
    Public defaultColor As Color
    Public myImagePath As String
    Public tempImagePath As String
    Public defaultImagePath As String
    Public myImageLayout As Integer
    Public tempImageLayout As Integer
    '   Color Preferences variables End

    Public pDTDatabasesOnline As New DataTable
    ''' <summary>
    ''' The adapter keeps a reference to the objConn object itself, so later ChangeConnection
    ''' updates to objConn.ConnectionString also apply to this adapter's SELECT.
    ''' </summary>
    Public pDACompany As New SqlClient.SqlDataAdapter("SELECT * FROM Company", objConn)
    Public pDTCompany As New DataTable
    Public pDTStockItems As New DataTable
    Public tempForm1 As Form
    Public DtSynch As New DataTable
    Public pDTArchiveYears As New DataTable
    Public pConnWithPassword As Boolean = False
    Public pReport As New ReportDocument
    ''' <summary>
    ''' Built from the startup folder at module initialization.
    ''' </summary>
    Public helpfile = Application.StartupPath & "\Application Files\" & "Software_Manual.pdf"
    Public SoftwareFirstInstallation As Boolean = False
    Public pHideDiscount As Boolean = False
    Public strBarcodeScaner As String = ""
    Public IsOnlineServer As Boolean = False
    Public SystemNeedRestart As Boolean = False
    Public CapitalizeFirstLetter As Boolean = True
    Public pBelbeNor As Boolean = False
    Public pBelbeNorDental As Boolean = False
    ''' <summary>
    ''' Decides whether the Username and Password registry values pass through EncryptString and
    ''' DecryptString; switching it while values already exist makes them be read in the other form.
    ''' </summary>
    Public ConnectionIsEncrypted As Boolean = True
    Public strMainSchema As String = ""   ''[dbo]
    Public ComPort1 As New SerialPort
   

    ''' <summary>
    ''' Records the target in the pServer* fields and rebuilds the connection strings without
    ''' opening anything. SqlConnection only accepts a new ConnectionString while closed, so
    ''' FirstConn, objConn and MyOnlineConn must be closed when this runs. For example, server "SRV"
    ''' with OriginalServerInstance "\SQLEXPRESS" gives "Data Source=SRV\SQLEXPRESS".
    ''' </summary>
    Sub ChangeConnection(ByVal strServerName As String, ByVal strDbName As String, ByVal strDbLogin As String, ByVal strDbPassword As String)
        ' In online mode the instance suffix is cleared and SQL login is forced by setting
        ' pConnWithPassword to True, which stays True for later calls. Otherwise the instance
        ' comes from the registry and pConnWithPassword is left as GetWindowsRegistryKey set it.
        If IsOnlineServer Then
            pServerName = strServerName
            pServerInstance = ""
            pDatabaseName = strDbName
            pDbUserName = strDbLogin
            pDbPassword = strDbPassword
            pConnWithPassword = True
        Else
            pServerName = strServerName
            pServerInstance = OriginalServerInstance
            pDatabaseName = strDbName
            pDbUserName = strDbLogin
            pDbPassword = strDbPassword
        End If

        If pConnWithPassword = False Then
            ' With integrated security the login and password arguments are stored in the fields
            ' but left out of the strings.
            FirstConn.ConnectionString = "Data Source= " & strServerName & pServerInstance & ";Initial Catalog='master'; Integrated Security=True;"
            objConnConnString = "Data Source=" & strServerName & pServerInstance & ";Initial Catalog='" & strDbName & "'; Integrated Security=True;"
            objConn.ConnectionString = objConnConnString
        Else
            FirstConn.ConnectionString = "Data Source= " & strServerName & pServerInstance & ";Initial Catalog='master';User ID=" & strDbLogin & "; Password=" & strDbPassword & ";"
            objConnConnString = "Data Source=" & strServerName & pServerInstance & ";Initial Catalog='" & strDbName & "';User ID=" & strDbLogin & "; Password=" & strDbPassword & ";"
            objConn.ConnectionString = objConnConnString
        End If

        MyOnlineConn.ConnectionString = MyOnlineConnString
    End Sub

    ''' <summary>
    ''' Uses pServerInstance from the most recent ChangeConnection call rather than taking an
    ''' instance argument, so ChangeConnection must run first for the suffix to be correct.
    ''' </summary>
    Public Sub SetServerConnection(ByVal strServerName As String, ByVal strDbName As String, ByVal strDbLogin As String, ByVal strDbPassword As String)
        If pConnWithPassword = False Then
            pServerConn.ConnectionString = "Data Source='" & strServerName & pServerInstance & "';Initial Catalog=" & strDbName & ";Integrated Security=True"

        Else
            pServerConn.ConnectionString = "Data Source='" & strServerName & pServerInstance & "';Initial Catalog=" & strDbName & ";User ID=" & strDbLogin & "; Password=" & strDbPassword & ";"
        End If

    End Sub

    ''' <summary>
    ''' Returns True when any of ActivationKey, RegistrationKey, LocationKey, Data or ConnectionKey
    ''' is missing; other values under the key are not checked. VB's Or does not short-circuit, so
    ''' all five reads happen each time.
    ''' </summary>
    Public Function checkSoftwareFirstInstalation() As Boolean
        Dim blnFirstInstall As Boolean = False
        Dim RegistryProxy As Microsoft.VisualBasic.MyServices.RegistryProxy = My.Computer.Registry()
        Try
            If RegistryProxy.GetValue(strWindowsRegistryKey, "ActivationKey", Nothing) Is Nothing Or
                RegistryProxy.GetValue(strWindowsRegistryKey, "RegistrationKey", Nothing) Is Nothing Or
                        RegistryProxy.GetValue(strWindowsRegistryKey, "LocationKey", Nothing) Is Nothing Or
                        RegistryProxy.GetValue(strWindowsRegistryKey, "Data", Nothing) Is Nothing Or
                        RegistryProxy.GetValue(strWindowsRegistryKey, "ConnectionKey", Nothing) Is Nothing Then
                blnFirstInstall = True
            End If

        Catch ex As Exception
            ' Application.Exit returns to the caller, so after the Finally block the function
            ' still returns False.
            MsgBox(ex.Message)
            Application.Exit()
        Finally
            RegistryProxy.LocalMachine.Close()
        End Try
        RegistryProxy = Nothing
        Return blnFirstInstall
    End Function

    ''' <summary>
    ''' For each value, a missing entry is written with a default, while a present entry is loaded
    ''' into its module field. A seeded default is not copied into the field during the same call;
    ''' for example, LocationKey is written as "(LOCAL)" but OriginalServer keeps its initializer
    ''' until the next call reads it back.
    ''' </summary>
    Public Sub GetWindowsRegistryKey(Optional ByVal blnFirstInstallation As Boolean = False)
        Dim RegistryProxy As Microsoft.VisualBasic.MyServices.RegistryProxy = My.Computer.Registry()

        Try
            If RegistryProxy.GetValue(strWindowsRegistryKey, "ActivationKey", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "ActivationKey", "1234567890")
            Else
                ActivationkeyValue = RegistryProxy.GetValue(strWindowsRegistryKey, "ActivationKey", "Default Value")
            End If

            If RegistryProxy.GetValue(strWindowsRegistryKey, "RegistrationKey", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "RegistrationKey", "1234567890")
            Else
                RegistrationKeyValue = RegistryProxy.GetValue(strWindowsRegistryKey, "RegistrationKey", "Default Value")
            End If

            If RegistryProxy.GetValue(strWindowsRegistryKey, "LocationKey", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "LocationKey", "(LOCAL)")
            Else
                ' LocationKey is read before OServer and ConnectionKey, so OriginalServer already
                ' holds the registry value when the picker adds it as the first row and when the
                ' instance mapping compares it.
                OriginalServer = RegistryProxy.GetValue(strWindowsRegistryKey, "LocationKey", "Default Value")
            End If
            ' An OServer value such as "1SRV2,SRV3" sets pMultiSevers to True, leaves "SRV2,SRV3"
            ' in pOServerName and opens the server picker. "0SRV2" clears the flag and strips only
            ' the first character.
            If RegistryProxy.GetValue(strWindowsRegistryKey, "OServer", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "OServer", "0")
            Else
                pOServerName = RegistryProxy.GetValue(strWindowsRegistryKey, "OServer", "Default Value")

                ' Length is converted to Boolean, so an empty string skips both branches. A first
                ' character other than "1" or "0" leaves both the flag and the string unchanged.
                If pOServerName.Length Then
                    If pOServerName.Substring(0, 1) = "1" Then
                        pMultiSevers = True
                        pOServerName = pOServerName.Substring(1, pOServerName.Length - 1)
                        GetOtherServerNames()
                    ElseIf pOServerName.Substring(0, 1) = "0" Then
                        pMultiSevers = False
                        pOServerName = pOServerName.Substring(1, pOServerName.Length - 1)
                    End If
                End If
            End If

            ' Maps ConnectionKey to an instance suffix and authentication mode. The SQLEXPRESS
            ' values use the "\SQLEXPRESS" instance, except that one specific server name gets
            ' "\SQLEXPRESS8". The SQLSERVER values use the default instance, and the variants
            ' ending in "1" select SQL login. Any other value is used as the suffix itself,
            ' leaving pConnWithPassword unchanged.
            If RegistryProxy.GetValue(strWindowsRegistryKey, "ConnectionKey", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "ConnectionKey", "SQLEXPRESS")
            Else
                If RegistryProxy.GetValue(strWindowsRegistryKey, "ConnectionKey", "Default Value") = "SQLEXPRESS" Then
                    If OriginalServer = "Braderia-pc" Then
                        OriginalServerInstance = "\SQLEXPRESS8"
                    Else
                        OriginalServerInstance = "\SQLEXPRESS"
                    End If
                    pConnWithPassword = False
                ElseIf RegistryProxy.GetValue(strWindowsRegistryKey, "ConnectionKey", "Default Value") = "SQLEXPRESS1" Then
                    If OriginalServer = "Braderia-pc" Then
                        OriginalServerInstance = "\SQLEXPRESS8"
                    Else
                        OriginalServerInstance = "\SQLEXPRESS"
                    End If
                    pConnWithPassword = True
                ElseIf RegistryProxy.GetValue(strWindowsRegistryKey, "ConnectionKey", "Default Value") = "SQLSERVER" Then
                    OriginalServerInstance = ""
                    pConnWithPassword = False
                ElseIf RegistryProxy.GetValue(strWindowsRegistryKey, "ConnectionKey", "Default Value") = "SQLSERVER1" Then
                    OriginalServerInstance = ""
                    pConnWithPassword = True
                Else
                    OriginalServerInstance = RegistryProxy.GetValue(strWindowsRegistryKey, "ConnectionKey", "Default Value")
                End If
            End If

            If RegistryProxy.GetValue(strWindowsRegistryKey, "Data", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "Data", "MyDB")
            Else
                OriginalDatabase = RegistryProxy.GetValue(strWindowsRegistryKey, "Data", "Default Value")
            End If

            ' A missing value is stored from the current default, encrypted when
            ' ConnectionIsEncrypted is True. A present value is decrypted, and a Nothing result
            ' keeps the in-code default.
            If RegistryProxy.GetValue(strWindowsRegistryKey, "Username", Nothing) Is Nothing Then
                If ConnectionIsEncrypted Then
                    RegistryProxy.SetValue(strWindowsRegistryKey, "Username", EncryptString(pEncryptPassPhrase, OriginalDBLogin))
                Else
                    RegistryProxy.SetValue(strWindowsRegistryKey, "Username", OriginalDBLogin)
                End If
            Else
                Dim tempValue As String = ""
                If ConnectionIsEncrypted Then
                    tempValue = DecryptString(pEncryptPassPhrase, RegistryProxy.GetValue(strWindowsRegistryKey, "Username", "Default Value"))
                Else
                    tempValue = RegistryProxy.GetValue(strWindowsRegistryKey, "Username", "Default Value")
                End If
                If Not tempValue Is Nothing Then OriginalDBLogin = tempValue
            End If
            ' Same rules as Username, applied to the password.
            If RegistryProxy.GetValue(strWindowsRegistryKey, "Password", Nothing) Is Nothing Then
                If ConnectionIsEncrypted Then
                    RegistryProxy.SetValue(strWindowsRegistryKey, "Password", EncryptString(pEncryptPassPhrase, OriginalDBPassword))
                Else
                    RegistryProxy.SetValue(strWindowsRegistryKey, "Password", OriginalDBPassword)
                End If
            Else
                Dim tempValue As String = ""
                If ConnectionIsEncrypted Then
                    tempValue = DecryptString(pEncryptPassPhrase, RegistryProxy.GetValue(strWindowsRegistryKey, "Password", "Default Value"))
                Else
                    tempValue = RegistryProxy.GetValue(strWindowsRegistryKey, "Password", "Default Value")
                End If
                If Not tempValue Is Nothing Then OriginalDBPassword = tempValue
            End If

            ' When Online is absent it is written as "0". On a first installation it is then
            ' overwritten with "1" and ConnectionKey is set to "SQLSERVER"; because ConnectionKey
            ' was processed earlier in this call, that new mapping only takes effect on the next
            ' call.
            If RegistryProxy.GetValue(strWindowsRegistryKey, "Online", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "Online", "0")
                IsOnlineServer = False
                If blnFirstInstallation = True Then
                    RegistryProxy.SetValue(strWindowsRegistryKey, "Online", IIf(blnFirstInstallation, "1", "0"))
                    RegistryProxy.SetValue(strWindowsRegistryKey, "ConnectionKey", "SQLSERVER")
                    IsOnlineServer = True
                End If
            Else
                If RegistryProxy.GetValue(strWindowsRegistryKey, "Online", "Default Value") = "1" Then
                    IsOnlineServer = True
                Else
                    IsOnlineServer = False
                End If
            End If
            ' The registry string is converted implicitly to Integer, so a non-numeric AppType
            ' raises an exception and reaches the outer Catch.
            If RegistryProxy.GetValue(strWindowsRegistryKey, "AppType", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "AppType", "1")
                pAppType = "1"
            Else
                pAppType = RegistryProxy.GetValue(strWindowsRegistryKey, "AppType", "Default Value")
            End If

            If RegistryProxy.GetValue(strWindowsRegistryKey, "MC", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "MC", "1")
            Else
                ' The inner Try keeps a non-numeric MC value from reaching the outer handler,
                ' which would end the program, and falls back to a single company instead.
                Try
                    Dim MCValue = RegistryProxy.GetValue(strWindowsRegistryKey, "MC", "Default Value")
                    pMultiCompany = MCValue
                Catch ex As Exception
                    pMultiCompany = 1
                End Try
            End If

            If RegistryProxy.GetValue(strWindowsRegistryKey, "Address", Nothing) Is Nothing Then
                RegistryProxy.SetValue(strWindowsRegistryKey, "Address", "www.appserver.example")
            Else
                pUpdateAddress = RegistryProxy.GetValue(strWindowsRegistryKey, "Address", "Default Value")
            End If

        Catch ex As Exception
            ' Any failure stops processing at the value that failed, so later values keep their
            ' in-code defaults. The handler then shows the message, closes objConn and requests
            ' exit.
            MsgBox(ex.Message)
            objConn.Close()
            Application.Exit()
        Finally
            RegistryProxy.LocalMachine.Close()
        End Try
        RegistryProxy = Nothing
    End Sub


    ''' <summary>
    ''' Builds a one-column table whose first row is OriginalServer, followed by each non-blank
    ''' entry from pOServerName. It shows the modal picker only when at least one extra server was
    ''' found.
    ''' </summary>
    Public Sub GetOtherServerNames()
        If pMultiSevers Then
            If pOServerName.Length Then
                Dim strServers() = pOServerName.Split(",")
                Dim dtServers As New DataTable
                With dtServers
                    If .Columns.Count = 0 Then
                        .Columns.Add("Type", System.Type.GetType("System.String"))
                        If .Rows.Count = 0 Then
                            Dim dr As DataRow = .NewRow
                            dr.Item(0) = OriginalServer
                            .Rows.Add(dr)
                            For Each Item In strServers
                                If Not Item.Trim = "" Then
                                    dr = .NewRow
                                    dr.Item(0) = Item
                                    .Rows.Add(dr)
                                End If
                            Next
                        End If
                    End If
                End With
                If dtServers.Rows.Count = 0 Then

                ElseIf dtServers.Rows.Count > 1 Then
                    ' The form is kept in a module field so the grid event handlers can close it.
                    tempForm1 = New Form
                    Dim tempGrd As New DataGridView
                    With tempGrd
                        .RowHeadersVisible = False
                        .ReadOnly = True
                        .AllowUserToAddRows = False
                        .AllowUserToResizeRows = False
                        .ColumnHeadersVisible = False
                        .Width = 200
                    End With
                    With tempForm1
                        .Text = "Select Server Name"
                        .ShowIcon = False
                        .StartPosition = FormStartPosition.CenterScreen
                        .MinimizeBox = False
                        .MaximizeBox = False
                        .Controls.Add(tempGrd)
                    End With
                    tempGrd.DataSource = dtServers
                    tempGrd.Columns("Type").Width = 180
                    AddHandler tempGrd.CellDoubleClick, AddressOf tempGrd_CellDoubleClick
                    AddHandler tempGrd.KeyDown, AddressOf tempGrd_KeyDown
                    ' The form is sized to match the grid so only the list shows.
                    tempForm1.Height = tempGrd.Size.Height
                    tempForm1.Width = tempGrd.Size.Width
                    ' ShowDialog blocks until a handler or the user closes the form. Closing
                    ' without a selection leaves OriginalServer unchanged, and Dispose runs in
                    ' either case.
                    tempForm1.ShowDialog()
                    tempForm1.Dispose()
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Takes the value of the grid's current cell, which after a double-click is the clicked row's
    ''' only column.
    ''' </summary>
    Public Sub tempGrd_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        OriginalServer = CType(sender, DataGridView).CurrentCell.Value
        tempForm1.Close()
    End Sub
    ''' <summary>
    ''' Enter selects the current row, and Escape closes the picker without changing OriginalServer.
    ''' </summary>
    Public Sub tempGrd_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            OriginalServer = CType(sender, DataGridView).CurrentCell.Value
            tempForm1.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            tempForm1.Close()
        End If

    End Sub

    ''' <summary>
    ''' Looks up a linked server's data_source in sys.servers, comparing names in lowercase on both
    ''' sides. The method opens objConn itself, so objConn must be closed on entry; the Finally
    ''' block closes it again even when the query fails. No matching row yields Nothing.
    ''' </summary>
    Public Function pGetDataSource(ByVal pLinkSrvName As String) As String
        Dim cmd As New SqlClient.SqlCommand("SELECT data_source AS SvrCount FROM sys.servers WHERE LOWER(name) = @Name", objConn)
        cmd.Parameters.AddWithValue("@Name", pLinkSrvName.ToLower)
        objConn.Open()
        Try
            pGetDataSource = cmd.ExecuteScalar
        Finally
            objConn.Close()
        End Try
        Return pGetDataSource
    End Function

    ''' <summary>
    ''' Same open, query and close pattern as pGetDataSource, reading the Warehouse table and only
    ''' rows marked Connected = 1. If several rows match, ExecuteScalar returns the first row's
    ''' DatabaseName.
    ''' </summary>
    Public Function pGetDatabaseName(ByVal pLinkSrvName As String) As String
        Dim cmd As New SqlClient.SqlCommand("SELECT DatabaseName FROM Warehouse WHERE LOWER(ServerName) = @Name AND Connected = 1", objConn)
        cmd.Parameters.AddWithValue("@Name", pLinkSrvName.ToLower)
        objConn.Open()
        Try
            pGetDatabaseName = cmd.ExecuteScalar
        Finally
            objConn.Close()
        End Try
        Return pGetDatabaseName
    End Function

    ''' <summary>
    ''' Joins every resolved address with newlines and no trailing newline, so two addresses give
    ''' "a" &amp; vbNewLine &amp; "b". On failure it returns the exception message, so callers
    ''' cannot tell an error from a result by type.
    ''' </summary>
    Public Function fnGetIpAddressFromHostName(ByVal pHostName As String)
        fnGetIpAddressFromHostName = ""
        Try
            Dim GetIP As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(pHostName)
            Dim intAddressCount As Integer = 0
            For Each IPAdd As System.Net.IPAddress In GetIP.AddressList
                fnGetIpAddressFromHostName &= IPAdd.ToString
                intAddressCount += 1
                If GetIP.AddressList.Length <> intAddressCount Then
                    fnGetIpAddressFromHostName &= vbNewLine
                End If
            Next
        Catch ex As Exception
            fnGetIpAddressFromHostName = ex.Message
        End Try
        Return fnGetIpAddressFromHostName
    End Function
    ''' <summary>
    ''' Returns the resolved host name, or the exception message if resolution fails.
    ''' </summary>
    Public Function fnGetHostNameFromIpAddress(ByVal pIpAddress As String)
        fnGetHostNameFromIpAddress = ""
        Try
            Dim GetIP As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(pIpAddress)
            fnGetHostNameFromIpAddress = GetIP.HostName
        Catch ex As Exception
            fnGetHostNameFromIpAddress = ex.Message
        End Try
        Return fnGetHostNameFromIpAddress
    End Function

    ''' <summary>
    ''' Recursively applies mycolor2 to a control and all of its descendants, and ignores Nothing. A
    ''' DataGridView's background area behind the cells is set separately, to mycolor2 when
    ''' colorGrid is True and to white otherwise.
    ''' </summary>
    Public Sub SetBackColor(ByVal control As Control)
        If Not control Is Nothing Then
            control.BackColor = mycolor2
            If TypeOf (control) Is DataGridView Then
                Dim grd = CType(control, DataGridView)
                If colorGrid Then grd.BackgroundColor = mycolor2 Else grd.BackgroundColor = Color.White
            End If
            If control.HasChildren Then
                For Each child As Control In control.Controls
                    SetBackColor(child)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets Cursor through late binding, so sender must expose a settable Cursor property or the
    ''' call fails at run time.
    ''' </summary>
    Public Sub setMyCursor(ByVal sender As Object, ByVal Waiting As Boolean)
        If Waiting = True Then
            sender.Cursor = Cursors.WaitCursor
        Else
            sender.Cursor = Cursors.Default
        End If
    End Sub

    Private Declare Ansi Function AddForm Lib "winspool.drv" Alias "AddFormA" (ByVal hPrinter As IntPtr, ByVal Level As Integer, _
                              ByRef pForm As Byte) As Integer

    Declare Ansi Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Integer

    Public blnErrorWin32 As Boolean = False

    Public Declare Ansi Sub MessageBeep Lib "User32" (ByVal N As Integer)

    Public Sub callBeepDll()
        ' -1 reaches the API as 0xFFFFFFFF, the value MessageBeep treats as the simple default
        ' beep.
        MessageBeep(-1)
    End Sub

    ''' <summary>
    ''' Works through the source's DefaultView, so any RowFilter or Sort already set on it shapes
    ''' the distinct result. Any exception, such as an unknown column name, is swallowed; that case
    ''' and a Nothing source both return an empty table with no columns.
    ''' </summary>
    Public Function SelectDistinct(ByVal SourceTable As DataTable, ByVal ParamArray Columns() As String) As DataTable
        Dim d As New DataTable
        If Not SourceTable Is Nothing Then
            Dim dv As DataView = SourceTable.DefaultView
            Try

                d = dv.ToTable(True, Columns)

            Catch ex As Exception

            End Try

        End If
        Return d
    End Function

    ''' <summary>
    ''' Reads Str as positional flags: a "1" at index 0 through 11 appends that index's label
    ''' followed by ", ", and index 12 and beyond add nothing. For example, "0110" gives "Children,
    ''' Pregnant, " with the trailing separator, and an empty string gives "". Each character is
    ''' compared numerically with 1, so a non-numeric character raises a conversion error.
    ''' </summary>
    Public Function MedicalContra(ByVal Str As String) As String
        MedicalContra = ""
        With Str
            For I As Integer = 0 To Str.Length - 1
                If .Substring(I, 1) = 1 Then
                    Select Case I
                        Case 0
                            MedicalContra &= "Babies, "
                        Case 1
                            MedicalContra &= "Children, "
                        Case 2
                            MedicalContra &= "Pregnant, "
                        Case 3
                            MedicalContra &= "Nursing, "
                        Case 4
                            MedicalContra &= "Heart, "
                        Case 5
                            MedicalContra &= "Tension, "
                        Case 6
                            MedicalContra &= "Allergy, "
                        Case 7
                            MedicalContra &= "Interact, "
                        Case 8
                            MedicalContra &= "Cholesterol, "
                        Case 9
                            MedicalContra &= "Diabetes, "
                        Case 10
                            MedicalContra &= "Alcohol, "
                        Case 11
                            MedicalContra &= "Smokers, "
                        Case 12
                            MedicalContra &= ""
                    End Select

                End If
            Next

        End With
    End Function


End Module   '-----------------------------------------------------' Module Module1

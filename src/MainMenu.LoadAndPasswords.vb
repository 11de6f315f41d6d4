' Prepares the main menu when it loads and shuts the application down when it closes. On load it
' warns about low disk space, hides or renames menu items by admin rights and the pBelbeNor flag,
' and for non-admin users enforces password ageing. FillPasswordConfig copies the policy row into
' form fields that CheckPasswordPolicy then reads, so it must run first. Both queries use the
' shared AlvetraClass.objConn, which is closed when the form closes.
Option Explicit On
Option Strict On
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports MultiLibrary

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    Private Sub MainMenu_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The connection is shared across the program, so it is closed only here, just before the
        ' whole application exits.
        AlvetraClass.objConn.Close()

        Application.Exit()
    End Sub

    Private Sub MainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set unconditionally, so the renaming block further down always runs.
        AlvetraClass.pBelbeNor = True
        SetColorAndBackground()
        Dim CDrive As IO.DriveInfo
        ' The drive the program runs from: "C:\" on a usual Windows install, "/" where there are no
        ' drive letters.
        CDrive = My.Computer.FileSystem.GetDriveInfo(IO.Path.GetPathRoot(Application.StartupPath))
        Dim intFreeC As Long, intUsedPercC As Integer, tSizeC As Long
        intFreeC = CDrive.AvailableFreeSpace
        tSizeC = CDrive.TotalSize
        ' This is the free share, not the used share: 20 GB free of 500 GB gives 4, which triggers
        ' the warning; 40 GB free gives 8, which does not.
        intUsedPercC = CInt((intFreeC * 100) / tSizeC)
        If intUsedPercC < 5 Then
            MsgBox("Attention you have only " & intUsedPercC & "% hard disk free space " & vbLf & "Please contact your system Administrator !", MsgBoxStyle.Critical, "Attention")
        End If

        ReconfigureSoftware(AlvetraClass.PcName)

        ' Non-admins lose the maintenance and data-transfer items; admins gain the synchronise and
        ' password vault items.
        If AlvetraClass.pUserAdmin = False Then
            ImportExportToolStripMenuItem.Visible = False
            IndexToolStripMenuItem.Visible = False
            PatientProfileToolStripMenuItem.Visible = False
            SearchToolStripMenuItem.Visible = False
            AttendanceToolStripMenuItem.Visible = False
            SoftwareMaintenanceToolStripMenuItem.Visible = False
            PublishAndUploadToolStripMenuItem.Visible = False
            UnderConstructionsToolStripMenuItem.Visible = False
            UpdateDataToolStripMenuItem.Visible = False
            ManualPriceChangeToolStripMenuItem.Visible = False
            DownloadFileToolStripMenuItem.Visible = False
            SendFileToolStripMenuItem.Visible = False
            SendReceiveDataToolStripMenuItem.Visible = False
        Else
            SynchronizeDataToolStripMenuItem.Visible = True
            PasswordVaultToolStripMenuItem.Visible = True
        End If

        AlvetraClass.EmptyBillDetailTemp("AllBillTemp", False)

        If AlvetraClass.pDatabaseName <> "" Then
        End If
        ' Relabels the sales-oriented menus for patient work and hides the items that do not apply
        ' there.
        If AlvetraClass.pBelbeNor Then
            ClientsFileToolStripMenuItem.Text = "Patients"
            SalesmanToolStripMenuItem.Text = "Doctors"
            SalesToolStripMenuItem.Text = "Transaction"
            btnSales.Text = "Trans."
            MSale.Text = "Transaction"
            btnListOfSales.Text = "List of Trans."
            BrandsToolStripMenuItem.Text = "Manufacturers"
            ChangePriceToolStripMenuItem.Visible = False
            AccountingToolStripMenuItem.Visible = False
            RFQToolStripMenuItem.Visible = False
            RemarksToolStripMenuItem.Visible = False
            AnnouncementToolStripMenuItem.Visible = False
            RecurringServicesToolStripMenuItem.Visible = False
            BelbeNorToolStripMenuItem.Visible = True
            PaymentsCategoriesToolStripMenuItem.Visible = False
            ServiceCategoryToolStripMenuItem.Visible = False
            PurchaseLimitToolStripMenuItem.Visible = False
            PurchaseTypeToolStripMenuItem.Visible = False
            MonitorToolStripMenuItem.Visible = False
            ' The dental variant also renames the category menu.
            If AlvetraClass.pBelbeNorDental Then
                TherapeuticFamilyToolStripMenuItem.Text = "Dental Category"
            End If
        End If

        ' Only non-admin users are held to the password policy.
        If AlvetraClass.pUserAdmin = False Then
            FillPasswordConfig()
            ' A result of 1 (warning period) or 2 (expired) forces a password change through a
            ' modal dialog before the menu is used.
            Dim intResponse As Integer = CheckPasswordPolicy(CInt(AlvetraClass.pCurrentUser))
            If intResponse = 1 Or intResponse = 2 Then
                MsgBox("You need to change your Password!", MsgBoxStyle.Information, "Attention!")
                ChangePassword.ShowDialog(Me)
                ChangePassword.Dispose()
            End If
        End If
        ' Runs on every activation after load; it only raises FormFinishLoading.
        AddHandler Activated, AddressOf Form_FinishLoading
    End Sub

    Private Sub Form_FinishLoading(sender As Object, e As EventArgs)
        FormFinishLoading = True
    End Sub

    ''' <summary>
    ''' Reads only the first row. If the table is empty, the policy fields keep whatever values they
    ''' already held.
    ''' </summary>
    Public Sub FillPasswordConfig()
        Dim da As New SqlClient.SqlDataAdapter("SELECT * FROM PasswordConfig; ", AlvetraClass.objConn)
        Dim dt As New DataTable()
        da.Fill(dt)
        If dt.Rows.Count <> 0 Then
            MinimumAge = CInt(dt.Rows(0).Item("MinimumAge"))
            MaximumAge = CInt(dt.Rows(0).Item("MaximumAge"))
            MinimumLength = CInt(dt.Rows(0).Item("MinimumLength"))
            LockoutThreshold = CInt(dt.Rows(0).Item("LockoutThreshold"))
            LockoutDuration = CInt(dt.Rows(0).Item("LockoutDuration"))
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when no check applies, 1 once the password is at least MinimumAge days old, and 2
    ''' once it is more than MaximumAge days old. Example with MinimumAge 30 and MaximumAge 90: a
    ''' password set 40 days ago returns 1, and one set 100 days ago returns 2.
    ''' </summary>
    Function CheckPasswordPolicy(ByVal intEmpNo As Integer) As Integer
        Dim intResponse As Integer = 0
        Dim da As New SqlClient.SqlDataAdapter, dt As New DataTable()

        With da
            .SelectCommand = New SqlClient.SqlCommand()
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' A missing PasswordDate becomes 1900-01-01, so a user who never set a password
                ' falls past both limits.
                .CommandText = "SELECT a.*, COALESCE(a.PasswordDate,'1900-01-01') AS PasswordDate2, b.EmpName FROM Security a INNER JOIN Employees b ON a.EmpNo = b.EmpNo WHERE  a.EmpNo = @EmpNo "
                .Parameters.AddWithValue("@EmpNo", intEmpNo)
            End With
            Try
                ' SQL errors are swallowed; the table stays empty and the function returns 0.
                .Fill(dt)
            Catch ex As SqlClient.SqlException

            End Try
        End With

        Dim dtExpired As Date, dtWarning As Date
        If dt.Rows.Count > 0 Then
            ' A MinimumAge of zero turns the whole check off, even when MaximumAge is set.
            If MinimumAge > 0 Then
                dtWarning = DateAdd(DateInterval.Day, CDbl(MinimumAge), CDate(dt.Rows(0).Item("PasswordDate2")))
                dtExpired = DateAdd(DateInterval.Day, CDbl(MaximumAge), CDate(dt.Rows(0).Item("PasswordDate2")))
                If Now.Date >= dtWarning Then
                    If Now.Date > dtExpired Then
                        intResponse = 2
                    Else
                        intResponse = 1
                    End If
                End If
            End If
        Else
            intResponse = 0
        End If

        Return intResponse
    End Function

End Class

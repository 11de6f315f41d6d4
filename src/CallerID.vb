Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' Caller-ID panel of the delivery module. The caller-ID box is read as a serial device on
''' ComPort1: each line it sends with a number ("NMBR = 70123456", or the number alone) becomes
''' a call, and the client whose phone it is is looked up. Client opens that client, or a new
''' client when the number is unknown.
''' </summary>
Public Class CallerID
    Dim DTCalls As New DataTable
    ''' <summary>
    ''' What was read from the port after the last complete line.
    ''' </summary>
    Dim strBuffer As String = ""

    Private Sub CallerID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With DTCalls
            .Columns.Add("Time", GetType(String))
            .Columns.Add("Phone", GetType(String))
            .Columns.Add("Client", GetType(String))
            .Columns.Add("No", GetType(String))
        End With
        grdCalls.DataSource = DTCalls
        grdCalls.Columns("No").Visible = False

        For Each strPort As String In My.Computer.Ports.SerialPortNames
            cboPort.Items.Add(strPort)
        Next
        If cboPort.Items.Count <> 0 Then cboPort.SelectedIndex = 0
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Try
            If ComPort1.IsOpen Then
                Timer1.Stop()
                ComPort1.Close()
                btnConnect.Text = "&Connect"
            Else
                ComPort1.PortName = cboPort.Text
                ComPort1.Open()
                strBuffer = ""
                Timer1.Start()
                btnConnect.Text = "&Disconnect"
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Caller ID")
        End Try
    End Sub

    ''' <summary>
    ''' The port is polled, and each complete line the device sent is handled.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If Not ComPort1.IsOpen OrElse ComPort1.BytesToRead = 0 Then Exit Sub
            strBuffer &= ComPort1.ReadExisting()
        Catch ex As Exception
            Timer1.Stop()
            btnConnect.Text = "&Connect"
            Exit Sub
        End Try
        Dim intEnd As Integer = strBuffer.IndexOfAny(New Char() {ControlChars.Cr, ControlChars.Lf})
        Do While intEnd >= 0
            AddCall(strBuffer.Substring(0, intEnd))
            strBuffer = strBuffer.Substring(intEnd + 1)
            intEnd = strBuffer.IndexOfAny(New Char() {ControlChars.Cr, ControlChars.Lf})
        Loop
    End Sub

    ''' <summary>
    ''' Adds the call of one line from the device on top of the list. Lines without a number
    ''' (date, time, name, RING) are ignored.
    ''' </summary>
    Friend Sub AddCall(ByVal strLine As String)
        Dim strPhone As String = strLine.Trim
        If strPhone.ToUpper.StartsWith("NMBR") And strPhone.Contains("=") Then strPhone = strPhone.Substring(strPhone.IndexOf("=") + 1).Trim
        If strPhone = "" OrElse Not IsNumeric(strPhone.Replace("+", "").Replace(" ", "")) Then Exit Sub

        Dim DR As DataRow = DTCalls.NewRow
        DR("Time") = Now.ToString("HH:mm:ss")
        DR("Phone") = strPhone
        DR("Client") = ""
        DR("No") = ""

        Dim DA As New SqlDataAdapter, DT As New DataTable
        With DA
            .SelectCommand = New SqlCommand
            With .SelectCommand
                .Connection = objConn
                .CommandText = "SELECT ClientNo, ClientName+' '+COALESCE(ClientLName,'') AS ClientName FROM Clients " & _
                               "WHERE Ph1 = @Phone OR Ph2 = @Phone OR Ph3 = @Phone ORDER BY ClientNo "
                .Parameters.AddWithValue("@Phone", strPhone)
            End With
            Try
                .Fill(DT)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
        End With
        If DT.Rows.Count <> 0 Then
            DR("Client") = DT.Rows(0)("ClientName").ToString
            DR("No") = DT.Rows(0)("ClientNo").ToString
        End If
        DTCalls.Rows.InsertAt(DR, 0)
        If grdCalls.RowCount <> 0 Then grdCalls.CurrentCell = grdCalls.Rows(0).Cells("Time")
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click, grdCalls.CellDoubleClick
        If grdCalls.CurrentRow Is Nothing Then Exit Sub
        Dim strClientNo As String = grdCalls.CurrentRow.Cells("No").Value.ToString
        If strClientNo <> "" Then
            Clients.MdiParent = MainMenu
            Clients.Show()
            Clients.Select()
            Clients.FindClient(strClientNo)
        Else
            ' As Sale adds a client: the new client's number comes back in pStrCode.
            Clients.Close()
            With Clients
                .OpenNewClient = True
                .ShowDialog(Me)
                .Dispose()
                .OpenNewClient = False
            End With
            If pStrCode <> "" Then
                grdCalls.CurrentRow.Cells("No").Value = pStrCode
                grdCalls.CurrentRow.Cells("Client").Value = pStrName
            End If
        End If
    End Sub

    Private Sub CallerID_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Stop()
        If ComPort1.IsOpen Then ComPort1.Close()
    End Sub

End Class

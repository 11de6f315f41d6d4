Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' TCP Server test window (Under Constructions > Test): listens on a port and shows each
''' connection and the text the peers send.
''' </summary>
Public Class TcpServer
    ''' <summary>
    ''' Nothing while stopped; btnStart_Click uses that to decide between starting and stopping.
    ''' </summary>
    Dim objListener As TcpListener
    ''' <summary>
    ''' Clients accepted so far. Each tick reads from them or drops them, and StopServer closes all
    ''' of them.
    ''' </summary>
    Dim lstClients As New List(Of TcpClient)

    Private Sub AddToLog(ByVal strText As String)
        txtLog.AppendText(Now.ToLongTimeString & "  " & strText & vbCrLf)
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If objListener Is Nothing Then
            Try
                objListener = New TcpListener(IPAddress.Any, CInt(nupPort.Value))
                objListener.Start()
            Catch ex As Exception
                ' Reset so that the next click tries to start again instead of stopping a listener
                ' that never ran.
                objListener = Nothing
                MsgBox(ex.Message, MsgBoxStyle.Critical, "TCP Server")
                Exit Sub
            End Try
            AddToLog("Listening on port " & nupPort.Value)
            btnStart.Text = "&Stop"
            nupPort.Enabled = False
            ' The timer polls for connections and data, so no call here waits on the network.
            Timer1.Start()
        Else
            StopServer()
        End If
    End Sub

    Private Sub StopServer()
        ' The timer stops first so no tick runs against a listener that is being set to Nothing.
        Timer1.Stop()
        For Each objClient As TcpClient In lstClients
            objClient.Close()
        Next
        lstClients.Clear()
        ' Guarded because FormClosed calls this even when the server was never started, and
        ' Stopped is logged only when a listener was running.
        If objListener IsNot Nothing Then
            objListener.Stop()
            objListener = Nothing
            AddToLog("Stopped")
        End If
        btnStart.Text = "&Start"
        nupPort.Enabled = True
    End Sub

    ''' <summary>
    ''' Polled: accepts waiting connections, shows what each peer sent, drops closed ones.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Pending returns at once, so AcceptTcpClient is called only when a connection is
            ' already waiting.
            Do While objListener.Pending
                Dim objClient As TcpClient = objListener.AcceptTcpClient()
                lstClients.Add(objClient)
                AddToLog("Connected: " & objClient.Client.RemoteEndPoint.ToString)
            Loop
            ' Iterates over a copy because closed clients are removed from the list inside the
            ' loop.
            For Each objClient As TcpClient In lstClients.ToArray
                Dim strPeer As String = objClient.Client.RemoteEndPoint.ToString
                If objClient.Available > 0 Then
                    ' The buffer holds exactly what is waiting: with Available 5 the upper bound
                    ' is 4, giving five bytes.
                    Dim bytes(objClient.Available - 1) As Byte
                    Dim intRead As Integer = objClient.GetStream.Read(bytes, 0, bytes.Length)
                    AddToLog(strPeer & ": " & Encoding.UTF8.GetString(bytes, 0, intRead).TrimEnd())
                ElseIf objClient.Client.Poll(0, SelectMode.SelectRead) Then
                    ' Readable with nothing to read means the peer has closed.
                    AddToLog("Disconnected: " & strPeer)
                    objClient.Close()
                    lstClients.Remove(objClient)
                End If
            Next
        Catch ex As Exception
            AddToLog(ex.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub TcpServer_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        StopServer()
    End Sub

End Class

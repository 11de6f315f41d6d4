Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' Gets the settings (the Config switches) of a station kept in the database of a linked
''' server, and makes them this station's settings. Like Configure's Save it then reconfigures
''' the main menu and closes Configure, whose boxes still show the old settings.
''' </summary>
Public Class ImportSettings
    Dim blnImported As Boolean = False

    ''' <summary>
    ''' The remote Configure table as a four-part name.
    ''' </summary>
    Private Function RemoteConfigure() As String
        Return "[" & cboServer.SelectedValue.ToString.Replace("]", "]]") & "].[" & txtDatabase.Text.Replace("]", "]]") & "].dbo.Configure"
    End Function

    Private Sub ImportSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The same list Configure offers as linked servers.
        Dim DA As New SqlDataAdapter("SELECT name, name AS Server FROM sys.servers ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With cboServer
            .DataSource = DT
            .DisplayMember = "Server"
            .ValueMember = "name"
        End With
        ' Binding selects the first server before ValueMember is set, so its database is filled here.
        cboServer_SelectedIndexChanged(cboServer, EventArgs.Empty)
    End Sub

    Private Sub cboServer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboServer.SelectedIndexChanged
        If cboServer.SelectedValue Is Nothing OrElse TypeOf cboServer.SelectedValue Is DataRowView Then Exit Sub
        ' The connected warehouse on that server names its database; otherwise it is this one's.
        Dim strDatabase As String = pGetDatabaseName(cboServer.SelectedValue.ToString)
        txtDatabase.Text = IIf(strDatabase = Nothing, pDatabaseName, strDatabase)
        grdStations.DataSource = Nothing
    End Sub

    Private Sub btnStations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStations.Click
        If cboServer.SelectedValue Is Nothing Or txtDatabase.Text = "" Then Exit Sub
        Dim DA As New SqlDataAdapter("SELECT StationId AS Station FROM " & RemoteConfigure() & " ORDER BY StationId ", objConn)
        Dim DT As New DataTable
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        grdStations.DataSource = DT
        grdStations.Columns("Station").Width = 300
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        If grdStations.CurrentRow Is Nothing Then
            MsgBox("Select The Station To Get The Settings From", MsgBoxStyle.Information, "Attention!")
            Exit Sub
        End If
        Dim strStation As String = grdStations.CurrentRow.Cells("Station").Value.ToString
        If MessageBox.Show("Are You Sure You Want To Replace The Settings Of This Station With Those Of " & strStation & "?", "Import", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Dim cmd As New SqlCommand
        Dim strConfig As String = ""
        With cmd
            .Connection = objConn
            .CommandText = "SELECT Config FROM " & RemoteConfigure() & " WHERE StationId = @FromStation "
            .Parameters.AddWithValue("@FromStation", strStation)
        End With
        objConn.Open()
        Try
            strConfig = cmd.ExecuteScalar.ToString
            cmd.CommandText = "UPDATE Configure SET Config = @Config WHERE StationId = @StationId "
            cmd.Parameters.AddWithValue("@Config", strConfig)
            cmd.Parameters.AddWithValue("@StationId", PcName)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            objConn.Close()
            Exit Sub
        End Try
        objConn.Close()

        InsertLog(Me.Name, "Settings imported from " & cboServer.Text.Replace("'", "") & " " & strStation.Replace("'", ""), False)
        blnImported = True
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub ImportSettings_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If blnImported Then
            MainMenu.ReconfigureSoftware(PcName)
            If Me.Owner IsNot Nothing Then Me.Owner.Close()
        End If
    End Sub

End Class

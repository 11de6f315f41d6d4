Imports System.Data.SqlClient

Partial Public Class EventSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An event without a seat layout (no Seats and no SeatLocation rows) may copy one: the list
    ''' offers the other events that have a layout and Create Layout is enabled. An event that
    ''' already has its layout gets neither, so btnCreateLayout_Click never copies twice onto it.
    ''' </summary>
    Private Sub ChekForExistLayout(ByVal intEventId As Integer)
        Dim intCount As Integer = 0
        Dim cmd As New SqlCommand
        With cmd
            .Connection = objConn
            .CommandText = "SELECT (SELECT COUNT(*) FROM Seats WHERE EventId = @EventId) + (SELECT COUNT(*) FROM SeatLocation WHERE EventId = @EventId) "
            .Parameters.AddWithValue("@EventId", intEventId)
            objConn.Open()
            Try
                intCount = CInt(.ExecuteScalar)
            Catch ex As SqlException
                MsgBox(ex.Message)
            End Try
            objConn.Close()
        End With

        Dim DTLayouts As New DataTable
        If intCount = 0 Then
            Dim DALayouts As New SqlDataAdapter
            With DALayouts
                .SelectCommand = New SqlCommand
                .SelectCommand.Connection = objConn
                .SelectCommand.CommandText = "SELECT a.EventId, COALESCE(b.TypeName,'') + '    ' + CONVERT(char,(a.EventDateTime)) AS 'Event' " & _
                                             "FROM EventsSetup a LEFT OUTER JOIN Type b ON a.EventNo = b.TypeNo " & _
                                             "WHERE a.EventId <> @EventId AND (EXISTS (SELECT 1 FROM Seats c WHERE c.EventId = a.EventId) " & _
                                             "                             OR EXISTS (SELECT 1 FROM SeatLocation d WHERE d.EventId = a.EventId)) " & _
                                             "ORDER BY a.EventDateTime DESC, a.EventId DESC"
                .SelectCommand.Parameters.AddWithValue("@EventId", intEventId)
                Try
                    .Fill(DTLayouts)
                Catch ex As SqlException
                    MsgBox(ex.Message)
                End Try
            End With
        End If
        cboEventLayout.DisplayMember = "Event"
        cboEventLayout.ValueMember = "EventId"
        cboEventLayout.DataSource = DTLayouts
        cboEventLayout.Enabled = (DTLayouts.Rows.Count <> 0)
        btnCreateLayout.Enabled = (DTLayouts.Rows.Count <> 0)
    End Sub

End Class

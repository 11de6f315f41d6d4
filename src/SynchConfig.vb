Imports System.Data.SqlClient
Imports MultiLibrary.AlvetraClass

''' <summary>
''' Synchronize Configuration: which tables are received (ImportData) and sent (ExportData) when
''' data is synchronised, one SynchConfig row per table. The sync's own work tables, SynchConfig
''' among them, are left out as SynchData leaves them out.
''' </summary>
Public Class SynchConfig
    ''' <summary>
    ''' Holds one row per user table with its two flags. Load fills it and binds it to the grid, and
    ''' Save reads the edited values back from the same rows.
    ''' </summary>
    Dim DT As New DataTable

    Private Sub SynchConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The left join lists every table even when it has no SynchConfig row. COALESCE turns a
        ' missing flag into 0, and converting to bit gives Boolean columns that the grid shows as
        ' checkboxes.
        Dim DA As New SqlDataAdapter("SELECT a.name AS TableName, CONVERT(bit, COALESCE(b.ImportData, 0)) AS ImportData, " & _
                                     "       CONVERT(bit, COALESCE(b.ExportData, 0)) AS ExportData " & _
                                     "FROM sys.tables a LEFT OUTER JOIN SynchConfig b ON a.name = b.TableName " & _
                                     "WHERE a.name NOT IN ('SynchTsTemp','ApplicationFile', 'DbUpdate', 'SynchConfig') ORDER BY 1 ", objConn)
        Try
            DA.Fill(DT)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        With grdTables
            .ReadOnly = False
            .DataSource = DT
            .Columns("TableName").ReadOnly = True
            .Columns("TableName").HeaderText = "Table"
            .Columns("TableName").Width = 250
            .Columns("ImportData").HeaderText = "Receive"
            .Columns("ExportData").HeaderText = "Send"
        End With
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Commits an edit still open in the grid, so a checkbox ticked just before Save reaches
        ' DT.
        grdTables.EndEdit()
        Dim cmd As New SqlCommand
        cmd.Connection = objConn
        objConn.Open()
        Try
            ' The table is rewritten whole: every row is deleted, then only tables with a flag set
            ' are inserted. A table with no row therefore reads back on Load as both unchecked.
            cmd.CommandText = "DELETE FROM SynchConfig "
            cmd.ExecuteNonQuery()
            cmd.CommandText = "INSERT INTO SynchConfig (TableName, ImportData, ExportData) VALUES (@TableName, @ImportData, @ExportData) "
            For Each DR As DataRow In DT.Rows
                If DR("ImportData") Or DR("ExportData") Then
                    ' The one command is reused for every row, so its parameters are cleared
                    ' before each new set is added.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@TableName", DR("TableName"))
                    cmd.Parameters.AddWithValue("@ImportData", DR("ImportData"))
                    cmd.Parameters.AddWithValue("@ExportData", DR("ExportData"))
                    cmd.ExecuteNonQuery()
                End If
            Next
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        objConn.Close()
        InsertLog(Me.Name, "Synchronize Configuration Saved", False)
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class

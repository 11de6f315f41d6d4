' Keyboard shortcuts and loaders that run SQL Server catalog and table queries through the shared
' AlvetraClass.objConn connection, then bind the results to grids and a station combo box. Each
' loader creates its own adapter and DataTable and fills it. On a SqlException it shows the
' message and returns before binding, so the control keeps whatever it showed before.
' FillgrdColumns reads its table name from grdTables' selection, so grdTables must be filled
' first.
Imports MultiLibrary

Imports Microsoft.Win32.RegistryKey
Imports System.IO.Ports
Imports System.Data.SqlClient

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape, F5 and Ctrl+A are mapped to close, execute and select-all; every other key goes to
    ''' the base class unchanged.
    ''' </summary>
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData

            Case System.Windows.Forms.Keys.Escape
                Me.btnClose.PerformClick()

            Case System.Windows.Forms.Keys.F5
                Me.btnExecuteSQL.PerformClick()

            Case Keys.Control Or Keys.A
                Me.txtSQL.SelectAll()

            Case Else ' If you press any other key, the default behavior (and base class) should handle this.
                Return MyBase.ProcessDialogKey(keyData)
        End Select
        ' Returning True marks the three mapped keys as handled, so the form does no further
        ' dialog-key processing for them.
        Return True

    End Function

    Private Sub FillGrdTables()
        Dim objAdapter As New SqlDataAdapter
        Dim objTable As New DataTable

        With objAdapter
            .SelectCommand = New SqlCommand()
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' In sysindexes, indid 0 (heap) or 1 (clustered index) gives exactly one row per
                ' table, and its Rows value is the table's row count.
                .CommandText = "SELECT object_Name(id) as 'TableName', Rows AS 'NbrOfRows' FROM sysindexes WHERE indid < 2 and OBJECTPROPERTY(id, 'IsUserTable') = 1 ORDER BY 'TableName' "
            End With

            Try
                .Fill(objTable)
            Catch eX As System.Data.SqlClient.SqlException
                MsgBox(eX.Message)
                Exit Sub
            End Try
        End With

        With Me.grdTables
            .DataSource = objTable
            ' Widths are set by index, so they depend on the query's column order.
            .Columns(0).Width = 100
            .Columns(1).Width = 70
        End With
    End Sub

    Private Sub FillgrdColumns()
        ' With no rows there is no selected cell to read the table name from, so the query is
        ' skipped.
        If Me.grdTables.RowCount = 0 Then
            Exit Sub
        End If

        Dim objAdapter As New SqlDataAdapter
        Dim objTable As New DataTable

        With objAdapter
            .SelectCommand = New SqlCommand()
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' CONVERT(bit, 0) adds an unticked Select column, which the grid shows as
                ' checkboxes.
                .CommandText = "SELECT CONVERT(bit, 0) AS 'Select', Sys.Columns.Name AS 'Column Name' FROM " & _
                                "sys.tables INNER JOIN sys.columns ON sys.tables.object_id = sys.columns.object_id " & _
                                "WHERE sys.Tables.Name = @TableName "
                ' Appending "" turns a Nothing cell value into an empty string, which matches no
                ' table and returns no columns.
                .Parameters.AddWithValue("@TableName", CStr(Me.grdTables.SelectedCells(0).Value & ""))
                .CommandType = CommandType.Text
            End With

            Try
                .Fill(objTable)
            Catch eX As System.Data.SqlClient.SqlException
                MsgBox(eX.Message)
                Exit Sub
            End Try

            With Me.grdColumns
                .DataSource = objTable
                .Columns(0).Width = 45
                ' Only the Select checkbox stays editable.
                .Columns(1).ReadOnly = True
            End With

        End With

    End Sub

    Private Sub FillgrdSchema()
        Dim objAdapter As New SqlDataAdapter
        Dim objTable As New DataTable

        With objAdapter
            .SelectCommand = New SqlCommand()
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' Schema_id 1 is dbo, and ordering by Type groups the objects by kind.
                .CommandText = "SELECT object_id, Name, Type, Type_Desc FROM sys.Objects WHERE Schema_id = 1 ORDER BY Type "
            End With

            Try
                .Fill(objTable)
            Catch eX As System.Data.SqlClient.SqlException
                MsgBox(eX.Message)
                Exit Sub
            End Try
        End With

        With Me.grdSchema
            .DataSource = objTable
            .Columns(0).Width = 80
            .Columns(1).Width = 140
            .Columns(2).Width = 45
            .Columns(3).Width = 170
        End With
    End Sub

    Private Sub FillcboStations()
        Dim objAdapter As New SqlDataAdapter
        Dim objTable As New DataTable

        With objAdapter
            .SelectCommand = New SqlCommand()
            With .SelectCommand
                .Connection = AlvetraClass.objConn
                ' StationId is selected twice so the same value serves as both display text and
                ' ValueMember.
                .CommandText = "SELECT StationId AS StationNo, StationId AS StationName FROM Configure "
            End With

            Try
                .Fill(objTable)
            Catch eX As System.Data.SqlClient.SqlException
                MsgBox(eX.Message)
                Exit Sub
            End Try
        End With

        With Me.cboStations
            .DataSource = objTable
            .DisplayMember = "StationName"
            .ValueMember = "StationNo"
        End With

    End Sub

End Class

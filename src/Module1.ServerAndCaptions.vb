' Holds two checks and a caption holder: one check requests a URL and reports whether that
' succeeded, the other asks SQL Server for the current database's files through the shared objConn
' connection and reports whether the first file's path exists on this machine. Both return False
' instead of raising for the failures they handle. The Interfacee class only stores caption
' strings.
Imports System.Data.SqlClient
Imports Microsoft.Win32

Partial Module Module1

    ''' <summary>
    ''' An empty URL returns False with no request. The downloaded bytes are discarded, and any
    ''' exception leaves blnDone False, so the result only says whether the download finished.
    ''' </summary>
    Function RunAPIURL(Optional ByVal strUrl As String = "")
        If strUrl = "" Then Return False
        Dim blnDone As Boolean = False
        Dim objWC As New Net.WebClient
        Try
            objWC.DownloadData(strUrl)
            blnDone = True
        Catch ex As Exception

        Finally
            objWC.Dispose()
        End Try
        Return blnDone
    End Function

    ''' <summary>
    ''' objConn must already be set up. Only SqlException is caught here and turned into False;
    ''' other errors propagate to the caller.
    ''' </summary>
    Function CheckIsServer()
        Dim MyAdapter As SqlDataAdapter = New SqlDataAdapter()
        Dim myTable As DataTable = New DataTable()
        With MyAdapter
            .SelectCommand = New SqlCommand()
            With .SelectCommand
                .Connection = objConn
                .CommandText = "EXEC sp_helpfile"
            End With
            Try
                .Fill(myTable)
            Catch Excp As SqlException
                Return False
            End Try
        End With
        ' With no rows, or a first-row path such as D:\Data\x.mdf that doesn't exist locally, the
        ' result is False.
        If myTable.Rows.Count > 0 Then
            Dim fName As String
            fName = myTable.Rows(0)("filename")
            If My.Computer.FileSystem.FileExists(fName) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If


    End Function


End Module
''' <summary>
''' The properties hold strings with no logic: the Item ones for item fields, the Menu ones for menu
''' entries.
''' </summary>
Public Class Interfacee


#Region "Properties"
    Public Property ItemCode As String

    Public Property ItemDescription As String
    Public Property ItemBarcode As String
    Public Property ItemUnits As String
    Public Property ItemPiece As String
    Public Property ItemWebsite As String
    Public Property ItemType As String
    Public Property ItemSupplier As String
    Public Property ItemCountry As String
    Public Property ItemBrand As String
    Public Property ItemForm As String
    Public Property ItemWeightVol As String
    Public Property ItemZone As String
    Public Property ItemBin As String
    Public Property ItemDate As String
    Public Property ItemMoreInfo As String
    Public Property ItemAlternative As String
    Public Property ItemFamily As String
    Public Property ItemGeneric As String
    Public Property ItemOrganizations As String
    Public Property ItemParent As String
    Public Property ItemMainItem As String
    Public Property ItemSubItem As String
#End Region

#Region "Menus"
    Public Property MenuProforma As String
    Public Property MenuCountries As String
    Public Property MenuBrands As String
    Public Property MenuForms As String
    Public Property MenuMoreInformation As String
    Public Property MenuTypes As String
    Public Property MenuWeightVol As String
    Public Property MenuFamily As String
    Public Property MenuGeneric As String
    Public Property MenuDiseases As String
    Public Property MenuFormulas As String
    Public Property MenuOrganizations As String
    Public Property MenuSalesman As String
#End Region


End Class

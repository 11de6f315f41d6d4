' Holds the database lookups and shared state for the Stock form. Constructing the form fills in
' the lookup adapters, which read types, countries, brands, forms, zones, bins and weight/volume
' names through the shared connection objConn. Each adapter pairs with a DataTable of its own. The
' remaining adapters start with no command, and later filter strings and row counters are kept in
' fields.
#Region " Imports "
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

Imports MultiLibrary
Imports MultiLibrary.AlvetraClass
#End Region

Partial Public Class Stock
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field initializers, including every adapter below, run before this body, so they already
    ''' exist when InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Required by the Windows Form Designer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not from the finalizer, but the
        ' base form is always disposed.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region


#Region " Data Tables and Adapters "
    Dim DTDetails As New DataTable
    ''' <summary>
    ''' Each adapter keeps the connection object that objConn refers to when the form is created, so
    ''' objConn must be set before constructing a Stock form.
    ''' </summary>
    Private DA2 As New SqlDataAdapter("SELECT TypeNo, TypeName FROM Type ORDER BY TypeNo", objConn)
    ''' <summary>
    ''' The UNION ALL adds a placeholder row with number 0 and a single-space name, so a blank
    ''' choice is offered. ORDER BY sorts the combined rows by name.
    ''' </summary>
    Private DA4 As New SqlDataAdapter("SELECT 0 CountNo, ' ' AS CountName UNION ALL SELECT CountNo, CountName FROM Countries ORDER BY CountName", objConn)
    Private DA5 As New SqlDataAdapter("SELECT 0 AS BrandNo, ' ' AS BrandName UNION ALL SELECT BrandNo, BrandName FROM Brands ORDER BY BrandName", objConn)
    Private DA6 As New SqlDataAdapter("SELECT 0 AS FormNo, ' ' AS FormName UNION ALL SELECT FormNo, FormName FROM Form ORDER BY FormName", objConn)
    Private DAZone As New SqlDataAdapter("SELECT ZoneNo, ZoneName FROM Zones ORDER BY ZoneName", objConn)
    Private DABin As New SqlDataAdapter("SELECT BinNo, BinName FROM Bins ORDER BY BinName", objConn)
    Private DA7 As New SqlDataAdapter("SELECT 0 AS VolNo, ' ' AS VolName UNION ALL SELECT VolNo, VolName FROM WeightVol ORDER BY VolName", objConn)
    Private DA9 As New SqlDataAdapter
    Private DA10 As New SqlDataAdapter
    Private DA18 As New SqlDataAdapter
    Private DA19 As New SqlDataAdapter
    Private DABarc As New SqlDataAdapter
    Private DAIns As New SqlDataAdapter
    Private DAOffer As New SqlDataAdapter

    Dim DT2 As New DataTable
    Dim DT4 As New DataTable
    Dim DT5 As New DataTable
    Dim DT6 As New DataTable
    Dim DT7 As New DataTable
    Dim DT9 As New DataTable
    Dim DT10 As New DataTable
    Dim DT18 As New DataTable
    Dim DT19 As New DataTable
    Dim DTBarc As New DataTable
    Dim DTIns As New DataTable
    Dim DTZone As New DataTable
    Dim DTBin As New DataTable
    Dim DTOffers As New DataTable
#End Region


#Region "Properties and Variables"
    Dim StockFinishLoad As Boolean = False
    Private strServerStk As String = ""
    Private strDatabaseStk As String = ""
    Public strStockWhereCondition As String = ""
    Public strStockJoinCondition As String = ""
    Private IntRow As Integer = 1
    Private IntCountAllRow As Integer = 0
    Dim DTPictues As New DataTable
#End Region


End Class

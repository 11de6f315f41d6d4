Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedCrAromaSenseLarge
    INHERITS Component
    Implements ICachedReport
Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As CrAromaSenseLarge
        rpt = New CrAromaSenseLarge
        rpt.Site = Me.Site
        Return rpt
    End Function
	
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        'The key is used to match the instance of the report in the cache
        'The string returned should be unique for all variations of the report.
        'Example:  if the report takes a parameter Productline which a value of Sports or Golf
        ' then return Productline= & request.ReportParameters("Productline").CurrentValues(0).Value
        
        Dim key As String
        key = Nothing
        Return key
    End Function
	
    ' This property tells CrystalReportViewer and CrystalReportSource whether to
    ' use the cache or not.
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return (True)
        End Get
        Set(ByVal tmp As Boolean)
        End Set
    End Property
	
    ' Documents have time dependencies.
    ' If you set IsClientSideDocument=false then
    ' DefaultTimeOut is the length of time that a report will stay in the cache.
    ' If this method is not present, a default value of 5 minutes will be used.
    'the ReportTimeoutConstant class contains some standard timeout intervals.
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return (CachedReportConstants.DEFAULT_TIMEOUT)
        End Get
        Set(ByVal tmp As TimeSpan)
        End Set
    End Property
    ' This method will indicate if the cache creates a unique copy for the user or a shared copy for all users
    ' if this method is not present, a default value of false will be used.
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return (False)
        End Get
        Set(ByVal tmp As Boolean)
        End Set
    End Property
End Class

' Stand-in for the Crystal Reports shared types (CrystalDecisions.Shared, CrystalDecisions.ReportSource),
' which cannot be had here: only the members Alvetra uses.

Namespace CrystalDecisions.Shared

    Public Enum ReportObjectKind
        TextObject = 1
        FieldObject = 2
        ChartObject = 3
    End Enum

    Public Enum PaperSize
        DefaultPaperSize = 0
    End Enum

    Public Enum SortDirection
        AscendingOrder = 1
        DescendingOrder = 2
    End Enum

    Public Structure PageMargins
        Public leftMargin As Integer
        Public topMargin As Integer
        Public rightMargin As Integer
        Public bottomMargin As Integer
    End Structure

    Public Interface IConnectionInfo
        Sub SetConnection(ByVal server As String, ByVal database As String, ByVal useIntegratedSecurity As Boolean)
    End Interface

    Public Class ParameterValues
        Inherits List(Of Object)

        Public Sub AddValue(ByVal value As Object)
            Add(value)
        End Sub
    End Class

    ''' <summary>
    ''' This class is empty here. Crystal's ExportOptions carries the export format and destination
    ''' settings, none of which this stub keeps.
    ''' </summary>
    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class

End Namespace

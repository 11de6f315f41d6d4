' Stand-in for the Crystal Reports engine (CrystalDecisions.CrystalReports.Engine), which cannot be had
' here: only the members Alvetra uses. A report keeps its data source, subreports, print options and
' named objects; the .rpt layouts are not here, so an object a report class does not declare is made on
' first use by name, of the type Alvetra's code casts it to. Nothing is rendered: the viewer shows, and
' PrintToPrinter writes as plain text, what the report holds (text objects, data rows, subreports), one
' new file per print in the folder named by ALVETRA_PRINT_DIR (default: Alvetra-Printed in the temp folder).
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits Component

        Private strName As String
        Private dtSource As DataTable

        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property Subreports As New Subreports
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property DataDefinition As New DataDefinition
        Public ReadOnly Property Database As New Database
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
        Public ReadOnly Property DataSourceConnections As New DataSourceConnections

        ''' <summary>
        ''' Only the file name is kept here. Crystal's Load opens and reads the .rpt file and fails
        ''' if it cannot; this stub reads no file at all.
        ''' </summary>
        Public Sub Load(ByVal filename As String)
            strName = Path.GetFileName(filename)
        End Sub

        Friend Sub SetName(ByVal name As String)
            strName = name
        End Sub

        Public Sub SetDataSource(ByVal dataTable As DataTable)
            dtSource = dataTable
        End Sub

        ''' <summary>The report's file name: a class's ResourceName, the loaded file or the subreport's name.</summary>
        Friend Function ReportName() As String
            Dim rc = TryCast(Me, ReportClass)
            If rc IsNot Nothing AndAlso Not String.IsNullOrEmpty(rc.ResourceName) Then Return rc.ResourceName
            If Not String.IsNullOrEmpty(strName) Then Return strName
            Return Me.GetType().Name
        End Function

        ''' <summary>What the report holds, as plain text: its non-empty text objects, its rows (in the
        ''' order of its sort fields, images left out) and its subreports. Suppressed objects are left out.</summary>
        Friend Function ToText() As String
            Dim sb As New StringBuilder
            sb.AppendLine("Report: " & ReportName())
            For Each obj As ReportObject In ReportDefinition.ReportObjects
                Dim txt = TryCast(obj, TextObject)
                If txt IsNot Nothing AndAlso Not obj.ObjectFormat.EnableSuppress AndAlso Not String.IsNullOrEmpty(txt.Text) Then
                    sb.AppendLine(obj.Name & ": " & txt.Text)
                End If
            Next
            If dtSource IsNot Nothing Then
                ' A column is left out when an object named after it (ProdName1 for ProdName) is suppressed.
                Dim hidden = ReportDefinition.ReportObjects.Where(Function(o) o.ObjectFormat.EnableSuppress).Select(Function(o) o.Name.TrimEnd("0123456789".ToCharArray())).ToList()
                Dim cols = dtSource.Columns.Cast(Of DataColumn)().Where(Function(c) c.DataType IsNot GetType(Byte()) AndAlso Not hidden.Contains(c.ColumnName, StringComparer.OrdinalIgnoreCase)).ToList()
                Dim rows = New DataView(dtSource, "", DataDefinition.SortFields.SortText(dtSource), DataViewRowState.CurrentRows)
                Dim cells = rows.Cast(Of DataRowView)().Select(Function(r) cols.Select(Function(c) Convert.ToString(r(c.ColumnName))).ToArray()).ToList()
                Dim widths = cols.Select(Function(c, i) Math.Min(40, Math.Max(c.ColumnName.Length, cells.Select(Function(r) r(i).Length).DefaultIfEmpty(0).Max()))).ToArray()
                sb.AppendLine(String.Join(" | ", cols.Select(Function(c, i) c.ColumnName.PadRight(widths(i)))).TrimEnd())
                For Each row In cells
                    sb.AppendLine(String.Join(" | ", row.Select(Function(v, i) v.PadRight(widths(i)))).TrimEnd())
                Next
                sb.AppendLine(rows.Count & " row(s)")
            End If
            For Each subreport In Subreports
                sb.AppendLine()
                sb.Append(subreport.ToText())
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Writes what the report holds to a new text file in the print folder.</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            ' Nothing reaches a printer, unlike Crystal, which sends the report to the printer
            ' named in PrintOptions. Here a text file is written instead. Copies and the page
            ' range only appear in the file's first line. The collated flag is ignored. The whole
            ' report is written whatever pages are asked for.
            Dim strDir = Environment.GetEnvironmentVariable("ALVETRA_PRINT_DIR")
            If String.IsNullOrEmpty(strDir) Then strDir = Path.Combine(Path.GetTempPath(), "Alvetra-Printed")
            Directory.CreateDirectory(strDir)
            Dim strBase = Path.Combine(strDir, Date.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & Path.GetFileNameWithoutExtension(ReportName()))
            Dim strFile = strBase & ".txt"
            Dim i = 1
            While File.Exists(strFile)
                i += 1
                strFile = strBase & "-" & i & ".txt"
            End While
            File.WriteAllText(strFile, "Printer: " & PrintOptions.PrinterName & ", copies: " & nCopies & ", pages " & startPageN & "-" & endPageN & Environment.NewLine & ToText())
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property ReportObjects As New ReportObjects
        Public ReadOnly Property Sections As New Sections
    End Class

    ''' <summary>The report's named objects, in the order they were made.</summary>
    Public Class ReportObjects
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, ReportObject)

        ' Names Alvetra's code casts to FieldObject; names starting "Graph" are charts; any other name
        ' is a TextObject (names only read as ReportObject take any type).
        Private Shared ReadOnly FieldNames As New HashSet(Of String)(
            {"SaleTTC1", "Curr1", "ProdNumber1", "Treatment1", "ProdName1", "Stock1", "AvgCost1", "TotalCost1", "Sales1",
             "Profit1", "AvgMonth1", "Cumulative1", "Name1", "Item1", "CompName1", "SupName1", "ComRef1", "ExpDate1"},
            StringComparer.OrdinalIgnoreCase)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Protected Overrides Function GetKeyForItem(ByVal item As ReportObject) As String
            Return item.Name
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                If Not Contains(name) Then
                    Dim obj As ReportObject
                    If name.StartsWith("Graph", StringComparison.OrdinalIgnoreCase) Then
                        obj = New ChartObject
                    ElseIf FieldNames.Contains(name) Then
                        obj = New FieldObject
                    Else
                        obj = New TextObject
                    End If
                    obj.Name = name
                    Add(obj)
                End If
                Return MyBase.Item(name)
            End Get
        End Property
    End Class

    Public Class ObjectFormat
        Public Property EnableSuppress As Boolean
    End Class

    Public MustInherit Class ReportObject
        Public Property Name As String
        Public ReadOnly Property ObjectFormat As New ObjectFormat
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Width As Integer
        Public Property Height As Integer
        Public MustOverride ReadOnly Property Kind As ReportObjectKind
    End Class

    Public Class TextObject
        Inherits ReportObject

        Public Property Text As String = ""

        Public Overrides ReadOnly Property Kind As ReportObjectKind
            Get
                Return ReportObjectKind.TextObject
            End Get
        End Property
    End Class

    Public Class FieldObject
        Inherits ReportObject

        Private fntField As New Font("Arial", 10)

        Public ReadOnly Property Font As Font
            Get
                Return fntField
            End Get
        End Property

        Public Sub ApplyFont(ByVal font As Font)
            fntField = font
        End Sub

        Public Overrides ReadOnly Property Kind As ReportObjectKind
            Get
                Return ReportObjectKind.FieldObject
            End Get
        End Property
    End Class

    Public Class ChartObject
        Inherits ReportObject

        Public Overrides ReadOnly Property Kind As ReportObjectKind
            Get
                Return ReportObjectKind.ChartObject
            End Get
        End Property
    End Class

    Public Class Section
        Public Property Name As String
        Public Property Height As Integer
    End Class

    ''' <summary>Sections by index or name; a section not yet there is made with Crystal's default
    ''' name, Section1 for index 0 and so on.</summary>
    Public Class Sections
        Inherits List(Of Section)

        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                While Count <= index
                    Add(New Section With {.Name = "Section" & (Count + 1)})
                End While
                Return MyBase.Item(index)
            End Get
        End Property

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Section
            Get
                Dim sec = Find(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
                If sec Is Nothing Then
                    sec = New Section With {.Name = name}
                    Add(sec)
                End If
                Return sec
            End Get
        End Property
    End Class

    ''' <summary>Subreports by name, made on first use.</summary>
    Public Class Subreports
        Inherits List(Of ReportDocument)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ReportDocument
            Get
                Dim rpt = Find(Function(r) String.Equals(r.ReportName(), name, StringComparison.OrdinalIgnoreCase))
                If rpt Is Nothing Then
                    rpt = New ReportDocument
                    rpt.SetName(name)
                    Add(rpt)
                End If
                Return rpt
            End Get
        End Property
    End Class

    Public Class PrintOptions
        Private pmMargins As PageMargins

        Public Property PrinterName As String = ""
        Public Property PaperSize As PaperSize

        Public ReadOnly Property PageMargins As PageMargins
            Get
                Return pmMargins
            End Get
        End Property

        Public Sub ApplyPageMargins(ByVal margins As PageMargins)
            pmMargins = margins
        End Sub
    End Class

    Public Class DataSourceConnections
        Private ReadOnly conn As New ConnectionInfo

        ''' <summary>
        ''' Any index returns the same single object here. Crystal keeps one entry per data source
        ''' connection that the report defines.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As IConnectionInfo
            Get
                Return conn
            End Get
        End Property

        ''' <summary>The report takes its rows from SetDataSource; the connection is only kept.</summary>
        Private Class ConnectionInfo
            Implements IConnectionInfo

            Public Server, DatabaseName As String
            Public IntegratedSecurity As Boolean

            ''' <summary>
            ''' The connection details are only stored and never used to read data. Crystal uses
            ''' them to log on and fetch the report's rows; here the rows come only from
            ''' SetDataSource.
            ''' </summary>
            Public Sub SetConnection(ByVal server As String, ByVal database As String, ByVal useIntegratedSecurity As Boolean) Implements IConnectionInfo.SetConnection
                Me.Server = server
                DatabaseName = database
                IntegratedSecurity = useIntegratedSecurity
            End Sub
        End Class
    End Class

    Public Class DatabaseFieldDefinition
        Public Property Name As String
    End Class

    Public Class DatabaseFieldDefinitions
        Default Public ReadOnly Property Item(ByVal name As String) As DatabaseFieldDefinition
            Get
                Return New DatabaseFieldDefinition With {.Name = name}
            End Get
        End Property
    End Class

    Public Class Table
        Public ReadOnly Property Fields As New DatabaseFieldDefinitions
    End Class

    Public Class Tables
        Inherits List(Of Table)

        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                While Count <= index
                    Add(New Table)
                End While
                Return MyBase.Item(index)
            End Get
        End Property
    End Class

    Public Class Database
        Public ReadOnly Property Tables As New Tables
    End Class

    Public Class SortField
        Public Property Field As DatabaseFieldDefinition
        Public Property SortDirection As SortDirection = SortDirection.AscendingOrder
    End Class

    Public Class SortFields
        Inherits List(Of SortField)

        Default Public Overloads ReadOnly Property Item(ByVal index As Integer) As SortField
            Get
                While Count <= index
                    Add(New SortField)
                End While
                Return MyBase.Item(index)
            End Get
        End Property

        ''' <summary>The sort fields set on columns of the data source, as a DataView sort.</summary>
        Friend Function SortText(ByVal dt As DataTable) As String
            Return String.Join(", ", Me.Where(Function(s) s.Field IsNot Nothing AndAlso dt.Columns.Contains(s.Field.Name)).
                               Select(Function(s) "[" & s.Field.Name & "]" & If(s.SortDirection = SortDirection.DescendingOrder, " DESC", "")))
        End Function
    End Class

    Public Class DataDefinition
        Public ReadOnly Property SortFields As New SortFields
    End Class

    Public Class ParameterFieldDefinition
        Public ReadOnly Property CurrentValues As New ParameterValues
    End Class

    Public Class ParameterFieldDefinitions
        Inherits Dictionary(Of String, ParameterFieldDefinition)

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As ParameterFieldDefinition
            Get
                If Not ContainsKey(name) Then Add(name, New ParameterFieldDefinition)
                Return MyBase.Item(name)
            End Get
        End Property
    End Class

End Namespace

' Stand-in for the Excel program (Microsoft.Office.Interop.Excel), which needs Office and COM.
' It holds only the members the program uses (Module1.ExportDatagridToExcel, and the unused copy in
' ModuleConfigure): the workbook keeps the cells it is given, and SaveAs writes them to the chosen
' path as comma-separated text, one line per row, so a run can read what Excel would have shown.
' Bold, alignment, merging and column widths have no place in that text and are kept nowhere.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlHAlign
        xlHAlignCenter = -4108
    End Enum

    ' The interface the program may create with New, as with the real library.
    <ComImport, Guid("000208D5-0000-0000-C000-000000000046"), CoClass(GetType(ApplicationClass))>
    Public Interface Application
        ReadOnly Property Workbooks As Workbooks
        Property Visible As Boolean
        Sub Quit()
    End Interface

    Public Class ApplicationClass
        Implements Application

        Public ReadOnly Property Workbooks As New Workbooks Implements Application.Workbooks
        Public Property Visible As Boolean Implements Application.Visible

        ' The cells of the active sheet of the last workbook added or opened.
        Public ReadOnly Property Cells As Range
            Get
                Return Workbooks.Active.ActiveSheet.Cells
            End Get
        End Property

        Public Sub Quit() Implements Application.Quit
        End Sub
    End Class

    Public Class Workbooks
        Friend Active As Workbook

        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Active = New Workbook
            Return Active
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Active = New Workbook
            Return Active
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Sheets As New Sheets
        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return Sheets(1)
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As Object)
            ActiveSheet.SaveAs(Filename)
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Sheets
        Private lstSheets As New List(Of Worksheet) From {New Worksheet("Sheet1")}

        ' By position (from 1) or by name, as Excel does.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return lstSheets.Find(Function(s) String.Equals(s.Name, Index, StringComparison.OrdinalIgnoreCase))
                Return lstSheets(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public ReadOnly Property Name As String
        Friend Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)

        Public Sub New(ByVal strName As String)
            Name = strName
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 1, 1)
            End Get
        End Property

        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Return Cell1
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As String)
            Dim intRows As Integer = 0, intCols As Integer = 0
            For Each p As Tuple(Of Integer, Integer) In Values.Keys
                intRows = Math.Max(intRows, p.Item1)
                intCols = Math.Max(intCols, p.Item2)
            Next
            Dim sb As New StringBuilder
            For r As Integer = 1 To intRows
                Dim lstLine As New List(Of String)
                For c As Integer = 1 To intCols
                    Dim v As Object = Nothing
                    Values.TryGetValue(Tuple.Create(r, c), v)
                    Dim s As String = Convert.ToString(v)
                    If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
                    lstLine.Add(s)
                Next
                sb.AppendLine(String.Join(",", lstLine))
            Next
            File.WriteAllText(Filename, sb.ToString(), Encoding.UTF8)
        End Sub
    End Class

    Public Class Range
        Private objSheet As Worksheet
        Private intRow As Integer, intCol As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal col As Integer)
            objSheet = sheet
            intRow = row
            intCol = col
        End Sub

        ' Cells(row, column), counted from this range's first cell; setting it sets the cell's value.
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Return New Range(objSheet, intRow + CInt(RowIndex) - 1, intCol + CInt(ColumnIndex) - 1)
            End Get
            Set(ByVal value As Object)
                objSheet.Values(Tuple.Create(intRow + CInt(RowIndex) - 1, intCol + CInt(ColumnIndex) - 1)) = value
            End Set
        End Property

        Public ReadOnly Property Font As New Font
        Public Property HorizontalAlignment As Object

        Public Function Merge(Optional ByVal Across As Object = Nothing) As Object
            Return Nothing
        End Function

        Public Function AutoFit() As Object
            Return Nothing
        End Function
    End Class

    Public Class Font
        Public Property Bold As Object
    End Class

End Namespace

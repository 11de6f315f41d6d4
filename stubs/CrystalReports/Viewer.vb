' Stand-in for the Crystal Reports viewer (CrystalDecisions.Windows.Forms.CrystalReportViewer), which
' cannot be had here: a control that shows what its report holds (text objects, rows, subreports) as
' plain text, with a Print button that prints it as PrintToPrinter does.
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.Control

        Private ReadOnly txtReport As New System.Windows.Forms.TextBox With {
            .Multiline = True, .ReadOnly = True, .WordWrap = False, .Dock = System.Windows.Forms.DockStyle.Fill,
            .ScrollBars = System.Windows.Forms.ScrollBars.Both, .Font = New Font(FontFamily.GenericMonospace, 9)}
        Private ReadOnly tsTools As New System.Windows.Forms.ToolStrip
        Private objReportSource As Object

        Public Sub New()
            AddHandler tsTools.Items.Add("Print").Click, AddressOf btnPrint_Click
            ' The report's text covers the viewer: a click on it is a click on the viewer.
            AddHandler txtReport.Click, Sub(sender, e) OnClick(e)
            Controls.Add(txtReport)
            Controls.Add(tsTools)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property BorderStyle As System.Windows.Forms.BorderStyle
        Public Property DisplayGroupTree As Boolean
        Public Property DisplayStatusBar As Boolean
        Public Property SelectionFormula As String
        Public Property ShowCloseButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ViewTimeSelectionFormula As String

        Public Property ReportSource As Object
            Get
                Return objReportSource
            End Get
            Set(ByVal value As Object)
                objReportSource = value
                Dim rpt = TryCast(value, ReportDocument)
                txtReport.Text = If(rpt Is Nothing, "", rpt.ToText().Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
            End Set
        End Property

        Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs)
            Dim rpt = TryCast(objReportSource, ReportDocument)
            If rpt IsNot Nothing Then rpt.PrintToPrinter(1, True, 1, 99999)
        End Sub
    End Class

End Namespace

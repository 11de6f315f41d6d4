Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class CrystalTests

    ''' <summary>
    ''' The .rpt layouts are not here, so the callers' casts decide what a named object is: Sale
    ''' casts Treatment1 to a FieldObject and Balance1 to a TextObject, Projects casts Graph22 to a
    ''' ChartObject, and BarcodeCustom seeds its table from the FieldObjects the label declares.
    ''' </summary>
    <Fact>
    Public Sub NamedObjectsAreMadeOfTheirCallersCast()
        Dim rpt As ReportDocument = New CrSale
        Assert.IsType(Of FieldObject)(rpt.ReportDefinition.ReportObjects("Treatment1"))
        Assert.IsType(Of TextObject)(rpt.ReportDefinition.ReportObjects("Balance1"))
        Assert.IsType(Of ChartObject)(New CrTestGraph().ReportDefinition.ReportObjects("Graph22"))

        Dim lbl As ReportDocument = New CrBarcodeTCustom
        Dim fields = lbl.ReportDefinition.ReportObjects.Cast(Of ReportObject)().Where(Function(o) o.Kind = ReportObjectKind.FieldObject)
        Assert.Equal({"CompName1", "ProdName1", "ProdNumber1", "SupName1", "ComRef1", "ExpDate1", "Curr1", "SaleTTC1"}, fields.Select(Function(o) o.Name))
        Assert.True(lbl.ReportDefinition.Sections("Section3").Height > 0)
    End Sub

End Class

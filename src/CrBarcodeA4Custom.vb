''' <summary>
''' Loads the CrBarcodeA4Custom.rpt layout, then in the constructor moves, resizes and refonts eight
''' named field objects and sets the third section's height, so each instance prints with these
''' coordinates. The resource properties return fixed names and ignore assignment.
''' </summary>
Public Class CrBarcodeA4Custom
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
        ' The layout file is not here: its field objects and label height (one label of 70 x 37 mm on an A4 sheet of 3 x 8), in twips.
        DeclareField("CompName1", 100, 60, 3750, 250, New Font("Arial", 8, FontStyle.Bold))
        DeclareField("ProdName1", 100, 330, 3750, 250, New Font("Arial", 8, FontStyle.Regular))
        DeclareField("ProdNumber1", 100, 600, 3750, 700, New Font("Code EAN13", 24, FontStyle.Regular))
        DeclareField("SupName1", 100, 1350, 1800, 220, New Font("Arial", 7, FontStyle.Regular))
        ' ComRef1 runs from 2000 to 3850, the same right edge as the full-width fields (100 +
        ' 3750), so it sits beside SupName1 (100 to 1900) on the row at top 1350.
        DeclareField("ComRef1", 2000, 1350, 1850, 220, New Font("Arial", 7, FontStyle.Regular))
        DeclareField("ExpDate1", 100, 1650, 1500, 250, New Font("Arial", 7, FontStyle.Regular))
        ' Curr1 ends at 2550, where SaleTTC1 begins, and SaleTTC1 also ends at 3850.
        DeclareField("Curr1", 2150, 1620, 400, 280, New Font("Arial", 10, FontStyle.Bold))
        DeclareField("SaleTTC1", 2550, 1620, 1300, 280, New Font("Arial", 10, FontStyle.Bold))
        Section3.Height = 2098
    End Sub

    ''' <summary>
    ''' Places one object by name, with every measure in twips; the object must be a FieldObject, or
    ''' the assignment's conversion throws.
    ''' </summary>
    Private Sub DeclareField(ByVal strName As String, ByVal intLeft As Integer, ByVal intTop As Integer, ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal fnt As Font)
        Dim obj As CrystalDecisions.CrystalReports.Engine.FieldObject = ReportDefinition.ReportObjects(strName)
        obj.Left = intLeft
        obj.Top = intTop
        obj.Width = intWidth
        obj.Height = intHeight
        obj.ApplyFont(fnt)
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "CrBarcodeA4Custom.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property [NewGenerator]() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Alvetra.CrBarcodeA4Custom.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections is zero-based, so index 2 is the third section, the one whose height the
            ' constructor sets.
            Return ReportDefinition.Sections(2)
        End Get
    End Property

End Class

''' <summary>
''' Positions and styles the fields of a thermal barcode label in code, then loads its layout from
''' the embedded CrBarcodeTCustom.rpt. The constructor passes each of eight named fields to
''' DeclareField, then sets the height of the section returned by Section3. The three resource
''' properties return constants and ignore assignment.
''' </summary>
Public Class CrBarcodeTCustom
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
        ' The layout file is not here: its field objects and label height (a thermal label of 50 x 25 mm), in twips.
        DeclareField("CompName1", 60, 30, 2700, 200, New Font("Arial", 7, FontStyle.Bold))
        DeclareField("ProdName1", 60, 230, 2700, 200, New Font("Arial", 7, FontStyle.Regular))
        ' This row is 500 twips tall, against 200 for the text rows, because the barcode font
        ' draws the symbol at 24 points; it ends at 930, and the next row starts at 950.
        DeclareField("ProdNumber1", 60, 430, 2700, 500, New Font("Code EAN13", 24, FontStyle.Regular))
        DeclareField("SupName1", 60, 950, 1300, 180, New Font("Arial", 6, FontStyle.Regular))
        DeclareField("ComRef1", 1400, 950, 1300, 180, New Font("Arial", 6, FontStyle.Regular))
        DeclareField("ExpDate1", 60, 1150, 1100, 200, New Font("Arial", 6, FontStyle.Regular))
        DeclareField("Curr1", 1300, 1130, 400, 220, New Font("Arial", 8, FontStyle.Bold))
        DeclareField("SaleTTC1", 1700, 1130, 1000, 220, New Font("Arial", 8, FontStyle.Bold))
        ' Set after the fields are placed: the lowest field, ExpDate1, ends at 1150 + 200 = 1350,
        ' inside the 1417 section height.
        Section3.Height = 1417
    End Sub

    ''' <summary>
    ''' Each name must match an object in the layout's ReportObjects that converts to FieldObject,
    ''' or the constructor fails; all four measures are in twips.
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
            Return "CrBarcodeTCustom.rpt"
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
            Return "Alvetra.CrBarcodeTCustom.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections is zero-based, so index 2 is the third section. The two attributes keep
            ' this property out of the property grid and out of designer serialization.
            Return ReportDefinition.Sections(2)
        End Get
    End Property

End Class

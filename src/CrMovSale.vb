''' <summary>
''' Binds the Crystal Reports engine to the embedded layout CrMovSale.rpt, named in short and
''' namespace-qualified form; every getter returns a constant and every setter drops its value, so
''' the bound layout cannot be changed after construction.
''' </summary>
Public Class CrMovSale
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "CrMovSale.rpt"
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
            Return "Alvetra.CrMovSale.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class

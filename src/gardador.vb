''' <summary>
''' This is a typed wrapper over the embedded gardador.rpt layout.
''' </summary>
Public Class gardador
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "gardador.rpt"
        End Get
        Set
            'do nothing
        End Set
    End Property


    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do Nothing
        End Set
    End Property


    Public Overrides Property FullResourceName() As String
        Get
            Return "Ortopedias.gardador.rpt"
        End Get
        Set
            'do nothing
        End Set
    End Property

End Class

''' <summary>
''' This is a typed wrapper over the embedded facturasergas.rpt layout.
''' </summary>
Public Class facturasergas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "facturasergas.rpt"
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
            Return "Ortopedias.facturasergas.rpt"
        End Get
        Set
            'do nothing
        End Set
    End Property

End Class

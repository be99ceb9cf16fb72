''' <summary>
''' This is a typed wrapper over the embedded aporte.rpt layout.
''' </summary>
Public Class aporte
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "aporte.rpt"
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
            Return "Ortopedias.aporte.rpt"
        End Get
        Set
            'do nothing
        End Set
    End Property

End Class

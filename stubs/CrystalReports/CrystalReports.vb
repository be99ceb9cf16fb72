' Stand-in for Crystal Reports, a report renderer that cannot be had here (see README).
' Only the types and members that the program uses. It reads no .rpt file: a report document
' records its name, the connection and the parameter values it was handed, and the viewer shows
' them as plain text, so that a person can read what the program handed to the report.

Namespace Global.CrystalDecisions.Shared

    Public Enum OpenReportMethod
        OpenReportByTempCopy
    End Enum

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

    Public Interface IParameterField
    End Interface

End Namespace

Namespace Global.CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private Fichero As String = ""
        Private ReadOnly Conexiones As New ConexionesInforme
        Private ReadOnly Parametros As New List(Of KeyValuePair(Of String, Object))

        ''' <summary>
        ''' This only keeps the path. The real ReportDocument opens and reads the report file and
        ''' throws if it cannot; this stub reads nothing.
        ''' </summary>
        Public Sub Load(ByVal filename As String, ByVal openMethod As CrystalDecisions.Shared.OpenReportMethod)
            Fichero = filename
        End Sub

        Public ReadOnly Property DataSourceConnections() As ConexionesInforme
            Get
                Return Conexiones
            End Get
        End Property

        ''' <summary>
        ''' Each call appends, so a repeated name is listed twice. The real report sets the named
        ''' parameter's value and throws on a name the report does not have.
        ''' </summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            Parametros.Add(New KeyValuePair(Of String, Object)(name, val))
        End Sub

        ''' <summary>
        ''' The text the viewer shows: the report, its connection and each parameter with its value.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim Texto As String = "INFORME: " & If(Fichero <> "", Fichero, NombreInforme()) & vbCrLf & _
                "CONEXION: " & Conexiones(0).Servidor & vbCrLf
            For Each Parametro In Parametros
                Texto = Texto & Parametro.Key & " = " & Convert.ToString(Parametro.Value) & vbCrLf
            Next
            Return Texto
        End Function

        Protected Overridable Function NombreInforme() As String
            Return ""
        End Function

    End Class

    Public Class ConexionesInforme
        Private ReadOnly Conexion As New ConexionInforme

        ''' <summary>
        ''' The index is ignored and the same single connection is returned. The real collection
        ''' gives the report's connection at that index.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As ConexionInforme
            Get
                Return Conexion
            End Get
        End Property
    End Class

    Public Class ConexionInforme
        Friend Servidor As String = ""

        Public Sub SetConnection(ByVal server As String, ByVal database As String, ByVal useIntegratedSecurity As Boolean)
            Servidor = server & If(database <> "", ";" & database, "")
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Private ReadOnly Definicion As New ReportDefinition
        Private ReadOnly Datos As New DataDefinition

        Public Overridable Property ResourceName() As String
        Public Overridable Property NewGenerator() As Boolean
        Public Overridable Property FullResourceName() As String

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return Definicion
            End Get
        End Property

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return Datos
            End Get
        End Property

        Protected Overrides Function NombreInforme() As String
            Return ResourceName
        End Function

    End Class

    Public Class Section
    End Class

    Public Class ReportDefinition
        Default Public ReadOnly Property Sections(ByVal index As Integer) As Section
            Get
                Return New Section
            End Get
        End Property
    End Class

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields(ByVal index As Integer) As CrystalDecisions.Shared.IParameterField
            Get
                Return Nothing
            End Get
        End Property
    End Class

End Namespace

Namespace Global.CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable() As Boolean
        Property ShareDBLogonInfo() As Boolean
        Property CacheTimeOut() As TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(6)
    End Class

End Namespace

Namespace Global.CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None
    End Enum

    ''' <summary>
    ''' Shows the report it is given (a report document, or the path of a report file) as plain text.
    ''' </summary>
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.TextBox

        Private Informe As Object

        Public Sub New()
            Multiline = True
            Me.ReadOnly = True
            ScrollBars = System.Windows.Forms.ScrollBars.Both
        End Sub

        Public Property ReportSource() As Object
            Get
                Return Informe
            End Get
            Set(ByVal value As Object)
                Informe = value
                Text = If(TypeOf value Is String, "INFORME: " & value.ToString, Convert.ToString(value))
            End Set
        End Property

        Public Property ActiveViewIndex() As Integer
        Public Property ToolPanelView() As ToolPanelViewType

        ''' <summary>
        ''' This does nothing in this stub; the real viewer changes the zoom.
        ''' </summary>
        Public Sub Zoom(ByVal ZoomLevel As Integer)
        End Sub

    End Class

End Namespace

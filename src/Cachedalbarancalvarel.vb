' Supplies the Crystal Reports caching layer with albarancalvarel report documents and the policy
' for caching them. That policy is fixed: caching is on, database logon info is not shared, and
' entries use the library's default timeout. The engine reads these properties, asks
' GetCustomizedCacheKey for a key, and calls CreateReport whenever it needs a fresh instance.
Imports System
Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedalbarancalvarel : Inherits Component : Implements ICachedReport
    
#Region " Cached Report Members "

    ''' <summary>
    ''' This setter and the ones below discard the assigned value, so each policy property always
    ''' reads back its fixed value.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set

        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set

        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set

        End Set
    End Property

    ''' <summary>
    ''' Each call returns a new albarancalvarel document with this component's Site copied over,
    ''' so it shares the container; an unsited component passes Nothing.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New albarancalvarel
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' Returns Nothing for every request without reading it, so no request-specific cache key is
    ''' supplied.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

#End Region

End Class

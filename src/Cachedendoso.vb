' Supplies the Crystal Reports caching layer with endoso report documents and the policy for
' caching them: cacheable, no shared database logon info, and the library's default timeout.
' CreateReport builds a new endoso on each call and hands it this component's Site, so an unsited
' component passes Nothing.
Imports System
Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedendoso : Inherits Component : Implements ICachedReport
    
#Region " Cached Report Members "

    ''' <summary>
    ''' Each setter in this region discards its value, so the getter's constant is always what
    ''' callers see.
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

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New endoso
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' Ignores the request and returns Nothing, so no custom cache key is ever supplied.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

#End Region

End Class

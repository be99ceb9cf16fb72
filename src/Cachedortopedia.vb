' Supplies the Crystal Reports caching layer with ortopedia report documents and a fixed caching
' policy: cacheable, database logon info not shared, and the library's default timeout. The engine
' reads the policy properties and calls CreateReport whenever it needs a fresh instance, and no
' request ever adds a custom key.
Imports System
Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedortopedia : Inherits Component : Implements ICachedReport
    
#Region " Cached Report Members "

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
    ''' Each call builds a separate ortopedia and copies this component's Site into it, which is
    ''' Nothing when unsited.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New ortopedia
        rpt.Site = Site
        Return rpt
    End Function

    ''' <summary>
    ''' The request argument is never read, and Nothing is returned in every case.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

#End Region

End Class

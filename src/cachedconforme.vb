' Wraps the conforme report class as a designer component that Crystal Reports' caching layer can
' use. CreateReport builds a fresh report on each call, and every other member returns a fixed
' setting. Each setter ignores its value, so cacheability, logon sharing, timeout and cache key
' stay constant whatever a caller assigns.
Option Strict On
Option Explicit On 
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedconforme
        Inherits Component
        Implements ICachedReport
        Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
            Dim rpt As New conforme()
            ' Passes this component's container site on to the new report, so both belong to the
            ' same container; the site is Nothing when the component has not been sited.
            rpt.Site = Me.Site
            Return rpt
        End Function
        Public Overridable Property IsCacheable As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
            Get
                Return True
            End Get
            Set(value As Boolean)

            End Set
        End Property
        Public Overridable Property ShareDBLogonInfo As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
            Get
                Return False
            End Get
            Set(value As Boolean)

            End Set
        End Property
        Public Overridable Property CacheTimeOut As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
            Get
               Return CachedReportConstants.DEFAULT_TIMEOUT
            End Get
            Set(value As TimeSpan)

            End Set
        End Property
        Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
' Nothing is returned for every request, so this wrapper supplies no request-specific cache key.
Dim key As String = Nothing
return key
        End Function
End Class

' Holds two cache wrappers, one for the albaran report class and one for the compras report class,
' built the same way. Each implements Crystal Reports' ICachedReport by returning a newly created
' report from CreateReport and constant values from every other member. Their empty setters drop
' any assignment, so a caller cannot change cacheability, logon sharing or timeout at run time. To
' use a different value, override the matching Overridable member in a subclass.
Option Strict On
Option Explicit On 
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedalbaran
        Inherits Component
        Implements ICachedReport
        Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
            Dim rpt As New albaran()
            ' Carries the component's site over to the report so both belong to the same
            ' container; a new report is made on every call and none is reused here.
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
                ' Reads False whatever is assigned, because the setter below discards its value.
                Return False
            End Get
            Set(value As Boolean)

            End Set
        End Property
        Public Overridable Property CacheTimeOut As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
            Get
               ' The timeout is the library-wide default constant, the same for both wrappers in
               ' this file.
               Return CachedReportConstants.DEFAULT_TIMEOUT
            End Get
            Set(value As TimeSpan)

            End Set
        End Property
        Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
Dim key As String = Nothing
return key
        End Function
End Class
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class Cachedcompras
        Inherits Component
        Implements ICachedReport
        Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
            Dim rpt As New compras()
            ' Follows the same pattern as Cachedalbaran.CreateReport and produces a compras report
            ' that carries the component's site.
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
' Returning Nothing for every request means this wrapper contributes no per-request cache key.
Dim key As String = Nothing
return key
        End Function
End Class

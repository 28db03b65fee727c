' Exposes a PAB03Report through the ICachedReport interface as a toolbox component with fixed
' caching settings. The three property getters return constants and their setters discard assigned
' values. CreateReport builds each report instance, and GetCustomizedCacheKey supplies no key of
' its own.
Imports Cylelix.BRA.Nichijou
Imports System
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Namespace Global.Cylelix.BRA
<ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedPAB03Report
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The empty setter means assignments have no effect, so this reads True no matter what callers
    ''' set; the next two properties follow the same pattern.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' The timeout comes from the shared constant, not from a per-instance value.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        ' Each call builds a new report instance rather than returning a stored one.
        Dim report As PAB03Report = New PAB03Report
        ' Copying Site gives the new report this component's container and services.
        report.Site = Me.Site
        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' The key is Nothing for every request.
        Dim key As String = Nothing
        Return key
    End Function
End Class
End Namespace

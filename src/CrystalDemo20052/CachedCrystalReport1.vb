' Wraps the CrystalReport1 report as a component that a report cache can query. It reports itself
' as cacheable, does not share database logon info, and uses the default cache timeout. The cache
' calls CreateReport to build a fresh report instance, and calls GetCustomizedCacheKey for a key.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.ComponentModel

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedCrystalReport1
    Inherits Component
    Implements ICachedReport

    Public Sub New()
    End Sub

#Region " ICachedReport Implementation "

    ''' <summary>
    ''' All three setters discard the assigned value, so each getter always returns its fixed
    ''' answer; to change one, override the property.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a new report instance, so callers never share a document through this
    ''' method.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim reportDocumentToCache As CrystalReport1 = New CrystalReport1()

        ' The new report gets this component's Site, which places it in the same container.
        reportDocumentToCache.Site = Me.Site
        Return reportDocumentToCache
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        'let web report source generate the key based on incoming request
        Dim key As String = Nothing
        Return key
    End Function


#End Region

End Class

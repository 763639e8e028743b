' Lets a Crystal Reports cache create and describe one report type: CreateReport builds a fresh
' report that shares this component's Site, while the properties return fixed cache settings.
Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedCRDataAnalyseReport_B5
    Inherits Component
    Implements ICachedReport
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' The setter discards its value, so reads always return True.
    ''' </summary>
    Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property
    ''' <summary>
    ''' Always reads False; assignments are ignored.
    ''' </summary>
    Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property
    ''' <summary>
    ''' Returns the shared default timeout; the setter stores nothing.
    ''' </summary>
    Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
    Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As CRDataAnalyseReport_B5 = New CRDataAnalyseReport_B5
        ' Handing over this component's Site gives the new report the same container.
        report.Site = Me.Site
        Return report
    End Function
    ''' <summary>
    ''' Always returns Nothing, whatever the request holds.
    ''' </summary>
    Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function
End Class

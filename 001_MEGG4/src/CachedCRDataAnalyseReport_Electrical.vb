' Exposes the CRDataAnalyseReport_Electrical report to the Crystal Reports caching engine through
' ICachedReport. The engine reads the three caching settings and calls CreateReport for a fresh
' report document.
Option Strict Off

Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), _
	"report.bmp")> _
Public Class CachedCRDataAnalyseReport_Electrical
	Inherits System.ComponentModel.Component
	Implements ICachedReport

	Public Sub New()
		MyBase.New
	End Sub

	''' <summary>
	''' Caching is on unless a caller or subclass sets this to False.
	''' </summary>
	Private mIsCacheable As Boolean = True

	Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
		Get
			Return mIsCacheable
		End Get
		Set(ByVal value As Boolean)
			mIsCacheable = value
		End Set
	End Property

	''' <summary>
	''' Database logon details are not shared between cached instances by default.
	''' </summary>
	Private mShareDBLogonInfo As Boolean = False

	Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
		Get
			Return mShareDBLogonInfo
		End Get
		Set(ByVal value As Boolean)
			mShareDBLogonInfo = value
		End Set
	End Property

	''' <summary>
	''' Defaults to the shared CachedReportConstants.DEFAULT_TIMEOUT.
	''' </summary>
	Private mCacheTimeOut As TimeSpan = CachedReportConstants.DEFAULT_TIMEOUT

	Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
		Get
			Return mCacheTimeOut
		End Get
		Set(ByVal value As TimeSpan)
			mCacheTimeOut = value
		End Set
	End Property

	Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
		' Each call builds a new report instance rather than reusing one.
		Dim rpt As CRDataAnalyseReport_Electrical = New CRDataAnalyseReport_Electrical
		' Passing this component's Site places the report in the same container as its wrapper.
		rpt.Site = Site
		Return rpt
	End Function

	Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
		' Always returns Nothing, so no key is built from the request.
		Dim key As String = Nothing
		Return key
	End Function
End Class

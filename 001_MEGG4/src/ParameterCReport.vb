Option Strict Off
Option Explicit On
Imports System
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over the embedded report. Its section and parameter accessors work by position, so
''' they must keep the order used in the report file.
''' </summary>
Public Class ParameterCReport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Name of the resource that contains the report definition.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Writes to this property are ignored. The name must match the embedded .rpt file.
            Return "ParameterCReport.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#Region "Class NewGeneratorFunctions"

    ''' <summary>
    ''' New Generator. You cannot disable this property.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Full name of the resource that contains the report definition.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' The namespace plus the file name must match the manifest resource name of the
            ' embedded report. Setting this property has no effect.
            Return "MEGG_4.ParameterCReport.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

#End Region



#Region "Class CrystalReportSections"

    ''' <summary>
    ''' Gets the '报告头' section.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are fetched by index: 0 is the report header, 1 the page header, 2 the
            ' details, 3 the page footer and 4 the report footer. Reordering sections in the
            ' designer shifts every accessor.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    ''' <summary>
    ''' Gets the '页面头' section.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' Gets the '详细资料' section.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    ''' <summary>
    ''' Gets the '页面脚' section.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    ''' <summary>
    ''' Gets the '报告脚' section.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

#End Region

#Region "Class CrystalReportParameters"

    ''' <summary>
    ''' Gets the parameter field 'Parameter_诊断结果'.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_诊断结果() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters are fetched by index too: 0 is Parameter_诊断结果 and 1 is Parameter_医生建议. If
            ' their order in the report changes, the advice text would land in the diagnosis
            ' field.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    ''' <summary>
    ''' Gets the parameter field 'Parameter_医生建议'.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_医生建议() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

#End Region

End Class

''' <summary>
''' Cache wrapper whose CreateReport hands out a new ParameterCReport on every call.
''' </summary>
<System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedParameterCReport
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

#Region "Implement ICachedReport properties"

    ''' <summary>
    ''' This function returns true if the report is supposed to cache and false otherwise. We implement
    ''' true by default.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            ' Always cacheable, and the setter discards its value.
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' This returns whether the report is supposed to share database information or not.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            ' Database logon info is never shared between cached instances.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' This returns the length of time in which we want to keep this report cached.
    ''' We implement the default time span.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            ' Uses the library's default cache lifetime, and assignments are ignored.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property

#End Region

#Region "Create the report"

    '''<summary>
    '''  This function creates a new ReportDocument, sets its site, and returns it
    '''</summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport

        Dim rpt As New ParameterCReport()
        ' The report gets this component's Site, which is Nothing when the component is not sited.
        rpt.Site = Site

        Return rpt
    End Function

#End Region
    
#Region "Customize how we are caching based on the request context"

    '''<summary>
    '''  This returns the custom info that we want to add to our cache key.  (Note: 
    '''  this key is case-sensitive.)
    '''</summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' Nothing adds no request-specific part to the cache key.
        Dim key As String = Nothing

        Return key
    End Function

#End Region

End Class

Option Strict Off
Option Explicit On

''' <summary>
''' The diagnosis report of frmDiagnoseReportPrint. Its data source is the study's DiagnoseReport
''' row (table DTDiagnose, the columns of DSDiagnoseReport).
''' </summary>
Public Class DiagnoseCReport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "DiagnoseCReport.rpt"
        End Get
        Set(ByVal value As String)
            '不做任何事情
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            '不做任何事情
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' The namespace, a dot, then ResourceName.
            Return "MEGG_4.DiagnoseCReport.rpt"
        End Get
        Set(ByVal value As String)
            '不做任何事情
        End Set
    End Property

End Class

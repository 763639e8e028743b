Option Strict Off
Option Explicit On

''' <summary>
''' The analysis report on A4 paper, the layout frmDataAnalyseReport uses when neither the title
''' nor the paper setting picks another. Its data source is DSImage (table DTImage).
''' </summary>
Public Class CRDataAnalyseReport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "CRDataAnalyseReport.rpt"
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
            Return "MEGG_4.CRDataAnalyseReport.rpt"
        End Get
        Set(ByVal value As String)
            '不做任何事情
        End Set
    End Property

End Class

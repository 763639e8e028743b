Option Strict Off
Option Explicit On

''' <summary>
''' The analysis report on B5 paper for a title containing "pelberex". Its data source is DSImage
''' (table DTImage); it takes the patient fields of the evvelor layout plus 申请医生.
''' </summary>
Public Class CRDataAnalyseReport_telvilix
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "CRDataAnalyseReport_telvilix.rpt"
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
            Return "MEGG_4.CRDataAnalyseReport_telvilix.rpt"
        End Get
        Set(ByVal value As String)
            '不做任何事情
        End Set
    End Property

End Class

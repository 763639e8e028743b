Option Strict Off
Option Explicit On

''' <summary>
''' The running-spectrum report of frmRundspReport. Its data source is the channel pictures of the
''' study (table DTImage, columns 通道1分析图 to 通道4分析图).
''' </summary>
Public Class CRRundspReport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            Return "CRRundspReport.rpt"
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
            Return "MEGG_4.CRRundspReport.rpt"
        End Get
        Set(ByVal value As String)
            '不做任何事情
        End Set
    End Property

End Class

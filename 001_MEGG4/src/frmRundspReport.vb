' Builds and shows a Crystal Reports diagnostic report for one operation record. On load,
' InitialReport runs first: it reads the four channel analysis images for option_ID from the
' picture table through GetDataSet, binds them to a new CRRundspReport on A4 paper and stores it
' in document. The load handler then sets the before-meal parameters, numbered 1 to 4, from myArr,
' BeforeEat_cpm and BeforeEat_ds. It sets the after-meal parameters, numbered 5 to 8, from myArr2
' and the AfterEat arrays, adds the patient and operation fields, and hands document to the
' viewer. These arrays and fields are shared state filled outside this form, and AfterEatDataIndex
' decides whether after-meal values are shown or blanked.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource

Partial Public Class frmRundspReport

    ''' <summary>
    ''' Stays Nothing until InitialReport assigns it, so every SetParameterValue call in the load
    ''' handler depends on that call coming first.
    ''' </summary>
    Dim document As ReportDocument   '声明一个水晶的报表变量
    Dim instclsPublic As New clsPublic()
    Private Sub frmRundspReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        instclsPublic = New clsPublic()

        ' Create parameters
        Dim myFields As New ParameterFields()
        Dim myValues As New ParameterValues()
        Dim discreteval As New ParameterDiscreteValue()
        Dim myField As New ParameterField()
        Dim RangeValue As New ParameterRangeValue()

        ' Must come before any SetParameterValue call because it is what assigns document;
        ' skipping it or moving it down would make the calls below fail on a Nothing reference.
        Call InitialReport()

        ' Row 0 of myArr feeds the parameters with suffix 1, with columns 0 to 7 going in the
        ' fixed order normal, brady, tahcy, arrhythmia, ICF, ICP, SDF, SDP. Rows 1 to 3 repeat
        ' this for suffixes 2 to 4.
        document.SetParameterValue("normal1", myArr(0, 0))
        document.SetParameterValue("brady1", myArr(0, 1))
        document.SetParameterValue("tahcy1", myArr(0, 2))
        document.SetParameterValue("arrhythmia1", myArr(0, 3))
        document.SetParameterValue("ICF1", myArr(0, 4))
        document.SetParameterValue("ICP1", myArr(0, 5))
        document.SetParameterValue("SDF1", myArr(0, 6))
        document.SetParameterValue("SDP1", myArr(0, 7))


        document.SetParameterValue("DF1", BeforeEat_cpm(0))
        document.SetParameterValue("DP1", BeforeEat_ds(0))

        ' The \ operator converts its operands to Long first, so this rounds the after/before
        ' power ratio to two decimals: 1.72835 * 100 = 172.835 becomes 173, then 1.73. A channel
        ' without a before-meal power (not analysed) gets 0, which the reports show as no value.
        If BeforeEat_ds(0) <> 0 Then RP(0) = (AfterEat_ds(0) / BeforeEat_ds(0) * 100 \ 1) / 100 Else RP(0) = 0
        ' RP is computed in every case but shown only when AfterEatDataIndex is positive;
        ' otherwise a single space is passed so the report field shows blank instead of 0.
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("RP1", CStr(RP(0)))
        Else : document.SetParameterValue("RP1", " ")
        End If


        document.SetParameterValue("normal2", myArr(1, 0))
        document.SetParameterValue("brady2", myArr(1, 1))
        document.SetParameterValue("tahcy2", myArr(1, 2))
        document.SetParameterValue("arrhythmia2", myArr(1, 3))
        document.SetParameterValue("ICF2", myArr(1, 4))
        document.SetParameterValue("ICP2", myArr(1, 5))
        document.SetParameterValue("SDF2", myArr(1, 6))
        document.SetParameterValue("SDP2", myArr(1, 7))

        document.SetParameterValue("DF2", BeforeEat_cpm(1))
        document.SetParameterValue("DP2", BeforeEat_ds(1))

        ' Same rounding and blanking rule for the second channel, e.g. after 3.0 and before 2.0
        ' give 150 \ 1 = 150, then 1.5.
        If BeforeEat_ds(1) <> 0 Then RP(1) = (AfterEat_ds(1) / BeforeEat_ds(1) * 100 \ 1) / 100 Else RP(1) = 0
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("RP2", CStr(RP(1)))
        Else
            document.SetParameterValue("RP2", " ")
        End If


        document.SetParameterValue("normal3", myArr(2, 0))
        document.SetParameterValue("brady3", myArr(2, 1))
        document.SetParameterValue("tahcy3", myArr(2, 2))
        document.SetParameterValue("arrhythmia3", myArr(2, 3))
        document.SetParameterValue("ICF3", myArr(2, 4))
        document.SetParameterValue("ICP3", myArr(2, 5))
        document.SetParameterValue("SDF3", myArr(2, 6))
        document.SetParameterValue("SDP3", myArr(2, 7))

        document.SetParameterValue("DF3", BeforeEat_cpm(2))
        document.SetParameterValue("DP3", BeforeEat_ds(2))

        If BeforeEat_ds(2) <> 0 Then RP(2) = (AfterEat_ds(2) / BeforeEat_ds(2) * 100 \ 1) / 100 Else RP(2) = 0
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("RP3", CStr(RP(2)))
        Else
            document.SetParameterValue("RP3", " ")
        End If


        document.SetParameterValue("normal4", myArr(3, 0))
        document.SetParameterValue("brady4", myArr(3, 1))
        document.SetParameterValue("tahcy4", myArr(3, 2))
        document.SetParameterValue("arrhythmia4", myArr(3, 3))
        document.SetParameterValue("ICF4", myArr(3, 4))
        document.SetParameterValue("ICP4", myArr(3, 5))
        document.SetParameterValue("SDF4", myArr(3, 6))
        document.SetParameterValue("SDP4", myArr(3, 7))

        document.SetParameterValue("DF4", BeforeEat_cpm(3))
        document.SetParameterValue("DP4", BeforeEat_ds(3))

        If BeforeEat_ds(3) <> 0 Then RP(3) = (AfterEat_ds(3) / BeforeEat_ds(3) * 100 \ 1) / 100 Else RP(3) = 0
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("RP4", CStr(RP(3)))
        Else
            document.SetParameterValue("RP4", " ")
        End If


        '============================填充进食后报表数据====================================
        document.SetParameterValue("normal5", myArr2(0, 0))
        ' Rows 0 to 3 of myArr2 fill the parameters with suffixes 5 to 8, using the same column
        ' order as myArr above.
        document.SetParameterValue("brady5", myArr2(0, 1))
        document.SetParameterValue("tahcy5", myArr2(0, 2))
        document.SetParameterValue("arrhythmia5", myArr2(0, 3))
        document.SetParameterValue("ICF5", myArr2(0, 4))
        document.SetParameterValue("ICP5", myArr2(0, 5))
        document.SetParameterValue("SDF5", myArr2(0, 6))
        document.SetParameterValue("SDP5", myArr2(0, 7))

        ' The before-meal DF and DP parameters are always written, but their after-meal
        ' counterparts are replaced with a space when AfterEatDataIndex is not positive.
        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("DF5", AfterEat_cpm(0))
            document.SetParameterValue("DP5", AfterEat_ds(0))
        Else
            document.SetParameterValue("DF5", " ")
            document.SetParameterValue("DP5", " ")
        End If


        document.SetParameterValue("normal6", myArr2(1, 0))
        document.SetParameterValue("brady6", myArr2(1, 1))
        document.SetParameterValue("tahcy6", myArr2(1, 2))
        document.SetParameterValue("arrhythmia6", myArr2(1, 3))
        document.SetParameterValue("ICF6", myArr2(1, 4))
        document.SetParameterValue("ICP6", myArr2(1, 5))
        document.SetParameterValue("SDF6", myArr2(1, 6))
        document.SetParameterValue("SDP6", myArr2(1, 7))

        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("DF6", AfterEat_cpm(1))
            document.SetParameterValue("DP6", AfterEat_ds(1))
        Else
            document.SetParameterValue("DF6", " ")
            document.SetParameterValue("DP6", " ")
        End If


        document.SetParameterValue("normal7", myArr2(2, 0))
        document.SetParameterValue("brady7", myArr2(2, 1))
        document.SetParameterValue("tahcy7", myArr2(2, 2))
        document.SetParameterValue("arrhythmia7", myArr2(2, 3))
        document.SetParameterValue("ICF7", myArr2(2, 4))
        document.SetParameterValue("ICP7", myArr2(2, 5))
        document.SetParameterValue("SDF7", myArr2(2, 6))
        document.SetParameterValue("SDP7", myArr2(2, 7))

        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("DF7", AfterEat_cpm(2))
            document.SetParameterValue("DP7", AfterEat_ds(2))
        Else
            document.SetParameterValue("DF7", " ")
            document.SetParameterValue("DP7", " ")
        End If


        document.SetParameterValue("normal8", myArr2(3, 0))
        document.SetParameterValue("brady8", myArr2(3, 1))
        document.SetParameterValue("tahcy8", myArr2(3, 2))
        document.SetParameterValue("arrhythmia8", myArr2(3, 3))
        document.SetParameterValue("ICF8", myArr2(3, 4))
        document.SetParameterValue("ICP8", myArr2(3, 5))
        document.SetParameterValue("SDF8", myArr2(3, 6))
        document.SetParameterValue("SDP8", myArr2(3, 7))

        If AfterEatDataIndex > 0 Then
            document.SetParameterValue("DF8", AfterEat_cpm(3))
            document.SetParameterValue("DP8", AfterEat_ds(3))
        Else
            document.SetParameterValue("DF8", " ")
            document.SetParameterValue("DP8", " ")
        End If

        ' Each name passed here, including these Chinese ones, has to match a parameter defined in
        ' the report, or Crystal Reports rejects the call.
        document.SetParameterValue("病人编号", r_ID) '病人编号
        document.SetParameterValue("操作编号", option_ID) '操作编号
        document.SetParameterValue("病人姓名", r_name) '病人姓名
        document.SetParameterValue("医生姓名", doctor_name) '医生姓名
        document.SetParameterValue("操作者", option_personnel) '操作者
        document.SetParameterValue("操作日期", option_date) '操作日期
        document.SetParameterValue("ReportTitle", ReportTitelValue) '报表标题 

        ' All parameters are set before the document is given to the viewer, so the viewer renders
        ' with the values filled in.
        CrystalReportViewer1.ReportSource = document
        CrystalReportViewer1.Zoom(100)


    End Sub

    ''' <summary>
    ''' Opens its own connection to strConnAccess, adds each extra argument as a "?" parameter and
    ''' fills a table called name. On any exception it shows an error box and returns Nothing, so
    ''' callers must check for Nothing. The Finally block closes the connection on both the success
    ''' and the failure path.
    ''' </summary>
    Private Function GetDataSet(ByVal strSql As String, ByVal name As String, ByVal ParamArray values() As Object) As System.Data.DataSet
        Dim conn As New OleDbConnection(strConnAccess)
        Dim ds As New DataSet()
        Try
            conn.Open()
            Dim dt As New OleDbDataAdapter
            dt = New OleDbDataAdapter(strSql, conn)
            For Each value As Object In values
                ' OleDb matches "?" placeholders by position, not by name, so values must be
                ' passed in the same order as the placeholders appear in strSql.
                dt.SelectCommand.Parameters.AddWithValue("?", value)
            Next
            dt.Fill(ds, name)
            Return ds
        Catch ex As Exception
            MessageBox.Show("连接失败：" & ex.Message, "错误信息", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            '关闭连接
            conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns True on every path, and the load handler ignores the result; its real output is the
    ''' document field it assigns.
    ''' </summary>
    Private Function InitialReport()

        Dim ds As DataSet = New DataSet()
        Dim str As String = "select 通道1分析图,通道2分析图,通道3分析图,通道4分析图 from picture where 操作编号= ?"

        ' Concatenating with a string makes option_ID go to the query as a String value; the data
        ' table is named DTImage.
        ds = GetDataSet(str, "DTImage", "" & option_ID)

        Dim rpt As New CRRundspReport
        ' If the query failed, the report is still created and shown, just without the image data
        ' bound to it.
        If ds IsNot Nothing Then
            rpt.SetDataSource(ds)
        End If
        rpt.PrintOptions.PaperSize = PaperSize.PaperA4

        document = rpt
        ' This sets the document's summary title, which is separate from the ReportTitle parameter
        ' that the load handler sets from ReportTitelValue.
        document.SummaryInfo.ReportTitle = "诊断报告"

        Return True
    End Function

End Class
